' Lets the user search the Transportistas table by name and number and pick one carrier from a
' flex grid. Each change to a filter box or to the ordering option re-runs the query and rebuilds
' the grid through RedibujaTabla. Accepting a row copies its number and name into NProveedor_ and
' NombreProveedor and closes the dialog. Cancelling clears both values. Escape closes the dialog
' without touching them.
Option Explicit On
Public Class dlgBuscarTransportista
    Private Sub Datos_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datos.Enter

    End Sub

    ''' <summary>
    ''' Returns without closing when the grid holds only the header row, or when the current row is
    ''' 0, since Nothing compares as 0 for an Integer. Otherwise it takes column 1 as the number and
    ''' column 2 as the name.
    ''' </summary>
    Public Sub Aceptar()
        If Tabla.Rows = 1 Or Tabla.Row = Nothing Then Exit Sub
        NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
        NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
        Me.Close()
    End Sub

    Private Sub BarraBuscarPro_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarPro.ButtonClick
        ' Buttons are matched by their position in the Buttons collection, so reordering the
        ' toolbar changes which action runs. Index 1 blanks both outputs before closing, and index
        ' 3 accepts the current row.
        Select Case BarraBuscarPro.Buttons.IndexOf(e.Button)
            Case 1
                NProveedor_ = ""
                NombreProveedor = ""
                Close()
            Case 3
                Aceptar()
        End Select
    End Sub
    Private Sub dlgBuscarProveedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' configuramos el Grid
        NProveedor_ = ""
        OpcionNom.Checked = True
        RedibujaTabla()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from nothing on every call. Redraw stays off while the header and rows are
    ''' written, so the grid is not repainted once per cell.
    ''' </summary>
    Private Sub RedibujaTabla()
        Dim Datos As New DataSet
        Dim i As Integer

        Tabla.Redraw = False
        Tabla.Cols = 5
        Tabla.Rows = 1

        Tabla.TextMatrix(0, 0) = ">"
        Tabla.ColWidth(0) = 500
        Tabla.TextMatrix(0, 1) = "NºTransport."
        Tabla.ColWidth(1) = 1400
        Tabla.TextMatrix(0, 2) = "Nombre"
        Tabla.ColWidth(2) = 4000
        Tabla.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        Tabla.TextMatrix(0, 3) = "Dirección"
        Tabla.ColWidth(3) = 2000
        Tabla.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        Tabla.TextMatrix(0, 4) = "Población"
        Tabla.ColWidth(4) = 2000
        Tabla.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter

        ' Both filters are substring LIKE matches. An empty box gives '%%', which matches every
        ' non-null value. Single quotes are doubled so that an apostrophe typed in a box stays
        ' inside the SQL string literal. The order is by number when OpcionNum is checked,
        ' otherwise by name.
        ConsultaSQL("SELECT NTransportista,Nombre,Direccion,Poblacion FROM Transportistas WHERE " _
        & "Nombre LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND " _
        & "NTransportista LIKE '%" & Replace(Trim(txtNProveedor.Text), "'", "''") & "%' ORDER BY " & IIf(OpcionNum.Checked, "NTransportista", "Nombre"), Datos, 20)

        ' One extra row holds the header. For example, 3 results give 4 rows, with data in rows 1
        ' to 3. No results leave only the header, which Aceptar treats as nothing to accept.
        Tabla.Rows = Datos.Tables(0).Rows.Count + 1

        i = 1 ' evitamos las cabeceras
        For Each Fila As DataRow In Datos.Tables(0).Rows
            ' Column 0 shows the 1-based position of the result.
            Tabla.TextMatrix(i, 0) = i
            Tabla.TextMatrix(i, 1) = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
            Tabla.TextMatrix(i, 2) = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
            Tabla.TextMatrix(i, 3) = ExtraeCampo(Fila.Item(2), "", "dd/MM/yy")
            Tabla.TextMatrix(i, 4) = ExtraeCampo(Fila.Item(3), "", "dd/MM/yy")
            i = i + 1
        Next

        Tabla.Redraw = True
        ' seleccionamos fila siempre
        SeleccionaFila()
    End Sub

    ''' <summary>
    ''' Only runs when data rows exist. It makes the selected row current and stretches the
    ''' selection to the last column, so the whole row is highlighted.
    ''' </summary>
    Private Sub SeleccionaFila()
        ' seleccionamos fila siempre
        If Tabla.Rows > 1 Then
            Tabla.Row = Tabla.RowSel
            Tabla.ColSel = Tabla.Cols - 1
        End If
    End Sub
    Private Sub OpcionNum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpcionNum.CheckedChanged
        RedibujaTabla()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        ' Every keystroke in either filter box triggers a new query.
        FormatoTextBox(sender, 55)
        RedibujaTabla()
    End Sub

    Private Sub txtNProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNProveedor.TextChanged
        FormatoTextBox(sender, 1)
        RedibujaTabla()
    End Sub

    Private Sub Tabla_DblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Tabla.Row > 0 Then NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
        Me.Close()
    End Sub

    Private Sub dlgBuscarProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Boton As Windows.Forms.ToolBarButton = Nothing
        'Si la tecla pulsada es el enter ponemos su funcion.
        Select Case e.Shift
            Case True
            Case False
                Select Case e.KeyCode
                    Case Keys.F4
                        If Tabla.Row > 0 Then
                            NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
                            NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
                        End If
                        Close()
                    Case Keys.F3
                        OpcionNom.Checked = True
                    Case Keys.Escape
                        Close()
                    Case Keys.F2
                        OpcionNum.Checked = True
                    Case Keys.Enter
                        ' Enter accepts only while the grid has focus. From any other control it
                        ' is handed to SendEnter.
                        If ActiveControl.Name = "Tabla" Then
                            If Tabla.Row > 0 Then
                                NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
                                NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
                            End If
                            Close()
                        Else
                            SendEnter(Me)
                        End If
                End Select
        End Select
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' The Down arrow moves focus from a filter box into the results grid.
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub txtNProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNProveedor.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub Tabla_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.Enter

    End Sub
  
    ''' <summary>
    ''' This is the handler actually wired to the grid's DblClick. It goes through Aceptar, so the
    ''' header-row check applies.
    ''' </summary>
    Private Sub Tabla_DblClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.DblClick
        Aceptar()
    End Sub
End Class
