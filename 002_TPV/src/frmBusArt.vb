''' <summary>
''' Searches articles by several text filters and two combo filters, showing up to 500 matches in a
''' grid, and returns the chosen row and a quantity through the shared BuscaCompuesto. Load fills
''' the family and brand combos, each with a leading "&lt;TODAS&gt;" entry. GeneraTabla then picks
''' one of eight queries by VersionTPV and by which combos are past that entry, and sets the grid
''' column widths. Any filter change runs GeneraTabla again. Accepting copies cells from the
''' selected row by fixed grid positions, so each query's column order and the indices read in
''' btnAceptar_Click must change together. Entradas is cleared on load and set only on accept, while
''' cancel blanks the article code.
''' </summary>
Public Class frmBusArt
    ''' <summary>
    ''' After the form closes, tells the caller whether a row was accepted: set False at load and
    ''' True only in btnAceptar_Click.
    ''' </summary>
    Public Entradas As Boolean

    Private Sub GeneraTabla()
        Dim cadena As String
        Dim rs As New DataSet

        If VersionTPV = 2 Then 'Tematica de ropa
            ' Index 0 is the "<TODAS>" entry added on load and -1 means nothing is selected, so
            ' "<= 0" means no filter on that combo; the four branches cover every pairing of the
            ' two combos. With an empty filter box a pattern becomes '%%', which matches any
            ' non-NULL value, and isnull turns a missing barcode or size from the LEFT JOINs into
            ' '' so those articles still pass.
            If cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex <= 0 Then
                ' Joining CodigosBarras and Tallas yields one row per barcode per size: an article
                ' with 2 barcodes whose size group has 3 sizes shows as 6 rows, all counting
                ' towards TOP 500. The size filter is a substring match, so typing "L" also keeps
                ' "XL".
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],Tallas.Codigo as Talla,Articulos.RefFab as [Ref. Fab.],Articulos.Nombre as Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo LEFT OUTER JOIN Tallas ON Articulos.GrupoTallas = Tallas.GrupoTallas WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and isnull(Tallas.Codigo,'') like '%" & SQLstr(txtTalla.Text) & "%' ORDER BY Articulos.CodArticulo"
            ElseIf cbFamilia.SelectedIndex > 0 And cbMarca.SelectedIndex <= 0 Then
                ' Inside this branch the family index is already above 0, so the IIf yields the
                ' combo's text, placed between quotes after passing through SQLstr.
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],Tallas.Codigo as Talla,Articulos.RefFab as [Ref. Fab.],Articulos.Nombre as Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo LEFT OUTER JOIN Tallas ON Articulos.GrupoTallas = Tallas.GrupoTallas WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and isnull(Tallas.Codigo,'') like '%" & SQLstr(txtTalla.Text) & "%' and Familias.familia = '" & SQLstr(IIf(cbFamilia.SelectedIndex <= 0, "", cbFamilia.Text)) & "' ORDER BY Articulos.CodArticulo"
            ElseIf cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex > 0 Then
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],Tallas.Codigo as Talla,Articulos.RefFab as [Ref. Fab.],Articulos.Nombre as Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo LEFT OUTER JOIN Tallas ON Articulos.GrupoTallas = Tallas.GrupoTallas WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and isnull(Tallas.Codigo,'') like '%" & SQLstr(txtTalla.Text) & "%' and Marcas.marca = '" & SQLstr(IIf(cbMarca.SelectedIndex <= 0, "", cbMarca.Text)) & "' ORDER BY Articulos.CodArticulo"
            ElseIf cbFamilia.SelectedIndex > 0 And cbMarca.SelectedIndex > 0 Then
                ' Each family or brand filter added here drops articles whose family or brand is
                ' NULL after the LEFT JOIN, because NULL never matches. The match is by the
                ' whole name: a chosen family matches only the families with exactly that name.
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],Tallas.Codigo as Talla,Articulos.RefFab as [Ref. Fab.],Articulos.Nombre as Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo LEFT OUTER JOIN Tallas ON Articulos.GrupoTallas = Tallas.GrupoTallas WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and isnull(Tallas.Codigo,'') like '%" & SQLstr(txtTalla.Text) & "%' and Familias.familia = '" & SQLstr(IIf(cbFamilia.SelectedIndex <= 0, "", cbFamilia.Text)) & "' and Marcas.marca = '" & SQLstr(IIf(cbMarca.SelectedIndex <= 0, "", cbMarca.Text)) & "' ORDER BY Articulos.CodArticulo"
            End If
        Else
            ' Without VersionTPV = 2 the query has no Tallas join and no Talla column, so an
            ' article appears once per barcode and the text in txtTalla takes no part in the
            ' filter.
            If cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex <= 0 Then
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],RefFab,Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' ORDER BY Articulos.CodArticulo"
            ElseIf cbFamilia.SelectedIndex > 0 And cbMarca.SelectedIndex <= 0 Then
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],RefFab,Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and Familias.familia = '" & SQLstr(IIf(cbFamilia.SelectedIndex <= 0, "", cbFamilia.Text)) & "' ORDER BY Articulos.CodArticulo"
            ElseIf cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex > 0 Then
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],RefFab,Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and Marcas.marca = '" & SQLstr(IIf(cbMarca.SelectedIndex <= 0, "", cbMarca.Text)) & "' ORDER BY Articulos.CodArticulo"
            ElseIf cbFamilia.SelectedIndex > 0 And cbMarca.SelectedIndex > 0 Then
                cadena = "SELECT TOP 500 Articulos.CodArticulo as [Código],RefFab,Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras as [Cod. Propio],CodigosBarras.CodigoBarras as [Cod. Barras],Coste as [Coste IVA Inc.], Precio as [Base Imp.], PVP as [PVP IVA Inc.] FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo = CodigosBarras.CodArticulo WHERE Articulos.CodArticulo like '%" & SQLstr(txtCodArticulo.Text) & "%' and nombre like '%" & SQLstr(txtArticulo.Text) & "%' and refFab like '%" & SQLstr(txtRefFab.Text) & "%' and Articulos.CodigoBarras like '%" & SQLstr(txtPropio.Text) & "%' and isnull(CodigosBarras.CodigoBarras,'') like '%" & SQLstr(txtCodBarras.Text) & "%' and Familias.familia = '" & SQLstr(IIf(cbFamilia.SelectedIndex <= 0, "", cbFamilia.Text)) & "' and Marcas.marca = '" & SQLstr(IIf(cbMarca.SelectedIndex <= 0, "", cbMarca.Text)) & "' ORDER BY Articulos.CodArticulo"
            End If
        End If

        ' Whichever branch ran, cadena holds the query; its result fills rs, is loaded into the
        ' grid, and the dataset is then disposed, with a new one built on the next refresh.
        ConsultaSQL(cadena, rs)
        TablaData(rs, tbCompuesto, 0)
        rs.Dispose()

        ' Each width list has one more entry than its query has columns: 12 for 11 columns in the
        ' VersionTPV = 2 layout and 11 for 10 otherwise. Grid column 0 comes before the data, so
        ' query column n sits in grid column n+1, which is why btnAceptar_Click reads Código from
        ' column 1. Changing a query's column list means updating these widths and those indices.
        If VersionTPV = 2 Then
            tbCompuesto.ColWidth(0) = 300
            tbCompuesto.ColWidth(1) = 700
            tbCompuesto.ColWidth(2) = 600
            tbCompuesto.ColWidth(3) = 1000
            tbCompuesto.ColWidth(4) = 2000
            tbCompuesto.ColWidth(5) = 1500
            tbCompuesto.ColWidth(6) = 1500
            tbCompuesto.ColWidth(7) = 1200
            tbCompuesto.ColWidth(8) = 1200
            tbCompuesto.ColWidth(9) = 1200
            tbCompuesto.ColWidth(10) = 1100
            tbCompuesto.ColWidth(11) = 1200
        Else
            tbCompuesto.ColWidth(0) = 300
            tbCompuesto.ColWidth(1) = 700
            tbCompuesto.ColWidth(2) = 1000
            tbCompuesto.ColWidth(3) = 2600
            tbCompuesto.ColWidth(4) = 1500
            tbCompuesto.ColWidth(5) = 1500
            tbCompuesto.ColWidth(6) = 1200
            tbCompuesto.ColWidth(7) = 1200
            tbCompuesto.ColWidth(8) = 1200
            tbCompuesto.ColWidth(9) = 1100
            tbCompuesto.ColWidth(10) = 1200
        End If

    End Sub

    Private Sub frmBusArt_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            CambiarEstilo(Me)

            'FAMILIAS
            Dim rs As New DataSet
            ConsultaSQL("SELECT Familia FROM Familias ORDER BY Familia", rs)
            ' "<TODAS>" goes in first so it takes index 0, the value GeneraTabla treats as no
            ' filter; the names follow in the alphabetical order of the query.
            Me.cbFamilia.Items.Add("<TODAS>")
            For Each fila As DataRow In rs.Tables(0).Rows
                Me.cbFamilia.Items.Add(ExtraeCampo(fila(0), "", "dd/MM/yy"))
            Next
            ' Setting the index raises SelectedIndexChanged, which runs GeneraTabla while cbMarca
            ' is still empty; its index of -1 counts as no brand filter, so this first query
            ' filters by neither combo.
            cbFamilia.SelectedIndex = 0
            rs.Dispose()

            'MARCAS
            Dim rs1 As New DataSet
            ConsultaSQL("SELECT Marca FROM Marcas ORDER BY Marca", rs1)
            Me.cbMarca.Items.Add("<TODAS>")
            For Each fila As DataRow In rs1.Tables(0).Rows
                Me.cbMarca.Items.Add(Trim(fila(0)))
            Next
            ' This raises another refresh, so with the explicit call below the grid is queried up
            ' to three times during load.
            cbMarca.SelectedIndex = 0
            rs1.Dispose()

            GeneraTabla()
            ' Starting False means a caller sees True only after a completed accept.
            Entradas = False

    End Sub

    ''' <summary>
    ''' Each keystroke in a filter box runs the whole query again and rebuilds the grid.
    ''' </summary>
    Private Sub txtCodArticulo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodArticulo.TextChanged
        GeneraTabla()
    End Sub

    Private Sub txtArticulo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtArticulo.TextChanged
        GeneraTabla()
    End Sub

    Private Sub txtRefFab_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRefFab.TextChanged
        GeneraTabla()
    End Sub

    Private Sub cbFamilia_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbFamilia.SelectedIndexChanged
        GeneraTabla()
    End Sub

    Private Sub cbMarca_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbMarca.SelectedIndexChanged
        GeneraTabla()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        ' Rows = 1 means only the header row exists, so there are no matches; Row = 0 means the
        ' header row is current. The values below are read from RowSel, the end of the selection,
        ' which equals Row unless the user has dragged across rows.
        If tbCompuesto.Rows = 1 Or tbCompuesto.Row = 0 Then Exit Sub

        ' A quantity that converts to 0 stops the accept, returns focus to the quantity box and
        ' leaves the form open.
        If Coma(txtCantidad.Text) = 0 Then
            MsgBox("Por favor, introduce el número de artículos.", MsgBoxStyle.Exclamation)
            SetFocus2(txtCantidad)
            Exit Sub
        End If

        If VersionTPV = 2 Then 'Tematica de ropa
            ' Indices follow the VersionTPV = 2 query: 1 Código, 2 Talla, 4 Nombre, 9 Coste, 10
            ' Base Imp., 11 PVP; reference, family, brand and both codes are not returned.
            BuscaCompuesto.CodArticulo = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 1)
            BuscaCompuesto.Talla = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 2)
            BuscaCompuesto.Nombre = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 4)
            BuscaCompuesto.Coste = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 9)
            BuscaCompuesto.BaseImp = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 10)
            BuscaCompuesto.Total = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 11)
            ' Cantidad receives the raw text, not the value Coma produced for the check above.
            BuscaCompuesto.Cantidad = txtCantidad.Text
        Else
            ' Without the Talla column each index after Código moves down by one: Nombre 3, Coste
            ' 8, Base Imp. 9, PVP 10; Talla keeps whatever BuscaCompuesto already held.
            BuscaCompuesto.CodArticulo = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 1)
            BuscaCompuesto.Nombre = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 3)
            BuscaCompuesto.Coste = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 8)
            BuscaCompuesto.BaseImp = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 9)
            BuscaCompuesto.Total = tbCompuesto.TextMatrix(tbCompuesto.RowSel, 10)
            BuscaCompuesto.Cantidad = txtCantidad.Text
        End If

        ' Set only after every field is filled, so True means BuscaCompuesto holds the chosen row
        ' and quantity.
        Entradas = True

        Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Cancel blanks only the code and leaves the other BuscaCompuesto fields and Entradas
        ' unchanged; closing the window by other means changes neither.
        BuscaCompuesto.CodArticulo = ""
        Close()
    End Sub

    Private Sub tbCompuesto_KeyUpEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyUpEvent) Handles tbCompuesto.KeyUpEvent
        ' Enter on the grid accepts the selected row only while Aceptar is enabled, the same guard
        ' the double-click uses.
        If e.keyCode = Keys.Enter AndAlso btnAceptar.Enabled Then btnAceptar.PerformClick()
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCantidad.TextChanged
        ' The quantity box does not refresh the grid; its text is only passed to FormatoTextBox
        ' with 1.
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub frmBusArt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The character code of each key the form receives is passed to Tabular.
        Tabular(Asc(e.KeyChar))
    End Sub

    Private Sub txtPropio_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPropio.TextChanged
        GeneraTabla()
    End Sub

    Private Sub txtCodBarras_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodBarras.TextChanged
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' The size text affects the query only when VersionTPV = 2; otherwise this refresh returns the
    ''' same rows.
    ''' </summary>
    Private Sub txtTallas_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTalla.TextChanged
        GeneraTabla()
    End Sub

    Private Sub tbCompuesto_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles tbCompuesto.Enter

    End Sub

    ''' <summary>
    ''' Double-clicking a row accepts it just like pressing Aceptar, under the same enabled check.
    ''' </summary>
    Private Sub tbCompuesto_DblClick(ByVal sender As Object, ByVal e As EventArgs) Handles tbCompuesto.DblClick
        If btnAceptar.Enabled Then btnAceptar.PerformClick()
    End Sub
End Class
