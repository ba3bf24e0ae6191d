' Keeps the goods-receipt form's entry fields in step with the database and lets the user edit an
' article's prices. Supplier code boxes look up the supplier name on each change and on leaving
' the box. A selected line in lstEntradas can be copied back into the entry fields for editing. A
' price dialog is filled from the Articulos row and, on OK, writes the values back to that row and
' to the price labels. The form runs its queries through ConsultaSQL and EjecutaSQL, doubling
' single quotes in each code so it stays inside the SQL string literal. Shared flags such as
' ModificarConcepto, UsarTallas, UsarEnvases and VersionTPV steer which fields are filled.
Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        Dim Datos As DataSet, Fila As DataRow
        'Damos formato al Textbox
        FormatoTextBox(sender, 1)
        ' The name is looked up only when the code is exactly five characters long, the width that
        ' the LostFocus handler pads to. Any other length clears the label.
        If Len(sender.Text) = 5 Then
            Datos = New DataSet
            ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                ' If several rows match, each one overwrites the label, so the last row returned
                ' is the one shown.
                For Each Fila In Datos.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                Next
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The Right arrow moves to the supplier search button. Enter goes on through SendEnter, whose
    ''' effect is not shown here.
    ''' </summary>
    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        If e.KeyCode = Keys.Right Then
            btnBuscaProveedor.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub txtProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.LostFocus
        'Pasamos Proveedor a Número
        If txtProveedor.Text <> "" Then
            ' Pads the code to five digits, so "42" becomes "00042". A value of zero or less, such
            ' as "0", is cleared on the next line, and a six-digit number stays six long and so
            ' fails the length test below.
            txtProveedor.Text = Format(CLng(txtProveedor.Text), "00000")
            If CLng(txtProveedor.Text) <= 0 Then txtProveedor.Text = ""
        End If

        Dim Datos As New DataSet, Fila As DataRow

        ' Repeats the lookup from the TextChanged handler on the padded code, so the label matches
        ' the final text.
        If Len(txtProveedor.Text) = 5 Then
            ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                Next
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    Private Sub frmEntradas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The control box is switched off again on every resize.
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Returns the description of the first Envases row that matches both the article code and the
    ''' package code, or "" when no row matches.
    ''' </summary>
    Private Function DescripcionEnvase(ByVal CodArticulo As String, ByVal CodEnvase As String) As String
        Dim Datos As New DataSet, Fila As DataRow

        ConsultaSQL("SELECT Descripcion FROM Envases WHERE CodArticulo='" & Replace(CodArticulo, "'", "''") & "' AND CodEnvase='" & Replace(CodEnvase, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila In Datos.Tables(0).Rows
                DescripcionEnvase = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                ' Only the first row is used, even if several match.
                Exit For
            Next
        Else
            Return ""
        End If

    End Function

    Private Sub btnModConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModConcepto.Click
        ' Edit mode is entered only when exactly one line is selected, which is the same case in
        ' which lstEntradas_SelectedIndexChanged enables this button.
        If lstEntradas.SelectedItems.Count = 1 Then
            ' The list and the remove and modify buttons stay disabled while the line is being
            ' edited. ImageIndex 5 changes the icon on the add button for this mode.
            ModificarConcepto = True
            lstEntradas.Enabled = False
            btnModConcepto.Enabled = False
            btnQuitar.Enabled = False
            btnAñadir.ImageIndex = 5
            If lstEntradas.SelectedItems.Count > 0 Then
                ' The subitems are read by fixed column positions. The entry fields therefore
                ' depend on the column order of lstEntradas: the code is in 0, the warehouse in 7,
                ' the size group in 4, the price in 11, the PVP in 19, and so on.
                txtCodArticulo.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(0).Text
                txtCantidad.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(cCantidadCargo.Index).Text
                txtCantidadSinCargo.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(cCantidadSinCargo.Index).Text
                cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(lstEntradas.SelectedItems.Item(0).SubItems.Item(7).Text)
                ' When the stored warehouse is not in the combo, FindStringExact gives -1, so the
                ' first warehouse is chosen instead, provided there is one.
                If cbAlmacen.SelectedIndex < 0 And cbAlmacen.Items.Count > 0 Then cbAlmacen.SelectedIndex = 0
                lblCodArticulo.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(2).Text
                lblCdArticulo.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(3).Text
                GrupoTallas = lstEntradas.SelectedItems.Item(0).SubItems.Item(4).Text
                ' A three-character size group turns size handling on. Any other length leaves
                ' UsarTallas as it already was.
                If Len(GrupoTallas) = 3 Then UsarTallas = True
                If UsarTallas Then cmbTalla.SelectedIndex = cmbTalla.FindStringExact(lstEntradas.SelectedItems.Item(0).SubItems.Item(5).Text)
                ' The weight and price-per-gram columns are copied only when the weight panel is
                ' showing and VersionTPV is 4.
                If PanelPeso.Visible And VersionTPV = 4 Then
                    txtPeso.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(9).Text
                    txtPrecioGramo.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(10).Text
                End If
                txtPrecio.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(11).Text
                txtDescuento.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(12).Text
                If UsarEnvases Then cmbEnvase.SelectedIndex = cmbEnvase.FindStringExact(lstEntradas.SelectedItems.Item(0).SubItems.Item(14).Text)
                txtBeneficio.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(18).Text
                txtPVP.Text = lstEntradas.SelectedItems.Item(0).SubItems.Item(19).Text
            End If
        End If
    End Sub

    Private Sub cmbEnvase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEnvase.SelectedIndexChanged
        Dim Datos As DataSet, Fila As DataRow
        If UsarEnvases Then
            Datos = New DataSet
            ' The CASE picks the sale price that matches the article's PrecioActual: '1', '2' or
            ' '3' select PVP1 to PVP3, and anything else, including no Articulos match, selects
            ' PVP.
            ConsultaSQL("SELECT PreciosEnvases.BaseImpCompra,PreciosEnvases.BeneficioPor,CASE Articulos.PrecioActual WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 ELSE PreciosEnvases.PVP END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND PreciosEnvases.CodEnvase='" & Replace(cmbEnvase.Text, "'", "''") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    ' The margin percentage is rounded to three decimals. The PVP is formatted
                    ' with the sale-decimals mask DecimVenta.
                    txtBeneficio.Text = Math.Round(ExtraeCampo(Fila.Item("BeneficioPor"), 0, "dd/MM/yy"), 3)
                    txtPVP.Text = Format(CDbl(ExtraeCampo(Fila.Item("PVP"), 0, "dd/MM/yy")), DecimVenta)
                Next
            End If
        End If
        ' UltimoPrecio is called even when packages are off or no price row was found.
        UltimoPrecio()
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub lstEntradas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEntradas.SelectedIndexChanged
        ' More than one selected line can be removed but not edited, one line allows both, and
        ' none allows neither.
        If lstEntradas.SelectedItems.Count > 1 Then
            btnQuitar.Enabled = True
            btnModConcepto.Enabled = False
        ElseIf lstEntradas.SelectedItems.Count = 1 Then
            btnQuitar.Enabled = True
            btnModConcepto.Enabled = True
        Else
            btnQuitar.Enabled = False
            btnModConcepto.Enabled = False
        End If
    End Sub

    Private Sub lstEntradas_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstEntradas.ColumnClick
        ' The sorter is attached only while the sort runs and is removed afterwards. While
        ' ListViewItemSorter is set, the ListView would also re-sort items as they are added.
        lstEntradas.ListViewItemSorter = OrdenarFilas
        OrdenarListView(e.Column, lstEntradas, OrdenarFilas)
        lstEntradas.ListViewItemSorter = Nothing
    End Sub

    Private Sub btnModPrecios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModPrecios.Click
        Dim Datos As DataSet, Fila As DataRow, dlg As dlgPreciosArticulos
        Dim DatosIVA As DataSet, FilaIVA As DataRow

        ' Price editing does nothing at all when VersionTPV is 3.
        If VersionTPV <> 3 Then
            'Tiene que seleccionar un artículo
            If Len(lblCodArtPrecios.Text) = 6 Then
                Datos = New DataSet
                ConsultaSQL("SELECT * FROM Articulos WHERE CodArticulo='" & Replace(lblCodArtPrecios.Text, "'", "''") & "'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    For Each Fila In Datos.Tables(0).Rows
                        ' In version 4, articles flagged UsarPrecios (multi-price) are refused
                        ' before the dialog is built.
                        If VersionTPV = 4 And ExtraeCampo(Fila("UsarPrecios"), False, "dd/MM/yy") Then
                            MsgBox("No se puede modificar el precio de un artículo multiprecio", vbInformation)
                            Exit Sub
                        End If
                        dlg = New dlgPreciosArticulos
                        ' Bloq stays True while the dialog fields are filled and is set back to
                        ' False just before the dialog is shown.
                        dlg.Bloq = True
                        If VersionTPV = 4 And ExtraeCampo(Fila("UsarPeso"), False, "dd/MM/yy") Then
                            dlg.PanelPeso.Visible = True
                            dlg.txtPeso.Text = ExtraeCampo(Fila("Peso"), 0, "dd/MM/yy")
                            dlg.txtCosteGramos.Text = ExtraeCampo(Fila("CostePeso"), 0, "dd/MM/yy")
                        Else
                            dlg.PanelPeso.Visible = False
                            dlg.txtPeso.Text = ""
                            dlg.txtCosteGramos.Text = ""
                        End If
                        dlg.txtPrecio.Text = Format(ExtraeCampo(Fila("Precio"), 0, "dd/MM/yy"), DecimVenta)
                        dlg.txtCosteCompras.Text = Format(ExtraeCampo(Fila("CosteR"), 0, "dd/MM/yy"), DecimVenta)
                        dlg.txtCompra.Text = Format(ExtraeCampo(Fila("Coste"), 0, "dd/MM/yy"), DecimVenta)
                        ' The PVP shown in the dialog comes from the column chosen by
                        ' PrecioActual, using the same 1/2/3/else mapping as the package price
                        ' query.
                        Select Case ExtraeCampo(Fila("PrecioActual"), "0", "dd/MM/yy")
                            Case "1"
                                dlg.txtPVP.Text = Format(ExtraeCampo(Fila("PVP1"), 0, "dd/MM/yy"), DecimVenta)
                            Case "2"
                                dlg.txtPVP.Text = Format(ExtraeCampo(Fila("PVP2"), 0, "dd/MM/yy"), DecimVenta)
                            Case "3"
                                dlg.txtPVP.Text = Format(ExtraeCampo(Fila("PVP3"), 0, "dd/MM/yy"), DecimVenta)
                            Case Else
                                dlg.txtPVP.Text = Format(ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy"), DecimVenta)
                        End Select
                        dlg.txtBeneficio1.Text = Format(ExtraeCampo(Fila("Beneficio"), 0, "dd/MM/yy"), "0.00")
                        ' The margin amount is derived from the purchase cost and the percentage.
                        ' For example, a cost of 10 and 25% gives 10 × 25 / 100 = 2.5 before
                        ' DecimVenta formatting. A zero percentage gives 0.
                        If CDbl(dlg.txtBeneficio1.Text) <> 0 Then dlg.txtBeneficio.Text = Format(CDbl(dlg.txtCosteCompras.Text) * (CDbl(dlg.txtBeneficio1.Text) / 100), DecimVenta) Else dlg.txtBeneficio.Text = 0
                        dlg.txtImpuestos.Text = Format(ExtraeCampo(Fila("Impuestos"), 0, "dd/MM/yy"), DecimVenta)
                        dlg.txtRecargoCompras.Text = Format(ExtraeCampo(Fila("Recargo"), 0, "dd/MM/yy"), DecimVenta)
                        dlg.txtImpuestosCompras.Text = Format(ExtraeCampo(Fila("ImpuestosR"), 0, "dd/MM/yy"), DecimVenta)

                        'Tipo IVA ventas
                        DatosIVA = New DataSet
                        ' Defecto DESC puts the default VAT types first, so the preselected index
                        ' 0 is a default one until the article's own rate is matched below.
                        ConsultaSQL("SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Recargo,Valor", DatosIVA)
                        dlg.cmbTipoIVA.Items.Clear()
                        If DatosIVA.Tables(0).Rows.Count > 0 Then
                            For Each FilaIVA In DatosIVA.Tables(0).Rows
                                dlg.cmbTipoIVA.Items.Add(ExtraeCampo(FilaIVA(0), "", "dd/MM/yy"))
                            Next
                            If dlg.cmbTipoIVA.Items.Count > 0 Then dlg.cmbTipoIVA.SelectedIndex = 0
                        End If

                        'Tipo IVA compras
                        ConsultaSQL("SELECT Descripcion FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", DatosIVA)
                        dlg.cmbTipoIVACompras.Items.Clear()
                        If DatosIVA.Tables(0).Rows.Count > 0 Then
                            For Each FilaIVA In DatosIVA.Tables(0).Rows
                                dlg.cmbTipoIVACompras.Items.Add(ExtraeCampo(FilaIVA(0), "", "dd/MM/yy"))
                            Next
                            If dlg.cmbTipoIVACompras.Items.Count > 0 Then dlg.cmbTipoIVACompras.SelectedIndex = 0
                        End If

                        ' The combos are set to the description that matches the stored rates,
                        ' with non-numeric text treated as 0. If no description matches,
                        ' FindStringExact returns -1 and the combo ends up with no selection.
                        dlg.cmbTipoIVA.SelectedIndex = dlg.cmbTipoIVA.FindStringExact(SeleccionaIVA(CDbl(IIf(IsNumeric(dlg.txtImpuestos.Text), dlg.txtImpuestos.Text, "0")), "0"))
                        dlg.cmbTipoIVACompras.SelectedIndex = dlg.cmbTipoIVACompras.FindStringExact(SeleccionaIVACompras(CDbl(IIf(IsNumeric(dlg.txtImpuestosCompras.Text), dlg.txtImpuestosCompras.Text, "0")), CDbl(IIf(IsNumeric(dlg.txtRecargoCompras.Text), dlg.txtRecargoCompras.Text, "0"))))
                        dlg.Bloq = False
                        dlg.Owner = Me
                        If dlg.ShowDialog = DialogResult.OK Then
                            ' Each number goes through TextoNumerico with "0" as its fallback and
                            ' is written with Str, which always uses a period as the decimal
                            ' point, whatever the regional settings.
                            EjecutaSQL("UPDATE Articulos SET CosteR='" & Str(CDbl(TextoNumerico(dlg.txtCosteCompras.Text, "0", -1))) & _
                                       "',CostePeso='" & Str(CDbl(TextoNumerico(dlg.txtCosteGramos.Text, "0", -1))) & _
                                       "',Peso='" & Str(CDbl(TextoNumerico(dlg.txtPeso.Text, "0", -1))) & _
                                       "',ImpuestosR='" & Str(CDbl(TextoNumerico(dlg.txtImpuestosCompras.Text, "0", -1))) & _
                                       "',Recargo='" & Str(CDbl(TextoNumerico(dlg.txtRecargoCompras.Text, "0", -1))) & _
                                       "',Coste='" & Str(CDbl(TextoNumerico(dlg.txtCompra.Text, "0", -1))) & _
                                       "',Beneficio='" & Str(CDbl(TextoNumerico(dlg.txtBeneficio1.Text, "0", -1))) & _
                                       "',Precio='" & Str(CDbl(TextoNumerico(dlg.txtPrecio.Text, "0", -1))) & _
                                       "',Impuestos='" & Str(CDbl(TextoNumerico(dlg.txtImpuestos.Text, "0", -1))) & _
                                       "'," & IIf(ExtraeCampo(Fila("PrecioActual"), "0", "dd/MM/yy") = "0", "PVP", "PVP" & ExtraeCampo(Fila("PrecioActual"), "0", "dd/MM/yy")) & _
                                       "='" & Str(CDbl(TextoNumerico(dlg.txtPVP.Text, "0", -1))) & _
                                       "' WHERE CodArticulo='" & Replace(lblCodArtPrecios.Text, "'", "''") & "'", True)
                            ' After a successful save, the summary labels show the dialog's
                            ' values. The line price field takes the purchase cost without VAT.
                            lblCosteSinIva.Text = dlg.txtCosteCompras.Text
                            lblIvaCompra.Text = dlg.cmbTipoIVACompras.Text
                            lblCosteIvaInc.Text = dlg.txtCompra.Text
                            lblBeneficioPor.Text = dlg.txtBeneficio1.Text
                            lblBeneficio.Text = dlg.txtBeneficio.Text
                            lblPVPSinIva.Text = dlg.txtPrecio.Text
                            lblIvaVenta.Text = dlg.cmbTipoIVA.Text
                            lblPVPIvaInc.Text = dlg.txtPVP.Text
                            txtPrecio.Text = dlg.txtCosteCompras.Text
                            If VersionTPV = 4 Then
                                txtPeso.Text = dlg.txtPeso.Text
                                txtPrecioGramo.Text = dlg.txtCosteGramos.Text
                            End If
                        End If
                        ' Only the first matching article row is processed.
                        Exit For
                    Next
                Else
                    MsgBox("No existe el articulo especificado", vbInformation)
                End If
            Else
                MsgBox("No existe el articulo especificado", vbInformation)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Finds the sale VAT description for a rate value and a surcharge, treating a NULL surcharge
    ''' in the table as 0. It returns "" when the value is empty or no type matches.
    ''' </summary>
    Private Function SeleccionaIVA(ByVal Valor As Object, Optional ByVal Recargo As Object = "") As String
        Dim Datos As DataSet, Fila As DataRow

        'Comprobamos si hay valor
        If CStr(Valor) = "" Then Return ""

        'Buscamos el tipo de IVA
        Datos = New DataSet
        ' A numeric surcharge, such as the "0" passed from btnModPrecios_Click, must match
        ' exactly. A non-numeric one, including the default "", is matched against 0.
        If IsNumeric(Recargo) Then
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", Datos)
        Else
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", Datos)
        End If
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila In Datos.Tables(0).Rows
                ' Returns the first matching description.
                Return ExtraeCampo(Fila(0), "", "dd/MM/yy")
            Next
        Else
            Return ""
        End If
    End Function

End Class
