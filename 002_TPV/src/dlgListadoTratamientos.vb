''' <summary>
''' Edits the treatment catalogue and the list of articles attached to each treatment, and can hand
''' a chosen treatment back to the form that opened it. Bloquear and DesBloquear switch the form
''' between a browse state and an edit state by enabling or disabling the data panel, the article
''' list and the toolbar buttons. Nuevo or Modificar enter the edit state, and the Modificado flag
''' they set tells Guardar whether to insert or update. GeneraTabla reloads the article list from
''' the database for the code in txtCodigo, and Guardar writes that list back. Validar stores the
''' code and name in the public fields, sets Ok and closes, so the caller reads cdTratamiento,
''' Nombre and Ok after the dialog returns.
''' </summary>
Public Class dlgListadoTratamientos
    Public cdTratamiento, Nombre As String
    Public Ok As Boolean
    Dim Modificado As Boolean

    Public Origen As Boolean

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Dispatches by the clicked button's position in the toolbar, so reordering the buttons
    ''' changes which action runs; indices not listed here do nothing.
    ''' </summary>
    Private Sub BarraContactosCli_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraContactosCli.ButtonClick
        Select Case BarraContactosCli.Buttons.IndexOf(e.Button)
            Case 1
                ' Ok is cleared so the caller sees the dialog closed without a selection.
                Ok = False
                Me.Close()
            Case 3
                Nuevo()
            Case 4
                Modificar()
            Case 5
                Guardar()
            Case 6
                Cancelar(sender, e)
            Case 7
                Eliminar()
            Case 9
                Buscar()
            Case 10
                Validar()
        End Select
    End Sub

    Private Sub Buscar()
        Dim Q As New dlgBuscador
        Q.Owner = Me
        Q.TipoBuscador = "TRATAMIENTOS"
        Q.ShowDialog()
        ' An empty Codigo means the search was closed without a choice, and the current record is
        ' left as it was.
        If Q.Codigo <> "" Then
            txtNombre.Text = Q.Nombre
            txtCodigo.Text = Q.Codigo
            ' Setting txtCodigo fires txtCodigo_TextChanged first, which enables Modificar,
            ' Eliminar and Validar because the form is in the browse state here.
            GeneraTabla()
        End If
    End Sub

    Private Sub dlgContactosCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts in the browse state, then loads the article list for whatever code the text box
        ' holds at load time.
        Bloquear()
        GeneraTabla()
    End Sub

    Private Sub Nuevo()
        Modificado = False
        DesBloquear()
        ' DesBloquear has already disabled btnNuevo, so the code set below does not enable
        ' Modificar, Eliminar or Validar through txtCodigo_TextChanged.
        txtCodigo.Enabled = True
        ' DesBloquear enabled Eliminar, but a record that is not saved yet has nothing to delete.
        btnEliminar.Enabled = False
        txtNombre.Focus()
        ' Limpiar empties the code before AsignarCodigo fills it, so the new record never shows
        ' the previous code.
        Limpiar()
        Tabla1.Items.Clear()
        txtCodigo.Text = AsignarCodigo()
    End Sub

    ''' <summary>
    ''' Proposes the next code as the current highest cdTratamiento plus one, and returns "1" when
    ''' the query yields no row or a null.
    ''' </summary>
    Private Function AsignarCodigo() As String
        Dim R As DataSet, AuxRow As DataRow
        R = New DataSet
        ConsultaSQL("SELECT MAX(cdTratamiento)+1 FROM Tratamientos", R)
        AsignarCodigo = "1"
        ' At most one row is expected; if MAX is 7 the query yields 8 and the value is formatted
        ' with the pattern "0" into the string "8".
        For Each AuxRow In R.Tables(0).Rows
            If IsDBNull(AuxRow(0)) Then
                AsignarCodigo = "1"
            Else
                AsignarCodigo = Format(ExtraeCampo(AuxRow(0), "1", "dd/MM/yy"), "0")
            End If
        Next
    End Function

    Private Sub Modificar()
        ' Marks the edit as an update so Guardar looks for an existing row instead of inserting.
        Modificado = True
        DesBloquear()
        btnEliminar.Enabled = False
        ' The code is the key of the row being edited, so it is locked while the description
        ' changes.
        txtCodigo.Enabled = False
        txtNombre.Focus()
        txtNombre.SelectionStart = 0
        txtNombre.SelectionLength = Len(txtNombre.Text)
    End Sub

    ''' <summary>
    ''' Validates the input, writes the treatment row, then replaces all its article rows; any early
    ''' exit leaves the form in the edit state so the user can correct the input.
    ''' </summary>
    Private Sub Guardar()
        Dim R As DataSet, oItem As ListViewItem
        R = New DataSet
        ' The code must be numeric and the description non-empty before any database access.
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("El formato de código introducido no es correcto", MsgBoxStyle.Information)
            SetFocus2(txtCodigo)
            Exit Sub
        ElseIf txtNombre.Text = "" Then
            MsgBox("Debe introducir la descripcion del tratamiento", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' The name must be unique among other treatments; excluding the current code lets an
        ' update keep its own name.
        ConsultaSQL("SELECT Descripcion FROM Tratamientos WHERE Descripcion='" & Replace(txtNombre.Text, "'", "''") & "' AND cdTratamiento<>'" & txtCodigo.Text & "'", R)
        If R.Tables(0).Rows.Count > 0 Then
            MsgBox("Ya existe un tratamiento con el mismo nombre", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If
        ' Modificado selects the path: a new record must not already exist, and an edited record
        ' must still exist.
        If Not Modificado Then
            ConsultaSQL("SELECT cdTratamiento FROM Tratamientos WHERE cdTratamiento='" & txtCodigo.Text & "'", R)
            If R.Tables(0).Rows.Count <= 0 Then
                EjecutaSQL("INSERT INTO Tratamientos (cdTratamiento,Descripcion) VALUES ('" & txtCodigo.Text & "','" & Replace(txtNombre.Text, "'", "''") & "')", True)
            Else
                MsgBox("Ya existe este código de tratamiento", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            ConsultaSQL("SELECT cdTratamiento FROM tratamientos WHERE cdTratamiento='" & txtCodigo.Text & "'", R)
            If R.Tables(0).Rows.Count > 0 Then
                EjecutaSQL("UPDATE tratamientos SET Descripcion='" & Replace(txtNombre.Text, "'", "''") & "'" & _
                    "WHERE cdTratamiento='" & txtCodigo.Text & "'", True)
            Else
                MsgBox("No existe el tratamiento a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        ' Article rows are replaced wholesale: every existing row for this treatment is deleted,
        ' then one row per list item is inserted.
        EjecutaSQL("Delete from ArticulosTratamientos where cdtratamiento='" & txtCodigo.Text & "'", True)

        For Each oItem In Tabla1.Items
            ' Columns are read by position: item text is the article code, subitem 1 the quantity,
            ' subitem 3 the "SI"/"NO" charge flag, stored as 1 or 0.
            EjecutaSQL("Insert into ArticulosTratamientos (cdtratamiento,cantidad,cdarticulo,Cobrar) values  ('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(oItem.SubItems.Item(1).Text, "'", "''") & "','" & Replace(oItem.Text, "'", "''") & "','" & IIf(oItem.SubItems.Item(3).Text = "SI", 1, 0) & "')", True)
        Next

        ' Returning to the browse state only after every write keeps the toolbar in edit mode if a
        ' validation step exits early.
        Bloquear()
    End Sub

    ''' <summary>
    ''' Discards the edit by reloading the description and article list from the database, or
    ''' clearing the fields when the code has no saved row.
    ''' </summary>
    Private Sub Cancelar(ByVal sender As Object, ByVal e As Object)
        Dim R As DataSet
        R = New DataSet
        ConsultaSQL("SELECT Descripcion FROM Tratamientos WHERE cdTratamiento=@Codigo", R, New SqlClient.SqlParameter("@Codigo", txtCodigo.Text))
        If R.Tables(0).Rows.Count > 0 Then
            txtNombre.Text = R.Tables(0).Rows(0)(0).ToString()
        Else
            Limpiar()
        End If
        GeneraTabla()
        ' Bloquear runs last, so the buttons end in its browse state whatever the text changes
        ' above enabled.
        Bloquear()
    End Sub

    Private Sub Eliminar()
        Dim resp As Object, R As DataSet
        R = New DataSet
        ' The combined styles give a Yes/No box; only an explicit Yes deletes.
        resp = MsgBox("¿Desea eliminar el tratamiento '" & txtCodigo.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question)
        If resp = MsgBoxResult.Yes Then
            ' Only the Tratamientos row is deleted here; the form is then cleared and the list
            ' refreshed.
            EjecutaSQL("DELETE Tratamientos WHERE cdTratamiento='" & Replace(txtCodigo.Text, "'", "''") & "'", True)
            Bloquear()
            Limpiar()
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Browse state: data and list are read-only, and only New, Close and Search remain available;
    ''' Modificar, Eliminar and Validar are later enabled by txtCodigo_TextChanged when a code is
    ''' loaded.
    ''' </summary>
    Private Sub Bloquear()
        Datos.Enabled = False
        Tabla1.Enabled = False

        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False

        btnCerrar.Enabled = True
        btnValidar.Enabled = False
        btnBuscar.Enabled = True
        btnAñadirHistorial.Enabled = False
        btnEliminarHistorial.Enabled = False
    End Sub

    ''' <summary>
    ''' Edit state: data, list and article buttons are enabled, while New, Close, Search and Validar
    ''' are disabled so the edit must end with Save or Undo.
    ''' </summary>
    Private Sub DesBloquear()
        Datos.Enabled = True
        Tabla1.Enabled = True


        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True

        btnCerrar.Enabled = False
        btnValidar.Enabled = False
        btnBuscar.Enabled = False

        btnAñadirHistorial.Enabled = True
        btnEliminarHistorial.Enabled = True

    End Sub

    Private Sub Limpiar()
        txtCodigo.Text = ""
        txtNombre.Text = ""
    End Sub


    ''' <summary>
    ''' Rebuilds the list from a join of ArticulosTratamientos and Articulos for the current code,
    ''' in the same column order that Guardar and btnAñadirHistorial use.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim R As DataSet, L As DataRow
        R = New DataSet

        Tabla1.Items.Clear()

        ConsultaSQL("SELECT     ArticulosTratamientos.cobrar,Articulos.codArticulo, ArticulosTratamientos.Cantidad,Articulos.Nombre  FROM Articulos INNER JOIN ArticulosTratamientos ON Articulos.CodArticulo = ArticulosTratamientos.cdArticulo where ArticulosTratamientos.cdtratamiento='" & Replace(txtCodigo.Text, "'", "''") & "'", R)

        For Each L In R.Tables(0).Rows
            With Tabla1.Items.Add(L.Item("codArticulo"))
                .subitems.add(L.Item("Cantidad"))
                .subitems.add(L.Item("Nombre"))
                ' The charge flag is read twice through the same call: once for the "SI"/"NO" text
                ' and once for the row colour, green for charged and salmon for not.
                .subitems.add(IIf(ExtraeCampo(L.Item("cobrar"), True, "dd/MM/yy") = True, "SI", "NO"))
                If ExtraeCampo(L.Item("cobrar"), True, "dd/MM/yy") = True Then
                    .backcolor = Color.LightGreen
                Else
                    .backcolor = Color.LightSalmon
                End If
            End With
        Next
    End Sub

#Region "Validación de datos"

    Private Sub txtNContacto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Passes the text box and a numeric argument to the shared FormatoTextBox helper on every
    ''' change.
    ''' </summary>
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

    ''' <summary>
    ''' Each shortcut acts only when its toolbar button is enabled and visible, so the keyboard
    ''' follows the same browse and edit states as the toolbar.
    ''' </summary>
    Private Sub dlgContactosPro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim Control As ToolBarButton
        Control = Nothing
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F2 ' Nuevo
                    Control = btnNuevo
                    If Not Control Is Nothing Then
                        If Control.Enabled And Control.Visible Then Nuevo()
                    End If
                Case Keys.F3 ' Modificar
                    Control = btnModificar
                    If Not Control Is Nothing Then
                        If Control.Enabled And Control.Visible Then Modificar()
                    End If
                ' Escape undoes the edit when Deshacer is available, otherwise closes the dialog
                ' with Ok cleared.
                Case Keys.Escape ' Deshacer / Salir --> Cerrar
                    If btnDeshacer.Enabled Then
                        Control = btnDeshacer
                        If Not Control Is Nothing Then
                            If Control.Enabled And Control.Visible Then Cancelar(sender, e)
                        End If
                    Else
                        Control = btnCerrar
                        If Not Control Is Nothing Then
                            If Control.Enabled And Control.Visible Then
                                Ok = False
                                Me.Close()
                            End If
                        End If
                    End If
                Case Keys.F4 ' Guardar
                    Control = btnGuardar
                    If Not Control Is Nothing Then
                        If Control.Enabled And Control.Visible Then Guardar()
                    End If
                Case Keys.F5 ' Eliminar 
                    Control = btnEliminar
                    If Not Control Is Nothing Then
                        If Control.Enabled And Control.Visible Then Eliminar()
                    End If
                Case Keys.F6 ' Buscar
                    Control = btnBuscar
                    If Not Control Is Nothing Then
                        If Control.Enabled And Control.Visible Then Buscar()
                    End If
                Case Keys.F7 ' Validar
                    Control = btnValidar
                    If Not Control Is Nothing Then
                        If Control.Enabled And Control.Visible Then Validar()
                    End If
                Case Keys.Enter
                    ' Enter is left alone in txtObservaciones; anywhere else it goes to SendEnter.
                    If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                    SendEnter(Me)
            End Select
        End If
    End Sub

#Region "Selecciona Texto"

    Private Sub txtNContacto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    ''' <summary>
    ''' Selects the whole text on focus so typing replaces the current value.
    ''' </summary>
    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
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

#End Region

    ''' <summary>
    ''' Does nothing when no code is loaded; otherwise publishes the code and name and closes with
    ''' Ok set.
    ''' </summary>
    Private Sub Validar()
        If txtCodigo.Text <> "" Then
            cdTratamiento = txtCodigo.Text
            Nombre = txtNombre.Text
            Ok = True
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Validar()
    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Validar()
    End Sub

    ''' <summary>
    ''' btnNuevo is enabled only in the browse state, so a code loaded there unlocks Modificar,
    ''' Eliminar and Validar, while codes typed during an edit leave them as they are.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 1)
        If btnNuevo.Enabled Then
            btnModificar.Enabled = True
            btnEliminar.Enabled = True
            btnValidar.Enabled = True
        End If
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 5)
    End Sub

    ''' <summary>
    ''' Adds the article chosen in frmBusArt1, read back from Comun.BuscaArticulo after the dialog
    ''' closes; an empty code means nothing was chosen.
    ''' </summary>
    Private Sub btnAñadirHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirHistorial.Click
        Dim fbuscaart As New frmBusArt1, i As ListViewItem
        fbuscaart.Owner = Me
        fbuscaart.ShowDialog()
        If Comun.BuscaArticulo.CodArticulo <> "" Then
            For Each i In Tabla1.Items
                ' Duplicates are found by comparing the article code in each item's text, so an
                ' article appears at most once per treatment.
                If i.Text = Comun.BuscaArticulo.CodArticulo Then
                    MsgBox("El articulo ya se ha añadido a este tratamiento", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
            ' A new line starts with quantity "1" and the charge flag "SI" shown in green, the
            ' same layout GeneraTabla builds.
            With Tabla1.Items.Add(Comun.BuscaArticulo.CodArticulo)
                .SubItems.Add("1")
                .SubItems.Add(Comun.BuscaArticulo.Nombre)
                .SubItems.Add("SI")
                .BackColor = Color.LightGreen
            End With
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first selected line, after confirmation; the database changes only when
    ''' Guardar runs.
    ''' </summary>
    Private Sub btnEliminarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarHistorial.Click
        If Tabla1.SelectedItems.Count > 0 Then
            If MsgBox("Seguro que desea eliminar este artículo", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Tabla1.Items.Remove(Tabla1.SelectedItems(0))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles the charge flag of the first selected line between "SI" and "NO" and recolours it to
    ''' match; this too is stored only by Guardar.
    ''' </summary>
    Private Sub btnCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobrar.Click
        If Tabla1.SelectedItems.Count > 0 Then
            If Tabla1.SelectedItems(0).SubItems(3).Text = "SI" Then
                Tabla1.SelectedItems(0).SubItems(3).Text = "NO"
                Tabla1.SelectedItems(0).BackColor = Color.LightSalmon
            Else
                Tabla1.SelectedItems(0).SubItems(3).Text = "SI"
                Tabla1.SelectedItems(0).BackColor = Color.LightGreen
            End If
        End If
    End Sub
End Class
