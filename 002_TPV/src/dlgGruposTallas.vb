''' <summary>
''' Shows the size groups stored in GruposTallas (code and name, ordered by name) in the Tabla list
''' and lets the user add, rename or delete them from the toolbar or with F2, F3 and F4. GeneraTabla
''' reloads the whole list after every accepted change and disables Modificar and Eliminar, which
''' Tabla_SelectedIndexChanged enables again only while exactly one row is selected. Adding and
''' renaming both open dlgAñadirGrupoTallas and refresh only when its Aceptar flag comes back True.
''' </summary>
Public Class dlgGruposTallas

#Region "Código del Formulario"

    ''' <summary>
    ''' The list item's Text holds the group code and SubItems(1) holds its name, and single quotes
    ''' in the code are doubled before it goes into each SQL string.
    ''' </summary>
    Private Sub Eliminar()
        If Tabla.SelectedItems.Count > 0 Then
            Dim Resp As MsgBoxResult
            Resp = MsgBox("¿Desea eliminar el Grupo de Tallas '" & Tabla.SelectedItems(0).SubItems(1).Text & "'?" & vbCrLf & _
                                "No elimine este grupo de tallas si lo está utilizando en algún artículo, factura, etc.", _
                                MsgBoxStyle.YesNo)
            If Resp = MsgBoxResult.Yes Then
                Dim DS As New DataSet
                ' Only articles with UsarTallas='1' block the deletion, so an article that names
                ' the group but has sizes turned off does not stop it.
                ConsultaSQL("SELECT * FROM Articulos WHERE UsarTallas='1' AND GrupoTallas='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", DS)
                If DS.Tables(0).Rows.Count > 0 Then
                    MsgBox("Este Grupo de tallas está siendo utilizado en algunos artículos. No se puede eliminar.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' The group row and all of its sizes in Tallas are removed with the same escaped
                ' code.
                EjecutaSQL("DELETE FROM GruposTallas WHERE Codigo='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                EjecutaSQL("DELETE FROM Tallas WHERE GrupoTallas='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                GeneraTabla()

            End If
        End If
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Actions are picked by the button's position in the toolbar, so reordering buttons
        ' changes what each one does, and positions not listed here do nothing.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1 'Cerrar
                Close()
            Case 3 'Añadir
                Añadir()
            Case 4 'Eliminar
                Eliminar()
            Case 5 'Modificar
                Modificar()
        End Select
    End Sub

    Private Sub GeneraTabla()
        Dim DS As New DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM GruposTallas ORDER BY Nombre", DS)

        Dim Fila As DataRow
        Dim I As Integer

        I = 0
        Tabla.Items.Clear()
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(Fila(0)))
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Fila(1)))
                I = I + 1
            Next
        End If

        ' Clearing the list also clears the selection, so both buttons are turned off to match it.
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
        SetFocus2(Tabla)
    End Sub

    Private Sub Añadir()
        Dim Dlg As New dlgAñadirGrupoTallas
        Dim DS As New DataSet
        ' The new code is the highest numeric code plus one, for example 7 becomes 8 and is shown
        ' as "008" by the "000" format.
        ConsultaSQL("SELECT MAX(CAST(Codigo AS Int))+1 FROM GruposTallas", DS)

        Dim Fila As DataRow
        Dim NuevoCodigo As Integer = 0
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS.Tables(0).Rows
                NuevoCodigo = ExtraeCampo(Fila(0), 0, "dd/MM/yy")
            Next

            ' A result of zero or less falls back to code 1.
            If NuevoCodigo <= 0 Then NuevoCodigo = 1

            Dlg.lblCodigo.Text = Format(NuevoCodigo, "000")
            Dlg.Owner = Me
            Dlg.ShowDialog()
            If Dlg.Aceptar = True Then
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub Modificar()
        If Tabla.SelectedItems.Count > 0 Then
            Dim Dlg As New dlgAñadirGrupoTallas
            Dlg.Owner = Me
            ' The existing code and name are passed in, and Modificar=True tells the dialog it is
            ' editing rather than adding.
            Dlg.lblCodigo.Text = Tabla.SelectedItems(0).Text
            Dlg.txtNombre.Text = Tabla.SelectedItems(0).SubItems(1).Text
            Dlg.Modificar = True
            Dlg.ShowDialog()
            If Dlg.Aceptar = True Then
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub dlgGruposTallas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
    End Sub

    Private Sub dlgGruposTallas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
            ' Each shortcut key runs only when its button is enabled, so the keyboard follows the
            ' same selection rules as the toolbar.
            Case Keys.F2 : If btnAñadir.Enabled = True Then Añadir()
            Case Keys.F3 : If btnEliminar.Enabled = True Then Eliminar()
            Case Keys.F4 : If btnModificar.Enabled = True Then Modificar()
        End Select
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' With no rows or several rows selected both actions stay off, so Eliminar and Modificar
        ' never have to pick between several selected items.
        If Tabla.SelectedItems.Count = 1 Then
            btnModificar.Enabled = True
            btnEliminar.Enabled = True
        Else
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
        End If
    End Sub

#End Region

End Class
