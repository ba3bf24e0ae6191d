Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class frmFacturacionPro

    ''' <summary>
    ''' Designer setup must run before any control is touched; the rest of the setup happens in the
    ''' Load handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' NFactura and TotalFac hold the series+number (column 1) and total (column 6) of the selected
    ''' row when exactly one row is selected, and are blank otherwise.
    ''' </summary>
    Private OrdenarPor, NFactura, TotalFac As String

    ''' <summary>
    ''' While Evento is False, GeneraTabla returns at once. Load uses this to keep control changes
    ''' from triggering queries. OrdenarFilas is the sorter shared by the list and the column-click
    ''' handler.
    ''' </summary>
    Private Evento As Boolean = True, Filtro As String, OrdenarFilas As New ListViewColumnSorter

    ''' <summary>
    ''' Buttons are matched by their position in the toolbar, so reordering or inserting buttons
    ''' changes which action runs. Any index not listed does nothing.
    ''' </summary>
    Private Sub BarraFacturar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : Nueva()
            Case 5 : Eliminar()
            Case 7 : Vencimientos()
            Case 9 : Contabilidad()
        End Select
    End Sub

    ''' <summary>
    ''' Column 1 holds the series and number joined, with the series as the first character: "A0012"
    ''' gives Serie "A" and NFactura "0012". With exactly one row selected that invoice is opened.
    ''' With none or several selected, an empty new invoice is opened. ConfigTPV.IvaUnico chooses
    ''' which of the two dialogs is used.
    ''' </summary>
    Private Sub Nueva()
        If ConfigTPV.IvaUnico Then
            Dim DlgFactura As New dlgFacturaPro2
            If Tabla.SelectedItems.Count = 1 Then
                DlgFactura.Serie = Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1)
                DlgFactura.NFactura = Mid(Tabla.SelectedItems(0).SubItems(1).Text, 2)
                MDIGestion.AbrirForm(DlgFactura, "Factura de Proveedor '" & DlgFactura.Serie & DlgFactura.NFactura & "'")
            Else
                MDIGestion.AbrirForm(DlgFactura, "Nueva Factura de Proveedor")
            End If
        Else
            Dim DlgFactura As New dlgFacturaPro
            If Tabla.SelectedItems.Count = 1 Then
                DlgFactura.Serie = Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1)
                DlgFactura.NFactura = Mid(Tabla.SelectedItems(0).SubItems(1).Text, 2)
                MDIGestion.AbrirForm(DlgFactura, "Factura de Proveedor '" & DlgFactura.Serie & DlgFactura.NFactura & "'")
            Else
                MDIGestion.AbrirForm(DlgFactura, "Nueva Factura de Proveedor")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each selected invoice is undone in a fixed order: stock first, then delivery-note links,
    ''' then the header, detail lines and due dates are deleted.
    ''' </summary>
    Private Sub Eliminar()
        Dim Msg
        Msg = MsgBox("¿Desea eliminar las Facturas de Proveedor seleccionadas?", MsgBoxStyle.YesNo)
        If Msg = vbYes Then
            For i As Integer = 0 To Tabla.SelectedItems.Count - 1
                ' This must run before the DetalleFacturasPro delete below, because AñadirStock
                ' reads the invoice's detail lines to know which stock to adjust.
                AñadirStock(Tabla.SelectedItems(i).SubItems(1).Text)
                DesmarcarAlbaranes(Tabla.SelectedItems(i).SubItems(1).Text)
                EjecutaSQL("DELETE FROM FacturasPro WHERE Serie='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 1, 1) & "' AND Codigo='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 2) & "'", True)
                EjecutaSQL("DELETE FROM DetalleFacturasPro WHERE Serie='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 1, 1) & "' AND Codigo='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 2) & "'", True)
                EjecutaSQL("DELETE FROM VencimCompra WHERE Serie='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 1, 1) & "' AND NFactura='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 2) & "'", True)
                EjecutaSQL("UPDATE Albaranes SET SerieFactura='',Factura='' WHERE SerieFactura='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 1, 1) & "' AND Factura='" & Mid(Tabla.SelectedItems(i).SubItems(1).Text, 2) & "'", True)
            Next
            ' The deleted rows were the selection, so the buttons are disabled before the list is
            ' rebuilt from the database.
            Bloquear()
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Acts only on a single selected row. Image 21 is what GeneraTabla gives to rows not yet
    ''' marked as accounted, so it decides which direction the toggle goes.
    ''' </summary>
    Private Sub Contabilidad()
        If Tabla.SelectedItems.Count = 1 Then
            If Tabla.SelectedItems(0).ImageIndex = 21 Then
                If MsgBox("¿Confirma marcar la factura como contabilizada?", MsgBoxStyle.YesNo) = vbYes Then
                    EjecutaSQL("UPDATE FacturasPro SET Contabilizado='1' WHERE Serie='" & Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) & "' AND Codigo='" & Mid(Tabla.SelectedItems(0).SubItems(1).Text, 2) & "'", True)
                    ' The row is updated in place instead of reloading the list, so its text and
                    ' image must match what GeneraTabla would produce for the new Contabilizado
                    ' value.
                    Tabla.SelectedItems(0).Text = "Si"
                    Tabla.SelectedItems(0).ImageIndex = 22
                    Tabla.SelectedItems(0).BackColor = Color.FromArgb(-20304)
                End If
            Else
                If MsgBox("¿Confirma marcar la factura como no contabilizada?", MsgBoxStyle.YesNo) = vbYes Then
                    EjecutaSQL("UPDATE FacturasPro SET Contabilizado='0' where Serie='" & Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) & "' AND Codigo='" & Mid(Tabla.SelectedItems(0).SubItems(1).Text, 2) & "'", True)
                    Tabla.SelectedItems(0).Text = "No"
                    Tabla.SelectedItems(0).ImageIndex = 21
                    Tabla.SelectedItems(0).BackColor = Color.FromArgb(-5177424)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each detail line that did not come from a delivery note (empty CodAlbaran), the line
    ''' quantity is subtracted from the matching stock record. For example, stock 10 and a line
    ''' quantity of 3 gives 7.
    ''' </summary>
    Public Sub AñadirStock(ByVal AñaFactura As String)
        Dim dsLinFacturas As DataSet, dsStock As DataSet, row As DataRow, a As Double
        'Recorremos los artículos de la factura para actualizar el stock
        ConsultaSQL("select * from DetalleFacturasPro where Serie='" & Mid(AñaFactura, 1, 1) & "' AND codigo='" & Mid(AñaFactura, 2) & "' AND ISNULL(CodAlbaran,'')='' order by indice ", dsLinFacturas)
        ' A stock record matches on article, warehouse, size group and size, with null size fields
        ' compared as empty text. Lines with no matching record leave stock untouched.
        For Each row In dsLinFacturas.Tables(0).Rows
            'consultamos el Stock del producto
            ConsultaSQL("select * from stock where " _
            & " codarticulo='" & ExtraeCampo(row!CodArticulo, "", "dd/MM/yy") _
            & "' and codalmacen='" & ExtraeCampo(row!CodAlmacen, "", "dd/MM/yy") _
            & "' and isnull(GrupoTallas,'')='" & ExtraeCampo(row!GrupoTallas, "", "dd/MM/yy") _
            & "' and isnull(Talla,'')='" & ExtraeCampo(row!Talla, "", "dd/MM/yy") _
            & "' ", dsStock)

            'verificamos si encontro un producto en el stock
            If dsStock.Tables(0).Rows.Count > 0 Then
                ' calculamos la cantidad actualizada
                a = ExtraeCampo(dsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(row!Cantidad, 0, "dd/MM/yy")
                'actualizamos el stock del producto
                EjecutaSQL("update stock set cantidad='" & a.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' where " _
                & " codarticulo='" & ExtraeCampo(row!CodArticulo, "", "dd/MM/yy") _
                & "' and isnull(GrupoTallas,'')='" & ExtraeCampo(row!GrupoTallas, "", "dd/MM/yy") _
                & "' and isnull(Talla,'')='" & ExtraeCampo(row!Talla, "", "dd/MM/yy") _
                & "' and codalmacen='" & ExtraeCampo(row!CodAlmacen, "", "dd/MM/yy") _
                & "' ", True)
            End If
            dsStock.Clear()
        Next
        dsLinFacturas.Clear()
    End Sub

    ''' <summary>
    ''' Totals only the rows currently shown, so the figures follow the active filters. Column 5 is
    ''' the gross amount, column 6 the invoice total, and column 8 the amount already paid.
    ''' </summary>
    Private Sub Calcular()
        Dim i As Integer, Bruto As Double = 0, Neto As Double, NetoIva As Double = 0, ImporVenc As Double = 0
        For i = 0 To Tabla.Items.Count - 1
            Bruto = Bruto + TextoNumerico(Tabla.Items.Item(i).SubItems(5).Text, "0")
            Neto = Neto + TextoNumerico(Tabla.Items.Item(i).SubItems(6).Text, "0")
            ImporVenc = ImporVenc + TextoNumerico(Tabla.Items.Item(i).SubItems(8).Text, "0")
        Next
        lblTotalBruto.Text = Format(Bruto, "0.00")
        lblTotalNeto.Text = Format(Neto, "0.00")
        ' Pending is total minus paid. For example, totals 100 and 50 with paid amounts 100 and 20
        ' give 30.00.
        lblPendiente.Text = Format(Neto - ImporVenc, "0.00")
    End Sub

    ''' <summary>
    ''' Clears the invoice series and number from every delivery note that points to this invoice,
    ''' leaving those notes without an invoice reference.
    ''' </summary>
    Private Sub DesmarcarAlbaranes(ByVal DesFactura As String)
        EjecutaSQL("UPDATE Albaranes SET SerieFactura='',Factura='' WHERE SerieFactura='" & Mid(DesFactura, 1, 1) & "' AND Factura='" & Mid(DesFactura, 2) & "'", True)
    End Sub

    ''' <summary>
    ''' Reloads each time the form gets focus, so changes saved in invoice or due-date windows
    ''' appear when the user returns here.
    ''' </summary>
    Private Sub frmFacturacionPro_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Order matters: the sorter is attached, then events are muted while the default date and the
    ''' series list are set, because both would otherwise fire reloads. One explicit reload follows.
    ''' </summary>
    Private Sub frmFacturar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ImageN As Bitmap, Sty As IntPtr, DsVenc As New DataSet
        Call CambiarEstilo(Me)

        Tabla.ListViewItemSorter = OrdenarFilas

        Evento = False
        ' The default range starts four months back and ends at whatever dpHasta holds.
        dpDesde.Value = Now.AddMonths(-4)
        RellenaSeries()
        Evento = True
        GeneraTabla()
        Bloquear()

        ' Due dates up to today that are not marked paid (a null Cobrado counts as unpaid) raise a
        ' notification with their count. Clicking through it opens the due-date dialog.
        ConsultaSQL("SELECT * FROM VencimCompra WHERE Fecha<='" & Format(Now(), "dd/MM/yy") & "' AND isnull(Cobrado,0) = 0", DsVenc)
        If DsVenc.Tables(0).Rows.Count > 0 Then
            ImageN = New Bitmap(Me.GetType, "Quavoria2.ico")
            NotificationWindow1.CornerImage = ImageN.GetThumbnailImage(16, 16, Nothing, Sty)
            NotificationWindow1.Notify(vbCrLf & vbCrLf & "Hay " & DsVenc.Tables(0).Rows.Count & " vencimientos pendientes de pago")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the database using the date range and the optional provider and
    ''' invoice filters. It then restores the previous selection by invoice number, refreshes the
    ''' totals, and gives the list focus.
    ''' </summary>
    Public Sub GeneraTabla()
        Dim CerrarFac As Boolean, ImporVenc As Double, NumVenc As String, NIf As Integer
        Dim dsFacturas As New DataSet, dsVencimientos As New DataSet
        If Evento = False Then Exit Sub
        Dim NumActual As String
        If Tabla.SelectedItems.Count > 0 Then
            NumActual = Tabla.SelectedItems(0).SubItems(1).Text
        Else
            NumActual = ""
        End If
        Dim sFiltroFecha As String, sFiltroClientes As String, sFiltroFacturas As String, sFiltroFacturasVenc As String
        ' The provider filter applies only when a provider name was found, and lblProveedor is
        ' filled only for a known 5-character code. A partly typed code therefore does not filter.
        If ckCliente.Checked And Len(lblProveedor.Text) > 0 Then
            sFiltroClientes = " AND FacturasPro.Proveedor='" & Replace(txtProveedor.Text, "'", "''") & "'"
        Else
            sFiltroClientes = " "
        End If
        If ckFactura.Checked Then
            ' The series must match exactly while the number only needs to contain the typed text.
            ' The same filter is built against VencimCompra's column names.
            sFiltroFacturas = " AND FacturasPro.Serie='" & cmbSerie.Text & "' AND FacturasPro.Codigo LIKE '%" & Replace(txtFactura.Text, "'", "''") & "%'"
            sFiltroFacturasVenc = " AND Serie='" & cmbSerie.Text & "' AND NFactura LIKE '%" & Replace(txtFactura.Text, "'", "''") & "%'"
        Else
            sFiltroFacturas = " "
            sFiltroFacturasVenc = " "
        End If
        Tabla.BeginUpdate()

        ' The sorter is detached while filling, because each new item is addressed as
        ' Tabla.Items(X). With a sorter attached, Add would place items in sorted position and X
        ' would point at the wrong row.
        Tabla.ListViewItemSorter = Nothing

        'ojo columna contab de facturas no coindice con columna del listview
        ConsultaSQL("SELECT FacturasPro.Serie + FacturasPro.Codigo AS Codigo,FacturasPro.Proveedor,Proveedores.Nombre, FacturasPro.Fecha,FacturasPro.Importe, " _
         & "FacturasPro.Total,FacturasPro.Contabilizado as Contab,isnull(FacturasPro.Cobrada,'No') as Cobrada " _
         & "FROM FacturasPro LEFT OUTER JOIN " _
         & "Proveedores ON " _
         & "FacturasPro.Proveedor COLLATE Modern_Spanish_CI_AS = Proveedores.NProveedor " _
         & IIf(SeriesOcultas, "LEFT OUTER JOIN SeriesFacProveedor ON FacturasPro.Serie=SeriesFacProveedor.Serie ", "") _
         & "WHERE " & IIf(SeriesOcultas, "isnull(SeriesFacProveedor.IsVis,1)=1 AND ", "") _
         & "(Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & "') " _
         & sFiltroFecha & sFiltroClientes & sFiltroFacturas & "" _
         , dsFacturas)

        ' Sums the paid due dates per invoice, keyed by series+number to match the invoice Codigo
        ' column. Only the lower date bound is applied here.
        ConsultaSQL("SELECT Serie + NFactura as NFactura,SUM(Total) as Total FROM VencimCompra WHERE Fecha>='" & Format(dpDesde.Value, "dd/MM/yy") & "' " & sFiltroFacturasVenc & " AND Cobrado=1 GROUP BY Serie,NFactura", dsVencimientos)

        ' The concatenated number becomes the key so Rows.Find can look up each invoice. Find is
        ' only attempted when there are rows.
        If dsVencimientos.Tables(0).Rows.Count > 0 Then
            Dim PrimaryKey(1) As DataColumn
            PrimaryKey(0) = dsVencimientos.Tables(0).Columns(0)
            dsVencimientos.Tables(0).PrimaryKey = PrimaryKey
        End If

        Tabla.Items.Clear()

        Dim X As Integer = 0, i As Integer, CodFactura As String, Total As Double, ImporteVenc As Double = 0, rowVen As DataRow

        For Each row As DataRow In dsFacturas.Tables(0).Rows
            CodFactura = ExtraeCampo(row.Item(0), "", "dd/MM/yy")
            Total = ExtraeCampo(row.Item(5), 0, "dd/MM/yy")

            Dim BusValores(0) As Object
            If dsVencimientos.Tables(0).Rows.Count > 0 Then
                BusValores(0) = ExtraeCampo(row.Item(0), "", "dd/MM/yy")
                rowVen = dsVencimientos.Tables(0).Rows.Find(BusValores)
            Else
                rowVen = Nothing
            End If
            ' The paid amount comes from the paid due dates when the invoice has any. Otherwise it
            ' is the full total if Cobrada is "Si", else 0. Example: total 121, no paid due dates,
            ' Cobrada "Si" gives 121.
            If Not rowVen Is Nothing Then
                ImporteVenc = ExtraeCampo(rowVen("Total"), 0, "dd/MM/yy")
            Else
                ImporteVenc = IIf(ExtraeCampo(row!Cobrada, "", "dd/MM/yy") = "Si", ExtraeCampo(row.Item(5), 0, "dd/MM/yy"), 0)
            End If

            CerrarFac = IIf(ExtraeCampo(row!Cobrada, "", "dd/MM/yy") = "Si", True, False)

            Tabla.Items.Add(IIf(ExtraeCampo(row!Contab, False, "dd/MM/yy"), "Si", "No"))
            Tabla.Items(X).SubItems.Add(ExtraeCampo(row.Item(0), "", "dd/MM/yy"))
            Tabla.Items(X).SubItems.Add(ExtraeCampo(row.Item(1), "", "dd/MM/yy"))
            Tabla.Items(X).SubItems.Add(ExtraeCampo(row.Item(2), "", "dd/MM/yy"))
            Tabla.Items(X).SubItems.Add(ExtraeCampo(row.Item(3), "", "dd/MM/yy"))
            Tabla.Items(X).SubItems.Add(Format(TextoNumerico(ExtraeCampo(row.Item(4), "", "dd/MM/yy"), "0"), "########0.00"))
            Tabla.Items(X).SubItems.Add(Format(TextoNumerico(ExtraeCampo(row.Item(5), "", "dd/MM/yy"), "0"), "########0.00"))
            Tabla.Items(X).SubItems.Add(ExtraeCampo(row.Item("Cobrada"), "No", "dd/MM/yy"))
            Tabla.Items(X).SubItems.Add(Format(ImporteVenc, "0.00"))

            ' Three states: fully paid (or marked Cobrada), partly paid, and nothing paid. Total
            ' 100 with 40 paid gives 60 < 100, so partly paid. With 0 paid, 100 < 100 is false, so
            ' nothing paid.
            If Total - ImporteVenc <= 0 Or CerrarFac Then
                Tabla.Items(X).BackColor = Color.FromArgb(-5177424)
            ElseIf Total - ImporteVenc < Total Then
                Tabla.Items(X).BackColor = Color.FromArgb(-80)
            Else
                Tabla.Items(X).BackColor = Color.FromArgb(-20304)
            End If

            ' Image 22 marks accounted invoices and 21 unaccounted ones. Contabilidad depends on
            ' this pairing.
            If ExtraeCampo(row!Contab, False, "dd/MM/yy") Then
                Tabla.Items(X).ImageIndex = 22
            Else
                Tabla.Items(X).ImageIndex = 21
            End If

            X = X + 1
        Next

        ' Reattaching the sorter re-sorts the filled list with the order last chosen by a column
        ' click.
        Tabla.ListViewItemSorter = OrdenarFilas

        Tabla.EndUpdate()
        ' Buttons are disabled first. Reselecting the previous row below raises
        ' SelectedIndexChanged, which enables them again.
        Bloquear()

        If NumActual <> "" Then
            For i = 0 To Tabla.Items.Count - 1
                If Tabla.Items(i).SubItems(1).Text = NumActual Then
                    Tabla.Items(i).Selected = True
                    Tabla.Items(i).Focused = True
                    Tabla.Items(i).EnsureVisible()
                    Exit For
                End If
            Next
        End If

        ' Totals are recalculated from the rows just loaded.
        Calcular()
        Tabla.EndUpdate()
        SetFocus2(Tabla)
    End Sub

    ''' <summary>
    ''' Opens the due-date dialog modally, optionally filtered to one invoice. The list is reloaded
    ''' afterwards because payments change paid amounts and row colours.
    ''' </summary>
    Private Sub Vencimientos(Optional ByVal Nfactura As String = "")
        Dim DlgVencimientos As New dlgVencimCompra
        DlgVencimientos.Owner = Me
        If Nfactura <> "" Then
            DlgVencimientos.ckFactura.Checked = True
            DlgVencimientos.NFactura = Nfactura
        End If
        DlgVencimientos.ShowDialog()
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' The chosen provider is read from NProveedor_ and NombreProveedor after the dialog closes.
    ''' Setting txtProveedor raises its TextChanged handler, which reloads when the code has 5
    ''' characters.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim DlgBuscar As New dlgBuscarProveedor
        DlgBuscar.Owner = Me
        DlgBuscar.ShowDialog()
        DlgBuscar.Dispose()
        txtProveedor.Text = NProveedor_
        lblProveedor.Text = NombreProveedor
    End Sub

    ''' <summary>
    ''' Tabla sits inside Tabla1 and both are stretched to follow the form's height.
    ''' </summary>
    Private Sub frmFacturacionPro_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Tabla1.Height = Me.Height - Tabla1.Top - 36
        Tabla.Height = Tabla1.Height - 47
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Enter is marked as handled everywhere except txtObservaciones, so only that control receives
    ''' it as a character.
    ''' </summary>
    Private Sub frmFacturar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then
                Exit Sub
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The provider name is looked up and the list reloaded only when the code reaches exactly 5
    ''' characters. Any other length clears the name.
    ''' </summary>
    Private Sub txtProveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        FormatoTextBox(sender, 1)
        Filtro = " FacturasPro.Proveedor LIKE '" & txtProveedor.Text & "%'"
        If Len(txtProveedor.Text) = 5 Then
            lblProveedor.Text = LeerNombrePro(txtProveedor.Text)
            GeneraTabla()
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Reloads only once more than 2 characters are typed, so the first keystrokes do not query the
    ''' database.
    ''' </summary>
    Private Sub txtFactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactura.TextChanged
        FormatoTextBox(sender, 56)
        If Len(txtFactura.Text) > 2 Then
            GeneraTabla()
        End If
    End Sub

    Private Sub btnFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Deleting works on any number of selected rows, but accounting works on exactly one, so only
    ''' the delete button stays enabled for a multiple selection.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count <= 0 Then
            NFactura = ""
            TotalFac = ""
            btnEliminar.Enabled = False
            btnContabilizar.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            NFactura = Tabla.SelectedItems(0).SubItems(1).Text
            TotalFac = Tabla.SelectedItems(0).SubItems(6).Text
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = True
        Else
            NFactura = ""
            TotalFac = ""
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the selected invoice number and disables the buttons that need a selection.
    ''' </summary>
    Private Sub Bloquear()
        NFactura = ""
        btnEliminar.Enabled = False
        btnContabilizar.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the provider's name, or "" when the code is empty or not found. If several rows come
    ''' back, the last one wins.
    ''' </summary>
    Private Function LeerNombrePro(ByVal NProveedor As String) As String
        If NProveedor = "" Then
            LeerNombrePro = ""
        Else
            Dim dsProveedor As New DataSet, row As DataRow
            ConsultaSQL("SELECT Nombre FROM Proveedores  WHERE NProveedor='" & Replace(NProveedor, "'", "''") & "'", dsProveedor)
            If dsProveedor.Tables(0).Rows.Count > 0 Then
                For Each row In dsProveedor.Tables(0).Rows
                    LeerNombrePro = ExtraeCampo(row.Item(0), "", "dd/MM/yy")
                Next
            Else
                LeerNombrePro = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Enter pressed on the search button is passed on through SendEnter.
    ''' </summary>
    Private Sub btnBuscarCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnBuscarProveedor.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    ''' <summary>
    ''' Shortcuts are F2 open/new, F5 delete, F6 accounting and Esc close. Each action is guarded by
    ''' its button's enabled state, so it follows the same selection rules as the toolbar.
    ''' </summary>
    Private Sub frmFacturar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2 : If btnNueva.Enabled Then Call Nueva()
            Case Keys.F4

            Case Keys.F5 : If btnEliminar.Enabled Then Call Eliminar()
            Case Keys.F6 : If btnContabilizar.Enabled Then Call Contabilidad()
            Case Keys.Escape : Me.Close()

            ' Enter is left alone in txtObservaciones and in the list, where Tabla_KeyDown handles
            ' it. Elsewhere it goes to SendEnter.
            Case Keys.Enter : If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then Exit Sub Else SendEnter(Me)

        End Select
    End Sub

    ''' <summary>
    ''' A double-click only opens an invoice when exactly one row is selected.
    ''' </summary>
    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            Nueva()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the list always calls Nueva. With no row or several rows selected, this opens a new
    ''' empty invoice.
    ''' </summary>
    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter Then
            Nueva()
        End If
    End Sub

    ''' <summary>
    ''' Date changes reload the list, except during Load, where Evento is False.
    ''' </summary>
    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        GeneraTabla()
    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Sorting is delegated to OrdenarListView with the shared sorter, which GeneraTabla reattaches
    ''' after every reload.
    ''' </summary>
    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub

    ''' <summary>
    ''' The context menu appears only for a single selected row.
    ''' </summary>
    Private Sub Tabla_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tabla.MouseUp
        Dim PuntoClick As New Point(e.X, e.Y)
        If e.Button = MouseButtons.Right Then
            If Tabla.SelectedItems.Count = 1 Then
                MenuFactura.Show(Tabla, PuntoClick)
            End If
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miVerFactura.Click
        Nueva()
    End Sub

    ''' <summary>
    ''' Opens the due dates filtered to the first selected invoice.
    ''' </summary>
    Private Sub miVerVencimientos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miVerVencimientos.Click
        If Tabla.SelectedItems.Count > 0 Then
            Vencimientos(Tabla.SelectedItems(0).SubItems(1).Text)
        End If
    End Sub

    Private Sub miEliminarFactura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEliminarFactura.Click
        Eliminar()
    End Sub

    Private Sub miContabilizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miContabilizar.Click
        Contabilidad()
    End Sub

    ''' <summary>
    ''' Only a click-through on the pending-payments notice opens the due-date dialog, and it opens
    ''' unfiltered.
    ''' </summary>
    Private Sub NotificationWindow1_Closed(ByVal sender As Object, ByVal e As VbPowerPack.NotificationClosedEventArgs) Handles NotificationWindow1.Closed
        If e.Reason = VbPowerPack.NotificationClosedReason.ClickThrough Then
            Vencimientos()
        End If
    End Sub

    ''' <summary>
    ''' The provider filter depends on this checkbox, so the list reloads whether it is checked or
    ''' cleared.
    ''' </summary>
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked Then
            pProveedores.Visible = True
            GeneraTabla()
        Else
            pProveedores.Visible = False
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' The invoice filter depends on this checkbox, so the list reloads in both directions.
    ''' </summary>
    Private Sub ckFactura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFactura.CheckedChanged
        If ckFactura.Checked Then
            pFacturas.Visible = True
            GeneraTabla()
        Else
            pFacturas.Visible = False
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' A series change matters only while the invoice filter is on.
    ''' </summary>
    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If ckFactura.Checked = True Then
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' When SeriesOcultas is set, only visible series are listed, with a null IsVis counted as
    ''' visible. This is the same rule GeneraTabla applies to invoices.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim ds As New DataSet, row As DataRow
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", ds)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor ORDER BY Serie", ds)
        End If
        Me.cmbSerie.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For Each row In ds.Tables(0).Rows
                Me.cmbSerie.Items.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
            Next
            ' Selecting the first series raises cmbSerie_SelectedIndexChanged. During Load this
            ' does no query because Evento is False.
            If Me.cmbSerie.Items.Count > 0 Then Me.cmbSerie.SelectedIndex = 0
        End If
    End Sub

End Class
