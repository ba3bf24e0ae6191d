Imports System.Data.SqlClient
Public Class dlgAñadirGrupoTallas
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True only after the transaction commits, so the caller can read it once the dialog
    ''' has closed to tell whether anything was saved.
    ''' </summary>
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' The caller sets this before showing the dialog. When True, Load fills the list from the
    ''' database, and Aceptar skips both the duplicate code/name check and the check for an empty
    ''' list.
    ''' </summary>
    Public Modificar As Boolean = False
    ''' <summary>
    ''' The last slot is always an empty placeholder. Each removal writes into that slot and then
    ''' grows the array by one, so recorded codes sit at 0 to Length-2. For example, after two
    ''' removals the length is 3, indexes 0 and 1 hold codes, and index 2 is empty.
    ''' </summary>
    Dim Eliminados(0) As String

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim DS As New DataSet
        ' The name must not be empty. When it is, nothing is written to the database.
        If txtNombre.Text = "" Then
            MsgBox("El campo Nombre no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If
        Dim Transaccion As SqlTransaction
        Dim comando As SqlCommand
        Dim selectSQL As String
        Dim i As Integer
        Dim fila As DataRow
        ' Only a new group is checked against existing rows, because in edit mode the group's own
        ' row would always match its code.
        If Modificar = False Then
            ' The name is compared with = on the trimmed text, so % and _ are taken literally.
            ConsultaConParametros("SELECT Codigo,Nombre from GruposTallas WHERE Codigo=@Codigo OR Nombre=@Nombre", DS, _
                New SqlParameter("@Codigo", lblCodigo.Text), _
                New SqlParameter("@Nombre", Trim(txtNombre.Text)))
            If DS.Tables(0).Rows.Count > 0 Then
                For Each fila In DS.Tables(0).Rows
                    ' The code is tested before the name, so a row matching both reports the code
                    ' message. Values are compared as text with the label and the trimmed name.
                    If ExtraeCampo(fila("Codigo"), "", "dd/MM/yy") = lblCodigo.Text Then
                        MsgBox("El código de grupo ya existe en la base de datos", MsgBoxStyle.Information)
                        SetFocus2(txtNombre)
                        Exit Sub
                    ElseIf ExtraeCampo(fila("Nombre"), "", "dd/MM/yy") = Trim(txtNombre.Text) Then
                        MsgBox("El campo Nombre no puede estar repetido", MsgBoxStyle.Information)
                        SetFocus2(txtNombre)
                        Exit Sub
                    End If
                Next
                ' Any row that comes back stops the save, even when neither exact comparison above
                ' matched (for example, a name that differs only in letter case). The database
                ' still treats it as the same name, so the repeated-name message is shown.
                MsgBox("El campo Nombre no puede estar repetido", MsgBoxStyle.Information)
                SetFocus2(txtNombre)
                Exit Sub
            End If
            ' A new group needs at least one size before it can be saved.
            If Tabla.Items.Count <= 0 Then
                MsgBox("No se ha definido ninguna talla en este grupo, Introduzca una talla para poder aceptar", MsgBoxStyle.Information)
                SetFocus2(Tabla)
                Exit Sub
            End If
        End If

        ' Open is called before the Try, so Conexion must be closed on entry. If opening fails,
        ' the exception leaves this handler without reaching Finally.
        comando = Conexion.CreateCommand
        Conexion.Open()
        Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")  ' Creamos una nueva transacción de conexion
        comando.Connection = Conexion
        comando.Transaction = Transaccion
        Try
            'Eliminamos los stocks de las tallas eliminadas
            If Eliminados.GetLength(0) > 1 Then
                ' Stock rows for each removed size are deleted first, inside the same transaction
                ' as the rest of the save.
                For i = 0 To Eliminados.GetLength(0) - 2
                    selectSQL = "DELETE FROM Stock WHERE GrupoTallas=@GrupoTallas AND Talla=@Talla"
                    comando.CommandText = selectSQL
                    comando.Parameters.Clear()
                    comando.Parameters.AddWithValue("@GrupoTallas", lblCodigo.Text)
                    comando.Parameters.AddWithValue("@Talla", Eliminados(i))
                    comando.ExecuteNonQuery() 'Ejecutamos la sentencia 
                Next
            End If

            'Ahora vamos a insertar o modificar el grupo de tallas:
            selectSQL = "DELETE FROM GruposTallas WHERE Codigo=@Codigo"
            ' The group row is replaced by a delete and then an insert, so one path serves both
            ' new and edited groups. For a new group, the delete affects no rows.
            comando.CommandText = selectSQL
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@Codigo", lblCodigo.Text)
            comando.ExecuteNonQuery() 'Ejecutamos la sentencia 
            selectSQL = "INSERT INTO GruposTallas(Codigo,Nombre) VALUES (@Codigo,@Nombre)"
            comando.CommandText = selectSQL
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@Codigo", lblCodigo.Text)
            comando.Parameters.AddWithValue("@Nombre", txtNombre.Text)
            comando.ExecuteNonQuery() 'Ejecutamos la sentencia 

            'Ahora borramos todas las tallas de la base de datos para insertar de nuevo la lista seleccionada actualmente
            selectSQL = "DELETE FROM Tallas WHERE GrupoTallas=@GrupoTallas"
            ' All sizes of the group are deleted and rebuilt from the list. A size that was edited
            ' or kept is written again with its current description.
            comando.CommandText = selectSQL
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@GrupoTallas", lblCodigo.Text)
            comando.ExecuteNonQuery() 'Ejecutamos la sentencia 

            'Por último, insertamos las tallas de la base de datos
            For i = 0 To Tabla.Items.Count - 1
                selectSQL = "INSERT INTO Tallas(Codigo,GrupoTallas,Descripcion) VALUES (@Codigo,@GrupoTallas,@Descripcion)"
                comando.CommandText = selectSQL
                comando.Parameters.Clear()
                comando.Parameters.AddWithValue("@Codigo", Tabla.Items(i).Text)
                comando.Parameters.AddWithValue("@GrupoTallas", lblCodigo.Text)
                comando.Parameters.AddWithValue("@Descripcion", Tabla.Items(i).SubItems(1).Text)
                comando.ExecuteNonQuery() 'Ejecutamos la sentencia 
            Next

            'Confirmamos las transacciones
            Transaccion.Commit()
            ' The list is reloaded from the committed rows just before the dialog closes.
            GeneraTabla()
            Aceptar = True
            Conexion.Close()
            Me.Close()

        Catch ex As Exception  ' Para atrapar los errores.
            Try
                ' A rollback undoes every delete and insert above, so a failure part-way leaves
                ' the previous group, sizes and stock unchanged.
                Transaccion.Rollback("Transaccion")
            Catch exRoll As Exception
                ' Transaction.Connection is Nothing once the transaction can no longer be used. In
                ' that case the rollback error is not shown, and only the original error is
                ' reported.
                If Not Transaccion.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exRoll.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbCrLf & "No se ha realizado ninguna acción", MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' Conexion is closed on every path, including after the early Close on success.
            ' Closing an already closed SqlConnection does nothing.
            Conexion.Close()
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirGrupoTallas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is passed to SendEnter. F2, F3 and F4 press Añadir, Quitar and Modificar, but only
        ' when that button is enabled.
        Select Case e.KeyCode
            Case Keys.Enter
                SendEnter(Me)
            Case Keys.F2
                If btnAñadir.Enabled = True Then btnAñadir.PerformClick()
            Case Keys.F3
                If btnQuitar.Enabled = True Then btnQuitar.PerformClick()
            Case Keys.F4
                If btnModificar.Enabled = True Then btnModificar.PerformClick()
        End Select
    End Sub

    Private Sub dlgAñadirGrupoTallas_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is marked handled for every control except the one named txtObservaciones, which
        ' keeps its own Enter handling.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then
                Exit Sub
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub dlgAñadirGrupoTallas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)
        ' The list is filled only when editing, which relies on the caller having set lblCodigo
        ' beforehand.
        If Modificar = True Then
            GeneraTabla()
        End If
    End Sub

    Private Sub GeneraTabla()
        ' With no group code there is nothing to load, and the list keeps its current items.
        If lblCodigo.Text <> "" Then
            Dim DS As New DataSet
            Dim fila As DataRow
            Tabla.Items.Clear()
            ' Clearing the list drops the selection, so the Quitar and Modificar buttons are
            ' disabled to match.
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
            ConsultaConParametros("SELECT * FROM Tallas WHERE GrupoTallas=@GrupoTallas", DS, _
                New SqlParameter("@GrupoTallas", lblCodigo.Text))
            For Each fila In DS.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(fila("Codigo"), "", "dd/MM/yy"))
                Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(fila("Descripcion"), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim Dialogo As New dlgAñadirTalla
        Dialogo.Owner = Me
        ' The dialog receives the list itself rather than a copy of its rows. When confirmed, the
        ' new code and description are added as a new list row, and nothing is saved until
        ' Aceptar.
        Dialogo.Tallas = Tabla
        Dialogo.ShowDialog()
        If Dialogo.Aceptar = True Then
            Tabla.Items.Add(Dialogo.txtCodigo.Text)
            Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(Dialogo.txtDescripcion.Text)
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim DS As New DataSet
        Dim Eliminar As Boolean = True
        If MsgBox("¿Desea eliminar la talla seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Looks for existing stock of the selected size so the user can be warned that saving
            ' will delete it. Answering No keeps the size in the list.
            ConsultaConParametros("SELECT * FROM Stock WHERE GrupoTallas=@GrupoTallas AND Talla=@Talla", DS, _
                New SqlParameter("@GrupoTallas", lblCodigo.Text), _
                New SqlParameter("@Talla", Tabla.SelectedItems(0).Text))
            If DS.Tables(0).Rows.Count > 0 Then
                If MsgBox("Si elimina esta talla se eliminará el stock correspondiente a la misma al aceptar los cambios. " & vbCrLf & "¿Está seguro de eliminar la talla?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' The code is recorded for stock deletion at save time. It stays recorded even if the
            ' same size is added again later, so its stock is still deleted on save.
            Eliminados(Eliminados.GetLength(0) - 1) = Tabla.SelectedItems.Item(0).Text
            ReDim Preserve Eliminados(Eliminados.GetLength(0))
            ' The loop removes every selected item, although the button is only enabled while
            ' exactly one item is selected.
            While Tabla.SelectedItems.Count > 0
                Tabla.Items.Remove(Tabla.SelectedItems.Item(0))
            End While
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim Dialogo As New dlgAñadirTalla
        Dialogo.Owner = Me
        Dialogo.Tallas = Tabla
        Dialogo.txtCodigo.Text = Tabla.SelectedItems(0).Text
        ' Only the description can change when editing, because the code field is disabled. The
        ' new description is written back into the selected row and saved later by Aceptar.
        Dialogo.txtCodigo.Enabled = False
        Dialogo.txtDescripcion.Text = Tabla.SelectedItems(0).SubItems(1).Text
        Dialogo.Modificar = True
        Dialogo.ShowDialog()
        If Dialogo.Aceptar = True Then
            Tabla.SelectedItems(0).SubItems(1).Text = Dialogo.txtDescripcion.Text
        End If
    End Sub

    Private Sub ConsultaConParametros(ByVal selectSQL As String, ByVal DS As DataSet, ByVal ParamArray parametros() As SqlParameter)
        ' The command is created from Conexion without a transaction. SqlDataAdapter.Fill opens
        ' the connection if it is closed and closes it again afterwards, so this works outside the
        ' save.
        Using consulta As SqlCommand = Conexion.CreateCommand
            consulta.CommandText = selectSQL
            consulta.Parameters.AddRange(parametros)
            Using adaptador As New SqlDataAdapter(consulta)
                adaptador.Fill(DS)
            End Using
        End Using
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' Quitar and Modificar both act on SelectedItems(0), so they are enabled only while
        ' exactly one row is selected.
        If Tabla.SelectedItems.Count = 1 Then
            btnQuitar.Enabled = True
            btnModificar.Enabled = True
        Else
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub
End Class
