''' <summary>
''' Builds a stock listing report from filters chosen on this dialog and shows it in a viewer on the
''' same form. On load, the warehouse, brand, family and supplier combos are filled from the
''' database, and each starts on its all-items entry. Printing, by button or F2, turns the combo
''' selections and text boxes into SQL conditions. It runs one query over articles, colors, sizes
''' and stock, and folds consecutive rows into one report line per barcode and color. The article
''' and supplier search dialogs pass their results back through shared fields of Comun, which this
''' form reads and, for articles, resets.
''' </summary>
Public Class dlgListadoStock

#Region " Windows Form Designer generated code "


#End Region

    Private Sub dlgListadoVentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fills each filter combo before the user can print, because imprimir tests the fixed
        ' leading entries these routines add.
        GeneraAlmacenes()
        GeneraMarcas()
        GeneraFamilias()
        RellenaProveedor()
        cmbOrdenar.SelectedIndex = 0
    End Sub

    Private Sub GeneraAlmacenes()
        ' genera un dataset con todos los almacenes
        ' y lo vuelca al combo de almacenes
        Dim dtsForPag As DataSet
        Dim drwForPag As DataRow

        dtsForPag = New DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo", dtsForPag, 20)

        cbAlmacenes.Items.Clear()
        ' Index 0 means no warehouse filter and index 1 means stock with no warehouse. imprimir
        ' tests these two indexes, so their order matters.
        cbAlmacenes.Items.Add("<TODOS>")
        cbAlmacenes.Items.Add("<SIN ALMACEN>")
        For Each drwForPag In dtsForPag.Tables(0).Rows

            ' Items read "Codigo - Nombre", and imprimir takes only the first two characters as
            ' the warehouse code.
            cbAlmacenes.Items.Add(ExtraeCampo(drwForPag.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(drwForPag.Item(1), "", "dd/MM/yy"))
        Next
        cbAlmacenes.SelectedIndex = 0
    End Sub

    Private Sub GeneraFamilias()
        ' genera un dataset con todas las familias
        ' y lo vuelca al combo de familias
        Dim dtsForPag As DataSet
        Dim drwForPag As DataRow

        dtsForPag = New DataSet
        ConsultaSQL("SELECT Codigo,Familia FROM Familias ORDER BY Familia", dtsForPag, 20)

        cbFamilias.Items.Clear()
        cbFamilias.Items.Add("<TODAS>")
        For Each drwForPag In dtsForPag.Tables(0).Rows

            ' Same "Codigo - Familia" layout. imprimir splits on " - " to recover the code, so
            ' family codes of any length work.
            cbFamilias.Items.Add(ExtraeCampo(drwForPag.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(drwForPag.Item(1), "", "dd/MM/yy"))
        Next
        cbFamilias.SelectedIndex = 0
    End Sub

    Private Sub GeneraMarcas()
        ' genera un dataset con todas las marcas
        ' y lo vuelca al combo de marcas
        Dim dtsForPag As DataSet
        Dim drwForPag As DataRow

        dtsForPag = New DataSet
        ConsultaSQL("SELECT Codigo,Marca FROM Marcas ORDER BY Marca", dtsForPag, 20)

        cbMarcas.Items.Clear()
        cbMarcas.Items.Add("<TODAS>")
        For Each drwForPag In dtsForPag.Tables(0).Rows

            ' imprimir takes the first four characters of the selected item as the brand code.
            cbMarcas.Items.Add(ExtraeCampo(drwForPag.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(drwForPag.Item(1), "", "dd/MM/yy"))
        Next
        cbMarcas.SelectedIndex = 0

    End Sub

    Private Sub imprimir()
        Dim informe As ListadoStock

        Dim DsStock As Dataset1
        Dim txSQL As String
        Dim dtsStock As DataSet
        Dim drwStock As DataRow
        Dim txCodigobarras As String
        Dim txTalla As String, txCantidad As String, txColor As String
        Dim txCondiciones As String

        Dim txNombre As String

        DsStock = New Dataset1

        dtsStock = New DataSet

        ' Holds the barcode of the line being built. Empty means no line is pending yet.
        txCodigobarras = ""

        ' This text is stored in the Condiciones table so the report can show which filters
        ' produced it.
        txCondiciones = "Almacen: " & cbAlmacenes.SelectedItem & vbNewLine
        txCondiciones = txCondiciones & "Familia: " & cbFamilias.SelectedItem & vbNewLine
        txCondiciones = txCondiciones & "Marca: " & cbMarcas.SelectedItem & vbNewLine
        txCondiciones = txCondiciones & "A fecha: " & Format(Now, "dd/MM/yy")

        Dim txFiltro As String

        ' Index 1 (<SIN ALMACEN>) keeps rows whose CodAlmacen is NULL or empty. Indexes from 2
        ' compare against the two-character code cut from the item text.
        If cbAlmacenes.SelectedIndex <= 0 Then
            txFiltro = ""
        Else
            If cbAlmacenes.SelectedIndex = 1 Then
                txFiltro = " AND isnull(Stock.CodAlmacen,'') like ''"
            Else
                txFiltro = " AND isnull(Stock.CodAlmacen,'') like '" + Mid(cbAlmacenes.SelectedItem, 1, 2) + "'"
            End If
        End If

        If cbFamilias.SelectedIndex <= 0 Then
            txFiltro = txFiltro + ""
        Else
            ' The family code is what comes before " - " in the item.
            txFiltro = txFiltro + " AND Articulos.CodigoFam like '" + Split(cbFamilias.SelectedItem, " - ")(0) + "'"
        End If

        If cbMarcas.SelectedIndex <= 0 Then
            txFiltro = txFiltro + ""
        Else
            txFiltro = txFiltro + " AND Articulos.CodigoMarca like '" + Mid(cbMarcas.SelectedItem, 1, 4) + "'"
        End If

        ' Code and name match anywhere in the column, while the manufacturer reference matches
        ' only as a prefix. Quotes are doubled so typed text cannot end the SQL literal early.
        ' With empty boxes, these conditions still drop rows where the column is NULL.
        txFiltro = txFiltro + " AND Articulos.CodArticulo like '%" + Replace(txtCodigo.Text, "'", "''") + "%'"
        txFiltro = txFiltro + " AND Articulos.Nombre like '%" + Replace(txtArticulo.Text, "'", "''") + "%'"
        txFiltro = txFiltro + " AND (Articulos.RefFab like '" & Replace(txtRefFab.Text, "'", "''") & "%') "

        Dim tx_join As String
        ' The supplier condition is added only when the code box holds exactly five characters and
        ' a real supplier is selected. Choosing a supplier in the combo fills that box through
        ' cbProveedor_SelectedIndexChanged.
        If Len(txtCodProveedor.Text) = 5 And cbProveedor.SelectedIndex > 0 Then
            txFiltro = txFiltro + " AND " + "ProveedoresArt.NProveedor like '%" + Replace(txtCodProveedor.Text, "'", "''") + "%'"
            tx_join = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo " & _
                     "LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
        Else
        End If

        ' Each article's color group and size group are inner-joined, so every color and size pair
        ' gives one row. Stock is right-outer-joined onto that, so pairs with no stock row still
        ' appear with Cantidad 0. "where 1=1" lets every filter begin with AND.
        txSQL = "SELECT Articulos.CodigoBarras, Articulos.CodArticulo, " & _
 "Articulos.Nombre, Colores.Codigo as Color, Tallas.Codigo AS Talla, " & _
 "ISNULL(Stock.Cantidad, 0) AS Cantidad, Familias.Familia, " & _
 " Temporadas.Temporada, Marcas.Marca, Almacen.Nombre AS Almacen, Proveedores.Nombre AS Proveedor " & _
 "FROM Marcas RIGHT OUTER JOIN ProveedoresArt INNER JOIN " & _
 "Proveedores ON ProveedoresArt.NProveedor = Proveedores.NProveedor RIGHT OUTER JOIN " & _
 "Almacen INNER JOIN Stock ON Almacen.Codigo = Stock.CodAlmacen RIGHT OUTER JOIN " & _
 "Colores INNER JOIN GruposTallas INNER JOIN " & _
 "Articulos ON GruposTallas.Codigo = Articulos.GrupoTallas INNER JOIN " & _
 "GruposColores ON Articulos.GrupoColores = GruposColores.Codigo ON " & _
 "Colores.GrupoColores = GruposColores.Codigo INNER JOIN " & _
 "Tallas ON GruposTallas.Codigo = Tallas.GrupoTallas ON " & _
 "Stock.GrupoColores = Colores.GrupoColores AND " & _
 "Stock.GrupoTallas = Tallas.GrupoTallas AND " & _
 "Stock.Color = Colores.Codigo AND Stock.Talla = Tallas.Codigo AND " & _
 "Stock.CodArticulo = Articulos.CodArticulo ON " & _
 " ProveedoresArt.CodArticulo = Articulos.CodArticulo ON " & _
 "Marcas.Codigo = Articulos.CodigoMarca LEFT OUTER JOIN " & _
 "Temporadas ON Articulos.CodigoTemporada = Temporadas.Codigo LEFT OUTER JOIN " & _
 "Familias ON Articulos.CodigoFam = Familias.Codigo where 1=1 " & txFiltro & _
 "  ORDER BY Articulos.CodArticulo, Colores.Codigo, Tallas.Codigo "

        ConsultaSQL(txSQL, dtsStock, 20)
        ' Rows come ordered by article, color and size, so each barcode and color pair forms a
        ' consecutive run that is folded into one line. For example, barcode A in color R with
        ' sizes 38 and 40 holding 2 and 5 yields one line whose Talla lists 38 / 40 and whose
        ' Cantidad lists 2 / 5.
        For Each drwStock In dtsStock.Tables(0).Rows
            If txCodigobarras <> ExtraeCampo(drwStock.Item("codigobarras"), "", "dd/MM/yy") Then
                ' The first row has nothing pending to write, so it only starts a line.
                If txCodigobarras <> "" Then
                    ' Writes the finished line. The unused middle columns get empty strings, and
                    ' the barcode goes last.
                    DsStock.Stock.AddStockRow(txNombre, txColor, txTalla, txCantidad, "", "", "", "", "", "", txCodigobarras)
                End If
                txNombre = ExtraeCampo(drwStock.Item("nombre"), "", "dd/MM/yy")
                txCodigobarras = ExtraeCampo(drwStock.Item("codigobarras"), "", "dd/MM/yy")
                txTalla = RellenaCar(ExtraeCampo(drwStock.Item("talla"), "", "dd/MM/yy"), 3, " ")
                txCantidad = RellenaCar(ExtraeCampo(drwStock.Item("cantidad"), "", "dd/MM/yy"), 3, " ")
                txColor = ExtraeCampo(drwStock.Item("color"), "", "dd/MM/yy")
            Else
                ' Same barcode but a new color closes the current line and starts another, so
                ' sizes of different colors never share a line.
                If txColor <> ExtraeCampo(drwStock.Item("color"), "", "dd/MM/yy") Then
                    If txColor <> "" Then
                        DsStock.Stock.AddStockRow(txNombre, txColor, txTalla, txCantidad, "", "", "", "", "", "", ExtraeCampo(drwStock.Item("CodigoBarras"), "", "dd/MM/yy"))
                    End If
                    txNombre = ExtraeCampo(drwStock.Item("nombre"), "", "dd/MM/yy")
                    txCodigobarras = ExtraeCampo(drwStock.Item("codigobarras"), "", "dd/MM/yy")
                    txColor = ExtraeCampo(drwStock.Item("color"), "", "dd/MM/yy")
                    txTalla = RellenaCar(ExtraeCampo(drwStock.Item("talla"), "", "dd/MM/yy"), 3, " ")
                    txCantidad = RellenaCar(ExtraeCampo(drwStock.Item("cantidad"), "", "dd/MM/yy"), 3, " ")
                Else
                    ' Same barcode and color: the size and quantity are appended with " / ", so
                    ' the two lists stay aligned position by position.
                    txTalla = txTalla + " / " + RellenaCar(ExtraeCampo(drwStock.Item("talla"), "", "dd/MM/yy"), 3, " ")
                    txCantidad = txCantidad + " / " + RellenaCar(ExtraeCampo(drwStock.Item("cantidad"), "", "dd/MM/yy"), 3, " ")
                End If
            End If

        Next

        ' Flushes the last pending row, only when the query returned rows.
        If dtsStock.Tables(0).Rows.Count > 0 Then
            DsStock.Stock.AddStockRow(txNombre, txColor, txTalla, txCantidad, "", "", "", "", "", "", txCodigobarras)
        End If
        ' Exactly one conditions row is added per print.
        DsStock.Condiciones.AddCondicionesRow(txCondiciones)

        informe = New ListadoStock
        ' The report is bound to the freshly filled typed dataset and shown in the form's viewer.
        ' Each print replaces the previous report.
        informe.SetDataSource(DsStock)
        Me.Informe1.ReportSource = informe
        Me.Informe1.Refresh()
        Exit Sub

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' Opens the article search modally. The result comes back in Comun.BuscaArticulo, and the
    ''' boxes change only when a code was chosen.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim NewForm As New frmBusArt1

        NewForm.Owner = Me

        NewForm.ShowDialog()
        If Comun.BuscaArticulo.CodArticulo <> "" Then
            txtCodigo.Text = Comun.BuscaArticulo.CodArticulo
            txtArticulo.Text = Comun.BuscaArticulo.Nombre
        End If
        ' Clears the shared result so a later search closed without a choice does not reuse this
        ' article.
        Comun.BuscaArticulo.CodArticulo = ""
    End Sub

    Private Sub btnBuscaProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim NewForm As New dlgBuscarProveedor

        NewForm.Owner = Me

        NewForm.ShowDialog()
        NewForm.Dispose()

        ' An empty supplier code leaves the current filter unchanged.
        If Comun.NProveedor_ = "" Then Exit Sub
        txtCodProveedor.Text = Comun.NProveedor_
        ' If the name is not found, FindStringExact returns -1. Setting that index fires
        ' cbProveedor_SelectedIndexChanged, which empties the code just written.
        cbProveedor.SelectedIndex = cbProveedor.FindStringExact(Comun.NombreProveedor)
        cbProveedor.Focus()
    End Sub

    Public Sub RellenaProveedor()
        ' genera un dataset con todos los proveedores
        ' y lo vuelca al combo de proveedores

        Dim dtsProveedor As DataSet
        Dim drwProveedor As DataRow

        dtsProveedor = New DataSet
        ' The combo holds only names. The matching code is looked up by name whenever the
        ' selection changes.
        ConsultaSQL("SELECT Nombre FROM proveedores ORDER BY Nombre", dtsProveedor, 20)

        cbProveedor.Items.Clear()
        cbProveedor.Items.Add("<TODOS>")
        For Each drwProveedor In dtsProveedor.Tables(0).Rows
            cbProveedor.Items.Add(ExtraeCampo(drwProveedor.Item("Nombre"), "", "dd/MM/yy"))
        Next

        cbProveedor.SelectedIndex = 0

    End Sub

    Private Sub cbProveedor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProveedor.SelectedIndexChanged
        If cbProveedor.SelectedIndex <= 0 Then
            txtCodProveedor.Text = ""
        Else
            Dim Ds As DataSet
            Ds = New DataSet
            ' Takes the first supplier with this exact name. If none matches, the code box keeps
            ' its previous value.
            ConsultaSQL("Select * from proveedores where nombre='" & Replace(cbProveedor.Text, "'", "''") & "'", Ds, 20)
            If Ds.Tables(0).Rows.Count > 0 Then
                txtCodProveedor.Text = Ds.Tables(0).Rows(0)("NProveedor")
            End If
            Ds.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the dialog, and F2 builds and shows the report the same way as the print
    ''' button.
    ''' </summary>
    Private Sub dlgListadoStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F2 Then
            imprimir()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call imprimir()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
