' Runs the actions of the return screen. Lines are copied from the original sale list lstTicket
' into the return list lstDevolucion or removed from it, and the sale can be reprinted. Returned
' quantities go back into stock, and a return slip is printed. Every change to lstDevolucion is
' followed by CalculoDev, which rewrites the total kept after the first 14 characters of lbVenta1.
' PuntosDevolucion is loaded only when the whole ticket is returned and is zeroed when lines are
' removed. RegularStock and ImprimirDevolucion read lstDevolucion columns by fixed index, so they
' depend on the column layout produced by AñadirLinTicket1.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class frmDevolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub btnQuita1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuita1.Click
        'BORRAR DE LA LISTA DE DEVOLUCION SI ESTA SELECCIONADO
        Dim i As Integer
        ' Removing an item shifts the later items down one place, so the index only advances when
        ' the current item is kept; otherwise two adjacent selected rows would skip the second
        ' one.
        Do Until i = lstDevolucion.Items.Count()
            If lstDevolucion.Items.Item(i).Selected = True Then
                lstDevolucion.Items.Item(i).Remove()
                lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & Format(Math.Round(CalculoDev(), 2), "0.00")
            Else
                i = i + 1
            End If
        Loop
        ' Any partial removal drops the points taken over from the original ticket; only
        ' btnPasaTodo sets them again.
        PuntosDevolucion = 0
    End Sub

    Private Sub btnQuitaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitaTodo.Click
        'BORRAR DE LA LISTA DE DEVOLUCION
        lstDevolucion.Items.Clear()
        lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & Format(Math.Round(CalculoDev(), 2), "0.00")
        PuntosDevolucion = 0
    End Sub

    Private Sub btnPasaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasaTodo.Click
        Dim ds As DataSet
        Dim i As Integer
        ' The total shown is reset before the list is rebuilt, so it reads zero if no line
        ' qualifies.
        lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & "00,00"
        'PASAR TODO A DEVOLUCION
        lstDevolucion.Items.Clear()
        For i = 0 To lstTicket.Items.Count - 1
            ' Only lines with a positive quantity are copied, so lines that are already negative
            ' or zero never reach the return list.
            If CDbl(lstTicket.Items(i).Text) > 0 Then
                AñadirLinTicket1(lstTicket.Items(i).Text, lstTicket.Items(i).SubItems(1).Text, lstTicket.Items(i).SubItems(9).Text, lstTicket.Items(i).SubItems(4).Text, lstTicket.Items(i).SubItems(5).Text, lstTicket.Items(i).SubItems(6).Text, lstTicket.Items(i).SubItems(7).Text, lstTicket.Items(i).SubItems(8).Text, lstTicket.Items(i).SubItems(10).Text, lstTicket.Items(i).SubItems(11).Text)
                ' Colours are compared by Name; a line drawn in the colour built from -16192 keeps
                ' that colour on the copied row, which later prints with zero price and total.
                Select Case lstTicket.Items(i).BackColor.Name
                    Case Color.FromArgb(-16192).Name
                        lstDevolucion.Items(lstDevolucion.Items.Count - 1).BackColor = Color.FromArgb(-16192)
                End Select
                lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & Format(Math.Round(CalculoDev(), 2), "0.00")
            End If
        Next
        ds = New DataSet
        ' The full ticket number is the concatenation of series, year, terminal and number, the
        ' same key that btnImprimir reprints.
        ConsultaSQL("Select puntos from cabticket where nticket='" & SqlTexto(cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text) & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            ' When the ticket has no header row, PuntosDevolucion keeps its previous value.
            PuntosDevolucion = ExtraeCampo(ds.Tables(0).Rows(0).Item("puntos"), 0, "dd/MM/yy")
        End If
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        'IMPRIMIR TICKET EN IMPRESORA PREDETERMINADA
        If ExisteTicket Then
            ImprimirTicketGeneral(cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text, False, False, Nothing, 0)
        End If
    End Sub

    ''' <summary>
    ''' Disables every line-moving and printing button and clears ExisteTicket in the same step,
    ''' keeping the buttons and the flag consistent.
    ''' </summary>
    Private Sub Bloquear()
        btnImprimir.Enabled = False
        btnPasa1.Enabled = False
        btnPasaTodo.Enabled = False
        btnQuita1.Enabled = False
        btnQuitaTodo.Enabled = False
        btnModificarDto.Enabled = False
        ExisteTicket = False
    End Sub

    Private Sub DesBloquear()
        btnImprimir.Enabled = True
        btnPasa1.Enabled = True
        btnPasaTodo.Enabled = True
        btnQuita1.Enabled = True
        btnQuitaTodo.Enabled = True
        btnModificarDto.Enabled = True
        ExisteTicket = True
    End Sub

    ''' <summary>
    ''' Adds each returned quantity back into stock, matching on article (column 4), warehouse (5),
    ''' size group (6) and size (7). NULL size group or size is compared as an empty string, so a
    ''' line with blank size columns matches a row whose size fields are NULL.
    ''' </summary>
    Public Sub RegularStock()
        Dim i As Integer
        Dim ds As System.Data.DataSet
        Dim cantidad As Double
        For i = 0 To lstDevolucion.Items.Count - 1
            ' Lines without an article code carry no stock and are skipped.
            If lstDevolucion.Items(i).SubItems(4).Text <> "" Then 'comprueba que tiene articulo de stock
                ConsultaSQL("select * from stock where codarticulo='" & SqlTexto(lstDevolucion.Items(i).SubItems(4).Text) & "' and codalmacen='" & SqlTexto(lstDevolucion.Items(i).SubItems(5).Text) & "' and IsNull(GrupoTallas,'')='" & SqlTexto(lstDevolucion.Items(i).SubItems(6).Text) & "' and IsNull(Talla,'')='" & SqlTexto(lstDevolucion.Items(i).SubItems(7).Text) & "'", ds)
                If ds.Tables(0).Rows.Count <= 0 Then
                    cantidad = CDbl(lstDevolucion.Items(i).Text)
                    ' A missing stock row is created holding just the returned quantity; Str
                    ' always writes a period as the decimal separator, whatever the regional
                    ' settings.
                    EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla) values ('" & SqlTexto(lstDevolucion.Items(i).SubItems(4).Text) & "','" & SqlTexto(lstDevolucion.Items(i).SubItems(5).Text) & "','" & Str(cantidad) & "','" & SqlTexto(lstDevolucion.Items(i).SubItems(6).Text) & "','" & SqlTexto(lstDevolucion.Items(i).SubItems(7).Text) & "')", True)
                Else
                    ' Existing quantity plus returned quantity, e.g. 3 in stock and 2 returned
                    ' gives 5.
                    cantidad = ds.Tables(0).Rows(0).Item("Cantidad") + CDbl(lstDevolucion.Items(i).Text)
                    EjecutaSQL("update stock set cantidad='" & Str(cantidad) & "' where codarticulo='" & SqlTexto(lstDevolucion.Items(i).SubItems(4).Text) & "' and codalmacen='" & SqlTexto(lstDevolucion.Items(i).SubItems(5).Text) & "' and IsNull(GrupoTallas,'')='" & SqlTexto(lstDevolucion.Items(i).SubItems(6).Text) & "' and IsNull(Talla,'')='" & SqlTexto(lstDevolucion.Items(i).SubItems(7).Text) & "'", True)
                End If
                ' The rows are cleared so the next line's lookup starts from an empty result.
                ds.Clear()
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Builds the return slip as plain text from the CabTicket header of lbNDevolucion, the seller
    ''' name and the lstDevolucion lines, then sends it raw to the ticket printer.
    ''' </summary>
    Private Sub ImprimirDevolucion()
        'IMPRIME EL TICKET DE DEVOLUCION
        Dim sticket, fecha, hora, lin, vendedor, nombre, descuento As String
        Dim ds As System.Data.DataSet
        Dim dr As System.Data.DataRow
        Dim e As Integer
        Dim n As Double
        Dim com As Integer
        ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,Descuento FROM CabTicket WHERE NTicket='" & SqlTexto(lbNDevolucion.Text) & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows
                fecha = Format(ExtraeCampo(dr.Item(0), 0, "dd/MM/yy"), "#####0.00")
                hora = Format(ExtraeCampo(dr.Item("Cambio"), 0, "dd/MM/yy"), "#####0.00")
                lin = Format(ExtraeCampo(dr.Item("Entrega"), 0, "dd/MM/yy"), "#####0.00")
                com = ExtraeCampo(dr.Item("Pago"), 0, "dd/MM/yy")
                fecha = ExtraeCampo2(dr.Item("Fecha_Hora"), "")
                vendedor = ExtraeCampo2(dr.Item("Vendedor"), "")
                descuento = Format(ExtraeCampo(dr.Item("Descuento"), "", "dd/MM/yy"), "0.00")
            Next
        End If
        ' The seller code from the header is joined with the user's name; if no user matches,
        ' nombre stays empty.
        ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & SqlTexto(vendedor) & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows
                nombre = vendedor + " " + ExtraeCampo(dr.Item(0), "", "dd/MM/yy")
            Next
        End If
        sticket = " " & vbCrLf & " " & vbCrLf & _
                    Ticket.CabLin1 & vbCrLf & _
                    Ticket.CabLin2 & vbCrLf & _
                    Ticket.CabLin3 & vbCrLf & _
                    Ticket.CabLin4 & vbCrLf & _
                    Ticket.CabLin5 & vbCrLf & _
                    Ticket.CabLin6 & vbCrLf & _
                    Ticket.CabLin7 & vbCrLf & " " & vbCrLf & _
                    "DEVOLUCION Nº: " & lbNDevolucion.Text & vbCrLf & " " & vbCrLf & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf
        ' Each line uses widths 4 + 1 + 20 + 1 + 6 + 1 + 7 = 40 characters, matching the 40-dash
        ' separator under the column heading.
        For e = 0 To lstDevolucion.Items.Count - 1
            lin = lstDevolucion.Items(e).Text
            lin = RellenaCar(lin, 4, " ")
            sticket = sticket & lin & " "
            lin = Mid(lstDevolucion.Items(e).SubItems(1).Text, 1, 20)
            lin = RellenaCar2(lin, 20, " ")
            sticket = sticket & lin & " "
            ' Lines in the colour built from -16192 print a price and total of 0 instead of their
            ' stored amounts.
            n = TextoNumerico(IIf(lstDevolucion.Items(e).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstDevolucion.Items(e).SubItems(2).Text), "0", -1)
            lin = Format(n, DecimVenta)
            lin = RellenaCar(lin, 6, " ")
            sticket = sticket & lin & " "
            n = TextoNumerico(IIf(lstDevolucion.Items(e).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstDevolucion.Items(e).SubItems(3).Text), "0", -1)
            lin = Format(n, DecimVenta)
            lin = RellenaCar(lin, 7, " ")
            sticket = sticket & lin & vbCrLf
        Next
        ' A positive Pendiente prints the voucher amount, adding the amount handed over when
        ' Cobrado is also positive; otherwise only the handed-over amount is printed.
        If Pendiente > 0 Then
            If Cobrado > 0 Then
                ' The label lengths (19 and 14 characters) plus pad widths 19 and 24 both reach 38
                ' characters, so the amounts end in the same column.
                sticket = sticket & " " & vbCrLf & "IMPORTE ENTREGADO: " & RellenaCar(Format(Cobrado, "0.00"), 19, ".") & vbCrLf & "IMPORTE VALE: " & RellenaCar(Format(Pendiente, "0.00"), 24, ".") & vbCrLf
            Else
                sticket = sticket & " " & vbCrLf & "IMPORTE VALE: " & RellenaCar(Format(Pendiente, "0.00"), 24, ".") & vbCrLf
            End If
        Else
            sticket = sticket & " " & vbCrLf & "IMPORTE ENTREGADO: " & RellenaCar(Format(Cobrado, "0.00"), 19, ".") & vbCrLf
        End If
        sticket = sticket & "----------------------------------------" & vbCrLf & " " & vbCrLf
        If Ticket.Vendedor Then sticket = sticket & "LE ATENDIO: " & nombre & vbCrLf
        If Ticket.FechaHora Then sticket = sticket & "FECHA / HORA: " & fecha & vbCrLf
        sticket = sticket & " " & vbCrLf & " " & vbCrLf & _
                   Ticket.Publicidad & vbCrLf & " " & vbCrLf & _
                   Ticket.Despedida & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf
        ' Accents are stripped before the cutter codes are appended, so those control characters
        ' are not altered.
        sticket = QuitarAcentos(sticket)
        'CODIGOS DE CARACTER QUE DAN EL CORTE DEL PAPEL EN LA IMPRESORA DE TICKETS
        If Ticket.Cortador Then sticket = sticket & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))

        ' Any earlier error is cleared, and from here printing and registry errors are ignored
        ' instead of raised.
        Err.Number = 0
        On Error Resume Next
        ' With no stored ticket printer the user picks one; the choice is saved under the
        ' Impresoras key of HKEY_CURRENT_USER and in ImpresorasDef.Tickets, so later slips print
        ' without asking.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings() = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information + MsgBoxStyle.OKOnly)
            ' If the dialog is cancelled, nothing is printed and no printer is saved.
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If regkey Is Nothing Then regkey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                If Not regkey Is Nothing Then
                    regkey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    regkey.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, sticket)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, sticket)
        End If

        ' Restores normal error handling so errors after this method are raised again.
        On Error GoTo 0
    End Sub

End Class
