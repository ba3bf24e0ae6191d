' Handles the screen events of an invoice dialog: it fills the series combos, loads a corrected
' invoice and its customer, clears fields, maps keyboard shortcuts, and edits or deletes concept
' rows in Tabla before recomputing totals. Typing in txtNCliente or txtFacturaRec starts a lookup
' once the text reaches a fixed length (5 and 9 characters). Setting those boxes from code
' re-enters the same handlers, so RellenaFacturaRec and LimpiarRec also drive the customer fill
' and clear. Concept rows keep each field at a fixed sub-item position, which btnModificar_Click
' reads into dlgAñadirConcepto and writes back. Calcular sums the per-rate rows of lstTotal after
' CalcularTabla rebuilds them.
Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    Private Sub RellenaSeries()
        Dim Data As New DataSet
        Dim DRow As DataRow
        ' When SeriesOcultas is set, only series whose IsVis is 1 or null are listed. Null counts
        ' as visible through ISNULL(IsVis,1).
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Data)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion ORDER BY Serie", Data)
        End If
        ' Both combos get the same list, and each starts on the first series. With no rows they
        ' stay empty with no selection, which keeps txtFacturaRec_TextChanged from loading
        ' anything.
        cmbSerie.Items.Clear()
        cmbSerieRec.Items.Clear()
        If Data.Tables(0).Rows.Count > 0 Then
            For Each DRow In Data.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(DRow(0), "", "dd/MM/yy"))
                cmbSerieRec.Items.Add(ExtraeCampo(DRow(0), "", "dd/MM/yy"))
            Next
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
            If cmbSerieRec.Items.Count > 0 Then cmbSerieRec.SelectedIndex = 0
        End If
    End Sub

    Private Sub RellenaFacturaRec(ByVal FacturaRec As String)
        Dim Data As New DataSet
        Dim DRow As DataRow
        ' The code is series plus number, as built in txtFacturaRec_TextChanged. Single quotes are
        ' doubled so the value stays inside the SQL literal.
        ConsultaSQL("SELECT Cliente,Fpago,Forma_Pago,Entidad,Oficina,DC,Cuenta,BaseImponible,CuotaIVA,Total FROM Facturas WHERE Codigo='" & Replace(FacturaRec, "'", "''") & "'", Data)
        If Data.Tables(0).Rows.Count > 0 Then
            For Each DRow In Data.Tables(0).Rows
                ' Setting txtNCliente raises its TextChanged handler, which runs RellenaDatos when
                ' the number has 5 characters.
                txtNCliente.Text = ExtraeCampo(DRow("Cliente"), "", "dd/MM/yy")
                ' Setting SelectedIndex raises cmbFPago_SelectedIndexChanged, so
                ' GenerarVencimientos runs before lblFPago and the bank fields below are filled.
                cmbFPago.SelectedIndex = ExtraeCampo(DRow("FPago"), 0, "dd/MM/yy")
                lblFPago.Text = ExtraeCampo(DRow("Forma_Pago"), "", "dd/MM/yy")
                txtEntidad.Text = ExtraeCampo(DRow("Entidad"), "", "dd/MM/yy")
                txtOficina.Text = ExtraeCampo(DRow("Oficina"), "", "dd/MM/yy")
                txtDC.Text = ExtraeCampo(DRow("DC"), "", "dd/MM/yy")
                txtCuenta.Text = ExtraeCampo(DRow("Cuenta"), "", "dd/MM/yy")
                lblBaseRec.Text = ExtraeCampo(DRow("BaseImponible"), "", "dd/MM/yy")
                lblCuotaRec.Text = Format(ExtraeCampo(DRow("CuotaIVA"), 0, "dd/MM/yy"), "0.00")
                lblTotalRec.Text = Format(ExtraeCampo(DRow("Total"), 0, "dd/MM/yy"), "0.00")
            Next
            ' The customer lookup uses the number just written into txtNCliente, so it must come
            ' after the invoice loop.
            Data = New DataSet
            ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", Data)
            If Data.Tables(0).Rows.Count > 0 Then
                For Each DRow In Data.Tables(0).Rows
                    lblNombre.Text = ExtraeCampo(DRow("Nombre"), "", "dd/MM/yy")
                    lblCIF.Text = ExtraeCampo(DRow("CIF"), "", "dd/MM/yy")
                    lblCContabilidad.Text = ExtraeCampo(DRow("Codigo"), "", "dd/MM/yy")
                    lblCP.Text = ExtraeCampo(DRow("CPostal"), "", "dd/MM/yy")
                    lblDireccion.Text = ExtraeCampo(DRow("Direccion"), "", "dd/MM/yy")
                    lblPais.Text = ExtraeCampo(DRow("Pais"), "", "dd/MM/yy")
                    lblPoblacion.Text = ExtraeCampo(DRow("Poblacion"), "", "dd/MM/yy")
                    lblProvincia.Text = ExtraeCampo(DRow("Provincia"), "", "dd/MM/yy")
                Next
                ' If several payment-method rows match, the description of the last row is the one
                ' shown.
                If Not lblFPago.Text = "" Then
                    Dim Data2 As New DataSet
                    Dim DRow2 As DataRow
                    ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", Data2)
                    If Data2.Tables(0).Rows.Count > 0 Then
                        For Each DRow2 In Data2.Tables(0).Rows
                            lblDescripcion.Text = ExtraeCampo(DRow2(0), "", "dd/MM/yy")
                        Next
                    End If
                End If

                ' A text-only line naming the corrected invoice is added. It is added only when
                ' that invoice's customer is also found, and it replaces any earlier such line.
                Tabla.Items.RemoveByKey("Rectificar")
                With Tabla.Items.Add(1)
                    .Name = "Rectificar"
                    .SubItems.Add("")
                    .SubItems.Add("Rectificar Factura " & cmbSerieRec.Text & txtFacturaRec.Text)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                End With
            End If
        Else
            ' No invoice matched. LimpiarRec also empties txtNCliente, which in turn runs
            ' LimpiarCli through the TextChanged handler.
            LimpiarRec()
        End If
    End Sub

