''' <summary>
''' Lookup dialog that lets the user filter a list of users, customers, suppliers, treatments,
''' countries, provinces or towns by name and code, and pick one row. The caller sets TipoBuscador
''' (and, for the location types, Cargar, NPais and NProvincia) before showing the form, then reads
''' Codigo and Nombre after it closes. Typing in either filter box restarts Timer1, and its tick
''' runs RedibujaTabla once, so the query runs after a pause in typing rather than on every
''' keystroke. Every accept path (toolbar, F4, Enter on the list, double-click) copies sub-items 1
''' and 2 of the single selected row into Codigo and Nombre and closes the form.
''' </summary>
Public Class dlgBuscador
    Public TipoBuscador As String = "USUARIOS"
    ''' <summary>
    ''' Stays empty unless a row is accepted, because Load clears it and the cancel and Escape paths
    ''' never fill it, so callers can treat empty as cancelled.
    ''' </summary>
    Public Codigo As String = ""
    Public Nombre As String = ""
    Public NClienteTratamiento As String = ""
    ' Países, provincias (7) y poblaciones (12): Cargar lista todo aunque no haya filtro; NPais y NProvincia acotan la lista.
    Public Cargar As Boolean, NPais, NProvincia As String

    'Variales necesarios para controlar el Orden de la Lista
    Dim OrdenarFilas As New ListViewColumnSorter

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub BarraBuscarCli_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarCli.ButtonClick

        ' Only index 1 (cancel) and index 3 (accept) act; clicks on any other button fall through
        ' and do nothing.
        Select Case BarraBuscarCli.Buttons.IndexOf(e.Button)

            Case 1
                Codigo = ""
                Me.Close()


            Case 3
                ' With zero or several rows selected, accept does nothing and the dialog stays
                ' open.
                If Tabla.SelectedItems.Count = 1 Then
                    Codigo = Tabla.SelectedItems(0).SubItems.Item(1).Text
                    Nombre = Tabla.SelectedItems(0).SubItems.Item(2).Text
                    Me.Close()
                End If


        End Select

    End Sub

    Private Sub dlgBuscarCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Comun.CambiarEstilo(Me)


        ' Cleared on every load so a value left from an earlier use of the form cannot be
        ' returned.
        Codigo = ""
        Select Case TipoBuscador
            Case "USUARIOS"
                Me.Text = "Buscar Usuario"
            Case "CLIENTES"
                Me.Text = "Buscar Cliente"
            Case "PROVEEDORES"
                Me.Text = "Buscar Proveedor"
            Case "TRATAMIENTOS"
                Me.Text = "Buscar Tratamiento"
            ' An unrecognised TipoBuscador keeps the designer title and, in RedibujaTabla, runs no
            ' query.
            Case CStr(Buscador.Paises)
                Me.Text = "Buscar País"
            Case "7"
                Me.Text = "Buscar Provincia"
            Case "12"
                Me.Text = "Buscar Población"
        End Select
        ' First fill: users and treatments load at once, clients and suppliers stay empty until
        ' something is typed, and location types load only when Cargar is set.
        Call RedibujaTabla()
    End Sub

    Private Sub RedibujaTabla()
        Dim ds As New DataSet
        Dim query As String

        Select Case TipoBuscador
            Case "USUARIOS"

                ' Users have no row limit and no empty-filter guard, so empty boxes list every
                ' user; doubling single quotes keeps a quote typed in a box inside the SQL
                ' literal.
                query = "SELECT Codigo,Nombre FROM Usuarios WHERE Nombre LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND Codigo LIKE '%" & Replace(Trim(txtNCliente.Text), "'", "''") & "%' ORDER BY Nombre"
                Call ModuloComun.ConsultaSQL(query, ds)


            Case "CLIENTES"

                ' The check uses the untrimmed text, so boxes holding only spaces pass it, and the
                ' trimmed pattern '%%' then returns the first 500 rows by name.
                If txtNCliente.Text = "" And txtNombre.Text = "" Then
                    Tabla.Items.Clear()
                    Exit Sub
                End If
                query = "SELECT TOP 500 NCliente,Nombre FROM Clientes WHERE Nombre LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND NCliente LIKE '%" & Replace(Trim(txtNCliente.Text), "'", "''") & "%' ORDER BY Nombre"
                Call ModuloComun.ConsultaSQL(query, ds)


            Case "PROVEEDORES"

                If txtNCliente.Text = "" And txtNombre.Text = "" Then
                    Tabla.Items.Clear()
                    Exit Sub
                End If
                query = "SELECT TOP 500 NProveedor,Nombre FROM Proveedores WHERE Nombre LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND NProveedor LIKE '%" & Replace(Trim(txtNCliente.Text), "'", "''") & "%' ORDER BY Nombre"
                Call ModuloComun.ConsultaSQL(query, ds)


            Case "TRATAMIENTOS"

                query = "SELECT TOP 500 cdTratamiento,Descripcion FROM Tratamientos WHERE Descripcion LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND cdTratamiento LIKE '%" & Replace(Trim(txtNCliente.Text), "'", "''") & "%' ORDER BY Descripcion"
                Call ModuloComun.ConsultaSQL(query, ds)

            Case CStr(Buscador.Paises), "7", "12"
                ' Cargar lets a location list load with both boxes empty; without it, empty boxes
                ' just clear the list.
                If Not Cargar And txtNCliente.Text = "" And txtNombre.Text = "" Then
                    Tabla.Items.Clear()
                    Exit Sub
                End If
                Select Case TipoBuscador
                    Case "7" : query = "SELECT Codigo,Nombre FROM Provincias WHERE NPais=@NPais AND "
                    Case "12" : query = "SELECT Codigo,Nombre FROM Poblaciones WHERE NPais=@NPais AND NProvincia=@NProvincia AND "
                    Case Else : query = "SELECT Codigo,Nombre FROM Paises WHERE "
                End Select
                ' All three location queries share this suffix, and their values go in as
                ' parameters instead of concatenated text.
                Dim Consulta As New SqlClient.SqlDataAdapter(query & "Nombre LIKE @Nombre AND Codigo LIKE @Codigo ORDER BY Nombre", Conexion)
                ' Appending "" turns a Nothing field into an empty string; both location
                ' parameters are added for every variant, so one code path serves countries,
                ' provinces and towns.
                Consulta.SelectCommand.Parameters.AddWithValue("@NPais", NPais & "")
                Consulta.SelectCommand.Parameters.AddWithValue("@NProvincia", NProvincia & "")
                ' Example: " mad " in the name box becomes the pattern "%mad%".
                Consulta.SelectCommand.Parameters.AddWithValue("@Nombre", "%" & Trim(txtNombre.Text) & "%")
                Consulta.SelectCommand.Parameters.AddWithValue("@Codigo", "%" & Trim(txtNCliente.Text) & "%")
                Consulta.Fill(ds)

        End Select

        Tabla.BeginUpdate()
        ' The sorter is detached during the fill so rows are not re-sorted on each insert;
        ' reattaching it reapplies the order chosen by the last column click.
        Tabla.ListViewItemSorter = Nothing
        Call ModuloComun.ListaData(ds, Tabla, 0, False)
        Tabla.ListViewItemSorter = OrdenarFilas
        Tabla.EndUpdate()

    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Call ModuloComun.FormatoTextBox(sender, 55)
        ' Restarting the timer on each change postpones the query until typing pauses for one full
        ' interval.
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        Call ModuloComun.FormatoTextBox(sender, 1)
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()

    End Sub

    Private Sub dlgBuscarCliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim boton As System.Windows.Forms.ToolBarButton = Nothing
        Dim Shift As Boolean = e.Shift

        ' Any key pressed with Shift held is ignored here.
        If Not Shift Then

            Select Case e.KeyCode
                Case Windows.Forms.Keys.F4
                    If Tabla.SelectedItems.Count = 1 Then
                        Me.Codigo = Tabla.SelectedItems(0).SubItems.Item(1).Text
                        Me.Nombre = Tabla.SelectedItems(0).SubItems.Item(2).Text
                        Me.Close()
                    End If

                Case Windows.Forms.Keys.Escape
                    Me.Close()

                Case Windows.Forms.Keys.Enter

                    ' Enter accepts a row only while the list has focus; from a filter box it is
                    ' passed on through SendEnter.
                    If Me.ActiveControl.Name = "Tabla" Then
                        If Tabla.SelectedItems.Count = 1 Then
                            Me.Codigo = Tabla.SelectedItems(0).SubItems.Item(1).Text
                            Me.Nombre = Tabla.SelectedItems(0).SubItems.Item(2).Text
                            Me.Close()
                        End If
                    Else
                        Call ModuloComun.SendEnter(Me)

                    End If
            End Select

        End If

    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' The Down arrow moves focus from the filter box into the result list, so the keyboard can
        ' reach the rows.
        If e.KeyCode = Windows.Forms.Keys.Down Then
            Call ModuloComun.SetFocus2(Tabla)

        End If
    End Sub

    Private Sub txtNCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Down Then
            Call ModuloComun.SetFocus2(Tabla)
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            Codigo = Tabla.SelectedItems(0).SubItems.Item(1).Text
            Nombre = Tabla.SelectedItems(0).SubItems.Item(2).Text
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' OrdenarFilas keeps the sort column and direction between clicks, and RedibujaTabla
        ' reuses it after each refill.
        Call ModuloComun.OrdenarListView(e.Column, Tabla, OrdenarFilas)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first makes each pause trigger a single refill rather than one per interval.
        Timer1.Stop()
        Timer1.Enabled = False
        Call RedibujaTabla()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged

    End Sub

    Private Sub Tabla_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles Tabla.DrawItem

    End Sub
End Class
