''' <summary>
''' Dialog that creates or edits a colour group and its list of colours, and saves everything in one
''' database transaction when the user accepts. The colour list in Tabla is edited only in memory,
''' while btnAñadir and btnQuitar also record codes in Añadidos and Eliminados. On accept in edit
''' mode, those arrays drive the deletion of stock and barcode rows for removed colours and the
''' generation of barcode rows for added ones. The group row and all its colour rows are then
''' deleted and re-inserted from the list. The caller sets Modificar before showing the dialog and
''' reads Aceptar after it closes.
''' </summary>
Public Class dlgAñadirGrupoColores

    ''' <summary>
    ''' Becomes True only after a successful commit, and is set back to False by btnCancelar.
    ''' </summary>
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' Chooses between the duplicate check for a new group and loading the group's articles for an
    ''' edit. It must be set before Load so the list gets filled.
    ''' </summary>
    Public Modificar As Boolean = False
    ''' <summary>
    ''' Grows by one slot after each store, so the last slot is always empty and real entries sit at
    ''' indexes 0 to length-2. For example, after two removals the length is 3 and entries 0 and 1
    ''' are used.
    ''' </summary>
    Private Eliminados(0) As String
    ''' <summary>
    ''' Same trailing-slot pattern as Eliminados. An entry is blanked to "" when a colour added in
    ''' this session is removed again.
    ''' </summary>
    Private Añadidos(0) As String

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dr As DataRow
        Dim ds As New DataSet
        Dim Cmd As SqlClient.SqlCommand
        Dim T As SqlClient.SqlTransaction

        If txtNombre.Text = "" Then
            MsgBox("El campo Nombre no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Return
        End If

        Dim sSQL As String
        If Not Modificar Then
            ' The database comparison may ignore case, so each row is compared again in memory
            ' against the code and the trimmed name to choose the message.
            ConsultaSQL("SELECT Codigo,Nombre from GruposColores WHERE Codigo='" & Replace(lblCodigo.Text, "'", "''") & "' OR Nombre = '" & Replace(Trim(txtNombre.Text), "'", "''") & "'", ds, 20)
            ' Any returned row counts as a conflict. If neither in-memory comparison matches, for
            ' example when only letter case differs, the fallback message below still rejects the
            ' save.
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr In ds.Tables(0).Rows
                    If ExtraeCampo(dr.Item("Codigo"), "", "dd/MM/yy") = lblCodigo.Text Then
                        MsgBox("El código de grupo ya existe en la base de datos", MsgBoxStyle.Information)
                        SetFocus2(txtNombre)
                        Return
                    ElseIf ExtraeCampo(dr.Item("Nombre"), "", "dd/MM/yy") = Trim(txtNombre.Text) Then
                        MsgBox("El campo Nombre no puede estar repetido", MsgBoxStyle.Information)
                        SetFocus2(txtNombre)
                        Return
                    End If
                Next
                MsgBox("El campo Nombre no puede estar repetido", MsgBoxStyle.Information)
                SetFocus2(txtNombre)
                Exit Sub
            End If
        Else
            ' Returns one row per article of this group for each size in that article's size
            ' group. These rows are used later to build barcodes for added colours.
            ConsultaSQL("SELECT Articulos.CodArticulo, Articulos.CodigoBarras, Articulos.GrupoTallas, Tallas.Codigo as Talla FROM Articulos INNER JOIN Tallas ON Articulos.GrupoTallas = Tallas.GrupoTallas WHERE Articulos.GrupoColores='" & Replace(lblCodigo.Text, "'", "''") & "' ORDER BY Articulos.CodArticulo, Articulos.GrupoTallas ", ds, 20)
        End If
        'Actualizamos tambien la tabla de Stock y CodigosBarrasT
        Cmd = Conexion.CreateCommand
        ' Every statement below shares this one command and transaction. The connection is opened
        ' here and closed again in Finally.
        Conexion.Open()
        T = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Cmd.Connection = Conexion
        Cmd.Transaction = T
        Try
            If Modificar Then
                'Primero eliminamos el stock relacionado con el color que se ha eliminado de la lista
                If Eliminados.GetLength(0) > 1 Then
                    ' Stops at length-2 to skip the trailing empty slot. The second DELETE reuses
                    ' the parameters set for the first, because they are not cleared between the
                    ' two statements.
                    For i As Integer = 0 To Eliminados.GetLength(0) - 2
                        sSQL = "DELETE FROM Stock WHERE GrupoColores=@GrupoColores AND Color=@Color"
                        Cmd.CommandText = sSQL
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddWithValue("@GrupoColores", lblCodigo.Text)
                        Cmd.Parameters.AddWithValue("@Color", Eliminados(i))
                        Cmd.ExecuteNonQuery()
                        sSQL = "DELETE FROM CodigosBarrasT WHERE GrupoColores=@GrupoColores AND Color=@Color"
                        Cmd.CommandText = sSQL
                        Cmd.ExecuteNonQuery()
                    Next
                End If
                'Ahora añadimos los colores que hemos añadido nuevos, siempre que quede alguno ya que puede haber habido imputs incorrectos
                If Añadidos.GetLength(0) > 1 Then
                    ' For each article-size row and each non-blank added colour, the barcode is
                    ' built as article barcode, then colour code, then size. For example, barcode
                    ' "123", colour "R" and size "M" give "123RM". Manual is stored as '0' for
                    ' these generated rows.
                    For Each dr In ds.Tables(0).Rows
                        For i As Integer = 0 To Añadidos.GetLength(0) - 2
                            If Añadidos(i) <> "" Then
                                sSQL = "INSERT INTO CodigosBarrasT (CodArticulo,GrupoTallas,Talla,GrupoColores,Color,CodBarras,Manual) VALUES (@CodArticulo,@GrupoTallas,@Talla,@GrupoColores,@Color,@CodBarras,'0')"
                                Cmd.CommandText = sSQL
                                Cmd.Parameters.Clear()
                                Cmd.Parameters.AddWithValue("@CodArticulo", ExtraeCampo(dr.Item("CodArticulo"), "", "dd/MM/yy"))
                                Cmd.Parameters.AddWithValue("@GrupoTallas", ExtraeCampo(dr.Item("GrupoTallas"), "", "dd/MM/yy"))
                                Cmd.Parameters.AddWithValue("@Talla", ExtraeCampo(dr.Item("Talla"), "", "dd/MM/yy"))
                                Cmd.Parameters.AddWithValue("@GrupoColores", lblCodigo.Text)
                                Cmd.Parameters.AddWithValue("@Color", Añadidos(i))
                                Cmd.Parameters.AddWithValue("@CodBarras", ExtraeCampo(dr.Item("CodigoBarras"), "", "dd/MM/yy") & Añadidos(i) & ExtraeCampo(dr.Item("Talla"), "", "dd/MM/yy"))
                                Cmd.ExecuteNonQuery()
                            End If
                        Next
                    Next
                End If
            End If

            ' The group is replaced by a delete followed by an insert. The insert reuses the
            ' @Codigo parameter left over from the delete, because Parameters is not cleared in
            ' between.
            sSQL = "DELETE FROM GruposColores WHERE Codigo=@Codigo"
            Cmd.CommandText = sSQL
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@Codigo", lblCodigo.Text)
            Cmd.ExecuteNonQuery()

            sSQL = "INSERT INTO GruposColores(Codigo,Nombre) VALUES (@Codigo,@Nombre)"
            Cmd.CommandText = sSQL
            Cmd.Parameters.AddWithValue("@Nombre", txtNombre.Text)
            Cmd.ExecuteNonQuery()
            ' The colour rows are rebuilt entirely from Tabla, taking the code from the first
            ' column and the description from the second.
            sSQL = "DELETE FROM Colores WHERE GrupoColores=@GrupoColores"
            Cmd.CommandText = sSQL
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@GrupoColores", lblCodigo.Text)
            Cmd.ExecuteNonQuery()
            For i As Integer = 0 To Tabla.Items.Count - 1
                sSQL = "INSERT INTO Colores (Codigo,GrupoColores,Descripcion) VALUES (@Codigo,@GrupoColores,@Descripcion)"
                Cmd.CommandText = sSQL
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@Codigo", Tabla.Items.Item(i).Text)
                Cmd.Parameters.AddWithValue("@GrupoColores", lblCodigo.Text)
                Cmd.Parameters.AddWithValue("@Descripcion", Tabla.Items.Item(i).SubItems(1).Text)
                Cmd.ExecuteNonQuery()
            Next

            ' The commit comes before the reload and close. Conexion.Close is called here and then
            ' again in Finally.
            T.Commit()
            GeneraTabla()
            Aceptar = True
            Conexion.Close()
            Me.Close()

        Catch exs As Exception
            'Tratamos el error
            Try
                ' Rolls back by the name given to BeginTransaction. If the rollback itself fails,
                ' its message is shown only while the transaction still has a connection. The
                ' dialog stays open with Añadidos and Eliminados unchanged, so the user can accept
                ' again.
                T.Rollback("Transaccion")
            Catch exr As Exception
                'Si llega aquí es que no haido la conexión con la BBDD
                If Not T.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exr.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error: " + exs.Message + vbCrLf + "No se ha realizado ninguna acción", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirGrupoTallas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The F2, F3 and F4 shortcuts click a button only when it is enabled, so they follow the
        ' same selection rules as the buttons.
        Select Case e.KeyCode
            Case Keys.Enter
                SendEnter(Me)

            Case Keys.F2
                If btnAñadir.Enabled Then btnAñadir.PerformClick()

            Case Keys.F3
                If btnQuitar.Enabled Then btnQuitar.PerformClick()

            Case Keys.F4
                If btnModificar.Enabled Then btnModificar.PerformClick()
        End Select
    End Sub

    Private Sub dlgAñadirGrupoColores_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks an Enter keypress as handled unless the active control is named txtObservaciones,
        ' so the keypress is not passed on after KeyDown has already acted on it.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
            e.Handled = True
        End If
    End Sub

    Private Sub dlgAñadirGrupoColores_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only existing groups are loaded. A new group starts with an empty list.
        If Modificar Then GeneraTabla()
    End Sub

    Private Sub GeneraTabla()
        Dim dr As DataRow
        Dim ds As DataSet
        ' Does nothing when the code is empty. Clearing the list drops the selection, so both
        ' selection buttons are disabled here.
        If lblCodigo.Text <> "" Then
            ds = New DataSet
            Tabla.Items.Clear()
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
            ConsultaSQL("SELECT * FROM Colores WHERE GrupoColores='" & Replace(lblCodigo.Text, "'", "''") & "'", ds, 20)

            For Each dr In ds.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(dr.Item("Codigo"), "", "dd/MM/yy"))
                Tabla.Items.Item(Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(dr.Item("Descripcion"), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim Dlg As New dlgAñadirColor
        Dlg.Owner = Me
        Dlg.Colores = Tabla
        Dlg.ShowDialog()
        If Dlg.Aceptar Then
            Tabla.Items.Add(Dlg.txtCodigo.Text)
            Tabla.Items.Item(Tabla.Items.Count - 1).SubItems.Add(Dlg.txtDescripcion.Text)
            ' Stores the code in the trailing empty slot, then grows the array by one so a free
            ' slot remains.
            Añadidos(Añadidos.GetLength(0) - 1) = Dlg.txtCodigo.Text
            ReDim Preserve Añadidos(Añadidos.GetLength(0))
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim ds As New DataSet
        Dim sSQL As String
        If MsgBox("¿Desea eliminar el color seleccionado?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            'No se elimina directamente sino al aceptar la pantalla que conlleva los cambios correspondientes
            sSQL = "SELECT * FROM Stock WHERE GrupoColores='" & Replace(lblCodigo.Text, "'", "''") & "' AND Color='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'"
            ConsultaSQL(sSQL, ds, 20)
            If ds.Tables(0).Rows.Count > 0 Then
                If MsgBox("Si elimina este color se eliminará el stock correspondiente al mismo al aceptar los cambios. " & vbCrLf & "¿Está seguro de eliminar el color?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            ' Same slot-then-grow pattern as in btnAñadir.
            Eliminados(Eliminados.GetLength(0) - 1) = Tabla.SelectedItems(0).Text
            ReDim Preserve Eliminados(Eliminados.GetLength(0))
            'Si se eliminó algún color que no se había añadido anteriormente a la BBDD lo anulamos de la matriz Añadidos
            For i As Integer = 0 To Añadidos.GetLength(0) - 2
                If Añadidos(i) = Tabla.SelectedItems(0).Text Then Añadidos(i) = ""
            Next
            With Tabla
                ' Removes every selected item, not only the first.
                While .SelectedItems.Count > 0
                    .Items.Remove(.SelectedItems(0))
                End While
            End With
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim Dlg As New dlgAñadirColor
        Dlg.Owner = Me
        Dlg.Colores = Tabla
        Dlg.txtCodigo.Text = Tabla.SelectedItems(0).Text
        ' Locks the code so that only the description can change. This keeps Añadidos and
        ' Eliminados consistent with the list.
        Dlg.txtCodigo.Enabled = False
        Dlg.txtDescripcion.Text = Tabla.SelectedItems(0).SubItems(1).Text
        Dlg.Modificar = True
        Dlg.ShowDialog()
        If Dlg.Aceptar Then
            Tabla.SelectedItems(0).SubItems(1).Text = Dlg.txtDescripcion.Text
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' Both buttons act on SelectedItems(0), so they are enabled only when exactly one item is
        ' selected.
        If Tabla.SelectedItems.Count = 1 Then
            btnQuitar.Enabled = True
            btnModificar.Enabled = True
        Else
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub

End Class
