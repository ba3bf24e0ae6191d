''' <summary>
''' A lookup dialog that lists rows of the Etiquetas table whose name and code start with the text
''' typed in two filter boxes, ordered by code or by name depending on the option chosen. Each
''' keystroke in either box and each change of ordering reloads the grid through RedibujaTabla.
''' Choosing a row by double click, the Validar button, F4 or Enter in the grid copies that row's
''' code and name into the public Codigo and Nombre fields and closes the form. Callers read those
''' fields after the dialog closes; Codigo stays empty when nothing was chosen.
''' </summary>
Public Class dlgAbrirTipo
    Public Codigo As String, Nombre As String

    Private Sub BarraBuscarCli_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarCli.ButtonClick
        Select Case BarraBuscarCli.Buttons.IndexOf(e.Button)
            Case 1 'Cancelar
                Codigo = ""
                Me.Close()
            Case 3 'Validar
                ' Row 0 is the header, so Row > 0 ensures a data row is selected before copying;
                ' otherwise the form closes with Codigo left empty.
                If Tabla.Row > 0 Then Codigo = Tabla.TextMatrix(Tabla.Row, 1) : Nombre = Tabla.TextMatrix(Tabla.Row, 2)
                Me.Close()
        End Select
    End Sub

    Private Sub dlgBuscarCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Codigo is cleared on every load, so a cancelled dialog never returns a previous choice.
        Codigo = ""
        OpcionNom.Checked = True
        RedibujaTabla()
    End Sub



    Private Sub RedibujaTabla()
        Dim rg As DataSet
        rg = New DataSet
        Tabla.Redraw = False
        Tabla.Cols = 3
        Tabla.Rows = 1
        Tabla.TextMatrix(0, 0) = ">"
        Tabla.ColWidth(0) = 500
        Tabla.TextMatrix(0, 1) = "Código"
        Tabla.ColWidth(1) = 1500
        Tabla.TextMatrix(0, 2) = "Nombre"
        Tabla.ColWidth(2) = 5000
        ' Single quotes are doubled so names containing apostrophes still match, e.g. O'Br becomes
        ' LIKE 'O''Br%'. The trailing % makes both filters prefix matches, and an empty box
        ' matches every row.
        ConsultaSQL("SELECT Codigo,Nombre FROM Etiquetas WHERE Nombre LIKE '" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND Codigo LIKE '" & Replace(Trim(txtCodigo.Text), "'", "''") & "%' ORDER BY " & IIf(OpcionNum.Checked, "Codigo", "Nombre"), rg)

        ' One extra row is kept for the header; with no matches only the header remains.
        Tabla.Rows = rg.Tables(0).Rows.Count + 1
        Dim i As Integer = 1
        Dim rw As DataRow
        For Each rw In rg.Tables(0).Rows
            ' The first column shows a 1-based running number rather than data from the query.
            Tabla.TextMatrix(i, 0) = i
            Tabla.TextMatrix(i, 1) = ExtraeCampo(rw.Item(0), "", "dd/MM/yy")
            Tabla.TextMatrix(i, 2) = ExtraeCampo(rw.Item(1), "", "dd/MM/yy")

            i = i + 1
        Next
        Tabla.Redraw = True
        SeleccionaFila()

    End Sub
    Private Sub SeleccionaFila()
        ' Selection is only adjusted when at least one data row exists.
        If Tabla.Rows > 1 Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub


    Private Sub OpcionNum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpcionNum.CheckedChanged
        RedibujaTabla()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        RedibujaTabla()
    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 1)
        RedibujaTabla()
    End Sub

    Private Sub dlgBuscarCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim boton As ToolBarButton = Nothing
        ' Keys pressed with Shift held are ignored by these shortcuts.
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F4 'Aceptar
                    If Tabla.Row > 0 Then Codigo = Tabla.TextMatrix(Tabla.Row, 1) : Nombre = Tabla.TextMatrix(Tabla.Row, 2)
                    Me.Close()
                Case Keys.F3 'Ordenar por Nombre
                    ' The grid refreshes through OpcionNum's CheckedChanged handler when the
                    ' ordering option changes.
                    OpcionNom.Checked = True
                Case Keys.Escape 'Cancelar
                    Me.Close()
                Case Keys.F2 'Ordenar por Número
                    OpcionNum.Checked = True
                Case Keys.Enter
                    ' Enter accepts only when the grid has focus; from other controls it goes to
                    ' SendEnter instead.
                    If Me.ActiveControl.Name = "Tabla" Then
                        If Tabla.Row > 0 Then Codigo = Tabla.TextMatrix(Tabla.Row, 1) : Nombre = Tabla.TextMatrix(Tabla.Row, 2)
                        Me.Close()
                    Else
                        SendEnter(Me)
                    End If
            End Select
        End If
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' Down arrow moves focus from a filter box into the results grid.
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub Tabla_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.Enter
    End Sub


    Private Sub Tabla_DblClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DblClick
        If Tabla.Row > 0 Then Codigo = Tabla.TextMatrix(Tabla.Row, 1) : Nombre = Tabla.TextMatrix(Tabla.Row, 2)
        Me.Close()
    End Sub
End Class
