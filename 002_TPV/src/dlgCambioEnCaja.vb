''' <summary>
''' Cambio que queda en la caja al cerrarla a cero (frmCierre lo lee de txtCantidad si el diálogo
''' acaba en OK). Empieza con el cambio configurado, Ticket.CambioCierre.
''' </summary>
Public Class dlgCambioEnCaja

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        ModuloComun.FormatoTextBox(sender, 5)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' frmCierre pasa el texto por CDbl.
        If Not IsNumeric(txtCantidad.Text) Then
            SetFocus2(txtCantidad)
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgCambioEnCaja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCantidad.Text = Format(Ticket.CambioCierre, "0.00")
        txtCantidad.SelectAll()
    End Sub

    Private Sub dlgCambioEnCaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
