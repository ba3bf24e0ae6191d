' Handles the article dialog's keyboard shortcuts, focus behaviour of the price boxes, family and
' brand code lookups, the barcode list, VAT type selection, own-code generation and the switch
' between read-only and edit modes. Edit mode is marked by btnNuevo being disabled: DesBloquear
' enters it, Bloquear leaves it, and the shortcuts and purchase handlers check that state before
' acting. Choosing a VAT type goes from the combo's SelectedIndexChanged to LeerValorIVA or
' LeerValorIVACompras. Those set the shared ValorIVA/ValorRecargo or
' ValorIVACompras/ValorRecargoCompras fields, which are then copied into the rate boxes, whose
' TextChanged handlers reformat and, for purchases, recalculate. The Bloq and Operando fields keep
' those handlers from re-entering while text is reformatted or prices are recomputed.
Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

#Region "Eventos"

    Private Sub dlgNuevoArticulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shift combinations are ignored completely. Each function key acts only when its button
        ' is enabled, so the shortcuts follow the same read-only or edit state that Bloquear and
        ' DesBloquear set on the buttons.
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.Enter
                    SendEnter(Me)
                Case Keys.F2
                    If btnNuevo.Enabled Then Nuevo()
                Case Keys.F4
                    If btnGuardar.Enabled Then Guardar()
                Case Keys.F6
                    If btnAñadirCodigo.Enabled Then btnAñadirCodigo.PerformClick()
                Case Keys.F7
                    If btnEliminarCodigo.Enabled Then btnEliminarCodigo.PerformClick()
                Case Keys.Escape
                    ' In edit mode Escape cancels the edit; in read-only mode, where btnCancelar
                    ' is disabled, it closes the dialog instead.
                    If btnCancelar.Enabled Then Cancelar() Else Me.Close()
            End Select
        End If
    End Sub

#Region "Precios"

    ''' <summary>
    ''' Each price box selects its whole content on focus, so the first keystroke replaces the old
    ''' value instead of appending to it.
    ''' </summary>
    Private Sub txtCompra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompra.GotFocus
        txtCompra.SelectAll()
    End Sub

    Private Sub txtBeneficio1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio1.GotFocus
        txtBeneficio1.SelectAll()
    End Sub
    Private Sub txtBeneficio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio.GotFocus
        txtBeneficio.SelectAll()
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        txtPrecio.SelectAll()
    End Sub

    Private Sub txtImpuestos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImpuestos.GotFocus
        txtImpuestos.SelectAll()
    End Sub


    Private Sub txtPVP1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP1.GotFocus
        txtPVP1.SelectAll()
    End Sub

    Private Sub txtPVP2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP2.GotFocus
        txtPVP2.SelectAll()
    End Sub

    Private Sub txtPVP3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP3.GotFocus
        txtPVP3.SelectAll()
    End Sub

#End Region

#Region "Otros"

    Private Sub btnFamilia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamilia.Click
        ' The current family text is saved before the maintenance form opens, so it can be
        ' reselected after RellenarFamilias rebuilds the list. If that family was renamed or
        ' deleted, FindStringExact returns -1 and the combo is left with no selection.
        Dim c As New frmFamilias, ss As String = cbFamilia.Text
        c.Owner = Me
        c.ShowDialog()
        RellenarFamilias()
        cbFamilia.SelectedIndex = cbFamilia.FindStringExact(ss)
    End Sub

    Private Sub btnMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarca.Click
        ' Same pattern as btnFamilia_Click: remember the brand text, edit brands modally, refill
        ' the combo and reselect by exact text, which ends with no selection if the brand no
        ' longer exists.
        Dim c As New frmMarcas, ss As String = cbMarca.Text
        c.Owner = Me
        c.ShowDialog()
        RellenarMarcas()
        cbMarca.SelectedIndex = cbMarca.FindStringExact(ss)
    End Sub
#End Region

