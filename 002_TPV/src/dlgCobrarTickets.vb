''' <summary>
''' Cobro completo de los tickets pendientes que el que llama pone en lstPendientes, con su
''' pendiente en lblPendiente, el texto de lbTotal y la suma de sus totales en ImpTotal. Con OK deja
''' en ResulVenta la forma de pago (Pago 1 efectivo, 2 tarjeta, y Tarjeta) y lo que imprime el
''' recibo (Total, entrega y cambio); el que llama cierra los tickets e imprime si ckImprimir.
''' </summary>
Public Class dlgCobrarTickets
    Public ImpTotal As Double

    Private Sub Calcular()
        lbCambio.Text = Format(TextoNumerico(txtEntrega.Text, "0", -1) - TextoNumerico(lblPendiente.Text, "0", -1), "0.00")
    End Sub

    Private Sub txtEntrega_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrega.TextChanged
        ModuloComun.FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    Private Sub OpTarjeta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpTarjeta.CheckedChanged
        ' Con tarjeta se cobra justo el pendiente: ni entrega ni cambio.
        cmbTarjeta.Visible = OpTarjeta.Checked
        txtEntrega.Enabled = Not OpTarjeta.Checked
        If OpTarjeta.Checked Then
            If cmbTarjeta.SelectedIndex < 0 Then cmbTarjeta.SelectedIndex = 0
            txtEntrega.Text = Format(TextoNumerico(lblPendiente.Text, "0", -1), "0.00")
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Pendiente, Entrega As Double

        Pendiente = TextoNumerico(lblPendiente.Text, "0", -1)
        Entrega = TextoNumerico(txtEntrega.Text, "0", -1)
        ' Los tickets se cierran enteros: una entrega menor es una entrega a cuenta (Nueva entrega).
        If Entrega < Pendiente Then
            MsgBox("La cantidad entregada no cubre el importe pendiente", MsgBoxStyle.Information)
            SetFocus2(txtEntrega)
            Exit Sub
        End If

        ResulVenta.Total = Format(ImpTotal, "0.00")
        If OpEfectivo.Checked Then
            ResulVenta.Pago = TipoPago.Efectivo
            ResulVenta.Tarjeta = ""
            ResulVenta.EntregaEfectivo = Entrega
            ResulVenta.EntregaTarjeta = 0
        Else
            ResulVenta.Pago = TipoPago.Tarjeta
            ResulVenta.Tarjeta = cmbTarjeta.Text
            ResulVenta.EntregaEfectivo = 0
            ResulVenta.EntregaTarjeta = Pendiente
        End If
        ResulVenta.Cambio = Format(Entrega - Pendiente, "0.00")
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgCobrarTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckImprimir.Checked = Ticket.Ticket
        txtEntrega.Text = Format(TextoNumerico(lblPendiente.Text, "0", -1), "0.00")
        txtEntrega.SelectAll()
    End Sub

    Private Sub dlgCobrarTickets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
