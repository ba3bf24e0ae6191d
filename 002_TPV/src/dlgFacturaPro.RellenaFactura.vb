' Loads a saved supplier invoice into the dialog and keeps the total of the line being entered up
' to date. RellenaFactura fills the header controls first, then the detail list Tabla, then calls
' Calcular, RellenaFPago and RellenaVencimientos. That order matters because the later queries
' read cmbSerie.Text, txtCodigo.Text and lblFPago.Text from the controls it has just set. The
' quantity, price and discount handlers reformat their boxes and recompute the line total through
' CalcularConcepto, while two helpers convert warehouse names to codes and back. BuscarArticulo
' reads the chosen article from the shared BuscaArticulo value after a modal search and then
' clears it.
Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

    Private Sub RellenaFactura()
        Dim DR As DataRow
        Dim DS As New DataSet

        ' Any length other than 8, such as an empty code, returns before any control is touched.
        If Len(NFactura) <> 8 Then ' Introducimos "nueva factura"
            Exit Sub
        End If

        ' The Tag copies keep the requested series and code next to the editable text.
        cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Serie)
        cmbSerie.Tag = Serie
        txtCodigo.Text = NFactura
        txtCodigo.Tag = NFactura

        Tabla.Items.Clear()
        ' The filter uses the control values just set, with single quotes doubled so they fit
        ' inside the quoted SQL literals.
        Call ConsultaSQL("SELECT FacturasPro.Serie as Serie,FacturasPro.Codigo as Codigo,FacturasPro.Fecha as Fecha,FacturasPro.Proveedor as Proveedor,FacturasPro.Importe as Importe,FacturasPro.Total as Total,FacturasPro.Factura as Factura, FacturasPro.CuotaRecargo as CuotaRecargo,FacturasPro.FPago as FPago,FacturasPro.Forma_Pago as Forma_Pago FROM FacturasPro WHERE FacturasPro.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND FacturasPro.Codigo = '" & Replace(txtCodigo.Text, "'", "''") & "'", DS)

        If DS.Tables(0).Rows.Count > 0 Then
            ' If several header rows matched, each one overwrites the controls, so the last row is
            ' what stays on screen.
            For Each DR In DS.Tables(0).Rows

                cmbSerie.SelectedIndex = cmbSerie.FindStringExact(ExtraeCampo(DR("Serie"), "A", "dd/MM/yy"))
                txtCodigo.Text = ExtraeCampo(DR("Codigo"), "", "dd/MM/yy")
                dpFecha.Value = ExtraeCampo(DR("Fecha"), Format(Now, "dd/MM/yy"), "dd/MM/yy")
                txtProveedor.Text = ExtraeCampo(DR("Proveedor"), "", "dd/MM/yy")

                txtImporte.Text = Format(ExtraeCampo(DR("Importe"), "", "dd/MM/yy"), "########0.00")
                ' The formatted Importe is kept in Tag so it can be restored after Calcular
                ' recomputes the totals further down.
                txtImporte.Tag = txtImporte.Text

                lblTotal.Text = Format(ExtraeCampo(DR("Total"), "", "dd/MM/yy"), "########0.00")
                lblTotal.Tag = lblTotal.Text

                txtFactura.Text = ExtraeCampo(DR("Factura"), "", "dd/MM/yy")
                lblRecargo.Text = ExtraeCampo(DR("CuotaRecargo"), "", "dd/MM/yy")
                ' The stored FPago number is used directly as the combo index.
                cmbFPago.SelectedIndex = ExtraeCampo(DR("FPago"), 0, "dd/MM/yy")
                lblFPago.Text = ExtraeCampo(DR("Forma_Pago"), "", "dd/MM/yy")
            Next
            ' Lines are ordered by Indice so the list keeps the saved line order. The left joins
            ' keep lines whose warehouse or VAT type has no match, with a blank name or
            ' description. CodAlbaran is the delivery note series joined to its code.
            Call ConsultaSQL("SELECT DetalleFacturasPro.Indice, DetalleFacturasPro.CodigoBarras, DetalleFacturasPro.Cantidad, DetalleFacturasPro.Concepto, DetalleFacturasPro.GrupoTallas, DetalleFacturasPro.Talla, DetalleFacturasPro.PrecioUNI, DetalleFacturasPro.Descuento1, DetalleFacturasPro.Descuento2, TiposIVACompras.Descripcion, DetalleFacturasPro.Total,Almacenes.Nombre,DetalleFacturasPro.CodArticulo,DetalleFacturasPro.CodAlmacen,DetalleFacturasPro.SerieAlbaran + DetalleFacturasPro.CodAlbaran as CodAlbaran,DetalleFacturasPro.CodEnvase as CodEnvase FROM DetalleFacturasPro LEFT OUTER JOIN Almacenes ON DetalleFacturasPro.CodAlmacen=Almacenes.Codigo  LEFT OUTER JOIN TiposIVACompras ON DetalleFacturasPro.TipoIVA=TiposIVACompras.Valor AND DetalleFacturasPro.TipoRecargo=TiposIVACompras.Recargo WHERE DetalleFacturasPro.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND DetalleFacturasPro.Codigo = '" & Replace(txtCodigo.Text, "'", "''") & "' ORDER BY DetalleFacturasPro.Indice", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR In DS.Tables(0).Rows
                    ' Columns are read by position in the SELECT order, so reordering the query
                    ' shifts the list columns. A zero quantity, price, discount or total is shown
                    ' as an empty cell: quantity 0 gives "" and 3 gives "3". Price and total are
                    ' formatted with DecimCompra.
                    With Tabla.Items.Add(ExtraeCampo(DR(0), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR(1), "", "dd/MM/yy"))
                        .SubItems.Add(IIf(ExtraeCampo(DR(2), 0, "dd/MM/yy") = 0, "", ExtraeCampo(DR(2), "", "dd/MM/yy")))
                        .SubItems.Add(ExtraeCampo(DR(3), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR(4), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR(5), "", "dd/MM/yy"))
                        .SubItems.Add(IIf(ExtraeCampo(DR(6), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(DR(6), 0, "dd/MM/yy"), DecimCompra)))
                        .SubItems.Add(IIf(ExtraeCampo(DR(7), 0, "dd/MM/yy") = 0, "", ExtraeCampo(DR(7), 0, "dd/MM/yy")))
                        .SubItems.Add(IIf(ExtraeCampo(DR(8), 0, "dd/MM/yy") = 0, "", ExtraeCampo(DR(8), 0, "dd/MM/yy")))
                        .SubItems.Add(ExtraeCampo(DR(9), "", "dd/MM/yy"))
                        .SubItems.Add(IIf(ExtraeCampo(DR(10), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(DR(10), 0, "dd/MM/yy"), DecimCompra)))
                        .SubItems.Add(ExtraeCampo(DR(11), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR(12), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR(13), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR(14), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR("CodEnvase"), "", "dd/MM/yy"))
                        ' When the configuration asks for price updates, every loaded line starts
                        ' checked.
                        If ConfigTPV.ActualizarPrecios Then
                            'marca para actualizar
                            .Checked = True
                        End If
                    End With
                Next
            End If

            ' Editing and printing are enabled only when the invoice header was found; otherwise
            ' the form is cleared.
            btnMod.Enabled = True
            btnImprimir.Enabled = True
        Else
            Limpiar()
        End If

        ' Calcular runs whether or not the invoice existed.
        Calcular()

        ' When the saved Total or Importe read through TextoNumerico is nonzero, it replaces the
        ' figure Calcular produced, so the stored amounts win over the recomputed ones.
        If TextoNumerico(lblTotal.Tag, "0", -1) <> 0 Then lblTotal.Text = lblTotal.Tag
        If TextoNumerico(txtImporte.Tag, "0", -1) <> 0 Then txtImporte.Text = txtImporte.Tag

        RellenaFPago()
        RellenaVencimientos()
    End Sub
    Private Sub RellenaFPago()

        ' Does nothing while the payment panel is hidden. If no description matches the CPago
        ' code, lblDescripcion keeps its previous text.
        If FormasPago.Visible = False Then Exit Sub
        Dim DR As DataRow
        If lblFPago.Text <> "" And lblFPago.Visible = True Then
            Dim DS As New DataSet
            Call ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", DS)

            If DS.Tables(0).Rows.Count > 0 Then

                For Each DR In DS.Tables(0).Rows
                    lblDescripcion.Text = ExtraeCampo(DR(0), "", "dd/MM/yy")
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the due-date grid from VencimCompra for the current series and invoice, in Indice
    ''' order, and then refreshes the total through TotalVencimientos. The grid is cleared even when
    ''' no rows are found.
    ''' </summary>
    Private Sub RellenaVencimientos()
        Dim DR As DataRow
        Dim DS As New DataSet
        Dim iRow As Integer
        Call ConsultaSQL("SELECT VencimCompra.Indice as Numero,VencimCompra.Fecha as Fecha,VencimCompra.Total as Total,VencimCompra.Cobrado as Cobrado FROM VencimCompra WHERE VencimCompra.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND VencimCompra.NFactura = '" & Replace(txtCodigo.Text, "'", "''") & "' ORDER BY VencimCompra.Indice", DS)

        dgVencimientos2.Rows.Clear()
        If DS.Tables(0).Rows.Count > 0 Then

            For Each DR In DS.Tables(0).Rows
                iRow = dgVencimientos2.Rows.Add
                dgVencimientos2.Rows(iRow).Cells(cVencimNumero.Name).Value = ExtraeCampo(DR("Numero"), "", "dd/MM/yy")
                ' Due dates are formatted with a four-digit year, unlike the other fields.
                dgVencimientos2.Rows(iRow).Cells(cVencimFecha.Name).Value = ExtraeCampo(DR("Fecha"), "", "dd/MM/yyyy")
                dgVencimientos2.Rows(iRow).Cells(cVencimTotal.Name).Value = ExtraeCampo(DR("Total"), "", "dd/MM/yy")
            Next
        End If

        TotalVencimientos()

    End Sub
    ''' <summary>
    ''' Quantity, price and both discounts each trigger CalcularConcepto, so the line total follows
    ''' every keystroke.
    ''' </summary>
    Private Sub txtCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        Call FormatoTextBox(sender, 6)
        CalcularConcepto()
    End Sub

    Private Sub txtCodArticulo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodArticulo.TextChanged
        ' The article code is only reformatted and does not change the line total.
        Call FormatoTextBox(sender, 56)
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        Call FormatoTextBox(sender, 6)
        CalcularConcepto()
    End Sub
    Private Sub txtDto1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDto1.TextChanged
        Call FormatoTextBox(sender, 5)
        CalcularConcepto()
    End Sub
    Private Sub txtDto2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDto2.TextChanged
        Call FormatoTextBox(sender, 5)
        CalcularConcepto()
    End Sub
    ''' <summary>
    ''' Maps a warehouse name to its code. It returns "" when there is no match, and the last row
    ''' when the name is duplicated.
    ''' </summary>
    Private Function LeerAlmacen(ByVal NomAlmacen As String) As String
        Dim DS As New DataSet
        Dim DR As DataRow
        Call ConsultaSQL("SELECT Codigo FROM Almacenes WHERE Nombre='" & Replace(NomAlmacen, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each DR In DS.Tables(0).Rows
                LeerAlmacen = ExtraeCampo(DR(0), "", "dd/MM/yy")
            Next
        Else
            LeerAlmacen = ""
        End If

    End Function
    ''' <summary>
    ''' Discounts are added rather than compounded. For example, quantity 2, price 10 and discounts
    ''' 10 and 5 give 2 × 10 × 0.85 = 17. With ValorIVA 21 and ValorRecargo 5.2 this becomes 17 ×
    ''' 1.262 = 21.454, shown with the DecimCompra format.
    ''' </summary>
    Private Sub CalcularConcepto()
        Dim Precio, Cantidad, Dto1, Dto2 As Double
        ' If either the quantity or the price is not numeric, the label is cleared; a non-numeric
        ' discount counts as 0.
        If IsNumeric(txtCantidad.Text) And IsNumeric(txtPrecio.Text) Then
            Call LeerValorIVA()
            ' A negative ValorIVA leaves lblTotalConcepto with whatever it showed before.
            If ValorIVA < 0 Then
                Exit Sub
            End If
            Cantidad = txtCantidad.Text
            Precio = txtPrecio.Text
            If IsNumeric(txtDto1.Text) Then
                Dto1 = txtDto1.Text
            Else
                Dto1 = 0
            End If
            If IsNumeric(txtDto2.Text) Then
                Dto2 = txtDto2.Text
            Else
                Dto2 = 0
            End If

            Precio = Cantidad * Precio * (1 - ((Dto1 + Dto2) / 100))
            lblTotalConcepto.Text = Format(Precio * (1 + ((ValorIVA + ValorRecargo) / 100)), DecimCompra)
        Else
            lblTotalConcepto.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Reverse of LeerAlmacen: maps a warehouse code to its name, giving "" when there is no match.
    ''' </summary>
    Private Function SeleccionaAlmacen(ByVal CodAlmacen As String) As String
        Dim DS As New DataSet
        Dim DR As DataRow
        Call ConsultaSQL("SELECT Nombre " & _
                         " FROM Almacenes " & _
                         " WHERE Codigo='" & Replace(CodAlmacen, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each DR In DS.Tables(0).Rows
                SeleccionaAlmacen = ExtraeCampo(DR(0), "", "dd/MM/yy")
            Next
        Else
            SeleccionaAlmacen = ""
        End If
    End Function

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' The search form is shown modally, and BuscaArticulo.CodArticulo is read after it closes. A
    ''' non-empty code is copied to the label. The value is then reset so a later search that picks
    ''' nothing does not reuse the old code, and focus moves to the quantity box.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim frmBusq As New frmBusArt1
        frmBusq.Owner = Me
        frmBusq.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            lblCodArticulo.Text = BuscaArticulo.CodArticulo
        End If
        BuscaArticulo.CodArticulo = ""
        SetFocus2(txtCantidad)
    End Sub


End Class
