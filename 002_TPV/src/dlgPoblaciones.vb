''' <summary>
''' Maintains the list of towns (Poblaciones) for one country and province, and can return a chosen
''' town to whoever opened the dialog. The caller supplies NPais and NProvincia, which filter every
''' query, insert and update, and may set Origen to allow picking a town. The form switches between
''' a browsing state (Bloquear) and an editing state (DesBloquear). Nuevo or Modificar set the
''' Modificado flag, and Guardar reads it to choose between INSERT and UPDATE. Validar is the only
''' path that sets Ok to True and fills NPoblacion and Nombre before closing; the close button and
''' Escape leave Ok False.
''' </summary>
Public Class dlgPoblaciones
    ''' <summary>
    ''' NPais and NProvincia are read here but never assigned, so they must be set before the form
    ''' loads. NPoblacion and Nombre are outputs, written only by Validar.
    ''' </summary>
    Public NPoblacion, NPais, NProvincia, Nombre As String
    Public Ok As Boolean
    ''' <summary>
    ''' True after Modificar and False after Nuevo; Guardar updates an existing row when it is True
    ''' and inserts a new row otherwise.
    ''' </summary>
    Dim Modificado As Boolean
    ''' <summary>
    ''' When True, selecting a row enables btnValidar, and Validar can close the dialog with a
    ''' result.
    ''' </summary>
    Public Origen As Boolean
    Private Codigo As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Maps toolbar button positions to actions; positions not listed here do nothing.
    ''' </summary>
    Private Sub BarraContactosCli_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraContactosCli.ButtonClick
        Select Case BarraContactosCli.Buttons.IndexOf(e.Button)

            Case 1 'cerrar
                Ok = False
                Close()

            Case 3 'nuevo
                Nuevo()

            Case 4 'modificar
                Modificar()

            Case 5 'guardar
                Guardar()

            Case 6 'cancelar
                Cancelar(sender, e)

            Case 7 'eliminar
                Eliminar()

            Case 9 'buscar
                Buscar()

            Case 10 'validar
                Validar()

        End Select
    End Sub

    ''' <summary>
    ''' Opens the search dialog scoped to the current country and province. Setting Selected on
    ''' every row whose text equals the returned code raises Tabla's SelectedIndexChanged, which
    ''' loads that town into the fields.
    ''' </summary>
    Private Sub Buscar()
        Dim Buscador As New dlgBuscador
        Dim i As Integer

        Buscador.Owner = Me
        Buscador.TipoBuscador = 12
        Buscador.NPais = NPais
        Buscador.NProvincia = NProvincia
        Buscador.Cargar = True
        Buscador.ShowDialog()

        If Buscador.Codigo <> "" Then
            For i = 0 To Tabla.Items.Count - 1
                If Tabla.Items(i).Text = Buscador.Codigo Then
                    Tabla.Items(i).Selected = True
                    Tabla.EnsureVisible(i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Starts in the browsing state before the list is filled, so no edit buttons are active while
    ''' the list loads.
    ''' </summary>
    Private Sub dlgContactosCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Bloquear()
        Call GeneraTabla()
    End Sub

    ''' <summary>
    ''' Limpiar must run before AsignarCodigo, because Limpiar blanks lbCodigo. The code for the new
    ''' row is proposed here, while txtCodigo holds the postal code the user types.
    ''' </summary>
    Private Sub Nuevo()

        Modificado = False
        Call DesBloquear()
        txtCodigo.Enabled = True
        btnEliminar.Enabled = False
        txtCodigo.Focus()
        Call Limpiar()
        lbCodigo.Text = AsignarCodigo()
    End Sub

    ''' <summary>
    ''' The code is the table-wide maximum plus one, ignoring country and province, and is padded to
    ''' five digits. For example, a result of 42 is formatted as 00042. An empty table gives a NULL
    ''' maximum, which falls back to 00001.
    ''' </summary>
    Private Function AsignarCodigo() As String
        Dim Codigo As String
        Dim DsCodigo As New DataSet
        Dim D As DataRow

        ConsultaSQL("SELECT MAX(Codigo)+1 FROM Poblaciones", DsCodigo, 20)

        For Each D In DsCodigo.Tables(0).Rows
            If IsDBNull(D(0)) Then
                Codigo = "00001"
            Else
                Codigo = Format(ExtraeCampo(D(0), "00001", "dd/MM/yy"), "00000")
            End If
        Next

        Return Codigo
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; L'Hospitalet becomes
    ''' L''Hospitalet.
    ''' </summary>
    Private Function Comillas(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

    ''' <summary>
    ''' The town code stays locked during an edit, because Guardar finds the row to update by
    ''' lbCodigo.
    ''' </summary>
    Private Sub Modificar()
        Modificado = True
        Call DesBloquear()
        btnEliminar.Enabled = False
        txtCodigo.Enabled = False
        txtNombre.Focus()
        txtNombre.SelectionStart = 0
        txtNombre.SelectionLength = Len(txtNombre.Text)
    End Sub

    ''' <summary>
    ''' Validation runs in order, and each failure focuses the offending box and exits without
    ''' saving. First the postal code must be exactly five characters, then the name must not be
    ''' empty.
    ''' </summary>
    Private Sub Guardar()
        Dim DsComprueba As New DataSet

        If Len(txtCodigo.Text) <> 5 Then
            MsgBox("El formato de código introducido no es correcto", MsgBoxStyle.Information)
            SetFocus2(txtCodigo)
            Exit Sub
        End If
        If txtNombre.Text = "" Then
            MsgBox("Debe introducir el nombre de la población", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' Rejects a duplicate, meaning the same country, province, postal code and name under a
        ' different town code. Excluding lbCodigo lets an edit keep its own values.
        ConsultaSQL("SELECT Codigo FROM Poblaciones WHERE NPais='" & Comillas(NPais) & "' AND NProvincia='" & Comillas(NProvincia) & "' AND CPostal='" & Comillas(txtCodigo.Text) & "' AND Nombre='" & Comillas(txtNombre.Text) & "' AND Codigo<>'" & Comillas(lbCodigo.Text) & "'", DsComprueba, 20)

        If DsComprueba.Tables(0).Rows.Count > 0 Then
            MsgBox("Ya existe una población con el mismo nombre y código postal", MsgBoxStyle.Information)
            SetFocus2(txtCodigo)
            Exit Sub
        End If

        If Not Modificado Then
            ' The proposed code may already be taken. In that case a fresh code is assigned and
            ' the save stops, so the user must press Guardar again.
            ConsultaSQL("SELECT Codigo FROM Poblaciones WHERE Codigo='" & Comillas(lbCodigo.Text) & "'", DsComprueba, 20)
            If DsComprueba.Tables(0).Rows.Count <= 0 Then
                EjecutaSQL("INSERT INTO Poblaciones (Codigo,CPostal,NPais,NProvincia,Nombre) VALUES ('" & Comillas(lbCodigo.Text) & "','" & Comillas(txtCodigo.Text) & "','" & Comillas(NPais) & "','" & Comillas(NProvincia) & "','" & Comillas(txtNombre.Text) & "')")
            Else 'si existe es ke hemos hecho una importacion de datos
                lbCodigo.Text = AsignarCodigo()
                Exit Sub
            End If

        Else
            ' The existence check uses the code alone, but the UPDATE also requires the row's
            ' country and province to match.
            ConsultaSQL("SELECT Codigo FROM Poblaciones WHERE Codigo='" & Comillas(lbCodigo.Text) & "'", DsComprueba, 20)
            If DsComprueba.Tables(0).Rows.Count > 0 Then
                EjecutaSQL("UPDATE Poblaciones SET CPostal='" & Comillas(txtCodigo.Text) & "', Nombre='" & Comillas(txtNombre.Text) & "' WHERE NPais='" & Comillas(NPais) & "' AND NProvincia='" & Comillas(NProvincia) & "' AND Codigo='" & Comillas(lbCodigo.Text) & "'")

            Else
                MsgBox("No existe la población a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        ' After a successful save, the form returns to browsing, clears the fields and reloads the
        ' list to show the change.
        Call Bloquear()
        Call Limpiar()
        Call GeneraTabla()
    End Sub

    ''' <summary>
    ''' Reloading the selected row restores its stored values and discards any edits. If no row is
    ''' selected, the fields are left as they are.
    ''' </summary>
    Private Sub Cancelar(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Bloquear()
        Call Tabla_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' A town referenced by any client (Clientes.NPoblacion) cannot be deleted. On success, only
    ''' the matching list row is removed, without a full reload. Answering No resets the form and
    ''' reloads the list.
    ''' </summary>
    Private Sub Eliminar()
        Dim Resp As Object
        Dim DsComprueba As New DataSet
        Dim row As ListViewItem

        Resp = MsgBox("¿Desea eliminar la población '" & lbCodigo.Text & "'?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            ConsultaSQL("SELECT * FROM Clientes WHERE NPoblacion='" & Comillas(lbCodigo.Text) & "'", DsComprueba, 20)
            If DsComprueba.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar porque existen clientes que pertenecen a esta población", MsgBoxStyle.Exclamation)
            Else
                EjecutaSQL("DELETE Poblaciones WHERE Codigo='" & Comillas(lbCodigo.Text) & "'")
                For Each row In Tabla.Items
                    If row.Text = lbCodigo.Text Then
                        row.Remove()
                        lbCodigo.Text = ""
                        txtCodigo.Text = ""
                        txtNombre.Text = ""
                        Exit For
                    End If
                Next
                Call Bloquear()
            End If
        Else
            Call Bloquear()
            Call Limpiar()
            Call GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Browsing state: the data area is disabled, and only New, Close and Search are active.
    ''' Modify, Delete and Validate are re-enabled by Tabla_SelectedIndexChanged when a row is
    ''' picked.
    ''' </summary>
    Private Sub Bloquear()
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

    ''' <summary>
    ''' Editing state: only Undo, Save and Delete are active. Close is disabled, so an edit must be
    ''' saved or cancelled before leaving.
    ''' </summary>
    Private Sub DesBloquear()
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
        lbCodigo.Text = ""

    End Sub

    ''' <summary>
    ''' Lists only the towns of the current country and province, ordered by code. The first column
    ''' holds Codigo, which Buscar, Eliminar and Tabla_SelectedIndexChanged match against.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim DsLista As New DataSet

        ConsultaSQL("SELECT Codigo,CPostal,Nombre FROM Poblaciones WHERE NPais='" & Comillas(NPais) & "' AND NProvincia='" & Comillas(NProvincia) & "' ORDER BY Codigo", DsLista, 20)
        ListaData3(DsLista, Tabla, 0, False)
    End Sub

    Private Sub txtNContacto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Every change to the name passes through FormatoTextBox with mode 55.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCargo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtTelefono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Function keys mirror the toolbar: F2 new, F3 modify, F4 save, F5 delete, F6 search, F7
    ''' validate. Each action runs only if its button is enabled and visible, so the keys follow the
    ''' same state rules as the buttons. Holding Shift disables all of these shortcuts.
    ''' </summary>
    Private Sub dlgContactosPro_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim bFuncion As System.Windows.Forms.ToolBarButton = Nothing

        If e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.F2
                    bFuncion = btnNuevo
                    If Not bFuncion Is Nothing Then
                        With bFuncion
                            If .Enabled And .Visible Then
                                Nuevo()
                            End If
                        End With
                    End If
                Case Keys.F3
                    bFuncion = btnModificar
                    If Not bFuncion Is Nothing Then
                        With bFuncion
                            If .Enabled And .Visible Then
                                Modificar()
                            End If
                        End With
                    End If
                ' Escape cancels an edit in progress when Undo is active. Otherwise it closes the
                ' dialog with Ok False, but only if Close is enabled, which is not the case while
                ' editing.
                Case Keys.Escape
                    If btnDeshacer.Enabled Then
                        bFuncion = btnDeshacer
                        If Not bFuncion Is Nothing Then
                            With bFuncion
                                If .Enabled And .Visible Then
                                    Cancelar(sender, e)
                                End If
                            End With
                        End If
                    Else
                        bFuncion = btnCerrar
                        If Not bFuncion Is Nothing Then
                            If bFuncion.Enabled And bFuncion.Visible Then
                                Ok = False
                                Close()
                            End If
                        End If
                    End If
                Case Keys.F4
                    bFuncion = btnGuardar
                    If Not bFuncion Is Nothing Then
                        With bFuncion
                            If .Enabled And .Visible Then
                                Guardar()
                            End If
                        End With
                    End If
                Case Keys.F5
                    bFuncion = btnEliminar
                    If Not bFuncion Is Nothing Then
                        With bFuncion
                            If .Enabled And .Visible Then
                                Eliminar()
                            End If
                        End With
                    End If
                Case Keys.F6
                    bFuncion = btnBuscar
                    If Not bFuncion Is Nothing Then
                        With bFuncion
                            If .Enabled And .Visible Then
                                Buscar()
                            End If
                        End With
                    End If
                Case Keys.F7
                    bFuncion = btnValidar
                    If Not bFuncion Is Nothing Then
                        With bFuncion
                            If .Enabled And .Visible Then
                                Validar()
                            End If
                        End With
                    End If
                ' Enter is passed to SendEnter for every control except one named
                ' txtObservaciones.
                Case Keys.Enter
                    If Me.ActiveControl.Name = "txtObservaciones" Then
                        Exit Sub
                    Else
                        SendEnter(Me)
                    End If
            End Select
        End If
    End Sub

    Private Sub txtNContacto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    ''' <summary>
    ''' Selects the whole name on focus, so typing replaces it.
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

    ''' <summary>
    ''' Reloads the full row from the database rather than trusting the list text, filtered by code,
    ''' country and province. If the row no longer exists, the fields are cleared and the
    ''' row-dependent buttons are disabled. With no selection, nothing changes.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        Dim DsDatos As New DataSet

        If Tabla.SelectedItems.Count > 0 Then
            ConsultaSQL("SELECT * FROM Poblaciones WHERE Codigo='" & Comillas(Tabla.SelectedItems(0).Text) & "' AND NPais='" & Comillas(NPais) & "' AND NProvincia='" & Comillas(NProvincia) & "'", DsDatos, 20)
            If DsDatos.Tables(0).Rows.Count > 0 Then
                lbCodigo.Text = ExtraeCampo(DsDatos.Tables(0).Rows(0)("Codigo"), "", "dd/MM/yy")
                txtCodigo.Text = ExtraeCampo(DsDatos.Tables(0).Rows(0)("CPostal"), "", "dd/MM/yy")
                txtNombre.Text = ExtraeCampo(DsDatos.Tables(0).Rows(0)("Nombre"), "", "dd/MM/yy")
                btnEliminar.Enabled = True
                btnModificar.Enabled = True
                ' Validate is offered only when the dialog was opened for picking a town.
                If Origen Then btnValidar.Enabled = True
            Else
                Call Limpiar()
                btnEliminar.Enabled = False
                btnModificar.Enabled = False
                btnValidar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the displayed code and name to the caller and closes the dialog. Without a
    ''' selection, or when Origen is False, nothing happens.
    ''' </summary>
    Private Sub Validar()
        If Tabla.SelectedItems.Count > 0 And Origen Then
            NPoblacion = lbCodigo.Text
            Nombre = txtNombre.Text
            Ok = True
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row is a shortcut for Validar and follows the same conditions.
    ''' </summary>
    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        Call Validar()
    End Sub

    ''' <summary>
    ''' Enter on the list is another shortcut for Validar.
    ''' </summary>
    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Validar()
        End If
    End Sub

    ''' <summary>
    ''' The postal code passes through FormatoTextBox with mode 1 on every change. Guardar
    ''' separately requires exactly five characters.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 5)
    End Sub

End Class
