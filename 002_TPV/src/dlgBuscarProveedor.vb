''' <summary>
''' Lets the user search suppliers by fragments of name and number, and pick one. Typing in either
''' box restarts Timer1, and only its tick runs RedibujaTabla, which queries the Proveedores table
''' and fills Tabla. Choosing a row copies its number and name into NProveedor_ and NombreProveedor
''' and closes the form. A row can be chosen by double click, by Enter in the list, by F4 or by the
''' Validar button. The Cerrar button blanks both values instead, and F5 opens the supplier form and
''' then queries again.
''' </summary>
Public Class dlgBuscarProveedor

    ''' <summary>
    ''' The column sorter is kept across refills. It is detached while Tabla is filled and attached
    ''' again so header clicks still sort.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter

    ''' <summary>
    ''' Acts only when exactly one row is selected, otherwise the form stays open; SubItems(1) is
    ''' taken as the supplier number and SubItems(2) as the name.
    ''' </summary>
    Public Sub Aceptar()
        If Tabla.SelectedItems.Count = 1 Then
            NProveedor_ = Tabla.SelectedItems(0).SubItems(1).Text
            NombreProveedor = Tabla.SelectedItems(0).SubItems(2).Text
            Me.Close()
        End If
    End Sub

    Private Sub BarraBuscarPro_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarPro.ButtonClick

        ' Only the buttons at positions 1 and 3 react, and a click at any other position does
        ' nothing.
        Select Case BarraBuscarPro.Buttons.IndexOf(e.Button)
            Case 1 'Cerrar
                NProveedor_ = "" ' Variable en la que se almacena el Numero de Proveedor
                NombreProveedor = ""
                Me.Close()
            Case 3 'Validar
                Aceptar() 'Validar Proveedor
        End Select

    End Sub

    Private Sub dlgBuscarProveedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CambiarEstilo(Me)
        ' Starts empty, so closing without choosing a row leaves no number behind; Escape relies
        ' on this because it does not clear it.
        NProveedor_ = ""

    End Sub

    Private Sub RedibujaTabla()
        'Procedimiento usado para redibujar la tabla de las personas coincidentes

        'Si las cajas de texto estan vacias, se vacia la tabla y no se dibuja
        Dim trs As DataSet
        ' Both boxes blank means no filter, so the list is emptied instead of loading up to 500
        ' unfiltered rows.
        If txtNombre.Text = "" And _
            txtNProveedor.Text = "" Then
            Tabla.Items.Clear()
            Exit Sub
        End If

        trs = New DataSet

        ' Each box becomes a contains match with single quotes doubled, so ab'c is sent as
        ' '%ab''c%'. A blank box gives '%%', which matches any non-null value, leaving only the
        ' other box to filter. At most 500 rows come back, sorted by name.
        Call ConsultaSQL("SELECT TOP 500 NProveedor,Nombre,Direccion,Poblacion" & _
                      " FROM Proveedores" & _
                      " WHERE" & _
                      " Nombre LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & _
                      "%' AND NProveedor LIKE '%" & Replace(Trim(txtNProveedor.Text), "'", "''") & _
                      "%' ORDER BY Nombre", trs)

        ' BeginUpdate and EndUpdate hold off repainting until all rows are in.
        Tabla.BeginUpdate()
        Tabla.ListViewItemSorter = Nothing 'Mejora optimizacion porque no intenta ordenar
        Call ListaData(trs, Tabla, 0, False)
        Tabla.ListViewItemSorter = OrdenarFilas
        Tabla.EndUpdate()


    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        ' Restarting the timer on every keystroke makes the query run only once typing pauses for
        ' a full interval.
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub txtNProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNProveedor.TextChanged
        FormatoTextBox(sender, 1)
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub dlgBuscarProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim BCliente As ToolBarButton = Nothing
        ' With Shift held, no key is handled here.
        Select Case e.Shift
            Case True
            Case Else
                Select Case e.KeyCode
                    Case Keys.F4 'VALIDAR
                        If Tabla.SelectedItems.Count = 1 Then
                            NProveedor_ = Tabla.SelectedItems(0).SubItems(1).Text
                            NombreProveedor = Tabla.SelectedItems(0).SubItems(2).Text
                            Me.Close()
                        End If
                    Case Keys.F5 'Nuevo
                        Dim FRProveedor As New frmProveedores
                        FRProveedor.Owner = Me
                        FRProveedor.ShowDialog()
                        FRProveedor.Dispose()
                        ' Queries again after the modal form closes, so a supplier added there can
                        ' appear if it matches the filters.
                        Call RedibujaTabla()
                    Case Keys.Escape
                        Me.Close()
                    Case Keys.Enter
                        ' Enter picks a row only when the list has focus; from any other control
                        ' it goes to SendEnter instead.
                        If Me.ActiveControl.Name = "Tabla" Then
                            If Tabla.SelectedItems.Count = 1 Then
                                NProveedor_ = Tabla.SelectedItems(0).SubItems(1).Text
                                NombreProveedor = Tabla.SelectedItems(0).SubItems(2).Text
                                Me.Close()
                            End If
                        Else
                            SendEnter(Me)
                        End If
                End Select
        End Select

    End Sub
    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' The Down arrow moves from either search box into the results list.
        If e.KeyCode = Keys.Down Then
            SetFocus2(Tabla)
        End If
    End Sub

    Private Sub txtNProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNProveedor.KeyDown
        If e.KeyCode = Keys.Down Then
            SetFocus2(Tabla)
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            NProveedor_ = Tabla.SelectedItems(0).SubItems(1).Text
            NombreProveedor = Tabla.SelectedItems(0).SubItems(2).Text
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first makes the timer one-shot, so each pause in typing produces a single
        ' refresh.
        Timer1.Stop()
        Timer1.Enabled = False
        'Funcion para redibujar la tabla de personas coincidentes
        Call RedibujaTabla()
    End Sub
End Class
