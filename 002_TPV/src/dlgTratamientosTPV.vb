''' <summary>
''' Shows the treatments stored in the Tratamientos table in a ListView, with the code in the first
''' column and the description in the second, and lets the user add, rename or delete them. Each
''' change is written to the database at once and then copied into the list, so the list never needs
''' reloading. New codes come from the database as the highest code plus one. A rename deletes the
''' row and inserts it again under the same code. Every edit opens a dlgAñadirTratamiento owned by
''' this form, which is disposed afterwards.
''' </summary>
Public Class dlgTratamientosTPV
    Public NCliente As String

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub btnModificarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarHistorial.Click
        ' Renaming needs exactly one selected row; with none or several selected, nothing happens.
        If lstTratamientos.SelectedItems.Count <> 1 Then Exit Sub

        Dim dlg As New dlgAñadirTratamiento
        dlg.Owner = Me

        dlg.txtNombre.Text = lstTratamientos.SelectedItems.Item(0).SubItems(1).Text

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Single quotes are doubled so the text stays inside the SQL string literal; the code
            ' comes from the row's first column and is kept by the reinsert that follows.
            EjecutaSQL("DELETE FROM Tratamientos WHERE  cdTratamiento='" & Replace(lstTratamientos.SelectedItems(0).Text, "'", "''") & "'", True)
            EjecutaSQL("INSERT INTO Tratamientos (cdTratamiento,Descripcion) VALUES ('" & Replace(lstTratamientos.SelectedItems(0).Text, "'", "''") & "','" & Replace(dlg.txtNombre.Text, "'", "''") & "')", True)

            ' Only the description subitem changes, because the code stays the same.
            lstTratamientos.SelectedItems.Item(0).SubItems(1).Text = dlg.txtNombre.Text

        End If
        dlg.Dispose()
    End Sub

    Private Sub btnEliminarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarHistorial.Click
        If lstTratamientos.SelectedItems.Count <= 0 Then Exit Sub

        ' Each pass deletes the first selected row and removes it from the list, which shrinks
        ' SelectedItems until the loop ends.
        Do While lstTratamientos.SelectedItems.Count > 0
            EjecutaSQL("DELETE FROM Tratamientos WHERE cdTratamiento='" & Replace(lstTratamientos.SelectedItems(0).Text, "'", "''") & "'", True)
            lstTratamientos.Items.Remove(lstTratamientos.SelectedItems(0))
        Loop

    End Sub

    Private Sub btnAñadirHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirHistorial.Click
        Dim dlg As New dlgAñadirTratamiento
        Dim NewIndice As String
        Dim dDatos As New DataSet

        dlg.Owner = Me

        ' Añadimos el nuevo tratamiento
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Se obtiene el numero maximo de tratamiento.
            ConsultaSQL("SELECT isnull(max(cdTratamiento),0) + 1 as cdTratamiento FROM Tratamientos", dDatos)

            ' The isnull(...,0)+1 query turns an empty table into 1 and a highest code of 7 into
            ' 8; the Else branch handles a result with no rows.
            If dDatos.Tables(0).Rows.Count > 0 Then
                NewIndice = ExtraeCampo(dDatos.Tables(0).Rows(0).Item("cdTratamiento"), 1, "dd/MM/yy")
            Else
                NewIndice = "1"
            End If

            ' The same code and description go into the list, so it matches the table.
            EjecutaSQL("INSERT INTO Tratamientos (cdTratamiento,Descripcion) VALUES ('" & NewIndice & "','" & Replace(dlg.txtNombre.Text, "'", "''") & "')", True)

            Dim Item As ListViewItem
            Item = lstTratamientos.Items.Add(NewIndice)
            Item.SubItems.Add(dlg.txtNombre.Text)
            Item = Nothing
        End If
        dlg.Dispose()


    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub dlgAñadirTratamiento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Enter is passed to SendEnter, and Escape clicks Cancel, which closes the form.
        If e.KeyCode = Windows.Forms.Keys.Enter Then SendEnter(Me)
        If e.KeyCode = Windows.Forms.Keys.Escape Then btnCancelar.PerformClick()

    End Sub

    Private Sub dlgTratamientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dDatos As New DataSet
        Dim Row As DataRow

        ' Each row's code and description pass through ExtraeCampo with an empty default.
        ConsultaSQL("SELECT * FROM Tratamientos ORDER BY Nombre", dDatos)

        For Each Row In dDatos.Tables(0).Rows
            Dim Item As ListViewItem = lstTratamientos.Items.Add(ExtraeCampo(Row.Item("cdTratamiento"), "", "dd/MM/yy"))
            Item.SubItems.Add(ExtraeCampo(Row.Item("Descripcion"), "", "dd/MM/yy"))
            Item = Nothing
        Next

    End Sub

End Class
