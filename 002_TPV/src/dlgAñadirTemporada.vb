''' <summary>
''' Checks a season entry and reports through Aceptar whether the caller may use it. The trimmed
''' code must be three characters and the description non-blank. In add mode Temporadas is then
''' queried for an existing code and, separately, an existing description. In edit mode the code box
''' is disabled on load and both lookups are skipped, so only the length and blank checks apply.
''' </summary>
Public Class dlgAñadirTemporada
    Public Modificar As Boolean
    Public Aceptar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim datos As New DataSet
        Dim Sql As String

        ' Only length is tested: " 05A " trims to three characters and passes, while "05" fails.
        If Len(Trim(txtCodigo.Text)) <> 3 Then
            MsgBox("El código de temporada debe tener 3 dígitos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtCodigo)
            Exit Sub
        End If
        If Trim(txtTemporada.Text) = "" Then
            MsgBox("La descripción de temporada no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtTemporada)
            Exit Sub
        End If
        If Not Modificar Then
            Sql = "SELECT Codigo FROM Temporadas WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'"
            ConsultaSQL(Sql, datos, 20)
            If datos.Tables(0).Rows.Count > 0 Then
                MsgBox("El código de temporada ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
                SetFocus2(txtCodigo)
                Exit Sub
            End If
        End If
        ' Reached only when the code lookup found no row, because a match exits before this point.
        If Not Modificar Then
            Sql = "SELECT Temporada FROM Temporadas WHERE Temporada='" & Replace(txtTemporada.Text, "'", "''") & "'"
            ConsultaSQL(Sql, datos, 20)
            If datos.Tables(0).Rows.Count > 0 Then
                MsgBox("La descripción de temporada ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
                SetFocus2(txtTemporada)
                Exit Sub
            End If
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtMarca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTemporada.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirTemporada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In edit mode the code box is locked so the code cannot change, which matches the code
        ' lookup being skipped in that mode.
        If Modificar Then
            txtCodigo.Enabled = False
        End If
    End Sub
End Class
