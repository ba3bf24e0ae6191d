''' <summary>
''' Recoge la descripción de un diseño para dlgDiseños, que lo guarda con el código de lblCodigo.
''' Aceptar queda a True sólo si la descripción no está en blanco ni la usa otro diseño.
''' </summary>
Public Class dlgAñadirDiseño
    Public Aceptar As Boolean = False
    Public Modificar As Boolean

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim rs As New DataSet
        If Trim(txtDiseño.Text) = "" Then
            MsgBox("La descripción de diseño no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtDiseño)
            Exit Sub
        End If

        ' Sin distinguir mayúsculas y sin contar el propio código, para que al modificar no choque
        ' consigo mismo.
        ConsultaSQL("SELECT Diseño FROM Diseños WHERE UPPER(Diseño)=UPPER(@Descripcion) AND Codigo<>@Codigo", rs, _
                    New SqlClient.SqlParameter("@Descripcion", Trim(txtDiseño.Text)), New SqlClient.SqlParameter("@Codigo", lblCodigo.Text))
        If rs.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción de diseño ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtDiseño)
            Exit Sub
        End If

        Me.Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgAñadirDiseño_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then SendEnter(Me)
    End Sub
End Class
