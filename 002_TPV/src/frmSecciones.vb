''' <summary>
''' Lets the user list, add, rename and remove sections stored in the Secciones table. On load, and
''' after every add or rename, GeneraTabla rebuilds the list view from the table and leaves Quitar
''' and Modificar disabled until the user selects an item. Adding and renaming share the
''' dlgAñadirSeccion dialog: its Modificar flag chooses between the two, and its Aceptar flag
''' decides whether the INSERT or UPDATE is run. Removal is refused while any article still
''' references the section. Text put into SQL has its single quotes doubled.
''' </summary>
Public Class frmSecciones

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Close()
    End Sub

    Private Sub frmSecciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click

        Dim Tabla As New DataSet
        Dim Seccion As New dlgAñadirSeccion

        Seccion.Owner = Me

        ' The proposed code is the highest numeric code plus one, so existing codes 1, 2 and 5
        ' give 6.
        ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Secciones", Tabla, 20)
        If Tabla.Tables(0).Rows.Count > 0 Then
            For Each DR As DataRow In Tabla.Tables(0).Rows
                Seccion.txtCodigo.Text = Format(ExtraeCampo(DR(0), 0, "dd/MM/yy"), "0")
            Next
        Else
            Seccion.txtCodigo.Text = "1"
        End If

        ' A zero or negative result is replaced by 1.
        If CInt(Seccion.txtCodigo.Text) <= 0 Then
            Seccion.txtCodigo.Text = "1"
        End If
        ' Only one-character codes are allowed. When 9 is the highest code, the next one is 10, so
        ' the dialog is disposed without being shown.
        If Len(Seccion.txtCodigo.Text) <> 1 Then
            Seccion.Dispose()
            Exit Sub
        End If
        Seccion.Modificar = False

        Seccion.ShowDialog()

        If Seccion.Aceptar Then

            ' The section name is trimmed but the code is not.
            EjecutaSQL("INSERT INTO Secciones(Codigo,Seccion) VALUES('" & Replace(Seccion.txtCodigo.Text, "'", "''") & "','" & Replace(Trim(Seccion.txtSeccion.Text), "'", "''") & "')")

            GeneraTabla()

            Me.lstSecciones.Sort()

        End If

        Seccion.Dispose()

    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        Dim Tabla As New DataSet

        If Me.lstSecciones.SelectedItems.Count <= 0 Then Exit Sub

        If MsgBox("Se va a eliminar la sección seleccionada, ¿Desea Continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        ' Any row in Articulos whose CodigoSeccion equals the selected code blocks the delete.
        ConsultaSQL("SELECT * FROM Articulos WHERE CodigoSeccion='" & Replace(Trim(Me.lstSecciones.SelectedItems(0).Text), "'", "''") & "'", Tabla, 20)

        If Tabla.Tables(0).Rows.Count > 0 Then
            MsgBox("No se puede eliminar la sección porque se encuentra ligada a un artículo", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        EjecutaSQL("DELETE Secciones WHERE Codigo='" & Replace(Trim(Me.lstSecciones.SelectedItems(0).Text), "'", "''") & "'")

        ' The item is removed from the list directly, with no reload.
        Me.lstSecciones.Items.Remove(Me.lstSecciones.SelectedItems(0))

        Me.lstSecciones.Focus()

    End Sub

    Private Sub lstSecciones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSecciones.SelectedIndexChanged

        ' Quitar and Modificar stay usable only while an item is selected.
        If Me.lstSecciones.SelectedItems.Count <= 0 Then
            Me.btnQuitar.Enabled = False
            Me.btnModificar.Enabled = False
        Else
            Me.btnQuitar.Enabled = True
            Me.btnModificar.Enabled = True
        End If

    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click

        Dim Tabla As New DataSet
        Dim Seccion As New dlgAñadirSeccion

        Seccion.Owner = Me

        Seccion.txtCodigo.Text = Me.lstSecciones.SelectedItems(0).Text
        ' The code box is locked, so the UPDATE's WHERE matches the row being edited.
        Seccion.txtCodigo.Enabled = False
        Seccion.txtSeccion.Text = Me.lstSecciones.SelectedItems(0).SubItems(1).Text
        If Len(Seccion.txtCodigo.Text) <> 1 Then Exit Sub
        Seccion.Modificar = True

        Seccion.ShowDialog()

        If Seccion.Aceptar Then

            EjecutaSQL("UPDATE Secciones SET Seccion='" & Replace(Trim(Seccion.txtSeccion.Text), "'", "''") & "' WHERE Codigo='" & Replace(Seccion.txtCodigo.Text, "'", "''") & "'")

            GeneraTabla()

            Me.lstSecciones.Sort()

        End If

    End Sub

    Private Sub GeneraTabla()

        Dim Tabla As New DataSet

        ' Each row becomes one item whose text is column 0 (code) and whose subitem is column 1
        ' (name). i tracks the item just added.
        ConsultaSQL("SELECT * FROM Secciones ORDER BY Seccion", Tabla, 20)

        Dim i As Integer = 0
        Me.lstSecciones.Items.Clear()
        For Each DR As DataRow In Tabla.Tables(0).Rows

            Me.lstSecciones.Items.Add(ExtraeCampo(DR(0), "", "dd/MM/yy"))

            Me.lstSecciones.Items(i).SubItems.Add(ExtraeCampo(DR(1), "", "dd/MM/yy"))

            i = i + 1

        Next

        Me.lstSecciones.Focus()

        ' Clearing the list drops the selection, so both buttons are disabled to match it.
        Me.btnQuitar.Enabled = False
        Me.btnModificar.Enabled = False

    End Sub

End Class
