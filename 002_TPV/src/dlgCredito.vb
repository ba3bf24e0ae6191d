' Lists this terminal's pending-credit tickets and lets the user view them, collect them, invoice
' them or add a partial payment or refund to them. These are CabTicket rows with Estado 'P' whose
' number carries CodigoTerminal. GeneraTabla is the single place the list is rebuilt: the customer
' panel, the date range and the sort clause in Orden all feed its query, and every handler that
' changes one of those, or writes to CabTicket, calls it afterwards. The selection in
' lstPendientes decides which action buttons are enabled, and the function keys check those same
' flags. Payment details and printer settings pass between this form, its child dialogs and the
' printing routines through shared state such as ResulVenta, Ticket and ImpresorasDef.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports Microsoft.Win32

Public Class dlgCredito
    ''' <summary>
    ''' ORDER BY clause appended verbatim to GeneraTabla's query. It starts as ascending ticket
    ''' number and is switched by lstPendientes_ColumnClick.
    ''' </summary>
    Dim Orden As String = "CabTicket.Nticket"
    ''' <summary>
    ''' Set by the caller before the form is shown. Passed to Movimientos as the user on each charge
    ''' or refund, and ImprimirTicket prints it from the 18th character onward.
    ''' </summary>
    Public Vendedor As String

    ''' <summary>
    ''' The customer lookup runs only when exactly five characters are present, matching the "00000"
    ''' padding applied on LostFocus; any other length clears the name. Rebuilding the table after a
    ''' match is what applies the customer filter, because GeneraTabla filters only while lblNombre
    ''' is non-empty.
    ''' </summary>
    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        Dim Resul As New DataSet
        Call FormatoTextBox(sender, 1)
        If Len(txtNCliente.Text) = 5 Then
            ' Single quotes are doubled so a code containing an apostrophe still forms a valid SQL
            ' literal.
            Call ConsultaSQL("Select Nombre FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", Resul)
            If Resul.Tables(0).Rows.Count > 0 Then
                ' If several rows came back, the name from the last row is the one left in the
                ' label.
                For Each dRow As DataRow In Resul.Tables(0).Rows
                    lblNombre.Text = ExtraeCampo(dRow(0), "", "dd/MM/yy")
                Next
                GeneraTabla()
            Else
                ' No match clears the name without rebuilding the list, so the rows stay as they
                ' are until another handler calls GeneraTabla.
                lblNombre.Text = ""
            End If
        Else
            lblNombre.Text = ""
        End If
    End Sub

    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        If IsNumeric(txtNCliente.Text) Then
            ' Pads a numeric entry to five digits, so "42" becomes "00042". Changing the text
            ' raises TextChanged again, and that event performs the lookup. Non-numeric text is
            ' left unchanged.
            txtNCliente.Text = Format(CInt(txtNCliente.Text), "00000")
        End If
    End Sub

    Private Sub txtNCliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyUp
        If e.KeyCode = Keys.Right Then SetFocus2(btnBuscar)
    End Sub


    ''' <summary>
    ''' The search dialog is modal. An empty NCliente on return leaves the box untouched; otherwise
    ''' setting the text triggers the lookup through TextChanged.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Buscar As New dlgBuscarCliente

        Buscar.Owner = Me
        Buscar.ShowDialog()

        If Buscar.NCliente <> "" Then
            txtNCliente.Text = Buscar.NCliente
            SetFocus2(txtNCliente)
        End If
    End Sub

    ''' <summary>
    ''' GeneraTabla reads ckCliente.Checked, so unchecking removes the customer filter even though
    ''' txtNCliente keeps its value.
    ''' </summary>
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked Then
            PanelCliente.Visible = True
        Else
            PanelCliente.Visible = False
        End If
        GeneraTabla()
    End Sub


    ''' <summary>
    ''' GeneraTabla reads ckFechas.Checked, so hiding the panel also drops the date condition from
    ''' the query.
    ''' </summary>
    Private Sub ckFechas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckFechas.CheckedChanged
        If ckFechas.Checked Then
            PanelFechas.Visible = True
        Else
            PanelFechas.Visible = False
        End If
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Fills the list with the default ordering. All actions start disabled because nothing is
    ''' selected yet, and both the toolbar and the function keys respect these flags.
    ''' </summary>
    Private Sub dlgCredito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GeneraTabla()
        btnVer.Enabled = False
        btnCobrar.Enabled = False
        btnFactura.Enabled = False
        btnEntrega.Enabled = False
        btnVerMovimientos.Enabled = False
    End Sub

    ''' <summary>
    ''' One selected row enables every action. Several rows disable only viewing the ticket, because
    ''' VerTicket needs exactly one row; collect, invoice and the other actions work on the
    ''' selection. No selection disables everything.
    ''' </summary>
    Private Sub lstPendientes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPendientes.SelectedIndexChanged
        Dim Pedidos As DataSet
        Dim Ticket As Integer
        If lstPendientes.SelectedItems.Count = 1 Then
            btnVer.Enabled = True
            btnCobrar.Enabled = True
            btnFactura.Enabled = True
            btnEntrega.Enabled = True
            btnVerMovimientos.Enabled = True
        ElseIf lstPendientes.SelectedItems.Count > 1 Then
            btnVer.Enabled = False
            btnCobrar.Enabled = True
            btnFactura.Enabled = True
            btnEntrega.Enabled = True
            btnVerMovimientos.Enabled = True
        Else
            btnVer.Enabled = False
            btnCobrar.Enabled = False
            btnFactura.Enabled = False
            btnEntrega.Enabled = False
            btnVerMovimientos.Enabled = False
        End If
        ' Highlighting of linked tickets looks only at the first selected row.
        If lstPendientes.SelectedItems.Count > 0 Then
            ' For tickets starting with T or R, tickets whose NTicketOriginal points back to this
            ' one are highlighted. Every item is cleared first, and each result row then marks
            ' its match orange.
            If Mid(lstPendientes.SelectedItems(0).Text, 1, 1) = "T" Or Mid(lstPendientes.SelectedItems(0).Text, 1, 1) = "R" Then
                ' Tickets starting with T or R are searched forward, for rows that name this
                ' ticket in NTicketOriginal.
                Call ConsultaSQL("SELECT * FROM CabTicket WHERE NTicketOriginal='" & Replace(lstPendientes.SelectedItems(0).Text, "'", "''") & "'", Pedidos)
                For Ticket = 0 To lstPendientes.Items.Count - 1
                    lstPendientes.Items(Ticket).BackColor = Color.White
                Next
                For Each dRow As DataRow In Pedidos.Tables(0).Rows
                    For Ticket = 0 To lstPendientes.Items.Count - 1
                        If lstPendientes.Items(Ticket).Text = ExtraeCampo(dRow("NTicket"), "", "dd/MM/yy") Then
                            lstPendientes.Items(Ticket).BackColor = Color.Orange
                        End If
                    Next
                Next
            Else
                ' Any other ticket is searched backward, through its own NTicketOriginal. Only the
                ' row with that number turns orange and all others are reset to white. If the
                ' ticket is not found, the existing colours stay.
                Call ConsultaSQL("SELECT * FROM CabTicket WHERE NTicket='" & Replace(lstPendientes.SelectedItems(0).Text, "'", "''") & "'", Pedidos)
                If Pedidos.Tables(0).Rows.Count > 0 Then
                    For Ticket = 0 To lstPendientes.Items.Count - 1
                        If lstPendientes.Items(Ticket).Text = ExtraeCampo(Pedidos.Tables(0).Rows(0)("NTicketOriginal"), "", "dd/MM/yy") Then
                            lstPendientes.Items(Ticket).BackColor = Color.Orange
                        Else
                            lstPendientes.Items(Ticket).BackColor = Color.White
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the same column twice switches between ascending and descending. For example,
    ''' column 4 sets "CabTicket.Total", a second click sets "CabTicket.Total DESC", and a third
    ''' returns to ascending. Clicking a different column always starts ascending. The cases must
    ''' follow the column order that GeneraTabla adds subitems in.
    ''' </summary>
    Private Sub lstPendientes_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstPendientes.ColumnClick
        Select Case e.Column
            Case 0
                If Orden = "CabTicket.Nticket" Then
                    Orden = "CabTicket.Nticket DESC"
                Else
                    Orden = "CabTicket.Nticket"
                End If
            Case 1
                If Orden = "CabTicket.Fecha_Hora" Then
                    Orden = "CabTicket.Fecha_Hora DESC"
                Else
                    Orden = "CabTicket.Fecha_Hora"
                End If
            Case 2
                If Orden = "CabTicket.Cliente" Then
                    Orden = "CabTicket.Cliente DESC"
                Else
                    Orden = "CabTicket.Cliente"
                End If
            Case 3
                If Orden = "Clientes.Nombre" Then
                    Orden = "Clientes.Nombre DESC"
                Else
                    Orden = "Clientes.Nombre"
                End If
            Case 4
                If Orden = "CabTicket.Total" Then
                    Orden = "CabTicket.Total DESC"
                Else
                    Orden = "CabTicket.Total"
                End If
            Case 5
                If Orden = "CabTicket.Cobrado" Then
                    Orden = "CabTicket.Cobrado DESC"
                Else
                    Orden = "CabTicket.Cobrado"
                End If
            Case 6
                If Orden = "CabTicket.Pendiente" Then
                    Orden = "CabTicket.Pendiente DESC"
                Else
                    Orden = "CabTicket.Pendiente"
                End If
        End Select
        Call GeneraTabla()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from CabTicket, left-joined to Clientes so a ticket with no matching
    ''' customer still appears with an empty name. NTicket must have any three characters followed
    ''' by CodigoTerminal from the fourth position, and Estado must be 'P', so collected ('C') and
    ''' invoiced ('F') tickets drop out on the next rebuild.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim Result As New DataSet
        Dim Cadena As String
        Dim CadenaFechas As String
        Dim ImportePen As Double = 0
        ' Read once, then used for the date condition below.
        Dim Rellenar As Boolean = ckFechas.Checked

        ' The upper bound is the final date plus one day, so for an end day D the range runs to
        ' D+1 and tickets timed during D are kept. Both dates are sent as dd/MM/yy text.
        CadenaFechas = IIf(Rellenar = True, " AND (CabTicket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') ", " ")

        ' The customer filter needs three things together: the box is checked, a name was found
        ' and the code has five characters. A partly typed code therefore never filters.
        Cadena = IIf(ckCliente.Checked And lblNombre.Text <> "" And Len(txtNCliente.Text) = 5, " AND CabTicket.Cliente='" & Replace(txtNCliente.Text, "'", "''") & "' ", " ")

        Call ConsultaSQL("SELECT CabTicket.Nticket as NTicket,CabTicket.Fecha_Hora as Fecha_Hora,CabTicket.Cliente as Cliente,Clientes.Nombre as Nombre,CabTicket.Total as Total,CabTicket.Cobrado as Cobrado,CabTicket.Pendiente as Pendiente FROM CabTicket LEFT OUTER JOIN Clientes ON CabTicket.Cliente=Clientes.NCliente WHERE CabTicket.NTicket LIKE '___" & CodigoTerminal & "%' AND CabTicket.Estado='P' " & CadenaFechas & Cadena & " ORDER BY " & Orden, Result)

        ' BeginUpdate and EndUpdate hold back redraws while the list is cleared and refilled.
        ' Clearing also drops the previous selection and highlight colours.
        lstPendientes.BeginUpdate()
        lstPendientes.Items.Clear()

        For Each dRow As DataRow In Result.Tables(0).Rows
            ' The order of these subitems fixes the column indexes used across the form: 1 date, 2
            ' customer code, 3 name, 4 total, 5 collected, 6 pending.
            lstPendientes.Items.Add(ExtraeCampo(dRow("NTicket"), "", "dd/MM/yy")) 'Ticket
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(ExtraeCampo(dRow("Fecha_Hora"), "", "dd/MM/yy"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(ExtraeCampo(dRow("Cliente"), "", "dd/MM/yy"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(ExtraeCampo(dRow("Nombre"), "", "dd/MM/yy"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(dRow("Total"), "", "dd/MM/yy"), "##,###,##0.00"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(dRow("Cobrado"), "", "dd/MM/yy"), "##,###,##0.00"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(dRow("Pendiente"), "", "dd/MM/yy"), "##,###,##0.00"))
            ' Adds up the pending amount of the listed rows for lblPendiente. For example, pending
            ' 10.00 and 5.50 show "15.50".
            ImportePen += ExtraeCampo(dRow("Pendiente"), "", "dd/MM/yy")
        Next
        lblPendiente.Text = Format(ImportePen, "##,###,##0.00")
        lstPendientes.EndUpdate()
    End Sub

    Private Sub dtInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtInicio.ValueChanged
        Call GeneraTabla()
    End Sub


    Private Sub dtFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFinal.ValueChanged
        Call GeneraTabla()
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Matches on the button's position in BarraTipo.Buttons, so inserting or reordering
        ' buttons shifts every case.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3 'VER TICKET
                Call VerTicket()
            Case 4 'COBRAR TICKET
                Call CobrarTicket()
            Case 5 'FACTURAR TICKET         
                Call FacturarTicket()
            Case 6 'Nueva Entrega
                Call NuevaEntrega()
            Case 7 'VER ENTREGAS
                Call verEntregas()
        End Select
    End Sub

    ''' <summary>
    ''' Needs exactly one selected row. The window title says "Devolución" for numbers starting with
    ''' D. The window is modeless, so this form stays usable behind it.
    ''' </summary>
    Private Sub verEntregas()
        If lstPendientes.SelectedItems.Count <> 1 Then
            MsgBox("Seleccione un ticket para poder verlo", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Movimientos As New dlgVerEntregas
        Movimientos.Owner = Me
        Movimientos.NumTicket = lstPendientes.SelectedItems(0).Text
        If Mid(lstPendientes.SelectedItems(0).Text, 1, 1) = "D" Then
            Movimientos.Text = "Devolución Nº " & lstPendientes.SelectedItems(0).Text
        Else
            Movimientos.Text = "Entregas Ticket Nº " & lstPendientes.SelectedItems(0).Text
        End If
        Movimientos.Show()
    End Sub


    ''' <summary>
    ''' Keys act only without Shift, Alt or Control. Each F-key checks the matching button's Enabled
    ''' flag, so the keys follow the same selection rules as the buttons.
    ''' </summary>
    Private Sub dlgCredito_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not e.Shift And Not e.Alt And Not e.Control Then
            Select Case e.KeyCode
                Case Keys.F2
                    If btnVer.Enabled Then
                        Call VerTicket()
                    End If
                Case Keys.F3
                    If btnCobrar.Enabled Then
                        Call CobrarTicket()
                    End If
                Case Keys.F4
                    If btnFactura.Enabled Then
                        Call FacturarTicket()
                    End If
                Case Keys.F5
                    If btnEntrega.Enabled Then
                        Call NuevaEntrega()
                    End If
                Case Keys.F6
                    If btnVerMovimientos.Enabled Then
                        Call verEntregas()
                    End If
                Case Keys.Escape
                    Me.Close()
                Case Keys.Enter
                    SendEnter(Me)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Records a payment or refund against the first selected ticket only. The pending column
    ''' (subitem 6) chooses the branch: zero or more opens dlgNuevaEntrega to collect money, and a
    ''' negative value opens dlgGenerarDevolucion to pay money back.
    ''' </summary>
    Private Sub NuevaEntrega()
        Dim SeguirImpr As Boolean
        If lstPendientes.SelectedItems.Count = 0 Then
            MsgBox("Debe seleccionar el ticket al que añadir una nueva entrega", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The ticket number is captured before GeneraTabla clears the list, so the print call at
        ' the end still has it.
        Dim IDTicket As String = lstPendientes.SelectedItems(0).Text
        ' The formatted pending text is compared to 0 after VB converts it to a number, so a
        ' negative balance goes to the refund branch.
        If lstPendientes.SelectedItems(0).SubItems(6).Text >= 0 Then
            Dim Entrega As New dlgNuevaEntrega
            Entrega.Owner = Me
            ' The total and the proposed payment are both filled with the pending amount, so by
            ' default the ticket is paid in full.
            Entrega.lblTotal.Text = lstPendientes.SelectedItems(0).SubItems(6).Text
            Entrega.txtEntrega.Text = lstPendientes.SelectedItems(0).SubItems(6).Text

            Entrega.ShowDialog()
            If Entrega.DialogResult = Windows.Forms.DialogResult.OK Then

                ResulVenta.Total = Entrega.lblTotal.Text
                ' The amount recorded as collected is capped at the pending total. For example,
                ' pending 20.00 with 25.00 entered records 20.00.
                ResulVenta.Cobrado = IIf(CDbl(Entrega.txtEntrega.Text) > CDbl(Entrega.lblTotal.Text), Entrega.lblTotal.Text, Entrega.txtEntrega.Text)
                ResulVenta.Pendiente = Entrega.lblPendiente.Text
                ResulVenta.Tarjeta = Entrega.Tarjeta
                ResulVenta.Pago = Entrega.Pago
                ResulVenta.NomCliente = lstPendientes.SelectedItems(0).SubItems(3).Text

                ' Logs the capped amount with the same type code "4" that CobrarTicket uses. The
                ' state is "C" when the dialog's pending is zero and "P" otherwise.
                Call Movimientos(Now, "4", lstPendientes.SelectedItems(0).Text, "COBRO TICKET", Vendedor, IIf(CDbl(Entrega.txtEntrega.Text) > CDbl(Entrega.lblTotal.Text), Entrega.lblTotal.Text, Entrega.txtEntrega.Text), IIf(Entrega.lblPendiente.Text = 0, "C", "P"), Entrega.txtEntrega.Text, Entrega.lblPendiente.Text, Entrega.Pago, Entrega.Tarjeta)

                ' The new Cobrado is the row's previous collected value plus the capped payment;
                ' collected 30.00 plus 20.00 stores 50.00. A negative pending is stored as 0.
                ' Commas are replaced with points so the numbers reach SQL with a point decimal
                ' separator whatever the locale. Estado becomes C when the complete box is ticked
                ' or nothing is left pending.
                Call EjecutaSQL("UPDATE Cabticket " & _
                                       "SET Descuento='" & Replace(Math.Round(Entrega.Descuento, 2), ",", ".") & _
                                       "', Cobrado='" & Replace(CDbl(lstPendientes.SelectedItems(0).SubItems(5).Text) + CDbl(IIf(CDbl(Entrega.txtEntrega.Text) > CDbl(Entrega.lblTotal.Text), Entrega.lblTotal.Text, Entrega.txtEntrega.Text)), ",", ".") & _
                                       "' , Pendiente ='" & Replace(CDbl(IIf(Entrega.lblPendiente.Text < 0, "0", Entrega.lblPendiente.Text)), ",", ".") & _
                                       "' , Estado='" & IIf(Entrega.ckCobrado.Checked Or TextoNumerico(Entrega.lblPendiente.Text, "0", -1) = 0, "C", "P") & "' WHERE NTicket='" & Replace(lstPendientes.SelectedItems(0).Text, "'", "''") & "'", True)

                ' Se marca la opcion de completado y todos los cobros se convierten del importe establecido, para devolver la factura entera
                If Entrega.ckCobrado.Checked Then
                    ' Uses the same sum as Cobrado, so in the example above Total becomes 50.00
                    ' even if the original ticket total was higher.
                    Call EjecutaSQL("UPDATE Cabticket SET Total='" & Replace(CDbl(lstPendientes.SelectedItems(0).SubItems(5).Text) + CDbl(IIf(CDbl(Entrega.txtEntrega.Text) > CDbl(Entrega.lblTotal.Text), Entrega.lblTotal.Text, Entrega.txtEntrega.Text)), ",", ".") & "' WHERE NTicket='" & Replace(lstPendientes.SelectedItems(0).Text, "'", "''") & "'", True)
                End If

                ' Only the flag is read here. Printing waits until after both branches, where it
                ' uses the captured ticket number.
                SeguirImpr = Entrega.Imprimir

                GeneraTabla()
                ' The cash drawer opens only when the ticket configuration enables it.
                If Ticket.Cajon Then AbrirCajon()
            End If
        Else
            ' The refund dialog receives the negative pending as a positive amount with two
            ' decimals; -12.5 shows as "12.50".
            Dim DevoluEntrega As New dlgGenerarDevolucion
            DevoluEntrega.Owner = Me
            DevoluEntrega.lblTotal.Text = Format(Math.Abs(CDbl(lstPendientes.SelectedItems(0).SubItems(6).Text)), "0.00")
            DevoluEntrega.txtEntrega.Text = Format(Math.Abs(CDbl(lstPendientes.SelectedItems(0).SubItems(6).Text)), "0.00")
            DevoluEntrega.ShowDialog()
            If DevoluEntrega.DialogResult = Windows.Forms.DialogResult.OK Then

                ResulVenta.Total = DevoluEntrega.lblTotal.Text
                ResulVenta.Cobrado = DevoluEntrega.txtEntrega.Text
                ResulVenta.Pendiente = DevoluEntrega.lblPendiente.Text
                ResulVenta.Tarjeta = DevoluEntrega.Tarjeta
                ResulVenta.Pago = DevoluEntrega.Pago
                ResulVenta.NomCliente = lstPendientes.SelectedItems(0).SubItems(3).Text

                ' Logs type code "5" with the amount entered, which is not capped, unlike the
                ' payment branch.
                Call Movimientos(Now, "5", lstPendientes.SelectedItems(0).Text, "DEVOLUCION TICKET", Vendedor, DevoluEntrega.txtEntrega.Text, IIf(DevoluEntrega.lblPendiente.Text = 0, "C", "P"), DevoluEntrega.txtEntrega.Text, DevoluEntrega.lblPendiente.Text, DevoluEntrega.Pago, DevoluEntrega.Tarjeta)

                ' Cobrado is lowered by the refund, and the dialog's pending is stored negated so
                ' the ticket keeps a negative balance. For example, collected 0 with 10 refunded
                ' gives Cobrado -10, and a remaining 5 is stored as Pendiente -5. VB converts the
                ' text operands to numbers before subtracting.
                Call EjecutaSQL("UPDATE Cabticket " & _
                                       "SET Cobrado='" & Replace(lstPendientes.SelectedItems(0).SubItems(5).Text - DevoluEntrega.txtEntrega.Text, ",", ".") & _
                                       "' , Pendiente ='" & Replace(-DevoluEntrega.lblPendiente.Text, ",", ".") & _
                                       "' , Estado='" & IIf(DevoluEntrega.lblPendiente.Text = 0, "C", "P") & "' WHERE NTicket='" & Replace(lstPendientes.SelectedItems(0).Text, "'", "''") & "'", True)
                SeguirImpr = DevoluEntrega.Imprimir

                GeneraTabla()
                If Ticket.Cajon Then AbrirCajon()
            End If
        End If

        ' SeguirImpr stays False unless a dialog was accepted with printing requested, so a
        ' cancelled dialog prints nothing.
        If SeguirImpr = True Then Call ImprimirTicketEntrega(IDTicket)
    End Sub

    ''' <summary>
    ''' Opens a modeless view of exactly one ticket. The title says "Devolución" for numbers
    ''' starting with D.
    ''' </summary>
    Private Sub VerTicket()
        If lstPendientes.SelectedItems.Count <> 1 Then
            MsgBox("Seleccione un ticket para poder verlo", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Fact As New dlgVerTicket
        Fact.Owner = Me
        Fact.CodTicket = lstPendientes.SelectedItems(0).Text
        If Mid(lstPendientes.SelectedItems(0).Text, 1, 1) = "D" Then
            Fact.Text = "Devolución Nº " & lstPendientes.SelectedItems(0).Text
        Else
            Fact.Text = "Ticket Nº " & lstPendientes.SelectedItems(0).Text
        End If
        Fact.Show()
    End Sub

    ''' <summary>
    ''' Copies every selected row into dlgCobrarTickets while adding up pending (column 6) and
    ''' totals (column 4). For example, two tickets pending 10.00 and 15.00 show "TOTAL A COBRAR:
    ''' 25.00".
    ''' </summary>
    Private Sub CobrarTicket()
        Dim lstitem As ListViewItem
        Dim fila As Integer

        If lstPendientes.SelectedItems.Count = 0 Then
            MsgBox("Debe seleccionar los tickets que desea cobrar", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim CobrarTickets As New dlgCobrarTickets
        CobrarTickets.Owner = Me
        Dim TotalPen As Double = 0
        Dim TotalImpr As Double = 0
        For fila = 0 To lstPendientes.Items.Count - 1
            If lstPendientes.Items(fila).Selected = True Then
                ' Each row is cloned because a ListViewItem cannot belong to two ListViews at
                ' once.
                lstitem = lstPendientes.Items(fila).Clone
                CobrarTickets.lstPendientes.Items.Add(lstitem)
                TotalPen = TotalPen + TextoNumerico(lstitem.SubItems(6).Text, "0", -1)
                TotalImpr = TotalImpr + TextoNumerico(lstitem.SubItems(4).Text, "0", -1)
            End If
        Next
        CobrarTickets.lblPendiente.Text = Format(TotalPen, "##,###,##0.00")
        CobrarTickets.lbTotal.Text = "TOTAL A COBRAR: " & Format(TotalPen, "##,###,##0.00")
        CobrarTickets.ImpTotal = TotalImpr

        If CobrarTickets.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Nothing is written unless the dialog set a non-zero payment method. Each ticket gets
            ' a movement for its full pending amount with state C, and its row becomes fully
            ' collected: Cobrado equals Total, Pendiente is 0 and the collection time is stamped.
            If ResulVenta.Pago <> 0 Then
                For Each item As ListViewItem In CobrarTickets.lstPendientes.Items
                    Call Movimientos(Now, "4", item.Text, "COBRO TICKET", Vendedor, TextoNumerico(item.SubItems(6).Text, "0", -1), "C", TextoNumerico(item.SubItems(4).Text, "0", -1), 0, ResulVenta.Pago, ResulVenta.Tarjeta)
                    Call EjecutaSQL("UPDATE CabTicket SET  Pago='" & Replace(CStr(ResulVenta.Pago), "'", "''") & "', Tarjeta='" & Replace(CStr(ResulVenta.Tarjeta), "'", "''") & "', Estado='C', Cobrado=Total, Pendiente='0', FechaCobro='" & Format(Now, "dd/MM/yy HH:mm") & "' WHERE NTicket='" & Replace(item.Text, "'", "''") & "'", True)
                Next
                If Ticket.Cajon Then AbrirCajon()
                ' ImprimirTicket reads lstPendientes.SelectedItems, so it must run before
                ' GeneraTabla clears the list.
                If CobrarTickets.ckImprimir.Checked = True Then Call ImprimirTicket()
                ' The payment method is reset after use, so the next collection starts with no
                ' method set. The non-zero check above depends on this.
                ResulVenta.Pago = Nothing
                ResulVenta.Estado = "C"
                GeneraTabla()
            End If
        Else
            ' Cancelling still rebuilds the list. An accepted dialog with no payment method
            ' changes nothing.
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Builds one invoice from every selected ticket's lines and opens it in one of two dialogs,
    ''' chosen by ConfigTPV.IvaUnico: a single combined rate, or a VAT breakdown. Each ticket's
    ''' lines sit between a header row showing its number and date and a blank separator row. Only
    ''' when the dialog reports the invoice saved are the tickets marked as invoiced.
    ''' </summary>
    Private Sub FacturarTicket()
        Dim Tickets As New DataSet
        Dim lstitem As ListViewItem
        Dim GuardadaFact As Boolean = False
        Dim NumFact As String = ""
        Dim DatosFila As DataRow
        Dim FacturaTPV As dlgNuevaFactura
        Dim FacturaIVA As dlgNuevaFacturaDesgloseIVA
        Dim PorcIva As Double
        Dim TipoIVASTR As String
        Dim tempItemImporte As ListViewItem
        Dim ValorUnidad As Double
        Dim PorTotIva As Double
        Dim BaseTotal As Double
        Dim BaseItem As Double
        Dim Precio As Double
        Dim TicketT As Double
        Dim tempItemTicket As ListViewItem
        If ConfigTPV.IvaUnico Then
            ' EMPIEZA LA FACTURACION *****************************************************************************************
            FacturaTPV = New dlgNuevaFactura
            FacturaTPV.Owner = Me
            FacturaTPV.FacturaTPV = True
            FacturaTPV.ModificarStock = False
            FacturaTPV.Nueva()
            For Each lstitem In lstPendientes.SelectedItems
                'Cargamos los tickets pendientes
                Call ConsultaSQL("SELECT Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,ValorIva,ValorRecargo FROM Tickets WHERE NTicket='" & Replace(lstitem.Text, "'", "''") & "' ORDER BY Indice", Tickets)
                ' Only the outstanding part is invoiced. Each line gets a share of the pending
                ' amount in proportion to its price: BaseItem = Precio / TicketT * BaseTotal. A
                ' ticket with total 100 and pending 40 gives a 25.00 line a share of 10.00.
                BaseTotal = TextoNumerico(lstitem.SubItems(6).Text, "0", -1)
                TicketT = TextoNumerico(lstitem.SubItems(4).Text, "0", -1)

                If Tickets.Tables(0).Rows.Count > 0 Then
                    ' The header row has the item plus ten subitems, the same width as a data row,
                    ' with the text placed in the concept column.
                    tempItemTicket = FacturaTPV.Tabla.Items.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("TICKET Nº " & lstitem.Text & "  FECHA: " & lstitem.SubItems(1).Text)
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket = Nothing
                    For Each DatosFila In Tickets.Tables(0).Rows
                        ' VAT and surcharge percentages are added together and removed as one
                        ' rate. A unit gross of 11.00 with a combined 10 gives a net of 10.00.
                        PorTotIva = ExtraeCampo(DatosFila("ValorIva"), 0, "dd/MM/yy") + ExtraeCampo(DatosFila("ValorRecargo"), 0, "dd/MM/yy")
                        ' Lines whose Cobrar is false count as price 0. A null Cobrar defaults to
                        ' charged.
                        Precio = IIf(ExtraeCampo(DatosFila("Cobrar"), True, "dd/MM/yy"), ExtraeCampo(DatosFila("PVP"), 0, "dd/MM/yy"), 0) * ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy")
                        ' A zero ticket total or a zero quantity sets the line to 0, so neither
                        ' division runs with a zero divisor.
                        If (TicketT = 0) Then
                            BaseItem = 0
                        Else
                            BaseItem = (Precio / TicketT * BaseTotal)
                        End If
                        If ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy") = 0 Then
                            ValorUnidad = 0
                            BaseItem = 0
                        Else
                            ValorUnidad = BaseItem / ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy")
                        End If

                        ' The net unit price is rounded to DecimVenta. Lines not charged show "0".
                        TipoIVASTR = IIf(ExtraeCampo(DatosFila("Cobrar"), True, "dd/MM/yy"), Format(ValorUnidad / (1 + (PorTotIva) / 100), DecimVenta), "0")
                        tempItemImporte = FacturaTPV.Tabla.Items.Add("")
                        tempItemImporte.SubItems.Add(CStr(ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy")))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("Concepto"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("Talla"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(TipoIVASTR)
                        tempItemImporte.SubItems.Add("")
                        ' The line amount is the rounded unit text converted back to a number and
                        ' multiplied by quantity, so it carries the unit price's rounding.
                        tempItemImporte.SubItems.Add(Format(CDbl(TextoNumerico(TipoIVASTR, "0", -1)) * ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("CodArticulo"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("GrupoTallas"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("CodAlmacen"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("CodEnvase"), "", "dd/MM/yy"))
                        tempItemImporte = Nothing
                    Next

                    tempItemTicket = FacturaTPV.Tabla.Items.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket = Nothing
                End If
            Next

            FacturaTPV.ShowDialog()

            GuardadaFact = FacturaTPV.Guardada
            NumFact = FacturaTPV.NumFacturaTPV
        Else
            ' EMPIEZA LA FACTURACION *************************************************************************************************
            FacturaIVA = New dlgNuevaFacturaDesgloseIVA
            FacturaIVA.Owner = Me
            FacturaIVA.FacturaTPV = True
            FacturaIVA.Nueva()
            For Each lstitem In lstPendientes.SelectedItems
                'Cargamos los tickets pendientes
                Call ConsultaSQL("SELECT Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,ValorIva,ValorRecargo,TiposIva.Descripcion as TipoIva FROM Tickets LEFT OUTER JOIN TiposIva ON Tickets.ValorIva=TiposIva.Valor AND Tickets.ValorRecargo=TiposIva.Recargo WHERE NTicket='" & Replace(lstitem.Text, "'", "''") & "' ORDER BY Indice", Tickets)
                BaseTotal = TextoNumerico(lstitem.SubItems(6).Text, "0", -1)
                TicketT = TextoNumerico(lstitem.SubItems(4).Text, "0", -1)
                If Tickets.Tables(0).Rows.Count > 0 Then
                    tempItemTicket = FacturaIVA.Tabla.Items.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("TICKET Nº " & lstitem.Text & "  FECHA: " & lstitem.SubItems(1).Text)
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket = Nothing
                    For Each DatosFila In Tickets.Tables(0).Rows
                        ' The breakdown dialog removes only the VAT rate, without the surcharge.
                        ' TipoIva is matched on both the rate and the surcharge, and stays empty
                        ' when no TiposIva row matches.
                        PorcIva = ExtraeCampo(DatosFila("ValorIva"), 0, "dd/MM/yy")
                        Precio = IIf(ExtraeCampo(DatosFila("Cobrar"), True, "dd/MM/yy"), ExtraeCampo(DatosFila("PVP"), 0, "dd/MM/yy"), 0) * ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy")
                        If (TicketT = 0) Then
                            BaseItem = 0
                        Else
                            BaseItem = (Precio / TicketT * BaseTotal)
                        End If
                        If ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy") = 0 Then
                            ValorUnidad = 0
                            BaseItem = 0
                        Else
                            ValorUnidad = BaseItem / ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy")
                        End If
                        TipoIVASTR = IIf(ExtraeCampo(DatosFila("Cobrar"), True, "dd/MM/yy"), Format(ValorUnidad / (1 + (PorcIva) / 100), DecimVenta), "0")

                        tempItemImporte = FacturaIVA.Tabla.Items.Add("")
                        tempItemImporte.SubItems.Add(CStr(ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy")))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("Concepto"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("Talla"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(TipoIVASTR)
                        tempItemImporte.SubItems.Add("")
                        tempItemImporte.SubItems.Add(Format(CDbl(TextoNumerico(TipoIVASTR, "0", -1)) * ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("TipoIva"), "", "dd/MM/yy"))
                        ' Gross line amount: the rounded net unit price times quantity times (1 +
                        ' rate / 100).
                        tempItemImporte.SubItems.Add(Format(CDbl(TextoNumerico(TipoIVASTR, "0", -1)) * ExtraeCampo(DatosFila("Cantidad"), 0, "dd/MM/yy") * (1 + (PorcIva) / 100), DecimVenta))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("CodArticulo"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("GrupoTallas"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("CodAlmacen"), "", "dd/MM/yy"))
                        tempItemImporte.SubItems.Add(ExtraeCampo(DatosFila("CodEnvase"), "", "dd/MM/yy"))
                        tempItemImporte = Nothing
                    Next

                    tempItemTicket = FacturaIVA.Tabla.Items.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket.SubItems.Add("")
                    tempItemTicket = Nothing
                End If
            Next

            FacturaIVA.ShowDialog()

            GuardadaFact = FacturaIVA.Guardada
            NumFact = FacturaIVA.NumFacturaTPV
        End If
        ' En este punto se ha guardado correctamente  la factura y debemos marcar los tickets como facturados
        If GuardadaFact = True Then
            For Each item As ListViewItem In lstPendientes.SelectedItems
                ' Estado 'F' removes these tickets from the list on the next rebuild, because
                ' GeneraTabla selects only 'P'.
                Call EjecutaSQL("UPDATE CabTicket SET  Estado='F', Factura='" & Replace(NumFact, "'", "''") & "', FechaCobro='" & Format(Now, "dd/MM/yy HH:mm") & "' WHERE NTicket='" & Replace(item.Text, "'", "''") & "'", True)
            Next
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the view only when exactly one row is selected, the same rule VerTicket
    ''' enforces.
    ''' </summary>
    Private Sub lstPendientes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPendientes.DoubleClick
        If lstPendientes.SelectedItems.Count <> 1 Then Exit Sub
        Call VerTicket()
    End Sub

    ''' <summary>
    ''' Builds the drawer command from the ten configured Ticket.CodCajon values, each converted
    ''' with Chr, and sends it as raw text to the ticket printer. Under On Error Resume Next, any
    ''' failing statement is skipped rather than stopping the caller.
    ''' </summary>
    Private Sub AbrirCajon()
        Dim FicheroComando As String
        Dim ReginkeyCache As RegistryKey

        FicheroComando = Chr(CInt(Ticket.CodCajon1)) & Chr(CInt(Ticket.CodCajon2)) & Chr(CInt(Ticket.CodCajon3)) & Chr(CInt(Ticket.CodCajon4)) _
        & Chr(CInt(Ticket.CodCajon5)) & Chr(CInt(Ticket.CodCajon6)) & Chr(CInt(Ticket.CodCajon7)) & Chr(CInt(Ticket.CodCajon8)) _
        & Chr(CInt(Ticket.CodCajon9)) & Chr(CInt(Ticket.CodCajon10))

        'imply resume the next line since error handling will be resumed automatically
        On Error Resume Next
        ' With no ticket printer set, the user picks one. The choice is saved under the current
        ' user's registry key, which is created if missing, and kept in ImpresorasDef.Tickets, so
        ' later calls take the Else branch directly.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ReginkeyCache = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If (ReginkeyCache Is Nothing) Then
                    ReginkeyCache = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If (Not ReginkeyCache Is Nothing) Then
                    ReginkeyCache.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    ReginkeyCache.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' If the printer dialog is cancelled, no command is sent.
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, FicheroComando)
            End If
        Else
            'use the RawPrinterHelper class to send the
            'data directly to the printer
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, FicheroComando)
        End If
        'return error handling to its default state

        On Error GoTo 0
    End Sub


    Private Sub ImprimirTicket()
        ' This local string hides the shared Ticket configuration, which is why its fields are
        ' reached as Comun.Ticket in this method.
        Dim Ticket As String
        Dim C As Integer
        Dim Linea As String
        Dim ReginkeyCache As RegistryKey

        ' The receipt begins with two blank lines, seven configured header lines and column titles
        ' over a 40-character rule.
        Ticket = " " & vbCrLf & " " & vbCrLf + Comun.Ticket.CabLin1 & vbCrLf & Comun.Ticket.CabLin2 & vbCrLf & Comun.Ticket.CabLin3 & vbCrLf & Comun.Ticket.CabLin4 & vbCrLf & Comun.Ticket.CabLin5 & vbCrLf & Comun.Ticket.CabLin6 & vbCrLf & Comun.Ticket.CabLin7 & vbCrLf + " " & vbCrLf + "TICKETS PENDIENTES COBRADOS: " & vbCrLf + " " & vbCrLf & "Nº TICKET            TOTAL     PENDIENTE" & vbCrLf & "----------------------------------------" & vbCrLf
        For C = 0 To lstPendientes.SelectedItems.Count - 1
            ' Each row is 14 + 12 + 13 = 39 characters, so the ticket number, total and pending
            ' fit under the 40-character rule.
            Linea = RellenaCar2(lstPendientes.SelectedItems(C).Text, 14, " ") & RellenaCar(lstPendientes.SelectedItems(C).SubItems(4).Text, 12, " ") & RellenaCar(lstPendientes.SelectedItems(C).SubItems(6).Text, 13, " ")
            Ticket = Ticket + Linea & vbCrLf
        Next
        ' A negative total is printed as a positive amount handed over, with nothing left pending.
        If ResulVenta.Total < 0 Then
            Ticket = Ticket + " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " + RellenaCar(-ResulVenta.Total, 14, ".") + vbCrLf + "IMPORTE ENTREGADO: " + RellenaCar(-ResulVenta.Total, 14, ".") + vbCrLf + "IMPORTE PENDIENTE: " + RellenaCar(Format(0, "0.00"), 19, ".") + vbCrLf
        Else
            ' Otherwise the cash handed over and the change are printed, and any value that is not
            ' numeric prints as 0.00.
            Ticket = Ticket + " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " + RellenaCar(ResulVenta.Total, 14, ".") + vbCrLf + "ENTREGA: " + RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 29, ".") + vbCrLf + "CAMBIO: " + RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") + vbCrLf
        End If
        ' Only methods 1 and 2 print a payment line; the card line also shows ResulVenta.Tarjeta.
        If ResulVenta.Pago = 1 Then
            Ticket = Ticket + "PAGO: EFECTIVO" + vbCrLf
        ElseIf ResulVenta.Pago = 2 Then
            Ticket = Ticket + "PAGO: TARJETA(" & ResulVenta.Tarjeta & ")" + vbCrLf
        End If

        Ticket = Ticket + "----------------------------------------" & vbCrLf & " " & vbCrLf

        If Comun.Ticket.Vendedor = True Then
            ' Skips the first 17 characters of Vendedor.
            Ticket = Ticket + "LE ATENDIO: " + Mid(Vendedor, 18) + vbCrLf
        End If
        If Comun.Ticket.FechaHora = True Then
            Ticket = Ticket + "FECHA / HORA: " + Format(Now, "dd/MM/yy HH:mm") + vbCrLf
        End If
        If lstPendientes.SelectedItems.Count > 0 Then
            ' The customer comes from the first selected row only. Column positions come from the
            ' cCliente and cNombre headers.
            Ticket = Ticket + "CLIENTE: " + lstPendientes.SelectedItems(0).SubItems(cCliente.Index).Text & " - " & lstPendientes.SelectedItems(0).SubItems(cNombre.Index).Text + vbCrLf
        End If
        Ticket = Ticket + " " & vbCrLf & " " & vbCrLf + Comun.Ticket.Publicidad + vbCrLf & " " & vbCrLf + Comun.Ticket.Despedida + vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

        ' QuitarAcentos runs before the cutter codes are added, so those control characters are
        ' added after it and are never passed through it.
        Ticket = QuitarAcentos(Ticket)

        If Comun.Ticket.Cortador = True Then 'Corta el papel
            ' Each configured code is trimmed and converted by Chr into one character appended
            ' after the text.
            Ticket = Ticket & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        ' Clears any earlier error number before printing starts under On Error Resume Next.
        Err.Number = 0

        'imply resume the next line since error handling will be resumed automatically
        On Error Resume Next
        ' Same printer selection and saving as in AbrirCajon. A cancelled dialog means the receipt
        ' is not sent.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ReginkeyCache = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If (ReginkeyCache Is Nothing) Then
                    ReginkeyCache = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If (Not ReginkeyCache Is Nothing) Then
                    ReginkeyCache.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    ReginkeyCache.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Ticket)
            End If
        Else
            'use the RawPrinterHelper class to send the
            'data directly to the printer
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Ticket)

        End If
        'return error handling to its default state
        On Error GoTo 0
    End Sub

End Class
