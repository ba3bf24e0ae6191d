' Supports the order-entry form's supplier lookup, line editing and price editing. The supplier
' box shows the supplier's name once it holds a five-character code. Selecting exactly one row of
' lstEntradas lets its subitems be copied back into the entry controls, and choosing a container
' refills margin and sale price from PreciosEnvases. btnModPrecios opens dlgPreciosArticulos
' filled from Articulos and writes the accepted values back to the table and to the form's summary
' labels. Form-level state such as ModificarConcepto, UsarTallas, UsarEnvases, GrupoTallas and
' VersionTPV decides which controls are filled, and helpers like SeleccionaIVA turn stored rates
' into descriptions matched against combo box text.
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        FormatoTextBox(sender, 1)
        'Buscamos el nombre del proveedor:
        If Len(sender.Text) = 5 Then
            ' The lookup runs only at exactly five characters, the width LostFocus pads codes to;
            ' any other length blanks the label so a partly typed code never keeps an older
            ' supplier's name.
            Dim ds As New DataSet, dRow As DataRow
            ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' If several rows share the code, each one overwrites the label, so the last row
                ' in Nombre order is what stays shown.
                For Each dRow In ds.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(dRow(0), "", "dd/MM/yy")
                Next
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        ' Right arrow jumps to the search button, while Enter is handed to SendEnter with this
        ' form.
        If e.KeyCode = Keys.Right Then
            btnBuscaProveedor.Focus()
        End If

        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Sub txtProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.LostFocus
        If txtProveedor.Text <> "" Then
            ' The text must be numeric here, since CLng raises an exception otherwise. Padding
            ' gives "42" → "00042"; "0" becomes "00000", whose value 0 fails the next test and is
            ' blanked, as is any negative code.
            txtProveedor.Text = Format(CLng(txtProveedor.Text), "00000")
            If CLng(txtProveedor.Text) <= 0 Then
                txtProveedor.Text = ""
            End If
        End If
        'Buscamos el nombre del proveedor:
        Dim ds As New DataSet, dRow As DataRow
        ' The name lookup is repeated here so the label follows the final padded code even when
        ' padding left the text unchanged and TextChanged did not fire again.
        If Len(txtProveedor.Text) = 5 Then
            ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & txtProveedor.Text & "' ORDER BY Nombre", ds)

            If ds.Tables(0).Rows.Count > 0 Then
                For Each dRow In ds.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(dRow(0), "", "dd/MM/yy")
                Next
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    Private Sub frmEntradas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Runs on every resize, so the title-bar buttons stay hidden whatever size or state the
        ' form takes.
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Returns the Descripcion of the first row matching both codes, or "" when there is none;
    ''' single quotes in either code are doubled before they go into the query.
    ''' </summary>
    Private Function DescripcionEnvase(ByVal CodArticulo As String, ByVal CodEnvase As String) As String
        Dim dsPrecios As New DataSet, dRow As DataRow
        ConsultaSQL("SELECT Descripcion FROM Envases WHERE CodArticulo='" & Replace(CodArticulo, "'", "''") & "' AND CodEnvase='" & Replace(CodEnvase, "'", "''") & "'", dsPrecios)

        If dsPrecios.Tables(0).Rows.Count > 0 Then
            For Each dRow In dsPrecios.Tables(0).Rows
                ' Returning inside the loop means only the first row is ever read.
                Return (ExtraeCampo(dRow(0), "", "dd/MM/yy"))
            Next
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Puts one selected line into edit mode: the list and the modify/remove buttons are locked so
    ''' the selection cannot change mid-edit, and the add button's image switches to index 5.
    ''' Subitems map by column: 0 code, 1 quantity, 2 and 3 labels, 4 size group, 5 size, 7
    ''' warehouse, 9 and 10 weight fields, 11 price, 12 discount, 14 container, 18 margin, 19 sale
    ''' price.
    ''' </summary>
    Private Sub btnModConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModConcepto.Click
        Dim Ind As Integer
        If lstEntradas.SelectedItems.Count <> 1 Then Exit Sub
        ModificarConcepto = True
        'En el control ListView cargamos los atributos del artículo que va a ser modificado
        lstEntradas.Enabled = False
        btnModConcepto.Enabled = False
        btnQuitar.Enabled = False
        btnAñadir.ImageIndex = 5 'Actualizar
        Ind = 0
        If lstEntradas.SelectedItems.Count > 0 Then
            txtCodArticulo.Text = lstEntradas.SelectedItems(Ind).SubItems(0).Text
            txtCantidad.Text = lstEntradas.SelectedItems(Ind).SubItems(1).Text
            'Del almacen solo cargamos el ID
            cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(lstEntradas.SelectedItems(Ind).SubItems(7).Text)
            ' FindStringExact gives -1 when the stored warehouse text is not in the list; in that
            ' case the first warehouse is chosen, provided the list has any.
            If cbAlmacen.SelectedIndex < 0 And cbAlmacen.Items.Count > 0 Then
                cbAlmacen.SelectedIndex = 0
            End If
            'Solo asignamos el valor al Codigo de Barras para que aparezca el lbl y no vuelva a tener el mismo valor (-1)
            lblCodArticulo.Text = lstEntradas.SelectedItems(Ind).SubItems(2).Text
            lblCdArticulo.Text = lstEntradas.SelectedItems(Ind).SubItems(3).Text
            GrupoTallas = lstEntradas.SelectedItems(Ind).SubItems(4).Text
            ' A three-character size group turns UsarTallas on; other lengths leave it at whatever
            ' value it already had.
            If Len(GrupoTallas) = 3 Then
                UsarTallas = True
            End If

            If UsarTallas Then cmbTalla.SelectedIndex = cmbTalla.FindStringExact(lstEntradas.SelectedItems(Ind).SubItems(5).Text)
            ' Weight and price-per-gram are loaded only when the weight panel is showing and
            ' VersionTPV is 4.
            If PanelPeso.Visible And VersionTPV = 4 Then
                txtPeso.Text = lstEntradas.SelectedItems(Ind).SubItems(9).Text
                txtPrecioGramo.Text = lstEntradas.SelectedItems(Ind).SubItems(10).Text
            End If
            txtPrecio.Text = lstEntradas.SelectedItems(Ind).SubItems(11).Text
            txtDescuento.Text = lstEntradas.SelectedItems(Ind).SubItems(12).Text
            ' Changing the container can fire cmbEnvase_SelectedIndexChanged, which refills margin
            ' and sale price from PreciosEnvases; assigning those two fields afterwards leaves the
            ' line's own stored values on screen.
            If UsarEnvases Then cmbEnvase.SelectedIndex = cmbEnvase.FindStringExact(lstEntradas.SelectedItems(Ind).SubItems(14).Text)

            txtBeneficio.Text = lstEntradas.SelectedItems(Ind).SubItems(18).Text
            txtPVP.Text = lstEntradas.SelectedItems(Ind).SubItems(19).Text
        End If
    End Sub

    ''' <summary>
    ''' The sale price column is picked from Articulos.PrecioActual: '1', '2' or '3' select PVP1 to
    ''' PVP3, and anything else, including a NULL from the outer join when no article row matches,
    ''' selects PVP. UltimoPrecio is called whether or not containers are in use.
    ''' </summary>
    Private Sub cmbEnvase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnvase.SelectedIndexChanged
        Dim dsPrecios As DataSet, dRow As DataRow
        If UsarEnvases Then
            dsPrecios = New DataSet
            ConsultaSQL("SELECT PreciosEnvases.BaseImpCompra,PreciosEnvases.BeneficioPor,CASE Articulos.PrecioActual WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 ELSE PreciosEnvases.PVP END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND PreciosEnvases.CodEnvase='" & Replace(cmbEnvase.Text, "'", "''") & "'", dsPrecios)

            If dsPrecios.Tables(0).Rows.Count > 0 Then
                For Each dRow In dsPrecios.Tables(0).Rows
                    ' Margin is rounded to three decimals, e.g. 33.33333 becomes 33.333, while the
                    ' sale price is formatted with DecimVenta.
                    txtBeneficio.Text = Math.Round(ExtraeCampo(dRow("BeneficioPor"), 0, "dd/MM/yy"), 3)
                    txtPVP.Text = Format(CDbl(ExtraeCampo(dRow("PVP"), 0, "dd/MM/yy")), DecimVenta)
                Next
            End If
        End If
        UltimoPrecio()
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub lstEntradas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEntradas.SelectedIndexChanged
        ' Remove works on any non-empty selection, but modify only on exactly one row, matching
        ' the guard at the top of btnModConcepto_Click.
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
        ' The sorter is attached only for the sort call and then removed, so the list is not kept
        ' sorted automatically afterwards.
        lstEntradas.ListViewItemSorter = OrdenarFilas
        OrdenarListView(e.Column, lstEntradas, OrdenarFilas)
        lstEntradas.ListViewItemSorter = Nothing
    End Sub

    Private Sub btnModPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModPrecios.Click
        'Si el TPVs es CONTABILIDAD sale del sub
        If VersionTPV = 3 Then Exit Sub
        'Comprobamos que el artículo existe
        If Len(lblCodArtPrecios.Text) = 6 Then
            Dim vArticulos As New DataSet, dEntRow As DataRow, Result As String, dRow As DataRow
            ' Reached only for a six-character code. In version 4, an article flagged UsarPrecios
            ' is refused before the dialog opens.
            ConsultaSQL("SELECT * FROM Articulos WHERE CodArticulo='" & Replace(lblCodArtPrecios.Text, "'", "''") & "'", vArticulos)
            If vArticulos.Tables(0).Rows.Count > 0 Then
                For Each dEntRow In vArticulos.Tables(0).Rows
                    'No permitimos modificar el precio de multiprecios
                    If VersionTPV = 4 And ExtraeCampo(dEntRow("UsarPrecios"), False, "dd/MM/yy") Then
                        MsgBox("No se puede modificar el precio de un artículo multiprecio", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    Dim dlgPreciosArticulos As New dlgPreciosArticulos

                    'Bloqueamos todos los objetos incluso los Labels para que no lance los eventos
                    dlgPreciosArticulos.Bloq = True
                    'Ocultamos lo opción de precio por peso si no la tiene activada el artículo
                    If VersionTPV = 4 And ExtraeCampo(dEntRow("UsarPeso"), False, "dd/MM/yy") Then
                        dlgPreciosArticulos.PanelPeso.Visible = True
                        dlgPreciosArticulos.txtPeso.Text = ExtraeCampo(dEntRow("Peso"), 0, "dd/MM/yy")
                        dlgPreciosArticulos.txtCosteGramos.Text = ExtraeCampo(dEntRow("CostePeso"), 0, "dd/MM/yy")
                    Else
                        dlgPreciosArticulos.PanelPeso.Visible = False
                        dlgPreciosArticulos.txtPeso.Text = ""
                        dlgPreciosArticulos.txtCosteGramos.Text = ""
                    End If
                    dlgPreciosArticulos.txtPrecio.Text = Format(ExtraeCampo(dEntRow("Precio"), 0, "dd/MM/yy"), DecimVenta)
                    dlgPreciosArticulos.txtCosteCompras.Text = Format(ExtraeCampo(dEntRow("CosteR"), 0, "dd/MM/yy"), DecimVenta)
                    dlgPreciosArticulos.txtCompra.Text = Format(ExtraeCampo(dEntRow("Coste"), 0, "dd/MM/yy"), DecimVenta)
                    ' A missing PrecioActual defaults to "0", which shows the plain PVP column;
                    ' "1" to "3" show PVP1 to PVP3.
                    Result = ExtraeCampo(dEntRow("PrecioActual"), "0", "dd/MM/yy")
                    If Result = "1" Then
                        dlgPreciosArticulos.txtPVP.Text = Format(ExtraeCampo(dEntRow("PVP1"), 0, "dd/MM/yy"), DecimVenta)
                    ElseIf Result = "2" Then
                        dlgPreciosArticulos.txtPVP.Text = Format(ExtraeCampo(dEntRow("PVP2"), 0, "dd/MM/yy"), DecimVenta)
                    ElseIf Result = "3" Then
                        dlgPreciosArticulos.txtPVP.Text = Format(ExtraeCampo(dEntRow("PVP3"), 0, "dd/MM/yy"), DecimVenta)
                    Else
                        dlgPreciosArticulos.txtPVP.Text = Format(ExtraeCampo(dEntRow("PVP"), 0, "dd/MM/yy"), DecimVenta)
                    End If
                    dlgPreciosArticulos.txtBeneficio1.Text = Format(ExtraeCampo(dEntRow("Beneficio"), 0, "dd/MM/yy"), "0.00")
                    ' The margin amount is cost times percentage over 100, e.g. CosteR 10.00 with
                    ' Beneficio 25.00 gives 2.50. A zero percentage, formatted as "0.00", skips
                    ' the product and shows 0.
                    If dlgPreciosArticulos.txtBeneficio1.Text <> 0 Then
                        dlgPreciosArticulos.txtBeneficio.Text = Format(CDbl(dlgPreciosArticulos.txtCosteCompras.Text) * (CDbl(dlgPreciosArticulos.txtBeneficio1.Text) / 100), DecimVenta)
                    Else
                        dlgPreciosArticulos.txtBeneficio.Text = 0
                    End If
                    dlgPreciosArticulos.txtImpuestos.Text = Format(ExtraeCampo(dEntRow("Impuestos"), 0, "dd/MM/yy"), DecimVenta)
                    dlgPreciosArticulos.txtRecargoCompras.Text = Format(ExtraeCampo(dEntRow("Recargo"), 0, "dd/MM/yy"), DecimVenta)
                    dlgPreciosArticulos.txtImpuestosCompras.Text = Format(ExtraeCampo(dEntRow("ImpuestosR"), 0, "dd/MM/yy"), DecimVenta)
                    Dim dsIVAS As New DataSet
                    ' Both VAT combos list default rates first, and the first entry is
                    ' preselected. The exact-match lookups that follow replace that choice, and a
                    ' description that is not found leaves no selection.
                    ConsultaSQL("SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Recargo,Valor", dsIVAS)
                    dlgPreciosArticulos.cmbTipoIVA.Items.Clear()
                    If dsIVAS.Tables(0).Rows.Count > 0 Then
                        For Each dRow In dsIVAS.Tables(0).Rows
                            dlgPreciosArticulos.cmbTipoIVA.Items.Add(ExtraeCampo(dRow(0), "", "dd/MM/yy"))
                        Next
                        If dlgPreciosArticulos.cmbTipoIVA.Items.Count > 0 Then dlgPreciosArticulos.cmbTipoIVA.SelectedIndex = 0
                    End If
                    ConsultaSQL("SELECT Descripcion FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", dsIVAS)
                    dlgPreciosArticulos.cmbTipoIVACompras.Items.Clear()
                    If dsIVAS.Tables(0).Rows.Count > 0 Then
                        For Each dRow In dsIVAS.Tables(0).Rows
                            dlgPreciosArticulos.cmbTipoIVACompras.Items.Add(ExtraeCampo(dRow(0), "", "dd/MM/yy"))
                        Next
                        If dlgPreciosArticulos.cmbTipoIVACompras.Items.Count > 0 Then dlgPreciosArticulos.cmbTipoIVACompras.SelectedIndex = 0
                    End If
                    ' Non-numeric tax text counts as 0. Sale VAT is matched with a surcharge of
                    ' "0"; purchase VAT is matched on both the tax and the surcharge.
                    dlgPreciosArticulos.cmbTipoIVA.SelectedIndex = dlgPreciosArticulos.cmbTipoIVA.FindStringExact(SeleccionaIVA(CDbl(IIf(IsNumeric(dlgPreciosArticulos.txtImpuestos.Text), dlgPreciosArticulos.txtImpuestos.Text, "0")), "0"))
                    dlgPreciosArticulos.cmbTipoIVACompras.SelectedIndex = dlgPreciosArticulos.cmbTipoIVACompras.FindStringExact(SeleccionaIVACompras(CDbl(IIf(IsNumeric(dlgPreciosArticulos.txtImpuestosCompras.Text), dlgPreciosArticulos.txtImpuestosCompras.Text, "0")), CDbl(IIf(IsNumeric(dlgPreciosArticulos.txtRecargoCompras.Text), dlgPreciosArticulos.txtRecargoCompras.Text, "0"))))
                    ' Bloq is cleared only after every field and combo has been loaded, so the
                    ' dialog's recalculations start from the stored values.
                    dlgPreciosArticulos.Bloq = False
                    dlgPreciosArticulos.Owner = Me
                    If dlgPreciosArticulos.ShowDialog() = DialogResult.OK Then
                        ' Each field passes through TextoNumerico with a "0" fallback, then CDbl
                        ' and Str; Str always uses a period for decimals and adds a leading space
                        ' for non-negative numbers, e.g. 12.5 → " 12.5". The sale price goes to
                        ' PVP when PrecioActual is "0", otherwise to "PVP" plus its value, e.g.
                        ' "2" → PVP2.
                        EjecutaSQL("UPDATE Articulos SET CosteR='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtCosteCompras.Text, "0", -1))) & "',CostePeso='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtCosteGramos.Text, "0", -1))) & "',Peso='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtPeso.Text, "0", -1))) & "',ImpuestosR='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtImpuestosCompras.Text, "0", -1))) & "',Recargo='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtRecargoCompras.Text, "0", -1))) & "',Coste='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtCompra.Text, "0", -1))) & "',Beneficio='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtBeneficio1.Text, "0", -1))) & "',Precio='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtPrecio.Text, "0", -1))) & "',Impuestos='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtImpuestos.Text, "0", -1))) & "'," & IIf(ExtraeCampo(dEntRow("PrecioActual"), "0", "dd/MM/yy") = "0", "PVP", "PVP" & ExtraeCampo(dEntRow("PrecioActual"), "0", "dd/MM/yy")) & "='" & Str(CDbl(TextoNumerico(dlgPreciosArticulos.txtPVP.Text, "0", -1))) & "' WHERE CodArticulo='" & Replace(lblCodArtPrecios.Text, "'", "''") & "'", True)
                        'Actualizamos las entradas con los precios modificados seleccionadas
                        lblCosteSinIva.Text = dlgPreciosArticulos.txtCosteCompras.Text
                        ' The summary labels mirror the dialog, and txtPrecio takes the purchase
                        ' cost rather than the sale price.
                        lblIvaCompra.Text = dlgPreciosArticulos.cmbTipoIVACompras.Text
                        lblCosteIvaInc.Text = dlgPreciosArticulos.txtCompra.Text
                        lblBeneficioPor.Text = dlgPreciosArticulos.txtBeneficio1.Text
                        lblBeneficio.Text = dlgPreciosArticulos.txtBeneficio.Text
                        lblPVPSinIva.Text = dlgPreciosArticulos.txtPrecio.Text
                        lblIvaVenta.Text = dlgPreciosArticulos.cmbTipoIVA.Text
                        lblPVPIvaInc.Text = dlgPreciosArticulos.txtPVP.Text
                        txtPrecio.Text = dlgPreciosArticulos.txtCosteCompras.Text
                        If VersionTPV = 4 Then
                            txtPeso.Text = dlgPreciosArticulos.txtPeso.Text
                            txtPrecioGramo.Text = dlgPreciosArticulos.txtCosteGramos.Text
                        End If
                    End If
                    ' Only the first matching article row is handled.
                    Exit For
                Next
            Else
                ' The same message covers both a code that is not six characters long and a code
                ' with no article row.
                MsgBox("No existe el articulo especificado", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("No existe el articulo especificado", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' An empty Valor returns "" at once. A numeric Recargo must match the stored surcharge, with
    ''' NULL counted as 0; otherwise only rows with no surcharge match. Example: Valor 21 with
    ''' Recargo "0" gives WHERE Valor=' 21' AND isnull(Recargo,0)=' 0', the spaces coming from Str.
    ''' </summary>
    Private Function SeleccionaIVA(ByVal Valor, Optional ByVal Recargo = "") As String
        If CStr(Valor) = "" Then Return ""
        Dim ds As New DataSet, dRow As DataRow
        If IsNumeric(Recargo) Then
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' " & _
                        "AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", ds)
        Else
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", ds)
        End If

        If ds.Tables(0).Rows.Count > 0 Then
            For Each dRow In ds.Tables(0).Rows
                ' The first matching description is returned, or "" when no row matches.
                Return (ExtraeCampo(dRow(0), "", "dd/MM/yy"))
            Next
        Else
            Return ""
        End If
    End Function
End Class
