' Loads a saved invoice into the form and maintains its list of due dates. RellenaFactura reads
' the invoice header by a code made of the series text followed by the number text. It then fills
' the payment method description, the rectifying invoice panel, the line items and the due dates,
' in that order, and locks the form last. Line items go into the Tabla list and due dates into the
' dgVencimientos2 grid. TotalVencimientos recomputes the sum in lblTotalVencim each time that grid
' is loaded or edited. Changing the date or the payment method code regenerates the due dates.
Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    'El numero de factura esta definido como textbox pero se ha puesto label para que no se pueda
    'escribir el numero.

    Private Sub dpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFecha.ValueChanged
        ' BloqueoNumeroFecha works as a reentrancy guard. While NumeroFactura runs, a nested
        ' ValueChanged skips renumbering but still reaches GenerarVencimientos. The flag is
        ' cleared afterwards so the next date change renumbers again.
        If BloqueoNumeroFecha = False Then
            BloqueoNumeroFecha = True
            NumeroFactura()
            BloqueoNumeroFecha = False
        End If
        GenerarVencimientos()
    End Sub

    ''' <summary>
    ''' This fires both when the user changes the method and when RellenaFactura writes the stored
    ''' code into lblFPago, so loading an invoice also calls GenerarVencimientos.
    ''' RellenaVencimientos runs later and clears the grid before filling it from the database.
    ''' </summary>
    Private Sub lblFPago_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFPago.TextChanged
        GenerarVencimientos()
    End Sub

    Private Sub RellenaFactura()
        Dim Consul As DataSet
        Dim DatRow As DataRow

        ' FormasPago has to be visible here, because RellenaFPago exits straight away when it is
        ' hidden.
        PanelRectificativa.Visible = False
        FormasPago.Visible = True

        ' The invoice code is the series and number joined together, so series "A" with number
        ' "0012" looks up "A0012". Quotes are doubled so that a quote in either text stays inside
        ' the SQL literal.
        ConsultaSQL("SELECT * " & _
                    "FROM Facturas " & _
                    "WHERE Codigo ='" & Replace(cmbSerie.Text & txtNumero.Text, "'", "''") & "'", Consul)

        If Consul.Tables(0).Rows.Count > 0 Then
            ' If several rows match, the last one's values remain. If none match, every control
            ' keeps whatever it showed before. Setting dpFecha.Value raises its ValueChanged
            ' handler.
            For Each DatRow In Consul.Tables(0).Rows
                dpFecha.Value = ExtraeCampo(DatRow.Item("Fecha"), "01/01/00", "dd/MM/yy")

                txtNCliente.Text = ExtraeCampo(DatRow.Item("Cliente"), "", "dd/MM/yy")
                ' A missing stored index falls back to 0, the first payment option.
                cmbFPago.SelectedIndex = ExtraeCampo(DatRow.Item("FPago"), 0, "dd/MM/yy")
                lblFPago.Text = ExtraeCampo(DatRow.Item("Forma_Pago"), "", "dd/MM/yy")

                txtEntidad.Text = ExtraeCampo(DatRow.Item("Entidad"), "", "dd/MM/yy")
                txtOficina.Text = ExtraeCampo(DatRow.Item("Oficina"), "", "dd/MM/yy")
                txtDC.Text = ExtraeCampo(DatRow.Item("DC"), "", "dd/MM/yy")
                txtCuenta.Text = ExtraeCampo(DatRow.Item("Cuenta"), "", "dd/MM/yy")

                txtObservaciones.Text = ExtraeCampo(DatRow.Item("Observaciones"), "", "dd/MM/yy")

                txtFacturaRec.Text = ExtraeCampo(DatRow.Item("FacRectificada"), "", "dd/MM/yy")
                lblFacturaRec2.Text = ExtraeCampo(DatRow.Item("FacRectificativa"), "", "dd/MM/yy")

                ' Amounts default to 0 when missing, so they display as "0.00".
                lblBaseImponible.Text = Format(ExtraeCampo(DatRow.Item("BaseImponible"), 0, "dd/MM/yy"), "0.00")
                lblCuota.Text = Format(ExtraeCampo(DatRow.Item("CuotaIVA"), 0, "dd/MM/yy"), "0.00")
                lblTotalFactura.Text = Format(ExtraeCampo(DatRow.Item("Total"), 0, "dd/MM/yy"), "0.00")

                ckDescuento.Checked = ExtraeCampo(DatRow.Item("ConDescuento"), False, "dd/MM/yy")
                txtDescuento.Text = ExtraeCampo(DatRow.Item("Descuento"), "", "dd/MM/yy")

            Next
        End If

        ' This must follow the header loop, because RellenaFPago looks up the code that was just
        ' written to lblFPago.
        RellenaFPago()

        ' A non-empty rectifying invoice code shows a second panel with that invoice's own
        ' figures.
        If lblFacturaRec2.Text <> "" Then
            RellenaRectificativa()
            PanelRectificativa2.Visible = True
        End If

        RellenaConceptos()

        RellenaVencimientos()

        ' Locking comes after every control has been filled, so none of the loading steps runs
        ' against locked controls.
        Bloquear()
        BotonesBloquear()
        Tabla.Focus()

    End Sub

    Private Sub RellenaFPago()
        Dim Consul As DataSet
        Dim DatRow As DataRow
        ' The description is only looked up when the panel is shown and lblFPago is visible and
        ' non-empty. Otherwise lblDescripcion is left as it was.
        If FormasPago.Visible = False Then Exit Sub
        If lblFPago.Text <> "" And lblFPago.Visible = True Then
            Consul = New DataSet
            ConsultaSQL("SELECT Descripcion " & _
                        "FROM FormasPago " & _
                        "WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", Consul)
            ' The last matching row's description wins. When no row matches, the label keeps its
            ' previous text.
            If Consul.Tables(0).Rows.Count > 0 Then
                For Each DatRow In Consul.Tables(0).Rows
                    lblDescripcion.Text = ExtraeCampo(DatRow.Item(0), "", "dd/MM/yy")
                Next
            End If
        End If
    End Sub

    Private Sub RellenaRectificativa()
        Dim Consul As DataSet
        Dim DatRow As DataRow
        If lblFacturaRec2.Text <> "" Then
            Consul = New DataSet
            ConsultaSQL("SELECT Fecha,BaseImponible,IVA,CuotaIVA,Total " & _
                        "FROM Facturas " & _
                        "WHERE Codigo='" & Replace(lblFacturaRec2.Text, "'", "''") & "'", Consul)
            If Consul.Tables(0).Rows.Count > 0 Then
                For Each DatRow In Consul.Tables(0).Rows
                    ' The date and base are shown as returned, while the rate, quota and total are
                    ' formatted with two decimals.
                    lblFechaRec2.Text = ExtraeCampo(DatRow.Item(0), "", "dd/MM/yy")
                    lblBaseRec2.Text = ExtraeCampo(DatRow.Item(1), "", "dd/MM/yy")
                    lblTipoIVARec2.Text = Format(ExtraeCampo(DatRow.Item(2), 0, "dd/MM/yy"), "0.00")
                    lblCuotaIVARec2.Text = Format(ExtraeCampo(DatRow.Item(3), 0, "dd/MM/yy"), "0.00")
                    lblTotalRec2.Text = Format(ExtraeCampo(DatRow.Item(4), 0, "dd/MM/yy"), "0.00")
                Next
            End If
        End If
    End Sub

    Private Sub RellenaConceptos()
        Dim Consul As DataSet
        Dim DatRow As DataRow
        Consul = New DataSet

        ' Encabezado runs before any line is added to Tabla.
        Encabezado()

        ' The LEFT OUTER JOIN keeps lines whose VAT rate has no entry in TiposIVA; their TipoIva
        ' is then null. A null Recargo is compared as 0. Ordering by Indice keeps the lines in
        ' their saved order.
        ConsultaSQL("SELECT DetalleFacturas.CodigoRef,DetalleFacturas.Cantidad as Cantidad," & _
                    "DetalleFacturas.Concepto as Concepto,DetalleFacturas.Precio as Precio," & _
                    "DetalleFacturas.Descuento as Descuento,DetalleFacturas.Importe as BaseImp," & _
                    "TiposIVA.Descripcion as TipoIva,DetalleFacturas.Total," & _
                    "DetalleFacturas.CodArticulo as CodArticulo,DetalleFacturas.CodAlmacen as CodAlmacen," & _
                    "DetalleFacturas.GrupoTallas as GrupoTallas,DetalleFacturas.Talla as Talla,DetalleFacturas.CodEnvase as CodEnvase " & _
                    "FROM DetalleFacturas LEFT OUTER JOIN TiposIVA ON DetalleFacturas.TipoIVA=TiposIVA.Valor " & _
                    "AND isnull(DetalleFacturas.Recargo,0)=TiposIVA.Recargo " & _
                    "WHERE DetalleFacturas.Codigo = '" & Replace(cmbSerie.Text & txtNumero.Text, "'", "''") & "' " & _
                    "ORDER BY DetalleFacturas.Indice", Consul)

        If Consul.Tables(0).Rows.Count > 0 Then
            For Each DatRow In Consul.Tables(0).Rows
                With Tabla.Items.Add(ExtraeCampo(DatRow.Item("CodigoRef"), "", "dd/MM/yy"))
                    ' Zero values are shown as empty cells. For example, a text-only line with
                    ' Cantidad 0 shows a blank quantity. The sub-items must stay in this order
                    ' because each one fills the next column of Tabla.
                    .SubItems.Add(IIf(ExtraeCampo(DatRow.Item("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(DatRow.Item("Cantidad"), 0, "dd/MM/yy")))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("Concepto"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("Talla"), "", "dd/MM/yy"))
                    ' Prices, bases and totals use the Comun.DecimVenta format, while discounts
                    ' always use two decimals.
                    .SubItems.Add(IIf(ExtraeCampo(DatRow.Item("Precio"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(DatRow.Item("Precio"), 0, "dd/MM/yy"), Comun.DecimVenta)))
                    .SubItems.Add(IIf(ExtraeCampo(DatRow.Item("Descuento"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(DatRow.Item("Descuento"), 0, "dd/MM/yy"), "0.00")))
                    .SubItems.Add(IIf(ExtraeCampo(DatRow.Item("BaseImp"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(DatRow.Item("BaseImp"), 0, "dd/MM/yy"), Comun.DecimVenta)))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("TipoIva"), "", "dd/MM/yy"))
                    .SubItems.Add(IIf(ExtraeCampo(DatRow.Item("Total"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(DatRow.Item("Total"), 0, "dd/MM/yy"), Comun.DecimVenta)))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("CodArticulo"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("GrupoTallas"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("CodAlmacen"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(DatRow.Item("CodEnvase"), "", "dd/MM/yy"))
                End With
            Next
            ' Calcular only runs when at least one line was loaded.
            Calcular()
        End If
    End Sub

    Private Sub RellenaVencimientos()
        Dim Consul As DataSet
        Dim DatRow As DataRow
        Dim cunt As Integer
        Consul = New DataSet

        ConsultaSQL("SELECT Vencimientos.Indice as Numero,Vencimientos.Fecha as Fecha," & _
                    "Vencimientos.Total as Total,Vencimientos.Cobrado as Cobrado " & _
                    "FROM Vencimientos " & _
                    "WHERE Vencimientos.NFactura = '" & Replace(cmbSerie.Text & txtNumero.Text, "'", "''") & "' " & _
                    "ORDER BY Vencimientos.Indice", Consul)

        ' Clearing first means that reloading the same invoice does not duplicate its due dates.
        dgVencimientos2.Rows.Clear()

        If Consul.Tables(0).Rows.Count > 0 Then
            For Each DatRow In Consul.Tables(0).Rows
                ' Rows.Add returns the index of the new row, which is used to address its cells.
                cunt = dgVencimientos2.Rows.Add()
                dgVencimientos2.Rows(cunt).Cells(cVencimNumero.Name).Value = ExtraeCampo(DatRow.Item("Numero"), "", "dd/MM/yy")
                ' The due date uses a four-digit year, unlike the other fields.
                dgVencimientos2.Rows(cunt).Cells(cVencimFecha.Name).Value = ExtraeCampo(DatRow.Item("Fecha"), "", "dd/MM/yyyy")
                dgVencimientos2.Rows(cunt).Cells(cVencimTotal.Name).Value = Format(ExtraeCampo(DatRow.Item("Total"), 0, "dd/MM/yy"), "0.00")
            Next
        End If

        ' The total is refreshed even when no rows were found, which shows "0.00".
        TotalVencimientos()
    End Sub


    ''' <summary>
    ''' Returns the description of the VAT type whose Valor matches the given number. It returns ""
    ''' for empty input or when nothing matches; if several rows match, the last one wins.
    ''' </summary>
    Private Function SeleccionaIVA(ByVal Valor As String) As String
        Dim consul As DataSet
        Dim datrow As DataRow

        If Valor = "" Then
            SeleccionaIVA = ""
        Else
            consul = New DataSet
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(TextoNumerico(Valor, "0", -1))) & "'", consul)
            If consul.Tables(0).Rows.Count > 0 Then
                For Each datrow In consul.Tables(0).Rows
                    SeleccionaIVA = ExtraeCampo(datrow.Item(0), "", "dd/MM/yy")
                Next
            Else
                SeleccionaIVA = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Each total cell goes through TextoNumerico, so a blank or non-numeric cell counts as 0. Rows
    ''' of 100.00 and 50.50 give "150.50".
    ''' </summary>
    Private Sub TotalVencimientos()
        Dim cont As Integer
        Dim total As Double

        If dgVencimientos2.Rows.Count > 0 Then
            total = 0
            For cont = 0 To dgVencimientos2.Rows.Count - 1
                total = total + TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(cont).Cells(cVencimTotal.Name).Value, 0, "dd/MM/yy"), "0", -1)
            Next
            lblTotalVencim.Text = Format(total, "0.00")
        Else
            lblTotalVencim.Text = Format(0, "0.00")
        End If
    End Sub

    Private Sub btnAñadirVencim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirVencim.Click
        ' The new row is numbered after the existing rows, dated with the invoice date and given
        ' an amount of "0". With two rows present, it becomes number 3.
        dgVencimientos2.Rows.Add(New String() {(dgVencimientos2.Rows.Count + 1), dpFecha.Value.ToString("dd/MM/yyyy"), "0"})
        TotalVencimientos()
    End Sub

    Private Sub btnElimVencim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimVencim.Click
        If dgVencimientos2.SelectedRows.Count = 0 Then
            MsgBox("Seleccione una o mas filas para eliminarlas", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar el vencimiento actual?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then

            ' Each pass removes the first selected row, which shrinks SelectedRows. The grid's
            ' uncommitted new row cannot be removed, so it is deselected instead; this is what
            ' lets the loop end.
            Do While dgVencimientos2.SelectedRows.Count > 0
                If dgVencimientos2.SelectedRows(0).IsNewRow = False Then
                    dgVencimientos2.Rows.Remove(dgVencimientos2.SelectedRows(0))
                Else
                    dgVencimientos2.SelectedRows(0).Selected = False
                End If
            Loop

            ' Rows are renumbered from 1 so there is no gap. Deleting row 2 of three leaves rows
            ' numbered 1 and 2.
            For Each dgvr As DataGridViewRow In dgVencimientos2.Rows
                dgvr.Cells(cVencimNumero.Name).Value = dgvr.Index + 1
            Next
            TotalVencimientos()
        End If
    End Sub

End Class
