''' <summary>
''' Precio de la línea que se va a añadir: el que llama pone el precio actual en txtPrecio y, si
''' Aceptar queda a True y txtPrecio es un número, toma lblPrecio (el mismo precio con los
''' decimales de venta).
''' </summary>
Public Class dlgModPrecio
    Public Aceptar As Boolean = False

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        ModuloComun.FormatoTextBox(sender, 5)
        lblPrecio.Text = Format(TextoNumerico(txtPrecio.Text, "0", -1), DecimVenta)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgModPrecio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPrecio.SelectAll()
    End Sub

    ''' <summary>
    ''' En KeyDown (con KeyPreview): el KeyUp del Intro que abrió el diálogo en el TPV no lo acepta.
    ''' </summary>
    Private Sub dlgModPrecio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
