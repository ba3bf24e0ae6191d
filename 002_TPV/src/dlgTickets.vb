' Lets the user browse the tickets of the current till (those whose number starts with CajaActual)
' for one day, optionally for one seller, inspect a ticket's lines, and reprint, void or change
' the discount of the selected ticket. Loading fills the seller combo and then the ticket table
' Tabla, and changing the date or the seller re-runs GeneraTabla. Selecting one row in Tabla loads
' that ticket's lines into lstTicket and sets the totals labels and the print, void and modify
' buttons. Printing, voiding, stock restoration and the text-ticket builders all read the selected
' Tabla row and the lstTicket columns by position, so they depend on that selection handler having
' run for the same ticket.
Imports Microsoft.Win32

Public Class dlgTickets

    ''' <summary>
    ''' Filling the combo sets SelectedIndex to 0, which raises SelectedIndexChanged and builds the
    ''' table. The explicit GeneraTabla call still builds it when no users exist and the combo stays
    ''' empty.
    ''' </summary>
    Private Sub dlgTickets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaVendedores()
        GeneraTabla()
    End Sub

    Private Sub RellenaVendedores()
        Dim Ds As DataSet
        Dim Dr As DataRow

        cmbVendedores.Items.Clear()
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            cmbVendedores.Items.Add("<Todos>")
            For Each Dr In Ds.Tables(0).Rows
                cmbVendedores.Items.Add(ExtraeCampo(Dr("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(Dr("Codigo"), "", "dd/MM/yy"))
            Next
            cmbVendedores.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbVendedores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVendedores.SelectedIndexChanged
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can be placed inside a quoted SQL literal, for
    ''' example a'b becomes a''b.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As Object) As String
        TextoSQL = Replace(CStr(Valor), "'", "''")
    End Function

    Private Sub GeneraTabla()
        Dim Ds As New DataSet
        Dim Dr As DataRow
        Dim Pos As Integer

        If cmbVendedores.SelectedIndex <= 0 Then
            ConsultaSQL("SELECT Fecha_Hora,NTicket,Total FROM CabTicket WHERE (Fecha_Hora BETWEEN '" & Format(dpFecha.Value, "dd/MM/yy") & "' AND '" & Format(dpFecha.Value.AddDays(1), "dd/MM/yy") & "') AND SUBSTRING(NTicket,1,1)='" & TextoSQL(CajaActual) & "' ORDER BY Fecha_Hora", Ds)
        Else
            ' The seller code is the last two characters of the combo text, matching the "Name -
            ' Code" format built in RellenaVendedores.
            ConsultaSQL("SELECT Fecha_Hora,NTicket,Total FROM CabTicket WHERE (Fecha_Hora BETWEEN '" & Format(dpFecha.Value, "dd/MM/yy") & "' AND '" & Format(dpFecha.Value.AddDays(1), "dd/MM/yy") & "') AND Vendedor='" & TextoSQL(Microsoft.VisualBasic.Right(CType(cmbVendedores.SelectedItem, String), 2)) & "' AND SUBSTRING(NTicket,1,1)='" & TextoSQL(CajaActual) & "' ORDER BY Fecha_Hora", Ds)
        End If

        ' Pos is the index of the item just added, so the sub-items attach to the right row. The
        ' columns are the time (HH:mm, or 00:00 when the timestamp is null), the ticket number and
        ' the total with two decimals.
        Pos = 0
        Tabla.Items.Clear()
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                Tabla.Items.Add(IIf(IsDBNull(Dr(0)), "00:00", Format(Dr(0), "HH:mm")))
                Tabla.Items(Pos).SubItems.Add(ExtraeCampo(Dr(1), "", "dd/MM/yy"))
                Tabla.Items(Pos).SubItems.Add(Format(ExtraeCampo(Dr(2), 0, "dd/MM/yy"), "0.00"))
                Pos = Pos + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected and its ticket number is 13 characters long. The
    ''' sub-item order filled here matters elsewhere: 0 quantity, 1 concept, 2 price, 3 line total,
    ''' 4 article code, 5 warehouse, 6 size group, 7 size, 8 container code. RegularStock reads 4 to
    ''' 8, the printers read 1 to 3, and the VAT summary uses 4 as the article code.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        Dim Ds As DataSet
        Dim Ds2 As DataSet
        Dim Dr As DataRow
        Dim Pos As Integer
        Dim Fecha As Date
        Dim Ds3 As DataSet

        If Tabla.SelectedItems.Count = 1 Then
            If Len(Tabla.SelectedItems(0).SubItems(1).Text) = 13 Then
                txtNTicket.Text = Tabla.SelectedItems(0).SubItems(1).Text
                Ds = New DataSet
                Ds2 = New DataSet
                ConsultaSQL("SELECT Tickets.Cantidad,Tickets.Concepto,Tickets.PVP,Tickets.CodArticulo,Tickets.CodAlmacen,Tickets.Cobrar,Tickets.GrupoTallas,Tickets.Talla,Tickets.CodEnvase as CodEnvase,CabTicket.Descuento,CabTicket.Total as Total,CabTicket.Fecha_Hora FROM Tickets INNER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE CabTicket.Nticket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "' ORDER BY Tickets.Indice", Ds)
                Pos = 0
                lstTicket.Items.Clear()
                If Ds.Tables(0).Rows.Count > 0 Then
                    For Each Dr In Ds.Tables(0).Rows
                        lstTicket.Items.Add(ExtraeCampo(Dr(0), 0, "dd/MM/yy"))
                        lstTicket.Items(Pos).SubItems.Add(ExtraeCampo(Dr(1), "", "dd/MM/yy"))
                        lstTicket.Items(Pos).SubItems.Add(Format(ExtraeCampo(Dr(2), 0, "dd/MM/yy"), Comun.DecimVenta))
                        ' The line total is recomputed as price times quantity, both using
                        ' DecimVenta formatting. It is not read from the database.
                        lstTicket.Items(Pos).SubItems.Add(Format(ExtraeCampo(Dr(2), 0, "dd/MM/yy") * ExtraeCampo(Dr(0), 0, "dd/MM/yy"), Comun.DecimVenta))
                        lstTicket.Items(Pos).SubItems.Add(ExtraeCampo(Dr(3), "", "dd/MM/yy"))
                        lstTicket.Items(Pos).SubItems.Add(ExtraeCampo(Dr(4), "", "dd/MM/yy"))
                        lstTicket.Items(Pos).SubItems.Add(ExtraeCampo(Dr("GrupoTallas"), "", "dd/MM/yy"))
                        lstTicket.Items(Pos).SubItems.Add(ExtraeCampo(Dr("Talla"), "", "dd/MM/yy"))
                        lstTicket.Items(Pos).SubItems.Add(ExtraeCampo(Dr("CodEnvase"), "", "dd/MM/yy"))
                        ' Lines whose Cobrar is false get the marker back colour. The printing
                        ' code and Calculo compare against this same colour and treat those lines
                        ' as zero.
                        If Not ExtraeCampo(Dr("Cobrar"), True, "dd/MM/yy") Then
                            lstTicket.Items(lstTicket.Items.Count - 1).BackColor = Color.FromArgb(-16192)
                        End If
                        ' Mid keeps the first 11 characters, "DESCUENTO: ", and appends the new
                        ' value; the next line keeps the 14 characters of "TOTAL TICKET: ". Every
                        ' row carries the same header values from the join, so the labels end up
                        ' showing that header.
                        lbDescuento.Text = Microsoft.VisualBasic.Mid(lbDescuento.Text, 1, 11) & Format(Math.Round(ExtraeCampo(Dr("Descuento"), 0, "dd/MM/yy"), 2), "0.00")
                        lbVenta1.Text = Microsoft.VisualBasic.Mid(lbVenta1.Text, 1, 14) & Format(Math.Round(ExtraeCampo(Dr("Total"), 0, "dd/MM/yy"), 2), "0.00")
                        ' Fecha comes from the header, so it is the same on every row, and it
                        ' drives the button rule below.
                        Fecha = ExtraeCampo(Dr("Fecha_Hora"), "", "dd/MM/yyyy HH:mm:ss")
                        Pos = Pos + 1
                    Next
                    btnImprimir.Enabled = True
                    ' A ticket from today can always be voided or changed. An older ticket can be
                    ' voided or changed only if its time is later than the Fecha of the newest
                    ' Movimientos row with Operacion '3' (by Fila). When no such row exists, the
                    ' buttons stay enabled.
                    If Now.Date > Fecha.Date Then
                        Ds3 = New DataSet
                        ConsultaSQL("SELECT TOP 1 Fecha FROM Movimientos WHERE Operacion='3' ORDER BY Fila DESC", Ds3)
                        If Ds3.Tables(0).Rows.Count > 0 Then
                            If Fecha > ExtraeCampo(Ds3.Tables(0).Rows(0)("Fecha"), "", "dd/MM/yyyy HH:mm:ss") Then
                                btnAnular.Enabled = True
                                btnModificar.Enabled = True
                            Else
                                btnAnular.Enabled = False
                                btnModificar.Enabled = False

                            End If
                        Else
                            btnAnular.Enabled = True
                            btnModificar.Enabled = True
                        End If
                    Else
                        btnAnular.Enabled = True
                        btnModificar.Enabled = True
                    End If
                Else
                    ' The ticket has no lines; lstTicket was already cleared above, so only the
                    ' labels and buttons are reset.
                    lbVenta1.Text = "TOTAL TICKET: 0,00"
                    lbDescuento.Text = "DESCUENTO: 0,00"
                    btnImprimir.Enabled = False
                    btnAnular.Enabled = False
                    btnModificar.Enabled = False
                End If
            Else
                ' Any other ticket-number length resets the totals labels and disables the ticket
                ' actions.
                lbVenta1.Text = "TOTAL TICKET: 0,00"
                lbDescuento.Text = "DESCUENTO: 0,00"
                btnImprimir.Enabled = False
                btnAnular.Enabled = False
                btnModificar.Enabled = False
            End If
        Else
            ' No selection or a multiple selection clears the line list and disables the actions.
            ' The totals labels keep their last text.
            lstTicket.Items.Clear()
            btnImprimir.Enabled = False
            btnAnular.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same guard as the selection handler. ckDetallado chooses the detailed layout
    ''' through the second argument of ImprimirTicketGeneral.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        If Tabla.SelectedItems.Count = 1 And Len(Tabla.SelectedItems(0).SubItems(1).Text) = 13 Then
            If ckDetallado.Checked Then
                ImpresionTickets.ImprimirTicketGeneral(Tabla.SelectedItems(0).SubItems(1).Text, True, False, Nothing, 0)
            Else
                ImpresionTickets.ImprimirTicketGeneral(Tabla.SelectedItems(0).SubItems(1).Text, False, False, Nothing, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a 40-column plain-text ticket from the CabTicket header and from the lines currently
    ''' shown in lstTicket. A ticket must be selected and loaded first. The text is written to
    ''' Imp.txt and then sent raw to the ticket printer.
    ''' </summary>
    Private Sub ImprimirTicket()
        'Imprimir Ticket
        Dim Ds As DataSet
        Dim Dr As DataRow
        Dim Pos As Integer
        Dim Texto As String
        Dim C1 As String
        Dim C2 As String
        Dim C3 As String
        Dim Desc As String
        Dim Camb As String
        Dim ImpEnt As String
        Dim Pendi As String
        Dim FechaHora As String
        Dim Tarj As Integer
        Dim Client As String
        Dim TFech As String
        Dim Entre As String
        Dim Vended As String
        Dim TotalSinDescuento As String
        Dim TotalConDescuento As String
        Dim Impresora As RegistryKey

        ' The header values are kept as formatted strings. Both totals and the paid and pending
        ' amounts pass through Math.Abs, so negative stored amounts print as positive. Only one
        ' header row is expected per ticket.
        ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,Descuento,Cobrado,Pendiente,TotalSinDescuento FROM CabTicket WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                TotalSinDescuento = Format(Math.Abs(ExtraeCampo(Dr(10), 0, "dd/MM/yy")), "#####0.00")
                TotalConDescuento = Format(Math.Abs(ExtraeCampo(Dr(0), 0, "dd/MM/yy")), "#####0.00")
                Camb = Format(ExtraeCampo(Dr(1), 0, "dd/MM/yy"), "#####0.00")
                Entre = Format(ExtraeCampo(Dr(2), 0, "dd/MM/yy"), "#####0.00")
                Tarj = ExtraeCampo(Dr(3), 0, "dd/MM/yy")
                Client = ExtraeCampo(Dr(4), "", "dd/MM/yy")
                FechaHora = ExtraeCampo2(Dr(5), "")
                Vended = ExtraeCampo2(Dr(6), "")
                Desc = Format(ExtraeCampo(Dr("Descuento"), "", "dd/MM/yy"), "0.00")
                ImpEnt = Format(Math.Abs(ExtraeCampo(Dr("Cobrado"), "", "dd/MM/yy")), "0.00")
                Pendi = Format(Math.Abs(ExtraeCampo(Dr("Pendiente"), "", "dd/MM/yy")), "0.00")
            Next
        End If
        ' Ds is reused for the seller lookup. TFech becomes "code name", and it stays empty when
        ' the seller code has no user row.
        ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & TextoSQL(Vended) & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                TFech = Vended + " " + ExtraeCampo(Dr(0), "", "dd/MM/yy")
            Next
        End If
        Texto = " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin1 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin2 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin3 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin4 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin5 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin6 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin7 & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10) & "TICKET Nº: " & _
                Tabla.SelectedItems(0).SubItems(1).Text & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10) & _
                "CANT. PRODUCTO             PRECIO  TOTAL" & Chr(13) & Chr(10) & _
                "----------------------------------------" & Chr(13) & Chr(10)
        ' Each line joins quantity, concept, price and total, passed through RellenaCar or
        ' RellenaCar2 at widths 4, 20, 6 and 7. With the three separating spaces these add up to
        ' 40 columns, matching the header and dash rule. Concepts longer than 20 characters are
        ' cut by Mid.
        For Pos = 0 To lstTicket.Items.Count - 1
            C1 = lstTicket.Items(Pos).Text
            C1 = RellenaCar(C1, 4, " ")
            Texto = Texto & C1 & " "
            C2 = Microsoft.VisualBasic.Mid(lstTicket.Items(Pos).SubItems(1).Text, 1, 20)
            C2 = RellenaCar2(C2, 20, " ")
            Texto = Texto & C2 & " "
            ' Lines with the uncharged marker colour print 0 for both price and total. The colour
            ' is compared by Name because the ListViewItem returns a Color value.
            C3 = Format(CDbl(TextoNumerico(IIf(lstTicket.Items(Pos).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(Pos).SubItems(2).Text), "0", -1)), Comun.DecimVenta)
            C3 = RellenaCar(C3, 6, " ")
            Texto = Texto & C3 & " "
            C3 = Format(CDbl(TextoNumerico(IIf(lstTicket.Items(Pos).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(Pos).SubItems(3).Text), "0", -1)), Comun.DecimVenta)
            C3 = RellenaCar(C3, 7, " ")
            Texto = Texto & C3 & Chr(13) & Chr(10)
        Next
        ' A ticket number starting with "T" prints the sale block, and other prefixes print the
        ' handed-in amount and voucher block. Pendi and Desc are strings here and are converted
        ' for the numeric comparisons. Each label plus its filled field is 38 characters wide; for
        ' example, "TOTAL CON IVA INCLUIDO: " is 24 characters plus 14.
        If Microsoft.VisualBasic.Mid(txtNTicket.Text, 1, 1) = "T" Then
            If Pendi <> 0 Then
                If Desc > 0 Then
                    ' The printed discount is the difference between the two totals, not the
                    ' stored percentage: 50.00 minus 45.00 prints 5.00.
                    Texto = Texto & " " & Chr(13) & Chr(10) & "DESCUENTO: " & RellenaCar(Format(CDbl(TotalSinDescuento) - CDbl(TotalConDescuento), "0.00"), 27, ".") & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "PAGADO: " & RellenaCar(ImpEnt, 30, ".") & Chr(13) & Chr(10) & "PENDIENTE: " & RellenaCar(Pendi, 27, ".") & Chr(13) & Chr(10)
                Else
                    Texto = Texto & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "PAGADO: " & RellenaCar(ImpEnt, 30, ".") & Chr(13) & Chr(10) & "PENDIENTE: " & RellenaCar(Pendi, 27, ".") & Chr(13) & Chr(10)
                End If
            Else
                If Desc > 0 Then
                    Texto = Texto & " " & Chr(13) & Chr(10) & "DESCUENTO: " & RellenaCar(Format(CDbl(TotalSinDescuento) - CDbl(TotalConDescuento), "0.00"), 27, ".") & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "ENTREGA: " & RellenaCar(Entre, 29, ".") & Chr(13) & Chr(10)
                Else
                    Texto = Texto & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "ENTREGA: " & RellenaCar(Entre, 29, ".") & Chr(13) & Chr(10)
                End If
            End If
        Else
            ' In the non-"T" branch, a pending amount prints as IMPORTE VALE. IMPORTE ENTREGADO is
            ' added in front of it only when something was paid.
            If Pendi > 0 Then
                If ImpEnt > 0 Then
                    Texto = Texto & " " & Chr(13) & Chr(10) & "IMPORTE ENTREGADO: " & RellenaCar(ImpEnt, 19, ".") & Chr(13) & Chr(10) & "IMPORTE VALE: " & RellenaCar(Pendi, 24, ".") & Chr(13) & Chr(10)
                Else
                    Texto = Texto & " " & Chr(13) & Chr(10) & "IMPORTE VALE: " & RellenaCar(Pendi, 24, ".") & Chr(13) & Chr(10)
                End If
            Else
                Texto = Texto & " " & Chr(13) & Chr(10) & "IMPORTE ENTREGADO: " & RellenaCar(ImpEnt, 19, ".") & Chr(13) & Chr(10)
            End If

        End If
        Texto = Texto & "----------------------------------------" & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10)
        ' The Ticket configuration flags decide whether the seller line and the date/time line are
        ' printed at all.
        If Ticket.Vendedor Then
            Texto = Texto & "LE ATENDIO: " & TFech & Chr(13) & Chr(10)
        End If
        If Ticket.FechaHora Then
            Texto = Texto & "FECHA / HORA: " & FechaHora & Chr(13) & Chr(10)
        End If
        Texto = Texto & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                Ticket.Publicidad & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                Ticket.Despedida & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10)
        ' Accents are removed before the cutter codes are appended, so those raw control
        ' characters are not altered. Corta1 to Corta4 hold numeric text, which is trimmed and
        ' turned into characters by Chr.
        Texto = QuitarAcentos(Texto)
        If Ticket.Cortador Then
            Texto = Texto & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
        End If
        'ENVIA A IMPRIMIR
        FileOpen(1, "Imp.txt", OpenMode.Output, OpenAccess.Write)
        ' File number 1 is fixed, so it must not be open elsewhere when this runs. Imp.txt is
        ' rewritten on every print.
        Print(1, Texto)
        FileClose(1)
        Err.Number = 0
        ' From here until On Error GoTo 0, errors in the printer dialog, the registry access or
        ' the raw send are ignored and execution continues.
        On Error Resume Next
        ' When no default ticket printer is known, the user picks one. On OK its name is saved
        ' under the current user's registry key and in ImpresorasDef.Tickets, so later prints skip
        ' the dialog. Cancelling prints nothing.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New Printing.PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Impresora = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Impresora Is Nothing Then
                    Impresora = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not Impresora Is Nothing Then
                    Impresora.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Impresora.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Texto)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds the same ticket as ImprimirTicket and then appends a VAT breakdown that groups the
    ''' charged lines by tax rate before the footer.
    ''' </summary>
    Private Sub ImprimirTicketDet()
        'Imprimir Ticket
        Dim Ds As DataSet
        Dim Dr As DataRow
        Dim Pos As Integer
        Dim Texto As String
        Dim C1 As String
        Dim C2 As String
        Dim C3 As String
        Dim Desc As String
        Dim Camb As String
        Dim ImpEnt As String
        Dim Pendi As String
        Dim FechaHora As String
        Dim Tarj As Integer
        Dim Client As String
        Dim TFech As String
        Dim Entre As String
        Dim Vended As String
        Dim TotalSinDescuento As String
        Dim TotalConDescuento As String
        Dim Iva As String
        ' The array has slots 0 to 10, but both loops only visit 0 to 9. A line whose rate matches
        ' none of the first ten slots and finds no empty one among them is not added to the
        ' summary.
        Dim Impuestos(10) As Impues
        Dim Pos2 As Integer
        Dim Impresora As RegistryKey

        ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,Descuento,Cobrado,Pendiente,TotalSinDescuento FROM CabTicket WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                TotalSinDescuento = Format(Math.Abs(ExtraeCampo(Dr(10), 0, "dd/MM/yy")), "#####0.00")
                TotalConDescuento = Format(Math.Abs(ExtraeCampo(Dr(0), 0, "dd/MM/yy")), "#####0.00")
                Camb = Format(ExtraeCampo(Dr(1), 0, "dd/MM/yy"), "#####0.00")
                Entre = Format(ExtraeCampo(Dr(2), 0, "dd/MM/yy"), "#####0.00")
                Tarj = ExtraeCampo(Dr(3), 0, "dd/MM/yy")
                Client = ExtraeCampo(Dr(4), "", "dd/MM/yy")
                FechaHora = ExtraeCampo2(Dr(5), "")
                Vended = ExtraeCampo2(Dr(6), "")
                Desc = Format(ExtraeCampo(Dr("Descuento"), "", "dd/MM/yy"), "0.00")
                ImpEnt = Format(Math.Abs(ExtraeCampo(Dr("Cobrado"), "", "dd/MM/yy")), "0.00")
                Pendi = Format(Math.Abs(ExtraeCampo(Dr("Pendiente"), "", "dd/MM/yy")), "0.00")
            Next
        End If
        ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & TextoSQL(Vended) & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                TFech = Vended + " " + ExtraeCampo(Dr(0), "", "dd/MM/yy")
            Next
        End If
        Texto = " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin1 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin2 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin3 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin4 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin5 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin6 & Chr(13) & Chr(10) & _
                Comun.Ticket.CabLin7 & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10) & "TICKET Nº: " & _
                Tabla.SelectedItems(0).SubItems(1).Text & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10) & _
                "CANT. PRODUCTO             PRECIO  TOTAL" & Chr(13) & Chr(10) & _
                "----------------------------------------" & Chr(13) & Chr(10)
        For Pos = 0 To lstTicket.Items.Count - 1
            C1 = lstTicket.Items(Pos).Text
            C1 = RellenaCar(C1, 4, " ")
            Texto = Texto & C1 & " "
            C2 = Microsoft.VisualBasic.Mid(lstTicket.Items(Pos).SubItems(1).Text, 1, 20)
            C2 = RellenaCar2(C2, 20, " ")
            Texto = Texto & C2 & " "
            C3 = Format(CDbl(TextoNumerico(IIf(lstTicket.Items(Pos).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(Pos).SubItems(2).Text), "0", -1)), Comun.DecimVenta)
            C3 = RellenaCar(C3, 6, " ")
            Texto = Texto & C3 & " "
            C3 = Format(CDbl(TextoNumerico(IIf(lstTicket.Items(Pos).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(Pos).SubItems(3).Text), "0", -1)), Comun.DecimVenta)
            C3 = RellenaCar(C3, 7, " ")
            Texto = Texto & C3 & Chr(13) & Chr(10)
        Next
        If Microsoft.VisualBasic.Mid(txtNTicket.Text, 1, 1) = "T" Then
            If Pendi <> 0 Then
                If Desc > 0 Then
                    Texto = Texto & " " & Chr(13) & Chr(10) & "DESCUENTO: " & RellenaCar(Format(CDbl(TotalSinDescuento) - CDbl(TotalConDescuento), "0.00"), 27, ".") & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "PAGADO: " & RellenaCar(ImpEnt, 30, ".") & Chr(13) & Chr(10) & "PENDIENTE: " & RellenaCar(Pendi, 27, ".") & Chr(13) & Chr(10)
                Else
                    Texto = Texto & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "PAGADO: " & RellenaCar(ImpEnt, 30, ".") & Chr(13) & Chr(10) & "PENDIENTE: " & RellenaCar(Pendi, 27, ".") & Chr(13) & Chr(10)
                End If
            Else
                If Desc > 0 Then
                    Texto = Texto & " " & Chr(13) & Chr(10) & "DESCUENTO: " & RellenaCar(Format(CDbl(TotalSinDescuento) - CDbl(TotalConDescuento), "0.00"), 27, ".") & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "ENTREGA: " & RellenaCar(Entre, 29, ".") & Chr(13) & Chr(10)
                Else
                    Texto = Texto & " " & Chr(13) & Chr(10) & "TOTAL CON IVA INCLUIDO: " & RellenaCar(TotalConDescuento, 14, ".") & Chr(13) & Chr(10) & "ENTREGA: " & RellenaCar(Entre, 29, ".") & Chr(13) & Chr(10)
                End If
            End If
        Else
            If Pendi > 0 Then
                If ImpEnt > 0 Then
                    Texto = Texto & " " & Chr(13) & Chr(10) & "IMPORTE ENTREGADO: " & RellenaCar(ImpEnt, 19, ".") & Chr(13) & Chr(10) & "IMPORTE VALE: " & RellenaCar(Pendi, 24, ".") & Chr(13) & Chr(10)
                Else
                    Texto = Texto & " " & Chr(13) & Chr(10) & "IMPORTE VALE: " & RellenaCar(Pendi, 24, ".") & Chr(13) & Chr(10)
                End If
            Else
                Texto = Texto & " " & Chr(13) & Chr(10) & "IMPORTE ENTREGADO: " & RellenaCar(ImpEnt, 19, ".") & Chr(13) & Chr(10)
            End If

        End If
        Texto = Texto & "----------------------------------------" & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10)

        'RESUMEN DE IVA
        Texto = Texto & "            DETALLE DE IVA" & Chr(13) & Chr(10) & _
                "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & Chr(13) & Chr(10)

        ' For each charged line, the rate comes from PrecioSinIVA for the article code in sub-item
        ' 4. The line goes into the first slot holding the same rate string, or into the first
        ' empty slot. The base is the line total divided by (1 + rate/100): a total of 12.10 at
        ' rate 21 gives base 10.00 and quota 2.10.
        For Pos = 0 To lstTicket.Items.Count - 1
            ' Uncharged lines print as 0 and are left out of the summary.
            If lstTicket.Items(Pos).BackColor.Name = Color.FromArgb(-16192).Name Then Continue For
            Pos2 = 0
            Do

                ' PrecioSinIVA returns the VAT rate as text, and slots are matched by comparing
                ' these strings.
                Iva = PrecioSinIVA(lstTicket.Items(Pos).SubItems(4).Text)

                If IsNothing(Impuestos(Pos2).Impuestos) Then
                    Impuestos(Pos2).Impuestos = Iva
                    Impuestos(Pos2).BaseImp = Format(Math.Round(CDbl(lstTicket.Items(Pos).SubItems(3).Text) / (1 + (CDbl(Impuestos(Pos2).Impuestos) / 100)), 2), "0.00")
                    Impuestos(Pos2).Total = Format(CDbl(lstTicket.Items(Pos).SubItems(3).Text), "0.00")
                    Impuestos(Pos2).CuotaIVA = Format(Math.Round(Impuestos(Pos2).Total - Impuestos(Pos2).BaseImp, 2), "0.00")
                    Exit Do
                Else
                    If Impuestos(Pos2).Impuestos = Iva Then
                        ' When merging, the new line's base is added unrounded to the slot's
                        ' stored base before rounding to 2 decimals. The quota is then
                        ' recalculated as total minus base, not summed.
                        Impuestos(Pos2).BaseImp = Format(Math.Round(CDbl(Impuestos(Pos2).BaseImp) + (CDbl(lstTicket.Items(Pos).SubItems(3).Text) / (1 + (CDbl(Impuestos(Pos2).Impuestos) / 100))), 2), "0.00")
                        Impuestos(Pos2).Total = Format(Math.Round(CDbl(Impuestos(Pos2).Total) + CDbl(lstTicket.Items(Pos).SubItems(3).Text), 2), "0.00")
                        Impuestos(Pos2).CuotaIVA = Format(Math.Round(CDbl(Impuestos(Pos2).Total), 2) - CDbl(Impuestos(Pos2).BaseImp), "0.00")
                        Exit Do
                    End If
                End If
                Pos2 = Pos2 + 1
            Loop Until Pos2 > 9
        Next

        ' Slots are filled in order from 0, so the first empty slot ends the table. Columns use
        ' widths 8, 6, 8 and 8 with three-space gaps, under the "BASE IMP." header.
        Pos2 = 0
        Do
            If Not IsNothing(Impuestos(Pos2).Impuestos) Then
                Impuestos(Pos2).BaseImp = RellenaCar(Impuestos(Pos2).BaseImp, 8, " ")
                Texto = Texto & Impuestos(Pos2).BaseImp & "   "
                Impuestos(Pos2).Impuestos = RellenaCar(Impuestos(Pos2).Impuestos, 6, " ")
                Texto = Texto & Impuestos(Pos2).Impuestos & "   "
                Impuestos(Pos2).CuotaIVA = RellenaCar(Impuestos(Pos2).CuotaIVA, 8, " ")
                Texto = Texto & Impuestos(Pos2).CuotaIVA & "   "
                Impuestos(Pos2).Total = RellenaCar(Impuestos(Pos2).Total, 8, " ")
                Texto = Texto & Impuestos(Pos2).Total & Chr(13) & Chr(10)
            Else
                Exit Do
            End If
            Pos2 = Pos2 + 1
        Loop Until Pos2 > 9

        Texto = Texto & "----------------------------------------" & Chr(13) & Chr(10) & _
               " " & Chr(13) & Chr(10)
        If Ticket.Vendedor Then
            Texto = Texto & "LE ATENDIO: " & TFech & Chr(13) & Chr(10)
        End If
        If Ticket.FechaHora Then
            Texto = Texto & "FECHA / HORA: " & FechaHora & Chr(13) & Chr(10)
        End If
        Texto = Texto & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                Ticket.Publicidad & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                Ticket.Despedida & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
                " " & Chr(13) & Chr(10)
        Texto = QuitarAcentos(Texto)
        If Ticket.Cortador Then
            Texto = Texto & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
        End If
        'ENVIA A IMPRIMIR
        FileOpen(1, "Imp.txt", OpenMode.Output, OpenAccess.Write)
        Print(1, Texto)
        FileClose(1)
        Err.Number = 0
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New Printing.PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Impresora = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Impresora Is Nothing Then
                    Impresora = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not Impresora Is Nothing Then
                    Impresora.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Impresora.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Texto)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts are ignored while Shift is held: F2 focuses the seller combo, F3 prints
    ''' and F5 voids (each only if its button is enabled), Escape closes and Enter is passed to
    ''' SendEnter.
    ''' </summary>
    Private Sub dlgTickets_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F2 'VENDEDOR
                    cmbVendedores.Focus()
                Case Keys.F3 'IMPRIMIR TICKET
                    If btnImprimir.Enabled Then btnImprimir.PerformClick()
                Case Keys.F5
                    If btnAnular.Enabled Then btnAnular.PerformClick()
                Case Keys.Escape ' SALIR
                    btnCancelar.PerformClick()
                Case Keys.Enter
                    SendEnter(Me)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' In the seller combo, Enter moves focus to the ticket table and Escape closes the dialog.
    ''' </summary>
    Private Sub cmbVendedores_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbVendedores.KeyUp
        If e.KeyCode = Keys.Return Then Tabla.Focus()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub

    ''' <summary>
    ''' Sums the line totals (sub-item 3) currently in lstTicket, counting lines with the uncharged
    ''' marker colour as 0. The result reflects only what the selection handler loaded.
    ''' </summary>
    Public Function Calculo() As Double
        Dim IPos As Integer
        Dim ITot As Double

        ITot = 0
        For IPos = 0 To lstTicket.Items.Count - 1
            ITot += TextoNumerico(IIf(lstTicket.Items(IPos).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(IPos).SubItems(3).Text), "0", -1)
        Next
        Calculo = ITot
    End Function

    ''' <summary>
    ''' Asks for confirmation before voiding. The guard matches the one in the selection handler, so
    ''' only a single selected 13-character ticket can be voided.
    ''' </summary>
    Private Sub btnAnular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnular.Click
        Dim Resp As MsgBoxResult

        If Tabla.SelectedItems.Count = 1 And Len(Tabla.SelectedItems(0).SubItems(1).Text) = 13 Then
            Resp = MsgBox("¿Está seguro de anular el ticket seleccionado?", MsgBoxStyle.YesNo)
            If Resp = MsgBoxResult.Yes Then AnularTicket()
        End If
    End Sub

    ''' <summary>
    ''' RegularStock runs first because it reads lstTicket and the selected ticket number before
    ''' they are deleted and cleared. Loyalty points recorded on the header are then subtracted from
    ''' the client. Finally the header, the lines and the Movimientos rows of the ticket are
    ''' deleted, and the table is rebuilt. Rows(0) assumes the header still exists.
    ''' </summary>
    Private Sub AnularTicket()
        RegularStock()
        Dim Ds As New DataSet
        ConsultaSQL("Select * from cabticket where nticket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'", Ds)
        If ExtraeCampo(Ds.Tables(0).Rows(0)("puntos"), 0, "dd/MM/yy") <> 0 Then
            EjecutaSQL("Update clientes set puntos=puntos-'" & ExtraeCampo(Ds.Tables(0).Rows(0)("puntos"), 0, "dd/MM/yy") & "' where ncliente='" & TextoSQL(ExtraeCampo(Ds.Tables(0).Rows(0)("cliente"), 0, "dd/MM/yy")) & "'", True)
        End If
        EjecutaSQL("DELETE FROM CabTicket WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'", True)
        EjecutaSQL("DELETE FROM Tickets WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'", True)
        EjecutaSQL("DELETE FROM Movimientos WHERE Ticket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'", True)
        GeneraTabla()
        lstTicket.Items.Clear()
    End Sub

    ''' <summary>
    ''' Restores stock for each line that has an article code. The stock row is matched on article,
    ''' warehouse, size group, size and container, with nulls compared as empty strings. A ticket
    ''' number starting with "D" subtracts the line quantity, and other tickets add it back: stock 5
    ''' and quantity 2 give 7, or 3 for "D". When no row exists, a row with the quantity (negated
    ''' for "D") is inserted.
    ''' </summary>
    Sub RegularStock()
        Dim Ds As DataSet
        Dim Pos As Integer
        Dim cantidad As Double
        For Pos = 0 To lstTicket.Items.Count - 1
            If lstTicket.Items(Pos).SubItems(4).Text <> "" Then
                ConsultaSQL("select * from stock where codarticulo='" & TextoSQL(lstTicket.Items(Pos).SubItems(4).Text) & "' and codalmacen='" & TextoSQL(lstTicket.Items(Pos).SubItems(5).Text) & "' and ISNULL(GrupoTallas,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(6).Text) & "' and ISNULL(Talla,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(7).Text) & "' and ISNULL(CodEnvase,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(8).Text) & "'", Ds)
                If Ds.Tables(0).Rows.Count <= 0 Then
                    If Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) = "D" Then
                        ' calcula la cantidad 
                        cantidad = CDbl(lstTicket.Items(Pos).Text) * -1
                        'inserta la cantidad 
                        EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase)values('" & TextoSQL(lstTicket.Items(Pos).SubItems(4).Text) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(5).Text) & "','" & Str(cantidad) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(6).Text) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(7).Text) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(8).Text) & "')", True)
                    Else
                        'calcula la cantidad 
                        cantidad = CDbl(lstTicket.Items(Pos).Text)
                        'inserta la cantidad 
                        EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase)values('" & TextoSQL(lstTicket.Items(Pos).SubItems(4).Text) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(5).Text) & "','" & Str(cantidad) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(6).Text) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(7).Text) & "','" & TextoSQL(lstTicket.Items(Pos).SubItems(8).Text) & "')", True)
                    End If
                Else
                    If Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) = "D" Then
                        ' calcula la cantidad 
                        cantidad = ExtraeCampo(Ds.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") - CDbl(lstTicket.Items(Pos).Text)
                        'actualiza la cantidad 
                        EjecutaSQL("update stock set cantidad='" & Str(cantidad) & "' where codarticulo='" & TextoSQL(lstTicket.Items(Pos).SubItems(4).Text) & "' and codalmacen='" & TextoSQL(lstTicket.Items(Pos).SubItems(5).Text) & "' and ISNULL(GrupoTallas,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(6).Text) & "' and ISNULL(Talla,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(7).Text) & "' and ISNULL(CodEnvase,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(8).Text) & "'", True)
                    Else
                        'calcula la cantidad 
                        cantidad = ExtraeCampo(Ds.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") + CDbl(lstTicket.Items(Pos).Text)
                        'actualiza la cantidad 
                        EjecutaSQL("update stock set cantidad='" & Str(cantidad) & "' where codarticulo='" & TextoSQL(lstTicket.Items(Pos).SubItems(4).Text) & "' and codalmacen='" & TextoSQL(lstTicket.Items(Pos).SubItems(5).Text) & "' and ISNULL(GrupoTallas,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(6).Text) & "' and ISNULL(Talla,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(7).Text) & "' and ISNULL(CodEnvase,'')='" & TextoSQL(lstTicket.Items(Pos).SubItems(8).Text) & "'", True)
                    End If
                End If
                ' The data is cleared so the next line's lookup does not see this line's stock
                ' rows.
                Ds.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, returns the VAT rate of the article as text. The rate is the article's
    ''' Impuestos value, or, when UsarEnvases is set, TipoIvaVenta plus RecargoVenta (21 plus 5.2
    ''' gives "26.2"). For an unknown article it falls back to the TiposIva row flagged Defecto = 1,
    ''' and to 16 when there is none.
    ''' </summary>
    Private Function PrecioSinIVA(ByVal CodArt As String) As String
        Dim Ds As DataSet
        Dim Dr As DataRow
        Dim Usar As Boolean
        Dim ValIVA As Double

        Usar = False
        ConsultaSQL("SELECT Impuestos,UsarEnvases FROM Articulos WHERE CodArticulo='" & TextoSQL(CodArt) & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                ValIVA = ExtraeCampo(Dr(0), 16, "dd/MM/yy")
                Usar = ExtraeCampo(Dr(1), False, "dd/MM/yy")
            Next
            If Usar Then
                ConsultaSQL("SELECT TipoIvaVenta,RecargoVenta FROM Articulos WHERE CodArticulo='" & TextoSQL(CodArt) & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    For Each Dr In Ds.Tables(0).Rows
                        ValIVA = ExtraeCampo(Dr(0), 16, "dd/MM/yy") + ExtraeCampo(Dr(1), 0, "dd/MM/yy")
                    Next
                End If
            End If
        Else
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto = 1", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                ValIVA = ExtraeCampo(Ds.Tables(0).Rows(0)("Valor"), 16, "dd/MM/yy")
            Else
                ValIVA = 16
            End If
        End If
        PrecioSinIVA = CStr(ValIVA)
    End Function

#Region "Estructuras"
    ''' <summary>
    ''' One row of the VAT summary. All fields hold text formatted with two decimals, and a Nothing
    ''' in Impuestos marks the slot as unused.
    ''' </summary>
    Structure Impues
        Dim Impuestos As String
        Dim BaseImp As String
        Dim CuotaIVA As String
        Dim Total As String
    End Structure
#End Region

    ''' <summary>
    ''' Opens dlgModificarDto with the stored discount, the pre-discount total and the discounted
    ''' total. On OK, the header's Descuento and Total are set from the dialog. Pendiente becomes
    ''' the new Total minus Cobrado, or 0 when Estado is "C", because then the paid amount is taken
    ''' as the new total. Commas are replaced by dots so locale-formatted decimals fit the SQL text.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim FrmMod As New dlgModificarDto
        Dim Pos As Double
        Dim Ds As DataSet
        Dim Dr As DataRow
        Dim Consu As String
        Dim ImpEnt As Double
        Dim Estado As String

        ConsultaSQL("SELECT Descuento,Total,TotalSinDescuento FROM CabTicket WHERE CabTicket.NTicket='" & TextoSQL(txtNTicket.Text) & "'", Ds)
        If Ds.Tables(0).Rows.Count = 0 Then Exit Sub

        FrmMod.Owner = Me
        FrmMod.Descuento = ExtraeCampo(Ds.Tables(0).Rows(0)("Descuento"), 0, "dd/MM/yy")
        FrmMod.Total = ExtraeCampo(Ds.Tables(0).Rows(0)("TotalSinDescuento"), 0, "dd/MM/yy")
        FrmMod.TotalDescuento = ExtraeCampo(Ds.Tables(0).Rows(0)("Total"), 0, "dd/MM/yy")
        FrmMod.ShowDialog()
        If FrmMod.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The labels are rewritten with the same 11- and 14-character prefixes used when the
            ' ticket was loaded.
            lbDescuento.Text = Mid(lbDescuento.Text, 1, 11) & Format(FrmMod.Descuento, "0.00")
            lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & Format(FrmMod.Total, "0.00")
            ConsultaSQL("SELECT * FROM CabTicket WHERE NTicket='" & TextoSQL(txtNTicket.Text) & "'", Ds)
            ImpEnt = ExtraeCampo(Ds.Tables(0).Rows(0)("Cobrado"), 0, "dd/MM/yy")
            Estado = ExtraeCampo(Ds.Tables(0).Rows(0)("Estado"), "", "dd/MM/yy")
            If Estado = "C" Then ImpEnt = FrmMod.Total
            EjecutaSQL("UPDATE Cabticket SET Descuento='" & Replace(FrmMod.Descuento, ",", ".") & "', Total='" & Replace(FrmMod.Total, ",", ".") & "', Pendiente='" & Replace(Math.Round(FrmMod.Total - ImpEnt, 2), ",", ".") & "' WHERE NTicket='" & TextoSQL(txtNTicket.Text) & "'", True)
            'calculos de los articulos
            ConsultaSQL("SELECT * FROM Tickets WHERE NTicket='" & TextoSQL(txtNTicket.Text) & "'", Ds)
            ' Each line is updated by Indice. PVPDescuento is PVP minus the discount percentage,
            ' rounded to 2 decimals. BaseImp and CuotaIva are computed in SQL from that row's
            ' ValorIva: PVP 10 with 15% gives 8.50, base about 7.02 and quota about 1.48 at 21%.
            For Each Dr In Ds.Tables(0).Rows
                Consu = ExtraeCampo(Dr("Indice"), "", "dd/MM/yy")
                Pos = ExtraeCampo(Dr("PVP"), 0, "dd/MM/yy")
                EjecutaSQL("UPDATE Tickets SET PVPDescuento='" & Replace(CDbl(Math.Round(Pos - Pos * FrmMod.Descuento / 100, 2)), ",", ".") & "', BaseImp = " & Str(CDbl(Math.Round(Pos - Pos * FrmMod.Descuento / 100, 2))) & " /(1 + (ValorIva/100)), CuotaIva = (" & Str(CDbl(Math.Round(Pos - Pos * FrmMod.Descuento / 100, 2))) & "/(1 + (ValorIva/100))) * (ValorIva/100) WHERE NTicket='" & TextoSQL(txtNTicket.Text) & "' AND Indice='" & TextoSQL(Consu) & "'", True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A new date reloads the ticket table with the same till and seller filter.
    ''' </summary>
    Private Sub dpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFecha.ValueChanged
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' The listing opens in detailed mode with ListarAuto set. The chosen day is passed as both
    ''' start and end only when it is not today; otherwise the listing's own date fields are left
    ''' unchanged.
    ''' </summary>
    Private Sub btnListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListado.Click
        Dim frmTickets As New dlgListadoTickets

        frmTickets.Owner = Me
        If dpFecha.Value.Date <> Now.Date Then
            frmTickets.dtInicio.Value = dpFecha.Value
            frmTickets.dtFinal.Value = dpFecha.Value
        End If
        frmTickets.opDetallado.Checked = True
        frmTickets.ListarAuto = True
        frmTickets.ShowDialog()
    End Sub

End Class
