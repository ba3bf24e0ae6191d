' Dialog for keeping the contacts of one customer: a grid lists that customer's rows from
' ContactosClientes, and a set of text boxes edits one row at a time. The toolbar buttons and the
' F2 to F6 keys call the same Nuevo, Modificar, Guardar, Cancelar and Eliminar routines. Bloquear
' and DesBloquear switch between browsing (grid usable, fields locked) and editing. Clicking or
' moving in the grid loads the chosen row into the fields through Tabla_ClickEvent. Throughout, a
' contact is identified by the pair NCliente plus NContacto, and every query is built by
' concatenation with single quotes doubled.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Class dlgContactosCliente

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Evento As Boolean
    Private Numero As String
    ''' <summary>
    ''' Customer code that every query filters on; the caller must set it before the form loads,
    ''' because the Load handler already fills the grid with it.
    ''' </summary>
    Public NCliente As String
    Private Sub BarraContactosCli_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraContactosCli.ButtonClick
        ' The index of the clicked button picks the action; 8, 9 and 10 do nothing, and indexes
        ' not listed fall through silently.
        Select Case BarraContactosCli.Buttons.IndexOf(e.Button)
            Case 1
                '--> Cerrar
                Me.Close()
            Case 3
                '--> Nuevo
                Nuevo()
            Case 4
                '--> Modificar
                Modificar()
            Case 5
                '--> Guardar
                Guardar()
            Case 6
                '--> Cancelar
                Cancelar()
            Case 7
                '--> Eliminar
                Eliminar()
            Case 8
            Case 9
                '-->lista
            Case 10
        End Select
    End Sub
    Private Sub dlgContactosCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: the style is applied first, then the form enters browsing mode, and only
        ' then is the grid filled for NCliente.
        CambiarEstilo(Me)
        Bloquear()
        GeneraTabla()
    End Sub
    Private Sub Nuevo()
        ' DesBloquear enables Eliminar, so it is switched off again straight after; a record that
        ' is not yet saved cannot be deleted.
        DesBloquear()
        btnEliminar.Enabled = False
        txtNombre.Focus()
        Limpiar()
        Dim DtsDoc As New DataSet
        Dim AdpDoc As SqlDataAdapter
        ' Proposes the next contact number for this customer; for example, if the highest existing
        ' NContacto is 7, the query returns 8.
        AdpDoc = New SqlDataAdapter("SELECT MAX(NContacto)+1 FROM ContactosClientes WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", Conexion)
        AdpDoc.Fill(DtsDoc)
        Dim Reg As DataRow
        ' An aggregate query returns exactly one row, so this loop runs once; MAX over no rows
        ' gives NULL, which means the customer has no contacts yet and numbering starts at "001".
        For Each Reg In DtsDoc.Tables(0).Rows()
            If IsDBNull(Reg(0)) Then
                txtNContacto.Text = "001"
            Else
                ' The computed value goes through RellenaCar with 3 and "0", the same call
                ' txtNContacto_LostFocus uses, so generated and typed numbers are formatted alike.
                txtNContacto.Text = CStr(RellenaCar(CStr(ExtraeCampo(Reg(0), "1", "dd/MM/yy")), 3, "0"))
            End If
            Numero = txtNContacto.Text
        Next
    End Sub

    Private Sub Modificar()
        DesBloquear()
        btnEliminar.Enabled = False
        ' The number is locked while editing because Guardar deletes and re-inserts by NContacto;
        ' changing it would add a new row and leave the old one in place.
        txtNContacto.Enabled = False
        txtNombre.Focus()
        '-->coloco el foco y seleccion el txt de nombre del cargo
        txtNombre.SelectionStart = 0
        txtNombre.SelectionLength = Len(txtNombre.Text)
    End Sub

    Private Sub Guardar()
        ' Nothing is written when EnBlanco reports the name as blank.
        If EnBlanco(txtNombre, "el nombre del contacto") Then Exit Sub
        '-->Borramos los registros q coincidan con algun campo clave
        EjecutaSQL("delete from ContactosClientes where NCliente='" & Replace(NCliente, "'", "''") & "' and NContacto='" & Replace(txtNContacto.Text, "'", "''") & "'", True)
        ' The column list and the value list must stay in the same order; each text box value has
        ' its quotes doubled like the key fields.
        GuardaDatos("ContactosClientes", "NCliente,NContacto,Contacto,Cargo,Telefono,Email,ObsContacto", "'" & Replace(NCliente, "'", "''") & "','" & Replace(txtNContacto.Text, "'", "''") & "','" & Replace(txtNombre.Text, "'", "''") & "','" & Replace(txtCargo.Text, "'", "''") & "','" & Replace(txtTelefono.Text, "'", "''") & "','" & Replace(txtEmail.Text, "'", "''") & "','" & Replace(txtObservaciones.Text, "'", "''") & "'")
        Bloquear()
        Limpiar()
        GeneraTabla()
    End Sub

    Private Sub Cancelar()
        Bloquear()
        Limpiar()
    End Sub

    Private Sub Eliminar()
        Dim l As Object
        ' The prompt shows the raw contact number; the delete runs only when the user answers Yes,
        ' otherwise nothing changes.
        l = MsgBox("Desea eliminar el contacto '" & txtNContacto.Text & "'", MsgBoxStyle.YesNo)
        If l = MsgBoxResult.Yes Then
            EjecutaSQL("delete from ContactosClientes where NCliente='" & Replace(NCliente, "'", "''") & "' and NContacto='" & Replace(txtNContacto.Text, "'", "''") & "'", True)
            Bloquear()
            Limpiar()
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Browsing mode: fields locked, grid usable, only Nuevo and Lista active; Modificar and
    ''' Eliminar stay off until Tabla_ClickEvent loads a row.
    ''' </summary>
    Private Sub Bloquear()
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
    ''' Editing mode, the mirror of Bloquear; the grid is disabled so a click cannot overwrite the
    ''' fields while they are being edited.
    ''' </summary>
    Private Sub DesBloquear()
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

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call, with a header row at index 0 and one row per
    ''' contact sorted by name; for example, 3 contacts give Rows = 4, with data in rows 1 to 3.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim DtsTab As New DataSet
        Dim AdpTab As SqlDataAdapter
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
        AdpTab = New SqlDataAdapter("SELECT NContacto,Contacto,Telefono FROM ContactosClientes WHERE NCliente='" & Replace(NCliente, "'", "''") & "' ORDER BY Contacto", Conexion)
        AdpTab.Fill(DtsTab)
        Tabla.Rows = DtsTab.Tables(0).Rows.Count + 1
        Dim FilaActual As Integer = 1
        Dim Reg As DataRow
        For Each Reg In DtsTab.Tables(0).Rows()
            ' Column 0 is just a running counter; column 1 holds NContacto, which Tabla_ClickEvent
            ' reads back to find the record.
            Tabla.set_TextMatrix(FilaActual, 0, CStr(FilaActual))
            Tabla.set_TextMatrix(FilaActual, 1, ExtraeCampo(Reg(0), "", "dd/MM/yy"))
            Tabla.set_TextMatrix(FilaActual, 2, ExtraeCampo(Reg(1), "", "dd/MM/yy"))
            Tabla.set_TextMatrix(FilaActual, 3, ExtraeCampo(Reg(2), "", "dd/MM/yy"))
            FilaActual = FilaActual + 1
        Next
        SeleccionaFila()
    End Sub

    Private Sub txtNContacto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNContacto.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtCargo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCargo.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtTelefono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefono.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    ''' <summary>
    ''' With only the header row there is nothing to select, so the handler leaves early.
    ''' </summary>
    Private Sub Tabla_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.RowColChange
        If Tabla.Rows <= 1 Then Exit Sub
        Evento = False
        '-->Si el nº de fila es 0 lo ponemos a 1 para que no de error al seleccionar la fila
        If Tabla.Row = 0 Then
            Tabla.Row = 1
        End If
        ' Extending the selection to the last column highlights the whole row, and the click
        ' handler is then called so that moving with the keyboard also loads the row.
        Tabla.ColSel = Tabla.Cols - 1
        Evento = True
        Tabla_ClickEvent(sender, e)
    End Sub
    ''' <summary>
    ''' Re-entry guard for Tabla_ClickEvent: while one load is filling the text boxes, a nested call
    ''' only refreshes the button states.
    ''' </summary>
    Dim SwDescrip As Boolean
    Private Sub Tabla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.ClickEvent
        Dim DtsCO As New DataSet
        Dim AdpCO As SqlDataAdapter
        ' Row 0 is the header, so a click there loads nothing.
        If Tabla.Row < 1 Then Exit Sub
        btnModificar.Enabled = True
        btnEliminar.Enabled = True
        If SwDescrip Then Exit Sub
        SwDescrip = True
        Dim Reg As DataRow
        ' Looks the record up by the number shown in column 1 of the current row together with
        ' NCliente.
        AdpCO = New SqlDataAdapter("SELECT NContacto,Contacto,Cargo,Telefono,EMail,ObsContacto FROM ContactosClientes WHERE NContacto='" & Replace(Tabla.get_TextMatrix(Tabla.Row, 1), "'", "''") & "' AND NCliente='" & Replace(NCliente, "'", "''") & "' ORDER BY Contacto", Conexion)
        AdpCO.Fill(DtsCO)
        If DtsCO.Tables(0).Rows.Count > 0 Then
            For Each Reg In DtsCO.Tables(0).Rows()
                txtNContacto.Text = ExtraeCampo(Reg(0), "", "dd/MM/yy")
                txtNombre.Text = ExtraeCampo(Reg(1), "", "dd/MM/yy")
                txtCargo.Text = ExtraeCampo(Reg(2), "", "dd/MM/yy")
                txtTelefono.Text = ExtraeCampo(Reg(3), "", "dd/MM/yy")
                txtEmail.Text = ExtraeCampo(Reg(4), "", "dd/MM/yy")
                txtObservaciones.Text = ExtraeCampo(Reg(5), "", "dd/MM/yy")
            Next
            btnEliminar.Enabled = True
        Else
            ' If the row no longer exists in the table, the fields are cleared and deletion is
            ' disabled.
            Limpiar()
            btnEliminar.Enabled = False
        End If
        SwDescrip = False
    End Sub
    Private Sub SeleccionaFila()
        If Tabla.Rows > 1 Then
            ' Collapses the selection onto the current row and spans all columns, but only when
            ' data rows exist.
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
    Private Sub Tabla_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles Tabla.MouseMoveEvent
        ' While the left button is held, the selection is kept to a single full row even when the
        ' mouse is dragged across others.
        If e.button = 1 And Tabla.Row <> Tabla.RowSel Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
    Private Sub txtNContacto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNContacto.GotFocus
        '-->Seleccionar el texto del campo

        sender.SelectionStart = 0
        ' sender is typed as Object; these property calls rely on late binding, which Option
        ' Strict Off allows.
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        '-->Seleccionar el texto del campo

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub txtCargo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCargo.GotFocus
        '-->Seleccionar el texto del campo

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        '-->Seleccionar el texto del campo

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub txtTelefono_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefono.GotFocus
        '-->Seleccionar el texto del campo

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub txtObservaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.GotFocus
        '-->Seleccionar el texto del campo

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub dlgContactosCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Passes the character code of every key typed on the form to Tabular.
        Tabular(Asc(e.KeyChar))
    End Sub
    Private Sub dlgContactosCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Each shortcut checks Enabled on the toolbar button at the same index ButtonClick uses,
        ' so a key does nothing when its button is disabled in the current mode.
        Select Case e.KeyCode
            Case Keys.F2
                '-->nuevo
                If BarraContactosCli.Buttons(3).Enabled = True Then Nuevo()
            Case Keys.F3
                '-->Modificar contacto
                If BarraContactosCli.Buttons(4).Enabled = True Then Modificar()
            Case Keys.F4
                '-->Guardar
                If BarraContactosCli.Buttons(5).Enabled = True Then Guardar()
            Case Keys.F5
                '-->Cancelar
                If BarraContactosCli.Buttons(6).Enabled = True Then Cancelar()
            Case Keys.F6
                '-->Eliminar
                If BarraContactosCli.Buttons(7).Enabled = True Then Eliminar()
            Case Keys.Escape
                '-->Cerrar
                Me.Close()
        End Select
    End Sub

    Private Sub txtNContacto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNContacto.LostFocus
        ' A typed number goes through the same RellenaCar(…, 3, "0") call Nuevo applies, so the
        ' key Guardar uses has the same format as a generated one.
        txtNContacto.Text = RellenaCar(txtNContacto.Text, 3, "0")
    End Sub

End Class
