' A modal form where the user enters one sale line (quantity, concept text, unit price, warehouse
' and the article it refers to) and reports through the public Aceptar field whether it was
' confirmed. The caller sets Modificar and the public *Mod fields before showing it. On load the
' warehouse combo is filled and, when editing, those values are copied back into the controls. An
' article arrives either from the F2 search dialog or from a code typed in txtBuscarCodigo and
' confirmed with Enter; both paths exchange data through the shared BuscaArticulo object and end
' by writing lblArticulo, whose change handler reads the article's size, container and price
' settings and sets up the panels for the current VersionTPV. Several handlers fire on text and
' selection changes, so the order in which controls are written decides which price ends up in
' txtPrecio.
Imports System.Windows.Forms
Public Class dlgAñadirConceptoAl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True only by btnAceptar after the concept check passes; Load resets it to False, so
    ''' closing the form any other way leaves it False for the caller to read.
    ''' </summary>
    Public Aceptar As Boolean

    'Parametros de Entrada
    Public Cliente As String = ""
    ''' <summary>
    ''' When True before the form is shown, Load calls CamposAnteriores to copy the *Mod fields
    ''' below into the controls.
    ''' </summary>
    Public Modificar As Boolean     'Indica si estamos editando el formulario
    Public CodigoRefMod As String   'Propio=>BUSCACODIGO | SQL.Barras=>CODIGO.BARRAS | SQL.PreciosArticulos->TextoAux(1) | SQL.PreciosArticulos->TextoAux(3)
    Public CantidadMod As String
    Public ConceptoMod As String
    Public PrecioMod As String
    Public Articulomod As String
    ''' <summary>
    ''' Matched exactly against the codes in cmbAlmacen; a value that is not in the list leaves no
    ''' warehouse selected and lblAlmacen blank.
    ''' </summary>
    Public AlmacenMod As String     'Para SQL es TextoAux(4) pero el vbcombo1 obtiene el codigo
    'Tpv-->Tallas
    Public GrupoTallas As String = ""
    Public GrupoTallasMod As String
    ''' <summary>
    ''' Selected in cmbTalla only in TPV 2, after the size list for Articulomod has been loaded.
    ''' </summary>
    Public TallaMod As String
    'Tpv-->Envases
    Public CodEnvaseMod As String
    'Tpv-->Precios
    Public CodPrecioMod As String

    ''' <summary>
    ''' Per-article flags loaded by lblArticulo_TextChanged. Each branch there clears the other two,
    ''' so after a lookup at most one of the three is True; btnArticulos_Click reads UsarPrecios to
    ''' decide whether to skip the plain article price.
    ''' </summary>
    Private UsarTallas As Boolean = False
    Private UsarEnvases As Boolean = False
    Private UsarPrecios As Boolean = False

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil; every query in the form wraps control text with it.
    ''' </summary>
    Private Function SqlTexto(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Only the concept is required; quantity and price may stay blank, in which case lblBase
        ' is blank too.
        If txtConcepto.Text = "" Then
            MsgBox("El campo Concepto no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtConcepto)
        Else
            Aceptar = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgAñadirConcepto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hidden first so it only reappears when CamposAnteriores or a code lookup supplies a
        ' price code.
        lblCodPrecio.Visible = False 'Si estamos en TPV4 y encontramos un CodPropio->lo oculta 
        CambiarEstilo(Me)
        Aceptar = False
        ' Warehouses are loaded before CamposAnteriores runs, so AlmacenMod can be found in the
        ' combo.
        RellenaAlmacenes()
        If Modificar = True Then CamposAnteriores()
    End Sub

    ''' <summary>
    ''' Fills cmbAlmacen with the codes from Almacenes, then selects AlmacenDefecto if it is in the
    ''' list and otherwise the first entry. With an empty table nothing is selected and lblAlmacen
    ''' stays blank.
    ''' </summary>
    Private Sub RellenaAlmacenes()
        Dim vAlm As String = "SELECT Codigo FROM Almacenes"
        ComboSQL3(vAlm, cmbAlmacen, "")
        If cmbAlmacen.Items.Count > 0 Then
            ' FindStringExact returns -1 when the code is absent, which leaves the combo
            ' unselected and lets the next test fall back to index 0.
            cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenDefecto) 'Selecciona el almacén configurado por defecto
        End If
        If cmbAlmacen.Items.Count > 0 And cmbAlmacen.SelectedIndex < 0 Then     'Si no se ha seleccionado el almacen por defecto, selecciona el 1º
            cmbAlmacen.SelectedIndex = 0    'Selecciona el primero
        End If
    End Sub

    ''' <summary>
    ''' Shows quantity times price in lblBase, formatted with DecimVenta; for example 3 and 2.5 give
    ''' 7.5 before formatting. Runs on every change of either box.
    ''' </summary>
    Private Sub Calcular()
        ' Appending "0" keeps the sign test while letting a lone "-" parse: "-" becomes "-0",
        ' which is 0 and blanks the label, and "2" becomes "20", still positive. VB's Or evaluates
        ' every operand, so text that is not a number makes CDbl raise an error.
        If txtCantidad.Text = "" Or txtPrecio.Text = "" Or CDbl(txtCantidad.Text & "0") <= 0 Or CDbl(txtPrecio.Text & "0") <= 0 Then
            lblBase.Text = ""
            Exit Sub
        End If
        Dim v_cantidad As Double, v_precio As Double, v_base As Double
        v_cantidad = CDbl(txtCantidad.Text)
        v_precio = CDbl(txtPrecio.Text)
        v_base = v_cantidad * v_precio
        lblBase.Text = Format(CDbl(TextoNumerico(CStr(v_base), "0", -1)), DecimVenta)
    End Sub

    Private Sub txtConcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConcepto.TextChanged
        FormatoTextBox(txtConcepto, 55)
    End Sub

    ''' <summary>
    ''' Enter is passed to SendEnter; F2 opens the article search, but only while btnArticulos is
    ''' enabled.
    ''' </summary>
    Private Sub dlgAñadirConceptoAl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
        Select Case e.KeyCode
            Case Keys.F2
                If btnArticulos.Enabled = True Then
                    btnArticulos.PerformClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each edit of quantity or price recalculates lblBase immediately.
    ''' </summary>
    Private Sub txtCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    ''' <summary>
    ''' Copies the caller's *Mod values into the controls, and the order matters. lblCodPrecio is
    ''' set before lblArticulo, so the article handler in TPV 4 looks up that exact price code.
    ''' txtPrecio is written after lblArticulo, so the stored price wins over any price the handler
    ''' loaded.
    ''' </summary>
    Private Sub CamposAnteriores()
        If VersionTPV = 4 Then  'Tpv4->Para precios
            lblCodPrecio.Text = CodPrecioMod
            If lblCodPrecio.Text <> "" Then lblCodPrecio.Visible = True
        End If
        txtBuscarCodigo.Text = CodigoRefMod
        txtCantidad.Text = CantidadMod
        txtConcepto.Text = ConceptoMod
        ' Fires lblArticulo_TextChanged, which, for a six-character code, loads the size list, the
        ' container list or the price before the selections below are made.
        lblArticulo.Text = Articulomod
        txtPrecio.Text = PrecioMod
        cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenMod)
        If VersionTPV = 2 Then
            GrupoTallas = GrupoTallasMod
            ' cmbTalla was filled by the article handler just above, so TallaMod can be found; a
            ' size that is not in the list leaves index -1.
            cmbTalla.SelectedIndex = cmbTalla.FindStringExact(TallaMod)
        ElseIf VersionTPV = 3 Then
            ' Selecting a container fires cmbEnvase_SelectedIndexChanged, which overwrites
            ' txtPrecio with the container's stored price; the next line puts the edited price
            ' back.
            cmbEnvase.SelectedIndex = cmbEnvase.FindStringExact(CodEnvaseMod)
            txtPrecio.Text = PrecioMod
        Else    'Tpv1 o Tpv4
            ' Sizes are only shown in TPV 2, so here any size group read by the article handler is
            ' dropped.
            GrupoTallas = ""
            UsarTallas = False
            'Tpv4->Precios es lo que hemos hecho antes
        End If
    End Sub
    Private Sub txtConcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtConcepto.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub
    ''' <summary>
    ''' Opens the article search modally. If BuscaArticulo then holds an article, it fills the code,
    ''' concept and price. Afterwards it clears BuscaArticulo so a later search starts empty, and it
    ''' moves focus to the concept.
    ''' </summary>
    Private Sub btnArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArticulos.Click
        Dim BA As New frmBusArt1
        BA.Owner = Me
        BA.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            ' Writing the article code runs lblArticulo_TextChanged first, which sets the panels
            ' and UsarPrecios that the price branch below tests; if the same article is chosen
            ' again the text does not change and the handler does not run.
            lblArticulo.Text = BuscaArticulo.CodArticulo
            ' TipoConcepto 1 puts the article's Nombre in the concept; any other value uses
            ' Descripcion.
            If ConfigTPV.TipoConcepto = 1 Then
                txtConcepto.Text = BuscaArticulo.Nombre
            Else
                txtConcepto.Text = BuscaArticulo.Descripcion
            End If
            ' The article's own code is shown in preference to its barcode.
            If BuscaArticulo.CodPropio <> "" Then
                txtBuscarCodigo.Text = BuscaArticulo.CodPropio
            Else
                txtBuscarCodigo.Text = BuscaArticulo.CodBarras
            End If
            Dim rstPrecio As New DataSet
            ' In TPV 3 with the container panel shown, the price comes from the selected
            ' container; with no container selected or no price row, 0 is shown.
            If VersionTPV = 3 And PanelEnvase.Visible = True And cmbEnvase.Items.Count > 0 Then
                If cmbEnvase.SelectedIndex >= 0 Then 'Hay un envase seleccionado
                    ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & SqlTexto(lblArticulo.Text) & "' AND CodEnvase='" & SqlTexto(cmbEnvase.Text) & "'", rstPrecio)
                    If rstPrecio.Tables(0).Rows.Count > 0 Then
                        ' If several rows match, the loop leaves the last row's price.
                        For Each Fila As DataRow In rstPrecio.Tables(0).Rows
                            txtPrecio.Text = Format(ExtraeCampo(Fila(0), 0, "dd/MM/yy"), DecimVenta)
                        Next
                    Else
                        txtPrecio.Text = Format(0, DecimVenta)
                    End If  'Encuentra una fila
                Else
                    txtPrecio.Text = Format(0, DecimVenta)
                End If  'Hay un envase seleccionado
            ElseIf Not (VersionTPV = 4 And UsarPrecios = True And lblCodPrecio.Text <> "") Then    'TPV 1,2,4
                ConsultaSQL("SELECT Precio FROM Articulos WHERE  CodArticulo='" & SqlTexto(lblArticulo.Text) & "'", rstPrecio)
                If rstPrecio.Tables(0).Rows.Count > 0 Then
                    For Each Fila As DataRow In rstPrecio.Tables(0).Rows
                        ' A zero price leaves txtPrecio blank rather than showing 0, which also
                        ' blanks lblBase; when no row matches, the previous price stays.
                        txtPrecio.Text = IIf(ExtraeCampo(Fila(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(Fila(0), 0, "dd/MM/yy"), DecimVenta), "")
                    Next
                End If
            End If

        End If
        'Hay que limpiar la clase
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

    ''' <summary>
    ''' Reacts only to six-character article codes: it loads the article's size, container and price
    ''' flags and sets up the matching panel for the current VersionTPV. A code not found in
    ''' Articulos hides the container panel and clears all flags; a code of any other length changes
    ''' nothing.
    ''' </summary>
    Private Sub lblArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblArticulo.TextChanged
        If Len(lblArticulo.Text) = 6 Then
            Dim rstauxi As New DataSet
            ConsultaSQL("SELECT UsarTallas,GrupoTallas,UsarEnvases,UsarPrecios FROM Articulos WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "'", rstauxi)
            If rstauxi.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In rstauxi.Tables(0).Rows
                    UsarTallas = ExtraeCampo(Fila("UsarTallas"), False, "dd/MM/yy")
                    GrupoTallas = ExtraeCampo(Fila("GrupoTallas"), "", "dd/MM/yy")
                    UsarEnvases = ExtraeCampo(Fila("UsarEnvases"), False, "dd/MM/yy")
                    UsarPrecios = ExtraeCampo(Fila("UsarPrecios"), False, "dd/MM/yy")
                Next
                ' Branches are tried in order, so an article with several options only gets the
                ' one that matches VersionTPV: sizes in 2, containers in 3, price codes in 4.
                ' Every other case falls to the last branch, which hides both panels.
                If UsarTallas = True And VersionTPV = 2 Then
                    PanelTalla.Visible = True
                    ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & SqlTexto(GrupoTallas) & "' order by Codigo", cmbTalla, "")
                    If cmbTalla.Items.Count > 0 Then    'Terminado 09/10
                        ' The first size of the group is preselected; CamposAnteriores and the
                        ' barcode lookup may replace it afterwards.
                        cmbTalla.SelectedIndex = 0
                    End If
                    cmbEnvase.Items.Clear()
                    lblCodPrecio.Text = ""
                    lblCodPrecio.Visible = False
                    UsarEnvases = False
                    UsarPrecios = False
                ElseIf UsarEnvases = True And VersionTPV = 3 Then
                    PanelEnvase.Visible = True
                    ComboSQL3("SELECT CodEnvase FROM Envases WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' order by CodEnvase", cmbEnvase, "")
                    If cmbEnvase.Items.Count > 0 Then
                        ' When the index actually changes, this also fires
                        ' cmbEnvase_SelectedIndexChanged, which runs the same price query as
                        ' below.
                        cmbEnvase.SelectedIndex = 0
                        'Seleccionamos el precio del 1er envase
                        If cmbEnvase.SelectedIndex >= 0 Then 'Hay un envase seleccionado
                            ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta FROM PreciosEnvases WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' AND CodEnvase='" & SqlTexto(cmbEnvase.Text) & "'", rstauxi)
                            If rstauxi.Tables(0).Rows.Count > 0 Then
                                For Each Fila As DataRow In rstauxi.Tables(0).Rows
                                    txtPrecio.Text = Format(ExtraeCampo(Fila(0), 0, "dd/MM/yy"), DecimVenta)
                                Next
                            Else
                                txtPrecio.Text = Format(0, DecimVenta)
                            End If  'Encuentra una fila
                        Else
                            txtPrecio.Text = Format(0, DecimVenta)
                        End If  'Hay un envase seleccionado
                    End If
                    PanelTalla.Visible = False
                    GrupoTallas = ""
                    lblCodPrecio.Text = ""
                    lblCodPrecio.Visible = False
                    UsarTallas = False
                    UsarPrecios = False
                ElseIf VersionTPV = 4 And UsarPrecios = True Then
                    If lblCodPrecio.Text <> "" Then 'Art-Precio->Hay datos en lblCodPrecio 
                        ' Looks up the price row named by the code already in lblCodPrecio, as set
                        ' by CamposAnteriores or the barcode lookup; no row leaves txtPrecio as it
                        ' was.
                        ConsultaSQL("SELECT BaseImpVenta FROM PreciosArticulos WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' and CodPropio='" & SqlTexto(lblCodPrecio.Text) & "'", rstauxi)
                        If rstauxi.Tables(0).Rows.Count > 0 Then
                            For Each Fila As DataRow In rstauxi.Tables(0).Rows
                                txtPrecio.Text = IIf(ExtraeCampo(Fila(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(Fila(0), 0, "dd/MM/yy"), DecimVenta), "")
                            Next
                        End If
                    Else    'Art-Precio->No hay datos en lblCodPrecio->Seleccionamos el precio más alto
                        ' With TOP 1 and descending order, prices of 10 and 12 give 12, and that
                        ' row's CodPropio is written into lblCodPrecio; the label's visibility is
                        ' not changed here.
                        ConsultaSQL("SELECT TOP 1 BaseImpVenta,CodPropio FROM PreciosArticulos WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' ORDER BY BaseImpVenta DESC", rstauxi)
                        If rstauxi.Tables(0).Rows.Count > 0 Then
                            For Each Fila As DataRow In rstauxi.Tables(0).Rows
                                txtPrecio.Text = IIf(ExtraeCampo(Fila(0), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(Fila(0), 0, "dd/MM/yy"), DecimVenta), "")
                                lblCodPrecio.Text = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                            Next
                        Else
                            ' An article flagged for price codes but with no price rows gets no
                            ' code, and txtPrecio is left unchanged.
                            lblCodPrecio.Text = ""
                            lblCodPrecio.Visible = False
                        End If
                    End If  'Art-Precio->Hay datos en lblCodPrecio
                    UsarTallas = False
                    UsarEnvases = False
                Else
                    PanelTalla.Visible = False
                    GrupoTallas = ""
                    UsarTallas = False
                    PanelEnvase.Visible = False
                    cmbEnvase.Items.Clear()
                    UsarEnvases = False
                    lblCodPrecio.Visible = False
                    lblCodPrecio.Text = ""
                    UsarPrecios = False
                End If

            Else
                ' Article code not found in Articulos, so every option is switched off.
                GrupoTallas = ""
                UsarTallas = False
                PanelEnvase.Visible = False
                cmbEnvase.Items.Clear()
                UsarEnvases = False
                lblCodPrecio.Visible = False
                lblCodPrecio.Text = ""
                UsarPrecios = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the name of the selected warehouse code in lblAlmacen, blank when nothing is selected
    ''' or the code has no row.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedIndexChanged
        If cmbAlmacen.SelectedIndex < 0 Then
            lblAlmacen.Text = ""
        Else
            Dim rstauxi As New DataSet
            ConsultaSQL("SELECT Nombre FROM Almacenes WHERE Codigo='" & SqlTexto(CStr(cmbAlmacen.SelectedItem)) & "'", rstauxi)
            If rstauxi.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In rstauxi.Tables(0).Rows
                    lblAlmacen.Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                Next
            Else
                lblAlmacen.Text = ""
            End If
        End If
    End Sub

    Private Sub txtBuscarCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscarCodigo.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' On Enter, resolves the typed code by trying four lookups in turn and stopping at the first
    ''' that returns a row: the article's main barcode, the CodigosBarras table, the per-size
    ''' CodigosBarrasT table, and the price codes of PreciosArticulos compared without regard to
    ''' case. The match is stored in BuscaArticulo, then copied into the controls and priced
    ''' according to VersionTPV.
    ''' </summary>
    Private Sub txtBuscarCodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the Enter key as handled so the text box does not process it further.
            e.Handled = True
            Dim rstauxi As New DataSet
            Dim Nuevo As Boolean = False
            Dim BuSQL As String = ""
            'TPV 4
            'CODIGO PROPIO->Seleccionamos los datos del articulo 
            'CODIGO BARRAS(Articulo UnaTalla)->Seleccionamos los datos del articulo(Y asignamos la Talla)
            'CODIGO BARRAS(Articulo MásTallas)->Seleccionamos los datos del articulo(Y asignamos la Talla)
            'PRECIO PROPIO
            If txtBuscarCodigo.Text <> "" Then
                ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo," & _
                            "Articulos.Nombre as Nombre," & _
                            "Articulos.Descripcion as Descripcion," & _
                            "Familias.Familia as Familia," & _
                            "Marcas.Marca as Marca," & _
                            "Articulos.CodigoBarras as CodigoBarras," & _
                            "Articulos.UsarPrecios as UsarPrecios " & _
                            "FROM Articulos " & _
                            "LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                            "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                            "WHERE CodigoBarras='" & SqlTexto(txtBuscarCodigo.Text) & "'", rstauxi)
                ' A hit on Articulos.CodigoBarras is stored as CodPropio, not CodBarras, so the
                ' display step below shows it as the article's own code.
                If rstauxi.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodArticulo"), "", "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Nombre"), "", "dd/MM/yy")
                    BuscaArticulo.Descripcion = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Descripcion"), "", "dd/MM/yy")
                    BuscaArticulo.Familia = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Familia"), "", "dd/MM/yy")
                    BuscaArticulo.Marca = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Marca"), "", "dd/MM/yy")
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    BuscaArticulo.CodPropio = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodigoBarras"), "", "dd/MM/yy")
                    BuscaArticulo.CodBarras = ""
                    BuscaArticulo.CodPrecio = ""
                    BuscaArticulo.UsarPrecios = ExtraeCampo(rstauxi.Tables(0).Rows(0)("UsarPrecios"), False, "dd/MM/yy")
                Else
                    ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo," & _
                                "Articulos.Nombre as Nombre," & _
                                "Articulos.Descripcion as Descripcion," & _
                                "Familias.Familia as Familia," & _
                                "Marcas.Marca as Marca," & _
                                "CodigosBarras.CodigoBarras as CodigoBarras," & _
                                "Articulos.UsarPrecios as UsarPrecios " & _
                                "FROM Articulos " & _
                                "LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                                "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                                "LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo " & _
                                "WHERE CodigosBarras.CodigoBarras='" & SqlTexto(txtBuscarCodigo.Text) & "'", rstauxi)
                    ' A hit in CodigosBarras is stored as CodBarras, which the display step shows
                    ' first.
                    If rstauxi.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodArticulo"), "", "dd/MM/yy")
                        BuscaArticulo.Nombre = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Nombre"), "", "dd/MM/yy")
                        BuscaArticulo.Descripcion = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Descripcion"), "", "dd/MM/yy")
                        BuscaArticulo.Familia = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Familia"), "", "dd/MM/yy")
                        BuscaArticulo.Marca = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Marca"), "", "dd/MM/yy")
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.CodBarras = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodigoBarras"), "", "dd/MM/yy")
                        BuscaArticulo.CodPropio = ""
                        BuscaArticulo.CodPrecio = ""
                        BuscaArticulo.UsarPrecios = ExtraeCampo(rstauxi.Tables(0).Rows(0)("UsarPrecios"), False, "dd/MM/yy")
                    Else
                        'CamposRelacionado->nombre_tabla->Partabla_CampoTalla->ValorTalla
                        ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo," & _
                                    "Articulos.Nombre as Nombre," & _
                                    "Articulos.Descripcion as Descripcion," & _
                                    "Familias.Familia as Familia," & _
                                    "Marcas.Marca as Marca," & _
                                    "Articulos.UsarTallas as UsarTallas," & _
                                    "Articulos.GrupoTallas as GrupoTallas," & _
                                    "CodigosBarrasT.Talla as Talla," & _
                                    "CodigosBarrasT.CodBarras as CodBarras," & _
                                    "Articulos.UsarPrecios as UsarPrecios " & _
                                    "FROM Articulos " & _
                                    "LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                                    "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                                    "LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo " & _
                                    "WHERE CodigosBarrasT.CodBarras='" & SqlTexto(txtBuscarCodigo.Text) & "'", rstauxi)
                        ' The per-size barcode also brings the size, which is selected in cmbTalla
                        ' further down.
                        If rstauxi.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodArticulo"), "", "dd/MM/yy")
                            BuscaArticulo.Nombre = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Nombre"), "", "dd/MM/yy")
                            BuscaArticulo.Descripcion = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Descripcion"), "", "dd/MM/yy")
                            BuscaArticulo.Familia = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Familia"), "", "dd/MM/yy")
                            BuscaArticulo.Marca = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Marca"), "", "dd/MM/yy")
                            BuscaArticulo.GrupoTallas = ExtraeCampo(rstauxi.Tables(0).Rows(0)("GrupoTallas"), "", "dd/MM/yy")
                            BuscaArticulo.Talla = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Talla"), "", "dd/MM/yy")
                            BuscaArticulo.CodBarras = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodBarras"), "", "dd/MM/yy")
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                            BuscaArticulo.UsarPrecios = ExtraeCampo(rstauxi.Tables(0).Rows(0)("UsarPrecios"), False, "dd/MM/yy")
                        Else
                            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo," & _
                                        "Articulos.Nombre as Nombre," & _
                                        "Articulos.Descripcion as Descripcion," & _
                                        "Familias.Familia as Familia," & _
                                        "Marcas.Marca as Marca," & _
                                        "PreciosArticulos.CodPropio as CodPropio," & _
                                        "Articulos.UsarPrecios as UsarPrecios " & _
                                        "FROM Articulos " & _
                                        "LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                                        "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                                        "LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo " & _
                                        "WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & SqlTexto(txtBuscarCodigo.Text) & "')", rstauxi)
                            ' The typed code matched a price code; keeping it in CodPrecio lets
                            ' TPV 4 show it and fetch that exact price.
                            If rstauxi.Tables(0).Rows.Count > 0 Then
                                BuscaArticulo.CodArticulo = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodArticulo"), "", "dd/MM/yy")
                                BuscaArticulo.Nombre = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Nombre"), "", "dd/MM/yy")
                                BuscaArticulo.Descripcion = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Descripcion"), "", "dd/MM/yy")
                                BuscaArticulo.Familia = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Familia"), "", "dd/MM/yy")
                                BuscaArticulo.Marca = ExtraeCampo(rstauxi.Tables(0).Rows(0)("Marca"), "", "dd/MM/yy")
                                BuscaArticulo.GrupoTallas = ""
                                BuscaArticulo.Talla = ""
                                BuscaArticulo.CodBarras = ""
                                BuscaArticulo.CodPropio = ""
                                BuscaArticulo.CodPrecio = ExtraeCampo(rstauxi.Tables(0).Rows(0)("CodPropio"), "", "dd/MM/yy")
                                BuscaArticulo.UsarPrecios = ExtraeCampo(rstauxi.Tables(0).Rows(0)("UsarPrecios"), False, "dd/MM/yy")
                            Else
                                ' No lookup matched, so BuscaArticulo is emptied, nothing below
                                ' fills the form, and focus returns to the code box.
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
                            End If  '8REST6784_8
                        End If  '8REST6784
                    End If  '8REST3374_8
                End If  '8REST3374
            End If
            ' Display preference: barcode, then own code, then (TPV 4 only) the price code, which
            ' is also written to lblCodPrecio and shown.
            If BuscaArticulo.CodArticulo <> "" Then
                If BuscaArticulo.CodBarras <> "" Then
                    txtBuscarCodigo.Text = BuscaArticulo.CodBarras
                    lblCodPrecio.Visible = False
                ElseIf BuscaArticulo.CodPropio <> "" Then
                    txtBuscarCodigo.Text = BuscaArticulo.CodPropio
                    lblCodPrecio.Visible = False
                ElseIf VersionTPV = 4 And BuscaArticulo.CodPrecio <> "" Then
                    txtBuscarCodigo.Text = BuscaArticulo.CodPrecio
                    ' lblCodPrecio is written before lblArticulo, so in TPV 4 the article handler
                    ' looks up this code's price instead of the highest one.
                    lblCodPrecio.Text = BuscaArticulo.CodPrecio
                    lblCodPrecio.Visible = True
                Else
                    lblCodPrecio.Visible = False
                End If
                ' Triggers lblArticulo_TextChanged, which loads the size or container list and the
                ' panel visibility that the checks below depend on.
                lblArticulo.Text = BuscaArticulo.CodArticulo
                If ConfigTPV.TipoConcepto = 1 Then
                    txtConcepto.Text = BuscaArticulo.Nombre
                Else
                    txtConcepto.Text = BuscaArticulo.Descripcion
                End If

                ' With a per-size barcode, the size it names replaces the first size the handler
                ' preselected.
                If PanelTalla.Visible = True And cmbTalla.Items.Count > 0 Then
                    If BuscaArticulo.Talla <> "" Then
                        cmbTalla.SelectedIndex = cmbTalla.FindStringExact(BuscaArticulo.Talla)
                    End If
                End If


                'Seleccionamos el precio
                If VersionTPV = 3 And PanelEnvase.Visible = True And cmbEnvase.Items.Count > 0 Then
                    ' Container price, as in btnArticulos_Click: the selected container's price,
                    ' or 0 when no container is selected or it has no price row.
                    If cmbEnvase.SelectedIndex >= 0 Then 'Hay un envase seleccionado
                        ConsultaSQL("SELECT PreciosEnvases.BaseImpVenta as BaseImpVenta FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & SqlTexto(lblArticulo.Text) & "' AND CodEnvase='" & SqlTexto(cmbEnvase.Text) & "'", rstauxi)
                        If rstauxi.Tables(0).Rows.Count > 0 Then
                            For Each Fila As DataRow In rstauxi.Tables(0).Rows
                                txtPrecio.Text = Format(ExtraeCampo(Fila("BaseImpVenta"), 0, "dd/MM/yy"), DecimVenta)
                            Next
                        Else
                            txtPrecio.Text = Format(0, DecimVenta)
                        End If  'Encuentra una fila
                    Else
                        txtPrecio.Text = Format(0, DecimVenta)
                    End If  'Hay un envase seleccionado

                ElseIf VersionTPV = 4 And BuscaArticulo.UsarPrecios = True Then
                    ' A matched price code fetches that code's price; otherwise the highest price
                    ' and its code are taken and the label is shown.
                    If BuscaArticulo.CodPrecio <> "" Then
                        ConsultaSQL("SELECT BaseImpVenta FROM PreciosArticulos WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' and CodPropio='" & SqlTexto(BuscaArticulo.CodPrecio) & "'", rstauxi)
                        If rstauxi.Tables(0).Rows.Count > 0 Then
                            For Each Fila As DataRow In rstauxi.Tables(0).Rows
                                txtPrecio.Text = IIf(ExtraeCampo(Fila("BaseImpVenta"), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(Fila("BaseImpVenta"), 0, "dd/MM/yy"), DecimVenta), "")
                            Next
                        Else
                            ' No price row for this code, so the label is hidden and txtPrecio
                            ' keeps whatever the article handler set.
                            lblCodPrecio.Visible = False
                        End If
                    Else    'Art-Precio->No hay datos en lblCodPrecio->Seleccionamos el precio más alto
                        ConsultaSQL("SELECT TOP 1 BaseImpVenta,CodPropio FROM PreciosArticulos WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' ORDER BY BaseImpVenta DESC", rstauxi)
                        If rstauxi.Tables(0).Rows.Count > 0 Then
                            For Each Fila As DataRow In rstauxi.Tables(0).Rows
                                txtPrecio.Text = IIf(ExtraeCampo(Fila("BaseImpVenta"), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(Fila("BaseImpVenta"), 0, "dd/MM/yy"), DecimVenta), "")
                                lblCodPrecio.Text = ExtraeCampo(Fila("CodPropio"), "", "dd/MM/yy")
                                lblCodPrecio.Visible = True
                            Next
                        Else
                            lblCodPrecio.Text = ""
                            lblCodPrecio.Visible = False
                        End If
                    End If  'Art-Precio->Hay datos en lblCodPrecio

                Else    'TPV4->PRECIOS PROPIOS / ESPECIAL-> Se toma el precio de la ficha del articulo
                    ' Any other case clears the price code and takes the price stored on the
                    ' article itself, with a zero price shown as blank.
                    lblCodPrecio.Text = ""
                    lblCodPrecio.Visible = False
                    ConsultaSQL("SELECT Precio FROM Articulos WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "'", rstauxi)
                    If rstauxi.Tables(0).Rows.Count > 0 Then
                        For Each Fila As DataRow In rstauxi.Tables(0).Rows
                            txtPrecio.Text = IIf(ExtraeCampo(Fila("Precio"), 0, "dd/MM/yy") <> 0, Format(ExtraeCampo(Fila("Precio"), 0, "dd/MM/yy"), DecimVenta), "")
                        Next
                    End If  'Articulo con Precio
                End If  'TPV's
            End If  'Articulo
            'Hay que limpiar la clase
            BuscaArticulo.CodArticulo = ""
            ' Clears the shared search fields so the next lookup or search starts from empty
            ' values.
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
            BuscaArticulo.CodBarras = ""
            BuscaArticulo.CodPropio = ""
            BuscaArticulo.UsarPrecios = False
        End If  '8VENT32 'PRESIONADO ENTER

    End Sub

    ''' <summary>
    ''' Reloads txtPrecio from PreciosEnvases for the chosen container of the current article. It
    ''' fires both on a user choice and when code sets SelectedIndex, as CamposAnteriores does, and
    ''' shows 0 when there is no selection or no price row.
    ''' </summary>
    Private Sub cmbEnvase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnvase.SelectedIndexChanged
        Dim rstauxi As New DataSet
        If cmbEnvase.SelectedIndex >= 0 Then 'Hay un envase seleccionado
            ConsultaSQL("SELECT BaseImpVenta FROM PreciosEnvases WHERE CodArticulo='" & SqlTexto(lblArticulo.Text) & "' AND CodEnvase='" & SqlTexto(cmbEnvase.Text) & "'", rstauxi)
            If rstauxi.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In rstauxi.Tables(0).Rows
                    txtPrecio.Text = Format(ExtraeCampo(Fila(0), 0, "dd/MM/yy"), DecimVenta)
                Next
            Else
                txtPrecio.Text = Format(0, DecimVenta)
            End If  'Encuentra una fila
        Else
            txtPrecio.Text = Format(0, DecimVenta)
        End If  'Hay un envase seleccionado

    End Sub
End Class
