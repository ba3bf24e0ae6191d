' Builds plain-text receipts for the current sale on a 40-column layout and sends them to the
' ticket printer, in two forms: a full receipt with prices, totals and payments, and a gift
' receipt that lists only quantities, item names and barcodes. Both methods read the sale lines
' from lstTicket, the ticket number from lbNTicket, the seller from btnVendedor, sale figures from
' ResulVenta, and header, footer and cutter settings from Ticket. Each line's barcode is fetched
' from CodigosBarrasT through ConsultaSQL. The printer name comes from ImpresorasDef.Tickets; when
' it is Nothing the user picks a printer, whose name is then stored in the current user's registry
' and in ImpresorasDef.Tickets for later calls.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Data.OleDb

Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

    Private Vendedor(,) As ent

    ''' <summary>
    ''' Prints the full receipt. Tickets lists previously pending tickets settled in this operation;
    ''' when it is Nothing that section is left out. CantidadCancelar is the amount for those
    ''' tickets, and its sign decides whether it prints as collected or cancelled.
    ''' </summary>
    Private Sub ImprimirTicket(ByVal Tickets() As String, ByVal CantidadCancelar As Double)

        Dim TextoTicket As String
        Dim ProdBar As String
        Dim conImp As DataSet = New DataSet
        Dim i As Integer
        Dim Precio, Total, nomArt, NumTic As String
        Dim claveImpresoras As RegistryKey
        Dim CadSQL As String

        ' Two blank lines, seven configured header lines, the ticket number taken from the 11th
        ' character of lbNTicket.Text onward, then the column heading and a 40-dash rule.
        TextoTicket = " " & vbCrLf & " " & vbCrLf & _
            Ticket.CabLin1 & vbCrLf & _
            Ticket.CabLin2 & vbCrLf & _
            Ticket.CabLin3 & vbCrLf & _
            Ticket.CabLin4 & vbCrLf & _
            Ticket.CabLin5 & vbCrLf & _
            Ticket.CabLin6 & vbCrLf & _
            Ticket.CabLin7 & vbCrLf & _
            " " & vbCrLf & "TICKET Nº: " & Mid(lbNTicket.Text, 11) & vbCrLf & _
            " " & vbCrLf & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf

        ' One row per list item: quantity from the item text, name from SubItems(1), price from
        ' SubItems(2), line total from SubItems(3). The widths passed to the padding calls are 4,
        ' 20, 6 and 7, which with the three separating spaces add up to 40, the width of the
        ' dashed rule.
        For i = 0 To lstTicket.Items.Count - 1
            ' CantArt
            nomArt = lstTicket.Items(i).Text
            nomArt = RellenaCar(nomArt, 4, " ")
            TextoTicket = TextoTicket & nomArt & " "
            ' NomArt
            nomArt = Mid(lstTicket.Items(i).SubItems(1).Text, 1, 20)
            nomArt = RellenaCar2(nomArt, 20, " ")
            TextoTicket = TextoTicket & nomArt & " "
            ' Precio
            Precio = Format(CDbl(IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(&HFFFFC0C0).Name, "0", IIf(IsNumeric(lstTicket.Items(i).SubItems(2).Text), lstTicket.Items(i).SubItems(2).Text, "0"))), DecimVenta)
            Precio = RellenaCar(Precio, 6, " ")
            TextoTicket = TextoTicket & Precio & " "
            ' Total
            Total = Format(CDbl(IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(&HFFFFC0C0).Name, "0", IIf(IsNumeric(lstTicket.Items(i).SubItems(3).Text), lstTicket.Items(i).SubItems(3).Text, "0"))), DecimVenta)
            Total = RellenaCar(Total, 7, " ")
            TextoTicket = TextoTicket & Total & vbCrLf

            ' Para sacar Codigo de Barras
            CadSQL = "SELECT * FROM CodigosBarrasT WHERE CodArticulo='" & Replace(lstTicket.Items(i).SubItems(4).Text, "'", "''") & "' AND Talla='" & Replace(lstTicket.Items(i).SubItems(7).Text, "'", "''") & "' AND Color='" & Replace(lstTicket.Items(i).SubItems(9).Text, "'", "''") & "'"
            ConsultaSQL(CadSQL, conImp, 20)
            ' Only the first matching row is used; with no match the item gets no barcode line.
            ' The barcode line is indented five spaces and followed by size and colour.
            If conImp.Tables(0).Rows.Count > 0 Then
                ProdBar = ExtraeCampo(conImp.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy")
                TextoTicket = TextoTicket & "     " & ProdBar & " " & lstTicket.Items(i).SubItems(7).Text & " " & lstTicket.Items(i).SubItems(9).Text & vbCrLf
            End If
        Next

        If ResulVenta.Pendiente > 0 Then
            ' With a discount, three lines show the gross total, the difference Total minus
            ' TotalDescuento, and the discounted total; for example Total 50 and TotalDescuento 45
            ' print 50.00, 5.00 and 45.00. Each label plus its padding width comes to 38, e.g. the
            ' 24 characters of "TOTAL CON IVA INCLUIDO: " plus 14.
            If ResulVenta.Descuento > 0 Then
                TextoTicket = TextoTicket & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & vbCrLf & "DESCUENTO: " & RellenaCar(Format(CType(ResulVenta.Total, Double) - CType(ResulVenta.TotalDescuento, Double), "0.00"), 27, ".") & vbCrLf & "TOTAL CON DESCUENTO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & vbCrLf
            Else
                ' Without a discount only one total line is printed, and its figure is taken from
                ' TotalDescuento.
                TextoTicket = TextoTicket & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & vbCrLf
            End If
        Else
            If ResulVenta.Descuento > 0 Then
                TextoTicket = TextoTicket & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & vbCrLf & "DESCUENTO: " & RellenaCar(Format(CType(ResulVenta.Total, Double) - CType(ResulVenta.TotalDescuento, Double), "0.00"), 27, ".") & vbCrLf & "TOTAL CON DESCUENTO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & vbCrLf
            Else
                TextoTicket = TextoTicket & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & vbCrLf
            End If
        End If

        TextoTicket = TextoTicket & "----------------------------------------" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        ' Cancelled pending tickets are listed one number per line, followed by the amount for
        ' them.
        If Not IsNothing(Tickets) Then
            TextoTicket = TextoTicket & "TICKETS PENDIENTES CANCELADOS: " & vbCrLf & " " & vbCrLf & "Nº TICKET                               " & vbCrLf & "----------------------------------------" & vbCrLf
            For i = 0 To Tickets.Length - 1
                NumTic = Tickets(i)
                TextoTicket = TextoTicket & NumTic & vbCrLf
            Next
            ' A positive amount prints as collected; zero or a negative amount prints as cancelled
            ' with its sign flipped, so -12.5 shows as 12.50.
            If CantidadCancelar > 0 Then
                TextoTicket = TextoTicket & "IMPORTE COBRADO: " & RellenaCar(Format(CantidadCancelar, "0.00"), 21, ".") & vbCrLf
            Else
                TextoTicket = TextoTicket & "IMPORTE CANCELADO: " & RellenaCar(Format(-CantidadCancelar, "0.00"), 19, ".") & vbCrLf
            End If
            TextoTicket = TextoTicket & "----------------------------------------" & vbCrLf
        End If
        ' When an amount is still pending the last payment line shows Pendiente; otherwise it
        ' shows the change. Any payment field that is not numeric prints as 0.00.
        If ResulVenta.Pendiente > 0 Then
            TextoTicket = TextoTicket & "TOTAL A PAGAR: " & RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & vbCrLf & _
            "ENTREGA EFECTIVO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 20, ".") & vbCrLf & _
            "ENTREGA TARJETA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00"), 21, ".") & vbCrLf & _
            "PENDIENTE: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Pendiente), ResulVenta.Pendiente, "0")), "0.00"), 27, ".") & vbCrLf
        Else
            TextoTicket = TextoTicket & "TOTAL A PAGAR: " & RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & vbCrLf & _
            "ENTREGA EFECTIVO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 20, ".") & vbCrLf & _
            "ENTREGA TARJETA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00"), 21, ".") & vbCrLf & _
            "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbCrLf
        End If

        TextoTicket = TextoTicket & "----------------------------------------" & vbCrLf

        ' The seller name is taken from the 18th character of btnVendedor.Text onward; seller and
        ' date/time lines appear only when enabled in Ticket.
        If Ticket.Vendedor = True Then TextoTicket = TextoTicket & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbCrLf
        If Ticket.FechaHora = True Then TextoTicket = TextoTicket & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf

        ' Customer code and name are printed only when the code is exactly five characters long.
        If Len(ResulVenta.Cliente) = 5 Then
            TextoTicket = TextoTicket & "CLIENTE: " & ResulVenta.Cliente & vbCrLf
            TextoTicket = TextoTicket & ResulVenta.NomCliente & vbCrLf
        End If

        TextoTicket = TextoTicket & " " & vbCrLf & " " & vbCrLf & Ticket.Publicidad & vbCrLf & " " & vbCrLf & Ticket.Despedida & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf
        ' QuitarAcentos runs on the finished text before the cutter characters are appended, so
        ' those characters are not passed through it.
        TextoTicket = QuitarAcentos(TextoTicket)


        ' Each of the four cutter settings is trimmed and turned into one character with Chr; they
        ' are added only when Ticket.Cortador is set.
        If Ticket.Cortador = True Then TextoTicket = TextoTicket & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))


        Err.Number = 0
        ' From here on a run-time error moves on to the next statement instead of leaving the
        ' method, so a printing or registry failure is not raised to the caller; On Error GoTo 0
        ' restores normal handling.
        On Error Resume Next
        ' With no stored ticket printer the user is asked to choose one. On OK the name is saved
        ' as the Tickets value of a per-user registry key, created if missing, and copied into
        ' ImpresorasDef.Tickets so later calls skip the dialog. If the dialog is cancelled nothing
        ' is printed.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)

            If Impresoras.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                claveImpresoras = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras", True)
                If claveImpresoras Is Nothing Then claveImpresoras = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras")
                If Not claveImpresoras Is Nothing Then
                    claveImpresoras.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    claveImpresoras.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' Printing uses the dialog's printer even when the registry key could not be
                ' opened or created.
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, TextoTicket)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, TextoTicket)
        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Prints a gift receipt: the same header, item lines, cancelled-ticket list, seller, date,
    ''' customer, footer and cutter as ImprimirTicket, but with no prices, totals, payments or
    ''' amount for the cancelled tickets.
    ''' </summary>
    Private Sub ImprimirTicketRegalo(ByVal Tickets() As String, ByVal CantidadCancelar As Double)

        Dim TextoTicket As String
        Dim ProdBar As String
        Dim conImp As DataSet = New DataSet
        Dim i As Integer
        Dim nomArt, NumTic As String
        Dim claveImpresoras As RegistryKey
        Dim CadSQL As String

        TextoTicket = " " & vbCrLf & " " & vbCrLf & _
            Ticket.CabLin1 & vbCrLf & _
            Ticket.CabLin2 & vbCrLf & _
            Ticket.CabLin3 & vbCrLf & _
            Ticket.CabLin4 & vbCrLf & _
            Ticket.CabLin5 & vbCrLf & _
            Ticket.CabLin6 & vbCrLf & _
            Ticket.CabLin7 & vbCrLf & _
            " " & vbCrLf & "TICKET Nº: " & Mid(lbNTicket.Text, 11) & vbCrLf & _
            " " & vbCrLf & "CANT. PRODUCTO                          " & vbCrLf & "----------------------------------------" & vbCrLf

        ' Each row holds only the quantity (width 4) and a name cut and padded to 34; 4 + 1 + 34 +
        ' 1 gives the 40-column width.
        For i = 0 To lstTicket.Items.Count - 1
            ' CantArt
            nomArt = lstTicket.Items(i).Text
            nomArt = RellenaCar(nomArt, 4, " ")
            TextoTicket = TextoTicket & nomArt & " "
            ' NomArt
            nomArt = Mid(lstTicket.Items(i).SubItems(1).Text, 1, 34)
            nomArt = RellenaCar2(nomArt, 34, " ")
            TextoTicket = TextoTicket & nomArt & " "

            ' Para sacar Codigo de Barras
            CadSQL = "SELECT * FROM CodigosBarrasT WHERE CodArticulo='" & Replace(lstTicket.Items(i).SubItems(4).Text, "'", "''") & "' AND Talla='" & Replace(lstTicket.Items(i).SubItems(7).Text, "'", "''") & "' AND Color='" & Replace(lstTicket.Items(i).SubItems(9).Text, "'", "''") & "'"
            ' Barcode lookup and the barcode line are built the same way as in ImprimirTicket.
            ConsultaSQL(CadSQL, conImp, 20)
            If conImp.Tables(0).Rows.Count > 0 Then
                ProdBar = ExtraeCampo(conImp.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy")
                TextoTicket = TextoTicket & "     " & ProdBar & " " & lstTicket.Items(i).SubItems(7).Text & " " & lstTicket.Items(i).SubItems(9).Text & vbCrLf
            End If
        Next

        TextoTicket = TextoTicket & "----------------------------------------" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        If Not IsNothing(Tickets) Then
            TextoTicket = TextoTicket & "TICKETS PENDIENTES CANCELADOS: " & vbCrLf & " " & vbCrLf & "Nº TICKET                               " & vbCrLf & "----------------------------------------" & vbCrLf
            For i = 0 To Tickets.Length - 1
                NumTic = Tickets(i)
                TextoTicket = TextoTicket & NumTic & vbCrLf
            Next
            TextoTicket = TextoTicket & "----------------------------------------" & vbCrLf
        End If

        If Ticket.Vendedor = True Then TextoTicket = TextoTicket & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbCrLf
        If Ticket.FechaHora = True Then TextoTicket = TextoTicket & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf

        If Len(ResulVenta.Cliente) = 5 Then
            TextoTicket = TextoTicket & "CLIENTE: " & ResulVenta.Cliente & vbCrLf
            TextoTicket = TextoTicket & ResulVenta.NomCliente & vbCrLf
        End If

        TextoTicket = TextoTicket & " " & vbCrLf & " " & vbCrLf & Ticket.Publicidad & vbCrLf & " " & vbCrLf & Ticket.Despedida & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf
        TextoTicket = QuitarAcentos(TextoTicket)

        If Ticket.Cortador = True Then TextoTicket = TextoTicket & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))

        Err.Number = 0
        On Error Resume Next
        ' Printer selection, storage and printing follow the same steps as in ImprimirTicket.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)

            If Impresoras.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                claveImpresoras = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras", True)
                If claveImpresoras Is Nothing Then claveImpresoras = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras")
                If Not claveImpresoras Is Nothing Then
                    claveImpresoras.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    claveImpresoras.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, TextoTicket)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, TextoTicket)
        End If
        On Error GoTo 0
    End Sub

End Class
