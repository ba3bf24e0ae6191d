''' <summary>
''' Modal dialog that collects a warehouse name. Accept sets the public Aceptar flag to True and
''' Cancel sets it to False before closing, so the caller reads Aceptar and txtTexto after
''' ShowDialog returns. Every text change calls FormatoTextBox with 55.
''' </summary>
Public Class dlgAñadirAlmacen
    Public Aceptar As Boolean

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Aceptar = False
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub dlgAñadirTipoGasto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Sub txtTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTexto.TextChanged
        FormatoTextBox(Me.txtTexto, 55)
    End Sub
End Class
