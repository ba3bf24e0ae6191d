' Handles two point-of-sale tasks on the sales form: turning the current ticket grid into an
' invoice, and printing the cash-close ticket. The invoice handler reads each grid row and
' converts its VAT-inclusive price and amount to net. It then fills either a plain invoice dialog
' or a VAT-breakdown dialog, depending on ConfigTPV.IvaUnico. Only when that dialog reports the
' invoice as saved does it reset the ticket. The close routine builds fixed-width text from the
' Ticket header lines and the Cierre1 totals and sends it raw to the ticket printer, asking for a
' printer and remembering it in the registry if none is set.
Imports ModuloComun.ModuloComun
Imports Impresora
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Data
Imports System.Data.DataRow
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports Microsoft.Win32
Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

    Private Sub btnFactura_Click(sender As Object, e As System.EventArgs) Handles btnFactura.Click
        ' The ticket total is read from character 33 of the sale button text onward, so a zero
        ' total leaves without opening any dialog.
        If CDec(Mid(btnVenta.Text, 33)) = 0 Then Exit Sub
        'Primero comprobamos si hay datos
        If lstTicket1.Rows.Count = 1 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim resp As Boolean
        Dim base As Boolean = False
        Dim i As Integer
        Dim IvaVal As Decimal
        Dim texto As String = ""
        Dim cod As String = ""

        If ConfigTPV.IvaUnico Then
            'Si todos los productos e iva unico la hacemos normal
            Dim Fact As New dlgNuevaFactura
            Fact.Owner = Me
            Fact.FacturaTPV = True
            Fact.Nueva()
            ' Every row except the grid's last becomes one invoice line.
            For i = 0 To lstTicket1.Rows.Count - 2
                Dim Pvp, Importe As String
                If CStr(lstTicket1.Rows(i).Cells("cValorIVA1").Value) = "" Then
                    IvaVal = 16
                Else
                    IvaVal = CDec(TextoNumerico(CStr(lstTicket1.Rows(i).Cells("cValorIVA1").Value), "16", -1))
                End If
                'ATENCION, CON IVA UNICO LOS PVP SE TRATAN COMO PVP + IVA
                'POR TANTO DEBEMOS PASARLOS A NETO
                Pvp = Format(CDec(lstTicket1.Rows(i).Cells("cPVP1").Value) / (1 + IvaVal / 100), DecimVenta)
                Importe = Format(CDec(lstTicket1.Rows(i).Cells("cImporte1").Value) / (1 + IvaVal / 100), DecimVenta)

                ' The subitem order must match the invoice dialog's column layout: quantity,
                ' concept, size, net PVP, empty discount, net amount, article code, size group,
                ' warehouse, empty series.
                With Fact.Tabla.Items.Add("")
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cCantidad1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cConcepto1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cTalla1").Value)
                    .SubItems.Add(Pvp)     'PVP
                    .SubItems.Add("")   'Descuento
                    ' The net amount is parsed again with "0" as its fallback and reformatted with
                    ' DecimVenta before it goes into the line.
                    .SubItems.Add(Format(CDec(TextoNumerico(Importe, "0", -1)), DecimVenta)) 'Importe
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cCodArticulo1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value)
                    .SubItems.Add("")   'Serie

                End With
            Next
            Fact.ShowDialog()
            resp = Fact.Guardada
        Else
            Dim b As DataSet = New DataSet
            ' All VAT types are loaded once before the loop, and one DataView is reused for every
            ' row by changing only its RowFilter.
            ConsultaSQL("SELECT * from TiposIva", b)
            Dim dv As DataView = New DataView(b.Tables(0))
            Dim T As DataTable
            Dim Fact As New dlgNuevaFacturaDesgloseIVA
            Fact.Owner = Me
            Fact.FacturaTPV = True
            Fact.Nueva()
            For i = 0 To lstTicket1.Rows.Count - 2
                Dim Pvp, Importe As String
                ' An empty VAT cell falls back to 16%, the same default as in the single-VAT branch.
                If CStr(lstTicket1.Rows(i).Cells("cValorIVA1").Value) = "" Then
                    IvaVal = 16
                Else
                    IvaVal = CDec(TextoNumerico(CStr(lstTicket1.Rows(i).Cells("cValorIVA1").Value), "16", -1))
                End If
                ' Looks for the VAT type with this rate and no surcharge (Recargo 0); its
                ' description is shown in the line's VAT column.
                dv.RowFilter = "Valor='" & Str(IvaVal) & "' AND Recargo='0'"
                T = dv.ToTable()
                ' When no VAT type matches, the VAT column is left empty and the line is still
                ' added.
                If T.Rows.Count > 0 Then
                    texto = CStr(ExtraeCampo(T.Rows(0)("Descripcion"), "", "dd/MM/yy"))
                Else
                    texto = ""
                End If
                Pvp = Format(CDec(lstTicket1.Rows(i).Cells("cPVP1").Value) / (1 + IvaVal / 100), DecimVenta)
                Importe = Format(CDec(lstTicket1.Rows(i).Cells("cImporte1").Value) / (1 + IvaVal / 100), DecimVenta)

                With Fact.Tabla.Items.Add("")
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cCantidad1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cConcepto1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cTalla1").Value)
                    .SubItems.Add(Pvp)     'PVP
                    .SubItems.Add("")   'Descuento
                    .SubItems.Add(Format(CDec(TextoNumerico(Importe, "0", -1)), DecimVenta)) 'Importe
                    .SubItems.Add(texto)   'Iva
                    ' Unlike the single-VAT branch, this dialog also receives the original
                    ' VAT-inclusive amount after the VAT description.
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cImporte1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cCodArticulo1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value)
                    .SubItems.Add(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value)
                    .SubItems.Add("")   'Serie

                End With
            Next
            Fact.ShowDialog()
            resp = Fact.Guardada
        End If

        ' After a saved invoice, the total on the sale button is reset to "00,00", the grid is
        ' emptied, a new ticket number is taken from SacarTicket and stock is refreshed for the
        ' article shown, if any.
        If resp Then
            btnVenta.Text = Mid(btnVenta.Text, 1, 33) + "00,00"
            lstTicket1.Rows.Clear()
            lbNTicket.Text = "VENTA Nº: " + SacarTicket()
            If lblCdArticulo.Text <> "" Then ActualizarAlmacenes(lblCdArticulo.Text)

            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        End If
        ' Every path that gets past the two early exits returns focus to the code search box.
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub lstProductos_GotFocus(sender As Object, e As System.EventArgs)
        ' FocoProductos stays true only while the product list holds focus.
        FocoProductos = True
    End Sub

    Private Sub lstProductos_LostFocus(sender As Object, e As System.EventArgs)
        FocoProductos = False
    End Sub

    Private Sub btnBuscarFac_Click(sender As Object, e As System.EventArgs) Handles btnBuscarFac.Click
        Dim Buscar As New dlgBuscarFactura2
        Buscar.Owner = Me
        Buscar.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds the whole close ticket as one text string and sends it raw, so column alignment
    ''' depends entirely on padding with spaces.
    ''' </summary>
    Private Sub ImprimirCierre()
        Dim car1, car2, car3, car4, car5 As String
        Dim Texto As String
        Dim fila As ListViewItem
        Dim cadena As String
        Dim Reg As RegistryKey

        ' Two blank lines come first, then the seven configured header lines, the close number,
        ' the drawer code and the series.
        cadena = " " + vbCrLf + " " + vbCrLf
        cadena = cadena + Ticket.CabLin1 + vbCrLf
        cadena = cadena + Ticket.CabLin2 + vbCrLf
        cadena = cadena + Ticket.CabLin3 + vbCrLf
        cadena = cadena + Ticket.CabLin4 + vbCrLf
        cadena = cadena + Ticket.CabLin5 + vbCrLf
        cadena = cadena + Ticket.CabLin6 + vbCrLf
        cadena = cadena + Ticket.CabLin7 + vbCrLf
        cadena = cadena + " " + vbCrLf + "TICKET DE CIERRE Nº: " + Cierre1.NumCierre + vbCrLf
        cadena = cadena + "CAJA: " + CodigoCajon + "   SERIE: " + CajaActual + vbCrLf
        cadena = cadena + " " + vbCrLf + "----------------------------------------" + vbCrLf + " " + vbCrLf
        cadena = cadena + "ULTIMO CIERRE:      "
        Texto = Cierre1.Ultimo
        ' Each label is 20 characters wide and each value is left-padded to 15, so values
        ' right-align; e.g. "12.50" gets 10 leading spaces.
        Do While Len(Texto) < 15
            Texto = " " + Texto
        Loop
        cadena = cadena + Texto + vbCrLf
        cadena = cadena + "SALDO ULTIMO:       "
        ' A non-numeric previous balance prints as "0.00" instead of raising a conversion error.
        If IsNumeric(Cierre1.SalUltimo) Then
            Texto = Format(CDec(Cierre1.SalUltimo), "0.00")
        Else
            Texto = "0.00"
        End If
        Do While Len(Texto) < 15
            Texto = " " + Texto
        Loop
        cadena = cadena + Texto + vbCrLf

        cadena = cadena + "Nº TICKETS COBR:    "
        ' Each Cierre1 field that is not numeric is replaced by "0" before formatting: counts use
        ' no decimals, amounts use two.
        car1 = Format(CDec(IIf(IsNumeric(Cierre1.CountTickets), Cierre1.CountTickets, "0")), "0")
        Do While Len(car1) < 15
            car1 = " " + car1
        Loop
        cadena = cadena + car1 + vbCrLf

        cadena = cadena + "TOT. TICKETS COBR:  "
        car2 = Format(CDec(IIf(IsNumeric(Cierre1.SumTickets), Cierre1.SumTickets, "0")), "0.00")
        Do While Len(car2) < 15
            car2 = " " + car2
        Loop
        cadena = cadena + car2 + vbCrLf
        cadena = cadena + "TICKETS EFECTIVO:   "
        car3 = Format(CDec(IIf(IsNumeric(Cierre1.SumTicketsEfectivo), Cierre1.SumTicketsEfectivo, "0")), "0.00")
        Do While Len(car3) < 15
            car3 = " " + car3
        Loop
        cadena = cadena + car3 + vbCrLf
        cadena = cadena + "TICKETS TARJETA:    "
        car4 = Format(CDec(IIf(IsNumeric(Cierre1.SumTicketsTarjeta), Cierre1.SumTicketsTarjeta, "0")), "0.00")
        Do While Len(car4) < 15
            car4 = " " + car4
        Loop
        cadena = cadena + car4 + vbCrLf
        cadena = cadena + "Nº DEVOLUCIONES:    "
        car5 = Format(CDec(IIf(IsNumeric(Cierre1.CountDevoluciones), Cierre1.CountDevoluciones, "0")), "0")
        Do While Len(car5) < 15
            car5 = " " + car5
        Loop
        cadena = cadena + car5 + vbCrLf

        cadena = cadena + "TOTAL DEVOLUCIONES: "
        car1 = Format(CDec(IIf(IsNumeric(Cierre1.SumDevoluciones), Cierre1.SumDevoluciones, "0")), "0.00")
        Do While Len(car1) < 15
            car1 = " " + car1
        Loop
        cadena = cadena + car1 + vbCrLf
        cadena = cadena + "DEVOLUC. EFECTIVO:  "
        car2 = Format(CDec(IIf(IsNumeric(Cierre1.SumDevolucionesEfectivo), Cierre1.SumDevolucionesEfectivo, "0")), "0.00")
        Do While Len(car2) < 15
            car2 = " " + car2
        Loop
        cadena = cadena + car2 + vbCrLf
        cadena = cadena + "DEVOLUC. TARJETA:   "
        car3 = Format(CDec(IIf(IsNumeric(Cierre1.SumDevolucionesTarjeta), Cierre1.SumDevolucionesTarjeta, "0")), "0.00")
        Do While Len(car3) < 15
            car3 = " " + car3
        Loop
        cadena = cadena + car3 + vbCrLf
        cadena = cadena + "SALIDAS:            "
        car1 = Format(CDec(IIf(IsNumeric(Cierre1.Salidas), Cierre1.Salidas, "0")), "0.00")
        Do While Len(car1) < 15
            car1 = " " + car1
        Loop
        cadena = cadena + car1 + vbCrLf
        cadena = cadena + "ENTRADAS:           "
        car2 = Format(CDec(IIf(IsNumeric(Cierre1.Entradas), Cierre1.Entradas, "0")), "0.00")
        Do While Len(car2) < 15
            car2 = " " + car2
        Loop
        cadena = cadena + car2 + vbCrLf
        cadena = cadena + "SALDO ACTUAL:       "
        ' The IsNumeric test is repeated inside the IIf, so a non-numeric current balance reaches
        ' the "0.00" branch either way.
        If IsNumeric(Cierre1.SalActual) Then
            car3 = Format(CDec(IIf(IsNumeric(Cierre1.SalActual), Cierre1.SalActual, "0")), "0.00")
        Else
            car3 = "0.00"
        End If
        Do While Len(car3) < 15
            car3 = " " + car3
        Loop
        cadena = cadena + car3 + vbCrLf
        cadena = cadena + " " + vbCrLf
        cadena = cadena + "----------------------------------------" + vbCrLf + " " + vbCrLf
        cadena = cadena + "      DESGLOSE DEL TOTAL RECAUDADO" + vbCrLf + _
                 "BASE IMP.  IVA(%)   CUOTA IVA     TOTAL" + vbCrLf
        ' Prints one row per entry in the close VAT table: base, rate, quota and total, padded
        ' with RellenaCar to the widths given.
        For Each fila In Cierre1.TablaIva.Items
            cadena = cadena + RellenaCar(fila.SubItems(1).Text, 9, " ") + "  "
            ' A non-zero value in the third subitem is appended to the rate with a plus sign; e.g.
            ' rate "21" and "5.2" print as "21+5.2".
            cadena = cadena + RellenaCar(fila.SubItems(2).Text & IIf(CDec(TextoNumerico(fila.SubItems(3).Text, "0", -1)) <> 0, "+" + fila.SubItems(3).Text, ""), 6, " ") + "  "
            cadena = cadena + RellenaCar(fila.SubItems(4).Text, 9, " ") + "  "
            cadena = cadena + RellenaCar(fila.SubItems(5).Text, 9, " ") + " "
        Next
        cadena = cadena + " " + vbCrLf
        cadena = cadena + "----------------------------------------" + vbCrLf + " " + vbCrLf
        ' The seller name is taken from character 18 of the seller button text onward.
        cadena = cadena + "Cierre realizado por: " + Mid(btnVendedor.Text, 18) + vbCrLf
        ' Seven blank lines follow the date and time.
        cadena = cadena + "Fecha / Hora: " + Format(Now, "dd/MM/yy HH:mm") + vbCrLf + " " + vbCrLf + " " + vbCrLf + " " + vbCrLf + " " + vbCrLf + " " + vbCrLf + " " + vbCrLf + " " + vbCrLf
        ' Accents are stripped before the text is sent raw to the printer.
        cadena = QuitarAcentos(cadena)
        If Ticket.Cortador Then
            ' When the printer has a cutter, four configured character codes are appended as the
            ' cut command after all the text.
            cadena = cadena + Chr(CInt(Trim(Ticket.Corta1))) + Chr(CInt(Trim(Ticket.Corta2))) + Chr(CInt(Trim(Ticket.Corta3))) + Chr(CInt(Trim(Ticket.Corta4)))
        End If
        Err.Number = 0
        ' From here on, errors during printer selection, registry writes or printing are ignored
        ' and do not stop the close.
        On Error Resume Next
        ' With no default ticket printer, the user picks one; its name is saved under the current
        ' user's registry key and in ImpresorasDef.Tickets, so later prints skip the prompt.
        ' Cancelling the dialog prints nothing.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Reg Is Nothing Then
                    Reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not Reg Is Nothing Then
                    Reg.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Reg.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' The ticket is sent to the chosen printer even if the registry key could not be
                ' opened or created.
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, cadena)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, cadena)
        End If
        ' Error handling goes back to normal before focus returns to the code search box.
        On Error GoTo 0
        SetFocus2(txtBuscarCodigo)
    End Sub

End Class
