' Manages the line grid of a purchase invoice form: adding, editing, numbering and deleting
' concept rows in Tabla, and summarising them by VAT type in lstTotal. btnAñadir_Click validates
' the inputs, resolves the VAT type through LeerValorIVA, then writes a row whose sub-item
' positions CalcularTabla reads back: 2 quantity, 6 price, 7 and 8 discounts, 9 VAT description.
' CalcularTabla looks each row's VAT description up in TiposIVACompras, builds per-line amounts in
' a detalleFactura table and groups them by type. SeleccionaIVA and LeerValorIVA translate between
' the VAT combo box and the rate and surcharge stored in that table, and LeerValorIVA fills the
' form-level ValorIVA and ValorRecargo that the add handler tests.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.Shared


Partial Public Class dlgFacturaPro
	Inherits System.Windows.Forms.Form
	
	'Variables relacionadas con la interface
	
	Private Sub CalcularTabla()
		'Comprueba el tipo de iva!!! :-]
        Dim dData As New DataSet, ValorDetalle As detalleFactura
		Dim dR As DataRow
		Dim fila As ListViewItem
		Dim Tipo As String
		
        ValorDetalle = New detalleFactura

        ' The whole table is read first only so the method can stop with a message when no VAT
        ' types exist at all.
        ModuloComun.ConsultaSQL("SELECT * FROM TiposIVACompras", dData)
		If dData.Tables(0).Rows.Count > 0 Then
            Dim Clave(1) As DataColumn
            Clave(0) = dData.Tables(0).Columns("Descripcion")
            dData.Tables(0).PrimaryKey = Clave
        Else
            MsgBox("No existen ningún tipo de iva, no se puede guardar la factura", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim dView As DataView

        ' The summary is rebuilt from scratch on every call.
        lstTotal.Items.Clear()


        Dim BaseImponible, ValorIVA, ValorRecargo, subTotal As Double

        ' Rows whose VAT description matches no type in TiposIVACompras are skipped and add
        ' nothing to the totals.
        For Each fila In Tabla.Items
            ConsultaSQL("Select * from TiposIvaCompras where descripcion='" & Replace(fila.SubItems(9).Text, "'", "''") & "'", dData)

            If dData.Tables(0).Rows.Count > 0 Then
                ' subTotal briefly holds the two discount percentages added together, not
                ' compounded, so discounts of 5 and 5 give 10 percent.
                subTotal = CDbl(TextoNumerico(fila.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(fila.SubItems(8).Text, "0", -1))
                ' The discounted unit price is rounded to DecimCompraDigitos before it is
                ' multiplied by the quantity. For example, quantity 2, price 10 and discounts 5
                ' and 5 give 10 × 0.9 = 9 per unit and a base of 18.
                BaseImponible = TextoNumerico(fila.SubItems(2).Text, "0", -1) * TextoNumerico(TextoNumerico(fila.SubItems(6).Text, "0", -1) * (1 - subTotal / 100), "0", DecimCompraDigitos)
                ' Rate and surcharge are percentages taken from the first matching row; with 21
                ' and 5.2, a base of 18 gives 3.78 and 0.936, for a line total of 22.716.
                ValorIVA = BaseImponible * (dData.Tables(0).Rows(0)("Valor") / 100)

                ValorRecargo = BaseImponible * (dData.Tables(0).Rows(0)("Recargo") / 100)
                subTotal = (BaseImponible + ValorIVA + ValorRecargo)

                ValorDetalle.lineasFactura.AddlineasFacturaRow(BaseImponible, fila.SubItems(9).Text, ValorIVA, ValorRecargo, subTotal, "")

            End If
        Next


        ' Sorting by TipoIva puts lines of the same type next to each other, which the grouping
        ' loop below depends on.
        dView = New DataView(ValorDetalle.lineasFactura, "", "TipoIva", DataViewRowState.CurrentRows)


        ' Tipo starts as Nothing, so the first row always opens a summary item; later rows open a
        ' new item when the type changes, or otherwise add onto the last one. The base goes in
        ' Text, and sub-items 1 to 4 hold the type, VAT, surcharge and total.
        For Each dR In dView.ToTable.Rows
            'Actualizar la informacion de iva
            If (Tipo <> dR("TipoIva")) Then
                Tipo = dR("TipoIVA")
                lstTotal.Items.Add(dR("baseImponible"))
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems.Add(Tipo)
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems.Add(dR("ValorIVA"))
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems.Add(dR("ValorRecargo"))
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems.Add(dR("Total"))
            Else
                ' With Option Strict Off, + between the item text and the numeric column is
                ' evaluated as a numeric addition, so amounts accumulate instead of being
                ' concatenated.
                lstTotal.Items(lstTotal.Items.Count - 1).Text += dR("baseImponible")
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems(2).Text += dR("valoriva")
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems(3).Text += dR("valorrecargo")
                lstTotal.Items(lstTotal.Items.Count - 1).SubItems(4).Text += dR("total")
            End If
        Next


        ' Each amount is rounded to two decimals, and the total is rebuilt from the rounded parts,
        ' so the displayed total always equals the displayed base plus VAT plus surcharge.
        For Each fila In lstTotal.Items
            fila.Text = TextoNumerico(fila.Text, "0", 2)
            fila.SubItems(2).Text = TextoNumerico(fila.SubItems(2).Text, "0", 2)
            fila.SubItems(3).Text = TextoNumerico(fila.SubItems(3).Text, "0", 2)
            fila.SubItems(4).Text = TextoNumerico(CDbl(TextoNumerico(fila.Text, "0", 2)) + CDbl(TextoNumerico(fila.SubItems(2).Text, "0", 2)) + CDbl(TextoNumerico(fila.SubItems(3).Text, "0", 2)), "0", 2)
        Next


    End Sub

	
	''' <summary>
	''' Selects the VAT combo entry whose stored rate and surcharge match the given numbers; a
	''' non-numeric Recargo, including the default empty string, is treated as a surcharge of 0.
	''' </summary>
	Private Sub SeleccionaIVA(ByVal Valor As Object, Optional ByVal Recargo As Object = "")
		Dim dData As New DataSet
		Dim dR As DataRow
		
		' An empty rate clears the selection without querying.
		If CStr(Valor) = "" Then
			cmbTipoIVA.SelectedIndex = - 1
			Exit Sub
		End If
        If IsNumeric(Recargo) Then
            ' Str always writes the number with a period as decimal separator, whatever the
            ' current culture.
            ModuloComun.ConsultaSQL("SELECT Descripcion " & _
                     " FROM TiposIVACompras " & _
                     " WHERE Valor='" & Str(CDbl(Valor)) & "'" & _
                     " AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", dData)
        Else
            ModuloComun.ConsultaSQL("SELECT Descripcion " & _
            " FROM TiposIVACompras " & _
            " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", dData)
        End If
        If dData.Tables(0).Rows.Count > 0 Then
			' If several types share the same rate and surcharge, the last one returned stays
			' selected; a description missing from the list makes FindStringExact return -1, which
			' clears the selection.
			For Each dR In dData.Tables(0).Rows
                cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(ExtraeCampo(dR(0), "", "dd/MM/yy"))
            Next
		Else
			cmbTipoIVA.SelectedIndex = - 1
		End If
		
	End Sub
	
	''' <summary>
	''' ValorIVA = -1 is the value callers test for "no valid type", and in that case the surcharge
	''' is reset to 0.
	''' </summary>
	Private Sub LeerValorIVA()
		'Lee el valor de IVA del campo valoriva
        Dim dData As New DataSet, dR As DataRow
		
		If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then
			ValorIVA = - 1
			ValorRecargo = 0
		Else
            ' Quotes in the description are doubled so the text can sit inside the SQL string
            ' literal.
            ModuloComun.ConsultaSQL("SELECT Valor,Recargo FROM TiposIVACompras WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", dData)
            If dData.Tables(0).Rows.Count > 0 Then
                ' If more than one row matches, the values of the last row are kept.
                For Each dR In dData.Tables(0).Rows
                    ValorIVA = ExtraeCampo(dR(0), 0, "dd/MM/yy")
                    ValorRecargo = ExtraeCampo(dR(1), 0, "dd/MM/yy")
                Next
            Else
                ValorIVA = -1
                ValorRecargo = 0
            End If
        End If
		
    End Sub
    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
        ' Recalculates through CalcularConcepto whenever the VAT choice changes.
        CalcularConcepto()
    End Sub

    Private Sub frmFacturasPro_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The control box is switched off again on every resize.
        Me.ControlBox = False

    End Sub
	
	Private Sub txtFactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFactura.TextChanged
		FormatoTextBox(txtFactura, 56)
	End Sub
	
	''' <summary>
	''' Checks run in a fixed order and stop at the first failing field, putting focus on it; the
	''' row is only written once every check passes.
	''' </summary>
	Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
		Dim fila As ListViewItem
		
		If Not IsNumeric(txtCantidad.Text) Then
			MsgBox("La Cantidad indicada no es válida", MsgBoxStyle.Exclamation)
			SetFocus2(txtCantidad)
			Exit Sub
		End If
		
		If Not IsNumeric(txtPrecio.Text) Then
			MsgBox("El precio indicado no es válido", MsgBoxStyle.Exclamation)
			SetFocus2(txtPrecio)
			Exit Sub
		End If
		
		If cbAlmacen.SelectedIndex < 0 Then
			MsgBox("no ha seleccionado un almacén válido", MsgBoxStyle.Exclamation)
			SetFocus2(cbAlmacen)
			Exit Sub
		End If
		
		' LeerValorIVA has to run before this test, because it sets the ValorIVA checked here.
		LeerValorIVA()
		If ValorIVA < 0 Then
			MsgBox("El campo 'Tipo IVA' no se ha cumplimentado correctamente", MsgBoxStyle.Information)
			SetFocus2(cmbTipoIVA)
			Exit Sub
		End If
		
		If cmbTipoIVA.SelectedIndex < 0 Then
			MsgBox("El campo 'Tipo IVA' no se ha cumplimentado correctamente", MsgBoxStyle.Information)
			SetFocus2(cmbTipoIVA)
			Exit Sub
        End If


        ' Version 2 adds size checks when sizes are in use, and version 3 adds container checks;
        ' other versions skip both.
        If VersionTPV = 2 Then
            If UsarTallas Then
                If Len(GrupoTallas) <> 3 Then
                    MsgBox("El artículo introducido no tiene un grupo de tallas válido.", MsgBoxStyle.Exclamation)
                    cmbTalla.Focus()
                    Exit Sub
                End If

                If cmbTalla.SelectedIndex < 0 Then
                    MsgBox("La talla introducida no es correcta.", MsgBoxStyle.Exclamation)
                    cmbTalla.Focus()
                    Exit Sub
                End If
            End If
        ElseIf VersionTPV = 3 Then

            If UsarEnvases Then
                If cmbEnvase.SelectedIndex < 0 Then
                    MsgBox("El envase introducido no es correcto.", MsgBoxStyle.Exclamation)
                    cmbEnvase.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Edit mode overwrites the selected row in place and leaves sub-item 14 untouched;
        ' positions must match the add branch below, because CalcularTabla reads them by index.
        If ModificarConcepto Then
            If Tabla.SelectedItems.Count > 0 Then
                Tabla.SelectedItems(0).SubItems(1).Text = txtCodArticulo.Text
                Tabla.SelectedItems(0).SubItems(2).Text = txtCantidad.Text
                Tabla.SelectedItems(0).SubItems(3).Text = lblCdArticulo.Text
                If VersionTPV = 2 And Len(GrupoTallas) = 3 And PanelTalla.Visible Then
                    Tabla.SelectedItems(0).SubItems(4).Text = GrupoTallas
                    Tabla.SelectedItems(0).SubItems(5).Text = cmbTalla.Text
                Else
                    Tabla.SelectedItems(0).SubItems(4).Text = ""
                    Tabla.SelectedItems(0).SubItems(5).Text = ""
                End If
                Tabla.SelectedItems(0).SubItems(6).Text = IIf(IsNumeric(txtPrecio.Text), Format(CDbl(txtPrecio.Text), DecimCompra), "")
                Tabla.SelectedItems(0).SubItems(7).Text = txtDto1.Text
                Tabla.SelectedItems(0).SubItems(8).Text = txtDto2.Text
                Tabla.SelectedItems(0).SubItems(9).Text = cmbTipoIVA.Text
                Tabla.SelectedItems(0).SubItems(10).Text = IIf(IsNumeric(lblTotalConcepto.Text), Format(CDbl(lblTotalConcepto.Text), DecimCompra), "")
                Tabla.SelectedItems(0).SubItems(11).Text = cbAlmacen.Text
                ' The article code and warehouse key are stored only when the code has exactly six
                ' characters; otherwise both stay empty.
                Tabla.SelectedItems(0).SubItems(12).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", lblCodArticulo.Text)
                Tabla.SelectedItems(0).SubItems(13).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", LeerAlmacen(cbAlmacen.Text))
                If VersionTPV = 3 And PanelEnvase.Visible Then
                    Tabla.SelectedItems(0).SubItems(15).Text = cmbEnvase.Text
                Else
                    Tabla.SelectedItems(0).SubItems(15).Text = ""
                End If
            End If


            ' Leaving edit mode unlocks the grid and btnAlbaran and restores the add button's
            ' image.
            ModificarConcepto = False
            Tabla.Enabled = True
            btnAlbaran.Enabled = True
            btnAñadir.ImageIndex = 14
        Else
            ' The current count is only a placeholder number, because NumerarTabla rewrites every
            ' row number afterwards.
            fila = Tabla.Items.Add(Tabla.Items.Count)
            fila.SubItems.Add(txtCodArticulo.Text)
            fila.SubItems.Add(txtCantidad.Text)
            fila.SubItems.Add(lblCdArticulo.Text)

            If VersionTPV = 2 And Len(GrupoTallas) = 3 And PanelTalla.Visible Then
                fila.SubItems.Add(GrupoTallas)
                fila.SubItems.Add(cmbTalla.Text)
            Else
                fila.SubItems.Add("")
                fila.SubItems.Add("")
            End If

            fila.SubItems.Add(IIf(IsNumeric(txtPrecio.Text), Format(CDbl(txtPrecio.Text), DecimCompra), ""))
            fila.SubItems.Add(txtDto1.Text)
            fila.SubItems.Add(txtDto2.Text)
            fila.SubItems.Add(cmbTipoIVA.Text)
            fila.SubItems.Add(IIf(IsNumeric(lblTotalConcepto.Text), Format(CDbl(lblTotalConcepto.Text), DecimCompra), ""))
            fila.SubItems.Add(cbAlmacen.Text)
            fila.SubItems.Add(IIf(Len(lblCodArticulo.Text) <> 6, "", lblCodArticulo.Text))
            fila.SubItems.Add(IIf(Len(lblCodArticulo.Text) <> 6, "", LeerAlmacen(cbAlmacen.Text)))
            ' Sub-item 14 is added empty so the container lands at position 15, the same slot the
            ' edit branch writes.
            fila.SubItems.Add("")

            If VersionTPV = 3 And PanelEnvase.Visible Then
                fila.SubItems.Add(cmbEnvase.Text)
            Else
                fila.SubItems.Add("")
            End If

            ' New rows start checked when price updating is configured.
            If ConfigTPV.ActualizarPrecios Then fila.Checked = True
            fila = Nothing
        End If
        ' Renumbering and recalculating after each change keep the row numbers contiguous and the
        ' totals current.
        NumerarTabla()
        Calcular()
        SetFocus2(txtCodArticulo)

    End Sub
	
	Private Sub NumerarTabla()
		Dim J As Integer
		
		' Numbering is 1-based, so the first row shows 1.
		For J = 0 To Tabla.Items.Count - 1
			Tabla.Items(J).Text = CInt(J + 1)
		Next 
	End Sub
	
	Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
		Dim J As Object
		
		If Tabla.SelectedItems.Count < 1 Then
			MsgBox("SELECCIONE UNA CONCEPTO PARA PODER ELIMINARLO", MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		
		J = MsgBox("¿Esta seguro de eliminar los conceptos de la factura seleccionados?", MsgBoxStyle.YesNo)
		If J = MsgBoxResult.Yes Then
			' Always removing the first selected item works because the selection collection
			' shrinks after each removal.
			Do While Tabla.SelectedItems.Count > 0
				Tabla.Items.Remove(Tabla.SelectedItems(0))
			Loop 
			NumerarTabla()
			Calcular()
		End If
		SetFocus2(txtCodArticulo)
	End Sub
	
	Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
		' Several selected rows can only be removed together; modifying needs exactly one selected
		' row.
		If Tabla.SelectedItems.Count > 1 Then
			btnQuitar.Enabled = True
			btnModificar.Enabled = False
		ElseIf Tabla.SelectedItems.Count = 1 Then 
			' A single row whose description starts with ALBARAN and whose quantity is not numeric
			' can be removed but not modified.
			If Mid(Tabla.SelectedItems(0).SubItems(3).Text, 1, 7) = "ALBARAN" And Not IsNumeric(Tabla.SelectedItems(0).SubItems(2).Text) Then
				btnQuitar.Enabled = True
				btnModificar.Enabled = False
			Else
				btnQuitar.Enabled = True
				btnModificar.Enabled = True
			End If
		Else
			btnQuitar.Enabled = False
			btnModificar.Enabled = False
		End If
	End Sub


End Class
