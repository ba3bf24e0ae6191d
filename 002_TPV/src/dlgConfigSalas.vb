''' <summary>
''' Dialog for managing the rooms stored in the Salas table: it lists them, adds, renames and
''' deletes rooms, and marks one as the default. Load and the default button both rebuild the list
''' from the database, while add, rename and delete change the table and the list item directly.
''' Deleting a room first deletes the rows in Mesas whose SALA matches its code. Button1 stores the
''' selected code in cdSala and closes, so the caller reads cdSala after the dialog shuts.
''' </summary>
Public Class dlgConfigSalas

    ''' <summary>
    ''' Holds the room code picked with Button1; no other path assigns it.
    ''' </summary>
    Public cdSala As String

    Private Sub dlgConfigMesas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Fills the list with one item per room, code first and name as a subitem, and paints the room
    ''' flagged Predefinida in light green.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim dtsDatos As New DataSet
        Dim objDatos As DataRow
        ' Cleared first so a reload after changing the default does not duplicate items.
        lstMesas.Items.Clear()
        ConsultaSQL("Select * from salas", dtsDatos)
        For Each objDatos In dtsDatos.Tables(0).Rows
            Dim i As Object = lstMesas.Items.Add(ExtraeCampo(objDatos("cdSala"), "", "dd/MM/yy"))
            i.subitems.add(ExtraeCampo(objDatos("nombre"), "", "dd/MM/yy"))
            If ExtraeCampo(objDatos("Predefinida"), False, "dd/MM/yy") = True Then
                i.backcolor = Color.LightGreen
            End If
        Next
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim dlgAñadirMesa As dlgAñadirMesa
        Dim dtsSalas As New DataSet
        Dim Fila As DataRow
        Dim PrecioDefecto As Integer

        dlgAñadirMesa = New dlgAñadirMesa
        dlgAñadirMesa.Owner = Me

        ' Next code is the highest numeric cdSala plus one; with codes 001, 002 and 007 the query
        ' gives 8, formatted as "008", and an empty table gives 0 + 1 = 1.
        ConsultaSQL("SELECT ISNULL(MAX(CAST(cdSala AS INT)), 0) + 1 FROM Salas", dtsSalas)
        If dtsSalas.Tables(0).Rows.Count > 0 Then
            For Each Fila In dtsSalas.Tables(0).Rows
                dlgAñadirMesa.txtCodigo.Text = Format(ExtraeCampo(Fila(0), 1, "dd/MM/yy"), "000")
            Next
        Else
            ' Fallback used when the query returns no row at all.
            dlgAñadirMesa.txtCodigo.Text = "001"
        End If
        ' The name reuses the code as a number, so "008" becomes "SALA Nº 8".
        dlgAñadirMesa.txtNombre.Text = "SALA Nº " & CInt(TextoNumerico(dlgAñadirMesa.txtCodigo.Text, "1", -1))
        ' The price controls are hidden because the room insert stores only code and name.
        dlgAñadirMesa.cmbPrecio.Visible = False
        dlgAñadirMesa.Label3.Visible = False
        dlgAñadirMesa.Text = "NUEVA SALA"
        dlgAñadirMesa.ShowDialog()
        If dlgAñadirMesa.Aceptar Then
            PrecioDefecto = dlgAñadirMesa.cmbPrecio.SelectedIndex
            ' Single quotes are doubled so the text stays inside the SQL string literal.
            EjecutaSQL("INSERT INTO Salas (cdSala,Nombre) VALUES ('" & Replace(dlgAñadirMesa.txtCodigo.Text, "'", "''") & "','" & Replace(dlgAñadirMesa.txtNombre.Text, "'", "''") & "')", True)
            With lstMesas.Items.Add(dlgAñadirMesa.txtCodigo.Text)
                .subitems.add(dlgAñadirMesa.txtNombre.Text)
            End With
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        If lstMesas.SelectedItems.Count > 0 Then
            If MsgBox("SE ELIMINARAN LAS MESAS DE LA SALA ¿SEGURO QUE DESEA QUITAR LA SALA SELECCIONADA?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If lstMesas.SelectedItems.Count > 0 Then
                    ' Each pass handles SelectedItems(0) and then removes that item from the list,
                    ' which drops it from the selection, so the loop ends once every selected room
                    ' is gone.
                    While lstMesas.SelectedItems.Count > 0
                        'BORRAR LAS MESAS DE LA SALA
                        EjecutaSQL("DELETE FROM Mesas WHERE SALA='" & Replace(lstMesas.SelectedItems(0).Text, "'", "''") & "'", True)
                        'BORRAR LA SALA
                        EjecutaSQL("DELETE FROM SALAS WHERE CDSALA='" & Replace(lstMesas.SelectedItems(0).Text, "'", "''") & "'", True)
                        lstMesas.Items.Remove(lstMesas.SelectedItems(0))
                    End While
                End If
            End If
        Else
            MsgBox("DEBE SELECCIONAR COMO MINIMO UNA MESA PARA PODER QUITARLA", MsgBoxStyle.Information)
        End If
    End Sub


    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim dlgAñadirMesa As dlgAñadirMesa
        Dim dtsSalas As New DataSet
        Dim PrecioDefecto As Integer

        ' Renaming works on exactly one selected room.
        If lstMesas.SelectedItems.Count <> 1 Then Exit Sub
        If lstMesas.SelectedItems(0).SubItems(0).Text = "" Then Exit Sub
        dlgAñadirMesa = New dlgAñadirMesa
        dlgAñadirMesa.Owner = Me
        dlgAñadirMesa.txtCodigo.Text = lstMesas.SelectedItems(0).Text
        dlgAñadirMesa.txtNombre.Text = lstMesas.SelectedItems(0).SubItems(1).Text
        dlgAñadirMesa.Text = "MODIFICAR SALA"
        dlgAñadirMesa.cmbPrecio.Visible = False
        dlgAñadirMesa.Label3.Visible = False
        ' The code cannot be edited because it is the key in the UPDATE's WHERE clause.
        dlgAñadirMesa.txtCodigo.ReadOnly = True
        dlgAñadirMesa.ShowDialog()
        If dlgAñadirMesa.Aceptar Then
            PrecioDefecto = dlgAñadirMesa.cmbPrecio.SelectedIndex
            EjecutaSQL("UPDATE Salas SET Nombre='" & Replace(dlgAñadirMesa.txtNombre.Text, "'", "''") & "' WHERE cdSala='" & Replace(dlgAñadirMesa.txtCodigo.Text, "'", "''") & "'", True)
            With lstMesas.SelectedItems(0)
                .SubItems(1).Text = dlgAñadirMesa.txtNombre.Text
            End With
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If lstMesas.SelectedItems.Count > 0 Then
            ' With several rooms selected, only the first is returned.
            cdSala = lstMesas.SelectedItems(0).Text
            Me.Close()
        End If
    End Sub

    Private Sub btnPredeterminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPredeterminar.Click
        If lstMesas.SelectedItems.Count > 0 Then
            ' Clearing every flag before setting one leaves at most one room flagged Predefinida;
            ' the reload then moves the green highlight.
            EjecutaSQL("Update salas set predefinida=0", True)
            EjecutaSQL("Update salas set predefinida=1 where cdSala='" & Replace(lstMesas.SelectedItems(0).Text, "'", "''") & "'", True)
            GeneraTabla()
        End If
    End Sub
End Class
