''' <summary>
''' A dialog for looking up invoices by series, invoice-number prefix and client-name prefix, across
''' the current Facturas table and the archived one in the DataBaseTPV2 database. On load it fills
''' the series combo and then the list, and each filter change runs the query again. Double click,
''' F4, or Enter on the list copies the selected row's code, date, name and state into the public
''' fields; double click and Enter also close the dialog so the caller can read them. The Salir
''' button clears NFactura before closing. VerFactura opens a viewer window chosen by the row's
''' state.
''' </summary>
Public Class dlgBuscarFactura2
    ''' <summary>
    ''' Filled from SubItems 1 to 4 of the selected row, in that order.
    ''' </summary>
    Public NFactura As String, Nombre As String, Fecha As String, Estado As String
    ''' <summary>
    ''' One sorter is kept for the form's life so the sort order survives each RedibujaTabla call.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub BarraBuscarFac_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraBuscarFac.ButtonClick
        ' Index 1 clears NFactura so the caller sees no pick, and index 3 opens the selected
        ' invoice; any other index does nothing.
        Select Case BarraBuscarFac.Buttons.IndexOf(e.Button)
            Case 1 'Salir
                NFactura = ""
                Me.Close()
            Case 3 'Busca Contador facturas
                VerFactura()

        End Select
    End Sub

    Private Sub dlgBuscarCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Starts empty so a dialog closed without a pick leaves no invoice code.
        NFactura = ""


        ' Series must be loaded first because the query puts cmbSerie.Text in front of the typed
        ' number.
        RellenaSeries()
        'Tabla
        RedibujaTabla()
    End Sub

    Private Sub RellenaSeries()
        Dim CargaDialogo As New DataSet, Registro As DataRow

        ' With SeriesOcultas set, series with IsVis = 0 are hidden, and a null IsVis counts as
        ' visible.
        If SeriesOcultas = True Then
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", CargaDialogo)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion ORDER BY Serie", CargaDialogo)
        End If

        cmbSerie.Items.Clear()
        If CargaDialogo.Tables(0).Rows.Count > 0 Then
            For Each Registro In CargaDialogo.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Registro.Item(0), "", "dd/MM/yy"))
            Next
            ' "R" is appended only when the table gave at least one series; with none, the combo
            ' stays empty and the code filter has no series prefix.
            cmbSerie.Items.Add("R")
            ' Setting SelectedIndex raises cmbSerie_SelectedIndexChanged, which already redraws
            ' the list once before Load does.
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
        End If
    End Sub

    Private Sub VerFactura()
        Dim mVentanaFact As Object
        Dim mVentana As dlgVerFacturaArc

        If Tabla.SelectedItems.Count = 1 Then
            NFactura = Tabla.SelectedItems(0).SubItems(1).Text
            Fecha = Tabla.SelectedItems(0).SubItems(2).Text
            Nombre = Tabla.SelectedItems(0).SubItems(3).Text
            Estado = Tabla.SelectedItems(0).SubItems(4).Text
            ' Codes whose length is not exactly 10 open no window, though the public fields have
            ' already been set.
            If Len(NFactura) <> 10 Then Exit Sub

            ' Estado picks the window: "Activa" rows open dlgNuevaFactura, and any other state
            ' opens dlgVerFacturaArc; without ConfigTPV.IvaUnico, their DesgloseIVA twins.
            If Estado = "Activa" Then
                ' mVentanaFact is typed Object, so FacturaINI, Owner and ShowDialog are resolved
                ' late-bound and work on either form type.
                If ConfigTPV.IvaUnico Then mVentanaFact = New dlgNuevaFactura Else mVentanaFact = New dlgNuevaFacturaDesgloseIVA
                mVentanaFact.Owner = Me
                mVentanaFact.FacturaINI = NFactura
                mVentanaFact.ShowDialog()
            ElseIf ConfigTPV.IvaUnico Then
                mVentana = New dlgVerFacturaArc
                mVentana.Owner = Me
                mVentana.lblFactura.Text = NFactura
                mVentana.ShowDialog()
            Else
                Dim mVentanaIva As New dlgVerFacturaArcDesgloseIVA
                mVentanaIva.Owner = Me
                mVentanaIva.lblFactura.Text = NFactura
                mVentanaIva.ShowDialog()
            End If

        End If
    End Sub

    Private Sub RedibujaTabla()
        Dim mData As New DataSet

        ' Current invoices are tagged 'Activa' and archived ones 'Archivada'. Both filters are
        ' prefix matches: series "A" and number "12" give LIKE 'A12%'. ISNULL keeps invoices with
        ' no matching client whenever the name box is empty. Quotes in the text boxes are doubled,
        ' but cmbSerie.Text goes in unchanged.
        ConsultaSQL("SELECT Facturas.Codigo, Facturas.Fecha,Clientes.Nombre,'Activa' as Estado FROM Facturas LEFT OUTER JOIN Clientes ON Facturas.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                    "WHERE ISNULL(Clientes.Nombre,'') LIKE '" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND Facturas.Codigo LIKE '" & cmbSerie.Text & Replace(Trim(txtNFactura.Text), "'", "''") & "%'" & _
                    " UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo, " & DataBaseTPV2 & "..Facturas.Fecha, Clientes.Nombre,'Archivada' as Estado " & _
                    "FROM " & DataBaseTPV2 & "..Facturas LEFT OUTER JOIN Clientes ON " & _
                    DataBaseTPV2 & "..Facturas.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                    "WHERE ISNULL(Clientes.Nombre,'') LIKE '" & Replace(Trim(txtNombre.Text), "'", "''") & "%' AND " & DataBaseTPV2 & "..Facturas.Codigo LIKE '" & cmbSerie.Text & Replace(Trim(txtNFactura.Text), "'", "''") & "%' ORDER BY Facturas.Codigo", mData)

        Tabla.BeginUpdate()
        ' The sorter is detached while ListaData fills the list, then reattached so column clicks
        ' can sort again.
        Tabla.ListViewItemSorter = Nothing
        ListaData(mData, Tabla, 0, False)
        Tabla.ListViewItemSorter = OrdenarFilas

        Tabla.EndUpdate()
    End Sub

    Private Sub OpcionNum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RedibujaTabla()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
        ' Each keystroke in either box reruns the full query.
        RedibujaTabla()
    End Sub

    Private Sub txtNFactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNFactura.TextChanged
        FormatoTextBox(sender, 1)
        RedibujaTabla()
    End Sub

    Private Sub dlgBuscarFactura_KeyUP(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim boton As ToolBarButton = Nothing

        ' Any key combination that includes Shift is ignored.
        If Not e.Shift Then
            Select Case e.KeyCode
                ' F4 records the selected row but keeps the dialog open.
                Case Keys.F4 ' Seleccionar
                    If Tabla.SelectedItems.Count = 1 Then
                        NFactura = Tabla.SelectedItems(0).SubItems(1).Text
                        Fecha = Tabla.SelectedItems(0).SubItems(2).Text
                        Nombre = Tabla.SelectedItems(0).SubItems(3).Text
                        Estado = Tabla.SelectedItems(0).SubItems(4).Text
                    End If
                Case Keys.F5 ' Ver Factura
                    If Tabla.SelectedItems.Count = 1 Then VerFactura()
                Case Keys.Escape 'Cierra
                    Me.Close()

                Case Keys.Enter 'Enter
                    ' Enter picks and closes only when the list has focus; in any other control it
                    ' is passed on through SendEnter.
                    If ActiveControl.Name = "Tabla" Then
                        If Tabla.SelectedItems.Count = 1 Then

                            NFactura = Tabla.SelectedItems(0).SubItems(1).Text
                            Fecha = Tabla.SelectedItems(0).SubItems(2).Text
                            Nombre = Tabla.SelectedItems(0).SubItems(3).Text
                            Estado = Tabla.SelectedItems(0).SubItems(4).Text

                            Me.Close()
                            Exit Sub
                        End If
                    Else
                        SendEnter(Me)
                    End If

            End Select
        End If

    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        ' The Down arrow moves focus from a filter box into the results list.
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub txtNFactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNFactura.KeyDown
        If e.KeyCode = Keys.Down Then SetFocus2(Tabla)
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick

        ' A double click with no selection or a multiple selection changes nothing and keeps the
        ' dialog open.
        If Tabla.SelectedItems.Count <> 1 Then Exit Sub
        NFactura = Tabla.SelectedItems(0).SubItems(1).Text
        Fecha = Tabla.SelectedItems(0).SubItems(2).Text
        Nombre = Tabla.SelectedItems(0).SubItems(3).Text
        Estado = Tabla.SelectedItems(0).SubItems(4).Text
        Me.Close()
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' OrdenarListView works on the shared OrdenarFilas sorter, so the chosen column stays in
        ' effect through later redraws.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        RedibujaTabla()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged

    End Sub
End Class
