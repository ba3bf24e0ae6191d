' Lists the rows of the Usuarios table (code, name, default marker, color) in the Tabla list and
' lets the user add, delete, edit or mark one row as default, from toolbar buttons or function
' keys. Each action writes through EjecutaSQL and then calls GeneraTabla, which rebuilds the list
' and disables the selection-dependent buttons until Tabla_SelectedIndexChanged enables them
' again. Añadir and Modificar both use a dlgAñadirUsuario dialog and, after an OK result, read its
' name and card text boxes and the back color of its color panel.
Option Strict Off
Option Explicit On
Public Class frmVendedores

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Buttons are dispatched by their position in the toolbar, so reordering buttons changes which
    ''' action runs; clicks on unlisted positions do nothing.
    ''' </summary>
    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Añadir()
            Case 4
                Eliminar()
            Case 5
                Modificar()
            Case 7
                Defecto()
        End Select
    End Sub

    Private Sub Eliminar()
        ' The first selected item's text is the row code and subitem 1 is the name, in the column
        ' order GeneraTabla builds.
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim dr As Object
        dr = MsgBox("Desea eliminar el vendedor '" & Tabla.SelectedItems(0).SubItems(1).Text & "'", MsgBoxStyle.YesNo)
        If dr = MsgBoxResult.Yes Then
            EjecutaSQL("DELETE Usuarios WHERE Codigo='" & Tabla.SelectedItems(0).Text & "'", True)
            GeneraTabla()
        End If
    End Sub

    Private Sub Modificar()
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim Frm As New dlgAñadirUsuario
        Frm.Owner = Me
        Frm.txtNombre.Text = Tabla.SelectedItems(0).SubItems(1).Text
        ' The color column is located through cColor.Index, so it keeps working if that column
        ' moves.
        Frm.ColorS = TextoNumerico(Tabla.SelectedItems(0).SubItems(cColor.Index).Text, "0", -1)
        Dim ds As New DataSet
        ConsultaSQL("SELECT * FROM Usuarios WHERE Codigo='" & Tabla.SelectedItems(0).Text & "'", ds)
        ' If no row matches the code, the dialog is never shown and nothing changes, but the
        ' dialog is still disposed below.
        If ds.Tables(0).Rows.Count > 0 Then
            Frm.txtTarjeta.Text = ExtraeCampo(ds.Tables(0).Rows(0).Item("Tarjeta"), "", "dd/MM/yy")
            Frm.ShowDialog()
            If Frm.DialogResult = Windows.Forms.DialogResult.OK Then
                ' The color is stored as the ARGB integer written as text, the same value
                ' GeneraTabla later shows in the Color column.
                EjecutaSQL("UPDATE Usuarios SET Nombre='" & SQLstr(Frm.txtNombre.Text) & "', Tarjeta='" & SQLstr(Frm.txtTarjeta.Text) & "',Color='" & Frm.pColorSeleccionado.BackColor.ToArgb & "' WHERE Codigo='" & Tabla.SelectedItems(0).Text & "'", True)
                GeneraTabla()
            End If
        End If
        Frm.Dispose()
    End Sub

    Private Sub Defecto()
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        ' Clearing every flag before setting the selected one leaves exactly one default row;
        ' swapping these two statements would clear the new default too.
        EjecutaSQL("UPDATE Usuarios SET Defecto='0'", True)
        EjecutaSQL("UPDATE Usuarios SET Defecto='1' WHERE Codigo='" & Tabla.SelectedItems(0).SubItems(0).Text & "'", True)
        GeneraTabla()
    End Sub

    Private Sub GeneraTabla()
        Dim ds As New DataSet
        Dim Fila As DataRow
        Dim indx As Integer

        ' Items.Clear drops the selection, so these buttons must start disabled until the user
        ' selects a row again.
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        btnDefecto.Enabled = False

        ConsultaSQL("SELECT Codigo,Nombre,Defecto,Color FROM Usuarios ORDER BY Codigo", ds)
        indx = 0
        Tabla.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For Each Fila In ds.Tables(0).Rows
                ' Each item gets subitems in the order name, default marker, color; Eliminar and
                ' Modificar rely on this order.
                Tabla.Items.Add(ExtraeCampo(Fila.Item(0), "", "dd/MM/yy"))
                Tabla.Items(indx).SubItems.Add(ExtraeCampo(Fila.Item(1), "", "dd/MM/yy"))
                If ExtraeCampo(Fila.Item(2), False, "dd/MM/yy") Then
                    Tabla.Items(indx).SubItems.Add("(Predet.)")
                    Tabla.Items(indx).BackColor = Drawing.Color.FromArgb(-6226016)
                Else
                    Tabla.Items(indx).SubItems.Add("")
                End If
                Tabla.Items(indx).SubItems.Add(ExtraeCampo(Fila.Item("Color"), "", "dd/MM/yy"))

                ' indx follows the item just added, because the subitems are attached by indexing
                ' Items rather than through the returned item.
                indx = indx + 1
            Next Fila
        End If
        SetFocus2(Tabla)
    End Sub

    Private Sub Añadir()
        Dim Frm As New dlgAñadirUsuario
        Frm.Owner = Me
        Frm.ShowDialog()
        If Frm.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim ds As New DataSet
            Dim Fila As DataRow
            Dim Ss As String
            Dim sValor As Integer
            Dim indx As Integer
            ' The next code is the highest numeric code plus one: with codes 01 to 07 this yields
            ' 8, which is passed to Rellena with width 2. All existing codes must cast to int for
            ' this query to succeed.
            ConsultaSQL("SELECT MAX(cast(Codigo as int))+1 FROM Usuarios", ds)
            indx = 0
            If ds.Tables(0).Rows.Count > 0 Then
                For Each Fila In ds.Tables(0).Rows
                    sValor = ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Next Fila
                ' A next code above 99 stops the insert, so generated codes stay between 1 and 99;
                ' the dialog is disposed before leaving.
                If sValor > 99 Then
                    MsgBox("NO SE PUEDEN CREAR MAS DE 100 VENDEDORES", MsgBoxStyle.Exclamation)
                    Frm.Dispose()
                    Exit Sub
                End If
                ' When the query yields no number, as with an empty table, the value ends at zero
                ' or below and the first code becomes 1.
                If sValor <= 0 Then sValor = 1
                Ss = "INSERT INTO USUARIOS (Codigo,Nombre,Tarjeta,Color) values('" & Rellena(sValor, 2) & "','" & SQLstr(Frm.txtNombre.Text) & "','" & SQLstr(Frm.txtTarjeta.Text) & "','" & _
                    Frm.pColorSeleccionado.BackColor.ToArgb & "')"
                EjecutaSQL(Ss, True)
                GeneraTabla()
            End If
        End If
        Frm.Dispose()
    End Sub
    Private Sub dlgTiposVehiculos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Version 3 only changes the window title; the list is filled on every load.
        If VersionTPV = 3 Then
            Me.Text = "Camareros"
        End If
        GeneraTabla()
    End Sub
    Private Sub dlgTiposVehiculos_KeyDown(ByVal ob As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F3, F4 and F6 check the matching button's state so the keys follow the same selection
        ' rule as the toolbar, while F2 is always allowed.
        If e.Alt = False And e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
                Case Keys.F2
                    Añadir()
                Case Keys.F3
                    If btnEliminar.Enabled Then Eliminar()
                Case Keys.F4
                    If btnModificar.Enabled Then Modificar()
                Case Keys.F6
                    If btnDefecto.Enabled Then Defecto()
            End Select
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count > 0 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnDefecto.Enabled = True
        Else
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
            btnDefecto.Enabled = False
        End If
    End Sub

    Private Sub pColorSeleccionado_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

End Class
