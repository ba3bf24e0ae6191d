''' <summary>
''' Lets the user look up a customer by number and name fragments, and returns the choice through
''' the public NCliente and Nombre fields. Typing in either box restarts Timer1, and only its tick
''' runs RedibujaTabla, so the database is queried once typing pauses rather than on each keystroke.
''' The toolbar, F4, Enter in the list and a double-click each copy the selected row into the fields
''' and close the dialog. NCliente is reset to an empty string on load and on Salir, so callers can
''' treat an empty value as no selection.
''' </summary>
Public Class dlgBuscarCliente
    Public NCliente As String
    Public Nombre As String
    Private OrdenarFilas As New ListViewColumnSorter

    Private Sub BarraBuscarCli_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarCli.ButtonClick
        ' The cases are button positions in the toolbar's collection, so reordering or inserting
        ' buttons changes which action each one triggers.
        Select Case BarraBuscarCli.Buttons.IndexOf(e.Button)
            Case 1 ' Salir
                NCliente = ""
                Me.Close()
            Case 3 ' Validar
                If Me.Tabla.SelectedItems.Count = 1 Then
                    ' Subitem indexes 1 and 2 must match the column layout that ListaData builds
                    ' from the query.
                    NCliente = Me.Tabla.SelectedItems(0).SubItems(1).Text
                    Nombre = Me.Tabla.SelectedItems(0).SubItems(2).Text
                    Me.Close()
                End If
            Case 5 ' Iniciar Clientes
                Dim Form As New frmClientes
                Form.Owner = Me
                Form.ShowDialog()
                ' Refreshes the list after the modal customer form closes, so added or edited
                ' customers appear.
                Me.RedibujaTabla()
        End Select
    End Sub

    Private Sub dlgBuscarCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The customer maintenance button shows only when the owner has no MDI parent, so Owner
        ' must be set before this dialog loads.
        If Me.Owner.MdiParent Is Nothing Then
            Me.btnClientes.Visible = True
        Else
            Me.btnClientes.Visible = False
        End If
        NCliente = ""
    End Sub

    Private Sub RedibujaTabla()
        ' With both filters blank, the list is emptied and no query runs.
        If Me.txtNCliente.Text = "" And Me.txtNombre.Text = "" Then
            Me.Tabla.Items.Clear()
            Exit Sub
        End If

        Dim Ds As New DataSet
        ' Single quotes are doubled so that typed apostrophes stay inside the LIKE literals, and
        ' results are capped at 500 rows ordered by name.
        ConsultaSQL("SELECT TOP 500 NCliente,Nombre,Direccion,Poblacion FROM Clientes WHERE Nombre LIKE '%" & Replace(Trim(Me.txtNombre.Text), "'", "''") & "%' AND NCliente LIKE '%" & Replace(Trim(Me.txtNCliente.Text), "'", "''") & "%' ORDER BY Nombre", Ds)
        Me.Tabla.BeginUpdate()
        ' The sorter is detached while ListaData fills the list and is reattached afterwards, so
        ' column-click sorting works on the new rows.
        Me.Tabla.ListViewItemSorter = Nothing
        ListaData(Ds, Me.Tabla, 0, False)
        Me.Tabla.ListViewItemSorter = Me.OrdenarFilas
        Me.Tabla.EndUpdate()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        ' Stopping and restarting the timer resets the countdown, so each keystroke delays the
        ' search by a full interval.
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        FormatoTextBox(sender, 1)
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub dlgBuscarCliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim ctlBoton As ToolBarButton = Nothing

        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F4 ' Validar
                    If Me.Tabla.SelectedItems.Count = 1 Then
                        NCliente = Me.Tabla.SelectedItems(0).SubItems(1).Text
                        Nombre = Me.Tabla.SelectedItems(0).SubItems(2).Text
                        Me.Close()
                    End If
                Case Keys.Escape ' Salir
                    Me.Close()
                Case Keys.Enter ' Avanzar controles
                    If Me.ActiveControl.Name = "Tabla" Then
                        If Me.Tabla.SelectedItems.Count = 1 Then
                            NCliente = Me.Tabla.SelectedItems(0).SubItems(1).Text
                            Nombre = Me.Tabla.SelectedItems(0).SubItems(2).Text
                            Me.Close()
                        End If
                    Else
                        ' Outside the list, Enter goes to SendEnter to move between controls.
                        SendEnter(Me)
                    End If
            End Select
        End If
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub
    Private Sub txtNCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub
    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Me.Tabla.SelectedItems.Count = 1 Then
            NCliente = Me.Tabla.SelectedItems(0).SubItems(1).Text
            Nombre = Me.Tabla.SelectedItems(0).SubItems(2).Text
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        OrdenarListView(e.Column, Me.Tabla, Me.OrdenarFilas)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so that one pause in typing triggers a single refresh.
        Timer1.Stop()
        Timer1.Enabled = False
        RedibujaTabla()
    End Sub
End Class
