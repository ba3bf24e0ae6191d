' Fills the new-invoice dialog from the database and clears it again. A five-character customer
' number loads that customer's details, bank data and payment form. A nine-character invoice
' number in the chosen correction series loads the invoice being corrected, its totals and its
' customer, and adds a marker line to the concept list. The text boxes' TextChanged handlers drive
' the loading, so assigning or clearing their text cascades into RellenaDatos, RellenaFacturaRec
' or the clearing routines. The dialog-level KeyDown handler maps function keys to the same
' actions as the enabled buttons.
Partial Public Class dlgNuevaFactura
#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    Private Sub RellenaDatos()
        Dim DsClientes As New DataSet
        Dim drClientes As DataRow
        ' The customer number is put into the SQL text with each single quote doubled. If several
        ' rows match, the loop leaves the last row's values on the form.
        ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", DsClientes)
        If DsClientes.Tables(0).Rows.Count > 0 Then
            For Each drClientes In DsClientes.Tables(0).Rows
                lblNombre.Text = ExtraeCampo(drClientes("Nombre"))
                lblCIF.Text = ExtraeCampo(drClientes("CIF"))
                lblCContabilidad.Text = ExtraeCampo(drClientes("Codigo"))
                lblCP.Text = ExtraeCampo(drClientes("CPostal"))
                txtCuenta.Text = ExtraeCampo(drClientes("Cuenta"))
                txtDC.Text = ExtraeCampo(drClientes("DC"))
                lblDireccion.Text = ExtraeCampo(drClientes("Direccion"))
                txtEntidad.Text = ExtraeCampo(drClientes("Entidad"))
                txtOficina.Text = ExtraeCampo(drClientes("Oficina"))
                lblPais.Text = ExtraeCampo(drClientes("Pais"))
                lblPoblacion.Text = ExtraeCampo(drClientes("Poblacion"))
                lblProvincia.Text = ExtraeCampo(drClientes("Provincia"))
                ' A stored payment form of "0" selects index 0; any other value selects index 1.
                ' Assigning a different index raises cmbFPago_SelectedIndexChanged, which shows or
                ' hides the payment-code controls and calls GenerarVencimientos.
                cmbFPago.SelectedIndex = IIf(ExtraeCampo(drClientes("FPago"), "0") = "0", 0, 1)
                lblFPago.Text = ExtraeCampo(drClientes("CPago"))
                ckDescuento.Checked = ExtraeCampo(drClientes("Descuento"), False)
                ' The discount panel is shown only when the customer has the discount flag set.
                PanelDescuento.Visible = ckDescuento.Checked
                ' Encabezado runs once for each matching row, after that row's values are on the
                ' form.
                Encabezado()

            Next
            ' The description is looked up only when the customer has a payment code. With several
            ' matches, the last description in alphabetical order stays. With none, lblDescripcion
            ' keeps its earlier text.
            If lblFPago.Text <> "" Then
                Dim DsFPago As New DataSet
                Dim drFPago As DataRow
                ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", DsFPago)
                If DsFPago.Tables(0).Rows.Count > 0 Then
                    For Each drFPago In DsFPago.Tables(0).Rows
                        lblDescripcion.Text = ExtraeCampo(drFPago(0))
                    Next
                End If
            End If
            ' Desbloquear2 is reached only when the customer exists; an unknown number goes to
            ' LimpiarCli, which disables the concept buttons instead.
            Desbloquear2()
        Else

            LimpiarCli()
        End If
    End Sub

    Private Sub GeneraTipos()
        Dim dsTipos As New DataSet
        Dim drTipos As DataRow

        ' Sorting by Defecto descending puts the default type first, so selecting index 0 picks
        ' it; the remaining types follow by Valor.
        ConsultaSQL("SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Valor", dsTipos)
        cmbTipoIVA.Items.Clear()
        If dsTipos.Tables(0).Rows.Count > 0 Then
            For Each drTipos In dsTipos.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(drTipos(0)))
            Next
            If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        End If
        ' The withholding types are loaded the same way, with the default first and selected.
        ConsultaSQL("SELECT Descripcion FROM TiposRetensionIngresos ORDER BY Defecto DESC,Valor", dsTipos)
        cmbTipoRetension.Items.Clear()
        If dsTipos.Tables(0).Rows.Count > 0 Then
            For Each drTipos In dsTipos.Tables(0).Rows
                cmbTipoRetension.Items.Add(ExtraeCampo(drTipos(0)))
            Next
            If cmbTipoRetension.Items.Count > 0 Then cmbTipoRetension.SelectedIndex = 0
        End If
    End Sub
    Private Sub RellenaSeries()
        Dim dsSeries As New DataSet
        Dim drSeries As DataRow
        ' When SeriesOcultas is set, only series whose IsVis is 1 or null are listed; a null IsVis
        ' counts as visible.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", dsSeries)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion ORDER BY Serie", dsSeries)
        End If
        cmbSerie.Items.Clear()
        cmbSerieRec.Items.Clear()
        ' Both series combos get the same list and both start on the first series.
        If dsSeries.Tables(0).Rows.Count > 0 Then
            For Each drSeries In dsSeries.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(drSeries(0)))
                cmbSerieRec.Items.Add(ExtraeCampo(drSeries(0)))
            Next
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
            If cmbSerieRec.Items.Count > 0 Then cmbSerieRec.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' FacturaRec is the series followed by the number, matched against Facturas.Codigo; series "A"
    ''' and number "000000123" give "A000000123".
    ''' </summary>
    Private Sub RellenaFacturaRec(ByVal FacturaRec As String)

        Dim DsFacturaRec As New DataSet
        Dim drFacturaRec As DataRow
        ConsultaSQL("SELECT Cliente,Fpago,Forma_Pago,Entidad,Oficina,DC,Cuenta,BaseImponible,IVA,CuotaIVA,Total FROM Facturas WHERE Codigo='" & Replace(FacturaRec, "'", "''") & "'", DsFacturaRec)
        If DsFacturaRec.Tables(0).Rows.Count > 0 Then
            For Each drFacturaRec In DsFacturaRec.Tables(0).Rows
                ' Assigning the customer number raises txtNCliente_TextChanged, which runs
                ' RellenaDatos when the number has five characters. The invoice's own payment and
                ' bank fields are assigned after this, so they replace the values RellenaDatos
                ' took from the customer.
                txtNCliente.Text = ExtraeCampo(drFacturaRec("Cliente"))
                ' The stored payment form is used directly as the combo index, with 0 as the
                ' second argument to ExtraeCampo.
                cmbFPago.SelectedIndex = ExtraeCampo(drFacturaRec("FPago"), 0)
                lblFPago.Text = ExtraeCampo(drFacturaRec("Forma_Pago"))
                txtEntidad.Text = ExtraeCampo(drFacturaRec("Entidad"))
                txtOficina.Text = ExtraeCampo(drFacturaRec("Oficina"))
                txtDC.Text = ExtraeCampo(drFacturaRec("DC"))
                txtCuenta.Text = ExtraeCampo(drFacturaRec("Cuenta"))
                lblBaseRec.Text = ExtraeCampo(drFacturaRec("BaseImponible"))
                lblTipoIVARec.Text = ExtraeCampo(drFacturaRec("IVA"), 0)
                ' The VAT amount and the total are shown with two decimals, so 12.5 displays as
                ' "12.50". The base amount is shown unformatted.
                lblCuotaRec.Text = Format(ExtraeCampo(drFacturaRec("CuotaIVA"), 0), "0.00")
                lblTotalRec.Text = Format(ExtraeCampo(drFacturaRec("Total"), 0), "0.00")
            Next

            ' The VAT combo goes back to its first entry, the default type.
            If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
            DsFacturaRec = New DataSet
            ' This second customer query fills only the name and address labels. The bank fields
            ' keep the invoice's values.
            ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", DsFacturaRec)

            If DsFacturaRec.Tables(0).Rows.Count > 0 Then
                For Each drFacturaRec In DsFacturaRec.Tables(0).Rows
                    lblNombre.Text = ExtraeCampo(drFacturaRec("Nombre"))
                    lblCIF.Text = ExtraeCampo(drFacturaRec("CIF"))
                    lblCContabilidad.Text = ExtraeCampo(drFacturaRec("Codigo"))
                    lblCP.Text = ExtraeCampo(drFacturaRec("CPostal"))
                    lblDireccion.Text = ExtraeCampo(drFacturaRec("Direccion"))
                    lblPais.Text = ExtraeCampo(drFacturaRec("Pais"))
                    lblPoblacion.Text = ExtraeCampo(drFacturaRec("Poblacion"))
                    lblProvincia.Text = ExtraeCampo(drFacturaRec("Provincia"))

                Next
                If lblFPago.Text <> "" Then
                    Dim DsFPago As New DataSet
                    Dim drFPago As DataRow
                    ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", DsFPago)
                    If DsFPago.Tables(0).Rows.Count > 0 Then
                        For Each drFPago In DsFPago.Tables(0).Rows
                            lblDescripcion.Text = ExtraeCampo(drFPago(0))
                        Next
                    End If
                End If
                With Tabla
                    Dim Elemento As ListViewItem

                    ' Adds one text-only line naming the invoice being corrected, with its
                    ' remaining columns left empty. It replaces any earlier such line.
                    .Items.RemoveByKey("Rectificar")
                    ' Items.Add(1) puts "1" in the first column. Ten empty or text subitems
                    ' follow, one for each remaining column.
                    Elemento = .Items.Add(1)
                    Elemento.Name = "Rectificar"
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("Rectificar Factura " & cmbSerieRec.Text & txtFacturaRec.Text)
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento.SubItems.Add("")
                    Elemento = Nothing
                End With

            End If
        Else
            ' An unknown invoice clears the correction fields and the customer data together.
            LimpiarRec()
        End If

    End Sub

    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        FormatoTextBox(sender, 1)
        ' Only exactly five characters trigger a lookup. Any other length, including an empty box,
        ' clears the customer labels and disables the concept buttons.
        If Len(txtNCliente.Text) = 5 Then
            RellenaDatos()
        Else
            LimpiarCli()
        End If

    End Sub

    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        ' Pads the number to five digits, so "42" becomes "00042". The changed text then raises
        ' TextChanged, which loads the customer.
        If txtNCliente.Text <> "" Then txtNCliente.Text = Format(CLng(txtNCliente.Text), "00000")
    End Sub

    Private Sub txtFacturaRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacturaRec.TextChanged

        FormatoTextBox(sender, 56)
        ' The lookup needs nine characters and a selected correction series, because the series
        ' text is prefixed to the number.
        If Len(txtFacturaRec.Text) = 9 And cmbSerieRec.SelectedIndex >= 0 Then
            RellenaFacturaRec(cmbSerieRec.Text & txtFacturaRec.Text)
        Else
            LimpiarRec()
        End If

    End Sub

    ''' <summary>
    ''' Clears the correction amounts, the marker line and the customer. Emptying a non-empty
    ''' txtNCliente raises its TextChanged handler, which then runs LimpiarCli. Payment and bank
    ''' fields are left as they are.
    ''' </summary>
    Private Sub LimpiarRec()
        Tabla.Items.RemoveByKey("Rectificar")
        lblBaseRec.Text = ""
        lblTipoIVARec.Text = ""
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
    ''' Resets only the customer labels and the controls that depend on having a customer. The
    ''' discount panel is hidden and Encabezado runs again. Payment and bank fields are kept.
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
        btnAñadir.Enabled = False
        btnAñadirAlbaran.Enabled = False
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
        FormasPago.Enabled = False

        ckDescuento.Checked = False
        PanelDescuento.Visible = ckDescuento.Checked

        Encabezado()

    End Sub
    ''' <summary>
    ''' Resets the whole dialog for a new invoice. Emptying txtFacturaRec and txtNCliente raises
    ''' their TextChanged handlers, which run LimpiarRec and LimpiarCli. Setting cmbFPago to index 0
    ''' hides the payment-code controls.
    ''' </summary>
    Private Sub limpiar()
        txtNumero.Tag = ""
        dpFecha.Value = Now()
        txtFacturaRec.Text = ""
        lblBaseRec.Text = ""
        lblTipoIVARec.Text = ""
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
        cmbFPago.SelectedIndex = 0
        lblFPago.Text = ""
        lblDescripcion.Text = ""
        txtEntidad.Text = ""
        txtOficina.Text = ""
        txtDC.Text = ""
        txtCuenta.Text = ""
        txtDescuento.Text = ""
        ' GeneraTipos reloads both rate combos and selects their default entries again.
        GeneraTipos()
        Tabla.Items.Clear()
        ' ReDim leaves AlbaranesIn with a single element at index 0.
        ReDim AlbaranesIn(0)
        dgVencimientos2.Rows.Clear()
        Encabezado()
    End Sub

    Private Sub cmbFPago_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFPago.SelectedIndexChanged
        ' Index 1 shows the payment code, its description, the label and the change button. Either
        ' way, GenerarVencimientos runs again for the current payment form.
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

    Private Sub cmbFPago_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFPago.KeyUp
        ' Enter on the payment combo moves the focus to the bank entity box.
        If e.KeyCode = Keys.Enter Then SetFocus2(txtEntidad)
    End Sub

    Private Sub txtNCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        ' Right arrow jumps to the customer search button; Enter skips straight to the
        ' observations box.
        If e.KeyCode = Keys.Right Then btnBuscar.Focus()
        If e.KeyCode = Keys.Enter Then txtObservaciones.Focus()
    End Sub

    Private Sub txtFacturaRec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacturaRec.KeyDown
        If e.KeyCode = Keys.Right Then btnBuscarFac.Focus()
        ' Right arrow jumps to the invoice search button; Enter is passed on through SendEnter.
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Sub dlgNuevaFactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Each shortcut first checks that the matching button is enabled, so the keys follow the
        ' same state as the buttons.
        Select Case e.KeyCode
            Case Keys.F2
                If btnNuevo.Enabled Then Nueva()
            Case Keys.F3
                If btnModFactura.Enabled Then Modificar()
            Case Keys.F4
                If btnGuardar.Enabled Then Guardar()
            Case Keys.Escape
                ' Escape cancels while the cancel button is enabled and otherwise closes the
                ' dialog.
                If btnCancelar.Enabled Then Cancelar() Else Close()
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
                ' Enter inside txtObservaciones is not sent on through SendEnter, so the key is
                ' left to that box.
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                SendEnter(Me)
        End Select

    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If Tabla.SelectedItems.Count > 0 Then
            Dim Resp
            Resp = MsgBox("¿Desea eliminar los conceptos seleccionados?", MsgBoxStyle.YesNo)
            If Resp = MsgBoxResult.Yes Then

                ' Always removes the first selected item until none remain, because each removal
                ' changes the selection collection.
                While Tabla.SelectedItems.Count > 0
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                End While

            End If
        End If

        ' Calcular(1) runs on every click, even when nothing was selected or the user answered No.
        Calcular(1)
    End Sub

End Class
