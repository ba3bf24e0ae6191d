' Runs the editing cycle of a supplier invoice dialog: it locks and unlocks the form, clears it,
' prints it through a Crystal report, looks up suppliers and keeps the totals up to date. The
' stored invoice is identified by the Tags of cmbSerie and txtCodigo, not by their visible text.
' DesmarcarEntradas uses those Tags, and Limpiar resets them. Calcular rebuilds lstTotal through
' CalcularTabla and then copies its sums into the header fields. The keyboard handler calls the
' same actions as the toolbar buttons, and the CambiaCombo2 flag links the tax-type combo's
' KeyDown and TextChanged handlers.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form


    Private Sub DesmarcarEntradas(ByVal Comanda As SqlClient.SqlCommand)
        ' Blanks the invoice series and number on every Albaranes row linked to the loaded
        ' invoice, found by the Tag values. Single quotes are doubled so they stay inside the SQL
        ' literals. The caller's command is passed on to EjecutaSQL.
        EjecutaSQL("UPDATE Albaranes SET SerieFactura='',Factura='' WHERE SerieFactura='" & Replace(CStr(cmbSerie.Tag), "'", "''") & "' AND Factura='" + Replace(CStr(txtCodigo.Tag), "'", "''") + "'", Comanda)
    End Sub


    Private Sub Cancelar()
        Dim resp As Integer

        ' Only a Yes answer discards the edits: the form is locked first and then emptied, and any
        ' other answer leaves everything as it was.
        resp = MsgBox("¿Está seguro de cancelar?" & vbCrLf & "Los cambios realizados se perderán", MsgBoxStyle.YesNo)
        If resp = MsgBoxResult.Yes Then
            Bloquear()
            Limpiar()
        End If
    End Sub

    Private Sub Imprimir()
        Dim Frm As dlgImprimir
        Dim Informe As FacturaPro
        Dim Datos As New Dataset1
        Dim item As ListViewItem

        ' The report header is built from the on-screen texts, not from stored values, and its
        ' last two fields are left empty.
        Datos.FacturaPro.AddFacturaProRow(cmbSerie.Text, txtCodigo.Text, txtFactura.Text, dpFecha.Value, txtProveedor.Text, lblProveedor.Text, txtImporte.Text, lblIVA.Text, lblRecargo.Text, lblTotal.Text, "", "")
        For Each item In Tabla.Items
            ' Each grid row is read from fixed subitem positions: 1, 2, 12, 3, 5, 13, 6, 7, 8, 9
            ' and 10. Columns 6, 7, 8 and 10 are reformatted with "##,###,##" followed by
            ' Comun.DecimCompra, and a column that is not numeric becomes an empty string.
            Datos.DetalleFacturaPro.AddDetalleFacturaProRow(item.SubItems(1).Text, TextoNumerico(item.SubItems(2).Text, "0", -1), item.SubItems(12).Text, item.SubItems(3).Text, item.SubItems(5).Text, item.SubItems(13).Text, IIf(IsNumeric(item.SubItems(6).Text), Format(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)), "##,###,##" & Comun.DecimCompra), ""), IIf(IsNumeric(item.SubItems(7).Text), Format(CDbl(TextoNumerico(item.SubItems(7).Text, "0", -1)), "##,###,##" & Comun.DecimCompra), ""), IIf(IsNumeric(item.SubItems(8).Text), Format(CDbl(TextoNumerico(item.SubItems(8).Text, "0", -1)), "##,###,##" & Comun.DecimCompra), ""), item.SubItems(9).Text, IIf(IsNumeric(item.SubItems(10).Text), Format(CDbl(TextoNumerico(item.SubItems(10).Text, "0", -1)), "##,###,##" & Comun.DecimCompra), ""))
        Next

        For Each item In lstTotal.Items
            ' Each lstTotal row gives base, tax type text, IVA, surcharge and total in columns 0
            ' to 4, the same columns that Calcular adds up.
            Datos.IvaFacturaPro.AddIvaFacturaProRow(TextoNumerico(item.SubItems(0).Text, "0", -1), item.SubItems(1).Text, TextoNumerico(item.SubItems(2).Text, "0", -1), TextoNumerico(item.SubItems(3).Text, "0", -1), TextoNumerico(item.SubItems(4).Text, "0", -1))
        Next

        Informe = New FacturaPro
        Informe.SetDataSource(Datos)
        Frm = New dlgImprimir
        Frm.Owner = Me
        ' The report gets its dataset before it is attached to the viewer. The viewer is refreshed
        ' before it is shown modally, and the dialog and report are disposed only after it closes.
        Frm.Impresora.ReportSource = Informe
        Frm.Impresora.Refresh()
        Frm.ShowDialog()
        Frm.Dispose()
        Informe.Dispose()
    End Sub

    Private Sub Bloquear()
        ' Read-only state: only New and the delivery-note button stay usable. ModificarConcepto is
        ' reset, and the add button goes back to image 14.
        DatosFactura.Enabled = False
        DatosProveedor.Enabled = False
        Panel2.Enabled = False
        Panel3.Enabled = False
        FormasPago.Enabled = False
        txtCodigo.Enabled = False
        btnNuevo.Enabled = True
        btnMod.Enabled = False
        btnCancelar.Enabled = False
        btnGuardar.Enabled = False
        txtImporte.Enabled = False
        tbAlmacenes.Enabled = False
        ModificarConcepto = False
        btnAlbaran.Enabled = True
        btnAñadir.ImageIndex = 14
    End Sub

    Private Sub DesBloquear()
        DatosFactura.Enabled = True
        DatosProveedor.Enabled = True
        ' Editing state: Modify stays disabled, and remove/modify-line start disabled. The
        ' delivery-note button, ModificarConcepto and the add button image are left as Bloquear
        ' set them.
        btnMod.Enabled = False
        Panel2.Enabled = True
        Panel3.Enabled = True
        FormasPago.Enabled = True
        txtCodigo.Enabled = True
        btnNuevo.Enabled = False
        btnCancelar.Enabled = True
        btnGuardar.Enabled = True
        btnQuitar.Enabled = False
        btnModificar.Enabled = False
        txtImporte.Enabled = True
        tbAlmacenes.Enabled = True
    End Sub

    Private Sub Limpiar()
        ' Clearing both Tags means the form no longer refers to any stored invoice.
        cmbSerie.Tag = ""
        txtCodigo.Text = ""
        txtCodigo.Tag = ""
        dpFecha.Value = Now()
        txtProveedor.Text = ""
        lblProveedor.Text = ""
        txtFactura.Text = ""
        txtImporte.Text = ""
        txtCantidad.Text = ""
        lblCdArticulo.Text = ""
        lblCodArticulo.Text = ""
        txtCodArticulo.Text = ""
        txtPrecio.Text = ""
        txtDto1.Text = ""
        txtDto2.Text = ""
        RellenaSeries()
        ' Selects the default warehouse by exact name and falls back to the first entry when it is
        ' not in the list.
        If cbAlmacen.Items.Count > 0 Then cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
        If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then cbAlmacen.SelectedIndex = 0
        If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        lblIVA.Text = ""
        lblRecargo.Text = ""
        Tabla.Items.Clear()
        cmbFPago.SelectedIndex = 0
        lblFPago.Text = ""
        lblDescripcion.Text = ""
        dgVencimientos2.Rows.Clear()
        lstTotal.Items.Clear()
        lblTotal.Text = ""
    End Sub

    Private Sub GeneraTipos()
        Dim tbl As New DataSet
        Dim fila As DataRow

        ' Defecto DESC puts the default tax type first, so index 0 is the default.
        ConsultaSQL("SELECT Descripcion FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", tbl)
        cmbTipoIVA.Items.Clear()
        If tbl.Tables(0).Rows.Count > 0 Then
            For Each fila In tbl.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(fila(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        End If

        ' The same DataSet object is reused for the warehouse query.
        ConsultaSQL("SELECT Nombre FROM Almacenes ORDER BY Nombre", tbl)
        cbAlmacen.Items.Clear()
        If tbl.Tables(0).Rows.Count > 0 Then
            For Each fila In tbl.Tables(0).Rows
                cbAlmacen.Items.Add(ExtraeCampo(fila(0), "", "dd/MM/yy"))
            Next
            If cbAlmacen.Items.Count > 0 Then cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
            If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then cbAlmacen.SelectedIndex = 0
        End If
    End Sub

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        Dim tbl As DataSet
        Dim tbl2 As DataSet
        Dim fila As DataRow
        Dim fila2 As DataRow


        FormatoTextBox(sender, 1)
        ' The supplier is looked up only when the text is exactly 5 characters long, the width
        ' LostFocus pads codes to. Any other length clears the name.
        If Len(sender.Text) = 5 Then
            tbl = New DataSet
            ConsultaSQL("SELECT Nombre,FPago,CPago FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", tbl)
            If tbl.Tables(0).Rows.Count > 0 Then
                For Each fila In tbl.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(fila(0), "", "dd/MM/yy")
                    ' An FPago of "0", or a missing one, selects payment option 0, and any other
                    ' value selects option 1. When several rows match, the last one wins.
                    cmbFPago.SelectedIndex = IIf(ExtraeCampo(fila("FPago"), "0", "dd/MM/yy") = "0", 0, 1)
                    lblFPago.Text = ExtraeCampo(fila("CPago"), "", "dd/MM/yy")

                Next
                ' The payment terms description is cleared first and looked up only when the
                ' supplier has a CPago code.
                lblDescripcion.Text = ""
                If lblFPago.Text <> "" Then
                    tbl2 = New DataSet
                    ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", tbl2)
                    If tbl2.Tables(0).Rows.Count > 0 Then
                        For Each fila2 In tbl2.Tables(0).Rows
                            lblDescripcion.Text = ExtraeCampo(fila2(0), "", "dd/MM/yy")
                        Next
                    End If
                End If

            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If

    End Sub

    Private Sub txtimporte_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.TextChanged
        FormatoTextBox(sender, 6)

        Dim iva, recargo, total As Double

        iva = TextoNumerico(lblIVA.Text, "0", -1)
        recargo = TextoNumerico(lblRecargo.Text, "0", -1)
        ' Total is IVA plus surcharge plus the typed base. For example, 100 + 21 + 5.2 shows
        ' "126.20", and non-numeric text counts as 0.
        total = iva + recargo + CDbl(TextoNumerico(txtImporte.Text, "0", -1))
        lblTotal.Text = Format(total, "0.00")

    End Sub

    Private Sub cmbTipoIVA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.TextChanged
        FormatoTextBox(sender, 55)
        ' Searching the combo is skipped when the last key was Back or Delete, so deleting text
        ' does not refill it.
        If CambiaCombo2 Then BuscaCombo(sender)
    End Sub

    Private Sub frmFacturasPro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim btn As ToolBarButton = Nothing
        ' Each unshifted shortcut fires only when its button is both enabled and visible. Escape
        ' cancels while editing and closes the form otherwise.
        Select Case e.Shift
            Case False
                Select Case e.KeyCode
                    Case Keys.F2
                        btn = btnNuevo
                        If Not btn Is Nothing Then
                            If btn.Enabled And btn.Visible Then Nuevo()
                        End If
                    Case Keys.F3
                        btn = btnMod
                        If Not btn Is Nothing Then
                            If btn.Enabled And btn.Visible Then Modificar()
                        End If
                    Case Keys.Escape
                        If btnCancelar.Enabled Then
                            btn = btnCancelar
                            If Not btn Is Nothing Then
                                If btn.Enabled And btn.Visible Then Cancelar()
                            End If
                        Else
                            btn = btnCerrar
                            If Not btn Is Nothing Then
                                If btn.Enabled And btn.Visible Then Me.Close()
                            End If
                        End If
                    Case Keys.F4
                        btn = btnGuardar
                        If Not btn Is Nothing Then
                            If btn.Enabled And btn.Visible Then
                                ' Focus moves to the toolbar first, so the current field's
                                ' LostFocus handler (for example supplier padding) runs before
                                ' saving.
                                Barra.Focus()
                                Guardar()
                            End If
                        End If
                    Case Keys.F6
                        btn = btnImprimir
                        If Not btn Is Nothing Then
                            If btn.Enabled And btn.Visible Then Imprimir()
                        End If
                    Case Keys.Enter
                        ' Enter is left alone in txtObservaciones so it keeps its own meaning
                        ' there. In any other control, SendEnter is called.
                        If Me.ActiveControl.Name = "txtObservaciones" Then
                            Exit Sub
                        Else
                            SendEnter(Me)
                        End If

                    Case Keys.F8
                        If btnBuscar.Enabled Then btnBuscar.PerformClick()
                    Case Keys.F10
                        If btnAñadir.Enabled Then btnAñadir.PerformClick()
                    Case Keys.F11
                        If btnQuitar.Enabled Then btnQuitar.PerformClick()
                End Select
            Case True
                Select Case e.KeyCode
                    ' Shift+F2 opens delivery notes whenever that button is enabled.
                    Case Keys.F2
                        If btnAlbaran.Enabled Then btnAlbaran.PerformClick()
                End Select
        End Select

    End Sub

    Private Sub txtProveedor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub cmbTipoIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTipoIVA.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            CambiaCombo2 = False
        Else
            CambiaCombo2 = True
        End If
        ' Enter on the tax type jumps straight to the add button.
        If e.KeyCode = Keys.Enter Then btnAñadir.Focus()
    End Sub

    Private Sub txtProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.LostFocus
        If txtProveedor.Text <> "" Then
            ' Pads the code to 5 digits, so "42" becomes "00042". A zero or negative code is
            ' cleared.
            txtProveedor.Text = Format(CLng(txtProveedor.Text), "00000")
            If CLng(txtProveedor.Text) <= 0 Then txtProveedor.Text = ""
        End If

        Dim tbl As New DataSet
        Dim fila As DataRow
        ' The query runs even when the text is empty. In that case no supplier matches and the
        ' name label is cleared.
        ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & txtProveedor.Text & "' ORDER BY Nombre", tbl)
        If tbl.Tables(0).Rows.Count > 0 Then
            For Each fila In tbl.Tables(0).Rows
                lblProveedor.Text = ExtraeCampo(fila(0), "", "dd/MM/yy")
            Next
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        ' Right arrow moves to the search button.
        If e.KeyCode = Keys.Right Then btnBuscar.Focus()
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If

    End Sub

    Public Sub Calcular()
        Dim i As Integer
        Dim BImp, Ivs, RE, Total As Double

        BImp = 0
        Ivs = 0
        RE = 0
        Total = 0
        i = 0
        ' lstTotal is rebuilt first, so the sums below use the current lines.
        CalcularTabla()
        For i = 0 To lstTotal.Items.Count - 1
            ' A cell that is not numeric adds 0.
            BImp += CDbl(IIf(IsNumeric(lstTotal.Items(i).SubItems(0).Text), lstTotal.Items(i).SubItems(0).Text, "0"))
            Ivs += CDbl(IIf(IsNumeric(lstTotal.Items(i).SubItems(2).Text), lstTotal.Items(i).SubItems(2).Text, "0"))
            RE += CDbl(IIf(IsNumeric(lstTotal.Items(i).SubItems(3).Text), lstTotal.Items(i).SubItems(3).Text, "0"))
            Total += CDbl(IIf(IsNumeric(lstTotal.Items(i).SubItems(4).Text), lstTotal.Items(i).SubItems(4).Text, "0"))
        Next

        ' Setting txtImporte fires its TextChanged handler while lblIVA and lblRecargo still hold
        ' their old values. lblTotal is assigned last, so the lstTotal sum replaces that
        ' intermediate total.
        txtImporte.Text = Format(BImp, "0.00")
        lblIVA.Text = Format(Ivs, "0.00")
        lblRecargo.Text = Format(RE, "0.00")
        lblTotal.Text = Format(Total, "0.00")
    End Sub
End Class
