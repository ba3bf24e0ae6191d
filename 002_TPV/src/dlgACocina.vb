''' <summary>
''' A dialog with two grid columns for a quantity and a concept, plus buttons to accept, cancel or
''' open the on-screen keyboard. Aceptar becomes True only through btnAceptar, which lets the caller
''' tell acceptance from cancelling.
''' </summary>
Public Class dlgACocina
    Inherits System.Windows.Forms.Form
    Public DatosCocina As New DataSet
    Public Aceptar As Boolean = False

    Private Sub dlgACocina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cCantidad.Formato = 1
        ' Quantity is capped at four characters and right-aligned; concept at 34.
        cCantidad.ColumnTexto.MaxLength = 4
        cCantidad.ColumnTexto.TextAlign = HorizontalAlignment.Right
        cCantidad.ColumnTexto.BorderStyle = 0
        cConcepto.Formato = 55
        cConcepto.ColumnTexto.MaxLength = 34
        cConcepto.ColumnTexto.BorderStyle = 0
        cCantidad.Width = 100
        cConcepto.Width = 500
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        cCantidad.ColumnTexto.Hide()
        cConcepto.ColumnTexto.Hide()
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnTeclado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeclado.Click
        Try
            ' vbNormalNoFocus leaves focus on the dialog, and False returns at once without
            ' waiting.
            Shell("osk.exe", vbNormalNoFocus, False)
        Catch ex As System.Exception
            MsgBox("No se ha podido mostrar el teclado de windows", MsgBoxStyle.Exclamation)
        End Try

    End Sub
End Class
