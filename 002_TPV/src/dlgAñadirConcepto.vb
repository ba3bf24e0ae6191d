''' <summary>
''' Collects one sale line (article code, concept text, quantity, price, discount, warehouse and,
''' when the article uses them, a size or a container and a VAT type) and tells the caller through
''' public fields whether the user accepted it. To edit an existing line, the caller sets Modificar
''' and the *Mod fields before showing the form. Load fills the warehouse and VAT lists first, and
''' then CamposAnteriores copies those values into the controls. An article is picked either with
''' the F2 search dialog or by typing a code and pressing Enter; both go through the shared
''' BuscaArticulo record and set lblArticulo, so that lblArticulo_TextChanged can show the size or
''' container panel before the price is loaded. Every change to quantity, price, discount or VAT
''' type reruns Calcular, which shows the taxable base and, when ConfigTPV.IvaUnico is False, the
''' total with VAT and surcharge.
''' </summary>
Public Class dlgAñadirConcepto

    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set to True only by btnAceptar_Click after its checks pass. Load resets it to False, so
    ''' closing the window any other way reads as a cancel to the caller.
    ''' </summary>
    Public Aceptar As Boolean
    Public Cliente As String = ""
    ''' <summary>
    ''' When True, Load calls CamposAnteriores to copy the *Mod values below into the controls. They
    ''' are all kept as text, and the combo values among them are matched against the lists with
    ''' FindStringExact.
    ''' </summary>
    Public Modificar As Boolean
    Public CodigoRefMod As String
    Public CantidadMod As String
    Public ConceptoMod As String
    Public PrecioMod As String
    Public DescuentoMod As String
    Public Articulomod As String
    Public AlmacenMod As String
    ''' <summary>
    ''' Size group of the current article. lblArticulo_TextChanged loads it from Articulos and
    ''' clears it when the article has no sizes; cmbTalla_SelectedIndexChanged only filters stock by
    ''' it when it is exactly three characters long.
    ''' </summary>
    Public GrupoTallas As String = ""
    Public GrupoTallasMod As String
    Public TallaMod As String
    Public CodEnvaseMod As String
    Public TipoIvaMod As String
    ''' <summary>
    ''' Per-article flags read in lblArticulo_TextChanged. After each six-character lookup at most
    ''' one of them is True, because showing sizes clears UsarEnvases and showing containers clears
    ''' UsarTallas.
    ''' </summary>
    Private UsarTallas As Boolean = False
    Private UsarEnvases As Boolean = False
    ''' <summary>
    ''' Percentages filled by LeerValorIVA for the selected VAT type. ValorIVA = -1 means there is
    ''' no usable type, which makes Calcular blank the total.
    ''' </summary>
    Private ValorIVA As Double = 0
    Private ValorRecargo As Double = 0

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' literal in the SQL strings
    ''' built below; for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As Object) As String
        Return Replace(CStr(Valor), "'", "''")
    End Function

    ''' <summary>
    ''' The checks run in this order, and the first failure stops with a message and moves focus to
    ''' that field: the concept must not be empty, the discount must not exceed 100, and when
    ''' ConfigTPV.IvaUnico is False a VAT type must be chosen. The form closes with Aceptar True
    ''' only when all of them pass.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If txtConcepto.Text = "" Then
            MsgBox("El campo Concepto no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtConcepto)
            Exit Sub
        End If
        ' The discount is compared after TextoNumerico converts it, so a value of exactly 100 is
        ' still accepted.
        If TextoNumerico(txtDescuento.Text) > 100 Then
            MsgBox("El campo Descuento no puede ser mayor que el cien por cien", MsgBoxStyle.Information)
            SetFocus2(txtDescuento)
            Exit Sub
        End If
        If ConfigTPV.IvaUnico = False Then
            If cmbTipoIva.SelectedIndex < 0 Then
                MsgBox("Seleccione un tipo de iva válido", MsgBoxStyle.Information)
                cmbTipoIva.Focus()
                Exit Sub
            End If
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closing with Aceptar False tells the caller to ignore the field values.
        Aceptar = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The lists are filled before CamposAnteriores runs because it picks AlmacenMod and TipoIvaMod
    ''' by searching those lists. With empty lists the searches would return -1 and nothing would be
    ''' selected.
    ''' </summary>
    Private Sub dlgAñadirConcepto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' The VAT panel and list are used only when ConfigTPV.IvaUnico is False. With a single VAT
        ' rate the combo stays empty and Calcular never fills lblTotal.
        If ConfigTPV.IvaUnico = False Then
            PanelIva.Visible = True
            RellenaTiposIva()
        Else
            PanelIva.Visible = False
        End If
        Aceptar = False
        RellenaAlmacenes()

        If Modificar Then
            CamposAnteriores()
        End If
    End Sub

    Private Sub RellenaAlmacenes()
        ComboSQL3("SELECT Codigo FROM Almacenes", cmbAlmacen)
        ' Selects the default warehouse when its code is listed. Otherwise FindStringExact returns
        ' -1 and the next line falls back to the first entry: with codes 01 and 02 and a default
        ' not in the list, 01 is chosen. Each selection fires cmbAlmacen_SelectedIndexChanged,
        ' which shows the warehouse name.
        If cmbAlmacen.Items.Count > 0 Then cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenDefecto)
        If cmbAlmacen.Items.Count > 0 And cmbAlmacen.SelectedIndex < 0 Then cmbAlmacen.SelectedIndex = 0
    End Sub

    Private Sub RellenaTiposIva()
        Dim rsT As New DataSet
        Dim rwT As DataRow
        ' ORDER BY Defecto DESC puts the default type first, so selecting index 0 below picks it;
        ' ties are ordered by surcharge and then rate. Only descriptions are loaded, which is why
        ' LeerValorIVA has to query the rate back by description.
        ConsultaSQL("SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Recargo,Valor", rsT)
        cmbTipoIva.Items.Clear()
        If rsT.Tables(0).Rows.Count > 0 Then
            For Each rwT In rsT.Tables(0).Rows
                cmbTipoIva.Items.Add(ExtraeCampo(rwT.Item(0), "", "dd/MM/yy"))
            Next
            ' Setting SelectedIndex fires cmbTipoIva_SelectedIndexChanged and therefore Calcular,
            ' which returns early while quantity or price are not numeric.
            If cmbTipoIva.Items.Count > 0 Then cmbTipoIva.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Taxable base = quantity * price minus the discount percent. Example: quantity 2, price 10
    ''' and discount 15 give Total 20 and a base of 20 - 20/100*15 = 17. With a 21 % VAT type and no
    ''' surcharge, the VAT is 3.57 and the total 20.57 when DecimVenta shows two decimals.
    ''' </summary>
    Private Sub Calcular()
        ' A non-numeric quantity or price, including an empty one, or a discount over 100 clears
        ' the base and returns. In that case lblTotal keeps its previous text.
        If IsNumeric(txtCantidad.Text) = False Or IsNumeric(txtPrecio.Text) = False Or TextoNumerico(txtDescuento.Text) > 100 Then
            lblBase.Text = ""
            Exit Sub
        End If
        Dim Cantidad As Double = CDbl(txtCantidad.Text)
        ' The price text is converted implicitly; the IsNumeric check above ensures that it
        ' parses.
        Dim Precio As Double = txtPrecio.Text
        Dim Descuento As Double = TextoNumerico(txtDescuento.Text)

        Dim Total As Double = Cantidad * Precio
        Dim BaseImp As Double = Total - (Total / 100 * Descuento)
        lblBase.Text = Format(BaseImp, DecimVenta)
        If ConfigTPV.IvaUnico = False Then
            LeerValorIVA()
            ' -1 is the marker LeerValorIVA sets when no VAT type could be read.
            If ValorIVA < 0 Then lblTotal.Text = "" : Exit Sub
            ' Each amount is formatted with DecimVenta and converted back, so VAT and surcharge
            ' are rounded as displayed before they are added to the total.
            Dim ImporteIva As Decimal = Format(BaseImp * ValorIVA / 100, DecimVenta)
            Dim ImporteRecargo As Decimal = Format(BaseImp * ValorRecargo / 100, DecimVenta)
            Total = BaseImp + ImporteIva + ImporteRecargo
            lblTotal.Text = Format(Total, DecimVenta)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the rate and surcharge by the selected description. No selection, empty text or no
    ''' matching row gives ValorIVA = -1 and ValorRecargo 0; if several rows match, the last one
    ''' read wins.
    ''' </summary>
    Private Sub LeerValorIVA()
        If cmbTipoIva.SelectedIndex < 0 Or cmbTipoIva.Text = "" Then
            ValorIVA = -1
            ValorRecargo = 0
            Exit Sub
        End If
        Dim rsT As New DataSet
        Dim rwT As DataRow
        ConsultaSQL("SELECT Valor,Recargo FROM TiposIVA WHERE Descripcion='" & TextoSQL(cmbTipoIva.Text) & "'", rsT)
        If rsT.Tables(0).Rows.Count > 0 Then
            For Each rwT In rsT.Tables(0).Rows
                ValorIVA = ExtraeCampo(rwT.Item(0), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(rwT.Item(1), 0, "dd/MM/yy")
            Next
        Else
            ValorIVA = (-1)
            ValorRecargo = 0
        End If
    End Sub

    Private Sub txtConcepto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConcepto.TextChanged
        FormatoTextBox(txtConcepto, 55)
    End Sub

    Private Sub dlgAñadirConcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is passed to SendEnter. F2 opens the article search only while btnArticulos is
        ' enabled.
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
        Select Case e.KeyCode
            Case Keys.F2 : If btnArticulos.Enabled Then btnArticulos.PerformClick()
        End Select
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        ' FormatoTextBox runs before Calcular, so the recalculation reads the text as
        ' FormatoTextBox leaves it.
        FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    ''' <summary>
    ''' Setting lblArticulo.Text fires lblArticulo_TextChanged. That handler may show the size or
    ''' container panel, select their first entry and, in VersionTPV 3, overwrite the price; the
    ''' version branches below correct for those side effects. Each text assignment also reruns
    ''' Calcular.
    ''' </summary>
    Private Sub CamposAnteriores()
        txtBuscarCodigo.Text = CodigoRefMod
        txtCantidad.Text = CantidadMod
        txtConcepto.Text = ConceptoMod
        txtPrecio.Text = PrecioMod
        txtDescuento.Text = DescuentoMod
        lblArticulo.Text = Articulomod
        ' If AlmacenMod is not in the list, the index becomes -1 and the change handler clears
        ' lblAlmacen.
        cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenMod)
        If VersionTPV = 2 Then
            GrupoTallas = GrupoTallasMod
            ' Selecting the size fires cmbTalla_SelectedIndexChanged. That refills cmbAlmacen from
            ' Stock and selects AlmacenDefecto or the first entry, so AlmacenMod is selected again
            ' afterwards when it is in the refilled list.
            cmbTalla.SelectedIndex = cmbTalla.FindStringExact(TallaMod)
            If cmbAlmacen.FindStringExact(AlmacenMod) >= 0 Then cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenMod)
        ElseIf VersionTPV = 3 Then
            GrupoTallas = ""
            ' In VersionTPV 3 this selection fires cmbEnvase_SelectedIndexChanged. That reloads
            ' price and VAT type from PreciosEnvases, so the saved price is set again afterwards.
            cmbEnvase.SelectedIndex = cmbEnvase.FindStringExact(CodEnvaseMod)
            txtPrecio.Text = PrecioMod
        Else
            GrupoTallas = ""
            ' Versions other than 2 and 3 clear the size state, since only VersionTPV 2 uses the
            ' size panel.
            UsarTallas = False
        End If
        ' The VAT type is selected last because the container handler fired above may already have
        ' chosen the container's VAT type.
        If ConfigTPV.IvaUnico = False Then cmbTipoIva.SelectedIndex = cmbTipoIva.FindStringExact(TipoIvaMod)
    End Sub

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        FormatoTextBox(sender, 5)
        Calcular()
    End Sub

    Private Sub txtConcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtConcepto.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    ''' <summary>
    ''' frmBusArt1 runs modally and hands its choice back through the shared BuscaArticulo record.
    ''' An empty CodArticulo means nothing was chosen, and then only the clearing below runs.
    ''' </summary>
    Private Sub btnArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArticulos.Click
        Dim FrmBusArt As New frmBusArt1
        FrmBusArt.Owner = Me
        FrmBusArt.ShowDialog()

        If BuscaArticulo.CodArticulo <> "" Then
            ' lblArticulo is assigned first so lblArticulo_TextChanged can set up the size or
            ' container panels, which the price branch below tests through PanelEnvase.Visible.
            lblArticulo.Text = BuscaArticulo.CodArticulo
            If ConfigTPV.TipoConcepto = 1 Then txtConcepto.Text = BuscaArticulo.Nombre Else txtConcepto.Text = BuscaArticulo.Descripcion
            ' The article's own code is shown in preference to its barcode.
            If BuscaArticulo.CodPropio <> "" Then
                txtBuscarCodigo.Text = BuscaArticulo.CodPropio
            Else
                txtBuscarCodigo.Text = BuscaArticulo.CodBarras
            End If
            Dim rsA As New DataSet
            Dim rwA As DataRow
            ' In VersionTPV 3 with containers, the price is the selected container's BaseImpVenta,
            ' or 0 when no container is selected or no price row exists. The VAT type is not
            ' changed here.
            If VersionTPV = 3 And PanelEnvase.Visible = True And cmbEnvase.Items.Count > 0 Then
                If cmbEnvase.SelectedIndex >= 0 Then
                    ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & TextoSQL(lblArticulo.Text) & "' AND CodEnvase='" & TextoSQL(cmbEnvase.Text) & "'", rsA)
                    If rsA.Tables(0).Rows.Count > 0 Then
                        For Each rwA In rsA.Tables(0).Rows
                            txtPrecio.Text = Format(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy"), DecimVenta)
                        Next
                    Else
                        txtPrecio.Text = Format(0, DecimVenta)
                    End If
                Else
                    txtPrecio.Text = Format(0, DecimVenta)
                End If
            Else
                ' Otherwise the article's Precio is used, together with the VAT type whose rate
                ' equals Articulos.Impuestos and whose surcharge is 0. A price of 0 leaves the
                ' price box empty, so Calcular clears the base until a price is typed.
                ConsultaSQL("SELECT Precio,TiposIva.Descripcion as TipoIva FROM Articulos LEFT OUTER JOIN TiposIva ON Articulos.Impuestos=TiposIva.Valor AND 0=TiposIva.Recargo WHERE  CodArticulo='" & TextoSQL(lblArticulo.Text) & "'", rsA)
                If rsA.Tables(0).Rows.Count > 0 Then
                    For Each rwA In rsA.Tables(0).Rows
                        txtPrecio.Text = IIf(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy"), DecimVenta), "")
                        cmbTipoIva.SelectedIndex = cmbTipoIva.FindStringExact(ExtraeCampo(rwA.Item("TipoIva"), "", "dd/MM/yy"))
                    Next
                End If
            End If
        End If
        ' The shared record's fields listed here are emptied, so a later search or code lookup
        ' does not pick up this article.
        BuscaArticulo.CodArticulo = ""
        BuscaArticulo.Nombre = ""
        BuscaArticulo.Descripcion = ""
        BuscaArticulo.Familia = ""
        BuscaArticulo.Marca = ""
        BuscaArticulo.GrupoTallas = ""
        BuscaArticulo.Talla = ""
        BuscaArticulo.CodBarras = ""
        BuscaArticulo.CodPropio = ""
        SetFocus2(txtConcepto)
    End Sub

    Private Sub lblArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblArticulo.TextChanged
        ' Only six-character codes trigger the lookup. Any other text, including the empty string,
        ' leaves the panels and flags as they are.
        If Len(lblArticulo.Text) = 6 Then
            Dim rsT As New DataSet
            Dim rwT As DataRow
            ConsultaSQL("SELECT UsarTallas,GrupoTallas,UsarEnvases FROM Articulos WHERE CodArticulo='" & TextoSQL(lblArticulo.Text) & "'", rsT)
            If rsT.Tables(0).Rows.Count > 0 Then
                For Each rwT In rsT.Tables(0).Rows
                    UsarTallas = ExtraeCampo(rwT.Item("UsarTallas"), False, "dd/MM/yy")
                    GrupoTallas = ExtraeCampo(rwT.Item("GrupoTallas"), "", "dd/MM/yy")
                    UsarEnvases = ExtraeCampo(rwT.Item("UsarEnvases"), False, "dd/MM/yy")
                Next
                ' Sizes are offered only in VersionTPV 2 and containers only in VersionTPV 3, so
                ' one lookup never leaves both flags set.
                If UsarTallas = True And VersionTPV = 2 Then
                    PanelTalla.Visible = True
                    ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & TextoSQL(GrupoTallas) & "' order by Codigo", cmbTalla)
                    ' Selecting the first size fires cmbTalla_SelectedIndexChanged, which rebuilds
                    ' the warehouse list from Stock for that size.
                    If cmbTalla.Items.Count > 0 Then cmbTalla.SelectedIndex = 0
                    cmbEnvase.Items.Clear()
                    UsarEnvases = False
                ElseIf UsarEnvases = True And VersionTPV = 3 Then
                    PanelEnvase.Visible = True
                    ComboSQL3("SELECT CodEnvase FROM Envases WHERE CodArticulo='" & TextoSQL(lblArticulo.Text) & "' order by CodEnvase", cmbEnvase)
                    If cmbEnvase.Items.Count > 0 Then
                        ' Selecting the first container fires cmbEnvase_SelectedIndexChanged,
                        ' which loads price and VAT type. The query below then sets the price
                        ' again from PreciosEnvases.
                        cmbEnvase.SelectedIndex = 0
                        If cmbEnvase.SelectedIndex >= 0 Then
                            ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta FROM PreciosEnvases WHERE CodArticulo='" & TextoSQL(lblArticulo.Text) & "' AND CodEnvase='" & TextoSQL(cmbEnvase.Text) & "'", rsT)
                            If rsT.Tables(0).Rows.Count > 0 Then
                                For Each rwT In rsT.Tables(0).Rows
                                    txtPrecio.Text = Format(ExtraeCampo(rwT.Item(0), 0, "dd/MM/yy"), DecimVenta)
                                Next
                            Else
                                txtPrecio.Text = Format(0, DecimVenta)
                            End If
                        Else
                            txtPrecio.Text = Format(0, DecimVenta)
                        End If
                    End If
                    PanelTalla.Visible = False
                    GrupoTallas = ""
                    UsarTallas = False
                Else
                    PanelTalla.Visible = False
                    GrupoTallas = ""
                    UsarTallas = False
                    PanelEnvase.Visible = False
                    cmbEnvase.Items.Clear()
                    UsarEnvases = False
                End If
            Else
                GrupoTallas = ""
                UsarTallas = False
                PanelEnvase.Visible = False
                cmbEnvase.Items.Clear()
                UsarEnvases = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the name of the chosen warehouse, or nothing when no entry is selected or the code has
    ''' no row in Almacenes.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedIndexChanged
        If cmbAlmacen.SelectedIndex < 0 Then
            lblAlmacen.Text = ""
        Else
            Dim rsT As New DataSet
            Dim rwT As DataRow
            ConsultaSQL("SELECT Nombre FROM Almacenes WHERE Codigo='" & TextoSQL(cmbAlmacen.SelectedItem) & "'", rsT)
            If rsT.Tables(0).Rows.Count > 0 Then
                For Each rwT In rsT.Tables(0).Rows
                    lblAlmacen.Text = ExtraeCampo(rwT.Item(0), "", "dd/MM/yy")
                Next
            Else
                lblAlmacen.Text = ""
            End If
        End If
    End Sub

    Private Sub txtBuscarCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscarCodigo.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtBuscarCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyDown
        ' Enter starts a lookup that tries four sources in turn and keeps the first row of the
        ' first one that matches: the article's own barcode in Articulos (stored as CodPropio),
        ' the extra barcodes in CodigosBarras (CodBarras), the size barcodes in CodigosBarrasT
        ' (CodBarras plus size group and size), and finally the price codes in PreciosArticulos
        ' (CodPrecio).
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Dim rsT As New DataSet
            Dim rwT As DataRow
            If txtBuscarCodigo.Text <> "" Then
                ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Familias.Familia as Familia,Marcas.Marca as Marca,Articulos.CodigoBarras as CodigoBarras,Articulos.UsarPrecios as UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE CodigoBarras='" & TextoSQL(txtBuscarCodigo.Text) & "'", rsT)
                If rsT.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodArticulo"), "", "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                    BuscaArticulo.Descripcion = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Descripcion"), "", "dd/MM/yy")
                    BuscaArticulo.Familia = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Familia"), "", "dd/MM/yy")
                    BuscaArticulo.Marca = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Marca"), "", "dd/MM/yy")
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    BuscaArticulo.CodPropio = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodigoBarras"), "", "dd/MM/yy")
                    BuscaArticulo.CodBarras = ""
                    BuscaArticulo.CodPrecio = ""
                    BuscaArticulo.UsarPrecios = ExtraeCampo(rsT.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy")
                Else
                    ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Familias.Familia as Familia,Marcas.Marca as Marca,CodigosBarras.CodigoBarras as CodigoBarras,Articulos.UsarPrecios as UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE CodigosBarras.CodigoBarras='" & TextoSQL(txtBuscarCodigo.Text) & "'", rsT)
                    If rsT.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodArticulo"), "", "dd/MM/yy")
                        BuscaArticulo.Nombre = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                        BuscaArticulo.Descripcion = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Descripcion"), "", "dd/MM/yy")
                        BuscaArticulo.Familia = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Familia"), "", "dd/MM/yy")
                        BuscaArticulo.Marca = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Marca"), "", "dd/MM/yy")
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.CodBarras = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodigoBarras"), "", "dd/MM/yy")
                        BuscaArticulo.CodPropio = ""
                        BuscaArticulo.CodPrecio = ""
                        BuscaArticulo.UsarPrecios = ExtraeCampo(rsT.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy")
                    Else
                        ' Only this source fills GrupoTallas and Talla, which are later used to
                        ' select the size of the scanned barcode.
                        ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Familias.Familia as Familia,Marcas.Marca as Marca,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,CodigosBarrasT.Talla as Talla,CodigosBarrasT.CodBarras as CodBarras,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE CodigosBarrasT.CodBarras='" & TextoSQL(txtBuscarCodigo.Text) & "'", rsT)
                        If rsT.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodArticulo"), "", "dd/MM/yy")
                            BuscaArticulo.Nombre = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                            BuscaArticulo.Descripcion = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Descripcion"), "", "dd/MM/yy")
                            BuscaArticulo.Familia = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Familia"), "", "dd/MM/yy")
                            BuscaArticulo.Marca = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Marca"), "", "dd/MM/yy")
                            BuscaArticulo.GrupoTallas = ExtraeCampo(rsT.Tables(0).Rows(0).Item("GrupoTallas"), "", "dd/MM/yy")
                            BuscaArticulo.Talla = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Talla"), "", "dd/MM/yy")
                            BuscaArticulo.CodBarras = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy")
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                            BuscaArticulo.UsarPrecios = ExtraeCampo(rsT.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy")
                        Else
                            ' UPPER on both sides makes this match ignore case, so abc1 finds
                            ' ABC1.
                            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Familias.Familia as Familia,Marcas.Marca as Marca,PreciosArticulos.CodPropio as CodPropio,Articulos.UsarPrecios as UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & TextoSQL(txtBuscarCodigo.Text) & "')", rsT)
                            If rsT.Tables(0).Rows.Count > 0 Then
                                BuscaArticulo.CodArticulo = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodArticulo"), "", "dd/MM/yy")
                                BuscaArticulo.Nombre = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                                BuscaArticulo.Descripcion = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Descripcion"), "", "dd/MM/yy")
                                BuscaArticulo.Familia = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Familia"), "", "dd/MM/yy")
                                BuscaArticulo.Marca = ExtraeCampo(rsT.Tables(0).Rows(0).Item("Marca"), "", "dd/MM/yy")
                                BuscaArticulo.GrupoTallas = ""
                                BuscaArticulo.Talla = ""
                                BuscaArticulo.CodBarras = ""
                                BuscaArticulo.CodPropio = ""
                                BuscaArticulo.CodPrecio = ExtraeCampo(rsT.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy")
                                BuscaArticulo.UsarPrecios = ExtraeCampo(rsT.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy")
                            Else
                                ' When no source matches, the record is emptied and the user is
                                ' told. The concept and price fields are left as they were.
                                BuscaArticulo.CodArticulo = ""
                                BuscaArticulo.Nombre = ""
                                BuscaArticulo.Descripcion = ""
                                BuscaArticulo.Familia = ""
                                BuscaArticulo.Marca = ""
                                BuscaArticulo.GrupoTallas = ""
                                BuscaArticulo.Talla = ""
                                BuscaArticulo.CodBarras = ""
                                BuscaArticulo.CodPropio = ""
                                BuscaArticulo.CodPrecio = ""
                                BuscaArticulo.UsarPrecios = False
                                If txtBuscarCodigo.Text <> "" Then
                                    MsgBox("No existe el Articulo Especificado", MsgBoxStyle.Information)
                                    SetFocus2(txtBuscarCodigo)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The code box is rewritten with the matched code in this order: CodBarras, then
            ' CodPropio, then, in VersionTPV 4 only, the price code, which is also shown in
            ' lblCodPrecio. The lookup runs from KeyDown on Enter, not from text changes, so
            ' rewriting the box does not start it again.
            If BuscaArticulo.CodArticulo <> "" Then
                If BuscaArticulo.CodBarras <> "" Then
                    txtBuscarCodigo.Text = BuscaArticulo.CodBarras
                ElseIf BuscaArticulo.CodPropio <> "" Then
                    txtBuscarCodigo.Text = BuscaArticulo.CodPropio
                    lblCodPrecio.Visible = False
                ElseIf VersionTPV = 4 And BuscaArticulo.CodPrecio <> "" Then
                    txtBuscarCodigo.Text = BuscaArticulo.CodPrecio
                    lblCodPrecio.Text = BuscaArticulo.CodPrecio
                    lblCodPrecio.Visible = True
                Else
                    lblCodPrecio.Visible = False
                End If
                ' Set before the price step so lblArticulo_TextChanged has already shown the size
                ' or container panel that the branches below depend on.
                lblArticulo.Text = BuscaArticulo.CodArticulo
                If ConfigTPV.TipoConcepto = 1 Then txtConcepto.Text = BuscaArticulo.Nombre Else txtConcepto.Text = BuscaArticulo.Descripcion

                ' For a size barcode the matching size is selected, which refills the warehouse
                ' list for that size.
                If PanelTalla.Visible = True And cmbTalla.Items.Count > 0 And BuscaArticulo.Talla <> "" Then cmbTalla.SelectedIndex = cmbTalla.FindStringExact(BuscaArticulo.Talla)

                ' rsA refers to the same DataSet object as rsT, since DataSet is a reference type.
                Dim rsA As DataSet = rsT
                Dim rwA As DataRow
                If VersionTPV = 3 And PanelEnvase.Visible = True And cmbEnvase.Items.Count > 0 Then
                    If cmbEnvase.SelectedIndex >= 0 Then
                        ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & TextoSQL(lblArticulo.Text) & "' AND CodEnvase='" & TextoSQL(cmbEnvase.Text) & "'", rsA)
                        If rsA.Tables(0).Rows.Count > 0 Then
                            For Each rwA In rsA.Tables(0).Rows
                                txtPrecio.Text = Format(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy"), DecimVenta)
                            Next
                        Else
                            txtPrecio.Text = Format(0, DecimVenta)
                        End If
                    Else
                        txtPrecio.Text = Format(0, DecimVenta)
                    End If
                ElseIf VersionTPV = 4 And BuscaArticulo.UsarPrecios Then
                    If BuscaArticulo.CodPrecio <> "" Then
                        ConsultaSQL("SELECT BaseImpVenta FROM PreciosArticulos WHERE CodArticulo='" & TextoSQL(lblArticulo.Text) & "' and CodPropio='" & TextoSQL(BuscaArticulo.CodPrecio) & "'", rsA)
                        If rsA.Tables(0).Rows.Count > 0 Then
                            For Each rwA In rsA.Tables(0).Rows
                                txtPrecio.Text = IIf(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy"), DecimVenta), "")
                            Next
                        Else
                            lblCodPrecio.Visible = False
                        End If
                    Else
                        ConsultaSQL("SELECT TOP 1 BaseImpVenta,CodPropio FROM PreciosArticulos WHERE CodArticulo='" & TextoSQL(lblArticulo.Text) & "' ORDER BY BaseImpVenta DESC", rsA)
                        If rsA.Tables(0).Rows.Count > 0 Then
                            For Each rwA In rsA.Tables(0).Rows
                                txtPrecio.Text = IIf(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy"), DecimVenta), "")
                                lblCodPrecio.Text = ExtraeCampo(rwA.Item(1), "", "dd/MM/yy")
                                lblCodPrecio.Visible = True
                            Next
                        Else
                            lblCodPrecio.Text = ""
                            lblCodPrecio.Visible = False
                        End If
                    End If
                Else
                    ' Default branch, as in the search dialog: the article price plus the VAT type
                    ' with rate Articulos.Impuestos and no surcharge. A zero price leaves the box
                    ' empty.
                    lblCodPrecio.Text = ""
                    lblCodPrecio.Visible = False
                    ConsultaSQL("SELECT Precio as Precio,TiposIva.Descripcion as TipoIva FROM Articulos LEFT OUTER JOIN TiposIva ON Articulos.Impuestos=TiposIva.Valor AND 0=TiposIva.Recargo WHERE  CodArticulo='" & TextoSQL(lblArticulo.Text) & "'", rsA)
                    If rsA.Tables(0).Rows.Count > 0 Then
                        For Each rwA In rsA.Tables(0).Rows
                            txtPrecio.Text = IIf(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(rwA.Item(0), 0, "dd/MM/yy"), DecimVenta), "")
                            cmbTipoIva.SelectedIndex = cmbTipoIva.FindStringExact(ExtraeCampo(rwA.Item("TipoIva"), "", "dd/MM/yy"))
                        Next
                    End If
                End If
            End If
            ' The fields listed here are emptied after each Enter, whether or not a match was
            ' found.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
            BuscaArticulo.CodBarras = ""
            BuscaArticulo.CodPropio = ""
            BuscaArticulo.UsarPeso = False
            BuscaArticulo.CodPrecio = ""
            BuscaArticulo.UsarPrecios = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only in VersionTPV 2, with a six-character article and a size chosen. The warehouse
    ''' list is cleared first, so when Stock has no row for the article, size and group, the list
    ''' stays empty and no warehouse is selected.
    ''' </summary>
    Private Sub cmbTalla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTalla.SelectedIndexChanged
        If lblArticulo.Text.Length = 6 And cmbTalla.Text <> "" And VersionTPV = 2 Then
            Dim rsT As New DataSet
            Dim rwT As DataRow
            cmbAlmacen.Items.Clear()
            ' ISNULL maps a missing size or group to '', so rows stored without them match the ''
            ' used when the article has no three-character size group.
            ConsultaSQL("SELECT CodAlmacen FROM Stock WHERE CodArticulo='" & TextoSQL(lblArticulo.Text) & "' AND " & _
                        "ISNULL(Talla,'')='" & TextoSQL(IIf(GrupoTallas.Length = 3 And UsarTallas = True And cmbTalla.SelectedIndex >= 0 And VersionTPV = 2, cmbTalla.Text, "")) & "' AND " & _
                        "ISNULL(GrupoTallas,'')='" & TextoSQL(IIf(GrupoTallas.Length = 3 And VersionTPV = 2, GrupoTallas, "")) & "'", rsT)
            If rsT.Tables(0).Rows.Count > 0 Then
                For Each rwT In rsT.Tables(0).Rows
                    ' Only two-character warehouse codes are listed; other values from Stock are
                    ' skipped.
                    If Len(ExtraeCampo(rwT.Item(0), "", "dd/MM/yy")) = 2 Then
                        cmbAlmacen.Items.Add(ExtraeCampo(rwT.Item(0), "", "dd/MM/yy"))
                    End If
                Next
                ' Uses the same default-then-first choice as RellenaAlmacenes.
                If cmbAlmacen.Items.Count > 0 Then cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenDefecto)
                If cmbAlmacen.Items.Count > 0 And cmbAlmacen.SelectedIndex < 0 Then cmbAlmacen.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the price and VAT type for the selected container. The VAT type is the TiposIva row
    ''' whose rate equals TipoIvaVenta and whose surcharge equals RecargoVenta, with a null
    ''' surcharge taken as 0. When there is no row or no selection, the price is set to 0, and any
    ''' price change reruns Calcular.
    ''' </summary>
    Private Sub cmbEnvase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEnvase.SelectedIndexChanged
        Dim rsE As New DataSet
        Dim rwT As DataRow
        If cmbEnvase.SelectedIndex >= 0 Then
            ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta, TiposIva.Descripcion as TipoIva FROM PreciosEnvases LEFT OUTER JOIN TiposIva ON PreciosEnvases.TipoIvaVenta=TiposIva.Valor AND isnull(PreciosEnvases.RecargoVenta,0)=TiposIva.Recargo WHERE PreciosEnvases.CodArticulo='" & TextoSQL(lblArticulo.Text) & "' AND PreciosEnvases.CodEnvase='" & TextoSQL(cmbEnvase.Text) & "'", rsE)
            If rsE.Tables(0).Rows.Count > 0 Then
                For Each rwT In rsE.Tables(0).Rows
                    txtPrecio.Text = Format(ExtraeCampo(rwT.Item(0), 0, "dd/MM/yy"), DecimVenta)
                    cmbTipoIva.SelectedIndex = cmbTipoIva.FindStringExact(ExtraeCampo(rwT.Item("TipoIva"), "", "dd/MM/yy"))
                Next
            Else
                txtPrecio.Text = Format(0, DecimVenta)
            End If
        Else
            txtPrecio.Text = Format(0, DecimVenta)
        End If
    End Sub

    ''' <summary>
    ''' The selected description decides which rate LeerValorIVA reads, so the total is recomputed
    ''' on every change, including changes made by code.
    ''' </summary>
    Private Sub cmbTipoIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIva.SelectedIndexChanged
        Calcular()
    End Sub

End Class
