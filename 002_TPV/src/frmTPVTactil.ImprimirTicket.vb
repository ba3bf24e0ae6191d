' Builds a 40-column plain-text receipt for the current sale and sends it raw to the ticket
' printer. The text is assembled top to bottom into one string: header lines from Comun.Ticket,
' item rows read from lstTicket, and totals from the shared ResulVenta. An optional list of
' cancelled pending tickets comes next, then the payment block and the footer. Accents are
' stripped and the cutter codes appended. If ImpresorasDef.Tickets is not set, the user picks a
' printer, which is saved in the current user's registry and in ImpresorasDef.Tickets so later
' calls print straight away.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient


Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog

#End Region

#Region " Imprimir Ticket "
    ''' <summary>
    ''' Tickets may be Nothing, which leaves out the cancelled-tickets block. CantidadCancelar is
    ''' only read when Tickets is given.
    ''' </summary>
    Private Sub ImprimirTicket(ByVal Tickets() As String, ByVal CantidadCancelar As Double)
        Dim Linea As String
        Dim i As Integer
        Dim Art As String, Precio As String, Total As String, Ticket As String


        ' Every line ends in CR LF, and the receipt opens with two blank lines.
        Linea = " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin1 & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin2 & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin3 & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin4 & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin5 & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin6 & Chr(13) & Chr(10)
        Linea = Linea & Comun.Ticket.CabLin7
        ' Mid from position 11 drops the first ten characters of the label text, so only the rest
        ' is printed as the number.
        Linea = Linea & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & "TICKET Nº: " & Mid(lbNTicket.Text, 11)
        Linea = Linea & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
        Linea = Linea & "CANT. PRODUCTO             PRECIO  TOTAL" & Chr(13) & Chr(10)
        Linea = Linea & "----------------------------------------" & Chr(13) & Chr(10)
        ' Each row is 4 + 1 + 20 + 1 + 6 + 1 + 7 = 40 characters, the same width as the dashed
        ' separator.
        For i = 0 To lstTicket.Items.Count - 1
            Art = lstTicket.Items(i).Text
            Art = RellenaCar(Art, 4, " ")
            Linea = Linea & Art & " "
            ' Product text is cut to 20 characters before padding, so a longer name cannot push
            ' the price and total columns.
            Art = Mid(lstTicket.Items(i).SubItems(1).Text, 1, 20)
            Art = RellenaCar2(Art, 20, " ")
            Linea = Linea & Art & " "
            ' Rows whose BackColor name matches &HFFFFC0C0 print price and total as 0. A cell that
            ' is not numeric also prints 0, so CDbl never gets bad text.
            Precio = Format(CDbl(IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(&HFFFFC0C0).Name, "0", IIf(IsNumeric(lstTicket.Items(i).SubItems(2).Text), lstTicket.Items(i).SubItems(2).Text, "0"))), Comun.DecimVenta)
            Precio = RellenaCar(Precio, 6, " ")
            Linea = Linea & Precio & " "
            Total = Format(CDbl(IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(&HFFFFC0C0).Name, "0", IIf(IsNumeric(lstTicket.Items(i).SubItems(3).Text), lstTicket.Items(i).SubItems(3).Text, "0"))), Comun.DecimVenta)
            Total = RellenaCar(Total, 7, " ")
            Linea = Linea & Total & Chr(13) & Chr(10)
        Next

        ' Both Pendiente branches print the same totals. Only Descuento decides the layout. With
        ' Total 50 and TotalDescuento 45 it prints 50.00, a DESCUENTO of 5.00 and 45.00.
        If ResulVenta.Pendiente > 0 Then
            If ResulVenta.Descuento > 0 Then
                ' Each label plus its pad width comes to 38 characters: 24+14, 11+27 and 21+17.
                Linea = Linea & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & Chr(13) & Chr(10) & "DESCUENTO: " & RellenaCar(Format(CType(CDbl(ResulVenta.Total) - CDbl(ResulVenta.TotalDescuento), Double), "0.00"), 27, ".") & Chr(13) & Chr(10) & "TOTAL CON DESCUENTO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & Chr(13) & Chr(10)
            Else
                Linea = Linea & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & Chr(13) & Chr(10)
            End If
        Else
            If ResulVenta.Descuento > 0 Then
                Linea = Linea & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & Chr(13) & Chr(10) & "DESCUENTO: " & RellenaCar(Format(CType(CDbl(ResulVenta.Total) - CDbl(ResulVenta.TotalDescuento), Double), "0.00"), 27, ".") & Chr(13) & Chr(10) & "TOTAL CON DESCUENTO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & Chr(13) & Chr(10)
            Else
                Linea = Linea & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & Chr(13) & Chr(10)
            End If
        End If
        Linea = Linea & "----------------------------------------" & Chr(13) & Chr(10)
        Linea = Linea & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        ' The list of cancelled pending tickets is printed only when an array was passed. Each
        ' element goes on its own line, unchanged.
        If Not IsNothing(Tickets) Then
            Linea = Linea & "TICKETS PENDIENTES CANCELADOS: " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & "Nº TICKET                               " & Chr(13) & Chr(10) & "----------------------------------------" & Chr(13) & Chr(10)
            For i = 0 To Tickets.Length - 1
                Ticket = Tickets(i)
                Linea = Linea & Ticket & Chr(13) & Chr(10)
            Next
            ' A positive amount is printed as collected. Zero or a negative amount is printed as
            ' cancelled with its sign flipped, so -12.5 shows as 12.50.
            If CantidadCancelar > 0 Then
                Linea = Linea & "IMPORTE COBRADO: " & RellenaCar(Format(CantidadCancelar, "0.00"), 21, ".") & Chr(13) & Chr(10)
            Else
                Linea = Linea & "IMPORTE CANCELADO: " & RellenaCar(Format(-CantidadCancelar, "0.00"), 19, ".") & Chr(13) & Chr(10)
            End If
            Linea = Linea & "----------------------------------------" & Chr(13) & Chr(10)
        End If
        ' A sale with an amount still pending shows PENDIENTE. Otherwise the last line is CAMBIO.
        ' Any entry that is not numeric is printed as 0.00.
        If ResulVenta.Pendiente > 0 Then
            Linea = Linea & "TOTAL A PAGAR: " & RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & Chr(13) & Chr(10) & "ENTREGA EFECTIVO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 20, ".") & Chr(13) & Chr(10) & "ENTREGA TARJETA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00"), 21, ".") & Chr(13) & Chr(10) & "PENDIENTE: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Pendiente), ResulVenta.Pendiente, "0")), "0.00"), 27, ".") & Chr(13) & Chr(10)
        Else
            Linea = Linea & "TOTAL A PAGAR: " & RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & Chr(13) & Chr(10) & "ENTREGA EFECTIVO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 20, ".") & Chr(13) & Chr(10) & "ENTREGA TARJETA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00"), 21, ".") & Chr(13) & Chr(10) & "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & Chr(13) & Chr(10)
        End If
        Linea = Linea & "----------------------------------------" & Chr(13) & Chr(10)
        ' The seller name is taken from the 18th character of the button text onward.
        If Comun.Ticket.Vendedor Then Linea = Linea & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & Chr(13) & Chr(10)
        If Comun.Ticket.FechaHora Then Linea = Linea & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & Chr(13) & Chr(10)
        ' The customer line appears only when the Cliente code is exactly five characters long.
        If Len(ResulVenta.Cliente) = 5 Then Linea = Linea & "CLIENTE: " & ResulVenta.NomCliente & Chr(13) & Chr(10)
        Linea = Linea & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & Comun.Ticket.Publicidad & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & Comun.Ticket.Despedida & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)

        ' Accents are removed before the cutter bytes are added, so those control codes are never
        ' altered.
        Linea = QuitarAcentos(Linea)
        If Comun.Ticket.Cortador Then
            ' Each Corta value is trimmed and turned into a character code. A non-numeric value
            ' raises an error here, because error suppression starts only further down.
            Linea = Linea & Chr(CInt(Trim(Comun.Ticket.Corta1))) & Chr(CInt(Trim(Comun.Ticket.Corta2))) & Chr(CInt(Trim(Comun.Ticket.Corta3))) & Chr(CInt(Trim(Comun.Ticket.Corta4)))
        End If
        Err.Number = 0
        ' From here to On Error GoTo 0 any failure, whether in the registry or in printing, is
        ' skipped without a message, so a ticket can fail to print silently.
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            ' A new PrinterSettings makes the dialog open on the system default printer.
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim key As Microsoft.Win32.RegistryKey
                ' The key is opened writable, and it is created when it does not exist yet.
                key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If key Is Nothing Then
                    key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not key Is Nothing Then
                    key.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    key.Close()
                    ' Caching the chosen printer makes the next call take the Else branch with no
                    ' dialog.
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' If the dialog is cancelled, nothing is printed and nothing is saved.
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Linea)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Linea)

        End If
        ' Normal error handling comes back before the method returns.
        On Error GoTo 0
    End Sub
#End Region
End Class
