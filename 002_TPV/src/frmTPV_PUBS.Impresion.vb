' Handles the ticket side of a table-service point-of-sale form: recovering a parked ticket onto a
' table, parking the current one, marking lines as not charged, and sending the receipt and
' drawer-opening codes to the ticket printer as raw text. The sale lines live in lstTicket. The
' current table, waiter, ticket number and total are held as fixed-width text in btnMesa,
' btnVendedor, lbNTicket and btnVenta and read back with Mid at fixed offsets, so those label
' prefixes must keep their length. Changes to the lines are followed by Calcular and then
' GuardarTicket. Printing builds one string and sends it to the printer named in
' ImpresorasDef.Tickets; if none is set, it asks the user to pick one and stores the choice in the
' registry.
Imports System.Data.SqlClient
Imports TPV.ModuloComun
Imports TPV.Comun
Imports System.IO.Ports
Imports Microsoft.Win32

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Printer picker, shown only when no default ticket printer is known yet. Used by both
    ''' ImprimirTicket and AbrirCajon.
    ''' </summary>
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Clicked by the user, and also clicked from code by RecuperarTicket to park the current
    ''' ticket before a parked one is loaded.
    ''' </summary>
    Friend WithEvents btnAparcar As System.Windows.Forms.Button

    ''' <summary>
    ''' Brings a parked ticket back. The user picks it in dlgAparcadosPubs and then confirms or
    ''' changes its table in dlgAsignarMesa. The parked lines are appended to whatever ticket ends
    ''' up on screen, the parked rows are deleted from the database, and the result is recalculated
    ''' and saved.
    ''' </summary>
    Private Sub RecuperarTicket()
        Dim dlgAparc As dlgAparcadosPubs
        Dim CodMesa As String
        Dim DatosMesas As DataSet
        Dim NomMesa As String
        Dim Resp As MsgBoxResult
        Dim dlgAsigMesa As dlgAsignarMesa
        Dim Fin, f As Integer
        DatosMesas = New DataSet

        dlgAparc = New dlgAparcadosPubs
        dlgAparc.Owner = Me
        dlgAparc.ShowDialog()
        ' Continues only if the dialog was accepted with exactly one parked ticket selected,
        ' because SelectedItems(0) is read further down.
        If dlgAparc.Aceptar = True AndAlso dlgAparc.Tabla.SelectedItems.Count = 1 Then
            dlgAsigMesa = New dlgAsignarMesa
            dlgAsigMesa.CodMesa = dlgAparc.CodMesa
            dlgAsigMesa.NomMesa = dlgAparc.NomMesa

            dlgAsigMesa.Owner = Me
            dlgAsigMesa.ShowDialog()

            CodMesa = dlgAsigMesa.CodMesa
            NomMesa = dlgAsigMesa.NomMesa

            ' An empty table code from the table dialog stops the recovery, and nothing is loaded
            ' or deleted.
            If CodMesa <> "" Then
                ' Mid(btnMesa.Text, 15, 3) is the table code, since the label starts with four
                ' spaces plus "MESA(F3): ", which is 14 characters. This branch covers recovering
                ' onto the table already on screen when it has lines. Yes merges the lines, No
                ' parks the current ticket first, and Cancel aborts.
                If lstTicket.Items.Count > 0 And Mid(btnMesa.Text, 15, 3) = CodMesa Then
                    Resp = MsgBox("¿DESEA AÑADIR AL TICKET ACTUAL LOS CONCEPTOS DEL TICKET DESAPARCADO?" & vbCrLf & _
                    "PULSE NO PARA APARCAR EL TICKET ACTUAL Y CARGAR EL TICKET DESAPARCADO", MsgBoxStyle.YesNoCancel)
                    If Resp = MsgBoxResult.No Then
                        btnAparcar.PerformClick()
                        ' DoEvents lets the parking triggered by PerformClick finish updating the
                        ' form before the parked lines are added.
                        System.Windows.Forms.Application.DoEvents()
                    ElseIf Resp = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If

                If Mid(btnMesa.Text, 15, 3) = CodMesa Then
                    If lstTicket.Items.Count <= 0 Then
                        ' An empty ticket takes the parked ticket's number from column 1 of the
                        ' selected row.
                        lbNTicket.Text = "VENTA Nº: " & dlgAparc.Tabla.SelectedItems(0).SubItems(1).Text
                    End If
                Else
                    If Mid(btnMesa.Text, 15, 3) <> CodMesa Then
                        ' Switching table also rebuilds the waiter label from CodVendedor and
                        ' NomVendedor. The label prefix is 17 characters, so the waiter is later
                        ' read from position 18.
                        btnVendedor.Text = "   " & "CAMARERO(F1): " & CodVendedor & " - " & NomVendedor


                        ' Codes starting with "G" are looked up by CodAgrupacion and all other
                        ' codes by CodMesa. Single quotes are doubled so the code fits inside the
                        ' SQL string literal.
                        If Mid(CodMesa, 1, 1) = "G" Then
                            ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(CodMesa, "'", "''") & "'", DatosMesas)
                        Else
                            ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(CodMesa, "'", "''") & "'", DatosMesas)
                        End If
                        ' A table without a matching row gets price list 0.
                        If DatosMesas.Tables(0).Rows.Count > 0 Then
                            ListaPrecios = ExtraeCampo(DatosMesas.Tables(0).Rows(0)("PVP"), 0, "dd/MM/yy")
                        Else
                            ListaPrecios = 0
                        End If

                        ' Rebuilds the label in the same layout that Mid(btnMesa.Text, 15, 3)
                        ' expects, with the code padded by Rellena to three characters.
                        btnMesa.Text = "    " & "MESA(F3): " & Rellena(CodMesa, 3) & " - " & NomMesa
                        ' Keeps only the first 23 characters of btnVenta, dropping the total text
                        ' that ImprimirTicket otherwise reads from position 24.
                        btnVenta.Text = Mid(btnVenta.Text, 1, 23)

                        CargarTicket()

                        ' After CargarTicket the selected table may already hold lines, so the
                        ' same merge, park or cancel choice is offered.
                        If lstTicket.Items.Count > 0 Then
                            Resp = MsgBox("¿DESEA AÑADIR AL TICKET DE LA MESA SELECCIONADA LOS CONCEPTOS DEL TICKET DESAPARCADO?" & vbCrLf & _
                            "PULSE NO PARA APARCAR EL TICKET ACTUAL Y CARGAR EL TICKET DESAPARCADO", MsgBoxStyle.YesNoCancel)
                            If Resp = MsgBoxResult.No Then
                                btnAparcar.PerformClick()
                                System.Windows.Forms.Application.DoEvents()
                            ElseIf Resp = MsgBoxResult.Cancel Then
                                Exit Sub
                            End If
                        End If
                        ' Only an empty ticket adopts the parked ticket's number. A ticket that
                        ' already has lines keeps its own.
                        If lstTicket.Items.Count <= 0 Then
                            lbNTicket.Text = "VENTA Nº: " & dlgAparc.Tabla.SelectedItems(0).SubItems(1).Text
                        End If
                    End If
                End If

                ' Fin is the index the next appended item will have, so subitems go onto the row
                ' just added.
                Fin = lstTicket.Items.Count
                ' Copies the text and nine subitem columns of each parked line.
                For f = 0 To dlgAparc.lstTicket.Items.Count - 1
                    lstTicket.Items.Add(dlgAparc.lstTicket.Items(f).Text)

                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(1).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(2).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(3).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(4).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(5).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(6).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(7).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(8).Text)
                    lstTicket.Items(Fin).SubItems.Add(dlgAparc.lstTicket.Items(f).SubItems(9).Text)
                    ' A line is shown yellow when column 9 is "Si" and white otherwise. A line
                    ' that was pink (not charged) in the parked ticket stays pink, which keeps it
                    ' out of the printed amounts.
                    lstTicket.Items(Fin).BackColor = IIf(dlgAparc.lstTicket.Items(f).SubItems(9).Text = "Si", Color.FromArgb(255, 255, 160), Color.White)
                    lstTicket.Items(Fin).BackColor = IIf(dlgAparc.lstTicket.Items(f).BackColor.Name = Color.FromArgb(255, 192, 192).Name, dlgAparc.lstTicket.Items(f).BackColor, lstTicket.Items(Fin).BackColor)

                    Fin = Fin + 1
                Next
                ' Parked rows are deleted only for a 13-character ticket number, the same length
                ' btnAparcar_Click requires when parking. Detail rows are removed before the
                ' header.
                If Len(dlgAparc.NumTicket) = 13 Then
                    EjecutaSQL("Delete FROM TicketsAparc WHERE NTicket='" & Replace(dlgAparc.NumTicket, "'", "''") & "'", True)
                    EjecutaSQL("Delete FROM CabTicketAparc WHERE NTicket='" & Replace(dlgAparc.NumTicket, "'", "''") & "'", True)

                End If
                ' Recalculates, then saves, once the lines have been merged.
                Calcular()
                GuardarTicket()
            End If
        End If ' de dlgAparc.Aceptar=true
    End Sub
    ''' <summary>
    ''' Builds the receipt as one 40-column text block and sends it raw to the ticket printer. When
    ''' ImpDetIva is True, it adds a VAT breakdown. When PreImpresion is True, it prints only the
    ''' on-screen total, without payment lines or the customer.
    ''' </summary>
    Private Sub ImprimirTicket(ByVal TablaVenta As ListView, ByVal ImpDetIva As Boolean)
        Dim Impuesto As Impues()
        Dim Indice, i As Integer
        Dim cadena As String
        Dim Compania As String
        Dim Producto As String
        Dim precio As String
        Dim Total As String
        Dim Tipo As String
        Dim key As RegistryKey

        ' The header comes from the seven configured Ticket lines. Mid(lbNTicket.Text, 11) skips
        ' the 10-character "VENTA Nº: " prefix.
        cadena = " " & vbCrLf & _
                 " " & vbCrLf & _
                 Ticket.CabLin1 & vbCrLf & _
                 Ticket.CabLin2 & vbCrLf & _
                 Ticket.CabLin3 & vbCrLf & _
                 Ticket.CabLin4 & vbCrLf & _
                 Ticket.CabLin5 & vbCrLf & _
                 Ticket.CabLin6 & vbCrLf & _
                 Ticket.CabLin7 & vbCrLf & " " & vbCrLf & _
                 "TICKET Nº: " & Mid(lbNTicket.Text, 11) & vbCrLf & " " & vbCrLf & _
                 "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & _
                 "----------------------------------------" & vbCrLf

        ' Each row is quantity (4) + space + product (20) + space + price (6) + space + total (7),
        ' which is 40 characters, matching the dashed rule.
        For i = 0 To TablaVenta.Items.Count - 1
            Producto = TablaVenta.Items(i).Text
            Producto = RellenaCar(Producto, 4, " ")
            cadena = cadena & Producto & " "
            Compania = Mid(TablaVenta.Items(i).SubItems(1).Text, 1, 20)
            Compania = RellenaCar2(Compania, 20, " ")
            cadena = cadena & Compania & " "

            ' Lines marked pink (not charged) print price and total as 0, and so does any
            ' non-numeric cell. For example, a pink line of 2 × 3.50 prints 0 and 0, formatted
            ' with DecimVenta.
            precio = Format(CDbl(IIf(TablaVenta.Items(i).BackColor.Name = Color.FromArgb(255, 192, 192).Name, "0", IIf(IsNumeric(TablaVenta.Items(i).SubItems(2).Text), TablaVenta.Items(i).SubItems(2).Text, "0"))), DecimVenta)
            precio = RellenaCar(precio, 6, " ")
            cadena = cadena & precio & " "

            Total = Format(CDbl(IIf(TablaVenta.Items(i).BackColor.Name = Color.FromArgb(255, 192, 192).Name, "0", IIf(IsNumeric(TablaVenta.Items(i).SubItems(3).Text), TablaVenta.Items(i).SubItems(3).Text, "0"))), DecimVenta)
            Total = RellenaCar(Total, 7, " ")
            cadena = cadena & Total & vbCrLf
        Next i

        ' On a pre-print the total is taken from btnVenta after its first 23 characters, because
        ' no payment result exists yet.
        If PreImpresion = True Then
            cadena = cadena & " " & vbCrLf & _
            "TOTAL CON IVA INCLUIDO: " & RellenaCar(Mid(btnVenta.Text, 24), 14, ".") & vbCrLf
        Else
            ' Labels and pad widths add up to 38 characters on each line (24+14, 9+29, 8+30) so
            ' the amounts line up. A non-numeric delivered amount or change prints as 0.00.
            cadena = cadena & " " & vbCrLf & _
                    "TOTAL CON IVA INCLUIDO: " & RellenaCar(ResulVenta.Total, 14, ".") & vbCrLf & _
                    "ENTREGA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 29, ".") & vbCrLf & _
                    "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbCrLf
            ' Payment type 1 prints cash and 2 prints card with its name. Any other value prints
            ' no payment line.
            If ResulVenta.Pago = 1 Then
                cadena = cadena & "PAGO: EFECTIVO" & vbCrLf
            Else
                If ResulVenta.Pago = 2 Then
                    cadena = cadena & "PAGO: TARJETA(" & ResulVenta.Tarjeta & ")" & vbCrLf
                End If
            End If
        End If

        If ImpDetIva = True Then
            cadena = cadena & "----------------------------------------" & vbCrLf & " " & vbCrLf
            cadena = cadena & "            DETALLE DE IVA" & vbCrLf & "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & vbCrLf

            ' Up to ten VAT rates are grouped in slots 0 to 9, filled in order. Each line goes to
            ' the first slot holding its rate, or to the first empty slot. A line whose rate finds
            ' no slot among ten full ones is left out of the breakdown.
            ReDim Impuesto(10)
            For i = 0 To TablaVenta.Items.Count - 1
                Indice = 0
                Do
                    ' The rate key comes from columns 4 and 8 through PrecioSinIVA and is used
                    ' below as a percentage.
                    Tipo = PrecioSinIVA(TablaVenta.Items(i).SubItems(4).Text, TablaVenta.Items(i).SubItems(8).Text)
                    If IsNothing(Impuesto(Indice).Impuestos) Then
                        Impuesto(Indice).Impuestos = Tipo
                        ' The base is worked back from the VAT-inclusive line total. For example,
                        ' 12.10 at 21 gives 12.10 / 1.21 = 10.00, with 2.10 as the VAT amount.
                        Impuesto(Indice).BaseImp = CDbl(TablaVenta.Items(i).SubItems(3).Text) / (1 + CDbl(Impuesto(Indice).Impuestos) / 100)
                        Impuesto(Indice).Total = CDbl(TablaVenta.Items(i).SubItems(3).Text)
                        Impuesto(Indice).CuotaIVA = CDbl(Impuesto(Indice).Total) - CDbl(Impuesto(Indice).BaseImp)
                        Exit Do
                    Else
                        If Impuesto(Indice).Impuestos = Tipo Then
                            ' For a rate already present, base and total are accumulated and the
                            ' VAT amount is recomputed as total minus base.
                            Impuesto(Indice).BaseImp = CDbl(Impuesto(Indice).BaseImp) + (CDbl(TablaVenta.Items(i).SubItems(3).Text) / (1 + CDbl(Impuesto(Indice).Impuestos) / 100))
                            Impuesto(Indice).Total = CDbl(Impuesto(Indice).Total) + CDbl(TablaVenta.Items(i).SubItems(3).Text)
                            Impuesto(Indice).CuotaIVA = CDbl(Impuesto(Indice).Total) - CDbl(Impuesto(Indice).BaseImp)
                            Exit Do
                        End If
                    End If
                    Indice = Indice + 1
                Loop While Indice <= 9
            Next i
            ' Prints the filled slots in order and stops at the first empty one, since slots are
            ' filled without gaps. Each field is overwritten with its padded text, so the array
            ' can no longer be used for sums after this point.
            Indice = 0
            Do
                If Not IsNothing(Impuesto(Indice).Impuestos) Then
                    Impuesto(Indice).BaseImp = RellenaCar(CDbl(TextoNumerico(Impuesto(Indice).BaseImp, "0", -1)).ToString("0.00"), 8, " ")
                    cadena = cadena & Impuesto(Indice).BaseImp & "   "
                    Impuesto(Indice).Impuestos = RellenaCar(CDbl(TextoNumerico(Impuesto(Indice).Impuestos, "0", -1)).ToString("0.00"), 6, " ")
                    cadena = cadena & Impuesto(Indice).Impuestos & "   "
                    Impuesto(Indice).CuotaIVA = RellenaCar(CDbl(TextoNumerico(Impuesto(Indice).CuotaIVA, "0", -1)).ToString("0.00"), 8, " ")
                    cadena = cadena & Impuesto(Indice).CuotaIVA & "   "
                    Impuesto(Indice).Total = RellenaCar(CDbl(TextoNumerico(Impuesto(Indice).Total, "0", -1)).ToString("0.00"), 8, " ")
                    cadena = cadena & Impuesto(Indice).Total & vbCrLf
                Else
                    Exit Do
                End If
                Indice = Indice + 1
            Loop While Indice <= 9
        End If

        cadena = cadena & "----------------------------------------" & vbCrLf & " " & vbCrLf
        ' Mid(btnVendedor.Text, 18) drops the 17-character "CAMARERO(F1): " prefix and its leading
        ' spaces.
        If Ticket.Vendedor = True Then
            cadena = cadena & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbCrLf
        End If

        If Ticket.FechaHora = True Then
            cadena = cadena & "FECHA / HORA: " & Format(Now(), "dd/MM/yy HH:mm") & vbCrLf
        End If

        If PreImpresion = False Then
            ' The customer line appears only on a final receipt, and only when the customer code
            ' is exactly five characters long.
            If Len(ResulVenta.Cliente) = 5 Then
                cadena = cadena & "CLIENTE: " & ResulVenta.NomCliente & vbCrLf
            End If
        End If

        ' The trailing blank lines feed paper past the print head before any cut.
        cadena = cadena & " " & vbCrLf & Ticket.Publicidad & vbCrLf & " " & vbCrLf & Ticket.Despedida & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf
        ' Accents are stripped before the cutter codes are appended, so the configured byte values
        ' are sent unchanged.
        cadena = QuitarAcentos(cadena)
        If Ticket.Cortador = True Then
            ' Four configured numeric codes are turned into characters and appended as the cut
            ' command.
            cadena = cadena & Chr(CInt(Trim(Ticket.Corta1))) & Chr(CInt(Trim(Ticket.Corta2))) & Chr(CInt(Trim(Ticket.Corta3))) & Chr(CInt(Trim(Ticket.Corta4)))
        End If

        Err.Number = 0
        ' Errors from here to On Error GoTo 0, including printer or registry failures, are skipped
        ' without a message.
        On Error Resume Next
        ' With no default ticket printer, the user chooses one. Its name is saved under the
        ' current user's registry key and copied into ImpresorasDef.Tickets, so later calls print
        ' directly. If the dialog is cancelled, nothing is printed.
        If IsNothing(ImpresorasDef.Tickets) = True Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If key Is Nothing Then key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")

                If key IsNot Nothing Then
                    key.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    key.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, cadena)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, cadena)
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Sends ten configured numeric codes, as characters, to the ticket printer, which uses the
    ''' same printer choice and registry storage as ImprimirTicket.
    ''' </summary>
    Private Sub AbrirCajon()
        Dim Cajon As String
        Dim key As RegistryKey

        Cajon = Chr(CInt(Ticket.CodCajon1)) & Chr(CInt(Ticket.CodCajon2)) & Chr(CInt(Ticket.CodCajon3)) & Chr(CInt(Ticket.CodCajon4)) & Chr(CInt(Ticket.CodCajon5)) & _
                Chr(CInt(Ticket.CodCajon6)) & Chr(CInt(Ticket.CodCajon7)) & Chr(CInt(Ticket.CodCajon8)) & Chr(CInt(Ticket.CodCajon9)) & Chr(CInt(Ticket.CodCajon10))

        ' Any error while choosing or writing to the printer is skipped silently.
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) = True Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If key Is Nothing Then key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")

                If key IsNot Nothing Then
                    key.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    key.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Cajon)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Cajon)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the operations dialog with the current waiter. The cash register number is remembered
    ''' beforehand, so that if the dialog changes CajaActual the on-screen ticket is cleared and
    ''' renumbered with SacarTicket, and CargarTicket runs.
    ''' </summary>
    Private Sub btnAcciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcciones.Click
        Dim DialogoOper As dlgOperTPVPub
        Dim NOrden As String = CajaActual
        DialogoOper = New dlgOperTPVPub
        DialogoOper.Owner = Me
        DialogoOper.Camarero = Mid(btnVendedor.Text, 18)
        DialogoOper.ShowDialog()
        If NOrden <> CajaActual Then
            If lstTicket.Items.Count > 0 Then
                lstTicket.Items.Clear()
            End If
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargarTicket()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the selected line between pink (not charged) and its normal colour, which is yellow
    ''' when column 9 is "Si" and white otherwise. A waiter must be set, meaning position 18 of the
    ''' waiter label is not empty.
    ''' </summary>
    Private Sub btnNoCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoCobrar.Click
        If lstTicket.SelectedItems.Count = 1 Then
            If Mid(btnVendedor.Text, 18, 2) = "" Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lstTicket.SelectedItems(0).BackColor.Name = System.Drawing.Color.FromArgb(255, 192, 192).Name Then
                lstTicket.SelectedItems(0).BackColor = IIf(lstTicket.SelectedItems(0).SubItems(9).Text = "Si", Color.FromArgb(255, 255, 160), Color.White)
            Else
                lstTicket.SelectedItems(0).BackColor = Color.FromArgb(255, 192, 192)
            End If
        End If
        ' Runs even when no line or several lines are selected.
        Calcular()
        GuardarTicket()
    End Sub
    ''' <summary>
    ''' The button's colour is its only state: Navy turns to Brown, and any other colour turns to
    ''' Navy.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If btnModificar.BackColor.Name = System.Drawing.Color.Navy.Name Then
            btnModificar.BackColor = System.Drawing.Color.Brown
        Else
            btnModificar.BackColor = System.Drawing.Color.Navy
        End If
    End Sub

    ''' <summary>
    ''' Parks the current ticket under the two-character waiter code at position 18 of btnVendedor
    ''' and the 13-character ticket number after "VENTA Nº: ". An empty ticket, a non-numeric waiter
    ''' code or a ticket number of another length is refused with a message.
    ''' </summary>
    Private Sub btnAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAparcar.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lstTicket.Items.Count > 0 Then
            If IsNumeric(Mid(btnVendedor.Text, 18, 2)) And Len(Mid(lbNTicket.Text, 11)) = 13 Then
                AparcarTicket(CInt(Mid(btnVendedor.Text, 18, 2)), Mid(lbNTicket.Text, 11))
                ' After parking, the total text is cut back to its 23-character prefix and a new
                ' ticket number is requested with SacarTicket.
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Else
                MsgBox("EL Nº DE CAMARERO O DE TICKET NO SON CORRECTOS", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("NO SE PUEDE APARCAR UN TICKET SIN CONCEPTOS", MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
