' Shows a dialog that searches suppliers in a terminal's SQL Server database and hands back the
' chosen supplier's number and name through NProveedor_ and NombreProveedor. Typing in either
' search box restarts Timer1. Its tick calls RedibujaTabla, which resolves the server address,
' runs a filtered query and fills the Tabla grid. Double-click, Enter, F4 or toolbar button 3
' copies the selected row into the two result values and closes the dialog. Set Terminal or DirIP
' before showing the dialog, otherwise no search can run.
Imports System.Data.SqlClient

Partial Public Class dlgBuscarProTerm
    ''' <summary>
    ''' DirIP, when not empty, is used directly as the server. Otherwise Terminal is looked up in
    ''' lstTerminales to find the address.
    ''' </summary>
    Public Terminal As String = "", DirIP As String = ""

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar código de inicialización después de la llamada a InitializeComponent

    End Sub

    Sub Aceptar()
        ' Rows = 1 means the grid holds only the header, and Row = 0 means the header is current,
        ' so nothing is returned.
        If (Tabla.Rows = 1 Or Tabla.Row = 0) Then Exit Sub
        NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1)
        NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
        Me.Close()
    End Sub

    Private Sub BarraBuscarPro_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarPro.ButtonClick
        ' Only buttons at positions 1 and 3 act. Any other index is ignored.
        Select Case BarraBuscarPro.Buttons.IndexOf(e.Button)
            Case 1 ' Cerrar Ventana
                NProveedor_ = "" : NombreProveedor = ""
                Me.Close()
            Case 3 ' Validar Cliente y Cerrar Ventana
                Aceptar()
        End Select
    End Sub

    Private Sub dlgBuscarProveedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The results start cleared, so closing without a selection returns empty strings.
        NProveedor_ = "" : NombreProveedor = ""
        OpcionNom.Checked = True
        RedibujaTabla()
    End Sub

    Private Sub RedibujaTabla()
        Dim cn As SqlConnection, da As SqlDataAdapter, ds As New DataSet, fila As DataRow, i As Integer, IP_Terminal As String = ""
        Tabla.Redraw = False
        ' The grid is cut back to its header row before any early exit, so an aborted search shows
        ' an empty list.
        Tabla.Cols = 5
        Tabla.Rows = 1
        Tabla.TextMatrix(0, 0) = ">" : Tabla.ColWidth(0) = 500

        'Definimos las cabeceras de las Columnas
        Tabla.TextMatrix(0, 1) = "NºProveedor" : Tabla.ColWidth(1) = 1400
        Tabla.TextMatrix(0, 2) = "Nombre" : Tabla.ColWidth(2) = 4000 : Tabla.ColAlignment(2) = 1
        Tabla.TextMatrix(0, 3) = "Dirección" : Tabla.ColWidth(3) = 2000 : Tabla.ColAlignment(3) = 1
        Tabla.TextMatrix(0, 4) = "Población" : Tabla.ColWidth(4) = 2000 : Tabla.ColAlignment(4) = 1

        ' With both boxes empty no query runs and stale rows are not kept.
        If txtNProveedor.Text = "" And txtNombre.Text = "" Then Tabla.Redraw = True : Exit Sub
        If DirIP = "" Then
            ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & Replace(Terminal, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' If several rows match, the last address read wins.
                For Each fila In ds.Tables(0).Rows
                    IP_Terminal = ExtraeCampo(fila(0))
                Next
                If Len(IP_Terminal) < 7 Then Tabla.Redraw = True : Exit Sub
            Else
                Tabla.Redraw = True : Exit Sub
            End If
        End If
        ' The same address serves as both workstation id and data source.
        cn = New SqlConnection("workstation id=" & IIf(DirIP = "", IP_Terminal, DirIP) & ";data source=" & IIf(DirIP = "", IP_Terminal, DirIP) & ";packet size=4096;user id=sa;pwd=<password>;initial catalog=" & DataBaseTPV & "")
        ds = New DataSet
        ' Both filters use LIKE '%text%', so an empty box matches everything. Typing "ana" with no
        ' number lists every name containing "ana". Quotes are doubled before the text is
        ' inserted.
        da = New SqlDataAdapter("SELECT NProveedor,Nombre,Direccion,Poblacion FROM Proveedores WHERE Nombre LIKE '%" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND NProveedor LIKE '%" & Replace(Trim(txtNProveedor.Text), "'", "''") & "%' ORDER BY " & IIf(OpcionNum.Checked, "NProveedor", "Nombre"), cn)
        da.Fill(ds)
        ' The extra row keeps row 0 for the header. Data fills rows 1 to n, and column 0 shows the
        ' 1-based position.
        Tabla.Rows = ds.Tables(0).Rows.Count + 1
        i = 1
        For Each fila In ds.Tables(0).Rows
            Tabla.TextMatrix(i, 0) = i
            Tabla.TextMatrix(i, 1) = ExtraeCampo(fila(0))
            Tabla.TextMatrix(i, 2) = ExtraeCampo(fila(1))
            Tabla.TextMatrix(i, 3) = ExtraeCampo(fila(2))
            Tabla.TextMatrix(i, 4) = ExtraeCampo(fila(3))
            i += 1
        Next

        Tabla.Redraw = True
        SeleccionaFila()
    End Sub

    Private Sub SeleccionaFila()
        If Tabla.Rows <= 1 Then Exit Sub
        ' Stretching the selection to the last column highlights the whole current row.
        Tabla.Row = Tabla.RowSel
        Tabla.ColSel = Tabla.Cols - 1
    End Sub

    Private Sub OpcionNum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionNum.CheckedChanged
        RedibujaTabla()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        ' Each keystroke restarts the countdown, so the search runs only once typing pauses.
        Timer1.Stop() : Timer1.Enabled = False : Timer1.Enabled = True : Timer1.Start()
    End Sub

    Private Sub txtNProveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNProveedor.TextChanged
        FormatoTextBox(sender, 1)
        Timer1.Stop() : Timer1.Enabled = False : Timer1.Enabled = True : Timer1.Start()
    End Sub

    Private Sub dlgBuscarProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Boton As System.Windows.Forms.ToolBarButton = Nothing

        ' Any key combination with Shift is ignored here.
        If e.Shift = True Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F4
                ' Unlike Aceptar, F4 closes even when no data row is current, and then the cleared
                ' results stand.
                If Tabla.Row > 0 Then NProveedor_ = Tabla.TextMatrix(Tabla.Row, 1) : NombreProveedor = Tabla.TextMatrix(Tabla.Row, 2)
                Me.Close()
            Case Keys.F3 : OpcionNom.Checked = True
            Case Keys.Escape : Me.Close()
            Case Keys.F2 : OpcionNum.Checked = True
            Case Keys.Enter
                ' Enter accepts only from the grid. Elsewhere it is passed to SendEnter.
                If Me.ActiveControl.Name = "Tabla" Then
                    If Tabla.Row > 0 Then Aceptar()
                Else : SendEnter(Me)
                End If
        End Select
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' Down arrow moves focus from the search box into the result grid.
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub txtNProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNProveedor.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub Tabla_DblClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DblClick
        Aceptar()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so each pause triggers exactly one redraw.
        Timer1.Stop() : Timer1.Enabled = False : RedibujaTabla()
    End Sub


End Class
