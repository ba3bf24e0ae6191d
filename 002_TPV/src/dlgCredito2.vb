Imports System.Data.SqlClient
''' <summary>
''' Lists customers with pending tickets (Estado 'P') on one terminal and lets the operator collect
''' part or all of what they owe, change a ticket's discount and print receipts or account
''' statements. On load the terminal combo is filled with the local terminal first, then GeneraTabla
''' builds one row per customer in Tabla; selecting a customer calls CargarTickets, which fills
''' lstPendientes with that customer's tickets. The date, customer and terminal filters each rebuild
''' Tabla. The payment and discount handlers read amounts back from fixed columns of lstPendientes,
''' write CabTicket and Movimientos, then rebuild both lists, keeping lbNCliente and lbNombre. The
''' handlers also share the module-level ResulVenta record with the payment dialogs and the printing
''' code.
''' </summary>
Public Class dlgCredito2
    ''' <summary>
    ''' Filled on load from the Codigo column of the first row of Terminal; it stays Nothing when
    ''' that table is empty.
    ''' </summary>
    Private Codigo As String
    ''' <summary>
    ''' Built by CrearConexion when the discount handler works on a terminal other than the local
    ''' one (combo index above 0).
    ''' </summary>
    Private ConexionRemota As SqlConnection
    ''' <summary>
    ''' Passed to Movimientos as the seller of every collection this form records.
    ''' </summary>
    Public Vendedor As String
    ''' <summary>
    ''' Printed on the receipt after "LE ATENDIO: ", cut to 28 characters so that the 12-character
    ''' label plus the name fits the 40-character width of the dash lines.
    ''' </summary>
    Public NomVendedor As String
    ''' <summary>
    ''' Set while RellenaTerminales fills the combo, so that the combo's SelectedIndexChanged
    ''' handler does not rebuild the table halfway through loading; Load then rebuilds it once
    ''' itself.
    ''' </summary>
    Private Bloqueo As Boolean

    Private Sub dlgCredito2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RsTerminal As New DataSet
        ' The order matters: the flag must be up before the combo changes selection and down
        ' before any later selection change by the user.
        Bloqueo = True
        RellenaTerminales()
        Bloqueo = False
        ConsultaSQL("SELECT * FROM Terminal", RsTerminal, 20)
        If RsTerminal.Tables(0).Rows.Count > 0 Then
            Codigo = ExtraeCampo(RsTerminal.Tables(0).Rows(0).Item("Codigo"), "", "dd/MM/yy")
        End If
        ' At this point the combo shows index 0, the local terminal, so the first table lists that
        ' terminal's pending tickets.
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Looks up the address of the given terminal code in lstTerminales and builds ConexionRemota
    ''' from it. On a bad or missing address it shows a message and returns, leaving ConexionRemota
    ''' as it was.
    ''' </summary>
    Private Sub CrearConexion(ByVal Terminal As String)
        Dim RsTermin As New DataSet
        Dim DireccionIP As String
        Dim Fila As DataRow
        ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & TextoSQL(Terminal) & "'", RsTermin, 20)
        If RsTermin.Tables(0).Rows.Count > 0 Then
            ' When several rows match, each pass overwrites DireccionIP, so the value from the
            ' last row is used.
            For Each Fila In RsTermin.Tables(0).Rows
                DireccionIP = ExtraeCampo(Fila(0), "", "dd/MM/yy")
            Next
            If Len(DireccionIP) < 7 Then
                MsgBox("Error: IP incorrecta en terminal " & Terminal)
                Exit Sub
            End If
        Else
            MsgBox("Error: IP incorrecta en terminal " & Terminal)
            Exit Sub
        End If
        ' The address is used both as workstation id and as data source, the catalog is
        ' DataBaseTPV and the connect timeout is 5 seconds. The connection is only built here, not
        ' opened.
        ConexionRemota = New SqlConnection("workstation id=" & DireccionIP & ";data source=" & DireccionIP & ";packet size=4096;user id=sa;pwd=CHANGE_ME;initial catalog=" & DataBaseTPV & ";Connect Timeout=5;")

    End Sub

    ''' <summary>
    ''' The local terminal always becomes index 0, followed by the other terminals sorted by
    ''' Descripcion as "NTerminal - Descripcion". Callers rely on index 0 meaning local, and they
    ''' take the first two characters of the item text as the terminal code; for example, "03 -
    ''' TERMINAL LOCAL" gives "03".
    ''' </summary>
    Private Sub RellenaTerminales()
        Dim RsTerminal As New DataSet
        Dim fila As DataRow

        cmbTerminales.Items.Clear()
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & TextoSQL(CodigoTerminal) & "' Order BY Descripcion", RsTerminal, 20)
        cmbTerminales.Items.Add(CodigoTerminal & " - TERMINAL LOCAL")
        If RsTerminal.Tables(0).Rows.Count > 0 Then
            For Each fila In RsTerminal.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(fila("NTerminal"), "", "dd/MM/yy") & " - " & ExtraeCampo(fila("Descripcion"), "", "dd/MM/yy"))
            Next
        End If
        If cmbTerminales.Items.Count > 0 Then cmbTerminales.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the ticket viewer for exactly one selected row. It is shown modelessly with Show, so
    ''' this form stays usable while the ticket is open.
    ''' </summary>
    Private Sub VerTicket()
        If lstPendientes.SelectedItems.Count <> 1 Then
            MsgBox("Seleccione un ticket para poder verlo", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Fich As New dlgVerTicket
        Fich.Owner = Me
        Fich.CodTicket = lstPendientes.SelectedItems.Item(0).Text
        ' Numbers starting with "D" are titled as a return (Devolución); all others are titled as
        ' a ticket.
        If Mid(lstPendientes.SelectedItems.Item(0).Text, 1, 1) = "D" Then
            Fich.Text = "Devolución Nº " & lstPendientes.SelectedItems.Item(0).Text
        Else
            Fich.Text = "Ticket Nº " & lstPendientes.SelectedItems.Item(0).Text
        End If
        Fich.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds Tabla with one row per customer: column 0 holds the customer number, 1 the name, 2
    ''' the summed pending amount and 3 the points. It also clears lstPendientes and both customer
    ''' labels, so a caller that wants to keep the customer detail must reload it afterwards.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim CArgumento As String
        Dim CArgumento2 As String
        Dim Fila As DataRow
        Dim RsTickets As DataSet
        Dim RsClientes As DataSet
        Dim Puntos As Double
        Dim Nombre As String

        ' The upper bound is the end date plus one day, so that tickets stamped at any time on the
        ' last day still fall inside BETWEEN. Both bounds are sent as dd/MM/yy text. When the box
        ' is unchecked, a single space leaves the query unchanged.
        CArgumento = IIf(ckFechas.Checked, " AND (CabTicket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') ", " ")
        ' The customer filter applies only when the box is checked, a name was found for the
        ' number (lblNombre is not empty) and the number has exactly 5 characters.
        CArgumento2 = IIf(ckCliente.Checked And lblNombre.Text <> "" And Len(txtNCliente.Text) = 5, " AND CabTicket.Cliente='" & Replace(txtNCliente.Text, "'", "''") & "' ", " ")

        Tabla.Items.Clear()
        lstPendientes.Items.Clear()
        lbNombre.Text = ""
        lbNCliente.Text = ""
        ' The pattern '___' plus the two-character terminal code matches tickets whose fourth and
        ' fifth characters are that code. Rows are grouped by Cliente with Pendiente summed.
        ConsultaSQL("SELECT Cliente, SUM(Pendiente) AS Pendiente FROM CabTicket WHERE NTicket LIKE '___" & TextoSQL(Mid(cmbTerminales.Text, 1, 2)) & "%'AND Estado = 'P'" & CArgumento & CArgumento2 & " GROUP BY Cliente", RsTickets, 20)
        For Each Fila In RsTickets.Tables(0).Rows
            ' One extra query is made per customer for the name and points. An unknown customer
            ' shows an empty name and 0 points.
            ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & TextoSQL(ExtraeCampo(Fila("Cliente"), "", "dd/MM/yy")) & "'", RsClientes, 20)
            If RsClientes.Tables(0).Rows.Count > 0 Then
                Nombre = RsClientes.Tables(0).Rows(0).Item("Nombre")
                Puntos = ExtraeCampo(RsClientes.Tables(0).Rows(0).Item("puntos"), 0, "dd/MM/yy")
            Else
                Nombre = ""
                Puntos = 0
            End If
            Tabla.Items.Add(ExtraeCampo(Fila("Cliente"), "", "dd/MM/yy"))
            Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(Nombre)
            Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(Fila("Pendiente"), "", "dd/MM/yy"), "##,###,##0.00"))
            Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(Puntos)
            ' Rows with a positive pending sum are shown in salmon; zero or negative sums are
            ' shown in green.
            If ExtraeCampo(Fila("Pendiente"), "", "dd/MM/yy") > 0 Then
                Tabla.Items(Tabla.Items.Count - 1).BackColor = Color.LightSalmon
            Else
                Tabla.Items(Tabla.Items.Count - 1).BackColor = Color.LightGreen
            End If
        Next
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' The event also fires when the selection is cleared; the count check skips that case.
        If Tabla.SelectedItems.Count > 0 Then
            CargarTickets(Tabla.SelectedItems.Item(0).Text)
            lbNombre.Text = Tabla.SelectedItems.Item(0).SubItems(1).Text
            lbNCliente.Text = Tabla.SelectedItems.Item(0).Text
        End If
    End Sub

    ''' <summary>
    ''' Fills lstPendientes with the given customer's pending tickets on the selected terminal,
    ''' sorted by number. The columns are 0 the ticket, 1 NTicketOriginal, 2 the date, 3
    ''' TotalDescuento, 4 Cobrado and 5 Pendiente, plus 6 for "T" tickets only. The handlers read
    ''' these positions back, so they must stay in this order.
    ''' </summary>
    Private Sub CargarTickets(ByVal NCliente As String)
        Dim argumento As String
        Dim Fila As DataRow
        Dim RsTickets As DataSet
        Dim RsSuma As DataSet

        ' Uses the same date filter as GeneraTabla but not the customer textbox, because the
        ' customer arrives as a parameter.
        argumento = IIf(ckFechas.Checked, " AND (CabTicket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') ", " ")
        ConsultaSQL("SELECT CabTicket.Nticket,CabTicket.Fecha_Hora,CabTicket.Cliente,CabTicket.TotalDescuento,CabTicket.Cobrado,CabTicket.Pendiente,CabTicket.NTicketOriginal FROM CabTicket WHERE CabTicket.NTicket LIKE '___" & TextoSQL(Mid(cmbTerminales.Text, 1, 2)) & "%' AND CabTicket.Estado='P' AND Cliente='" & TextoSQL(NCliente) & "'" & argumento & " ORDER BY NTicket", RsTickets, 20)
        lstPendientes.Items.Clear()
        For Each Fila In RsTickets.Tables(0).Rows
            lstPendientes.Items.Add(ExtraeCampo(Fila("NTicket"), "", "dd/MM/yy"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(ExtraeCampo(Fila("NTicketOriginal"), "", "dd/MM/yy"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(ExtraeCampo(Fila("Fecha_Hora"), "", "dd/MM/yy"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(Fila("TotalDescuento"), "", "dd/MM/yy"), "##,###,##0.00"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(Fila("Cobrado"), "", "dd/MM/yy"), "##,###,##0.00"))
            lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(Fila("Pendiente"), "", "dd/MM/yy"), "##,###,##0.00"))
            If ExtraeCampo(Fila("Pendiente"), "", "dd/MM/yy") > 0 Then
                lstPendientes.Items(lstPendientes.Items.Count - 1).BackColor = Color.LightSalmon
            Else
                lstPendientes.Items(lstPendientes.Items.Count - 1).BackColor = Color.LightGreen
            End If
            ' For tickets starting with "T", column 6 adds this ticket's own Pendiente to the
            ' pending amounts of every pending ticket whose NTicketOriginal is this ticket. For
            ' example, a pending amount of 10 with linked amounts of 5 and 3 shows 18.00. When
            ' nothing is linked, columns 5 and 6 are equal, which the payment and discount
            ' handlers test for.
            If Mid(Fila("NTicket"), 1, 1) = "T" Then
                ConsultaSQL("SELECT sum(pendiente) as Pte FROM CabTicket WHERE Estado='P' AND NTicketOriginal='" & TextoSQL(Fila("NTicket")) & "'", RsSuma, 20)
                If RsSuma.Tables(0).Rows.Count > 0 Then
                    lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(RsSuma.Tables(0).Rows(0).Item("Pte"), 0, "dd/MM/yy") + Fila("Pendiente"), "##,###,##0.00"))
                Else
                    lstPendientes.Items(lstPendientes.Items.Count - 1).SubItems.Add(Format(ExtraeCampo(RsSuma.Tables(0).Rows(0).Item("Pte"), 0, "dd/MM/yy") + Fila("Pendiente"), "##,###,##0.00"))
                End If
            End If
        Next
    End Sub

    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        ' Showing or hiding the filter panel rebuilds the table straight away, so the new filter
        ' state takes effect at once.
        PanelCliente.Visible = IIf(ckCliente.Checked, True, False)
        GeneraTabla()
    End Sub

    Private Sub ckFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFechas.CheckedChanged
        PanelFechas.Visible = IIf(ckFechas.Checked, True, False)
        GeneraTabla()
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Fich As New dlgBuscarCliente

        Fich.Owner = Me
        Fich.ShowDialog()
        ' Setting the text fires txtNCliente_TextChanged, which looks up the name and may rebuild
        ' the table.
        If Fich.NCliente <> "" Then
            txtNCliente.Text = Fich.NCliente
            SetFocus2(txtNCliente)
        End If
    End Sub

    Private Sub dtInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtInicio.ValueChanged
        ' Every date change rebuilds the table, even while ckFechas is unchecked and the dates are
        ' not used.
        GeneraTabla()
    End Sub

    Private Sub dtFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFinal.ValueChanged
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Looks up the customer once the number reaches exactly 5 characters. If found, it sets
    ''' lblNombre and rebuilds the table with the customer filter.
    ''' </summary>
    Private Sub txtNCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        Dim RsClientes As New DataSet
        Dim Fila As DataRow

        FormatoTextBox(sender, 1)
        If Len(txtNCliente.Text) = 5 Then
            ConsultaSQL("Select Nombre FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", RsClientes, 20)
            If RsClientes.Tables(0).Rows.Count > 0 Then
                For Each Fila In RsClientes.Tables(0).Rows
                    lblNombre.Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                Next
                GeneraTabla()
            Else
                ' Clearing the name makes GeneraTabla ignore the customer filter, but nothing is
                ' rebuilt here, so the table keeps its last result until another change triggers a
                ' rebuild.
                lblNombre.Text = ""
            End If
        Else
            lblNombre.Text = ""
        End If
    End Sub

    Private Sub dlgCredito2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape acts like the cancel button.
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub

    ''' <summary>
    ''' Records a partial payment (entrega) against the one selected ticket through dlgNuevaEntrega.
    ''' It updates that ticket and, when the payment settles everything, closes its linked tickets
    ''' too. The cash drawer code at the end runs on every path past the selection check.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim RsTicket As New DataSet
        Dim Imprimir As Boolean
        Dim NCliente As String
        Dim Nombre As String
        Dim I As Integer
        Dim NTicket As String

        If lstPendientes.SelectedItems.Count = 0 Then
            MsgBox("Debe seleccionar el ticket al que añadir una nueva entrega", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        NTicket = lstPendientes.SelectedItems.Item(0).Text
        ' When the pending amount in column 5 is negative, no dialog is shown.
        If lstPendientes.SelectedItems.Item(0).SubItems(5).Text < 0 Then
        Else
            Dim FichNueva As New dlgNuevaEntrega
            FichNueva.Owner = Me
            ' The dialog is seeded with column 6, the combined pending of this ticket and its
            ' linked tickets.
            FichNueva.lblTotal.Text = lstPendientes.SelectedItems.Item(0).SubItems(6).Text
            FichNueva.txtEntrega.Text = lstPendientes.SelectedItems.Item(0).SubItems(6).Text
            FichNueva.ShowDialog()
            If FichNueva.DialogResult = DialogResult.OK Then
                ResulVenta.Total = FichNueva.lblTotal.Text
                ResulVenta.Cobrado = FichNueva.txtEntrega.Text
                ResulVenta.Pendiente = FichNueva.lblPendiente.Text
                ResulVenta.Tarjeta = FichNueva.Tarjeta
                ResulVenta.Pago = FichNueva.Pago
                ResulVenta.NomCliente = lbNombre.Text
                ResulVenta.Cliente = lbNCliente.Text
                ' The movement is stored as "C" when the dialog leaves nothing pending and as "P"
                ' otherwise; the remaining amount passed is column 5 minus the entrega.
                Movimientos(Now, "4", lstPendientes.SelectedItems.Item(0).Text, "COBRO TICKET", Vendedor, FichNueva.txtEntrega.Text, IIf(FichNueva.lblPendiente.Text = 0, "C", "P"), FichNueva.txtEntrega.Text, lstPendientes.SelectedItems.Item(0).SubItems(5).Text - FichNueva.txtEntrega.Text, FichNueva.Pago, FichNueva.Tarjeta)
                ' Cobrado becomes the old Cobrado plus the entrega, and Pendiente becomes column 5
                ' minus the entrega. Commas are swapped for points so decimals reach SQL with a
                ' point; for example, 20.50 less 8 gives 12,5, which is stored as 12.5. With
                ' column 5 at 10 and an entrega of 18 covering linked tickets, this ticket's
                ' Pendiente is stored as -8.
                EjecutaSQL("UPDATE Cabticket SET Modificado='1', Cobrado='" & Replace(CDbl(lstPendientes.SelectedItems.Item(0).SubItems(4).Text) + FichNueva.txtEntrega.Text, ",", ".", 1, -1, CompareMethod.Binary) & "' , " & "Pendiente ='" & Replace(lstPendientes.SelectedItems.Item(0).SubItems(5).Text - FichNueva.txtEntrega.Text, ",", ".", 1, -1, CompareMethod.Binary) & "' , " & "Estado='" & IIf(FichNueva.lblPendiente.Text = 0, "C", "P") & "' " & "WHERE NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'")
                If lstPendientes.SelectedItems.Item(0).SubItems(6).Text <> lstPendientes.SelectedItems.Item(0).SubItems(5).Text And FichNueva.lblPendiente.Text = 0 Then 'le hemos cobrado todos los tickets pendientes
                    ' Closes each listed ticket whose column 1 (NTicketOriginal) names the
                    ' selected ticket, setting Cobrado to its column 3 (TotalDescuento) and
                    ' Pendiente to 0.
                    For I = 0 To lstPendientes.Items.Count - 1
                        If lstPendientes.Items(I).SubItems(1).Text = lstPendientes.SelectedItems.Item(0).Text Then
                            EjecutaSQL("UPDATE Cabticket  SET  Modificado='1', " & "Cobrado='" & Replace(CDbl(lstPendientes.Items(I).SubItems(3).Text), ",", ".", 1, -1, CompareMethod.Binary) & "', " & "Pendiente ='0' , " & "Estado='C' " & "WHERE NTicket='" & TextoSQL(lstPendientes.Items(I).Text) & "'")
                        End If
                    Next
                End If
                ' The labels are saved before GeneraTabla clears them, then restored after the
                ' same customer's tickets are reloaded.
                Imprimir = FichNueva.Imprimir
                NCliente = lbNCliente.Text
                Nombre = lbNombre.Text
                GeneraTabla()
                CargarTickets(NCliente)
                lbNCliente.Text = NCliente
                lbNombre.Text = Nombre
            End If
        End If
        If Comun.Ticket.Cajon Then AbrirCajon()
        ' NTicket was captured before the lists were rebuilt, so the receipt refers to the ticket
        ' that was paid. Imprimir stays False unless the dialog returned OK.
        If Imprimir = True Then ImprimirTicketEntrega(NTicket)
    End Sub

    Private Sub lstPendientes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPendientes.DoubleClick
        If lstPendientes.SelectedItems.Count <> 1 Then Exit Sub
        VerTicket()
    End Sub

    ''' <summary>
    ''' Builds a plain-text receipt for the tickets selected in lstPendientes, using the totals and
    ''' payment type in ResulVenta, and sends it raw to the ticket printer.
    ''' </summary>
    Private Sub ImprimirTicket()
        Dim Cabecera As String
        Dim I As Integer
        Dim Cad As String

        Cabecera = " " & vbCrLf & _
                   " " & vbCrLf & _
                   Comun.Ticket.CabLin1 & vbCrLf & _
                   Comun.Ticket.CabLin2 & vbCrLf & _
                   Comun.Ticket.CabLin3 & vbCrLf & _
                   Comun.Ticket.CabLin4 & vbCrLf & _
                   Comun.Ticket.CabLin5 & vbCrLf & _
                   Comun.Ticket.CabLin6 & vbCrLf & _
                   Comun.Ticket.CabLin7 & vbCrLf & _
                   " " & vbCrLf & _
                   "TICKETS PENDIENTES COBRADOS: " & vbCrLf & _
                   " " & vbCrLf & _
                   "Nº TICKET" & vbCrLf & _
                   "----------------------------------------" & vbCrLf
        ' Only the tickets selected in this form's list are printed; linked tickets that
        ' Button2_Click added to the dialog are not among them.
        For I = 0 To lstPendientes.SelectedItems.Count - 1
            Cad = lstPendientes.SelectedItems(I).Text
            Cabecera = Cabecera & Cad & vbCrLf
        Next
        ' A negative total is printed as a positive amount, with the amount handed over equal to
        ' it and nothing pending.
        If ResulVenta.Total < 0 Then
            Cabecera = Cabecera & " " & vbCrLf & _
                   "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(-ResulVenta.Total, "0.00"), 14, Chr(46)) & vbCrLf & _
                   "IMPORTE ENTREGADO: " & RellenaCar(Format(-ResulVenta.Total, "0.00"), 14, Chr(46)) & vbCrLf & _
                   "IMPORTE PENDIENTE: " & RellenaCar(Format(0, "0.00"), 19, Chr(46)) & vbCrLf
        Else
            ' For each of these lines the label length plus the width passed adds up to 38. For
            ' example, "ENTREGA: " has 9 characters and a width of 29. Non-numeric values print as
            ' 0.00.
            Cabecera = Cabecera & " " & vbCrLf & _
                                  "TOTAL CON IVA INCLUIDO: " & RellenaCar(Format(ResulVenta.Total, "0.00"), 14, Chr(46)) & vbCrLf & _
                                  "ENTREGA: " & RellenaCar(Format(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0"), "0.00"), 29, Chr(46)) & vbCrLf & _
                                  "CAMBIO: " & RellenaCar(Format(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0"), "0.00"), 30, Chr(46)) & vbCrLf

        End If
        ' Pago 1 prints cash and Pago 2 prints card with its Tarjeta value; any other value prints
        ' no payment line.
        If ResulVenta.Pago = 1 Then
            Cabecera = Cabecera & "PAGO: EFECTIVO" & vbCrLf
        ElseIf ResulVenta.Pago = 2 Then
            Cabecera = Cabecera & "PAGO: TARJETA(" & ResulVenta.Tarjeta & ")" & vbCrLf
        End If
        Cabecera = Cabecera & "----------------------------------------" & vbCrLf & _
                    " " & vbCrLf

        If Comun.Ticket.Vendedor Then
            Cabecera = Cabecera & "LE ATENDIO: " & Mid(NomVendedor, 1, 28) & vbCrLf
        End If

        If Comun.Ticket.FechaHora Then
            Cabecera = Cabecera & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf
        End If

        Cabecera = Cabecera & " " & vbCrLf & _
                    " " & vbCrLf & _
                    Comun.Ticket.Publicidad & vbCrLf & _
                    " " & vbCrLf & _
                    Comun.Ticket.Despedida & vbCrLf & _
                    " " & vbCrLf & _
                    " " & vbCrLf & _
                    " " & vbCrLf & _
                    " " & vbCrLf & _
                    " " & vbCrLf & _
                    " " & vbCrLf & _
                    " " & vbCrLf

        ' Accents are handled before the cutter codes are appended, so those control characters
        ' are not passed through QuitarAcentos.
        Cabecera = QuitarAcentos(Cabecera)
        If Ticket.Cortador Then
            ' Each Corta setting is trimmed text holding a character code, and each one becomes
            ' one character.
            Cabecera = Cabecera & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
        End If
        Err.Number = 0
        ' From here on, any error in the registry or printing calls is skipped silently.
        On Error Resume Next
        ' With no ticket printer stored, the operator picks one. The choice is written to the
        ' current user's registry and to ImpresorasDef.Tickets, so later prints go straight to
        ' that printer. If the picker is cancelled, nothing is printed.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = DialogResult.OK Then
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras", True)
                If regKey Is Nothing Then regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras")
                If Not regKey Is Nothing Then
                    regKey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    regKey.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' Prints to the chosen printer even when the registry key could not be opened or
                ' created.
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Cabecera)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Cabecera)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Collects the selected tickets and their linked ones through dlgCobrarTickets, then closes
    ''' all of them at once.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Pte As Double
        Dim Original As Double
        Dim I As Integer
        Dim J As Integer
        Dim Nombre As String
        Dim NCliente As String

        If lstPendientes.SelectedItems.Count = 0 Then
            MsgBox("Debe seleccionar los tickets que desea cobrar", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Fichero As New dlgCobrarTickets
        ' Index 0 of the combo is always the local terminal.
        Fichero.TerminalLocal = IIf(cmbTerminales.SelectedIndex = 0, True, False)
        Fichero.Terminal = Mid(cmbTerminales.Text, 1, 2)
        Fichero.Cancelar = True
        Fichero.Owner = Me
        Pte = 0
        Original = 0
        Dim It As ListViewItem
        For I = 0 To lstPendientes.Items.Count - 1
            If lstPendientes.Items(I).Selected Then
                ' Items are cloned because a ListViewItem can belong to only one ListView at a
                ' time.
                It = lstPendientes.Items(I).Clone
                Fichero.lstPendientes.Items.Add(It)
                ' Pte sums the pending amounts in column 5, which is the amount charged; Original
                ' sums the TotalDescuento values in column 3.
                Pte = Pte + TextoNumerico(It.SubItems(5).Text, "0", -1)
                Original = Original + TextoNumerico(It.SubItems(3).Text, "0", -1)
                ' Brings in unselected rows linked in either direction: rows whose original is
                ' this ticket, or the row this ticket was made from. For example, with only T1
                ' selected, an unselected D1 whose original is T1 is added and its pending amount
                ' counted.
                For J = 0 To lstPendientes.Items.Count - 1
                    ' Each linked ticket comes in once: a selected one on its own turn, any other the first time it is reached.
                    If ((lstPendientes.Items(I).Selected And lstPendientes.Items(I).Text = lstPendientes.Items(J).SubItems(1).Text) Or (lstPendientes.Items(I).Selected And lstPendientes.Items(I).SubItems(1).Text = lstPendientes.Items(J).Text)) And Not lstPendientes.Items(J).Selected AndAlso Fichero.lstPendientes.FindItemWithText(lstPendientes.Items(J).Text, False, 0, False) Is Nothing Then
                        It = lstPendientes.Items(J).Clone
                        Fichero.lstPendientes.Items.Add(It)
                        Pte = Pte + TextoNumerico(It.SubItems(5).Text, "0", -1)
                        Original = Original + TextoNumerico(It.SubItems(3).Text, "0", -1)
                    End If
                Next

            End If
        Next
        Fichero.lblPendiente.Text = Format(Pte, "##,###,##0.00")
        Fichero.lbTotal.Text = "TOTAL A COBRAR: " & Format(Pte, "##,###,##0.00")
        Fichero.ImpTotal = Original
        If Fichero.ShowDialog = DialogResult.OK Then
            ' Tickets are closed only when the dialog left a non-zero payment type in
            ' ResulVenta.Pago. The value is reset to 0 afterwards, so a later dialog must set it
            ' again.
            If ResulVenta.Pago <> 0 Then
                For Each It In Fichero.lstPendientes.Items
                    Movimientos(Now, "4", It.Text, "COBRO TICKET", Vendedor, TextoNumerico(It.SubItems(5).Text, "0", -1), "C", TextoNumerico(It.SubItems(3).Text, "0", -1), 0, ResulVenta.Pago, ResulVenta.Tarjeta)
                    ' Cobrado is copied from the row's own Totaldescuento column in the database,
                    ' not from the list text, and FechaCobro records the current time.
                    EjecutaSQL("UPDATE CabTicket SET Modificado='1', Pago='" & TextoSQL(ResulVenta.Pago) & "', Tarjeta='" & TextoSQL(ResulVenta.Tarjeta) & "', Estado='C', Cobrado=Totaldescuento, Pendiente='0', FechaCobro='" & Format(Now(), "dd/MM/yy HH:mm") & "' WHERE NTicket='" & TextoSQL(It.Text) & "'")
                Next
                If Comun.Ticket.Cajon Then AbrirCajon()
                If Fichero.Imprimir = True Then ImprimirTicket()
                ResulVenta.Pago = 0
                ResulVenta.Estado = "C"
            End If
        End If
        ' The refresh runs whether or not anything was collected, keeping the same customer's
        ' detail on screen.
        NCliente = lbNCliente.Text
        Nombre = lbNombre.Text
        GeneraTabla()
        CargarTickets(NCliente)
        lbNCliente.Text = NCliente
        lbNombre.Text = Nombre
    End Sub

    ''' <summary>
    ''' Like Button2_Click, but it takes every ticket listed for the customer. Afterwards only Tabla
    ''' is rebuilt, so the ticket list and customer labels end up empty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Impor As Double
        Dim Original As Double
        Dim I As Integer
        Dim It As ListViewItem
        Dim Tickets() As String

        If lstPendientes.Items.Count = 0 Then Exit Sub
        Dim Fichero As New dlgCobrarTickets
        Fichero.TerminalLocal = IIf(cmbTerminales.SelectedIndex = 0, True, False)
        Fichero.Terminal = Mid(cmbTerminales.Text, 1, 2)
        Fichero.Owner = Me
        Impor = 0
        Original = 0
        For I = 0 To lstPendientes.Items.Count - 1
            ' Marks each row as selected so that SelectedItems holds all of them when the account
            ' is printed.
            lstPendientes.Items(I).Selected = True
            It = lstPendientes.Items(I).Clone
            Fichero.lstPendientes.Items.Add(It)
            Impor = Impor + TextoNumerico(It.SubItems(5).Text, "0", -1)
            Original = Original + TextoNumerico(It.SubItems(3).Text, "0", -1)
        Next
        Fichero.lblPendiente.Text = Format(Impor, "##,###,##0.00")
        Fichero.lbTotal.Text = "TOTAL A COBRAR: " & Format(Impor, "##,###,##0.00")
        Fichero.ImpTotal = Original
        If Fichero.ShowDialog = DialogResult.OK Then
            If ResulVenta.Pago <> 0 Then
                For Each It In Fichero.lstPendientes.Items
                    Movimientos(Now, "4", It.Text, "COBRO TICKET", Vendedor, TextoNumerico(It.SubItems(5).Text, "0", -1), "C", TextoNumerico(It.SubItems(3).Text, "0", -1), 0, ResulVenta.Pago, ResulVenta.Tarjeta)
                    EjecutaSQL("UPDATE CabTicket SET Modificado='1',  Pago='" & TextoSQL(ResulVenta.Pago) & "', Tarjeta='" & TextoSQL(ResulVenta.Tarjeta) & "', Estado='C', Cobrado=Totaldescuento, Pendiente='0', FechaCobro='" & Format(Now(), "dd/MM/yy HH:mm") & "' WHERE NTicket='" & TextoSQL(It.Text) & "'")
                Next
                If Comun.Ticket.Cajon Then AbrirCajon()
                If Fichero.Imprimir = True Then
                    ' The array always has at least 10 slots (indexes 0 to 9) and grows with the
                    ' ticket count; unused slots stay Nothing. For example, 3 tickets fill indexes
                    ' 0 to 2 of 10.
                    ReDim Tickets(Math.Max(9, lstPendientes.SelectedItems.Count - 1))
                    For I = 0 To lstPendientes.SelectedItems.Count - 1
                        Tickets(I) = lstPendientes.SelectedItems(I).Text
                    Next
                    CancelarCuentaGeneral(Tickets, False)
                End If
                ResulVenta.Pago = 0
                ResulVenta.Estado = "C"
            End If
        End If
        GeneraTabla()
    End Sub

    Private Sub txtNCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        ' Enter on an empty box opens the customer search, the same as btnBuscar.
        If e.KeyCode = Keys.Enter And txtNCliente.Text = "" Then
            Dim Fich As New dlgBuscarCliente
            Fich.Owner = Me
            Fich.ShowDialog()
            If Fich.NCliente <> "" Then
                txtNCliente.Text = Fich.NCliente
                SetFocus2(txtNCliente)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes every ticket listed for the selected customer to CancelarCuentaGeneral with True,
    ''' sizing the array the same way as Button1_Click.
    ''' </summary>
    Private Sub btnImprimirCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirCuenta.Click
        Dim I As Integer
        Dim Tickets(Math.Max(9, lstPendientes.Items.Count - 1)) As String

        If Tabla.SelectedItems.Count = 0 Then Exit Sub
        For I = 0 To lstPendientes.Items.Count - 1
            Tickets(I) = lstPendientes.Items(I).Text
        Next I
        CancelarCuentaGeneral(Tickets, True)
    End Sub

    ''' <summary>
    ''' Applies a new discount percentage to the selected ticket through dlgModificarDto. It
    ''' rewrites the header totals and line prices, and for a "T" ticket with linked pending tickets
    ''' it does the same for each ticket whose NTicketOriginal is that ticket.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescuento.Click
        Dim RsTicket As DataSet
        Dim FichDtos As New dlgModificarDto
        Dim Fila As DataRow
        Dim Fila2 As DataRow
        Dim RsTickets As DataSet
        Dim Estado As String
        Dim Cobrado As Double
        Dim TotalLinea As Double
        Dim NLinea As String
        Dim PVP As Double

        If lstPendientes.SelectedItems.Count = 0 Then
            MsgBox("Debe seleccionar un ticket al cual aplicar el descuento", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If cmbTerminales.SelectedIndex <> 0 Then
            CrearConexion(Mid(cmbTerminales.Text, 1, 2))
        End If

        ' Three cases feed the dialog. A "D" ticket, or a "T" ticket whose columns 5 and 6 match
        ' (nothing linked pending), uses its own header. A "T" ticket with linked amounts sums
        ' Total and TotalDescuento over all its linked headers in any state, then adds its own,
        ' taking Descuento from its own row. Other prefixes open the dialog without loaded values.
        If Mid(lstPendientes.SelectedItems.Item(0).Text, 1, 1) = "D" Then
            ConsultaSQL("SELECT Descuento,Total,TotalDescuento FROM CabTicket WHERE CabTicket.NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
            If RsTicket.Tables(0).Rows.Count = 0 Then Exit Sub
            FichDtos.Descuento = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Descuento"), 0, "dd/MM/yy")
            FichDtos.Total = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Total"), 0, "dd/MM/yy")
            FichDtos.TotalDescuento = ExtraeCampo(RsTicket.Tables(0).Rows(0)("TotalDescuento"), 0, "dd/MM/yy")
        ElseIf Mid(lstPendientes.SelectedItems.Item(0).Text, 1, 1) = "T" AndAlso lstPendientes.SelectedItems.Item(0).SubItems(5).Text = lstPendientes.SelectedItems.Item(0).SubItems(6).Text Then
            ConsultaSQL("SELECT Descuento,Total,TotalDescuento FROM CabTicket WHERE CabTicket.NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
            If RsTicket.Tables(0).Rows.Count = 0 Then Exit Sub
            FichDtos.Descuento = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Descuento"), 0, "dd/MM/yy")
            FichDtos.Total = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Total"), 0, "dd/MM/yy")
            FichDtos.TotalDescuento = ExtraeCampo(RsTicket.Tables(0).Rows(0)("TotalDescuento"), 0, "dd/MM/yy")
        ElseIf Mid(lstPendientes.SelectedItems.Item(0).Text, 1, 1) = "T" Then
            ' For example, linked totals of 20 and 10 plus the ticket's own 50 give the dialog a
            ' Total of 80.
            ConsultaSQL("SELECT Descuento,Total,TotalDescuento FROM CabTicket WHERE CabTicket.NTicketOriginal='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
            FichDtos.Total = 0
            FichDtos.TotalDescuento = 0
            FichDtos.Descuento = 0
            For Each Fila2 In RsTicket.Tables(0).Rows
                FichDtos.Total = FichDtos.Total + ExtraeCampo(Fila2("Total"), 0, "dd/MM/yy")
                FichDtos.TotalDescuento = FichDtos.TotalDescuento + ExtraeCampo(Fila2("TotalDescuento"), 0, "dd/MM/yy")
            Next
            ConsultaSQL("SELECT Descuento,Total,TotalDescuento FROM CabTicket WHERE CabTicket.NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
            If RsTicket.Tables(0).Rows.Count = 0 Then Exit Sub
            FichDtos.Descuento = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Descuento"), 0, "dd/MM/yy")
            FichDtos.Total = FichDtos.Total + ExtraeCampo(RsTicket.Tables(0).Rows(0)("Total"), 0, "dd/MM/yy")
            FichDtos.TotalDescuento = FichDtos.TotalDescuento + ExtraeCampo(RsTicket.Tables(0).Rows(0)("TotalDescuento"), 0, "dd/MM/yy")
        End If

        FichDtos.Owner = Me
        FichDtos.ShowDialog()
        If FichDtos.DialogResult = DialogResult.OK Then
            ' The header is read again so that Cobrado and Estado are current when the new totals
            ' are computed.
            ConsultaSQL("SELECT * FROM CabTicket WHERE NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
            Cobrado = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Cobrado"), 0, "dd/MM/yy")
            Estado = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Estado"), "", "dd/MM/yy")
            ' TotalLinea is Total less the percentage; for example, 80 at 10 percent gives 72.
            TotalLinea = ExtraeCampo(RsTicket.Tables(0).Rows(0)("Total"), "", "dd/MM/yy") - ((ExtraeCampo(RsTicket.Tables(0).Rows(0)("Total"), "", "dd/MM/yy") * FichDtos.Descuento) / 100)
            ' For a closed ticket, Cobrado is replaced by the dialog's Total, so Pendiente becomes
            ' the new discounted total minus that value.
            If Estado = "C" Then Cobrado = FichDtos.Total
            ' Pendiente is rounded to 2 decimals, TotalDescuento is stored unrounded, and commas
            ' become points in every value.
            EjecutaSQL("UPDATE Cabticket SET Modificado='1', Descuento='" & Replace(FichDtos.Descuento, ",", ".", 1, -1, CompareMethod.Binary) & "', " & "TotalDescuento='" & Replace(TotalLinea, ",", ".", 1, -1, CompareMethod.Binary) & "', " & "Pendiente='" & Replace(System.Math.Round(TotalLinea - Cobrado, 2), ",", ".", 1, -1, CompareMethod.Binary) & "' WHERE NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'")
            ConsultaSQL("SELECT * FROM Tickets WHERE NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
            For Each Fila In RsTicket.Tables(0).Rows
                NLinea = ExtraeCampo(Fila("Indice"), "", "dd/MM/yy")
                PVP = ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy")
                ' Each line gets PVPDescuento equal to PVP less the same percentage, rounded to 2
                ' decimals; for example, PVP 20 at 15 percent gives 17.
                EjecutaSQL("UPDATE Tickets SET PVPDescuento='" & Replace(System.Math.Round(PVP - ((PVP * FichDtos.Descuento) / 100), 2), ",", ".", 1, -1, CompareMethod.Binary) & "' WHERE NTicket='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "' AND Indice='" & TextoSQL(NLinea) & "'")
            Next


            ' The linked tickets are updated only in the same case that summed their totals above:
            ' a "T" ticket whose columns 5 and 6 differ.
            If Mid(lstPendientes.SelectedItems.Item(0).Text, 1, 1) = "T" AndAlso lstPendientes.SelectedItems.Item(0).SubItems(5).Text <> lstPendientes.SelectedItems.Item(0).SubItems(6).Text Then
                ConsultaSQL("SELECT * FROM CabTicket WHERE NTicketOriginal='" & TextoSQL(lstPendientes.SelectedItems.Item(0).Text) & "'", RsTicket, 20)
                For Each Fila In RsTicket.Tables(0).Rows
                    Cobrado = ExtraeCampo(Fila("Cobrado"), 0, "dd/MM/yy")
                    Estado = ExtraeCampo(Fila("Estado"), "", "dd/MM/yy")
                    TotalLinea = ExtraeCampo(Fila("Total"), "", "dd/MM/yy") - ((ExtraeCampo(Fila("Total"), "", "dd/MM/yy") * FichDtos.Descuento) / 100)
                    If Estado = "C" Then Cobrado = FichDtos.Total
                    EjecutaSQL("UPDATE Cabticket SET Modificado='1', Descuento='" & Replace(FichDtos.Descuento, ",", ".", 1, -1, CompareMethod.Binary) & "', " & "TotalDescuento='" & Replace(TotalLinea, ",", ".", 1, -1, CompareMethod.Binary) & "', " & "Pendiente='" & Replace(System.Math.Round(TotalLinea - Cobrado, 2), ",", ".", 1, -1, CompareMethod.Binary) & "' WHERE NTicket='" & TextoSQL(Fila("NTicket")) & "'")
                    ConsultaSQL("SELECT * FROM Tickets WHERE NTicket='" & TextoSQL(Fila("NTicket")) & "'", RsTickets, 20)
                    For Each Fila2 In RsTickets.Tables(0).Rows
                        NLinea = ExtraeCampo(Fila2("Indice"), "", "dd/MM/yy")
                        PVP = ExtraeCampo(Fila2("PVP"), 0, "dd/MM/yy")
                        EjecutaSQL("UPDATE Tickets SET  PVPDescuento='" & Replace(System.Math.Round(PVP - ((PVP * FichDtos.Descuento) / 100), 2), ",", ".", 1, -1, CompareMethod.Binary) & "' WHERE NTicket='" & TextoSQL(Fila("NTicket")) & "' AND Indice='" & TextoSQL(NLinea) & "'")
                    Next
                Next
            End If
            ' Only the ticket list is reloaded; the customer's total in Tabla keeps its old value
            ' until the table is rebuilt.
            CargarTickets(lbNCliente.Text)
        End If
    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        ' Ignores the selection changes that RellenaTerminales makes while loading.
        If Bloqueo Then Exit Sub
        GeneraTabla()
    End Sub

    Private Sub lbNCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbNCliente.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Opens the points history for the customer number in column 0 of the selected Tabla row.
        If Tabla.SelectedItems.Count = 0 Then Exit Sub
        Dim FichPuntos As New dlgHistorialPuntos
        FichPuntos.Owner = Me
        FichPuntos.nCliente = Tabla.SelectedItems.Item(0).Text
        FichPuntos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example, d'a
    ''' becomes d''a. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function
End Class
