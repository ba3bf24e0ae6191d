''' <summary>
''' Dialog that checks a collection description before the caller saves it. It rejects a blank text,
''' then runs a case-insensitive query on Colecciones for the same description under a different
''' Codigo than the one shown in lblCodigo. On success it sets Aceptar to True and closes, and
''' Cancel sets it False, so the caller reads Aceptar after the form closes to decide whether to
''' save.
''' </summary>
Public Class dlgAñadirColeccion
    Inherits System.Windows.Forms.Form
    Public Aceptar As Boolean = False
    Public Modificar As Boolean

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim rs As New DataSet
        'si está vacio avisamos
        If Trim(txtColeccion.Text) = "" Then
            MsgBox("La descripción de coleccion no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtColeccion)
            Exit Sub
        End If

        ' Single quotes are doubled so apostrophes stay inside the SQL literals, and excluding the
        ' record's own Codigo lets an edit keep its name or only change its case.
        ConsultaSQL("SELECT Coleccion FROM Colecciones WHERE UPPER(Coleccion)=UPPER('" & Replace(txtColeccion.Text, "'", "''") & "') AND Codigo<>'" & Replace(lblCodigo.Text, "'", "''") & "'", rs, 20)
        ' Any returned row means another collection already uses this description.
        If rs.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción de coleccion ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtColeccion)
            Exit Sub
        End If

        Me.Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtColeccion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColeccion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirColeccion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dlgAñadirColeccion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Si se pulsa Enter enviamos un TAB
        If e.KeyCode = Keys.Return Then SendEnter(Me)
    End Sub
End Class
