' Builds the customer receipt as one plain-text block, 40 characters wide, and sends it as raw
' text to the ticket printer. It also opens the cash drawer and handles the touch-screen buttons
' that act on the current sale. ImprimirTicketDet reads the lines in lstTicket and the totals in
' ResulVenta, and takes its layout from Comun.Ticket. AbrirCajon uses the same printer lookup as
' ImprimirTicketDet: if Comun.ImpresorasDef.Tickets is Nothing, it asks for a printer once and
' saves the choice in the registry. Most handlers read the user code as the two characters of
' btnVendedor.Text starting at position 18, and each one ends by returning focus to
' txtBuscarCodigo.
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on btnModificar_Click can bind to it; the
    ''' button keeps its on/off state only in its BackColor.
    ''' </summary>
    Friend WithEvents btnModificar As System.Windows.Forms.Button

    ''' <summary>
    ''' Tickets lists pending tickets that were cancelled together with this sale, or is Nothing
    ''' when there are none; the sign of CantidadCancelar decides whether that amount prints as
    ''' charged or as cancelled.
    ''' </summary>
    Private Sub ImprimirTicketDet(ByVal Tickets() As String, ByVal CantidadCancelar As Double)
        'PREPARA EL TICKET DEL CLIENTE
        Dim Cadena As String, Impuesto(10) As Impues, i, r As Integer, NumImp As String
        Dim Codigo As String, Cantidad As String, Precio As String

        ' Mid(lbNTicket.Text, 11) drops the 10-character "VENTA Nº: " prefix that SacarTicket's
        ' caller puts on the label, leaving only the ticket number.
        Cadena = " " & vbCrLf & " " & vbCrLf & Comun.Ticket.CabLin1 & vbCrLf & Comun.Ticket.CabLin2 & vbCrLf & Comun.Ticket.CabLin3 & vbCrLf & Comun.Ticket.CabLin4 & vbCrLf & _
            Comun.Ticket.CabLin5 & vbCrLf & Comun.Ticket.CabLin6 & vbCrLf & Comun.Ticket.CabLin7 & _
            vbCrLf & " " & vbCrLf & _
            "TICKET Nº: " & Mid(lbNTicket.Text, 11) & vbCrLf & " " & vbCrLf & _
            "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf

        'recorre las lineas
        For r = 0 To lstTicket.Items.Count - 1

            'añade el codigo al ticket
            Codigo = lstTicket.Items.Item(r).Text
            ' Column widths 4+1+20+1+6+1+7 add up to 40, the width of the header and of the dashed
            ' rules; keep that total if a column changes.
            Codigo = RellenaCar(Codigo, 4, " ")
            Cadena &= Codigo & " "

            'añade el concepto de 20 caracteres al ticket
            Dim Concepto As String
            ' The concept is first cut to 20 characters and then padded to 20, so a long or short
            ' description cannot shift the columns after it.
            Concepto = Mid(lstTicket.Items.Item(r).SubItems.Item(1).Text, 1, 20)
            Concepto = RellenaCar2(Concepto, 20, " ")

            Cadena &= Concepto & " "

            ' A line whose background is the colour set by btnNoCobrar prints 0, and so does text
            ' that is not numeric; the amount uses the Comun.DecimVenta format.
            Cantidad = Format(CDbl(IIf(lstTicket.Items(r).BackColor.Name = Drawing.Color.FromArgb(-16192).Name, "0", IIf(IsNumeric(lstTicket.Items(r).SubItems.Item(2).Text), lstTicket.Items(r).SubItems.Item(2).Text, "0"))), Comun.DecimVenta)

            Cantidad = RellenaCar(Cantidad, 6, " ")

            Cadena &= Cantidad & " "

            'añade el precio al ticket, le pone 0 si no tiene nada
            Precio = Format(CDbl(IIf(lstTicket.Items(r).BackColor.Name = Drawing.Color.FromArgb(-16192).Name, "0", IIf(IsNumeric(lstTicket.Items(r).SubItems.Item(3).Text), lstTicket.Items(r).SubItems.Item(3).Text, "0"))), Comun.DecimVenta)
            Precio = RellenaCar(Precio, 7, " ")
            Cadena &= Precio & vbCrLf

        Next
        'imprime el total
        'MODIFICACIÓN PARA INCLUIR DESCUENTOS
        If ResulVenta.Pendiente > 0 Then
            If ResulVenta.Descuento > 0 Then
                Cadena &= " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & vbCrLf & _
                    "DESCUENTO: " & RellenaCar(Format((ResulVenta.Total - ResulVenta.TotalDescuento), "0.00"), 27, ".") & vbCrLf & _
                    "TOTAL CON DESCUENTO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & vbCrLf
            Else
                Cadena &= " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & vbCrLf
            End If
        Else
            If ResulVenta.Descuento > 0 Then
                Cadena &= " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & vbCrLf & _
                    "DESCUENTO: " & RellenaCar(Format((ResulVenta.Total - ResulVenta.TotalDescuento), "0.00"), 27, ".") & vbCrLf & _
                    "TOTAL CON DESCUENTO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & vbCrLf
            Else
                Cadena &= " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & vbCrLf
            End If
        End If

        Cadena &= "----------------------------------------" & vbCrLf & _
            " " & vbCrLf

        'imprime el detalle del IVA
        Cadena &= "            DETALLE DE IVA" & vbCrLf & _
            "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & vbCrLf
        ' Groups the charged lines by VAT rate (sub-item 9), treating sub-item 3 as the line
        ' amount with VAT included. The Do loop takes the first empty slot, or the slot with the
        ' same rate; a line whose rate would need an eleventh slot is left out of the summary.
        For r = 0 To lstTicket.Items.Count - 1
            ' Uncharged lines print as 0 and are left out of the summary.
            If lstTicket.Items(r).BackColor.Name = Drawing.Color.FromArgb(-16192).Name Then Continue For
            i = 0
            Do
                NumImp = TextoNumerico(lstTicket.Items(r).SubItems(9).Text, "0", -1)
                If IsNothing(Impuesto(i).Impuestos) Then
                    Impuesto(i).Impuestos = NumImp
                    ' The base is worked back from the gross amount and the quota is total minus
                    ' base, so each group always gives base + quota = total. Example: 12.10 at
                    ' rate 21 gives base 10.00 and quota 2.10.
                    Impuesto(i).BaseImp = Format(Math.Round(lstTicket.Items(r).SubItems(3).Text / (1 + (CType(Impuesto(i).Impuestos, Double) / 100)), 2), "0.00")
                    Impuesto(i).Total = Format(CDbl(lstTicket.Items(r).SubItems(3).Text), "0.00")
                    Impuesto(i).CuotaIVA = Format(Math.Round(Impuesto(i).Total - Impuesto(i).BaseImp, 2), "0.00")
                    Exit Do
                Else
                    If Impuesto(i).Impuestos = NumImp Then
                        ' The new line's base is added to the running base and rounded, and the
                        ' quota is then recomputed from the running total. Example: a second 12.10
                        ' at 21 gives base 20.00, total 24.20 and quota 4.20.
                        Impuesto(i).BaseImp = Format(Math.Round(Impuesto(i).BaseImp + (lstTicket.Items(r).SubItems(3).Text / (1 + (CType(Impuesto(i).Impuestos, Double) / 100))), 2), "0.00")
                        Impuesto(i).Total = Format(Math.Round(CDbl(Impuesto(i).Total) + lstTicket.Items(r).SubItems(3).Text, 2), "0.00")
                        Impuesto(i).CuotaIVA = Format((Math.Round(CDbl(Impuesto(i).Total), 2) - Impuesto(i).BaseImp), "0.00")
                        Exit Do
                    End If
                End If
                i += 1
            Loop Until i > 9
        Next
        ' Slots are filled in order with no gaps, so printing stops at the first empty slot. The
        ' widths 8+3+6+3+8+3+8 = 39 match the 39-character header line.
        i = 0
        Do
            If Not IsNothing(Impuesto(i).Impuestos) Then
                ' The padded text overwrites the slot fields; Impuesto is local, so this only
                ' affects the printout.
                Impuesto(i).BaseImp = RellenaCar(Impuesto(i).BaseImp, 8, " ")
                Cadena &= Impuesto(i).BaseImp & "   "

                Impuesto(i).Impuestos = RellenaCar(Impuesto(i).Impuestos, 6, " ")
                Cadena &= Impuesto(i).Impuestos & "   "

                Impuesto(i).CuotaIVA = RellenaCar(Impuesto(i).CuotaIVA, 8, " ")
                Cadena &= Impuesto(i).CuotaIVA & "   "

                Impuesto(i).Total = RellenaCar(Impuesto(i).Total, 8, " ")
                Cadena &= Impuesto(i).Total & vbCrLf
            Else
                Exit Do
            End If
            i += 1
        Loop Until i > 9
        Cadena &= "----------------------------------------" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        'IMPRIMIR LOS TICKETS CANCELADOS
        If Not IsNothing(Tickets) Then
            ' Each entry of Tickets prints as-is on its own line. An empty array prints the
            ' heading with no numbers.
            Cadena &= "TICKETS PENDIENTES CANCELADOS: " & vbCrLf & " " & vbCrLf & "Nº TICKET                               " & vbCrLf & "----------------------------------------" & vbCrLf
            For r = 0 To Tickets.Length - 1
                Dim ticket As String
                ticket = Tickets(r)
                Cadena &= ticket & vbCrLf
            Next
            ' A positive amount prints as charged. Zero or a negative amount prints as cancelled
            ' with its sign flipped, so -5 shows "IMPORTE CANCELADO" with 5.00, and 0 also takes
            ' this branch.
            If CantidadCancelar > 0 Then
                Cadena &= "IMPORTE COBRADO: " & RellenaCar(Format(CantidadCancelar, "0.00"), 21, ".") & vbCrLf
            Else
                Cadena &= "IMPORTE CANCELADO: " & RellenaCar(Format(-CantidadCancelar, "0.00"), 19, ".") & vbCrLf
            End If
            Cadena &= "----------------------------------------" & vbCrLf
        End If

        'IMPRIMIR EL TOTAL A PAGAR Y EL CAMBIO, EN FUNCIÓN DE SI HAY O NO PENDIENTE
        If ResulVenta.Pendiente > 0 Then
            Cadena &= "TOTAL A PAGAR: " & RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & vbCrLf & _
                "ENTREGA EFECTIVO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 20, ".") & vbCrLf & _
                "ENTREGA TARJETA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00"), 21, ".") & vbCrLf & _
                "PENDIENTE: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Pendiente), ResulVenta.Pendiente, "0")), "0.00"), 27, ".") & vbCrLf
        Else
            Cadena &= "TOTAL A PAGAR: " & RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & vbCrLf & _
                "ENTREGA EFECTIVO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 20, ".") & vbCrLf & _
                "ENTREGA TARJETA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00"), 21, ".") & vbCrLf & _
                "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbCrLf
        End If
        Cadena &= "----------------------------------------" & vbCrLf

        ' Each footer item depends on its own Comun.Ticket flag. The customer name is added only
        ' when ResulVenta.Cliente is exactly 5 characters long.
        If Comun.Ticket.Vendedor Then Cadena &= "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbCrLf
        If Comun.Ticket.FechaHora Then Cadena &= "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf
        If Len(ResulVenta.Cliente) = 5 Then Cadena &= "CLIENTE: " & ResulVenta.NomCliente & vbCrLf
        Cadena &= " " & vbCrLf & " " & vbCrLf & Comun.Ticket.Publicidad & vbCrLf & _
            " " & vbCrLf & _
            Comun.Ticket.Despedida & vbCrLf & " " & vbCrLf & " " & vbCrLf & _
            " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

        ' QuitarAcentos is applied before the cutter codes are appended, so those control
        ' characters never pass through it.
        Cadena = QuitarAcentos(Cadena)

        If Comun.Ticket.Cortador Then
            ' Each Corta value is trimmed and passed to Chr as a character code, so these settings
            ' must hold numbers; they are sent right after the blank feed lines.
            Cadena &= Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        'IMPRIME EL TICKET
        Err.Number = 0
        ' From here to On Error GoTo 0, any failure in the dialog, the registry or the printing is
        ' skipped silently, and the sale goes on without a receipt.
        On Error Resume Next
        ' If no ticket printer is set, the user picks one. The name is saved under HKCU and copied
        ' into Comun.ImpresorasDef.Tickets, so later calls go straight to the Else branch.
        ' Cancelling the dialog prints nothing and leaves the setting empty, so the prompt appears
        ' again next time.
        If IsNothing(Comun.ImpresorasDef.Tickets) Then
            'PREGUNTA CUÁL ES LA IMPRESORA DE TICKETS EN CASO DEL SISTEMA NO TENER UNA
            Impresoras.PrinterSettings = New Printing.PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", vbInformation)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'ESCRIBE EN EL REGISTRO, PARA QUE LAS PRÓXIMAS VECES NO LE PREGUNTE
                Dim reg As RegistryKey
                ' The key is opened writable and created when missing; if both fail, the choice is
                ' not saved but the receipt still prints below.
                reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If reg Is Nothing Then reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                If Not (reg Is Nothing) Then
                    reg.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    reg.Close()
                    Comun.ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Cadena)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(Comun.ImpresorasDef.Tickets, Cadena)
        End If
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Sends the ten configured drawer codes, each turned into a character with Chr, as one raw
    ''' string to the ticket printer. It chooses and saves the printer exactly as ImprimirTicketDet
    ''' does.
    ''' </summary>
    Private Sub AbrirCajon()
        Dim cadena As String
        cadena = Chr(Comun.Ticket.CodCajon1) & _
                Chr(Comun.Ticket.CodCajon2) & _
                Chr(Comun.Ticket.CodCajon3) & _
                Chr(Comun.Ticket.CodCajon4) & _
                Chr(Comun.Ticket.CodCajon5) & _
                Chr(Comun.Ticket.CodCajon6) & _
                Chr(Comun.Ticket.CodCajon7) & _
                Chr(Comun.Ticket.CodCajon8) & _
                Chr(Comun.Ticket.CodCajon9) & _
                 Chr(Comun.Ticket.CodCajon10)

        ' Errors are swallowed here as well, so a failed drawer command gives no message.
        On Error Resume Next
        If IsNothing(Comun.ImpresorasDef.Tickets) Then
            'PREGUNTA CUÁL ES LA IMPRESORA DE TICKETS EN CASO DEL SISTEMA NO TENER UNA
            Impresoras.PrinterSettings = New Printing.PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", vbInformation)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'ESCRIBE EN EL REGISTRO, PARA QUE LAS PRÓXIMAS VECES NO LE PREGUNTE
                Dim reg As RegistryKey
                reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If reg Is Nothing Then reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                If Not (reg Is Nothing) Then
                    reg.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    reg.Close()
                    Comun.ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, cadena)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(Comun.ImpresorasDef.Tickets, cadena)
        End If
        On Error GoTo 0

    End Sub


    Private Sub btnAcciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcciones.Click
        ' The till is recorded before the dialog, because the dialog may change CajaActual through
        ' PantallaTPV.
        Dim cajaini As String = CajaActual

        Dim frm11 As New dlgOperTPVPub
        frm11.Owner = Me
        frm11.Camarero = Mid(btnVendedor.Text, 18)
        frm11.PantallaTPV = Me
        frm11.ShowDialog()
        'REFRESCAR LA PANTALLA SOLO SI LA CAJA CAMBIA
        If cajaini <> CajaActual Then
            If lstTicket.Items.Count > 0 Then lstTicket.Items.Clear()
            btnVenta.Text = Mid(btnVenta.Text, 1, 33)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Calcular()
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ' Toggles between Navy and Brown by comparing colour names; anything other than Navy
        ' becomes Navy.
        If btnModificar.BackColor.Name = Drawing.Color.Navy.Name Then
            btnModificar.BackColor = Drawing.Color.Brown
        Else
            btnModificar.BackColor = Drawing.Color.Navy
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    'PERMITE APARCAR EL TICKET
    Private Sub btnAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAparcar.Click
        ' Mid returns an empty string when btnVendedor.Text is shorter than 18 characters, which
        ' means no user is selected.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", vbExclamation)
            SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If
        If lstTicket.Items.Count > 0 Then
            ' Parking needs a numeric user code and a 13-character ticket number. After
            ' AparcarTicket the screen moves to a fresh ticket number, just as it does when the
            ' till changes.
            If (IsNumeric(Mid(btnVendedor.Text, 18, 2))) And (Len(Mid(lbNTicket.Text, 11)) = 13) Then
                AparcarTicket(Mid(btnVendedor.Text, 18, 2), Mid(lbNTicket.Text, 11))
                btnVenta.Text = Mid(btnVenta.Text, 1, 33)
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Else
                MsgBox("EL Nº DE USUARIO O DE TICKET NO SON CORRECTOS", vbExclamation)
            End If
        Else
            MsgBox("NO SE PUEDE APARCAR UN TICKET SIN CONCEPTOS", vbExclamation)
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    'PERMITE DESAPARCAR EL TICKET
    Private Sub btnDesAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesAparcar.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", vbExclamation)
            SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If
        Dim hay1 As Boolean = False

        Dim ds As New DataSet
        ' Single quotes in the user code are doubled before it goes into the SQL text. Only
        ' whether any row exists is checked here; RecuperarTicket does the actual restore.
        ConsultaSQL("SELECT Nticket FROM CabTicketAparc WHERE Vendedor='" & Replace(Mid(btnVendedor.Text, 18, 2), "'", "''") & "'", ds)
        If ds.Tables.Item(0).Rows.Count > 0 Then hay1 = True

        If Not hay1 Then
            MsgBox("NO EXISTEN TICKETS APARCADOS PARA EL USUARIO '" & Mid(btnVendedor.Text, 18), vbInformation)
            ' This early exit returns without moving focus back to the search box.
            Exit Sub
        End If

        ' A non-numeric user code passes the existence check but restores nothing.
        If IsNumeric(Mid(btnVendedor.Text, 18, 2)) Then
            RecuperarTicket(CInt(Mid(btnVendedor.Text, 18, 2)))
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnNoCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoCobrar.Click
        If lstTicket.SelectedItems.Count = 1 Then
            If Mid(btnVendedor.Text, 18, 2) = "" Then
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", vbExclamation)
                SetFocus2(txtBuscarCodigo)
                Exit Sub
            End If
            ' Toggles the selected line between the not-charged colour, which the receipt prints
            ' as 0 and leaves out of the VAT summary, and the other colour. With no single
            ' selection nothing toggles, but Calcular still runs.
            If lstTicket.SelectedItems(0).BackColor.Name = Drawing.Color.FromArgb(-16192).Name Then
                lstTicket.SelectedItems(0).BackColor = Drawing.Color.FromArgb(-1)
            Else
                lstTicket.SelectedItems(0).BackColor = Drawing.Color.FromArgb(-16192)
            End If
        End If
        Calcular()
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnConManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManual.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", vbExclamation)
        Else
            Dim frmConManual As New frmConManual
            frmConManual.Owner = Me
            ' Aceptar is cleared before the dialog, so a line is added only if it is True once
            ' frmConManual closes.
            Aceptar = False
            frmConManual.ShowDialog()
            If Aceptar Then
                ' The manual line takes quantity, concept and price from the dialog, passes five
                ' empty strings for the middle arguments, and gets its VAT rate from ValorIva.
                AñadirLinTicket(frmConManual.txtCantidad.Text, frmConManual.txtConcepto.Text, frmConManual.txtPrecio.Text, "", "", "", "", "", frmConManual.ValorIva)
            End If
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

End Class
