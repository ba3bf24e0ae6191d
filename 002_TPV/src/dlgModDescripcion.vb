''' <summary>
''' Descripción de la línea que se va a añadir: el que llama pone la del artículo en txtDescripcion
''' y, si Aceptar queda a True, toma la de txtDescripcion.
''' </summary>
Public Class dlgModDescripcion
    Public Aceptar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgModDescripcion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDescripcion.SelectAll()
    End Sub

    ''' <summary>
    ''' En KeyDown (con KeyPreview): el KeyUp del Intro que abrió el diálogo en el TPV no lo acepta.
    ''' </summary>
    Private Sub dlgModDescripcion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
