' Maintains the contacts of one supplier in the ContactosProveedores table, where the supplier key
' is the public NProveedor field read by every query. On load the form locks the edit boxes and
' fills the grid, and picking a grid row loads that contact into the text boxes. The toolbar and
' the F2–F6 keys call the same private actions, which switch between a browsing state (Bloquear)
' and an editing state (DesBloquear). Saving deletes any row with the same supplier and contact
' number and then inserts the box values, so one path serves both new and modified contacts; each
' save or delete rebuilds the grid.
Partial Public Class dlgContactosPro

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Actions are chosen by the button's position in the toolbar, not by the button object;
    ''' indexes not listed, such as 0 and 2, do nothing. The KeyDown handler checks the Enabled
    ''' state of the same indexes 3 to 7, so reordering buttons means changing both handlers.
    ''' </summary>
    Private Sub BarraContactosPro_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraContactosPro.ButtonClick
        Select Case BarraContactosPro.Buttons.IndexOf(e.Button)
            Case 1 '   cerrar
                Me.Close()
            Case 3 '   nuevo
                Nuevo()
            Case 4 '   modificar
                Modificar()
            Case 5 '   guardar
                Guardar()
            Case 6 '   deshacer
                Cancelar()
            Case 7 '   eliminar
                Eliminar()
            Case 8
            Case 9
            Case 10

        End Select
    End Sub

    Private Sub dlgContactosPro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
        ' Locking comes before filling the grid so the form opens in browsing state with Modificar
        ' and Eliminar disabled until a row is picked.
        Bloquear()
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Unlocks and clears the boxes, then proposes the next contact number for this supplier.
    ''' Example: if the highest existing NContacto is 7, the query returns 8, which goes through
    ''' RellenaCar with 3 and "0".
    ''' </summary>
    Private Sub Nuevo()
        Dim DatosDA As SqlClient.SqlDataAdapter
        Dim DatosDS As DataSet = New DataSet
        DesBloquear()
        btnEliminar.Enabled = False
        txtNombre.Focus()
        Limpiar()
        'Calculamos el siguiente numero del contacto
        DatosDA = New SqlClient.SqlDataAdapter("SELECT MAX(NContacto)+1 FROM ContactosProveedores WHERE NProveedor=@NProveedor", Comun.Conexion)
        ' A null NProveedor is sent as an empty string, so the query then matches only rows stored
        ' with an empty supplier key.
        DatosDA.SelectCommand.Parameters.AddWithValue("@NProveedor", If(NProveedor, ""))
        DatosDA.Fill(DatosDS)
        '   existencia
        Dim DatosDR As DataRow
        ' MAX with no GROUP BY returns exactly one row, so this loop runs once; the value is
        ' DBNull when the supplier has no contacts yet, giving "001".
        For Each DatosDR In DatosDS.Tables(0).Rows
            If IsDBNull(DatosDR(0)) Then
                txtNContacto.Text = "001"
            Else
                txtNContacto.Text = RellenaCar(ExtraeCampo(DatosDR(0), "1", "dd/MM/yy"), 3, "0")
            End If
            Numero = txtNContacto.Text
        Next
    End Sub

    ''' <summary>
    ''' The contact number box is disabled so the key cannot change, which keeps Guardar's delete
    ''' and insert aimed at the same row.
    ''' </summary>
    Private Sub Modificar()
        DesBloquear()
        btnEliminar.Enabled = False
        txtNContacto.Enabled = False
        txtNombre.Focus()
        txtNombre.SelectionStart = 0
        txtNombre.SelectionLength = Len(txtNombre.Text)
    End Sub

    ''' <summary>
    ''' If EnBlanco reports the name as empty, nothing is written and the form stays in editing
    ''' state.
    ''' </summary>
    Private Sub Guardar()
        'Comprobar datos
        If EnBlanco(txtNombre, "el nombre del contacto") Then Exit Sub
        ' Removing the existing row first lets the insert below act as an update for a modified
        ' contact; for a new number it deletes nothing. Single quotes are doubled because the
        ' values are joined straight into the SQL text.
        EjecutaSQL("delete from ContactosProveedores where NProveedor='" & Replace(NProveedor, "'", "''") & "' and NContacto='" & _
                    Replace(txtNContacto.Text, "'", "''") & "'", True)
        'Guardar datos
        GuardaDatos("ContactosProveedores", "NProveedor,NContacto,Contacto,Cargo,Telefono,Email,ObsContacto", _
                    "'" & Replace(NProveedor, "'", "''") & "','" & Replace(txtNContacto.Text, "'", "''") & "','" & Replace(txtNombre.Text, "'", "''") & "','" & Replace(txtCargo.Text, "'", "''") & _
                    "','" & Replace(txtTelefono.Text, "'", "''") & "','" & Replace(txtEmail.Text, "'", "''") & "','" & _
                    Replace(txtObservaciones.Text, "'", "''") & "'")
        'Finalizar (bloquear, limpiar, tabla)
        Bloquear()
        Limpiar()
        ' Rebuilding the grid makes the new or changed contact visible in name order.
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Discards edits by only resetting the form; the database is not touched.
    ''' </summary>
    Private Sub Cancelar()
        Bloquear()
        Limpiar()
    End Sub

    Private Sub Eliminar()
        Dim Resp

        Resp = MsgBox("Desea eliminar el contacto '" & txtNContacto.Text & "'", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            ' The delete matches both contact number and supplier, because contact numbers restart
            ' for each supplier.
            EjecutaSQL("DELETE ContactosProveedores WHERE NContacto='" & Replace(txtNContacto.Text, "'", "''") & "' AND NProveedor='" & Replace(NProveedor, "'", "''") & "'", True)
            Bloquear()
            Limpiar()
            GeneraTabla()
        End If
    End Sub

#Region " Bloquear - DesBloquear - Limpiar "

    ''' <summary>
    ''' Browsing state: the grid is usable and only Nuevo and Lista are on. Modificar and Eliminar
    ''' are turned back on by Tabla_ClickEvent when a data row is picked.
    ''' </summary>
    Private Sub Bloquear()
        'datos
        Datos.Enabled = False
        Observaciones.Enabled = False
        Tabla1.Enabled = True
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnLista.Enabled = True
    End Sub

    ''' <summary>
    ''' Editing state: the grid is disabled so a row click cannot overwrite the boxes mid-edit.
    ''' Eliminar is enabled here, but Nuevo and Modificar switch it off right after calling this.
    ''' </summary>
    Private Sub DesBloquear()
        'datos
        Datos.Enabled = True
        Observaciones.Enabled = True
        Tabla1.Enabled = False
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True
        btnLista.Enabled = False
    End Sub

    Private Sub Limpiar()
        With Me
            .txtNContacto.Text = ""
            .txtNombre.Text = ""
            .txtCargo.Text = ""
            .txtTelefono.Text = ""
            .txtEmail.Text = ""
            .txtObservaciones.Text = ""
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the grid from scratch: row 0 is the header and each contact takes one row below it.
    ''' Example: three contacts give Rows = 4, with data in rows 1 to 3 and column 0 holding the
    ''' running number 1, 2, 3.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim DatosDS As New DataSet
        Dim DatosDA As SqlClient.SqlDataAdapter

        Tabla.Cols = 4
        Tabla.Rows = 1
        Tabla.set_TextMatrix(0, 0, ">")
        Tabla.set_ColWidth(0, 500)
        Tabla.set_TextMatrix(0, 1, "NºContacto")
        Tabla.set_ColWidth(1, 1200)
        Tabla.set_TextMatrix(0, 2, "Contacto")
        Tabla.set_ColWidth(2, 4200)
        Tabla.set_ColAlignment(2, 1)
        Tabla.set_TextMatrix(0, 3, "Teléfono")
        Tabla.set_ColWidth(3, 1600)

        ' Sorted by contact name, so grid order is not contact number order.
        DatosDA = New SqlClient.SqlDataAdapter("SELECT NContacto,Contacto,Telefono FROM ContactosProveedores WHERE NProveedor=@NProveedor ORDER BY Contacto", Comun.Conexion)
        DatosDA.SelectCommand.Parameters.AddWithValue("@NProveedor", If(NProveedor, ""))
        DatosDA.Fill(DatosDS)
        '   daset
        Tabla.Rows = DatosDS.Tables(0).Rows.Count + 1
        Dim i As Integer = 1
        Dim DatosDR As DataRow
        For Each DatosDR In DatosDS.Tables(0).Rows
            Tabla.set_TextMatrix(i, 0, i)
            Tabla.set_TextMatrix(i, 1, ExtraeCampo(DatosDR(0), "", "dd/MM/yy"))
            Tabla.set_TextMatrix(i, 2, ExtraeCampo(DatosDR(1), "", "dd/MM/yy"))
            Tabla.set_TextMatrix(i, 3, ExtraeCampo(DatosDR(2), "", "dd/MM/yy"))
            i += 1
        Next
        '  para que se coloque bien la fila
        SeleccionaFila()
    End Sub

#Region " Formateo de cajas de texto "


    Private Sub txtNContacto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNContacto.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCargo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCargo.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtTelefono_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefono.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

#End Region

#Region " Tabla "

    ''' <summary>
    ''' Ignores changes when only the header row exists, moves the cursor off the header onto row 1,
    ''' widens the selection to the whole row and then loads that contact, so keyboard navigation
    ''' behaves like a click.
    ''' </summary>
    Private Sub Tabla_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.RowColChange
        If Tabla.Rows <= 1 Then Exit Sub

        Evento = False
        If Tabla.Row = 0 Then Tabla.Row = 1
        Tabla.ColSel = Tabla.Cols - 1
        Evento = True
        Tabla_ClickEvent(sender, e)
    End Sub

    ''' <summary>
    ''' Loads the contact whose number is in column 1 of the current grid row. The Static Estoy flag
    ''' lasts across calls; while a load is running, a nested call only enables the buttons and
    ''' returns.
    ''' </summary>
    Private Sub Tabla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.ClickEvent
        Dim DatosDA As SqlClient.SqlDataAdapter
        Dim DatosDS As DataSet = New DataSet
        Static Estoy As Boolean = False

        ' Row 0 is the header, so clicks there load nothing.
        If Tabla.Row < 1 Then Exit Sub

        btnModificar.Enabled = True
        btnEliminar.Enabled = True
        If Estoy = True Then Exit Sub
        Estoy = True
        Try
        'En principio, la fila # 1 será la número 01, ya que cg el proveedor no
        'se usa, y no hay NORDR que valga
        DatosDA = New SqlClient.SqlDataAdapter("SELECT NContacto,Contacto,Cargo,Telefono,EMail,ObsContacto " & _
            "FROM ContactosProveedores WHERE NContacto=@NContacto" & _
            " AND NProveedor=@NProveedor ORDER BY Contacto", Comun.Conexion)
        DatosDA.SelectCommand.Parameters.AddWithValue("@NContacto", If(Tabla.get_TextMatrix(Tabla.Row, 1), ""))
        DatosDA.SelectCommand.Parameters.AddWithValue("@NProveedor", If(NProveedor, ""))

        DatosDA.Fill(DatosDS)
        If DatosDS.Tables(0).Rows.Count > 0 Then
            '   existencia
            Dim DatosDR As DataRow
            For Each DatosDR In DatosDS.Tables(0).Rows
                txtNContacto.Text = ExtraeCampo(DatosDR(0), "", "dd/MM/yy")
                txtNombre.Text = ExtraeCampo(DatosDR(1), "", "dd/MM/yy")
                txtCargo.Text = ExtraeCampo(DatosDR(2), "", "dd/MM/yy")
                txtTelefono.Text = ExtraeCampo(DatosDR(3), "", "dd/MM/yy")
                txtEmail.Text = ExtraeCampo(DatosDR(4), "", "dd/MM/yy")
                txtObservaciones.Text = ExtraeCampo(DatosDR(5), "", "dd/MM/yy")
            Next
            btnEliminar.Enabled = True
        Else    'no existe (no hay filas)
            Limpiar()
            btnEliminar.Enabled = False
        End If
        Catch
            Limpiar()
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
            Throw
        Finally
            ' Resetting the flag in Finally keeps a failed load from blocking every later click.
            Estoy = False
        End Try
    End Sub

    ''' <summary>
    ''' With data rows present, puts the current row on the selected row and extends the selection
    ''' to the last column, highlighting the whole row; with only the header it does nothing.
    ''' </summary>
    Private Sub SeleccionaFila()
        If Tabla.Rows > 1 Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub

    Private Sub Tabla_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles Tabla.MouseMoveEvent
        ' While the left button drags, the current row follows the selection so the highlighted
        ' row and the row loaded by a click stay the same.
        If e.button = 1 And Tabla.Row <> Tabla.RowSel Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
#End Region

#Region " Seleccion del Contenido de las Cajas de Texto "

    Private Sub txtNContacto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNContacto.GotFocus
        ' Selecting all the text on focus lets typing replace the old value; sender is Object, so
        ' these members are resolved at run time.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtCargo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCargo.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtTelefono_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefono.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtObservaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

#End Region

    Private Sub dlgContactosPro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Tabular(Asc(e.KeyChar)) '   pulsando intro se, salta al siguiente Window's control
    End Sub

    Private Sub Tabla1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla1.Enter

    End Sub

    ''' <summary>
    ''' Shortcuts check the matching toolbar button's Enabled state, so they follow the same
    ''' browsing and editing rules as the toolbar. Escape closes at once without saving.
    ''' </summary>
    Private Sub dlgContactosPro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F2 'nuevo
                If BarraContactosPro.Buttons(3).Enabled Then Nuevo()
            Case Keys.F3  'modificar
                If BarraContactosPro.Buttons(4).Enabled Then Modificar()
            Case Keys.F4   'guardar
                If BarraContactosPro.Buttons(5).Enabled Then Guardar()
            Case Keys.F5   'cancelar
                If BarraContactosPro.Buttons(6).Enabled Then Cancelar()
            Case Keys.F6 'eliminar
                If BarraContactosPro.Buttons(7).Enabled Then Eliminar()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Evento As Boolean
    ''' <summary>
    ''' Holds the contact number proposed by the last Nuevo call.
    ''' </summary>
    Private Numero As String
    ''' <summary>
    ''' Set by the caller before the form loads; every query and statement in this class is limited
    ''' to this supplier.
    ''' </summary>
    Public NProveedor As String
End Class
