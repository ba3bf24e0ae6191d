' Keeps the new-article dialog's price fields consistent with each other: purchase price with tax,
' net cost, margin as an amount and as a percentage over cost, net sale price, and retail price
' (PVP). Each editable field's TextChanged handler formats its text, then calls one calculation
' routine that rewrites the other fields. The shared flags Bloq and Operando stop those rewrites
' from firing the other handlers' calculations again. Load fills the combos, adapts the layout to
' VersionTPV and the printer setting, then calls Nuevo to prepare a blank article. The toolbar
' sends the user to Close, Nuevo, Guardar or Cancelar.
Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GenerarCodPropio is rerun when the family changes, but only while PropFamilia is set; the
    ''' brand handler below does the same under PropMarca.
    ''' </summary>
    Private Sub cbFamilia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cbFamilia.SelectedIndexChanged
        If PropFamilia Then
            GenerarCodPropio()
        End If
    End Sub

    Private Sub cbMarca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cbMarca.SelectedIndexChanged
        If PropMarca Then
            GenerarCodPropio()
        End If
    End Sub

    ''' <summary>
    ''' Name, manufacturer reference and description all use FormatoTextBox mode 55, IAE uses mode
    ''' 1, and the price fields use 5 or 6.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtRefFab_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtRefFab.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtDescripcion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtIAE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIAE.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    ''' <summary>
    ''' The type, code, brand and family lists must be filled before Nuevo runs, because Nuevo
    ''' selects combo entries by exact text and resets the IVA combos to their first item.
    ''' </summary>
    Private Sub dlgNuevoArticulo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        GeneraTipos()
        TablaCodigos()
        RellenarMarcas()
        RellenarFamilias()
        ' Column 0 of the barcode grid holds a row number and column 1 holds the barcode, matching
        ' what Nuevo writes there.
        tbCodBarras.set_ColWidth(0, 300)
        tbCodBarras.set_ColWidth(1, 2300)
        txtIAE.Visible = Comun.ConfigTPV.IAE
        lblIAE.Visible = Comun.ConfigTPV.IAE
        ' Only VersionTPV 4 shows the weight checkbox and keeps the prices tab; otherwise the tab
        ' is removed and the selection is reset to the first remaining page.
        If VersionTPV = 4 Then
            ckPeso.Visible = True
        Else
            ckPeso.Visible = False
            TabControl1.TabPages.Remove(Me.tpPrecios)
            TabControl1.SelectedIndex = 0
        End If
        ' Exactly one of the two label panels is visible, chosen by ImpresorasDef.IndPuerto.
        If ImpresorasDef.IndPuerto Then
            PanelEtiq.Visible = True
            PanelEtiqHoja.Visible = False
        Else
            PanelEtiq.Visible = False
            PanelEtiqHoja.Visible = True
        End If
        Nuevo()
    End Sub

    ''' <summary>
    ''' Resets the fields for a fresh article. Unlike Limpiar, it selects opPVPOF, resets both IVA
    ''' combos to their first entry and rebuilds the code table through TablaCodigos, and it leaves
    ''' txtRecargoVenta and the brand and family combos untouched. Each write fires that field's
    ''' TextChanged handler, which recalculates only when the edit-mode button checks allow it.
    ''' </summary>
    Private Sub LimpiarNuevo()
        txtNombre.Text = ""
        lbCodigo.Text = ""
        txtDescripcion.Text = ""
        txtPrecio.Text = "0"
        txtCompra.Text = "0"
        txtPVP.Text = "0"
        txtPVP1.Text = "0"
        txtPVP2.Text = "0"
        txtPVP3.Text = "0"
        txtBeneficio1.Text = "0"
        txtBeneficio.Text = "0"
        txtRefFab.Text = ""
        txtCodBarras.Text = ""
        txtImpuestos.Text = "0"
        txtRecargoCompras.Text = "0"
        txtCosteCompras.Text = "0"
        If VersionTPV = 4 Then
            ckPeso.Checked = False
            ckPreciosArticulo.Checked = False
            lstPrecios.Items.Clear()
        End If
        txtCosteGramos.Text = "" 'Costegramos
        txtPeso.Text = "" ' Peso de las compras
        ckPeso.Checked = False
        txtImpuestosCompras.Text = "0"
        lblRutaEtiqueta.Text = ""
        lbNEtiqueta.Text = ""
        lbEtiqueta.Text = ""
        opPVPOF.Checked = True
        opPVP1.Checked = False
        opPVP2.Checked = False
        opPVP3.Checked = False
        ' A combo with no items would throw if given SelectedIndex 0, so the reset only happens
        ' when types were loaded.
        If cmbTipoIVA.Items.Count > 0 Then
            cmbTipoIVA.SelectedIndex = 0
        End If
        If cmbTipoIVACompras.Items.Count > 0 Then
            cmbTipoIVACompras.SelectedIndex = 0
        End If
        TablaCodigos()
        Imagen.Image = Nothing
        Imagen1 = Nothing
    End Sub
    ''' <summary>
    ''' Bloq stays raised across the cost calculation, so the txtBeneficio and txtBeneficio1
    ''' handlers fired by its writes exit at once.
    ''' </summary>
    Private Sub txtCompra_TextChanged(sender As Object, e As EventArgs) Handles txtCompra.TextChanged
        If Bloq Then Exit Sub
        Bloq = True
        FormatoTextBox(sender, 5)
        CalculoSinIvaCompra()
        Bloq = False
    End Sub

    ''' <summary>
    ''' Bloq covers only the formatting step. The percentage then drives a forward calculation from
    ''' cost, and that runs only while btnCancelar is enabled and no other calculation holds
    ''' Operando.
    ''' </summary>
    Private Sub txtBeneficio1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtBeneficio1.TextChanged
        If Bloq Then Exit Sub
        Bloq = True
        FormatoTextBox(sender, 6)
        Bloq = False

        If btnCancelar.Enabled And Not Operando Then
            Operando = True
            CalculoPrecio()
            Operando = False
        End If
    End Sub

    ''' <summary>
    ''' Same as the percentage handler, but CalculoPrecio(True) treats the margin amount as the
    ''' input and derives the percentage from it.
    ''' </summary>
    Private Sub txtBeneficio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtBeneficio.TextChanged
        If Bloq Then Exit Sub
        Bloq = True
        FormatoTextBox(sender, 6)
        Bloq = False
        If btnCancelar.Enabled And Not Operando Then
            Operando = True
            CalculoPrecio(True)
            Operando = False
        End If
    End Sub

    ''' <summary>
    ''' Editing the net sale price recomputes PVP and both margins while btnNuevo is disabled; Bloq
    ''' is held so those writes do not recurse.
    ''' </summary>
    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        If Bloq Then Exit Sub
        Bloq = True
        FormatoTextBox(sender, 5)
        Bloq = False
        If Not btnNuevo.Enabled Then
            Bloq = True
            CalculoPrecio2()
            Bloq = False
        End If
    End Sub

    ''' <summary>
    ''' A new sale IVA value reruns the forward calculation from cost and the margin percentage,
    ''' producing a new net price and PVP.
    ''' </summary>
    Private Sub txtImpuestos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtImpuestos.TextChanged
        If Bloq Then Exit Sub
        Bloq = True
        FormatoTextBox(sender, 5)
        Bloq = False
        If Not btnNuevo.Enabled Then
            Operando = True
            CalculoPrecio()
            Operando = False
        End If
    End Sub

    ''' <summary>
    ''' Works backwards from the retail price: net price = PVP / (1 + (IVA + sale surcharge) / 100),
    ''' then margin = net price − cost and percentage = margin / cost × 100. For example, PVP 121
    ''' with 21% IVA and no surcharge gives 100; a cost of 80 then gives a margin of 20 and 25.00%.
    ''' </summary>
    Public Sub Calculo()
        If BloquearCalculos Then Exit Sub
        If btnCancelar.Enabled And (Not Operando) Then
            Operando = True
            Dim Impuestos As Double
            Dim RecargoV As Double
            If Not IsNumeric(Trim(txtImpuestos.Text)) Then
                Impuestos = 0
            Else
                ' The text is converted to Double implicitly, so the decimal separator follows the
                ' current culture.
                Impuestos = txtImpuestos.Text
            End If

            RecargoV = TextoNumerico(txtRecargoVenta.Text, "0", -1)

            ' A zero or non-numeric PVP zeroes the net price and both margins instead of dividing.
            If CDbl(IIf(IsNumeric(txtPVP.Text), txtPVP.Text, "0")) <> 0 Then
                txtPrecio.Text = Format(txtPVP.Text / (1 + (Impuestos + RecargoV) / 100), DecimVenta)
                If CDbl(IIf(IsNumeric(txtCosteCompras.Text), txtCosteCompras.Text, "0")) <> 0 Then
                    txtBeneficio.Text = Format(txtPrecio.Text - txtCosteCompras.Text, DecimVenta)
                    ' The percentage is computed from the already formatted texts, so rounding to
                    ' DecimVenta carries into it.
                    txtBeneficio1.Text = Format(txtBeneficio.Text / txtCosteCompras.Text * 100, "0.00")
                Else
                    txtBeneficio.Text = "0"
                    txtBeneficio1.Text = "0"
                End If
            Else
                txtBeneficio.Text = "0"
                txtBeneficio1.Text = "0"
                txtPrecio.Text = "0"
            End If
            Operando = False
        End If
    End Sub
    ''' <summary>
    ''' Derives the net cost from the purchase price including tax: cost = purchase / (1 + (purchase
    ''' IVA + purchase surcharge) / 100). For example, 110 with 10% and no surcharge gives 100. The
    ''' margin is then refreshed against the current net sale price, while the net price and PVP
    ''' stay unchanged.
    ''' </summary>
    Sub CalculoSinIvaCompra()
        If BloquearCalculos Then Exit Sub
        If Operando Then Exit Sub
        If btnCancelar.Enabled And (Not Operando) Then
            Operando = True
            Dim Impuestos As Double
            Dim RecargoC As Double
            If Not IsNumeric(Trim(txtImpuestosCompras.Text)) Then
                Impuestos = 0
            Else
                Impuestos = txtImpuestosCompras.Text
            End If

            If Not IsNumeric(Trim(txtRecargoCompras.Text)) Then
                RecargoC = 0
            Else
                RecargoC = txtRecargoCompras.Text
            End If

            If CDbl(IIf(IsNumeric(txtCompra.Text), txtCompra.Text, "0")) <> 0 Then
                txtCosteCompras.Text = Format(txtCompra.Text / (1 + (Impuestos + RecargoC) / 100), DecimVenta)
                ' With no net sale price there is nothing to compare against, so both margins are
                ' set to 0.
                If CDbl(IIf(IsNumeric(txtPrecio.Text), txtPrecio.Text, "0")) <> 0 Then
                    txtBeneficio.Text = Format(txtPrecio.Text - txtCosteCompras.Text, DecimVenta)
                    txtBeneficio1.Text = Format(txtBeneficio.Text / txtCosteCompras.Text * 100, "0.00")
                Else
                    txtBeneficio.Text = "0"
                    txtBeneficio1.Text = "0"
                End If
            Else
                txtBeneficio.Text = "0"
                txtBeneficio1.Text = "0"
                txtCosteCompras.Text = "0"
            End If
            Operando = False
        End If
    End Sub
    ''' <summary>
    ''' Forward calculation from cost. With BeneficioTexto False the percentage drives; with True
    ''' the margin amount drives. It raises Bloq itself so its own writes do not re-enter the
    ''' handlers, and it clears Bloq on exit whatever its earlier value was. For example, cost 80
    ''' and 25% give a margin of 20, a net price of 100 and, with 21% IVA, a PVP of 121.
    ''' </summary>
    Sub CalculoPrecio(Optional ByVal BeneficioTexto As Boolean = False)
        If BloquearCalculos Then Exit Sub
        Bloq = True
        Dim Beneficio1 As Double
        Dim Beneficio2 As Double
        Dim CosteCompras As Double

        If Not IsNumeric(txtCosteCompras.Text) Then
            CosteCompras = 0
        Else
            CosteCompras = txtCosteCompras.Text
        End If

        If Not IsNumeric(txtBeneficio1.Text) Then
            Beneficio1 = 0
        Else
            Beneficio1 = txtBeneficio1.Text
        End If
        If Not IsNumeric(txtBeneficio.Text) Then
            Beneficio2 = 0
        Else
            Beneficio2 = txtBeneficio.Text
        End If
        Dim Iva As Double
        If Not IsNumeric(txtImpuestos.Text) Then
            Iva = 0
        Else
            Iva = txtImpuestos.Text
        End If

        Dim Beneficio As Double
        Dim RecargoV As Double
        RecargoV = TextoNumerico(txtRecargoVenta.Text, "0", -1)

        Dim Precio As Double
        If Not IsNumeric(txtPrecio.Text) Then
            Precio = 0
        Else
            Precio = txtPrecio.Text
        End If

        If BeneficioTexto = False Then
            ' A zero percentage makes the net price equal to the cost and the margin amount 0.
            If Beneficio1 = 0 Then
                txtBeneficio.Text = "0"
                Beneficio = CosteCompras
                txtPrecio.Text = Format(Beneficio, DecimVenta)
                Beneficio = Beneficio * (Iva + RecargoV) / 100 + Beneficio
            Else
                txtBeneficio.Text = Format(CosteCompras * Beneficio1 / 100, DecimVenta)
                Beneficio = CosteCompras * Beneficio1 / 100 + CosteCompras
                txtPrecio.Text = Format(CosteCompras + (CosteCompras * Beneficio1 / 100), DecimVenta)
                Beneficio = Beneficio * (Iva + RecargoV) / 100 + Beneficio
            End If
        Else
            If Beneficio2 = 0 Then
                txtBeneficio1.Text = "0"
                Beneficio = CosteCompras
                ' Here the net price is written unformatted; the common step after the branches
                ' formats it.
                txtPrecio.Text = Beneficio
                Beneficio = Beneficio * (Iva + RecargoV) / 100 + Beneficio
            Else
                ' A zero cost would divide by zero, so the percentage falls back to "0".
                txtBeneficio1.Text = If(CosteCompras <> 0, Format(Beneficio2 * 100 / CosteCompras, "0.00"), "0")
                Beneficio = Beneficio2 + CosteCompras
                txtPrecio.Text = Format(CosteCompras + Beneficio2, DecimVenta)
                Beneficio = Beneficio * (Iva + RecargoV) / 100 + Beneficio
            End If
        End If
        ' Both branches end here, so the net price text always leaves in DecimVenta format.
        txtPrecio.Text = Format(CDbl(IIf(IsNumeric(txtPrecio.Text), txtPrecio.Text, "0")), DecimVenta)
        ' PVP comes from the unrounded net value in Beneficio, not from the rounded txtPrecio
        ' text, so the two fields can differ by rounding.
        txtPVP.Text = Format(Beneficio, DecimVenta)
        Bloq = False
    End Sub

    ''' <summary>
    ''' Applies tax forward from the net sale price: PVP = net × (1 + (IVA + sale surcharge) / 100).
    ''' For example, 100 at 21% gives 121. The margin amount and percentage against cost are
    ''' recomputed the same way Calculo does.
    ''' </summary>
    Public Sub CalculoPrecio2()
        If BloquearCalculos Then Exit Sub
        If btnCancelar.Enabled And (Not Operando) Then
            Operando = True
            Dim Impuestos As Double
            Dim RecargoV As Double
            If Not IsNumeric(txtImpuestos.Text) Then
                Impuestos = 0
            Else
                Impuestos = txtImpuestos.Text
            End If

            RecargoV = TextoNumerico(txtRecargoVenta.Text, "0", -1)

            If CDbl(IIf(IsNumeric(txtPrecio.Text), txtPrecio.Text, "0")) <> 0 Then
                txtPVP.Text = Format(txtPrecio.Text * (1 + (Impuestos + RecargoV) / 100), DecimVenta)
                ' The second pass reparses the formatted PVP so that a non-numeric result ends up
                ' as a formatted 0.
                txtPVP.Text = Format(CDbl(IIf(IsNumeric(txtPVP.Text), txtPVP.Text, "0")), DecimVenta)

                If CDbl(IIf(IsNumeric(txtCosteCompras.Text), txtCosteCompras.Text, "0")) <> 0 Then
                    txtBeneficio.Text = Format(txtPrecio.Text - txtCosteCompras.Text, DecimVenta)
                    txtBeneficio1.Text = Format(txtBeneficio.Text / txtCosteCompras.Text * 100, "0.00")
                Else
                    txtBeneficio.Text = "0"
                    txtBeneficio1.Text = "0"
                End If
            Else
                txtBeneficio.Text = "0"
                txtBeneficio1.Text = "0"
                txtPVP.Text = "0"
            End If
            Operando = False
        End If
    End Sub

    ''' <summary>
    ''' The inverse of CalculoSinIvaCompra: purchase = cost × (1 + (purchase IVA + purchase
    ''' surcharge) / 100). For example, a cost of 100 with 10% gives 110.
    ''' </summary>
    Public Sub CalculoIvaCompra()
        If BloquearCalculos Then Exit Sub
        If Operando Then Exit Sub
        If btnCancelar.Enabled Then
            Operando = True
            Dim Impuestos As Double
            Dim Impuestos2 As Double
            Dim RecargoC As Double
            Impuestos2 = 0
            If Not IsNumeric(txtImpuestosCompras.Text) Then
                Impuestos = 0
            Else
                Impuestos = txtImpuestosCompras.Text
            End If

            If Not IsNumeric(txtRecargoCompras.Text) Then
                RecargoC = 0
            Else
                RecargoC = txtRecargoCompras.Text
            End If

            ' Any numeric cost, zero included, is converted; only non-numeric text gives a bare
            ' "0".
            If IsNumeric(txtCosteCompras.Text) Then
                txtCompra.Text = Format(txtCosteCompras.Text * (1 + (Impuestos + RecargoC) / 100), DecimVenta)
            Else
                txtCompra.Text = "0"
            End If
            Operando = False
        End If
    End Sub


    ''' <summary>
    ''' Typing a retail price triggers the backward calculation through Calculo; Bloq is held so
    ''' that its writes to the net price do not start CalculoPrecio2.
    ''' </summary>
    Private Sub txtPVP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.TextChanged
        If Bloq Then Exit Sub
        FormatoTextBox(sender, 5)
        If Not btnNuevo.Enabled Then
            Bloq = True
            Calculo()
            Bloq = False
        End If
    End Sub

    ''' <summary>
    ''' The alternative tariffs PVP1 to PVP3 are only formatted; they take no part in any
    ''' calculation.
    ''' </summary>
    Private Sub txtPVP1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP1.TextChanged
        If Bloq Then Exit Sub
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtPVP2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP2.TextChanged
        If Bloq Then Exit Sub
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtPVP3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP3.TextChanged
        If Bloq Then Exit Sub
        FormatoTextBox(sender, 5)
    End Sub

    ''' <summary>
    ''' The field of the selected tariff is painted BlueViolet on white and the other three yellow
    ''' on brown. Only the newly checked option repaints, so the handler ignores unchecking.
    ''' </summary>
    Private Sub opPVP1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles opPVP1.CheckedChanged
        If opPVP1.Checked Then
            txtPVP.BackColor = Color.Yellow
            txtPVP.ForeColor = Color.Brown
            txtPVP1.BackColor = Color.BlueViolet
            txtPVP1.ForeColor = Color.White
            txtPVP2.BackColor = Color.Yellow
            txtPVP2.ForeColor = Color.Brown
            txtPVP3.BackColor = Color.Yellow
            txtPVP3.ForeColor = Color.Brown
        End If
    End Sub

    Private Sub opPVP2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles opPVP2.CheckedChanged
        If opPVP2.Checked Then
            txtPVP.BackColor = Color.Yellow
            txtPVP.ForeColor = Color.Brown
            txtPVP1.BackColor = Color.Yellow
            txtPVP1.ForeColor = Color.Brown
            txtPVP2.BackColor = Color.BlueViolet
            txtPVP2.ForeColor = Color.White
            txtPVP3.BackColor = Color.Yellow
            txtPVP3.ForeColor = Color.Brown
        End If
    End Sub

    Private Sub opPVP3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles opPVP3.CheckedChanged
        If opPVP3.Checked Then
            txtPVP.BackColor = Color.Yellow
            txtPVP.ForeColor = Color.Brown
            txtPVP1.BackColor = Color.Yellow
            txtPVP1.ForeColor = Color.Brown
            txtPVP2.BackColor = Color.Yellow
            txtPVP2.ForeColor = Color.Brown
            txtPVP3.BackColor = Color.BlueViolet
            txtPVP3.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' "&lt;NINGUNO&gt;" is always item 0, so Nuevo can fall back to index 0 as "no family" when a
    ''' default is not found.
    ''' </summary>
    Private Sub RellenarFamilias()
        Dim grupo As New DataSet
        cbFamilia.Items.Clear()
        cbFamilia.Items.Add("<NINGUNO>")
        ConsultaSQL("SELECT Familia FROM Familias ORDER BY Familia", grupo)
        For Each dr As DataRow In grupo.Tables(0).Rows
            cbFamilia.Items.Add(ExtraeCampo(dr(0), "", "dd/MM/yy"))
        Next
        cbFamilia.Text = "<NINGUNO>"
    End Sub
    Public Sub RellenarMarcas()
        Dim grupo As New DataSet
        cbMarca.Items.Clear()
        cbMarca.Items.Add("<NINGUNO>")
        ConsultaSQL("SELECT Marca FROM Marcas ORDER BY Marca", grupo)
        For Each dr As DataRow In grupo.Tables(0).Rows
            cbMarca.Items.Add(ExtraeCampo(dr(0), "", "dd/MM/yy"))
        Next
        cbMarca.Text = "<NINGUNO>"

    End Sub
    ''' <summary>
    ''' Prepares a new article. It clears the form, unlocks editing, loads the IVA and surcharge
    ''' defaults, proposes the next code, adds any pending barcode, and applies the default family,
    ''' brand and margin before focusing the family combo.
    ''' </summary>
    Public Sub Nuevo()
        LimpiarNuevo()

        cbMarca.SelectedIndex = cbMarca.FindStringExact("<NINGUNO>")
        cbFamilia.SelectedIndex = cbFamilia.FindStringExact("<NINGUNO>")
        DesBloquear()
        txtNombre.Tag = ""
        txtDescripcion.Tag = ""
        txtRefFab.Tag = ""
        txtCodBarras.Tag = ""
        ' Operando is raised around the default tax writes so the routines it guards skip them.
        ' The txtImpuestos handler sets Operando back to False when it finishes, so the two writes
        ' after it are no longer covered.
        Operando = True
        LeerValorIVA()
        LeerValorIVACompras()
        txtImpuestos.Text = ValorIVA
        txtImpuestosCompras.Text = ValorIVACompras
        txtRecargoCompras.Text = ValorRecargoCompras
        Operando = False
        Dim datCodigos As New DataSet
        ' The next code is the highest numeric CodArticulo plus one, padded to 6 characters with
        ' "0"; for example, 41 becomes "000042".
        ConsultaSQL("SELECT MAX(Cast(CodArticulo as int)) FROM Articulos", datCodigos)
        lbCodigo.Text = RellenaCar(
                    CDbl(ExtraeCampo(datCodigos.Tables(0).Rows(0).Item(0), "0", "dd/MM/yy")) + 1, 6,
                    "0")

        datCodigos.Clear()
        opPVPOF.Checked = True

        GenerarCodPropio()
        ' A pending NuevoCodBarras is added as a new grid row, with the row index in column 0 and
        ' the barcode in column 1.
        If NuevoCodBarras <> "" Then
            tbCodBarras.Rows = tbCodBarras.Rows + 1
            tbCodBarras.set_TextMatrix(tbCodBarras.Rows - 1, 0, tbCodBarras.Rows - 1)
            tbCodBarras.set_TextMatrix(tbCodBarras.Rows - 1, 1, NuevoCodBarras)
        End If
        ' A default family that is not in the list leaves SelectedIndex at −1, so it is reset to
        ' index 0, "<NINGUNO>"; the brand is handled the same way below.
        If FamiliaDefecto <> "" Then
            cbFamilia.SelectedIndex = cbFamilia.FindStringExact(FamiliaDefecto)
            If cbFamilia.SelectedIndex < 0 And cbFamilia.Items.Count > 0 Then cbFamilia.SelectedIndex = 0
        End If
        If MarcaDefecto <> "" Then
            cbMarca.SelectedIndex = cbMarca.FindStringExact(MarcaDefecto)
            If cbMarca.SelectedIndex < 0 And cbMarca.Items.Count > 0 Then cbMarca.SelectedIndex = 0
        End If
        ' On VersionTPV 4 the user chooses whether the article has several prices, and the default
        ' margin is applied only when it does not. Writing txtBeneficio1 runs CalculoPrecio
        ' through its handler.
        If VersionTPV = 4 Then
            If MsgBox("¿El artículo nuevo puede tener varios precios?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ckPreciosArticulo.Checked = True
                lstPrecios.Items.Clear()
            Else
                ckPreciosArticulo.Checked = False
                If ConfigTPV.BeneficioDef Then
                    txtBeneficio1.Text = ConfigTPV.Beneficio
                End If
            End If
        Else
            If ConfigTPV.BeneficioDef Then
                txtBeneficio1.Text = ConfigTPV.Beneficio
            End If
        End If
        SetFocus2(cbFamilia)
    End Sub
    ''' <summary>
    ''' Clears the form and then locks it, returning the dialog to its idle state.
    ''' </summary>
    Public Sub Cancelar()
        Limpiar()
        Bloquear()
    End Sub

    ''' <summary>
    ''' Unlike LimpiarNuevo, it also clears the sale surcharge, puts both combos back to
    ''' "&lt;NINGUNO&gt;" and unchecks all four tariff options. The IVA combos and the code table
    ''' are left as they are.
    ''' </summary>
    Private Sub Limpiar()
        txtNombre.Text = ""
        lbCodigo.Text = ""
        txtDescripcion.Text = ""
        txtPrecio.Text = "0"
        txtCompra.Text = "0"
        txtCosteCompras.Text = "0"
        If VersionTPV = 4 Then
            ckPeso.Checked = False
            ckPreciosArticulo.Checked = False
            lstPrecios.Items.Clear()
        End If
        ckPeso.Checked = False
        txtCosteGramos.Text = "" 'CosteGramos
        txtPeso.Text = "" ' Peso de las compras
        txtImpuestosCompras.Text = "0"
        txtRecargoCompras.Text = "0"
        txtPVP.Text = "0"
        txtPVP1.Text = "0"
        txtPVP2.Text = "0"
        txtPVP3.Text = "0"
        txtBeneficio1.Text = "0"
        txtBeneficio.Text = "0"
        cbFamilia.Text = "<NINGUNO>"
        cbMarca.Text = "<NINGUNO>"
        txtRefFab.Text = ""
        txtCodBarras.Text = ""
        txtImpuestos.Text = "0"
        txtRecargoVenta.Text = ""
        txtRecargoCompras.Text = "0"
        opPVPOF.Checked = False
        opPVP1.Checked = False
        opPVP2.Checked = False
        opPVP3.Checked = False
        Imagen.Image = Nothing
        Imagen1 = Nothing
    End Sub

    Private Sub Barra_ButtonClick(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
        Handles Barra.ButtonClick
        ' Buttons are matched by their position in Barra.Buttons, and positions not listed do
        ' nothing.
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : Nuevo()
            Case 4 : Guardar()
            Case 5 : Cancelar()
        End Select
    End Sub
End Class
