' Runs the payment step of a sale. The cashier can edit a discount percentage or the discounted
' total, enter cash and card amounts, and see the change and the sum handed over. Typing or
' picking a five-character client number loads the client's name, unpaid tickets, loyalty points
' and optional treatment; the unpaid balance can be added to the amount due, and points can be
' earned or spent as a discount. When a customer display is configured, its serial port is opened
' on load, rewritten after each amount edit and closed on closing. Accept checks the amounts,
' writes the outcome into ResulVenta and the public fields, then closes. CantidadAplicarDescuento,
' CantidadSinDescuento and the two client/treatment fields are read here but never assigned, so
' they must hold their values before the form loads.
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class frmVenta
    Public Imprimir As Boolean = True 'Indica si se debe de IMPRIMIR EL TICKET
    ''' <summary>
    ''' When False, the discount and total handlers return at once. It is False during load and
    ''' while either of those two handlers writes into the other's text box, so they cannot keep
    ''' triggering each other.
    ''' </summary>
    Private Bloq As Boolean 'Variable para bloquear los formularios y que no se produzcan eventos
    Public Ok As Boolean 'Indica si se ha pulsado aceptar (TRUE) o cancelar (FALSE)
    ''' <summary>
    ''' Rebuilt on accept only when chCancelar is checked, with one row per ticket listed in
    ''' lstPendientes.
    ''' </summary>
    Public dtTicketsPendientes As New Dataset1.TicketsPendientesDataTable
    Public CantidadCancelar As Double  'Indica la cantidad a cancelar a los tickets pendientes seleccionados
    ''' <summary>
    ''' The discount percentage reduces only this amount. CantidadSinDescuento is always added at
    ''' full value, so with 100 and 20 a 10% discount gives 90 + 20 = 110.
    ''' </summary>
    Public CantidadAplicarDescuento As Double 'Aplica descuento
    Public CantidadSinDescuento As Double 'No aplica descuento
    Private ConexionTerm As SqlConnection

    Dim Codigo As String
    ''' <summary>
    ''' If this is non-empty when a version 5 terminal loads the form, it becomes the client number,
    ''' and NTratamientoTicket is looked up as the treatment.
    ''' </summary>
    Public NClienteTratamientoTicket As String
    Public NTratamientoTicket As String

    Private Sub frmVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Bloq = False 'Bloqueamos los eventos

        ' TotalVenta fills three controls. lbTotal is the amount actually due, and later handlers
        ' may raise it by the client's pending balance; txtTotalVenta holds the sale alone.
        lbTotalVenta.Text = "TOTAL VENTA: " + TotalVenta  'Total venta
        txtTotalVenta.Text = TotalVenta 'Total venta editable
        lbTotal.Text = TotalVenta 'Total del ticket

        ckImprimir.Checked = Ticket.Ticket 'Inicializamos el check con el valor al cual está configurado por defecto
        ckDetallado.Checked = Ticket.Detallado 'Inicializamos el check con el valor al cual está configurado por defecto

        If Ticket.Ticket = False Then
            Imprimir = False
        End If

        ' Setting txtNCliente.Text fires txtNCliente_TextChanged, which loads the name, pending
        ' tickets and points. With no preset client, the search dialog opens straight away.
        If VersionTPV = 5 Then
            If NClienteTratamientoTicket <> "" Then
                txtNCliente.Text = NClienteTratamientoTicket
                buscarTratamiento(NTratamientoTicket)
            ElseIf txtNCliente.Text = "" Then
                BuscarCliente()
            End If
        End If

        ' Pre-filling the cash with the exact total means accepting straight away records an exact
        ' cash payment; the cash TextChanged handler then computes zero change.
        If rellenarAutoPrecioVenta Then
            txtEfectivo.Text = TotalVenta
            txtEfectivo.SelectAll()
        End If

        If Ticket.Visor = True Then
            ' Only the fourth character of the configured port text is used as the port number, so
            ' a value such as COM3 yields 3. The configured clear sequence is then sent before the
            ' first total.
            ComVisor.CommPort = CInt(TextoNumerico(Mid(Ticket.PuertoVisor, 4, 1), "1", -1))
            ComVisor.PortOpen = True
            ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)
            TotalVisor()
        End If

        'Si hay un cliente seleccionado calculamos los puntos a sumar
        If txtNCliente.Text <> "" Then
            calcularPuntosASumar()
        End If


        ' From here on, edits to the discount or the discounted total recompute each other.
        Bloq = True 'Desbloqueamos los eventos

        AplicarCambiosVersion()

        ' The timer's only job is to focus and select the cash box once the form is showing. Its
        ' Tick handler stops and disables it, so it fires once.
        ActCambios.Enabled = True
        ActCambios.Start()

    End Sub

    Private Sub AplicarCambiosVersion()
        ' This tests TipoVersionTPV, while the client-related code elsewhere tests VersionTPV.
        If TipoVersionTPV = 5 Then
            pCliente.Visible = False
            Label18.Visible = False
            btnAgenda.Visible = False
            btnHistorial.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This handler is bound to txtEfectivo. Change is cash minus the amount due, rounded to two
    ''' decimals, and the card amount is left out: with a total of 23.40 and 50 in cash, the change
    ''' is 26.60.
    ''' </summary>
    Private Sub txtEntrega_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEfectivo.TextChanged

        FormatoTextBox(sender, 6)

        Dim Efectivo As Double = TextoNumerico(txtEfectivo.Text, "0", -1)
        Dim Tarjeta As Double = TextoNumerico(txtTarjeta.Text, "0", -1)
        Dim Total As Double = IIf(lbTotal.Text = "", 0, lbTotal.Text)

        If Efectivo = 0 Then
            lbCambio.Text = "0.00"
        Else
            lbCambio.Text = Format(Math.Round(Efectivo - Total, 2), "0.00")
        End If

        ' Change is shown only for a positive total that the cash covers. For refunds (negative
        ' totals) it stays hidden, and on accept a hidden change label makes ResulVenta.Cambio 0.
        If Efectivo >= Total And Total > 0 Then
            lbCambio.Visible = True
            Label2.Visible = True
            Label10.Visible = True
        Else
            lbCambio.Visible = False
            Label2.Visible = False
            Label10.Visible = False
        End If

        ' lbTotalEntregas is cash plus card. btnAceptar_Click reads this label rather than the two
        ' text boxes.
        lbTotalEntregas.Text = Format(Math.Round(Efectivo + Tarjeta, 2), "0.00")

        'Si usa visor de cliente
        If Ticket.Visor = True Then
            TotalVisor()
        End If

    End Sub

    ''' <summary>
    ''' Accept checks the amounts against lbTotal, which may include the pending balance. It then
    ''' copies the results into ResulVenta and closes with Ok set.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim Descuento As Double = IIf(txtDescuento.Text = "", 0, txtDescuento.Text)
        Dim i As Integer
        Dim TotalEntregas As Double = IIf(lbTotalEntregas.Text = "", 0, lbTotalEntregas.Text)
        Dim Total As Double = IIf(lbTotal.Text = "", 0, lbTotal.Text)

        If Descuento >= 0 Then
            ' Cash may exceed the total because the excess becomes change, but not once a card
            ' amount is entered. With a total of 30, 20 in cash and 15 by card, the 35 handed over
            ' is rejected; 40 in cash alone is accepted with 10 change.
            If TotalEntregas > Total And txtTarjeta.Text <> "" And txtTarjeta.Text <> "0" And Total >= 0 Then
                MsgBox("La cantidad entregada es superior al total del ticket", MsgBoxStyle.Exclamation)
                txtEfectivo.Focus()
                Exit Sub
            ElseIf TotalEntregas > -Total And Total < 0 Then
                MsgBox("La cantidad devuelta es superior al total del ticket", MsgBoxStyle.Exclamation)
                txtEfectivo.Focus()
                Exit Sub
            ElseIf TotalEntregas < Total And Total >= 0 Then
                If lblNombre.Text = "" Then
                    MsgBox("La cantidad entregada es inferior al total del ticket", MsgBoxStyle.Exclamation)
                    txtEfectivo.Focus()
                    Exit Sub
                Else
                    If MsgBox("La cantidad entregada es inferior al total del ticket ¿Desea dejar el ticket como pendiente de pago?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                        txtEfectivo.Focus()
                        Exit Sub
                    End If
                End If

            ElseIf TotalEntregas < -Total And Total < 0 Then
                If lblNombre.Text = "" Then
                    MsgBox("La cantidad devuelta es inferior al total del ticket", MsgBoxStyle.Exclamation)
                    txtEfectivo.Focus()
                    Exit Sub
                Else
                    If MsgBox("La cantidad devuelta es inferior al total del ticket ¿Desea dejar el ticket como pendiente de devolución?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                        txtEfectivo.Focus()
                        Exit Sub
                    End If
                End If
            End If

        Else
            MsgBox("El descuento no puede ser negativo", MsgBoxStyle.Exclamation)
            txtDescuento.Focus()
            Exit Sub
        End If

        'Cancelar tickets pendientes
        Ok = True
        ' Each list row is read back into typed columns through the column indexes of cFecha,
        ' cTotal, cEntregado and cPendiente. The amount to settle is the summed pending label.
        If chCancelar.Checked Then
            dtTicketsPendientes = New Dataset1.TicketsPendientesDataTable
            For i = 0 To lstPendientes.Items.Count - 1
                dtTicketsPendientes.AddTicketsPendientesRow(lstPendientes.Items.Item(i).Text, CDate(lstPendientes.Items.Item(i).SubItems.Item(cFecha.Index).Text), CDbl(TextoNumerico(lstPendientes.Items.Item(i).SubItems.Item(cTotal.Index).Text, "0", -1)), CDbl(TextoNumerico(lstPendientes.Items.Item(i).SubItems.Item(cEntregado.Index).Text, "0", -1)), CDbl(TextoNumerico(lstPendientes.Items.Item(i).SubItems.Item(cPendiente.Index).Text, "0", -1)))
            Next
            CantidadCancelar = CDbl(lblPendiente.Text)
        End If


        'Datos de resultado de la venta
        ResulVenta.Cambio = IIf(lbCambio.Visible = True, lbCambio.Text, 0)
        'LA ENTREGA HAY QUE PONERLE EL SIGNO NEGATIVO SI SE TRATA DE UNA DEVOLUCIÓN
        ResulVenta.EntregaEfectivo = IIf(Total < 0, -IIf(txtEfectivo.Text = "", 0, txtEfectivo.Text), IIf(txtEfectivo.Text = "", 0, txtEfectivo.Text))
        ' Both entries are negated for a refund, so a return of 20 in cash is stored as -20.
        ResulVenta.EntregaTarjeta = IIf(Total < 0, -IIf(txtTarjeta.Text = "", 0, txtTarjeta.Text), IIf(txtTarjeta.Text = "", 0, txtTarjeta.Text))
        ' TotalDescuento is the discounted sale without any pending balance, while TotalPagar
        ' below is the full amount due, including it.
        ResulVenta.TotalDescuento = CDbl(IIf(txtTotalVenta.Text = "", 0, txtTotalVenta.Text))
        ResulVenta.Total = TotalVenta
        ResulVenta.TotalPagar = IIf(lbTotal.Text = "", 0, lbTotal.Text)
        ' The amount actually kept is what was handed over minus the change. With 50 in cash
        ' against 23.40, Cobrado is 23.40.
        ResulVenta.Cobrado = IIf(Total < 0, -(TotalEntregas - ResulVenta.Cambio), TotalEntregas - ResulVenta.Cambio)
        ResulVenta.Descuento = Descuento
        ' For a sale, Pendiente is the unpaid part and never goes below zero. For a refund it is
        ' Total + TotalEntregas, so -20 with 15 returned leaves -5. Estado becomes C only when
        ' this is exactly 0.
        ResulVenta.Pendiente = IIf(Total < 0, Total + TotalEntregas, IIf(Total - TotalEntregas <= 0, 0, Total - TotalEntregas))
        ResulVenta.Estado = IIf(ResulVenta.Pendiente = 0, "C", "P")

        ' A client is stored only if a name was found, so a typed number with no match records no
        ' client. The treatment is taken from the label's Tag only while the treatment panel is
        ' visible.
        If RTrim(lblNombre.Text) <> "" Then
            ResulVenta.Cliente = txtNCliente.Text
            ResulVenta.NomCliente = lblNombre.Text
            If PanelTratamiento.Visible Then
                ResulVenta.NTratamiento = TextoNumerico(lblTratamiento.Tag, "0", -1)
            Else
                ResulVenta.NTratamiento = ""
            End If
        Else
            ResulVenta.Cliente = ""
            ResulVenta.NomCliente = ""
            ResulVenta.NTratamiento = ""
        End If
        ' The card type is set by whichever option is checked, with later checks overriding
        ' earlier ones. If none is checked, ResulVenta.Tarjeta is not assigned here.
        If opVisa.Checked Then ResulVenta.Tarjeta = "VISA"
        If opMaster.Checked Then ResulVenta.Tarjeta = "MASTCARD"
        If op6000.Checked Then ResulVenta.Tarjeta = "6000"
        If op4B.Checked Then ResulVenta.Tarjeta = "4B"
        If opServRed.Checked Then ResulVenta.Tarjeta = "SERVRED"
        If opAmex.Checked Then ResulVenta.Tarjeta = "AMEX"
        If opOtras.Checked Then ResulVenta.Tarjeta = "OTRAS"

        Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Ok = False
        Close()

    End Sub

    Private Sub ActCambios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActCambios.Tick

        txtEfectivo.Focus()
        txtEfectivo.SelectAll()

        ActCambios.Stop()
        ActCambios.Enabled = False
    End Sub

    Private Sub frmVenta_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' F2 accepts from anywhere on the form, the same as clicking Accept.
        If e.KeyCode = Keys.F2 Then
            btnAceptar.PerformClick()
        End If

    End Sub

    Private Sub ckImprimir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckImprimir.CheckedChanged
        ' Keeps Imprimir in step with the check box, and hides the detailed-ticket option when
        ' nothing will be printed.
        If ckImprimir.Checked Then
            Imprimir = True
            PDetallado.Visible = True
        Else
            Imprimir = False
            PDetallado.Visible = False
        End If
    End Sub

    Private Sub txtNCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged

        Dim Dset As New DataSet

        FormatoTextBox(sender, 1)

        ' The client table is queried only when the number has exactly five characters. Any other
        ' length clears the client panels, as in the final Else.
        If Len(txtNCliente.Text) = 5 Then

            ConsultaSQL("Select Nombre FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", Dset)

            If Dset.Tables(0).Rows.Count > 0 Then

                ' The loop runs once per matching row, so a duplicated client number leaves the
                ' last name shown and rebuilds the pending list each time.
                For Each Fila As DataRow In Dset.Tables(0).Rows
                    lblNombre.Text = ExtraeCampo(Fila.Item(0), "")

                    GeneraTablaPendientes()

                    gbPendientes.Visible = True

                    If VersionTPV = 5 Then
                        btnAgenda.Visible = True
                        btnHistorial.Visible = True
                        PanelTratamiento.Visible = True
                    End If

                    ' The option to settle pending tickets appears only if the client has at least
                    ' one.
                    If lstPendientes.Items.Count > 0 Then
                        chCancelar.Visible = True
                    End If
                    ' lbTotal and the pending-discount button are shown only while a client is
                    ' identified.
                    Label15.Visible = True
                    Label17.Visible = True
                    lbTotal.Visible = True
                    btnDto.Visible = True

                Next

            Else
                gbPendientes.Visible = False
                If VersionTPV = 5 Then
                    btnAgenda.Visible = False
                    btnHistorial.Visible = False
                    PanelTratamiento.Visible = False
                End If

                chCancelar.Visible = False
                lblNombre.Text = ""
                Label15.Visible = False
                Label17.Visible = False
                lbTotal.Visible = False
                btnDto.Visible = False

            End If

        Else
            gbPendientes.Visible = False
            If VersionTPV = 5 Then
                btnAgenda.Visible = False
                btnHistorial.Visible = False
                PanelTratamiento.Visible = False
            End If
            chCancelar.Visible = False
            lblNombre.Text = ""
            Label15.Visible = False
            Label17.Visible = False
            lbTotal.Visible = False
            btnDto.Visible = False
        End If

        'Cargamos los puntos del cliente
        Dim dsDatos As New DataSet
        Dim dsDatos2 As New DataSet
        Dim fechaultimospuntos As Date
        Dim caducidad As Date
        Dim mesescaducidad As Double
        Dim validarcaducidad As Boolean

        ' The expiry rules come from the first configuration row. With no row, expiry stays off
        ' and zero months is used.
        ConsultaSQL("Select mesesCaducidad,caducidad from confpuntosporcantidad", dsDatos2)
        If dsDatos2.Tables(0).Rows.Count > 0 Then
            mesescaducidad = ExtraeCampo(dsDatos2.Tables(0).Rows(0).Item("mesesCaducidad"), 0)
            validarcaducidad = ExtraeCampo(dsDatos2.Tables(0).Rows(0).Item("caducidad"), False)
        End If

        ConsultaSQL("Select puntos,fechaultimospuntos from clientes where ncliente='" & Replace(txtNCliente.Text, "'", "''") & "'", dsDatos)

        If dsDatos.Tables(0).Rows.Count > 0 Then

            ' If expiry checking is on and the date of the last points plus the configured months
            ' falls before today, the points are reset to 0 and the date is set to today. A
            ' missing date counts as today, so such a client never expires here.
            If validarcaducidad And CDate(ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("fechaultimospuntos"), Date.Today)).AddMonths(mesescaducidad) < Date.Today Then

                EjecutaSQL("Update clientes set puntos=0, FechaUltimosPuntos='" & Date.Now.ToShortDateString & "' where ncliente='" & Replace(txtNCliente.Text, "'", "''") & "'", True)
                MsgBox("Sus puntos han caducado.", MsgBoxStyle.Information)
            End If

            ' The client row is read again so the labels show the values after any reset. The
            ' expiry label is that date plus the configured months.
            ConsultaSQL("Select puntos,fechaultimospuntos from clientes where ncliente='" & Replace(txtNCliente.Text, "'", "''") & "'", dsDatos)
            fechaultimospuntos = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("fechaultimospuntos"), Date.Today)
            lbPuntos.Text = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("puntos"), 0)
            lbCaducidad.Text = Format(fechaultimospuntos.AddMonths(mesescaducidad), "dd/MM/yyyy")
        End If

        ' This runs on every keystroke in the number box, so the points estimate follows the
        ' current lbTotal.
        calcularPuntosASumar()

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        BuscarCliente()

    End Sub

    ''' <summary>
    ''' Setting the returned number fires the TextChanged lookup, and the treatment search dialog
    ''' then opens automatically for that client.
    ''' </summary>
    Private Sub BuscarCliente()
        Dim dlg As New dlgBuscarCliente

        dlg.Owner = Me
        dlg.ShowDialog()

        If dlg.NCliente <> "" Then
            txtNCliente.Text = dlg.NCliente
            SetFocus2(txtNCliente)

            'Intentamos buscar tratamiento

            btnBuscarTratamiento.PerformClick()

        End If
    End Sub

    Private Sub txtNCliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyUp

        If e.KeyCode = Keys.Right Then
            SetFocus2(btnBuscar)
        End If

    End Sub

    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        ' Numeric input is zero-padded to five digits (42 becomes 00042), which reaches the exact
        ' length the lookup requires.
        If IsNumeric(txtNCliente.Text) Then
            txtNCliente.Text = Format(CInt(txtNCliente.Text), "00000")
        End If
    End Sub

    ''' <summary>
    ''' Lists the client's tickets with state P in ticket order and sums their pending column into
    ''' lblPendiente. Subitems 2 to 4 follow the select order: Total, Cobrado and Pendiente.
    ''' </summary>
    Private Sub GeneraTablaPendientes()
        Dim dtsTicketsPendientes As New DataSet
        Dim Item As ListViewItem
        Dim TotalPendiente As Double = 0

        ConsultaSQL("SELECT NTicket,Fecha_Hora,Total,Cobrado,Pendiente FROM CabTicket WHERE Cliente='" & Replace(txtNCliente.Text, "'", "''") & "' AND Estado='P' ORDER BY NTicket", dtsTicketsPendientes)
        ListaDataSinNum2(dtsTicketsPendientes, lstPendientes, 0, False)

        For Each Item In lstPendientes.Items
            Item.SubItems.Item(2).Text = Format(CDbl(TextoNumerico(Item.SubItems.Item(2).Text, "0", -1)), "##,###,##0.00")
            Item.SubItems.Item(3).Text = Format(CDbl(TextoNumerico(Item.SubItems.Item(3).Text, "0", -1)), "##,###,##0.00")
            Item.SubItems.Item(4).Text = Format(CDbl(TextoNumerico(Item.SubItems.Item(4).Text, "0", -1)), "##,###,##0.00")
            ' The sum reads the pending text after it has been formatted on the line above.
            TotalPendiente = TotalPendiente + CDbl(TextoNumerico(Item.SubItems.Item(4).Text, "0", -1))
        Next

        lblPendiente.Text = Format(TotalPendiente, "##,###,##0.00")

    End Sub

    Private Sub txtDescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged

        ' Returns while Bloq is False, which also happens when txtTotal_TextChanged writes the
        ' computed percentage into this box.
        If Not Bloq Then Exit Sub 'Si no lo hemos desbloqueado no hace nada

        Bloq = False 'Bloqueamos los controles

        FormatoTextBox(sender, 5)

        Dim Descuento As Double = TextoNumerico(txtDescuento.Text, "0", -1)
        Dim Pendiente As Double
        ' The percentage comes off only the discountable part. With 100 discountable, 20 not and
        ' 10%, the new total is 90 + 20 = 110.
        Dim NewT As Double = (CantidadAplicarDescuento - (CantidadAplicarDescuento * Descuento / 100)) + CantidadSinDescuento

        ' Bloq is False here, so writing the total does not run txtTotal_TextChanged back into
        ' this box.
        txtTotalVenta.Text = Format(NewT, "0.00")

        Pendiente = TextoNumerico(lblPendiente.Text, "0", -1)

        ' The amount due is the new total plus the pending balance when settling pending tickets
        ' is checked.
        lbTotal.Text = Format(IIf(chCancelar.Checked, Pendiente, 0) + NewT, "0.00")


        'Si usa visor de cliente
        If Ticket.Visor = True Then
            TotalVisor()
        End If

        calcularPuntosASumar()

        Bloq = True

        ' If auto-fill is on, the cash box follows the new amount due, which also refreshes the
        ' change.
        If rellenarAutoPrecioVenta Then
            txtEfectivo.Text = lbTotal.Text
        End If

    End Sub

    ''' <summary>
    ''' Works the reverse way: from a typed discounted total it derives the percentage. With 100
    ''' discountable, 20 not and a typed 110, the discount is (120 - 110) * 100 / 100 = 10%.
    ''' </summary>
    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalVenta.TextChanged

        If Not Bloq Then Exit Sub 'Si no lo hemos desbloqueado no hace nada

        Bloq = False 'Bloqueamos

        FormatoTextBox(sender, 6)
        Dim Descuento As Double
        Dim Pendiente As Double
        Dim NewV As Double = TextoNumerico(txtTotalVenta.Text, "0", -1)

        ' With nothing discountable, the discount is shown as 0 instead of dividing by zero.
        If CantidadAplicarDescuento = 0 Then
            Descuento = 0
        Else
            Descuento = ((CantidadAplicarDescuento + CantidadSinDescuento - NewV) * 100) / CantidadAplicarDescuento
        End If
        txtDescuento.Text = Format(Descuento, "0.00")

        Pendiente = TextoNumerico(lblPendiente.Text, "0", -1)

        lbTotal.Text = Format(IIf(chCancelar.Checked, Pendiente, 0) + NewV, "0.00")


        'Si usa visor de cliente
        If Ticket.Visor = True Then
            TotalVisor()
        End If

        calcularPuntosASumar()

        Bloq = True 'Desbloqueamos
        If rellenarAutoPrecioVenta Then
            txtEfectivo.Text = lbTotal.Text
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the cash handler for the change and entry totals, but leaves the visibility of the
    ''' change labels as it is.
    ''' </summary>
    Private Sub txtTarjeta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTarjeta.TextChanged
        FormatoTextBox(sender, 6)
        Dim Efectivo As Double = TextoNumerico(txtEfectivo.Text, "0", -1)
        Dim Tarjeta As Double = IIf(txtTarjeta.Text = "", 0, txtTarjeta.Text)
        Dim Total As Double = IIf(lbTotal.Text = "", 0, lbTotal.Text)

        If Efectivo = 0 Then
            lbCambio.Text = "0.00"
        Else
            lbCambio.Text = Format(Math.Round(Efectivo - Total, 2), "0.00")
        End If

        lbTotalEntregas.Text = Format(Math.Round(Efectivo + Tarjeta, 2), "0.00")

        'Si usa visor de cliente
        If Ticket.Visor = True Then
            TotalVisor()
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes the pending balance from the amount due. Unlike the discount handlers, it
    ''' does not refresh the display or the points estimate.
    ''' </summary>
    Private Sub chCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chCancelar.Click
        If chCancelar.Checked = False Then
            lbTotal.Text = Format(CDbl(TextoNumerico(txtTotalVenta.Text, "0", -1)), "0.00")
        Else
            lbTotal.Text = Format(CDbl(lblPendiente.Text) + CDbl(TextoNumerico(txtTotalVenta.Text, "0", -1)), "0.00")
        End If
    End Sub

    Private Sub txtTotalVenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalVenta.Click
        SetFocus2(sender)
    End Sub

    Private Sub txtDescuento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.Click
        SetFocus2(sender)
    End Sub

    Private Sub txtEfectivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEfectivo.Click
        SetFocus2(sender)
    End Sub

    Private Sub txtTarjeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTarjeta.Click
        SetFocus2(sender)
    End Sub


    ''' <summary>
    ''' Applies a new discount percentage to every pending ticket of the client, rewriting each
    ''' header's discount, total and pending amount and each line's discounted price. The list and
    ''' its sum are then reloaded.
    ''' </summary>
    Private Sub btnDto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDto.Click

        Dim Dialg As New dlgModificarDto

        ' With no pending tickets there is nothing to rewrite, so the dialog is not even shown.
        If lstPendientes.Items.Count = 0 Then
            Exit Sub
        End If

        Dialg.Owner = Me
        ' Only the percentage field of the dialog is used, so its total field is hidden.
        Dialg.Label2.Visible = False
        Dialg.txtTotal.Visible = False
        Dialg.Descuento = 0
        Dialg.ShowDialog()

        If Dialg.DialogResult = Windows.Forms.DialogResult.OK Then

            Dim i As Integer
            Dim DsTickets As DataSet
            Dim Entregado As Double
            Dim Estado As String
            Dim Total As Double
            Dim DescuentoTotal As Double

            For i = 0 To lstPendientes.Items.Count - 1

                ConsultaSQL("SELECT * FROM CabTicket WHERE NTicket='" & Replace(lstPendientes.Items.Item(i).Text, "'", "''") & "'", DsTickets)

                Entregado = ExtraeCampo(DsTickets.Tables(0).Rows(0).Item("Cobrado"), 0)
                Estado = ExtraeCampo(DsTickets.Tables(0).Rows(0).Item("Estado"), "")
                ' The discount is always worked out from TotalSinDescuento, not from the current
                ' total.
                Total = ExtraeCampo(DsTickets.Tables(0).Rows(0).Item("TotalSinDescuento"), "")
                ' Formatting to two decimals rounds the percentage that is stored and used for the
                ' line prices.
                DescuentoTotal = Format(Dialg.Descuento, "0.00")

                ' The percentage replaces the ticket's discount: it is applied to the total
                ' without discount, as the lines' PVP below. For example, 10% on 100 gives 90,
                ' and 20% afterwards gives 80.
                Total = Total - (Total * Dialg.Descuento / 100)

                ' For a closed ticket the paid amount is raised or lowered to the new total, so
                ' its pending stays 0. An open ticket keeps its Cobrado: 100 without discount, 50
                ' paid and 10% give a total of 90 and 40 pending.
                If Estado = "C" Then Entregado = Total

                ' Decimal commas are replaced with dots so the amounts are written with a dot
                ' whatever the machine's number format.
                EjecutaSQL("UPDATE Cabticket SET Descuento='" & Replace(DescuentoTotal, ",", ".") & "', Total='" & Replace(Total, ",", ".") & "', Pendiente='" & Replace(Math.Round(Total - Entregado, 2), ",", ".") & "' WHERE NTicket='" & Replace(lstPendientes.Items.Item(i).Text, "'", "''") & "'", True)

                ConsultaSQL("SELECT * FROM Tickets WHERE NTicket='" & Replace(lstPendientes.Items.Item(i).Text, "'", "''") & "'", DsTickets)
                Dim Indice As String
                Dim PVP As Double
                For Each Fila As DataRow In DsTickets.Tables(0).Rows

                    Indice = ExtraeCampo(Fila.Item("Indice"), "")
                    PVP = ExtraeCampo(Fila.Item("PVP"), 0)

                    ' Each line's discounted price is its PVP reduced by the same rounded
                    ' percentage, then rounded to two decimals.
                    EjecutaSQL("UPDATE Tickets SET PVPDescuento='" & Replace(Math.Round((PVP - (PVP * DescuentoTotal / 100)), 2), ",", ".") & "' WHERE NTicket='" & Replace(lstPendientes.Items.Item(i).Text, "'", "''") & "' AND Indice='" & Replace(Indice, "'", "''") & "'", True)

                Next

            Next

            ' Only the list and lblPendiente are refreshed; lbTotal keeps its earlier value until
            ' another edit recalculates it.
            GeneraTablaPendientes()

        End If

    End Sub

    Private Sub frmVenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F4 to F10 select a card type only when that option is visible. F11 toggles printing, F12
        ' jumps to the client number, and Escape cancels.
        Select Case e.KeyCode

            Case Keys.F3
                txtEfectivo.Focus()
            Case Keys.F4
                If opVisa.Visible Then opVisa.PerformClick()
            Case Keys.F5
                If opMaster.Visible Then opMaster.PerformClick()
            Case Keys.F6
                If op6000.Visible Then op6000.PerformClick()
            Case Keys.F7
                If op4B.Visible Then op4B.PerformClick()
            Case Keys.F8
                If opServRed.Visible Then opServRed.PerformClick()
            Case Keys.F9
                If opAmex.Visible Then opAmex.PerformClick()
            Case Keys.F10
                If opOtras.Visible Then opOtras.PerformClick()
            Case Keys.F11
                If ckImprimir.Checked Then
                    Imprimir = False
                    ckImprimir.Checked = False
                Else
                    Imprimir = True
                    ckImprimir.Checked = True
                End If
            Case Keys.F12
                SetFocus2(txtNCliente)
            Case Keys.Escape
                If btnCancelar.Enabled Then btnCancelar.PerformClick()
            Case Keys.Return
                ' In the five entry boxes, Return is passed on through SendEnter; anywhere else it
                ' accepts the sale.
                If Me.ActiveControl.Name = "txtTotalVenta" Or Me.ActiveControl.Name = "txtDescuento" Or Me.ActiveControl.Name = "txtTarjeta" Or Me.ActiveControl.Name = "txtEfectivo" Or Me.ActiveControl.Name = "txtNCliente" Then
                    SendEnter(Me)
                Else
                    btnAceptar.PerformClick()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Sends the configured clear sequence and then the two texts. After each write it loops until
    ''' the output buffer is empty, calling DoEvents so the form keeps responding.
    ''' </summary>
    Private Sub MensajeVisor(ByVal Texto1 As String, ByVal Texto2 As String)

        If Ticket.Visor = True Then
            Try
                ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)

                While ComVisor.OutBufferCount > 0
                    Application.DoEvents()
                End While

                If Ticket.Lin1Visor = True Then

                    ComVisor.Output = Encoding.ASCII.GetBytes(Chr(TextoNumerico(Ticket.Lin1VisorA, "0", -1)) & Chr(TextoNumerico(Ticket.Lin1VisorB, "0", -1)))

                    While ComVisor.OutBufferCount > 0
                        Application.DoEvents()
                    End While

                    ComVisor.Output = Encoding.ASCII.GetBytes(Texto1)

                    While ComVisor.OutBufferCount > 0
                        Application.DoEvents()
                    End While

                    ComVisor.Output = Encoding.ASCII.GetBytes(Chr(TextoNumerico(Ticket.Lin2VisorA, "0", -1)) & Chr(TextoNumerico(Ticket.Lin2VisorB, "0", -1)))

                    While ComVisor.OutBufferCount > 0
                        Application.DoEvents()
                    End While

                    ComVisor.Output = Encoding.ASCII.GetBytes(Texto2)
                Else
                    ComVisor.Output = Encoding.ASCII.GetBytes(Texto1 & Texto2)
                End If

                While ComVisor.OutBufferCount > 0
                    Application.DoEvents()
                End While
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub TotalVisor()
        ' Builds two 20-character lines from four fields, each padded and then cut to 10
        ' characters by Mid: total and change on top, cash and card below.
        MensajeVisor(Mid(RellenaCar2("T:" + txtTotalVenta.Text, 10, " "), 1, 10) + Mid(RellenaCar2(" C:" + lbCambio.Text, 10, " "), 1, 10), Mid(RellenaCar2("E:" + txtEfectivo.Text, 10, " "), 1, 10) + Mid(RellenaCar2(" T:" + txtTarjeta.Text, 10, " "), 1, 10))
    End Sub

    Private Sub frmVenta_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The port is closed only if the display is in use and the port is still open, because it
        ' is opened only in load when the display is configured.
        If Ticket.Visor = True AndAlso ComVisor.PortOpen = True Then
            ComVisor.PortOpen = False
        End If

    End Sub

    Private Sub Label5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.Enter
        SetFocus2(txtTotalVenta)
    End Sub

    ''' <summary>
    ''' On entering the card box, it is pre-filled with whatever the cash does not cover. With a
    ''' total of 30 and 20 in cash it shows 10; with a refund of -20 and 5 returned in cash it shows
    ''' 15. It reads txtTotalVenta, so a pending balance added to lbTotal is not counted.
    ''' </summary>
    Private Sub txtTarjeta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTarjeta.GotFocus
        Dim Efectivo As Double
        Dim Total As Double = TextoNumerico(txtTotalVenta.Text, "0", -1)
        Efectivo = TextoNumerico(txtEfectivo.Text, "0", -1)

        If Efectivo < Total Then
            txtTarjeta.Text = Format(Total - Efectivo, "0.00")
            txtTarjeta.SelectAll()
        ElseIf Total < 0 And Efectivo < -Total Then
            txtTarjeta.Text = Format(-Total - Efectivo, "0.00")
        End If
    End Sub

    Private Sub btnHistorial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistorial.Click
        ' The history opens only for a five-character number that matched a client name.
        If Len(txtNCliente.Text) = 5 And lblNombre.Text <> "" Then
            Dim Dlg As New dlgHistorialCliente
            Dlg.Owner = Me
            Dlg.NCliente = txtNCliente.Text
            Dlg.ShowDialog()
        End If
    End Sub

    Private Sub btnAgenda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgenda.Click
        Dim Dialg As New dlgAgenda
        Dialg.Owner = Me
        ' The agenda opens in every case; it receives the client only when one was found.
        If Len(txtNCliente.Text) = 5 And lblNombre.Text <> "" Then
            Dialg.NCliente = txtNCliente.Text
        End If
        Dialg.ShowDialog()
    End Sub

    ''' <summary>
    ''' The search is filtered by the current client number. The chosen code goes into
    ''' lblTratamiento.Tag, which accept reads as the treatment number.
    ''' </summary>
    Private Sub btnTratamiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarTratamiento.Click

        Dim form As New dlgBuscador
        form.TipoBuscador = "TRATAMIENTOS"
        form.NClienteTratamiento = txtNCliente.Text
        form.Owner = Me
        form.ShowDialog()

        If form.Codigo <> "" Then
            lblTratamiento.Tag = form.Codigo
            lblTratamiento.Text = form.Nombre
        End If

    End Sub

    Private Sub buscarTratamiento(ByVal nTrat As String)
        Dim dtsDatos As New DataSet
        ConsultaSQL("Select * from Tratamientos where cdtratamiento='" & Replace(nTrat, "'", "''") & "'", dtsDatos)
        ' With no matching treatment, the label keeps its earlier text and Tag.
        If dtsDatos.Tables(0).Rows.Count > 0 Then
            lblTratamiento.Tag = dtsDatos.Tables(0).Rows(0).Item("cdtratamiento")
            lblTratamiento.Text = dtsDatos.Tables(0).Rows(0).Item("Descripcion")
        End If

    End Sub

    Private Sub chCancelar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chCancelar.CheckedChanged

    End Sub

    ''' <summary>
    ''' The number of points to spend, set by calcularGasto and reset to 0 when spending is
    ''' unchecked.
    ''' </summary>
    Public puntosDescontados As Double

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtNCliente.Text <> "" Then

            Dim dlg As New dlgHistorialPuntos
            dlg.Owner = Me
            dlg.nCliente = txtNCliente.Text
            dlg.ShowDialog()

        End If
    End Sub

    Private Sub ckGastar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGastar.CheckedChanged
        ' Unchecking writes 0 to the discount box, which restores the undiscounted total through
        ' its handler, then recomputes the points to earn.
        If ckGastar.Checked Then
            'Calcular puntos que puede gastar

            calcularGasto()


        Else
            txtDescuento.Text = "0"
            puntosDescontados = 0
            calcularPuntosASumar()
        End If
    End Sub

    ''' <summary>
    ''' Turns the client's stored points into a discount. Depending on the configuration, this is
    ''' either a percentage written to txtDescuento or a fixed amount taken off txtTotalVenta,
    ''' capped by the configured maximum.
    ''' </summary>
    Private Sub calcularGasto()
        Dim ds As DataSet
        Dim ptosacumulados As Double

        If txtNCliente.Text <> "" Then
            ds = New DataSet

            ConsultaSQL("Select puntos from clientes where ncliente='" & Replace(txtNCliente.Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ptosacumulados = ExtraeCampo(ds.Tables(0).Rows(0).Item("Puntos"), 0)
            End If


            ConsultaSQL("Select * from ConfPuntosPorCantidad", ds)

            If ds.Tables(0).Rows.Count > 0 Then
                If ExtraeCampo(ds.Tables(0).Rows(0).Item("UsarPorPorcentaje"), True) Then

                    'Consumir puntos por porcentaje

                    Dim maximoPorcentaje As Double = ExtraeCampo(ds.Tables(0).Rows(0).Item("MaximoPorcentaje"), 0)

                    ' Points are rounded down to a whole multiple of the block size: 237 points
                    ' with blocks of 50 become 200.
                    ptosacumulados = ptosacumulados - (ptosacumulados Mod ExtraeCampo(ds.Tables(0).Rows(0).Item("puntosPorcentaje"), ""))

                    If ptosacumulados = 0 Then
                        MsgBox("No tiene sufcientes puntos para gastar", MsgBoxStyle.Information)
                        ckGastar.Checked = False
                        Exit Sub
                    End If

                    ' Each block buys the configured percentage, so 200 points at 5% per 50 give
                    ' 20%.
                    Dim puntosPorcentaje As Double = (ptosacumulados * ExtraeCampo(ds.Tables(0).Rows(0).Item("descontarPorcentaje"), 0)) / ExtraeCampo(ds.Tables(0).Rows(0).Item("puntosPorcentaje"), 0)

                    ' Points are reduced one at a time until the percentage fits the maximum. With
                    ' a 15% cap, 200 points come down to 150, giving exactly 15%.
                    While puntosPorcentaje > maximoPorcentaje
                        ptosacumulados = ptosacumulados - 1
                        puntosPorcentaje = (ptosacumulados * ExtraeCampo(ds.Tables(0).Rows(0).Item("descontarPorcentaje"), 0)) / ExtraeCampo(ds.Tables(0).Rows(0).Item("puntosPorcentaje"), 0)
                    End While


                    puntosDescontados = ptosacumulados
                    ' Writing the percentage runs txtDescuento_TextChanged, which recomputes the
                    ' total and the amount due.
                    txtDescuento.Text = puntosPorcentaje
                    ' While spending is checked, the points label shows the spend as a negative
                    ' number instead of points earned.
                    lbPuntosASumar.Text = -puntosDescontados
                Else

                    'Consumir puntos por cantidad

                    Dim gastarcantidad As Double
                    Dim maximoCantidad As Double = ExtraeCampo(ds.Tables(0).Rows(0).Item("MaximoCantidad"), 0)

                    ' The same round-down to whole blocks, here using the per-amount block size.
                    ptosacumulados = ptosacumulados - (ptosacumulados Mod ExtraeCampo(ds.Tables(0).Rows(0).Item("puntosCantidad"), ""))

                    If ptosacumulados = 0 Then
                        MsgBox("No tiene sufcientes puntos para gastar", MsgBoxStyle.Information)
                        ckGastar.Checked = False
                        Exit Sub
                    End If

                    ' Each block buys the configured amount, so 200 points at 5 per 50 take 20
                    ' off.
                    gastarcantidad = (ptosacumulados * ExtraeCampo(ds.Tables(0).Rows(0).Item("descontarCantidad"), 0)) / ExtraeCampo(ds.Tables(0).Rows(0).Item("puntosCantidad"), 0)

                    While gastarcantidad > maximoCantidad
                        ptosacumulados = ptosacumulados - 1
                        gastarcantidad = (ptosacumulados * ExtraeCampo(ds.Tables(0).Rows(0).Item("descontarCantidad"), 0)) / ExtraeCampo(ds.Tables(0).Rows(0).Item("puntosCantidad"), 0)
                    End While

                    puntosDescontados = ptosacumulados

                    ' Writing 0 to the discount box resets txtTotalVenta to the undiscounted total
                    ' through its handler, before the amount is subtracted below.
                    txtDescuento.Text = 0

                    If gastarcantidad > CDbl(txtTotalVenta.Text) Then
                        ' The amount due, which may include the pending balance, is captured
                        ' before txtTotalVenta is zeroed, because zeroing it runs
                        ' txtTotal_TextChanged and rewrites lbTotal. The saved figure minus the
                        ' spend is then put back. A sale of 15 with no pending balance and a 20
                        ' spend leaves -5.
                        Dim totalPagar As Double = CDbl(lbTotal.Text) - gastarcantidad
                        txtTotalVenta.Text = 0
                        lbTotal.Text = totalPagar
                    Else
                        ' Subtracting from the text runs txtTotal_TextChanged, which shows the
                        ' equivalent percentage in txtDescuento and updates lbTotal.
                        txtTotalVenta.Text -= gastarcantidad
                    End If


                    lbPuntosASumar.Text = -puntosDescontados
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Points are earned only when none are being spent and points by amount are enabled. Each full
    ''' configured amount of the truncated amount due earns the configured points: 57.80 with 2
    ''' points per 10 gives 5 * 2 = 10.
    ''' </summary>
    Private Sub calcularPuntosASumar()
        Dim dtsDatos As New DataSet
        Dim dsDatos As New DataSet

        If ckGastar.Checked = False And Ticket.PuntosPorCantidad = True Then
            ConsultaSQL("Select puntos,cantidad,minticket from confpuntosporcantidad", dsDatos)

            If dsDatos.Tables(0).Rows.Count > 0 Then
                If ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("cantidad"), 0) > 0 Then
                    ' Below the minimum ticket, or at zero or less, nothing is earned. If the
                    ' configured amount is not positive, the label is left unchanged.
                    If TextoNumerico(lbTotal.Text, "0", -1) >= ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("minticket"), 0) And TextoNumerico(lbTotal.Text, "0", -1) > 0 Then
                        lbPuntosASumar.Text = (Math.Truncate(CDbl(TextoNumerico(lbTotal.Text, "0", -1))) \ ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("cantidad"), 0)) * ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("puntos"), 0)
                    Else
                        lbPuntosASumar.Text = 0
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub lblNombre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNombre.Click

    End Sub

    Private Sub lblNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNombre.TextChanged
        ' The points panel appears once a client name is shown and points by amount are enabled.
        If Ticket.PuntosPorCantidad And lblNombre.Text <> "" Then
            pPuntos.Visible = True
        End If
    End Sub

    Private Sub ComVisor_OnComm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComVisor.OnComm

    End Sub
End Class
