''' <summary>
''' Almacén del que sale la línea. El que llama llena Tabla (fila 0 de títulos, código del almacén
''' en la columna 1) y deja marcada la fila propuesta; si Aceptar queda a True, lee la fila
''' elegida, Tabla.Row.
''' </summary>
Public Class dlgModAlmacen
    Public Aceptar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub Tabla_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DblClick
        btnAceptar.PerformClick()
    End Sub

    ''' <summary>
    ''' En KeyDown (con KeyPreview): el KeyUp del Intro que abrió el diálogo en el TPV no lo acepta.
    ''' </summary>
    Private Sub dlgModAlmacen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
