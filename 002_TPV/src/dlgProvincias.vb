' A modal dialog for keeping the provinces of one country, identified by NPais, which every query
' filters on, so the caller must set NPais before showing it. Bloquear and DesBloquear switch
' between browse mode (list active, fields locked) and edit mode (fields open, list locked). Nuevo
' and Modificar enter edit mode and set Modificado, which tells Guardar whether to insert or
' update; each successful save or delete reloads the list through GeneraTabla. When Origen is True
' the user can also pick a province: Validar copies it into NProvincia and Nombre, sets Ok and
' closes.
Partial Public Class dlgProvincias
    ''' <summary>
    ''' Results read by the caller after the dialog closes. Only Validar sets Ok to True; closing by
    ''' button or Escape sets it to False.
    ''' </summary>
    Public NProvincia, Nombre As String, Ok As Boolean
    ''' <summary>
    ''' False after Nuevo and True after Modificar, so Guardar runs an INSERT or an UPDATE
    ''' respectively.
    ''' </summary>
    Private Modificado As Boolean
    ''' <summary>
    ''' Origen allows a province to be picked and returned; NPais scopes every SELECT, INSERT,
    ''' UPDATE and DELETE in this form.
    ''' </summary>
    Public Origen As Boolean, NPais As String
    Private Codigo As String

    Private Sub BarraContactosCli_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraContactosCli.ButtonClick
        ' Actions are chosen by the button's position in the toolbar, so adding or reordering
        ' buttons changes which action each index runs.
        Select Case BarraContactosCli.Buttons.IndexOf(e.Button)
            Case 1 'Close
                Me.Ok = False
                Me.Close()
            Case 3 'Nueva Provincia
                Nuevo()
            Case 4 'Modificar Provincia
                Modificar()
            Case 5 'Guardar Provincia
                Guardar()
            Case 6 'Cancelar
                Cancelar(sender, e)
            Case 7 'Eliminar Provincia
                Eliminar()
            Case 9 'Buscador
                Buscar()
            Case 10 'Validar 
                Validar()
        End Select
    End Sub

    Private Sub Buscar()
        Dim Buscador As New dlgBuscador, DS As New DataSet, i As Integer
        Buscador.Owner = Me
        Buscador.TipoBuscador = 7 'Provincias
        Buscador.Cargar = True
        Buscador.NPais = Me.NPais
        Buscador.ShowDialog()
        ' An empty Codigo means the search was closed without a choice. Otherwise, selecting the
        ' matching list row raises SelectedIndexChanged, which loads that province into the
        ' fields.
        If Not Buscador.Codigo = "" Then
            For i = 0 To Tabla.Items.Count - 1
                If Tabla.Items.Item(i).Text = Buscador.Codigo Then
                    Tabla.Items.Item(i).Selected = True
                    Tabla.EnsureVisible(i)
                End If
            Next
        End If
        ' Disposed only after its Codigo has been read.
        Buscador.Dispose()
    End Sub


    Private Sub dlgContactosCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DS As New DataSet
        '
        Bloquear()
        GeneraTabla()
    End Sub

    Private Sub Nuevo()
        Modificado = False
        DesBloquear()
        txtCodigo.Enabled = True
        btnEliminar.Enabled = False
        txtNombre.Focus()
        ' The fields are cleared before the suggested code is written, so the new code is not
        ' wiped out.
        Limpiar()
        txtCodigo.Text = AsignarCodigo()
    End Sub

    Private Function AsignarCodigo() As String
        Dim Dataset1 As New DataSet, DRow As DataRow
        '
        ConsultaSQL("SELECT MAX(Codigo)+1 FROM Provincias WHERE NPais='" & Replace(Me.NPais, "'", "''") & "'", Dataset1, 20)
        For Each DRow In Dataset1.Tables(0).Rows
            If IsDBNull(DRow(0)) Then
                ' The first province of a country gets "01".
                AsignarCodigo = "01"
            Else
                ' The "00" format pads the next number to two digits, so a current maximum of 7
                ' gives 8 and then "08". A maximum of 99 gives "100", which Guardar's
                ' two-character check rejects.
                AsignarCodigo = Format(ExtraeCampo(DRow(0), "01", "dd/MM/yy"), "00")
            End If
        Next
    End Function

    Private Sub Modificar()
        Modificado = True
        DesBloquear()
        btnEliminar.Enabled = False
        ' The code stays locked while editing because the UPDATE in Guardar finds the row by code
        ' and country.
        txtCodigo.Enabled = False '25/04/2007
        txtNombre.Focus()
        ' Selects the whole name so typing replaces it.
        txtNombre.SelectionStart = 0
        txtNombre.SelectionLength = Len(txtNombre.Text)
    End Sub

    Private Sub Guardar()
        Dim DS As DataSet
        '
        If Len(txtCodigo.Text) <> 2 Then
            MsgBox("El formato de código introducido no es correcto", MsgBoxStyle.Information)
            SetFocus2(txtCodigo)
            Exit Sub
        End If
        If txtNombre.Text = "" Then
            MsgBox("Debe introducir el nombre de la provincia", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If
        ' The current code is excluded so that saving an edited province under its own name is not
        ' reported as a duplicate.
        ConsultaSQL("SELECT Nombre FROM Provincias WHERE NPais='" & Replace(Me.NPais, "'", "''") & "' AND Nombre='" & Replace(txtNombre.Text, "'", "''") & "' AND Codigo<>'" & Replace(txtCodigo.Text, "'", "''") & "'", DS, 20)
        If DS.Tables(0).Rows.Count > 0 Then
            MsgBox("Ya existe una provincia con el mismo nombre para este país", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If
        ' A new province is inserted only if its code is still free in this country; an edit is
        ' written only if the row still exists.
        If Modificado = False Then
            ConsultaSQL("SELECT Codigo FROM Provincias WHERE NPais='" & Replace(Me.NPais, "'", "''") & "' AND Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", DS, 20)
            If DS.Tables(0).Rows.Count <= 0 Then
                EjecutaSQL("INSERT INTO Provincias (Codigo,NPais,Nombre) VALUES ('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(Me.NPais, "'", "''") & "','" & Replace(txtNombre.Text, "'", "''") & "')")
            Else
                MsgBox("Ya existe este código de provincia", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            ConsultaSQL("SELECT Codigo FROM Provincias WHERE NPais='" & Replace(Me.NPais, "'", "''") & "' AND Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", DS, 20)
            If DS.Tables(0).Rows.Count > 0 Then
                EjecutaSQL("UPDATE Provincias SET Nombre='" & Replace(txtNombre.Text, "'", "''") & "'WHERE NPais='" & Replace(Me.NPais, "'", "''") & "' AND Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'")
            Else
                MsgBox("No existe la provincia a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        '
        Bloquear()
        Limpiar()
        GeneraTabla()
    End Sub

    Private Sub Cancelar(ByVal sender As Object, ByVal e As Object)
        ' Back in browse mode, rerunning the selection handler reloads the selected row from the
        ' database and discards the edits. If no row is selected, the fields keep whatever text
        ' they hold.
        Bloquear()
        '
        Tabla_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub Eliminar()
        Dim DS As New DataSet
        Dim Mens
        '
        Mens = MsgBox("¿Desea eliminar la provincia '" & txtCodigo.Text & "'?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical)
        If Mens = vbYes Then
            ' The delete is refused while any client row refers to this province code.
            ConsultaSQL("SELECT * FROM Clientes WHERE NProvincia='" & Replace(txtCodigo.Text, "'", "''") & "'", DS, 20)
            If DS.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar porque existen clientes que pertenecen a esta provincia", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The province is deleted first, then its towns for the same country.
            EjecutaSQL("DELETE Provincias WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "' AND NPais='" & Replace(Me.NPais, "'", "''") & "'")
            EjecutaSQL("DELETE Poblaciones WHERE NProvincia='" & Replace(txtCodigo.Text, "'", "''") & "' AND NPais='" & Replace(Me.NPais, "'", "''") & "'")
            Bloquear()
            Limpiar()
            GeneraTabla()
        End If
    End Sub

    Private Sub Bloquear()
        ' Browse mode: the data panel is locked and the list and navigation buttons are active.
        ' Modificar, Eliminar and Validar stay off until a row is selected.
        Datos.Enabled = False
        Tabla1.Enabled = True
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnCerrar.Enabled = True
        btnValidar.Enabled = False
        btnBuscar.Enabled = True
    End Sub

    Private Sub DesBloquear()
        ' Edit mode: only Deshacer and Guardar stay useful. Nuevo and Modificar disable Eliminar
        ' again right after calling this.
        Datos.Enabled = True
        Tabla1.Enabled = False
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True
        btnCerrar.Enabled = False
        btnValidar.Enabled = False
        btnBuscar.Enabled = False
    End Sub

    Private Sub Limpiar()
        txtCodigo.Text = ""
        txtNombre.Text = ""
    End Sub

    Private Sub GeneraTabla()
        Dim Dataset1 As New DataSet
        Dim i As Integer
        '
        ConsultaSQL("SELECT Codigo,Nombre FROM Provincias WHERE NPais='" & Replace(Me.NPais, "'", "''") & "' ORDER BY Codigo", Dataset1, 20)
        ListaData3(Dataset1, Tabla, 0, False)
    End Sub

#Region "Texts Changed / GotFocus"
    Private Sub txtNContacto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCargo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtTelefono_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub
#End Region

    Private Sub dlgContactosPro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim btn As ToolBarButton = Nothing
        ' Each function key runs its action only while the matching toolbar button is enabled and
        ' visible, so the keyboard follows the same mode rules as the toolbar.
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F2
                    btn = btnNuevo
                    If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Nuevo()
                Case Keys.F3
                    btn = btnModificar
                    If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Modificar()
                Case Keys.Escape
                    ' Escape cancels an edit in progress; in browse mode it closes the dialog
                    ' without a selection.
                    If btnDeshacer.Enabled Then
                        btn = btnDeshacer
                        If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Cancelar(sender, e)
                    Else
                        btn = btnCerrar
                        If btn IsNot Nothing Then
                            If btn.Enabled And btn.Visible Then
                                Me.Ok = False
                                Me.Close()
                            End If
                        End If
                    End If
                Case Keys.F4
                    btn = btnGuardar
                    If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Guardar()
                Case Keys.F5
                    btn = btnEliminar
                    If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Eliminar()
                Case Keys.F6
                    btn = btnBuscar
                    If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Buscar()
                Case Keys.F7
                    btn = btnValidar
                    If btn IsNot Nothing Then If btn.Enabled And btn.Visible Then Validar()
                Case Keys.Enter
                    ' Enter is not passed on when txtObservaciones has focus.
                    If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                    SendEnter(Me)
            End Select
        End If
    End Sub

#Region "GotFocus"
    Private Sub txtNContacto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        ' Selecting all the text on entry lets typing overwrite the whole value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtCargo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtTelefono_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtObservaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
#End Region

#Region "Tabla"
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        Dim DS As New DataSet
        '
        If Tabla.SelectedItems.Count > 0 Then
            ' The row is read again from the database rather than from the list, so the fields
            ' show stored values.
            ConsultaSQL("SELECT * FROM Provincias WHERE Codigo='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "' AND NPais='" & Replace(Me.NPais, "'", "''") & "'", DS, 20)
            If DS.Tables(0).Rows.Count > 0 Then
                txtCodigo.Text = ExtraeCampo(DS.Tables(0).Rows(0).Item("Codigo"), "", "dd/MM/yy")
                txtNombre.Text = ExtraeCampo(DS.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                btnEliminar.Enabled = True
                btnModificar.Enabled = True
                ' Validar is enabled only when the dialog was opened to pick a province.
                If Origen = True Then btnValidar.Enabled = True
            Else
                ' The row no longer exists, so the fields are cleared and row actions are turned
                ' off.
                Limpiar()
                btnEliminar.Enabled = False
                btnModificar.Enabled = False
                btnValidar.Enabled = False
            End If
        End If
    End Sub

    Private Sub Validar()
        ' Picking needs both a selected row and Origen. The returned values come from the text
        ' fields, which hold the row loaded by the selection handler.
        If Tabla.SelectedItems.Count > 0 And Origen = True Then
            NProvincia = txtCodigo.Text
            Nombre = txtNombre.Text
            Ok = True
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        Validar()
    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        ' Return on the list picks the selected province, just like a double click.
        If e.KeyCode = Keys.Return Then Validar()
    End Sub
#End Region

    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        ' txtCodigo uses format mode 1, the same as the other short code-like fields in this form.
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 5)
    End Sub

End Class
