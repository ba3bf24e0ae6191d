Imports System.Data.SqlClient
''' <summary>
''' Talla de la línea que se va a añadir. El que llama pone GrupoTallas; Tabla lista las tallas de
''' ese grupo y, al cerrar, el que llama sólo acepta txtTalla si es una de ellas. Cancelar deja
''' txtTalla vacío.
''' </summary>
Public Class dlgIndicarTalla
    Public GrupoTallas As String

    Private Sub dlgIndicarTalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Datos As DataSet
        Dim Fila As DataRow

        ConsultaSQL("SELECT Codigo,Descripcion FROM Tallas WHERE GrupoTallas=@GrupoTallas ORDER BY Codigo", Datos, New SqlParameter("@GrupoTallas", GrupoTallas))
        For Each Fila In Datos.Tables(0).Rows
            Tabla.Items.Add(CStr(ExtraeCampo(Fila("Codigo"), ""))).SubItems.Add(CStr(ExtraeCampo(Fila("Descripcion"), "")))
        Next
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count = 1 Then txtTalla.Text = Tabla.SelectedItems(0).Text
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        btnAceptar.PerformClick()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        txtTalla.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' En KeyDown (con KeyPreview): el KeyUp del Intro que abrió el diálogo en el TPV no lo acepta.
    ''' </summary>
    Private Sub dlgIndicarTalla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
