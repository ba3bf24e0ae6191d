' Handles the stock and pricing side of an invoice-line entry dialog: article lookup,
' per-warehouse stock display, and warehouse-grid checks. Setting the hidden article code in
' lblCodArticulo drives everything. Its TextChanged handler loads the article and sets the shared
' UsarTallas, GrupoTallas, UsarEnvases and UsarPrecios fields. It fills the size or container
' combo and finally calls TablaStock. TablaStock reads those fields with VersionTPV to choose
' between a single-stock panel and the all-warehouse grid tbAlmacenes. The warehouse, size and
' container combos call TablaStock again, and btnModificar reloads a line from Tabla by writing
' into these same controls.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the purchase price and PVP from PreciosArticulos for the current article and the price
    ''' code Cod; if no row matches, the text boxes keep their previous values, and with several
    ''' rows the last one wins.
    ''' </summary>
    Private Sub CargarPrecioArticulo(ByVal Cod As String)
        Dim Ds As New DataSet, Dr As DataRow

        Call ConsultaSQL("SELECT BaseImpCompra,PVP FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND CodPropio='" & Replace(Cod, "'", "''") & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                txtPrecio.Text = Format(ExtraeCampo(Dr.Item("BaseImpCompra"), 0, "dd/MM/yy"), DecimCompra)
                ' The Tag records which CodPropio the shown purchase price came from.
                txtPrecio.Tag = Cod
                txtPVP.Text = Format(ExtraeCampo(Dr.Item("PVP"), 0, "dd/MM/yy"), DecimVenta)
                ' The configured default margin is applied only when the article uses price codes
                ' (set only on VersionTPV 4) and the configuration turns default margins on.
                If UsarPrecios And ConfigTPV.BeneficioDef Then txtBeneficio.Text = ConfigTPV.Beneficio
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the new-article dialog for a scanned barcode and, when the invoice already has lines,
    ''' pre-fills its default family and brand from the article on the last line.
    ''' </summary>
    Private Sub NuevoArticulo(ByVal CodBarras As String)
        ' Crea un nuevo articulo
        Dim Ds As New DataSet, DlgNuevoArticulo As New dlgNuevoArticulo, Dr As DataRow

        'Nuevo articulo
        DlgNuevoArticulo.NuevoCodBarras = CodBarras

        ' SubItems(11) of a Tabla line holds the hidden article code, the same column btnModificar
        ' copies into lblCodArticulo.
        If Tabla.Items.Count > 0 Then
            ' Leer la familia del último concepto
            ConsultaSQL("SELECT Familia FROM Familias LEFT OUTER JOIN Articulos ON Familias.Codigo=Articulos.CodigoFam WHERE Articulos.CodArticulo='" & Replace(Tabla.Items(Tabla.Items.Count - 1).SubItems(11).Text, "'", "''") & "'", Ds)
            'En el DS.Table(0) tengo la linea (registro)
            If Ds.Tables(0).Rows.Count > 0 Then
                ' Only one row is expected; if the join returns several, the last one sets the
                ' default.
                For Each Dr In Ds.Tables(0).Rows
                    DlgNuevoArticulo.FamiliaDefecto = ExtraeCampo(Dr.Item("Familia"), "", "dd/MM/yy")
                Next
            End If
            ' Leer la marca del úiltimo concepto
            ConsultaSQL("SELECT Marca FROM Marcas LEFT OUTER JOIN Articulos ON Marcas.Codigo=Articulos.CodigoMarca WHERE Articulos.CodArticulo='" & Replace(Tabla.Items(Tabla.Items.Count - 1).SubItems(11).Text, "'", "''") & "'", Ds)
            'En el DS.Table(0) tengo la linea (registro)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each Dr In Ds.Tables(0).Rows
                    DlgNuevoArticulo.MarcaDefecto = ExtraeCampo(Dr.Item("Marca"), "", "dd/MM/yy")
                Next
            End If
        End If

        ' The dialog is shown modally with this form as owner, so this method returns only after
        ' the user closes it.
        DlgNuevoArticulo.Owner = Me
        DlgNuevoArticulo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Recomputes column 4 (difference) of the current tbAlmacenes row from column 2 (current
    ''' stock) and column 3 (minimum). For example, stock 10 and minimum 3 give 7. With only the
    ''' stock filled, the stock is copied across. With only a minimum of 3, the result is -3. With
    ''' neither filled, column 4 is left untouched.
    ''' </summary>
    Private Sub CalculaStock()
        'Calcula la columna de diferencia
        If IsNumeric(tbAlmacenes.TextMatrix(tbAlmacenes.Row, 2)) Then
            If IsNumeric(tbAlmacenes.TextMatrix(tbAlmacenes.Row, 3)) Then
                'Si está relleno StockAct. y Minimo
                Dim Calculo As Double = tbAlmacenes.TextMatrix(tbAlmacenes.Row, 2) - tbAlmacenes.TextMatrix(tbAlmacenes.Row, 3)
                tbAlmacenes.TextMatrix(tbAlmacenes.Row, 4) = CStr(Calculo)
            Else
                'Está relleno StockAct. pero no Minimo
                tbAlmacenes.TextMatrix(tbAlmacenes.Row, 4) = tbAlmacenes.TextMatrix(tbAlmacenes.Row, 2)
            End If
        Else
            If IsNumeric(tbAlmacenes.TextMatrix(tbAlmacenes.Row, 3)) Then
                'No está relleno StockAct. pero si Minimo
                tbAlmacenes.TextMatrix(tbAlmacenes.Row, 4) = tbAlmacenes.TextMatrix(tbAlmacenes.Row, 3) * -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the warehouse grid before it is used: each data row must name a warehouse that exists
    ''' in Almacenes and is not repeated in an earlier row, and every later column must be numeric.
    ''' Returns False at the first failing cell.
    ''' </summary>
    Private Function CompruebaAlmacenes() As Boolean
        Dim Ds As DataSet, Fila As Integer, Columna As Integer, Control As Integer
        Dim Mat(99) As String

        ' Row 0 is the header, so a grid with no data rows passes at once.
        If tbAlmacenes.Rows < 2 Then
            Return True
        Else
            For Fila = 1 To tbAlmacenes.Rows - 1
                For Columna = 1 To tbAlmacenes.Cols - 1
                    If Columna = 1 Then
                        'primera columna
                        ConsultaSQL("SELECT Codigo FROM Almacenes WHERE Nombre='" & Replace(tbAlmacenes.TextMatrix(Fila, Columna), "'", "''") & "'", Ds)
                        ' A name with no match in Almacenes fails the check.
                        If Ds.Tables(0).Rows.Count < 1 Then
                            Return False 'Si no encuentra el codigo almacen sale 
                        End If
                        ' Mat keeps the warehouse names already accepted, indexed by row. If rows
                        ' 1 and 2 both say "Central", the second row finds it in Mat(1) and
                        ' returns False.
                        For Control = 1 To 99
                            If Mat(Control) = tbAlmacenes.TextMatrix(Fila, Columna) Then
                                Return False 'ya existe
                            End If
                        Next Control
                        Mat(Fila) = tbAlmacenes.TextMatrix(Fila, Columna)
                    Else
                        ' Blank cells also fail here, because an empty string is not numeric.
                        If Not IsNumeric(tbAlmacenes.TextMatrix(Fila, Columna)) Then
                            'compruebo si es un número correcto
                            Return False
                        End If
                    End If
                Next
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shows stock for the current article in one of three layouts chosen by VersionTPV and the
    ''' shared flags. Version 2 with sizes fills the size panel for the selected warehouse and size.
    ''' Version 3 with containers fills the container panel for the selected warehouse and
    ''' container. Every other case lists all warehouses in tbAlmacenes.
    ''' </summary>
    Public Sub TablaStock()
        Dim Ds As New DataSet, Dr As DataRow

        ' Panels are toggled before querying so the visible layout always matches UsarTallas, even
        ' if the query finds nothing.
        If VersionTPV = 2 Then
            tbAlmacenes.Visible = Not UsarTallas
            PanelTallas.Visible = UsarTallas
            PanelEnvases.Visible = Not UsarTallas
            lblGrupoTallas.Text = GrupoTallas

            If UsarTallas Then
                ' Difference is computed in SQL with nulls taken as 0, so a missing minimum shows
                ' the full quantity. The size filter uses the combo text only when a size is
                ' selected; otherwise it matches rows whose Talla is null or empty.
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as Cantidad,Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and CodAlmacen='" & Replace(LeerAlmacen(cbAlmacen.Text), "'", "''") & "' and isnull(GrupoTallas,'')='" & Replace(GrupoTallas, "'", "''") & "' and isnull(Talla,'')='" & IIf(UsarTallas And cmbTalla.SelectedIndex >= 0, Replace(cmbTalla.Text, "'", "''"), "") & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    lblCodAlmacen.Text = LeerAlmacen(cbAlmacen.Text)
                    lblAlmacen.Text = cbAlmacen.Text
                    lblTalla.Text = cmbTalla.Text
                    For Each Dr In Ds.Tables(0).Rows
                        lblCantidad.Text = ExtraeCampo(Dr.Item("Cantidad"), 0, "dd/MM/yy")
                        lblMinimo.Text = ExtraeCampo(Dr.Item("Minimo"), 0, "dd/MM/yy")
                        lblDiferencia.Text = ExtraeCampo(Dr.Item("Diferencia"), 0, "dd/MM/yy")
                    Next Dr
                Else
                    ' No stock record for this warehouse and size: every label is blanked so
                    ' nothing from a previous article stays on screen.
                    lblCodAlmacen.Text = ""
                    lblAlmacen.Text = ""
                    lblTalla.Text = ""
                    lblCantidad.Text = ""
                    lblMinimo.Text = ""
                    lblDiferencia.Text = ""
                End If
            Else
                ' Without sizes, version 2 lists every warehouse in the grid, restricted to stock
                ' rows with no size group or size.
                tbAlmacenes.Visible = True
                PanelTallas.Visible = False
                PanelEnvases.Visible = False
                lblGrupoTallas.Text = ""
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as [Stock Act.],Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(GrupoTallas,'')='" & Replace(GrupoTallas, "'", "''") & "' and isnull(Talla,'')='" & IIf(UsarTallas And cmbTalla.SelectedIndex >= 0, Replace(cmbTalla.Text, "'", "''"), "") & "'", Ds)
                TablaData(Ds, tbAlmacenes, 0)
                Ds.Clear()
            End If
        Else
            ' Version 3 shows the container panel only when the article uses containers; the query
            ' is limited to the warehouse chosen in cbAlmacen.
            If VersionTPV = 3 And UsarEnvases Then
                PanelEnvases.Visible = True
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as Cantidad,Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and CodAlmacen='" & Replace(LeerAlmacen(cbAlmacen.Text), "'", "''") & "' and isnull(CodEnvase,'')='" & IIf(UsarEnvases And cmbEnvase.SelectedIndex >= 0, Replace(cmbEnvase.Text, "'", "''"), "") & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    lblCodAlmEnvase.Text = LeerAlmacen(cbAlmacen.Text)
                    lblNomAlmEnvase.Text = cbAlmacen.Text
                    lblCodEnvase.Text = cmbEnvase.Text
                    For Each Dr In Ds.Tables(0).Rows
                        lblCantEnvase.Text = ExtraeCampo(Dr.Item("Cantidad"), 0, "dd/MM/yy")
                        lblMinEnvase.Text = ExtraeCampo(Dr.Item("Minimo"), 0, "dd/MM/yy")
                        lblDifEnvase.Text = ExtraeCampo(Dr.Item("Diferencia"), 0, "dd/MM/yy")
                    Next Dr
                Else
                    ' Blanks the container labels when the selected warehouse holds no stock for
                    ' this container.
                    lblCodAlmEnvase.Text = ""
                    lblNomAlmEnvase.Text = ""
                    lblCodEnvase.Text = ""
                    lblCantEnvase.Text = ""
                    lblMinEnvase.Text = ""
                    lblDifEnvase.Text = ""
                End If
            Else
                ' Generic grid view for all other versions and settings. Size and container
                ' filters fall back to matching empty values when the flag is off or nothing is
                ' selected, so only plain stock rows appear.
                tbAlmacenes.Visible = True
                PanelTallas.Visible = False
                PanelEnvases.Visible = False
                lblGrupoTallas.Text = ""
                lblCodEnvase.Text = ""
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as [Stock Act.],Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(GrupoTallas,'')='" & Replace(GrupoTallas, "'", "''") & "' and isnull(Talla,'')='" & IIf(UsarTallas And cmbTalla.SelectedIndex >= 0, Replace(cmbTalla.Text, "'", "''"), "") & "' and isnull(CodEnvase,'')='" & IIf(UsarEnvases And cmbEnvase.SelectedIndex >= 0, Replace(cmbEnvase.Text, "'", "''"), "") & "'", Ds)
                TablaData(Ds, tbAlmacenes, 0)
                Ds.Clear()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs whenever the hidden article code changes, whether typed, looked up or copied from a
    ''' line by btnModificar. It loads the article and resets the size, container and price flags,
    ''' then redraws the stock view.
    ''' </summary>
    Private Sub lblCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodArticulo.TextChanged
        Dim Ds As DataSet, Dr As DataRow, Tipo As Double, Coste As Double, Benefi As Double

        ' Codes of any other length are ignored, so partial input neither queries nor clears the
        ' flags.
        If Len(lblCodArticulo.Text) = 6 Then
            Ds = New DataSet

            ' Obtener el articulo

            Benefi = 0.0
            Coste = 0.0
            Tipo = 0.0

            ' PrecioActual picks which PVP column is the article's current price: '1', '2' and '3'
            ' select PVP1 to PVP3, and any other value selects PVP.
            Call ConsultaSQL("SELECT Nombre,RefFab,UsarTallas,GrupoTallas,UsarEnvases,UsarPrecios,CosteR,Beneficio,CASE PrecioActual WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 ELSE PVP END as PVP FROM Articulos  WHERE Articulos.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each Dr In Ds.Tables(0).Rows
                    ' Descripcion del articulo de la entrada
                    lblCdArticulo.Text = ExtraeCampo(Dr.Item("Nombre"), "", "dd/MM/yy") & IIf(ConfigTPV.IntroRefFabEntradas, " - " & ExtraeCampo(Dr.Item("RefFab"), "", "dd/MM/yy"), "")
                    UsarTallas = ExtraeCampo(Dr.Item("UsarTallas"), False, "dd/MM/yy")
                    GrupoTallas = ExtraeCampo(Dr.Item("GrupoTallas"), "", "dd/MM/yy")
                    UsarEnvases = ExtraeCampo(Dr.Item("UsarEnvases"), False, "dd/MM/yy")
                    ' Price codes are honoured only on VersionTPV 4; every other version forces
                    ' them off.
                    If VersionTPV = 4 Then
                        UsarPrecios = ExtraeCampo(Dr.Item("UsarPrecios"), False, "dd/MM/yy")
                    Else
                        UsarPrecios = False
                    End If
                    Coste = ExtraeCampo(Dr.Item("CosteR"), 0, "dd/MM/yy")
                    Benefi = ExtraeCampo(Dr.Item("Beneficio"), 0, "dd/MM/yy")
                    txtBeneficio.Text = CStr(Math.Round(Benefi, 3))
                    txtPVP.Text = Format(ExtraeCampo(Dr.Item("PVP"), 0, "dd/MM/yy"), DecimVenta)
                Next
                ' Sizes are only offered on version 2 and containers only on version 3. An article
                ' that has the flag for the other version falls into the final Else, and its flags
                ' are cleared.
                If UsarTallas And VersionTPV = 2 Then
                    PanelTalla.Visible = True
                    ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "'", cmbTalla, "")
                    ' Selecting the first size raises cmbTalla_SelectedIndexChanged when the index
                    ' changes; UsarTallas is already True by then, so the stock view refreshes for
                    ' that size.
                    If cmbTalla.Items.Count > 0 Then cmbTalla.SelectedIndex = 0
                Else
                    If UsarEnvases And VersionTPV = 3 Then
                        PanelEnvase.Visible = True
                        ComboSQL3("SELECT CodEnvase FROM Envases WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", cmbEnvase, "")
                        ' Selecting the first container in the same way triggers
                        ' cmbEnvase_SelectedIndexChanged, which loads that container's margin and
                        ' PVP over the article values set above.
                        If cmbEnvase.Items.Count > 0 Then cmbEnvase.SelectedIndex = 0
                    Else
                        PanelTalla.Visible = False
                        PanelEnvase.Visible = False
                        GrupoTallas = ""
                        UsarTallas = False
                        UsarEnvases = False
                    End If
                End If
            Else
                ' Unknown article: panels are hidden and all flags are reset, so TablaStock,
                ' called right after, shows the plain grid filtered by an article code that
                ' matches nothing.
                PanelTalla.Visible = False
                PanelEnvase.Visible = False
                GrupoTallas = ""
                UsarTallas = False
                UsarEnvases = False
                UsarPrecios = False
            End If


            'Muestra, dependiendo de la version, o bien tallas o bien almacenes.
            TablaStock()

        End If
    End Sub


    Private Sub cmbTipoIVA_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbTipoIVA.MouseMove
        ' The tooltip repeats the selected VAT type text on hover.
        ttConceptos.SetToolTip(cmbTipoIVA, cmbTipoIVA.Text)
        ttConceptos.Active = True
    End Sub

    Private Sub cbAlmacen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAlmacen.SelectedIndexChanged
        ' Only the single-warehouse panels depend on cbAlmacen; the plain grid already lists every
        ' warehouse, so it is not reloaded.
        If (UsarTallas Or UsarEnvases) Then TablaStock()
    End Sub

    Private Sub cbAlmacen_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbAlmacen.MouseMove
        ttConceptos.SetToolTip(cbAlmacen, cbAlmacen.Text)
        ttConceptos.Active = True
    End Sub

    ''' <summary>
    ''' Shows the name of the size group in lblNomGrupoTallas; it fires when TablaStock writes
    ''' lblGrupoTallas, and an empty or unknown code blanks the name.
    ''' </summary>
    Private Sub lblGrupoTallas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGrupoTallas.TextChanged
        Dim Ds As DataSet, Dr As DataRow

        If Not lblGrupoTallas.Text = "" Then
            Ds = New DataSet
            ConsultaSQL("SELECT Nombre FROM GruposTallas WHERE Codigo='" & Replace(lblGrupoTallas.Text, "'", "''") & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each Dr In Ds.Tables(0).Rows
                    lblNomGrupoTallas.Text = ExtraeCampo(Dr.Item("Nombre"), "", "dd/MM/yy")
                Next
            Else
                lblNomGrupoTallas.Text = ""
            End If
        Else
            lblNomGrupoTallas.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Loads the single selected Tabla line back into the entry controls for editing, locking the
    ''' list and the other buttons until the change is finished.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        'Si esta seleccionada solo una linea se puede modificar
        If Tabla.SelectedItems.Count = 1 Then
            ModificarConcepto = True
            Tabla.Enabled = False
            btnModificar.Enabled = False
            btnQuitar.Enabled = False
            btnAlbaran.Enabled = False

            btnAñadir.ImageIndex = 5
            If Tabla.SelectedItems.Count > 0 Then
                ' Column layout of a Tabla line: 1 code, 2 quantity, 3 description, 4 size group,
                ' 5 size, 6 price, 7–8 discounts, 9 total, 10 warehouse, 11 hidden code, 14
                ' container, 18 margin, 19 PVP.
                txtCodArticulo.Text = Tabla.SelectedItems(0).SubItems(1).Text   'CodArticulo 
                txtCantidad.Text = Tabla.SelectedItems(0).SubItems(2).Text      ' Cantidad
                txtPrecio.Text = Tabla.SelectedItems(0).SubItems(6).Text        'Precio
                txtDto1.Text = Tabla.SelectedItems(0).SubItems(7).Text          'Dto
                txtDto2.Text = Tabla.SelectedItems(0).SubItems(8).Text          'Dto
                lblTotalConcepto.Text = Tabla.SelectedItems(0).SubItems(9).Text 'Total
                'Almacen
                cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(Tabla.SelectedItems(0).SubItems(10).Text) 'Almacen
                ' If the stored warehouse name is no longer in the list, the first warehouse is
                ' used instead of leaving none selected.
                If cbAlmacen.SelectedIndex < 0 And cbAlmacen.Items.Count > 0 Then cbAlmacen.SelectedIndex = 0
                ' Setting the hidden code triggers lblCodArticulo_TextChanged, which reloads the
                ' article and its defaults; the following lines then overwrite the description,
                ' size group, margin and PVP with the values saved on the line.
                lblCodArticulo.Text = Tabla.SelectedItems(0).SubItems(11).Text    'CodArticulo oculto
                lblCdArticulo.Text = Tabla.SelectedItems(0).SubItems(3).Text    'Descripcion
                GrupoTallas = Tabla.SelectedItems(0).SubItems(4).Text
                ' A three-character size group marks the line as sized; otherwise UsarTallas keeps
                ' whatever the article reload left.
                If Len(GrupoTallas) = 3 Then UsarTallas = True
                If UsarTallas Then cmbTalla.SelectedIndex = cmbTalla.FindStringExact(Tabla.SelectedItems(0).SubItems(5).Text)
                If Len(Tabla.SelectedItems(0).SubItems(14).Text) > 0 Then
                    UsarEnvases = True
                Else
                    UsarEnvases = False
                End If
                If UsarEnvases Then cmbEnvase.SelectedIndex = cmbEnvase.FindStringExact(Tabla.SelectedItems(0).SubItems(14).Text)
                txtBeneficio.Text = Tabla.SelectedItems(0).SubItems(18).Text    'Beneficio oculto
                txtPVP.Text = Tabla.SelectedItems(0).SubItems(19).Text    'PVP oculto
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the description also clears the hidden code, so emptying this label drops the
    ''' selected article.
    ''' </summary>
    Private Sub lblCdArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCdArticulo.TextChanged
        'Da formato al label
        Call FormatoTextBox(sender, 55)
        If lblCdArticulo.Text = "" Then
            lblCodArticulo.Text = ""
        End If
    End Sub

    Private Sub btnStockTallas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockTallas.Click
        ' The size-stock dialog opens only when an article with a size group is loaded.
        If lblGrupoTallas.Text <> "" And lblCdArticulo.Text <> "" Then
            Dim DlgStockTallas As New dlgStockTallas
            DlgStockTallas.Owner = Me
            DlgStockTallas.Text = "Stock del Artículo '" & lblCodArticulo.Text & " - " & lblCdArticulo.Text & "'"
            DlgStockTallas.CodArticulo = lblCodArticulo.Text
            DlgStockTallas.GrupoTallas = lblGrupoTallas.Text
            DlgStockTallas.ShowDialog()
        End If
    End Sub

    Private Sub cmbTalla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTalla.SelectedIndexChanged
        ' A size change refreshes stock only when the article uses sizes.
        If UsarTallas Then TablaStock()
    End Sub

    Private Sub cmbEnvase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEnvase.SelectedIndexChanged
        ' Choosing a container replaces the margin and PVP with that container's prices, using the
        ' article's PrecioActual to pick the PVP column, then refreshes the stock panel; if no
        ' price row exists, the previous values stay.
        If UsarEnvases Then
            'Cargo el Precio del Envase
            Dim Ds As DataSet, Dr As DataRow
            Ds = New DataSet
            Call ConsultaSQL("SELECT PreciosEnvases.BaseImpCompra,PreciosEnvases.BeneficioPor,CASE Articulos.PrecioActual WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 ELSE PreciosEnvases.PVP END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND PreciosEnvases.CodEnvase='" & Replace(cmbEnvase.Text, "'", "''") & "'", Ds)
            'En el DS.Table(0) tengo la linea (registro)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each Dr In Ds.Tables(0).Rows
                    ' The margin is rounded to three decimals, matching the article margin shown
                    ' in lblCodArticulo_TextChanged.
                    txtBeneficio.Text = Math.Round(ExtraeCampo(Dr.Item("BeneficioPor"), 0, "dd/MM/yy"), 3)
                    txtPVP.Text = Format(CDbl(ExtraeCampo(Dr.Item("PVP"), 0, "dd/MM/yy")), DecimVenta)
                Next
            End If
            TablaStock()
        End If
    End Sub

End Class