#Region "Eventos de la pantalla"
    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        FormatoTextBox(sender, 1)
        ' Exactly 5 characters loads the customer. Any other length clears the customer labels and
        ' disables concept entry.
        If Len(txtNCliente.Text) = 5 Then
            RellenaDatos()
        Else
            LimpiarCli()
        End If
    End Sub

    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        If Not txtNCliente.Text = "" Then
            ' Pads the number to five digits, for example "42" becomes "00042". The new text then
            ' fires TextChanged with length 5 and loads that customer.
            txtNCliente.Text = Format(CLng(txtNCliente.Text), "00000")
        End If
    End Sub

    Private Sub txtFacturaRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacturaRec.TextChanged
        FormatoTextBox(sender, 56)
        ' Example: series "A" with number "000000123" looks up invoice code "A000000123". Any
        ' other length, or no series selected, clears the rectification data.
        If Len(txtFacturaRec.Text) = 9 And cmbSerieRec.SelectedIndex >= 0 Then
            RellenaFacturaRec(cmbSerieRec.Text & txtFacturaRec.Text)
        Else
            LimpiarRec()
        End If
    End Sub

    ''' <summary>
    ''' Clears only the rectification data and the customer block. Emptying txtNCliente triggers
    ''' LimpiarCli, so concept buttons are disabled too.
    ''' </summary>
    Private Sub LimpiarRec()
        Tabla.Items.RemoveByKey("Rectificar")
        lblBaseRec.Text = ""
        lblCuotaRec.Text = ""
        lblTotalRec.Text = ""

        txtNCliente.Text = ""
        lblCContabilidad.Text = ""
        lblCIF.Text = ""
        lblNombre.Text = ""
        lblDireccion.Text = ""
        lblCP.Text = ""
        lblPoblacion.Text = ""
        lblProvincia.Text = ""
        lblPais.Text = ""
        txtObservaciones.Text = ""
    End Sub

    ''' <summary>
    ''' Resets the customer labels and switches off every concept-editing control through
    ''' ActivarConceptos. It also unchecks and hides the discount panel, then rebuilds the header
    ''' with Encabezado.
    ''' </summary>
    Private Sub LimpiarCli()
        lblCContabilidad.Text = ""
        lblCIF.Text = ""
        lblNombre.Text = ""
        lblDireccion.Text = ""
        lblCP.Text = ""
        lblPoblacion.Text = ""
        lblProvincia.Text = ""
        lblPais.Text = ""
        ActivarConceptos = False
        btnAñadir.Enabled = ActivarConceptos
        btnAñadirAlbaran.Enabled = ActivarConceptos
        btnModificar.Enabled = ActivarConceptos
        btnEliminar.Enabled = ActivarConceptos
        FormasPago.Enabled = ActivarConceptos
        ckDescuento.Checked = False
        PanelDescuento.Visible = ckDescuento.Checked
        Encabezado()
    End Sub

    ''' <summary>
    ''' Full reset of the dialog for a new invoice. It clears the concept rows, the per-rate totals,
    ''' the delivery-note list (left as a one-element array) and the due-date grid.
    ''' </summary>
    Private Sub limpiar()
        txtNumero.Tag = ""
        dpFecha.Value = Now
        txtFacturaRec.Text = ""

        lblBaseRec.Text = ""
        lblCuotaRec.Text = ""
        lblTotalRec.Text = ""

        txtNCliente.Text = ""
        lblCContabilidad.Text = ""
        lblCIF.Text = ""
        lblNombre.Text = ""
        lblDireccion.Text = ""
        lblCP.Text = ""
        lblPoblacion.Text = ""
        lblProvincia.Text = ""
        lblPais.Text = ""
        txtObservaciones.Text = ""

        ' Choosing index 0 hides the payment-method code fields and regenerates due dates, but
        ' only if the index actually changes.
        cmbFPago.SelectedIndex = 0
        lblFPago.Text = ""
        lblDescripcion.Text = ""
        txtEntidad.Text = ""
        txtOficina.Text = ""
        txtDC.Text = ""
        txtCuenta.Text = ""

        Tabla.Items.Clear()
        lstTotal.Items.Clear()
        ReDim AlbaranesIn(0)
        dgVencimientos2.Rows.Clear()
        Encabezado()
    End Sub

    Private Sub cmbFPago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFPago.SelectedIndexChanged
        ' Only payment option 1 shows the method code, its description and the button to change
        ' it. Every change regenerates due dates.
        If cmbFPago.SelectedIndex = 1 Then
            lblFPago.Visible = True
            lblDescripcion.Visible = True
            Label20.Visible = True
            btnCambiarFP.Visible = True
        Else
            lblFPago.Visible = False
            lblDescripcion.Visible = False
            Label20.Visible = False
            btnCambiarFP.Visible = False
        End If
        GenerarVencimientos()
    End Sub

    Private Sub cmbFPago_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFPago.KeyUp
        If e.KeyCode = Keys.Enter Then
            SetFocus2(txtEntidad)
        End If
    End Sub

    Private Sub txtNCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        If e.KeyCode = Keys.Right Then btnBuscar.Focus()
        If e.KeyCode = Keys.Enter Then txtObservaciones.Focus()
    End Sub

    Private Sub txtFacturaRec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacturaRec.KeyDown
        If e.KeyCode = Keys.Right Then btnBuscarFac.Focus()
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    ''' <summary>
    ''' Each function key acts only when its button is enabled, so shortcuts follow the same
    ''' availability as the buttons.
    ''' </summary>
    Private Sub dlgNuevaFactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If btnNuevo.Enabled Then Nueva()
            Case Keys.F3
                If btnModFactura.Enabled Then Modificar()
            Case Keys.F4
                If btnGuardar.Enabled Then Guardar()
            ' Escape cancels the edit in progress when cancelling is possible. Otherwise it closes
            ' the dialog.
            Case Keys.Escape
                If btnCancelar.Enabled Then
                    Cancelar()
                Else
                    Me.Close()
                End If
            Case Keys.F6
                If btnImprimir.Enabled Then Imprimir(False)
            Case Keys.F7
                If btnAñadir.Enabled Then btnAñadir.PerformClick()
            Case Keys.F8
                If btnEliminar.Enabled Then btnEliminar.PerformClick()
            Case Keys.F9
                If btnModificar.Enabled Then btnModificar.PerformClick()
            Case Keys.F10
                If btnAñadirAlbaran.Enabled Then btnAñadirAlbaran.PerformClick()
            Case Keys.F12
                If btnPrevisualizar.Enabled Then Imprimir(True)
            Case Keys.Enter
                ' Enter is left alone in txtObservaciones, so SendEnter does not pass it on from
                ' that box.
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub
#End Region

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If Tabla.SelectedItems.Count > 0 Then
            ' The prompt appears only when at least one row is selected. Totals are recalculated
            ' even if nothing was removed.
            Dim result As Object = MsgBox("¿Desea eliminar los conceptos seleccionados?", vbYesNo)
            If result = MsgBoxResult.Yes Then
                ' Removing always takes the first selected item because the selection shrinks
                ' after each removal.
                While Tabla.SelectedItems.Count > 0
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                End While
            End If
        End If
        Calcular()
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ' Editing needs exactly one selected row. Its sub-items follow this layout: text is the
        ' code, then 1 quantity, 2 concept, 3 size, 4 price, 5 discount, 6 base, 7 VAT type, 8
        ' total, 9 article, 10 size group, 11 warehouse, 12 container.
        If Tabla.SelectedItems.Count = 1 Then
            Dim Dialogo As New dlgAñadirConcepto
            Dialogo.Owner = Me
            Dialogo.Modificar = True
            If Not ckDescuento.Checked Then
                Dialogo.PanelDescuento.Visible = False
            End If
            Dialogo.CodigoRefMod = Tabla.SelectedItems(0).Text
            Dialogo.CantidadMod = Tabla.SelectedItems(0).SubItems(1).Text
            ' Strips the suffix that was appended on save before showing the concept. Example:
            ' concept "Camisa (T. XL)" with size "XL" has the 8-character suffix " (T. XL)"
            ' removed, leaving "Camisa". The length check keeps a concept shorter than its suffix
            ' from being cut.
            If (VersionTPV = 2 And Len(Tabla.SelectedItems(0).SubItems(10).Text) = 3 And (Len(Tabla.SelectedItems(0).SubItems(2).Text) > Len(" (T. " & Tabla.SelectedItems(0).SubItems(3).Text & ")"))) Then
                Dialogo.ConceptoMod = Mid(Tabla.SelectedItems(0).SubItems(2).Text, 1, Len(Tabla.SelectedItems(0).SubItems(2).Text) - Len(" (T. " & Tabla.SelectedItems(0).SubItems(3).Text & ")"))
            ElseIf (VersionTPV = 3 And Len(Tabla.SelectedItems(0).SubItems(10).Text) > 0 And (Len(Tabla.SelectedItems(0).SubItems(2).Text) > Len(" (" & Tabla.SelectedItems(0).SubItems(10).Text & ")"))) Then
                Dialogo.ConceptoMod = Mid(Tabla.SelectedItems(0).SubItems(2).Text, 1, Len(Tabla.SelectedItems(0).SubItems(2).Text) - Len(" (" & Tabla.SelectedItems(0).SubItems(10).Text & ")"))
            Else
                Dialogo.ConceptoMod = Tabla.SelectedItems(0).SubItems(2).Text
            End If
            Dialogo.PrecioMod = Tabla.SelectedItems(0).SubItems(4).Text
            Dialogo.DescuentoMod = Tabla.SelectedItems(0).SubItems(5).Text
            Dialogo.Articulomod = Tabla.SelectedItems(0).SubItems(9).Text
            Dialogo.AlmacenMod = Tabla.SelectedItems(0).SubItems(11).Text
            Dialogo.GrupoTallasMod = Tabla.SelectedItems(0).SubItems(10).Text
            Dialogo.TallaMod = Tabla.SelectedItems(0).SubItems(3).Text
            Dialogo.CodEnvaseMod = Tabla.SelectedItems(0).SubItems(12).Text
            Dialogo.TipoIvaMod = Tabla.SelectedItems(0).SubItems(7).Text
            ' The dialog opens only when a 5-character customer number has a loaded name.
            ' Otherwise nothing is shown and totals are not recalculated.
            If (Len(txtNCliente.Text) = 5 And Not lblNombre.Text = "") Then
                Dialogo.Cliente = txtNCliente.Text
                Dialogo.ShowDialog()
                If Dialogo.Aceptar = True Then
                    If IsNumeric(Dialogo.txtPrecio.Text) Then
                        ' A numeric price is reformatted with DecimVenta before it is copied into
                        ' the row.
                        Dialogo.txtPrecio.Text = Format(CDbl(Dialogo.txtPrecio.Text), DecimVenta)
                    End If
                    Tabla.SelectedItems(0).Text = Dialogo.txtBuscarCodigo.Text
                    Tabla.SelectedItems(0).SubItems(1).Text = Dialogo.txtCantidad.Text
                    If VersionTPV = 2 And Dialogo.GrupoTallas.Length = 3 Then
                        ' The concept plus suffix must fit in the concept field's MaxLength.
                        ' Example: MaxLength 50 and suffix " (T. XL)" leave 42 characters. A
                        ' longer concept is cut to 42 before the suffix is added.
                        If Len(Dialogo.txtConcepto.Text) < (Dialogo.txtConcepto.MaxLength - Len(" (T. " & Dialogo.cmbTalla.Text & ")")) Then
                            Tabla.SelectedItems(0).SubItems(2).Text = Dialogo.txtConcepto.Text & " (T. " & Dialogo.cmbTalla.Text & ")"
                        Else
                            Dim Longitud As Integer = Dialogo.txtConcepto.MaxLength
                            Longitud = Dialogo.txtConcepto.MaxLength - Len(" (T. " & Dialogo.cmbTalla.Text & ")")
                            Dialogo.txtConcepto.Text = Mid(Dialogo.txtConcepto.Text, 1, Longitud)
                            Tabla.SelectedItems(0).SubItems(2).Text = Dialogo.txtConcepto.Text & " (T. " & Dialogo.cmbTalla.Text & ")"
                        End If
                    ElseIf VersionTPV = 3 And Dialogo.cmbEnvase.SelectedIndex >= 0 Then
                        If Len(Dialogo.txtConcepto.Text) < (Dialogo.txtConcepto.MaxLength - Len(" (" & Dialogo.cmbEnvase.Text & ")")) Then
                            Tabla.SelectedItems(0).SubItems(2).Text = Dialogo.txtConcepto.Text & " (" & Dialogo.cmbEnvase.Text & ")"
                        Else
                            Dim Longitud As Integer = Dialogo.txtConcepto.MaxLength
                            Longitud = Dialogo.txtConcepto.MaxLength - Len(" (" & Dialogo.cmbEnvase.Text & ")")
                            Dialogo.txtConcepto.Text = Mid(Dialogo.txtConcepto.Text, 1, Longitud)
                            Tabla.SelectedItems(0).SubItems(2).Text = Dialogo.txtConcepto.Text & " (" & Dialogo.cmbEnvase.Text & ")"
                        End If
                    Else
                        Tabla.SelectedItems(0).SubItems(2).Text = Dialogo.txtConcepto.Text
                    End If
                    Tabla.SelectedItems(0).SubItems(4).Text = Dialogo.txtPrecio.Text
                    Tabla.SelectedItems(0).SubItems(5).Text = Dialogo.txtDescuento.Text
                    Tabla.SelectedItems(0).SubItems(6).Text = Dialogo.lblBase.Text
                    Tabla.SelectedItems(0).SubItems(7).Text = Dialogo.cmbTipoIva.Text
                    Tabla.SelectedItems(0).SubItems(8).Text = Dialogo.lblTotal.Text
                    Tabla.SelectedItems(0).SubItems(9).Text = Dialogo.lblArticulo.Text
                    Tabla.SelectedItems(0).SubItems(11).Text = Dialogo.cmbAlmacen.Text
                    ' The size group and size are kept only for the size-based case. The container
                    ' only for the container case. Otherwise each is blanked.
                    Tabla.SelectedItems(0).SubItems(10).Text = IIf(VersionTPV = 2 And Dialogo.GrupoTallas.Length = 3, Dialogo.GrupoTallas, "")
                    Tabla.SelectedItems(0).SubItems(3).Text = IIf(VersionTPV = 2 And Dialogo.GrupoTallas.Length = 3, Dialogo.cmbTalla.Text, "")
                    Tabla.SelectedItems(0).SubItems(12).Text = IIf(VersionTPV = 3 And Dialogo.cmbEnvase.SelectedIndex >= 0, Dialogo.cmbEnvase.Text, "")
                End If
                Calcular()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the per-rate totals with CalcularTabla, then adds up lstTotal columns 0 (base), 2
    ''' (VAT), 3 (surcharge) and 4 (total). Any non-numeric cell counts as 0.
    ''' </summary>
    Private Sub Calcular()
        Dim Base As Double = 0, Cuota As Double = 0, total As Double = 0, recargo As Double = 0
        Dim j As Integer
        j = 0
        CalcularTabla()
        If Tabla.Items.Count > 0 Then
            For j = 0 To lstTotal.Items.Count - 1
                Base += CDbl(IIf(IsNumeric(lstTotal.Items(j).SubItems(0).Text), lstTotal.Items(j).SubItems(0).Text, "0"))
                Cuota += CDbl(IIf(IsNumeric(lstTotal.Items(j).SubItems(2).Text), lstTotal.Items(j).SubItems(2).Text, "0"))
                recargo += CDbl(IIf(IsNumeric(lstTotal.Items(j).SubItems(3).Text), lstTotal.Items(j).SubItems(3).Text, "0"))
                total += CDbl(IIf(IsNumeric(lstTotal.Items(j).SubItems(4).Text), lstTotal.Items(j).SubItems(4).Text, "0"))
            Next
            ' The discount amount is derived from the already discounted base: Base × (1/(1 −
            ' d/100) − 1). Example: Base 90 and d = 10 give 90 × 0.1111 = 10.00, since 90 is 90%
            ' of 100.
            If CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) <> 100 Then
                lblDescuentoEur.Text = Format(Base * ((1 / (1 - (CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) / 100))) - 1), "0.00")
            Else
                ' A 100% discount would divide by zero in the formula. In that case the amount
                ' shown is the sum of every row's base column instead.
                Dim contBase As Double = 0
                For Each item As ListViewItem In Tabla.Items
                    contBase += CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1))
                Next
                lblDescuentoEur.Text = Format(contBase, "0.00")
            End If
            lblBaseImponible.Text = Format(Base, "0.00")
            lblCuota.Text = Format(Cuota, "0.00")
            lbCuotaRecargo.Text = Format(recargo, "0.00")
            lblTotalFactura.Text = Format(total, "0.00")
        Else
            ' With no concept rows, every total label is blanked rather than showing zeros.
            lblBaseImponible.Text = ""
            lblCuota.Text = ""
            lbCuotaRecargo.Text = ""
            lblDescuentoEur.Text = ""
            lblTotalFactura.Text = ""
        End If

    End Sub

End Class
