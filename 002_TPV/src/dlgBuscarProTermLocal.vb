' A supplier lookup dialog. Typing in the number or name box restarts Timer1, and its tick reruns
' a filtered query on Proveedores and rebuilds the grid, sorted by the chosen option. Picking a
' row copies its number and name into NProveedor_ and NombreProveedor before closing. Loading and
' Cerrar clear both values, so they stay empty unless a row is accepted.
Imports System.Data.SqlClient

Public Class dlgBuscarProTermLocal

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '       Acciones                                                        
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Sub Aceptar()
        ' Row 0 is the header, so if there are no results or the header is selected, the dialog
        ' stays open and nothing is returned.
        If Tabla.Rows = 1 Or Tabla.Row = 0 Then Exit Sub
        NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
        NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
        Me.Close()
    End Sub

    Private Sub BarraBuscarPro_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarPro.ButtonClick
        ' Only button positions 1 and 3 in the toolbar act; a click on any other button is
        ' ignored.
        Select Case BarraBuscarPro.Buttons.IndexOf(e.Button)
            Case 1 ' Cerrar
                ' Empty values tell the caller that no supplier was chosen.
                NProveedor_ = ""
                NombreProveedor = ""
                Me.Close()
            Case 3 ' Validar
                Aceptar()
        End Select
    End Sub
    Private Sub dlgBuscarProveedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NProveedor_ = ""
        NombreProveedor = ""
        OpcionNom.Checked = True
        RedibujaTabla()
    End Sub

    Private Sub RedibujaTabla()

        Dim D_set As New DataSet, D_sql As SqlDataAdapter

        ' Setting Rows to 1 drops the previous results and keeps only the header; Redraw stays off
        ' until the grid is complete.
        Tabla.Redraw = False
        Tabla.Cols = 5
        Tabla.Rows = 1
        Tabla.TextMatrix(0, 0) = ">"
        Tabla.ColWidth(0) = 500
        Tabla.TextMatrix(0, 1) = "NºProveedor"
        Tabla.ColWidth(1) = 1400
        Tabla.TextMatrix(0, 2) = "Nombre"
        Tabla.ColWidth(2) = 4000
        Tabla.ColAlignment(2) = flexAlignLeftCenter
        Tabla.TextMatrix(0, 3) = "Dirección"
        Tabla.ColWidth(3) = 2000
        Tabla.ColAlignment(3) = flexAlignLeftCenter
        Tabla.TextMatrix(0, 4) = "Población"
        Tabla.ColWidth(4) = 2000
        Tabla.ColAlignment(4) = flexAlignLeftCenter
        ' If both boxes are empty, no query runs and the grid shows just the header.
        If txtNProveedor.Text = "" And txtNombre.Text = "" Then
            Tabla.Redraw = True
            Exit Sub
        End If

        D_set = New DataSet
        ' An empty parameter gives '%%', which matches any non-null value, so one box can filter
        ' alone; for example, Nombre "ana" matches "Mariana". The sort column comes from two fixed
        ' names, not from the typed text.
        D_sql = New SqlDataAdapter("SELECT NProveedor,Nombre,Direccion,Poblacion " & _
                      "FROM Proveedores " & _
                      "WHERE Nombre LIKE '%' + @Nombre + '%' " & _
                      "AND NProveedor LIKE '%' + @NProveedor + '%' " & _
                      "ORDER BY " & IIf(OpcionNum.Checked, "NProveedor", "Nombre"), Conexion)
        D_sql.SelectCommand.Parameters.AddWithValue("@Nombre", Trim(txtNombre.Text))
        D_sql.SelectCommand.Parameters.AddWithValue("@NProveedor", Trim(txtNProveedor.Text))
        D_sql.Fill(D_set)
        ' The result count plus one keeps the header at row 0, so the data row for DataRow number
        ' n is at grid row n, with n in column 0.
        Tabla.Rows = D_set.Tables(0).Rows.Count + 1
        Dim I As Integer = 1
        Dim kk As DataRow
        For Each kk In D_set.Tables(0).Rows
            Tabla.TextMatrix(I, 0) = I
            Tabla.TextMatrix(I, 1) = ExtraeCampo(kk(0), "", "dd/MM/yy")
            Tabla.TextMatrix(I, 2) = ExtraeCampo(kk(1), "", "dd/MM/yy")
            Tabla.TextMatrix(I, 3) = ExtraeCampo(kk(2), "", "dd/MM/yy")
            Tabla.TextMatrix(I, 4) = ExtraeCampo(kk(3), "", "dd/MM/yy")
            I = I + 1
        Next
        Tabla.Redraw = True
        SeleccionaFila()

    End Sub
    Private Sub SeleccionaFila()
        If Tabla.Rows > 1 Then
            ' Makes the current row match the selection and extends the selection to the last
            ' column.
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
    Private Sub OpcionNum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpcionNum.CheckedChanged
        RedibujaTabla()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        ' Stopping and restarting the timer on each keystroke means the query runs only after
        ' typing pauses for one timer interval.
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
        Select Case e.Shift
            Case 0
                Select Case e.KeyCode
                    Case Keys.F4 ' Validar
                        ' F4 closes even when only the header is selected; the values then stay
                        ' empty from load.
                        If Tabla.Row > 0 Then
                            NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
                            NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
                        End If
                        Me.Close()
                    Case Keys.F3
                        OpcionNom.Checked = True
                    Case Keys.Escape
                        Me.Close()
                    Case Keys.F2
                        OpcionNum.Checked = True
                    Case Keys.Enter
                        ' Enter accepts only when the grid has focus; elsewhere SendEnter handles
                        ' it.
                        If Me.ActiveControl.Name = "Tabla" Then
                            If Tabla.Row > 0 Then
                                Aceptar()
                            End If
                        Else
                            SendEnter(Me)
                        End If
                End Select
        End Select
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' The Down arrow moves from the search box into the result grid.
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub txtNProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNProveedor.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub Tabla_DblClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DblClick
        Aceptar()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so one pause in typing gives exactly one refresh.
        Timer1.Stop()
        Timer1.Enabled = False
        RedibujaTabla()
    End Sub

End Class
