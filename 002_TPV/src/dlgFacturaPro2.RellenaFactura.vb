' Loads a stored supplier invoice, chosen by series and code, into the dialog and keeps the line
' margin up to date while prices are edited. RellenaFactura does the loading in order: the header
' query fills the header controls, the detail query fills the Tabla list, then Calcular runs, the
' stored amounts are put back, and RellenaFPago and RellenaVencimientos fill the payment
' description and the due-date grid. Every query puts user text into SQL with single quotes
' doubled. The price and discount handlers all recompute the margin the same way and share the
' BloqCalc flag.
Imports System.Data.SqlClient
Imports ConstantesCR


Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    Private Sub RellenaFactura()
        Dim dsDatos As New DataSet
        Dim rowDatos As DataRow

        ' Only an eight-character invoice number is loaded; any other length leaves the form
        ' untouched, without even clearing it.
        If Len(NFactura) = 8 Then
            ' FindStringExact gives -1 when the series is not in the list, which leaves the combo
            ' with no selection, while the Tag still keeps the requested series.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Serie)
            cmbSerie.Tag = Serie

            txtCodigo.Text = NFactura
            txtCodigo.Tag = NFactura

            ' Cleared before loading so lines from a previously shown invoice do not pile up.
            Tabla.Items.Clear()

            ' Filters on the combo and text box values just set, not on Serie and NFactura
            ' directly; a code such as O'B is sent as O''B.
            ConsultaSQL("SELECT FacturasPro.Serie as Serie,FacturasPro.Codigo as Codigo,FacturasPro.Fecha as Fecha,FacturasPro.Proveedor as Proveedor,FacturasPro.Importe as Importe,FacturasPro.Total as Total,FacturasPro.Factura as Factura, FacturasPro.CuotaRecargo as CuotaRecargo,FacturasPro.FPago as FPago,FacturasPro.Forma_Pago as Forma_Pago FROM FacturasPro WHERE FacturasPro.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND FacturasPro.Codigo = '" & Replace(txtCodigo.Text, "'", "''") & "'", dsDatos)
            If dsDatos.Tables(0).Rows.Count > 0 Then
                ' If several header rows match, each overwrites the controls, so the last row's
                ' values remain; the second ExtraeCampo argument is the fallback value.
                For Each rowDatos In dsDatos.Tables(0).Rows
                    cmbSerie.SelectedIndex = cmbSerie.FindStringExact(ExtraeCampo(rowDatos.Item("Serie"), "A", "dd/MM/yy"))
                    txtCodigo.Text = ExtraeCampo(rowDatos.Item("Codigo"), "", "dd/MM/yy")
                    dpFecha.Value = ExtraeCampo(rowDatos.Item("Fecha"), Format(Now, "dd/MM/yy"), "dd/MM/yy")
                    txtProveedor.Text = ExtraeCampo(rowDatos.Item("Proveedor"), "", "dd/MM/yy")
                    ' Importe and Total are shown with two decimals and copied into their Tags so
                    ' they can be restored after Calcular below.
                    txtImporte.Text = Format(ExtraeCampo(rowDatos.Item("Importe"), "", "dd/MM/yy"), "########0.00")
                    txtImporte.Tag = txtImporte.Text
                    lblTotal.Text = Format(ExtraeCampo(rowDatos.Item("Total"), "", "dd/MM/yy"), "########0.00")
                    lblTotal.Tag = lblTotal.Text
                    txtFactura.Text = ExtraeCampo(rowDatos.Item("Factura"), "", "dd/MM/yy")
                    lblRecargo.Text = ExtraeCampo(rowDatos.Item("CuotaRecargo"), "", "dd/MM/yy")
                    ' The stored FPago value is used directly as the combo index, falling back to
                    ' 0.
                    cmbFPago.SelectedIndex = ExtraeCampo(rowDatos.Item("FPago"), 0, "dd/MM/yy")
                    lblFPago.Text = ExtraeCampo(rowDatos.Item("Forma_Pago"), "", "dd/MM/yy")
                Next
                ' The LEFT OUTER JOIN keeps lines whose warehouse code has no match in Almacenes,
                ' with an empty warehouse name; CodAlbaran is the delivery-note series and code
                ' joined into one string.
                ConsultaSQL("SELECT DetalleFacturasPro.Indice as Indice, DetalleFacturasPro.CodigoBarras as CodigoBarras, DetalleFacturasPro.Cantidad as Cantidad, DetalleFacturasPro.Concepto as Concepto, DetalleFacturasPro.GrupoTallas as GrupoTallas, DetalleFacturasPro.Talla as Talla, DetalleFacturasPro.PrecioUNI as PrecioUNI, DetalleFacturasPro.Descuento1 as Descuento1, DetalleFacturasPro.Descuento2 as Descuento2, DetalleFacturasPro.Total as Total,Almacenes.Nombre as NomAlmacen, DetalleFacturasPro.CodArticulo as CodArticulo,DetalleFacturasPro.CodAlmacen as CodAlmacen,DetalleFacturasPro.SerieAlbaran + DetalleFacturasPro.CodAlbaran as CodAlbaran,DetalleFacturasPro.CodEnvase as CodEnvase,DetalleFacturasPro.UsarPrecios as UsarPrecios,DetalleFacturasPro.IndicePrecios as IndicePrecios,DetalleFacturasPro.CodPrecio as CodPrecio,DetalleFacturasPro.Beneficio as Beneficio,DetalleFacturasPro.PVP as PVP FROM DetalleFacturasPro LEFT OUTER JOIN Almacenes ON DetalleFacturasPro.CodAlmacen=Almacenes.Codigo  WHERE DetalleFacturasPro.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND DetalleFacturasPro.Codigo = '" & Replace(txtCodigo.Text, "'", "''") & "' ORDER BY DetalleFacturasPro.Indice", dsDatos)
                If dsDatos.Tables(0).Rows.Count > 0 Then
                    For Each rowDatos In dsDatos.Tables(0).Rows
                        ' Sub-items are added in a fixed order after Indice, and zero numeric
                        ' values are shown as an empty cell instead of 0.
                        With Tabla.Items.Add(ExtraeCampo(rowDatos.Item("Indice"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("CodigoBarras"), "", "dd/MM/yy"))
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(rowDatos.Item("Cantidad"), "", "dd/MM/yy")))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("Concepto"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("GrupoTallas"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("Talla"), "", "dd/MM/yy"))
                            ' Unit price, line total and PVP use the DecimCompra format; quantity
                            ' and discounts are shown unformatted.
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("PrecioUni"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(rowDatos.Item("PrecioUni"), 0, "dd/MM/yy"), DecimCompra)))
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("Descuento1"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(rowDatos.Item("Descuento1"), 0, "dd/MM/yy")))
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("Descuento2"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(rowDatos.Item("Descuento2"), 0, "dd/MM/yy")))
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("Total"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(rowDatos.Item("Total"), 0, "dd/MM/yy"), DecimCompra)))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("NomAlmacen"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("CodArticulo"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("CodAlmacen"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("CodAlbaran"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("CodEnvase"), "", "dd/MM/yy"))
                            ' The UsarPrecios flag is stored in the list as the text "1" or "0".
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("UsarPrecios"), False, "dd/MM/yy"), "1", "0"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("IndicePrecios"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(rowDatos.Item("CodPrecio"), "", "dd/MM/yy"))
                            ' Margin is rounded to three decimals, so 25.12345 appears as 25.123.
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("Beneficio"), 0, "dd/MM/yy") = 0, "", CStr(Math.Round(ExtraeCampo(rowDatos.Item("Beneficio"), 0, "dd/MM/yy"), 3))))
                            .SubItems.Add(IIf(ExtraeCampo(rowDatos.Item("PVP"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(rowDatos.Item("PVP"), 0, "dd/MM/yy"), DecimCompra)))
                            ' With ConfigTPV.ActualizarPrecios on, every loaded line starts
                            ' unchecked.
                            If ConfigTPV.ActualizarPrecios Then .Checked = False
                        End With
                    Next
                End If
                ' Modify and print become available only when the header was found.
                btnMod.Enabled = True
                btnImprimir.Enabled = True
            Else
                ' A missing invoice clears the form through Limpiar instead.
                Limpiar()
            End If
            ' Calcular runs whether or not the invoice was found, recomputing the totals from what
            ' is now on screen.
            Calcular()
            ' A nonzero stored amount overrides the recomputed one, so saved totals are shown as
            ' saved; a zero keeps Calcular's result.
            If TextoNumerico(txtImporte.Tag, "0", -1) <> 0 Then txtImporte.Text = txtImporte.Tag
            If TextoNumerico(lblTotal.Tag, "0", -1) <> 0 Then lblTotal.Text = lblTotal.Tag
            ' Payment description and due dates are loaded last, keyed on the series and code now
            ' in the controls.
            RellenaFPago()
            RellenaVencimientos()
        End If
    End Sub

    ''' <summary>
    ''' Shows the description of the payment method code held in lblFPago.
    ''' </summary>
    Private Sub RellenaFPago()
        Dim dsDatos As DataSet
        Dim rowDatos As DataRow

        ' Nothing is done while the payment panel is hidden.
        If Not FormasPago.Visible Then Exit Sub

        ' With an empty or hidden code the description label keeps its previous text, and the same
        ' happens when the lookup finds no row.
        If lblFPago.Text <> "" And lblFPago.Visible Then
            dsDatos = New DataSet
            ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", dsDatos)
            If dsDatos.Tables(0).Rows.Count > 0 Then
                For Each rowDatos In dsDatos.Tables(0).Rows
                    ' If several descriptions share the code, the last one in alphabetical order
                    ' stays in the label.
                    lblDescripcion.Text = ExtraeCampo(rowDatos.Item(0), "", "dd/MM/yy")
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the due-date grid for the current invoice and then recomputes its total.
    ''' </summary>
    Private Sub RellenaVencimientos()
        Dim dsDatos As New DataSet
        Dim rowDatos As DataRow
        Dim fila As Integer

        ConsultaSQL("SELECT VencimCompra.Indice as Numero,VencimCompra.Fecha as Fecha,VencimCompra.Total as Total,VencimCompra.Cobrado as Cobrado FROM VencimCompra WHERE VencimCompra.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND VencimCompra.NFactura = '" & Replace(txtCodigo.Text, "'", "''") & "' ORDER BY VencimCompra.Indice", dsDatos)
        ' The grid is emptied even when no due dates exist, so an invoice without them shows an
        ' empty grid.
        dgVencimientos2.Rows.Clear()
        If dsDatos.Tables(0).Rows.Count > 0 Then
            For Each rowDatos In dsDatos.Tables(0).Rows
                ' Rows.Add returns the index of the new row, which is used to address its cells by
                ' column name.
                fila = dgVencimientos2.Rows.Add
                dgVencimientos2.Rows(fila).Cells(cVencimNumero.Name).Value = ExtraeCampo(rowDatos.Item("Numero"), "", "dd/MM/yy")
                ' Due dates use a four-digit year, unlike the other date fields read in this
                ' dialog.
                dgVencimientos2.Rows(fila).Cells(cVencimFecha.Name).Value = ExtraeCampo(rowDatos.Item("Fecha"), "", "dd/MM/yyyy")
                dgVencimientos2.Rows(fila).Cells(cVencimTotal.Name).Value = Format(ExtraeCampo(rowDatos.Item("Total"), 0, "dd/MM/yy"), "0.00")
            Next
        End If
        TotalVencimientos()
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        ' Reformats the text and then refreshes the line concept.
        FormatoTextBox(sender, 6)
        CalcularConcepto()
    End Sub

    Private Sub txtCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodArticulo.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    ''' <summary>
    ''' Margin is the net sale price over the discounted cost, minus one, in percent. Example: PVP
    ''' 121 with ValorIVA 21 gives 100; price 80 with discounts 10 and 0 gives a cost of 72; the
    ''' margin is (100 / 72 - 1) * 100 = 38.889.
    ''' </summary>
    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        Dim PrecioCoste, PrecioTotal As Double
        FormatoTextBox(sender, 6)
        ' BloqCalc is held during the recompute so that handlers checking it skip their own
        ' recalculation; it is cleared before CalcularConcepto, so that call runs unguarded.
        If Not BloqCalc Then
            BloqCalc = True
            PrecioTotal = TextoNumerico(txtPVP.Text, "0", -1) / (1 + ValorIVA / 100)
            ' The two discounts are added, not applied one after the other: 10 and 5 take 15% off
            ' the price.
            PrecioCoste = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - (TextoNumerico(txtDto1.Text, "0", -1) + TextoNumerico(txtDto2.Text, "0", -1)) / 100)
            ' A zero cost shows a margin of "0" instead of dividing by zero.
            If PrecioCoste <> 0 Then txtBeneficio.Text = Math.Round((((PrecioTotal / PrecioCoste) - 1) * 100), 3) Else txtBeneficio.Text = "0"
            BloqCalc = False
            CalcularConcepto()
        End If

    End Sub

    ''' <summary>
    ''' Same margin recompute as txtPrecio_TextChanged, run when the first discount changes.
    ''' </summary>
    Private Sub txtDto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDto1.TextChanged
        Dim PrecioCoste, PrecioTotal As Double
        FormatoTextBox(sender, 5)
        If Not BloqCalc Then
            BloqCalc = True
            PrecioTotal = TextoNumerico(txtPVP.Text, "0", -1) / (1 + ValorIVA / 100)
            PrecioCoste = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - (TextoNumerico(txtDto1.Text, "0", -1) + TextoNumerico(txtDto2.Text, "0", -1)) / 100)
            If PrecioCoste <> 0 Then txtBeneficio.Text = Math.Round((((PrecioTotal / PrecioCoste) - 1) * 100), 3) Else txtBeneficio.Text = "0"
            BloqCalc = False
            CalcularConcepto()
        End If

    End Sub

    ''' <summary>
    ''' Same margin recompute as txtPrecio_TextChanged, run when the second discount changes.
    ''' </summary>
    Private Sub txtDto2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDto2.TextChanged
        Dim PrecioCoste, PrecioTotal As Double
        FormatoTextBox(sender, 5)
        If Not BloqCalc Then
            BloqCalc = True
            PrecioTotal = TextoNumerico(txtPVP.Text, "0", -1) / (1 + ValorIVA / 100)
            PrecioCoste = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - (TextoNumerico(txtDto1.Text, "0", -1) + TextoNumerico(txtDto2.Text, "0", -1)) / 100)
            If PrecioCoste <> 0 Then txtBeneficio.Text = Math.Round((((PrecioTotal / PrecioCoste) - 1) * 100), 3) Else txtBeneficio.Text = "0"
            BloqCalc = False
            CalcularConcepto()
        End If

    End Sub

End Class
