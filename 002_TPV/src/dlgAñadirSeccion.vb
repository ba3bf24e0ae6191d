''' <summary>
''' Checks a section entry the user typed and reports through Aceptar whether the caller may use it.
''' In add mode it also queries Secciones for an existing code and then for an existing description;
''' edit mode skips both lookups. The dialog writes nothing to the database itself.
''' </summary>
Public Class dlgAñadirSeccion

    ''' <summary>
    ''' Set by the caller before showing the dialog; True skips the duplicate lookups.
    ''' </summary>
    Public Modificar As Boolean
    ''' <summary>
    ''' Result read after the dialog closes; stays False unless every check passes.
    ''' </summary>
    Public Aceptar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim datos As New DataSet
        Dim Sql As String

        ' Only length is tested: the trimmed code must be exactly one character, so " 7 " passes
        ' while "12" and "" fail.
        If Trim(txtCodigo.Text).Length <> 1 Then
            MsgBox("El código de familia debe tener un dígito. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtCodigo)
            Exit Sub
        End If
        If Trim(txtSeccion.Text) = "" Then
            MsgBox("La descripción de sección no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtSeccion)
            Exit Sub
        End If
        If Not Modificar Then
            ' Doubling single quotes keeps the typed text inside the SQL literal, e.g. A'B becomes
            ' 'A''B'.
            Sql = "SELECT Seccion FROM Secciones WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'"
            ConsultaSQL(Sql, datos, 20)
            If datos.Tables(0).Rows.Count > 0 Then
                MsgBox("El código de sección ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
                SetFocus2(txtCodigo)
                Exit Sub
            End If
            Sql = "SELECT Seccion FROM Secciones WHERE Seccion='" & Replace(txtSeccion.Text, "'", "''") & "'"
            ConsultaSQL(Sql, datos, 20)
            If datos.Tables(0).Rows.Count > 0 Then
                MsgBox("La descripción de sección ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
                SetFocus2(txtSeccion)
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

    Private Sub txtMarca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSeccion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

End Class
