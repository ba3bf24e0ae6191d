' Invoice search dialog: the user narrows a list of invoices by series, by invoice-number prefix
' and by client-name prefix, and then picks one row. The series combo, both text boxes and the
' load event all call RedibujaTabla, which re-queries and refills the list. Choosing a row
' (toolbar button 3, F4, Enter on the list or a double-click) copies that row's number, date and
' name into the public fields and closes the form. NFactura stays empty unless a row is chosen.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class dlgBuscarFactura
    Public NFactura As String
    Public Nombre As String 'Nombre de la Factura
    Public Fecha As String 'Fecha de la Factura
    ''' <summary>
    ''' Sorter reattached to the list after each refill so that column clicks can sort it.
    ''' </summary>
    Private OrdenarFilas As New ListViewColumnSorter

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub BarraBuscarFac_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarFac.ButtonClick
        ' Button index 1 cancels and index 3 accepts; other indexes do nothing.
        Select Case BarraBuscarFac.Buttons.IndexOf(e.Button)
            Case 1
                NFactura = ""
                Me.Close()
            Case 3
                If Tabla.SelectedItems.Count = 1 Then
                    ' Number, date and name are read from subitems 1, 2 and 3 of the selected row.
                    NFactura = Tabla.SelectedItems(0).SubItems(1).Text
                    Fecha = Tabla.SelectedItems(0).SubItems(2).Text
                    Nombre = Tabla.SelectedItems(0).SubItems(3).Text
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub dlgBuscarCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Cleared before anything loads, so closing without choosing a row leaves NFactura empty.
        NFactura = ""
        Call RellenaSeries()
        Call RedibujaTabla()
    End Sub

    Private Sub RellenaSeries()
        Dim DSSeries As New DataSet
        ' When SeriesOcultas is set, only visible series are listed; a NULL IsVis counts as
        ' visible.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", DSSeries)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion ORDER BY Serie", DSSeries)
        End If

        cmbSerie.Items.Clear()

        If DSSeries.Tables(0).Rows.Count > 0 Then
            Dim Row As DataRow
            For Each Row In DSSeries.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Row(0), "", "dd/MM/yy"))
            Next
            ' "R" is added last, and only when the query returned at least one series.
            cmbSerie.Items.Add("R")
            ' Setting index 0 raises SelectedIndexChanged, which already redraws the list once
            ' before the load event calls RedibujaTabla.
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
        End If
    End Sub

    Private Sub RedibujaTabla()
        Dim DS As New DataSet

        ' The invoice code must start with the series followed by the typed number; for example,
        ' series "A" and text "12" give LIKE 'A12%'. ISNULL keeps invoices that have no matching
        ' client whenever the name box is empty.
        ConsultaSQL("SELECT Facturas.Codigo, Facturas.Fecha,Clientes.Nombre FROM Facturas " & _
                    "LEFT OUTER JOIN Clientes ON Facturas.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                    "WHERE ISNULL(Clientes.Nombre,'') LIKE '" & Replace(Trim(txtNombre.Text), "'", "''") & "%' " & _
                    "AND Facturas.Codigo LIKE '" & cmbSerie.Text & Replace(Trim(txtNFactura.Text), "'", "''") & "%' ORDER BY Facturas.Codigo", DS)
        Tabla.BeginUpdate()
        ' The sorter is detached while filling so items are not re-sorted on every insert.
        Tabla.ListViewItemSorter = Nothing
        ListaData(DS, Tabla, 0, False)
        Tabla.ListViewItemSorter = OrdenarFilas
        Tabla.EndUpdate()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        RedibujaTabla()
    End Sub

    Private Sub txtNFactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNFactura.TextChanged
        FormatoTextBox(sender, 1)
        Call RedibujaTabla()
    End Sub

    Private Sub dlgBuscarFactura_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim BarraBot As ToolBarButton = Nothing
        ' Keys are handled only when Shift is not held.
        Select Case e.Shift
            Case False 'No está pulsada la tecla MAYUS (Shift)
                Select Case e.KeyCode
                    Case Keys.F4
                        If Tabla.SelectedItems.Count = 1 Then
                            NFactura = Tabla.SelectedItems(0).SubItems(1).Text
                            Fecha = Tabla.SelectedItems(0).SubItems(2).Text
                            Nombre = Tabla.SelectedItems(0).SubItems(3).Text
                            Me.Close()
                        End If
                    Case Keys.Escape
                        Me.Close()
                    Case Keys.Enter
                        ' Enter accepts a row only when the list has focus; elsewhere SendEnter is
                        ' called instead.
                        If Me.ActiveControl.Name = "Tabla" Then
                            If Tabla.SelectedItems.Count = 1 Then
                                NFactura = Tabla.SelectedItems(0).SubItems(1).Text
                                Fecha = Tabla.SelectedItems(0).SubItems(2).Text
                                Nombre = Tabla.SelectedItems(0).SubItems(3).Text
                                Me.Close()
                            End If
                        Else
                            SendEnter(Me)
                        End If
                End Select
        End Select
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' The Down arrow moves focus from the filter box into the result list.
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub txtNFactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNFactura.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            NFactura = Tabla.SelectedItems(0).SubItems(1).Text
            Fecha = Tabla.SelectedItems(0).SubItems(2).Text
            Nombre = Tabla.SelectedItems(0).SubItems(3).Text
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick

        ' OrdenarListView sorts by the clicked column using the shared OrdenarFilas sorter.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)

    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        RedibujaTabla()
    End Sub
End Class
