''' <summary>
''' Maintains the Transportistas table through a grid that lists every carrier by name and a set of
''' text boxes that show the selected record, driven by toolbar buttons or function keys. The form
''' switches between a browse state (Bloquear: data panels locked, grid active) and an edit state
''' (DesBloquear: panels unlocked, grid disabled). Nuevo and Modificar enter the edit state.
''' Guardar, Cancelar and a successful Eliminar return to the browse state and clear the fields, and
''' Guardar and Eliminar also rebuild the grid. Whether Guardar inserts or updates depends only on
''' txtNProveedor.Enabled: Nuevo sets it True and Modificar sets it False. Selecting a grid row
''' reloads the text boxes by the carrier number in column 1.
''' </summary>
Public Class frmTransportistas

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Tabla_ClickEvent declares its own Static Evento, so its reentrancy guard uses that local
    ''' variable and not this field.
    ''' </summary>
    Private Evento As Boolean
    ''' <summary>
    ''' Set by Nuevo to the number it proposes for the new carrier.
    ''' </summary>
    Private Numero As String

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '...' SQL literal, e.g. L'Alba
    ''' becomes L''Alba; every user value put into a query here passes through it.
    ''' </summary>
    Private Function ComillasSQL(ByVal Texto As String) As String
        Return Replace(Texto, "'", "''")
    End Function

    Private Sub BarraProveedores_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraProveedores.ButtonClick
        Dim resp As MsgBoxResult
        ' Cases are positions in the toolbar's Buttons collection, so reordering buttons in the
        ' designer changes which action runs; positions with no case, and position 10, do nothing.
        Select Case BarraProveedores.Buttons.IndexOf(e.Button)
            Case 1 'Cerrar
                Me.Close()
            Case 3 'Nuevo
                Nuevo()
            Case 4 'Modificar
                Modificar()
            Case 5 'Guardar
                ' Only the toolbar asks for confirmation before saving or cancelling; the F4 and
                ' Escape shortcuts in frmProveedores_KeyDown call Guardar and Cancelar directly.
                resp = MsgBox("¿Está seguro que desea guardar los cambios?", MsgBoxStyle.YesNo)
                If resp = MsgBoxResult.Yes Then
                    Guardar()
                End If
            Case 6 'Cancelar
                resp = MsgBox("¿Está seguro que desea cancelar?", MsgBoxStyle.YesNo)
                If resp = MsgBoxResult.Yes Then
                    Cancelar()
                End If
            Case 7 'Eliminar
                Eliminar()
            Case 9 'Imprimir lista
                imprimeLista()
            Case 10 'Imprimir Ficha
            Case 12 'Buscar
                Dim dlg As New dlgBuscarTransportista
                dlg.Owner = Me
                dlg.ShowDialog()
                ' After the modal dialog closes, a non-empty NProveedor_ is compared with column 1
                ' of every data row; the loop does not stop early, so the current row ends on the
                ' last match, and the row stays unchanged if nothing matches.
                If NProveedor_ <> "" Then
                    Dim Selec As Long
                    For Selec = 1 To Tabla.Rows - 1
                        If Tabla.TextMatrix(Selec, 1) = NProveedor_ Then Tabla.Row = Selec
                    Next Selec
                    SeleccionaFila()
                End If
                SetFocus2(Tabla)
        End Select
    End Sub


    ''' <summary>
    ''' Walks the data rows 1 to Rows-1, skipping header row 0.
    ''' </summary>
    Private Sub imprimeLista()
        Dim I As Integer
        For I = 1 To Tabla.Rows - 1

        Next I
    End Sub

    ''' <summary>
    ''' Locks first so the grid fill and its row events happen in browse state; the final call needs
    ''' the form to be an MDI child, since MdiParent is Nothing otherwise.
    ''' </summary>
    Private Sub frmProveedores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Bloquear()
        GeneraTabla()
        Me.MdiParent.Focus()
    End Sub
    ''' <summary>
    ''' Clears the fields and proposes the next number. The MAX query always returns exactly one
    ''' row, so the loop runs once. On an empty table MAX is NULL and the number becomes 00001;
    ''' otherwise, e.g. highest 00041 gives 42, which is passed to Rellena with width 5. The number
    ''' box stays enabled so the user can override it, and Guardar rejects duplicates.
    ''' </summary>
    Private Sub Nuevo()

        DesBloquear()
        btnEliminar.Enabled = False
        Limpiar()
        Dim dt As New DataSet
        ' Casting to Int means every stored NTransportista must be numeric text for this query to
        ' run.
        Dim da As New SqlClient.SqlDataAdapter("SELECT MAX(Cast(NTransportista as Int))+1 FROM Transportistas", Conexion)
        da.Fill(dt)
        For Each row As DataRow In dt.Tables(0).Rows
            If IsDBNull(row(0)) Then
                txtNProveedor.Text = "00001"
            Else
                txtNProveedor.Text = Rellena(row(0), 5)
            End If
            Numero = txtNProveedor.Text
        Next
        txtNProveedor.Enabled = True
        SetFocus2(txtNProveedor)

    End Sub
    ''' <summary>
    ''' Keeps whatever record the grid last loaded and disables the number box, which is what makes
    ''' Guardar take the UPDATE path.
    ''' </summary>
    Private Sub Modificar()

        DesBloquear()
        btnEliminar.Enabled = False
        txtNProveedor.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs the checks in order. Each failure shows a message, focuses the offending field and
    ''' exits, leaving the form in edit state. Only a successful insert or update falls through to
    ''' the reset at the end.
    ''' </summary>
    Private Sub Guardar()

        Dim Dt As DataSet
        Dt = New DataSet

        ' Comprobaciones
        ' Comprueba Número cumplimentado correctamente
        If Not Len(txtNProveedor.Text) = 5 Or CLng(txtNProveedor.Text + "0") <= 0 Then
            MsgBox("El campo Nº Transportista no está cumplimentado correctamente, el formato es de 5 cifras", MsgBoxStyle.Information)
            SetFocus2(txtNProveedor)
            Exit Sub
        End If
        ' Comprueba Nombre cumplimentado correctamente
        If Trim(txtNombre.Text) = "" Then
            MsgBox("El campo Nombre no está cumplimentado correctamente, debe tener un nombre", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' Name uniqueness is case-insensitive and excludes the record's own number, so saving a
        ' modified carrier under its unchanged name does not collide with itself.
        ConsultaSQL("SELECT NTransportista FROM Transportistas WHERE UPPER(Nombre)=UPPER('" & ComillasSQL(txtNombre.Text) & "') AND NTransportista<>'" & ComillasSQL(txtNProveedor.Text) & "'", Dt, 20)
        If Dt.Tables(0).Rows.Count > 0 Then
            MsgBox("Ya existe un transportista con el mismo nombre, cambielo para poder guardar", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' Comprueba CIF
        If Trim(txtCIF.Text) <> "" Then
            If Not ComprobarCIFNIF(txtCIF.Text) Then
                If MsgBox("El CIF o NIF es Incorrecto. Si se trata de un transportista español o residente, pulse 'No' y compruebe que sea correcto. En caso de un transportista extranjero pulse 'si'." & vbNewLine & "¿Desea seguir guardando el transportista?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    SetFocus2(txtCIF)
                    Exit Sub
                End If
            End If
        End If

        ' Ni hay ningun cliente con ese código si es nuevo
        If txtNProveedor.Enabled = True Then ' Quiere decir que es nuevo Proveedor
            ' The number is checked again here because the user may have changed the number Nuevo
            ' proposed.
            ConsultaSQL("SELECT NTransportista FROM Transportistas  WHERE NTransportista='" & ComillasSQL(txtNProveedor.Text) & "'", Dt, 20)
            If Dt.Tables(0).Rows.Count > 0 Then
                MsgBox("El Nº de Transportista introducido ya se encuentra en el sistema, cambielo y vuelva a guardar", MsgBoxStyle.Information)
                txtNProveedor.Focus()
                Exit Sub
            Else

                Dt.Clear()
                ' Column list and value list must stay in the same order and count (13 each); a
                ' mismatch would shift values into the wrong columns.
                GuardaDatos("Transportistas", "NTransportista,Nombre,Direccion,CPostal,CIF,Poblacion,Provincia,Pais," & _
                            "Telefono,Fax,Email,Web,ObsProveedor", "'" & ComillasSQL(txtNProveedor.Text) & "','" _
                            & ComillasSQL(txtNombre.Text) & "','" _
                            & ComillasSQL(txtDireccion.Text) & "','" _
                            & ComillasSQL(txtCP.Text) & "','" _
                            & ComillasSQL(txtCIF.Text) & "','" _
                            & ComillasSQL(txtPoblacion.Text) & "','" _
                            & ComillasSQL(txtProvincia.Text) & "','" _
                            & ComillasSQL(txtPais.Text) & "','" _
                            & ComillasSQL(txtTelefono.Text) & "','" _
                            & ComillasSQL(txtFax.Text) & "','" _
                            & ComillasSQL(txtEMail.Text) & "','" _
                            & ComillasSQL(txtWeb.Text) & "','" _
                           & ComillasSQL(txtObservaciones.Text) & "'")

            End If
        Else ' Es modificación
            ' The record is checked again before updating. If it has been deleted meanwhile, the
            ' user gets an error and the form stays in edit state.
            ConsultaSQL("SELECT NTransportista FROM Transportistas  WHERE NTransportista='" & ComillasSQL(txtNProveedor.Text) & "'", Dt, 20)
            If Dt.Tables(0).Rows.Count > 0 Then
                Dt.Clear()
                EjecutaSQL("UPDATE Transportistas SET " & _
                           "Nombre='" & ComillasSQL(txtNombre.Text) & "', " & _
                           "CIF='" & ComillasSQL(txtCIF.Text) & "', " & _
                           "Direccion='" & ComillasSQL(txtDireccion.Text) & "', " & _
                           "Poblacion='" & ComillasSQL(txtPoblacion.Text) & "', " & _
                           "Provincia='" & ComillasSQL(txtProvincia.Text) & "', " & _
                           "CPostal='" & ComillasSQL(txtCP.Text) & "', " & _
                           "Pais='" & ComillasSQL(txtPais.Text) & "', " & _
                           "Telefono='" & ComillasSQL(txtTelefono.Text) & "', " & _
                           "Fax='" & ComillasSQL(txtFax.Text) & "', " & _
                           "Email='" & ComillasSQL(txtEMail.Text) & "', " & _
                           "Web='" & ComillasSQL(txtWeb.Text) & "', " & _
                           "ObsProveedor='" & ComillasSQL(txtObservaciones.Text) & "' " & _
                           "WHERE NTransportista='" & ComillasSQL(txtNProveedor.Text) & "'")
            Else

                MsgBox("No existe el Transportista a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        ' Rebuilding the grid after a save puts renamed or new carriers in their name-ordered
        ' position.
        Bloquear()
        Limpiar()
        GeneraTabla()

    End Sub
    ''' <summary>
    ''' Discards edits without reloading anything, so the fields stay empty until a grid row is
    ''' selected again.
    ''' </summary>
    Private Sub Cancelar()

        Bloquear()
        Limpiar()
        SetFocus2(Tabla)

    End Sub

    ''' <summary>
    ''' Deletion is refused while any AlbaranesDevolucion row references this carrier through
    ''' CodTransportista. The number deleted is the one in the text box, i.e. the record last loaded
    ''' from the grid.
    ''' </summary>
    Private Sub Eliminar()

        Dim resp As Object
        resp = MsgBox("Desea eliminar el Transportista '" & txtNProveedor.Text & "'", MsgBoxStyle.YesNo)
        If resp = MsgBoxResult.Yes Then
            Dim Dt As New DataSet
            ConsultaSQL("SELECT * FROM AlbaranesDevolucion WHERE CodTransportista='" & ComillasSQL(txtNProveedor.Text) & "'", Dt, 20)
            If Dt.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar este transportista ya que hay Albaranes de Devolución hechos con el mismo", MsgBoxStyle.Exclamation)
            Else
                EjecutaSQL("DELETE Transportistas WHERE NTransportista='" & ComillasSQL(txtNProveedor.Text) & "'")
                ' Punto de partida
                Bloquear()
                Limpiar()
                GeneraTabla()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Browse state. Modificar and Eliminar stay disabled until a grid row is clicked, because
    ''' Tabla_ClickEvent enables them.
    ''' </summary>
    Private Sub Bloquear()

        DatosPro.Enabled = False
        Observaciones.Enabled = False
        Tabla1.Enabled = True
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnBuscar.Enabled = True
        btnLista.Enabled = True
        btnFicha.Enabled = True
        SetFocus2(Tabla)

    End Sub
    ''' <summary>
    ''' Edit state. Disabling the grid stops a row change from overwriting fields mid-edit. Eliminar
    ''' is enabled here, but Nuevo and Modificar immediately disable it again.
    ''' </summary>
    Private Sub DesBloquear()

        DatosPro.Enabled = True
        Observaciones.Enabled = True
        Tabla1.Enabled = False
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True
        btnBuscar.Enabled = False
        btnLista.Enabled = False
        btnFicha.Enabled = False

    End Sub
    ''' <summary>
    ''' Also empties txtNProveedor, so Guardar would fail its 5-character check until a number is
    ''' entered or a row is loaded.
    ''' </summary>
    Private Sub Limpiar()
        With Me
            .txtCIF.Text = ""
            .txtCP.Text = ""
            .txtDireccion.Text = ""
            .txtEMail.Text = ""
            .txtFax.Text = ""
            .txtNProveedor.Text = ""
            .txtNombre.Text = ""
            .txtObservaciones.Text = ""
            .txtPais.Text = ""
            .txtPoblacion.Text = ""
            .txtProvincia.Text = ""
            .txtTelefono.Text = ""
            .txtWeb.Text = ""
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch. Row 0 is the header and column 0 shows a running position.
    ''' Columns 1-6 come from the query in name order. Redraw is off while filling and turned back
    ''' on at the end.
    ''' </summary>
    Private Sub GeneraTabla()

        Dim da As SqlClient.SqlDataAdapter
        Dim Row As DataRow
        Dim I As Integer
        Dim Dt As New DataSet
        Tabla.Redraw = False ' Evita que sparezca el cursor
        Tabla.Cols = 7 ' El numero de columnas que va a tener la tabla
        Tabla.Rows = 1 ' El número de filas
        Tabla.TextMatrix(0, 0) = ">"
        Tabla.ColWidth(0) = 500
        Tabla.TextMatrix(0, 1) = "NºTransport."
        Tabla.ColWidth(1) = 1400
        Tabla.TextMatrix(0, 2) = "Nombre"
        Tabla.ColWidth(2) = 5000 ' El ancho de la columna
        Tabla.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        Tabla.TextMatrix(0, 3) = "Teléfono"
        Tabla.ColWidth(3) = 1500
        Tabla.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        Tabla.TextMatrix(0, 4) = "Fax"
        Tabla.ColWidth(4) = 1500
        Tabla.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        Tabla.TextMatrix(0, 5) = "Poblacion"
        Tabla.ColWidth(5) = 2000
        Tabla.ColAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        Tabla.TextMatrix(0, 6) = "Provincia"
        Tabla.ColWidth(6) = 2000
        Tabla.ColAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        da = New SqlClient.SqlDataAdapter("SELECT NTransportista,Nombre,Telefono,Fax,Poblacion,Provincia FROM Transportistas ORDER BY Nombre", Conexion)
        da.Fill(Dt)

        ' One extra row for the header; with no carriers only the header remains, and
        ' SeleccionaFila then does nothing.
        Tabla.Rows = Dt.Tables(0).Rows.Count + 1

        I = 1
        For Each Row In Dt.Tables(0).Rows

            Tabla.TextMatrix(I, 0) = I
            ' Column 1 holds the key that Tabla_ClickEvent and the search use to find the record,
            ' so it must stay in this column.
            Tabla.TextMatrix(I, 1) = ExtraeCampo(Row(0), "", "dd/MM/yy") 'Nº Transportista
            Tabla.TextMatrix(I, 2) = ExtraeCampo(Row(1), "", "dd/MM/yy") 'Nombre
            Tabla.TextMatrix(I, 3) = ExtraeCampo(Row(2), "", "dd/MM/yy") 'Telefono
            Tabla.TextMatrix(I, 4) = ExtraeCampo(Row(3), "", "dd/MM/yy") 'Fax
            Tabla.TextMatrix(I, 5) = ExtraeCampo(Row(4), "", "dd/MM/yy") 'Poblacion
            Tabla.TextMatrix(I, 6) = ExtraeCampo(Row(5), "", "dd/MM/yy") 'Provincia
            I = I + 1
        Next
        Tabla.Redraw = True
        SeleccionaFila()
        SetFocus2(Tabla)

    End Sub

    ''' <summary>
    ''' The number, telephone and fax boxes pass 1 to FormatoTextBox; every other box passes 55.
    ''' </summary>
    Private Sub txtNProveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNProveedor.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)

    End Sub
    Private Sub txtDireccion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtPoblacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPoblacion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtPais_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPais.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEMail.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtWeb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeb.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtProvincia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProvincia.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtTelefono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefono.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCP.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtCIF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCIF.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Forwards row changes, including keyboard navigation and code setting Tabla.Row, to the click
    ''' handler, so the fields always follow the current row.
    ''' </summary>
    Private Sub Tabla_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.RowColChange
        Tabla_ClickEvent(sender, e)
    End Sub
    ''' <summary>
    ''' The Static Evento guard keeps a nested call, raised while a record is loading, from running
    ''' a second query. It is reset only at the end, so an exception during Fill leaves it set and
    ''' later calls only enable the buttons.
    ''' </summary>
    Private Sub Tabla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.ClickEvent
        Static Evento As Boolean
        Dim da As SqlClient.SqlDataAdapter
        Dim Dt As New DataSet
        Dim Row As DataRow
        ' Row 0 is the header and has no record behind it.
        If Tabla.Row < 1 Then Exit Sub
        ' These buttons are enabled before the guard check, so even a call that exits early leaves
        ' Modificar and Eliminar available.
        btnModificar.Enabled = True
        btnEliminar.Enabled = True

        If Evento Then Exit Sub
        Evento = True
        da = New SqlClient.SqlDataAdapter("SELECT NTransportista,Nombre,CIF,Direccion,Poblacion,Provincia,CPostal,Pais,Telefono,Fax,EMail,Web,ObsProveedor" & _
                                          " FROM Transportistas" & _
                                          " WHERE NTransportista='" & ComillasSQL(Tabla.TextMatrix(Tabla.Row, 1)) & "' ORDER BY Nombre", Conexion)
        da.Fill(Dt)
        If Dt.Tables(0).Rows.Count > 0 Then
            For Each Row In Dt.Tables(0).Rows
                txtNProveedor.Text = ExtraeCampo(Row(0), "", "dd/MM/yy") ' Nº de Cliente
                txtNombre.Text = ExtraeCampo(Row(1), "", "dd/MM/yy") 'Nombre
                txtCIF.Text = ExtraeCampo(Row(2), "", "dd/MM/yy") ' CIF
                txtDireccion.Text = ExtraeCampo(Row(3), "", "dd/MM/yy") 'Direccion
                txtPoblacion.Text = ExtraeCampo(Row(4), "", "dd/MM/yy") 'Poblacion
                txtProvincia.Text = ExtraeCampo(Row(5), "", "dd/MM/yy") 'Provincia
                txtCP.Text = ExtraeCampo(Row(6), "", "dd/MM/yy") 'C. P.
                txtPais.Text = ExtraeCampo(Row(7), "", "dd/MM/yy") 'Pais
                txtTelefono.Text = ExtraeCampo(Row(8), "", "dd/MM/yy") 'Telefono
                txtFax.Text = ExtraeCampo(Row(9), "", "dd/MM/yy") 'Fax
                txtEMail.Text = ExtraeCampo(Row(10), "", "dd/MM/yy") ' E-Mail
                txtWeb.Text = ExtraeCampo(Row(11), "", "dd/MM/yy") 'WEB
                txtObservaciones.Text = ExtraeCampo(Row(12), "", "dd/MM/yy") 'Observaciones

            Next
            btnEliminar.Enabled = True
        Else
            ' The row no longer matches a stored carrier, so the fields are cleared and deletion
            ' is disabled; Modificar stays enabled.
            Limpiar()
            btnEliminar.Enabled = False
        End If
        Evento = False

    End Sub

    ''' <summary>
    ''' Makes the current row the row where the selection ends and stretches ColSel to the last
    ''' column, giving a single full-row highlight; it needs at least one data row.
    ''' </summary>
    Private Sub SeleccionaFila()
        If Tabla.Rows > 1 Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
    Private Sub Tabla_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles Tabla.MouseMoveEvent
        ' While the left button is held and a drag has moved RowSel, snaps the current row to it.
        ' This keeps one full row selected, and the row change loads that record through
        ' RowColChange.
        If e.button = 1 And Not Tabla.Row = Tabla.RowSel Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
    Private Sub txtNProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNProveedor.LostFocus
        ' Passes the number to RellenaCar with width 5 and "0" each time the box loses focus,
        ' before Guardar applies its 5-character check.
        txtNProveedor.Text = RellenaCar(txtNProveedor.Text, 5, "0")
    End Sub
    Private Sub frmProveedores_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Hands each typed character's code to Tabular.
        Tabular(Asc(e.KeyChar))
    End Sub

    Private Sub frmProveedores_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Reapplied on every resize, so the control box is turned off again whenever the form's
        ' size changes.
        ControlBox = False
    End Sub

    Private Sub frmProveedores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim boton As ToolBarButton = Nothing

        ' Shortcuts act only without Shift. Each one checks that its toolbar button is Enabled and
        ' Visible, so the keys follow the same browse/edit state as the toolbar. F6 and F7 only
        ' pick their button and run nothing.
        Select Case e.Shift
            Case False
                Select Case e.KeyCode
                    Case Keys.F2                    ' Nuevo
                        boton = btnNuevo
                        If boton IsNot Nothing Then
                            If boton.Enabled And boton.Visible Then
                                Nuevo()
                            End If
                        End If
                    Case Keys.F3                    ' Modificar
                        boton = btnModificar
                        If boton IsNot Nothing Then
                            If boton.Enabled And boton.Visible Then
                                Modificar()
                            End If
                        End If
                    ' Escape cancels while editing (Deshacer enabled), otherwise it closes the
                    ' form.
                    Case Keys.Escape
                        If btnDeshacer.Enabled Then     ' Deshacer
                            boton = btnDeshacer
                            If boton IsNot Nothing Then
                                If boton.Enabled And boton.Visible Then
                                    Cancelar()
                                End If
                            End If
                        Else                            ' Salir
                            boton = btnCerrar
                            If boton IsNot Nothing Then
                                If boton.Enabled And boton.Visible Then
                                    Me.Close()
                                End If
                            End If
                        End If
                    Case Keys.F4                    ' Guardar
                        boton = btnGuardar
                        If boton IsNot Nothing Then
                            If boton.Enabled And boton.Visible Then
                                Guardar()
                            End If
                        End If
                    Case Keys.F5                    ' Eliminar
                        boton = btnEliminar
                        If boton IsNot Nothing Then
                            If boton.Enabled And boton.Visible Then
                                Eliminar()
                            End If
                        End If
                    Case Keys.F6                    ' Lista
                        boton = btnLista
                    Case Keys.F7                    ' Ficha
                        boton = btnFicha
                    Case Keys.F8                    ' Buscar
                        boton = btnBuscar
                        If boton IsNot Nothing Then
                            If boton.Enabled And boton.Visible Then
                                ' Same search flow as toolbar position 12: the last matching row
                                ' becomes current, and focus returns to the grid.
                                Dim dlg As New dlgBuscarTransportista()
                                dlg.Owner = Me
                                dlg.ShowDialog()
                                If NProveedor_ <> "" Then
                                    Dim Selec As Long
                                    For Selec = 1 To Tabla.Rows - 1
                                        If Tabla.TextMatrix(Selec, 1) = NProveedor_ Then Tabla.Row = Selec
                                    Next Selec
                                    SeleccionaFila()
                                End If
                                SetFocus2(Tabla)
                            End If
                        End If
                End Select
        End Select
    End Sub
End Class