#Region "Precios y Tipos de Impuestos"
    ''' <summary>
    ''' Translates a family name into its Codigo. It returns an empty string when no row matches,
    ''' and the last row's code when several match. GenerarCodPropio uses it to build barcodes.
    ''' </summary>
    Private Function LeerFamilia(ByVal Familia As String) As String
        Const cte As String = ""
        Dim rs As DataRow, DS As New DataSet
        ' Single quotes in the name are doubled so that the value stays inside the SQL string
        ' literal.
        ConsultaSQL("SELECT Codigo FROM Familias WHERE Familia='" & Replace(Familia, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each rs In DS.Tables(0).Rows
                LeerFamilia = ExtraeCampo(rs.Item(0), "", "dd/MM/yy")
            Next
        Else
            LeerFamilia = Cte
        End If
    End Function

    ''' <summary>
    ''' Brand counterpart of LeerFamilia: name in, Codigo out, an empty string when not found and
    ''' the last row when there are duplicates.
    ''' </summary>
    Private Function LeerMarca(ByVal Marca As String) As String
        Const cte As String = ""
        Dim rs As DataRow, DS As New DataSet
        ConsultaSQL("SELECT Codigo FROM Marcas WHERE Marca='" & Replace(Marca, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each rs In DS.Tables(0).Rows
                LeerMarca = ExtraeCampo(rs.Item(0), "", "dd/MM/yy")
            Next
        Else
            LeerMarca = Cte
        End If
    End Function

    ''' <summary>
    ''' The reverse of LeerFamilia: given a family Codigo it returns the family name, or an empty
    ''' string when the code does not exist.
    ''' </summary>
    Private Function ObtenerFamilia(ByVal Familia As String) As String
        Const cte As String = ""
        Dim rs As DataRow, DS As New DataSet
        ConsultaSQL("SELECT Familia FROM Familias WHERE Codigo='" & Replace(Familia, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each rs In DS.Tables(0).Rows
                ObtenerFamilia = ExtraeCampo(rs.Item(0), "", "dd/MM/yy")
            Next
        Else
            ObtenerFamilia = Cte
        End If
    End Function

    ''' <summary>
    ''' The reverse of LeerMarca: a brand Codigo in, the brand name out, or an empty string when
    ''' there is no match.
    ''' </summary>
    Private Function ObtenerMarca(ByVal Marca As String) As String
        Const cte As String = ""
        Dim rs As DataRow, DS As New DataSet
        ConsultaSQL("SELECT Marca FROM Marcas WHERE Codigo='" & Replace(Marca, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each rs In DS.Tables(0).Rows
                ObtenerMarca = ExtraeCampo(rs.Item(0), "", "dd/MM/yy")
            Next
        Else
            ObtenerMarca = Cte
        End If
    End Function


    Private Sub txtCosteCompras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCosteCompras.TextChanged
        ' Bloq is set while FormatoTextBox runs, so any TextChanged raised by the reformatting
        ' returns at once instead of formatting again.
        If Bloq Then Exit Sub Else Bloq = True
        FormatoTextBox(sender, 5)
        Bloq = False
        ' Recalculation runs only in edit mode. Operando is set around CalculoPrecio so that text
        ' changes it causes in this box do not start another purchase-VAT and price recalculation.
        If btnNuevo.Enabled = False And Operando = False Then
            CalculoIvaCompra()
            Operando = True
            CalculoPrecio(False)
            Operando = False
        End If
    End Sub

    Private Sub txtImpuestosCompras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImpuestosCompras.TextChanged
        If Bloq Then Exit Sub Else Bloq = True
        FormatoTextBox(sender, 5)
        Bloq = False

        ' Unlike the cost box, a change of purchase VAT rate only recomputes the purchase VAT and
        ' does not call CalculoPrecio.
        If btnNuevo.Enabled = False Then CalculoIvaCompra()
    End Sub

    Private Sub txtRecargoCompras_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecargoCompras.TextChanged
        If Bloq Then Exit Sub Else Bloq = True
        FormatoTextBox(sender, 5)
        Bloq = False
        ' Same guard-then-recalculate pattern as txtImpuestosCompras: format under Bloq, then
        ' CalculoIvaCompra only in edit mode.
        If btnNuevo.Enabled = False Then CalculoIvaCompra()
    End Sub

    ''' <summary>
    ''' Rebuilds the barcode grid for the article in lbCodigo. It first shrinks the grid to the
    ''' header row, so a new article with an empty code shows an empty list rather than stale codes.
    ''' </summary>
    Private Sub TablaCodigos()
        Dim DS As New DataSet
        'Cargo los Códigos del Artículo
        tbCodBarras.Cols = 2
        tbCodBarras.Rows = 1
        If lbCodigo.Text <> "" Then
            ConsultaSQL("SELECT CodigoBarras as [Código de Barras]  FROM CodigosBarras WHERE CodArticulo='" & Replace(lbCodigo.Text, "'", "''") & "' ORDER BY CodigoBarras", DS)
            TablaData(DS, tbCodBarras, 0)
        End If
        ' The header is written last, so column 0 shows ">" and column 1 its title whether or not
        ' rows were loaded.
        tbCodBarras.TextMatrix(0, 0) = ">" : tbCodBarras.TextMatrix(0, 1) = "Código de Barras"
    End Sub

    Private Sub txtCodBarras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodBarras.TextChanged
        ' Barcode entry is formatted without the Bloq guard that the price boxes use.
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub btnAñadirCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirCodigo.Click
        Dim fCodigo As New dlgAñadirCodBarras
        fCodigo.Owner = Me
        fCodigo.ShowDialog()
        ' A new code is appended only when the child dialog was accepted and the text is not
        ' already in column 1 of rows 1 onward; a duplicate shows a message and leaves the grid
        ' unchanged.
        If fCodigo.Aceptar Then
            For Fila As Integer = 1 To tbCodBarras.Rows - 1
                If tbCodBarras.TextMatrix(Fila, 1) = fCodigo.txtTexto.Text Then
                    MsgBox("El codigo de barras introducido ya se encuentra en la lista")
                    Exit Sub
                End If
            Next
            ' Column 0 holds the row's 1-based position. For example, with a header and two codes
            ' Rows is 3, so the new row becomes index 3 and is numbered 3.
            tbCodBarras.Rows = tbCodBarras.Rows + 1
            tbCodBarras.TextMatrix(tbCodBarras.Rows - 1, 0) = tbCodBarras.Rows - 1
            tbCodBarras.TextMatrix(tbCodBarras.Rows - 1, 1) = fCodigo.txtTexto.Text
        End If
    End Sub

    Private Sub btnEliminarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarCodigo.Click
        ' Does nothing when the grid has only its header or the header row is the current row.
        If tbCodBarras.Rows = 1 Or tbCodBarras.Row = 0 Then Exit Sub
        If MsgBox("Se va a eliminar el codigo de barras seleccionado de la lista de codigos, ¿Desea Continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' When more than one code is listed, the selected row is removed; when only one is left,
        ' the grid is cut back to the header row instead of being removed with RemoveItem.
        If tbCodBarras.Rows > 2 Then
            tbCodBarras.RemoveItem(tbCodBarras.RowSel)
        Else
            tbCodBarras.Rows = 1
        End If
        'renumeramos
        For Fila As Integer = 1 To tbCodBarras.Rows - 1
            tbCodBarras.TextMatrix(Fila, 0) = Fila
        Next
    End Sub

#End Region

#Region "Gestión Impuestos"

    ''' <summary>
    ''' Selects the sale VAT type whose Valor matches, together with the given surcharge or, when
    ''' none is numeric, with a surcharge of zero (a null Recargo counts as 0). An empty Valor
    ''' clears the selection. For example, Valor "21" with no Recargo picks the type stored with
    ''' value 21 and no surcharge. Str writes the number with a period as decimal separator whatever
    ''' the regional settings.
    ''' </summary>
    Private Sub SeleccionaIVA(ByVal Valor, Optional ByVal Recargo = "")
        Dim DS As New DataSet, rs As DataRow
        If Valor = "" Then cmbTipoIVA.SelectedIndex = -1 : Exit Sub
        If IsNumeric(Recargo) Then
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", DS)
        Else
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVA " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", DS)
        End If
        If DS.Tables(0).Rows.Count > 0 Then
            For Each rs In DS.Tables(0).Rows
                ' The combo is matched by the exact description; if several rows match, the last
                ' one wins, and a description missing from the list leaves the combo at -1.
                cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(ExtraeCampo(rs.Item(0), "", "dd/MM/yy"))
            Next
        Else
            cmbTipoIVA.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Loads the rate and surcharge of the selected sale VAT type into the shared ValorIVA and
    ''' ValorRecargo fields. With no selection, or a description not found, it sets ValorIVA to -1
    ''' and ValorRecargo to 0.
    ''' </summary>
    Private Sub LeerValorIVA()
        Dim DS As New DataSet, Fila As DataRow
        If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then ValorIVA = -1 : ValorRecargo = 0 : Exit Sub
        ConsultaSQL("SELECT Valor,Recargo" & _
                     " FROM TiposIVA" & _
                     " WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS.Tables(0).Rows
                ValorIVA = ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(Fila.Item(1), 0, "dd/MM/yy")
            Next
        Else
            ValorIVA = -1 : ValorRecargo = 0
        End If
    End Sub

    ''' <summary>
    ''' Purchase-side twin of SeleccionaIVA, working on the TiposIVACompras table and the
    ''' cmbTipoIVACompras combo with the same Recargo and empty-value rules.
    ''' </summary>
    Private Sub SeleccionaIVACompras(ByVal Valor, Optional ByVal Recargo = "")
        Dim DS As New DataSet, rs As DataRow
        If Valor = "" Then cmbTipoIVACompras.SelectedIndex = -1 : Exit Sub
        If IsNumeric(Recargo) Then
            ConsultaSQL("SELECT Descripcion " & _
                    " FROM TiposIVACompras " & _
                    " WHERE Valor='" & Str(CDbl(Valor)) & "' AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", DS)
        Else
            ConsultaSQL("SELECT Descripcion " & _
                   " FROM TiposIVACompras " & _
                   " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", DS)
        End If
        If DS.Tables(0).Rows.Count > 0 Then
            For Each rs In DS.Tables(0).Rows
                cmbTipoIVACompras.SelectedIndex = cmbTipoIVACompras.FindStringExact(ExtraeCampo(rs.Item(0), "", "dd/MM/yy"))
            Next
        Else
            cmbTipoIVACompras.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Purchase-side twin of LeerValorIVA: it sets ValorIVACompras and ValorRecargoCompras, with -1
    ''' and 0 when nothing is selected or the description is not found.
    ''' </summary>
    Private Sub LeerValorIVACompras()
        Dim DS As DataSet, Fila As DataRow
        If cmbTipoIVACompras.SelectedIndex < 0 Or cmbTipoIVACompras.Text = "" Then ValorIVACompras = -1 : ValorRecargoCompras = 0 : Exit Sub
        DS = New DataSet
        ConsultaSQL("SELECT Valor,Recargo" & _
                     " FROM TiposIVACompras" & _
                     " WHERE Descripcion='" & Replace(cmbTipoIVACompras.Text, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS.Tables(0).Rows
                ValorIVACompras = ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                ValorRecargoCompras = ExtraeCampo(Fila.Item(1), 0, "dd/MM/yy")
            Next
        Else
            ValorIVACompras = -1 : ValorRecargoCompras = 0
        End If
    End Sub

    ''' <summary>
    ''' The rate boxes are refreshed from the fields that LeerValorIVA has just set, so clearing the
    ''' combo writes -1 into txtImpuestos and 0 into the surcharge box.
    ''' </summary>
    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
        LeerValorIVA()
        txtImpuestos.Text = ValorIVA
        txtRecargoVenta.Text = ValorRecargo
    End Sub

    ''' <summary>
    ''' Fills both VAT combos. Rows come ordered by Defecto descending, so the default type is
    ''' first, and selecting index 0 fires SelectedIndexChanged, which loads that type's rate and
    ''' surcharge into the text boxes.
    ''' </summary>
    Private Sub GeneraTipos()
        Dim DS As New DataSet, Fila As DataRow
        ConsultaSQL("SELECT Descripcion " & _
                    "FROM TiposIVA " & _
                    "ORDER BY Defecto DESC,Recargo,Valor", DS)
        ' Clearing first keeps repeated calls from duplicating entries. An empty table leaves the
        ' combo empty with no selection.
        cmbTipoIVA.Items.Clear()
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(Fila.Item(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIVA.Items.Count > 0 Then
                cmbTipoIVA.SelectedIndex = 0
            End If
        End If

        ConsultaSQL("SELECT Descripcion " & _
                   "FROM TiposIVACompras " & _
                   "ORDER BY Defecto DESC,Recargo,Valor", DS)
        cmbTipoIVACompras.Items.Clear()
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS.Tables(0).Rows
                cmbTipoIVACompras.Items.Add(ExtraeCampo(Fila.Item(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIVACompras.Items.Count > 0 Then
                cmbTipoIVACompras.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmbTipoIVACompras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoIVACompras.SelectedIndexChanged
        LeerValorIVACompras()
        ' Setting these boxes raises their TextChanged handlers, which in edit mode call
        ' CalculoIvaCompra, so choosing a purchase VAT type recalculates the purchase VAT.
        txtImpuestosCompras.Text = ValorIVACompras
        txtRecargoCompras.Text = ValorRecargoCompras
    End Sub

#End Region

#Region "Codigo Propio"
    ''' <summary>
    ''' Builds a proposed barcode from each enabled CodPropio row. The parts are joined in a fixed
    ''' order: prefix text, family code, brand code, then either a sequence number or the article
    ''' code. The flags are stored in form fields. If several rows are enabled, the last one
    ''' determines txtCodBarras.
    ''' </summary>
    Private Sub GenerarCodPropio()
        Dim DS1 As New DataSet, Fila As DataRow, DS As DataSet
        Dim codf As String
        Dim Num As String = ""
        codf = ""
        ConsultaSQL("SELECT * FROM CodPropio", DS1)
        If DS1.Tables(0).Rows.Count > 0 Then
            For Each Fila In DS1.Tables(0).Rows
                If ExtraeCampo(Fila.Item("Habilitar"), False, "dd/MM/yy") Then
                    Prefijo = ExtraeCampo(Fila.Item("Prefijo"), False, "dd/MM/yy")
                    TextoPref = ExtraeCampo(Fila.Item("TextoPrefijo"), "", "dd/MM/yy")
                    PropFamilia = ExtraeCampo(Fila.Item("Familia"), False, "dd/MM/yy")
                    PropMarca = ExtraeCampo(Fila.Item("Marca"), False, "dd/MM/yy")
                    PropCodArt = ExtraeCampo(Fila.Item("CodArticulo"), False, "dd/MM/yy")
                    PropNumIndependiente = ExtraeCampo(Fila.Item("NumIndependiente"), False, "dd/MM/yy")
                    ' The sequence number is used only when family, article-code and
                    ' independent-numbering flags are all set. It is the highest last-six-digit
                    ' value among numeric barcodes of at least ten characters that start with the
                    ' family code, plus one, padded to six digits. For example, a maximum of 41
                    ' gives "000042".
                    If PropFamilia And PropCodArt And PropNumIndependiente Then
                        codf = LeerFamilia(cbFamilia.Text)
                        DS = New DataSet
                        ConsultaSQL("SELECT max(cast(right(CodigoBarras,6) as Int)) " & _
                                  "as Cod FROM Articulos WHERE LEN(CodigoBarras)>=10 AND ISNUMERIC(CodigoBarras)=1 " & _
                                  "AND LEFT(CodigoBarras,4)='" & Replace(codf, "'", "''") & "'", DS)
                        If DS.Tables(0).Rows.Count > 0 Then
                            Num = Format(CInt(ExtraeCampo(DS.Tables(0).Rows(0)("Cod"), 0, "dd/MM/yy")) + 1, "000000")
                        End If
                    End If
                    ' When the article part is enabled without both family and independent
                    ' numbering, lbCodigo.Text is appended instead of the sequence number.
                    txtCodBarras.Text = IIf(Prefijo, TextoPref, "") & _
                                        IIf(PropFamilia, LeerFamilia(cbFamilia.Text), "") & _
                                        IIf(PropMarca, LeerMarca(cbMarca.Text), "") & _
                                        IIf(PropCodArt, IIf(PropFamilia And PropNumIndependiente, Num, lbCodigo.Text), "")
                End If
            Next
        End If
    End Sub

#End Region

#Region "Bloquear/Desbloquear"

    ''' <summary>
    ''' Read-only mode: it disables every editing control and the image buttons, and enables only
    ''' btnNuevo. Because the handlers treat an enabled btnNuevo as "not editing", recalculations
    ''' and most shortcuts stop here. The value boxes are painted yellow on brown.
    ''' </summary>
    Private Sub Bloquear()
        cbFamilia.Enabled = False
        cbMarca.Enabled = False
        btnNuevo.Enabled = True
        btnCancelar.Enabled = False 'lo bloqueo hasta que se deba poder usar
        btnGuardar.Enabled = False 'lo bloqueo hasta que se deba poder usar
        txtNombre.Enabled = False
        txtDescripcion.Enabled = False
        txtPVP1.Enabled = False
        txtPVP3.Enabled = False
        txtPVP2.Enabled = False
        txtPVP.Enabled = False
        txtPrecio.Enabled = False
        txtBeneficio.Enabled = False
        txtBeneficio1.Enabled = False
        txtImpuestos.Enabled = False
        txtRecargoVenta.Enabled = False
        cmbTipoIVA.Enabled = False
        cmbTipoIVACompras.Enabled = False
        txtRecargoCompras.Enabled = False
        txtPrecio.Enabled = False
        txtCompra.Enabled = False
        txtCosteCompras.Enabled = False
        txtCosteGramos.Enabled = False
        txtPeso.Enabled = False
        ckPeso.Enabled = False
        ckPreciosArticulo.Enabled = False
        PanelPreciosArt.Enabled = False
        txtIAE.Enabled = False
        opPVPOF.Enabled = False
        opPVP1.Enabled = False
        opPVP2.Enabled = False
        opPVP3.Enabled = False
        txtRefFab.Enabled = False
        txtCodBarras.Enabled = False
        btnAñadirCodigo.Enabled = False
        btnEliminarCodigo.Enabled = False
        txtPVP.BackColor = Color.Yellow
        txtPVP.ForeColor = Color.Brown
        txtPVP1.BackColor = Color.Yellow
        txtPVP1.ForeColor = Color.Brown
        txtPVP2.BackColor = Color.Yellow
        txtPVP2.ForeColor = Color.Brown
        txtPVP3.BackColor = Color.Yellow
        txtPVP3.ForeColor = Color.Brown
        txtImpuestos.BackColor = Color.Yellow
        txtImpuestos.ForeColor = Color.Brown
        txtRecargoCompras.BackColor = Color.Yellow
        txtRecargoCompras.ForeColor = Color.Brown
        txtPrecio.BackColor = Color.Yellow
        txtPrecio.ForeColor = Color.Brown
        txtBeneficio1.BackColor = Color.Yellow
        txtBeneficio1.ForeColor = Color.Brown
        txtBeneficio.BackColor = Color.Yellow
        txtBeneficio.ForeColor = Color.Brown
        txtCompra.BackColor = Color.Yellow
        txtCompra.ForeColor = Color.Brown
        txtCosteCompras.BackColor = Color.Yellow
        txtCosteCompras.ForeColor = Color.Brown
        txtCosteGramos.BackColor = Color.Yellow
        txtCosteGramos.ForeColor = Color.Brown
        txtPeso.BackColor = Color.Yellow
        txtPeso.ForeColor = Color.Brown
        txtImpuestosCompras.BackColor = Color.Yellow
        txtImpuestosCompras.ForeColor = Color.Brown
        txtRecargoCompras.BackColor = Color.Yellow
        txtRecargoCompras.ForeColor = Color.Brown
        btnExaminar.Enabled = False
        btnCapturar.Enabled = False
        btnBorrarImagen.Enabled = False
    End Sub

    ''' <summary>
    ''' Edit mode: it re-enables the editing controls and disables btnNuevo, which the TextChanged
    ''' handlers and shortcuts read as the editing flag. btnEliminarCodigo and ckPreciosArticulo
    ''' stay disabled here, and the yellow colours set by Bloquear are left unchanged.
    ''' </summary>
    Private Sub DesBloquear()
        cbFamilia.Enabled = True
        cbMarca.Enabled = True
        btnNuevo.Enabled = False 'lo bloqueo hasta que se deba poder usar
        btnCancelar.Enabled = True
        btnGuardar.Enabled = True
        txtNombre.Enabled = True
        txtDescripcion.Enabled = True
        txtPVP1.Enabled = True
        txtPVP3.Enabled = True
        txtPVP2.Enabled = True
        txtPVP.Enabled = True
        txtPrecio.Enabled = True
        txtBeneficio.Enabled = True
        txtBeneficio1.Enabled = True
        txtImpuestos.Enabled = True
        txtRecargoVenta.Enabled = True
        cmbTipoIVA.Enabled = True
        cmbTipoIVACompras.Enabled = True
        txtRecargoCompras.Enabled = True
        txtCompra.Enabled = True
        txtCosteCompras.Enabled = True
        txtCosteGramos.Enabled = True
        txtPeso.Enabled = True
        ckPeso.Enabled = True
        btnAñadirCodigo.Enabled = True
        btnEliminarCodigo.Enabled = False
        txtIAE.Enabled = True
        txtRefFab.Enabled = True
        txtCodBarras.Enabled = True
        opPVPOF.Enabled = True
        opPVP1.Enabled = True
        opPVP2.Enabled = True
        opPVP3.Enabled = True
        btnExaminar.Enabled = True
        btnCapturar.Enabled = True
        btnBorrarImagen.Enabled = True
        ckPreciosArticulo.Enabled = False
        PanelPreciosArt.Enabled = True
    End Sub

#End Region

#End Region

End Class
