' Part of the goods-in form that handles purchase VAT lookups, label printing and live price
' recalculation. Label printing runs one PrintPage call per sheet, tracking NHoja against NHojas
' and NEtiquetas. Each field's position comes from the DetalleEtiquetas rows for CodigoEtiqueta,
' and its text comes from BufferEtiq2 through TextoCampo. The discount, margin and PVP handlers
' feed each other through the text boxes. The shared BloqCalc flag stops one handler's write from
' re-entering another. LeerValorIVA sets ValorIVA, ValorRecargo and Cascada, which the price
' calculations read.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports

Partial Public Class frmEntradas
	Inherits System.Windows.Forms.Form

	Structure PesEnt
		Dim CodArticulo As String
		Dim Peso As Double
	End Structure

#Region "Controles"
#End Region

#Region "Variables"

#End Region

	''' <summary>
	''' Returns the Descripcion of the first TiposIVACompras row matching the VAT value and
	''' surcharge. An empty Valor, or no matching row, gives "". Str formats the number with a dot
	''' decimal separator whatever the culture.
	''' </summary>
	Private Function SeleccionaIVACompras(ByVal Valor As Object, Optional ByVal Recargo As Object = "") As String
		If CStr(Valor) = "" Then Return ""
		Dim RegistroTipoIVA As DataRow
		Dim DatosTipoIVA As New DataSet
		Dim Descripcion As String

		' The default Recargo of "" is not numeric, so omitting it matches only rows whose
		' surcharge is null or zero.
		If IsNumeric(Recargo) Then
			ConsultaSQL("SELECT Descripcion " & _
						" FROM TiposIVACompras " & _
						" WHERE Valor='" & Str(CDbl(Valor)) & _
						"' AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", DatosTipoIVA)
		Else
			ConsultaSQL("SELECT Descripcion " & _
						" FROM TiposIVACompras " & _
						" WHERE Valor='" & Str(CDbl(Valor)) & _
						"' and isnull(Recargo,0)='0'", DatosTipoIVA)
		End If

		If DatosTipoIVA.Tables(0).Rows.Count > 0 Then
			For Each RegistroTipoIVA In DatosTipoIVA.Tables(0).Rows
				Descripcion = ExtraeCampo(RegistroTipoIVA.Item(0))
				Exit For
			Next
		Else
			Return ""
		End If

		Return Descripcion
	End Function

#Region "Impresion de las etiquetas"

	''' <summary>
	''' Prints one sheet per call, as a grid of Columnas by Filas labels. On the last sheet only the
	''' remaining labels are drawn. For example, with 3×4 = 12 per sheet, 30 labels and NHoja = 2,
	''' LineasAImprimir = 30 - 24 - 1 = 5, so six labels are printed.
	''' </summary>
	Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Documento.PrintPage
		Dim Texto As String
		Dim LineasAImprimir As Integer
		Dim Fuente As Font
		Dim linea As String = Nothing
		Dim Columna As Integer
		Dim Fila As Integer
		Dim PX As Single
		Dim PY As Single
		Dim RegDetEtiq As DataRow
		Dim TextoPrevio As String
		Dim m As Integer
		Dim Tabla As DataSet

		If NHoja = NHojas - 1 Then
			LineasAImprimir = NEtiquetas - (NHoja * Filas * Columnas) - 1
		Else
			LineasAImprimir = (Columnas * Filas) - 1
		End If

		For m = 0 To LineasAImprimir
			' Cells fill row by row. With 3 columns, m = 7 lands in column 1, row 2.
			Columna = m Mod Columnas
			Fila = Fix(m / Columnas) Mod Filas

			' The layout is read again for every label. Each DetalleEtiquetas row is one text
			' field drawn on the label.
			ConsultaSQL("SELECT Indice,Nombre,PosX,PosY,Fuente,TextoPrevio FROM DetalleEtiquetas WHERE Codigo='" & Replace(CodigoEtiqueta, "'", "''") & "'", Tabla)

			For Each RegDetEtiq In Tabla.Tables(0).Rows
				Texto = ExtraeCampo(RegDetEtiq.Item("Nombre"))   'Texto a Imprimir
				PX = CInt(ExtraeCampo(RegDetEtiq.Item("PosX"), 0))     'Posición X
				PY = CInt(ExtraeCampo(RegDetEtiq.Item("PosY"), 0))     'Posición Y
				Try
					' If reading the prefix fails, TextoPrevio keeps the value from the previous
					' field.
					TextoPrevio = IIf(NHoja = 0 And m < 0, "", ExtraeCampo(RegDetEtiq.Item("TextoPrevio")))
				Catch
				End Try
				' Falls back to TextoFuente when the field has no font. If parsing fails, a
				' 10-point font in the form's family is used.
				Fuente = LeerFuente(ExtraeCampo(RegDetEtiq.Item("Fuente"), TextoFuente))  'Fuente del texto
				If Fuente Is Nothing Then Fuente = New Font(Me.Font.FontFamily, 10)

				' The buffer index counts across sheets. On sheet 1, with 12 labels per sheet,
				' cell 2 reads BufferEtiq2(14).
				linea = TextoPrevio & " " & TextoCampo(Texto, (NHoja * Columnas * Filas) + m)

				Using Formato As New StringFormat
					' X is the margin plus the field offset plus one label width and one gap per
					' preceding column. Y is built the same way from rows. Both are scaled by
					' APulgada.
					e.Graphics.DrawString(linea, Fuente, Brushes.Black, _
							(MargenX + PX + (Columna * SeparacionX) + (Columna * EtiquetaX)) * APulgada, _
							(MargenY + PY + (Fila * EtiquetaY) + (Fila * SeparacionY)) * APulgada, _
							Formato)
				End Using
				' A new Font is created for each field, so it is disposed here.
				Fuente.Dispose()
			Next
			' HasMorePages becomes true only after the last cell of a full, non-final sheet.
			' Advancing NHoja makes the next PrintPage call print the following sheet.
			If Fila = Filas - 1 And Columna = Columnas - 1 And Not NHoja = NHojas - 1 Then
				e.HasMorePages = True
				NHoja += 1
			Else
				e.HasMorePages = False
			End If
		Next m
		Return
	End Sub

	''' <summary>
	''' Maps a layout field name to the matching BufferEtiq2 member. An unrecognised name returns
	''' Nothing, so only the prefix is printed.
	''' </summary>
	Private Function TextoCampo(ByVal Campo As String, ByVal NEtiqueta As Integer) As String
		Select Case Campo
			Case "Codigo de Articulo"
				Return BufferEtiq2(NEtiqueta).CodArticulo
			Case "Familia"
				Return BufferEtiq2(NEtiqueta).Familia
			Case "Marca"
				Return BufferEtiq2(NEtiqueta).Marca
			Case "Nombre"
				Return BufferEtiq2(NEtiqueta).Nombre
			Case "Descripcion"
				Return BufferEtiq2(NEtiqueta).Descripcion
			Case "Referencia del Fabricante"
				Return BufferEtiq2(NEtiqueta).RefFab
			Case "Codigo Propio (TEXTO)"
				Return BufferEtiq2(NEtiqueta).CodPropio
			Case "Codigo Propio (BARRAS)"
				Return BufferEtiq2(NEtiqueta).CodPropioBarras
			Case "Codigo de Barras (BARRAS)"
				Return BufferEtiq2(NEtiqueta).CodBarrasBar
			Case "Coste Sin Iva"
				Return BufferEtiq2(NEtiqueta).CosteSinIva
			Case "Coste Iva Incluido"
				Return BufferEtiq2(NEtiqueta).CosteIvaInc
			Case "Tipo de Iva de Compra"
				Return BufferEtiq2(NEtiqueta).TipoIvaCompra
			Case "Beneficio (%)"
				Return BufferEtiq2(NEtiqueta).BeneficioPor
			Case "Beneficio (€)"
				Return BufferEtiq2(NEtiqueta).Beneficio
			Case "Precio Sin Iva"
				Return BufferEtiq2(NEtiqueta).PrecioSinIva
			Case "Tipo de Iva de Venta"
				Return BufferEtiq2(NEtiqueta).TipoIvaVenta
			Case "PVP"
				Return BufferEtiq2(NEtiqueta).PVP
			Case "PVP1"
				Return BufferEtiq2(NEtiqueta).PVP1
			Case "PVP2"
				Return BufferEtiq2(NEtiqueta).PVP2
			Case "PVP3"
				Return BufferEtiq2(NEtiqueta).PVP3
			Case "Grupo de Tallas"
				Return BufferEtiq2(NEtiqueta).GrupoTallas
			Case "Nombre del Grupo de Tallas"
				Return BufferEtiq2(NEtiqueta).NomGrupoTallas
			Case "Talla"
				Return BufferEtiq2(NEtiqueta).Talla
			Case "Codigo de Barras"
				Return BufferEtiq2(NEtiqueta).CodBarras
			Case "Codigo de Barras (TEXTO)"
				Return BufferEtiq2(NEtiqueta).CodBarras
			Case "Codigo de Barras (BARRAS)"
				Return BufferEtiq2(NEtiqueta).CodBarrasBar
		End Select
	End Function

	''' <summary>
	''' Parses "Family;Size". "Arial;12" gives Arial at 12 points, and "Arial;x" gives Arial at 10.
	''' Text without a semicolon makes Mid receive length -1, which throws, so Nothing is returned.
	''' </summary>
	Private Function LeerFuente(ByVal Texto As String) As Font
		Dim Fuente As Font
		Try
			Dim PosPuntoComa As Integer = InStr(Texto, ";")
			Fuente = New Font(Mid(Texto, 1, PosPuntoComa - 1), CDbl(IIf(IsNumeric(Mid(Texto, PosPuntoComa + 1)), Mid(Texto, PosPuntoComa + 1), "10")))
			Return Fuente
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

#End Region

#Region "Cálculos automáticos"

	''' <summary>
	''' Price is recalculated from weight only while btnNuevo is disabled.
	''' </summary>
	Private Sub txtPrecioGramo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecioGramo.TextChanged
		FormatoTextBox(sender, 6)
		If Not btnNuevo.Enabled Then CalculoCostePeso()
	End Sub

	Private Sub txtPeso_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeso.TextChanged
		FormatoTextBox(sender, 5)
		If Not btnNuevo.Enabled Then CalculoCostePeso()
	End Sub

	''' <summary>
	''' Price = weight × price per gram. For example, 250 × 0.012 = 3, formatted with DecimCompra.
	''' Nothing happens while PanelPeso is hidden.
	''' </summary>
	Private Sub CalculoCostePeso()
		If Not PanelPeso.Visible Then Exit Sub
		Dim Peso As Double
		Dim Precio As Double

		Peso = TextoNumerico(txtPeso.Text)
		Precio = TextoNumerico(txtPrecioGramo.Text)
		txtPrecio.Text = Format(Peso * Precio, DecimCompra)
	End Sub

	Private Sub lblCodArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub lbTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbTotal.TextChanged
		FormatoTextBox(sender, 6)
	End Sub

	Private Sub lblCdArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCdArticulo.TextChanged
		FormatoTextBox(sender, 55)
		' Clearing the code also clears the companion label.
		If lblCdArticulo.Text = "" Then lblCodArticulo.Text = ""
	End Sub

	Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
		FormatoTextBox(sender, 6)
		Dim PrecioBase As Double
		Dim PrecioFinal As Double

		' Writing txtBeneficio would fire its handler and rewrite txtPVP. BloqCalc blocks that
		' loop while this handler runs.
		If BloqCalc Then Exit Sub
		BloqCalc = True
		' Margin = (PVP without VAT ÷ discounted cost − 1) × 100. With PVP 12.10 and VAT 21, the
		' base is 10. With cost 8 and no discount, the margin is 25.
		PrecioBase = CDbl(TextoNumerico(txtPVP.Text)) / (1 + (ValorIVA / 100))
		PrecioFinal = CDbl(TextoNumerico(txtPrecio.Text)) * (1 - (CDbl(TextoNumerico(txtDescuento.Text)) / 100))
		' A 100% discount makes the cost zero, so the margin is fixed at 100 instead of being
		' divided.
		If CDbl(TextoNumerico(txtDescuento.Text)) = 100 Then
			txtBeneficio.Text = "100"
		Else
			If CDbl(TextoNumerico(txtPrecio.Text)) <> 0 Then
				txtBeneficio.Text = Math.Round(((PrecioBase / PrecioFinal) - 1) * 100, 3)
			Else
				txtBeneficio.Text = "0"
			End If
		End If
		BloqCalc = False
	End Sub

	Private Sub txtBeneficio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio.TextChanged
		FormatoTextBox(sender, 6)
		Dim PrecioFinal As Double
		Dim PVP As Double

		If BloqCalc Then Exit Sub
		BloqCalc = True
		' PVP = cost × (1 − discount) × (1 + margin) × (1 + VAT). For example, 8 × 1 × 1.25 × 1.21
		' = 12.10.
		PrecioFinal = CDbl(TextoNumerico(txtPrecio.Text)) * (1 - (CDbl(TextoNumerico(txtDescuento.Text)) / 100))
		PVP = PrecioFinal * (1 + (CDbl(TextoNumerico(txtBeneficio.Text)) / 100))
		txtPVP.Text = Format(PVP * (1 + (ValorIVA / 100)), DecimVenta)
		BloqCalc = False
	End Sub

	Private Sub txtPVP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.TextChanged
		FormatoTextBox(sender, 6)
		Dim PrecioBase As Double
		Dim PrecioFinal As Double

		If BloqCalc Then Exit Sub
		BloqCalc = True
		PrecioBase = CDbl(TextoNumerico(txtPVP.Text)) / (1 + (ValorIVA / 100))
		PrecioFinal = CDbl(TextoNumerico(txtPrecio.Text)) * (1 - (CDbl(TextoNumerico(txtDescuento.Text)) / 100))
		' At a 100% discount the margin is left as it is.
		If CDbl(TextoNumerico(txtDescuento.Text)) = 100 Then

		Else
			If CDbl(TextoNumerico(txtPrecio.Text)) <> 0 Then
				txtBeneficio.Text = Math.Round(((PrecioBase / PrecioFinal) - 1) * 100, 3)
			Else
				txtBeneficio.Text = "0"
			End If
		End If
		BloqCalc = False
	End Sub

	''' <summary>
	''' The rates must be re-read before Calculo runs, because it uses ValorIVA and ValorRecargo.
	''' </summary>
	Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
		LeerValorIVA()
		Calculo()
	End Sub

	''' <summary>
	''' ValorIVA = -1 marks that no VAT type is selected or found. When several rows share a
	''' description, the last one wins. Cascada is reloaded from Configuracion on every call.
	''' </summary>
	Private Sub LeerValorIVA()
		Dim Tabla As DataSet
		Dim Registro As DataRow

		If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then
			ValorIVA = -1
			ValorRecargo = 0
			Exit Sub
		End If
		Tabla = New DataSet
		ConsultaSQL("SELECT Valor,Recargo FROM TiposIVACompras WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", Tabla)
		If Tabla.Tables(0).Rows.Count > 0 Then
			For Each Registro In Tabla.Tables(0).Rows
				ValorIVA = ExtraeCampo(Registro.Item(0), 0)
				ValorRecargo = ExtraeCampo(Registro.Item(1), 0)
			Next
		Else
			ValorIVA = -1
			ValorRecargo = 0
		End If

		ConsultaSQL("SELECT * FROM Configuracion", Tabla)
		For Each Registro In Tabla.Tables(0).Rows
			Cascada = ExtraeCampo(Registro.Item("DescuentoCascada"), False)
		Next
	End Sub

	Private Sub txtBeneficio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio.GotFocus
		txtBeneficio.SelectAll()
	End Sub

	Private Sub txtPVP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.GotFocus
		txtPVP.SelectAll()
	End Sub

#End Region

	''' <summary>
	''' When SeriesOcultas is set, rows with IsVis set to 0 are hidden and null counts as visible.
	''' Selecting the first entry fires cmbSerie_SelectedIndexChanged, which assigns a code.
	''' </summary>
	Private Sub RellenaSeries()
		Dim Tabla As DataSet
		Dim Registro As DataRow

		Tabla = New DataSet
		If SeriesOcultas Then
			ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Tabla)
		Else
			ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada ORDER BY Serie", Tabla)
		End If
		cmbSerie.Items.Clear()
		If Tabla.Tables(0).Rows.Count > 0 Then
			For Each Registro In Tabla.Tables(0).Rows
				cmbSerie.Items.Add(ExtraeCampo(Registro.Item(0)))
			Next
			If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
		End If
		cmbSerie.Tag = ""
	End Sub

	Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
		' Items.Clear leaves SelectedIndex at -1, so no code is assigned until a series is chosen.
		If cmbSerie.SelectedIndex < 0 Then Exit Sub
		AsignarCodigo()
	End Sub

	Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
		AsignarCodigo()
	End Sub

	''' <summary>
	''' Each discount change recomputes the totals through Calculo.
	''' </summary>
	Private Sub txtDto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDto1.TextChanged
		FormatoTextBox(sender, 5)
		Calculo()
	End Sub

	Private Sub txtDto2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDto2.TextChanged
		FormatoTextBox(sender, 5)
		Calculo()
	End Sub

	Private Sub txtCantidadSinCargo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidadSinCargo.TextChanged
		FormatoTextBox(sender, 6)
		' A change in the free-of-charge quantity recomputes the matching discount.
		CalcularDescuentoSinCargo()
	End Sub

	Private Sub btnMasProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub btnMenosProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs)

	End Sub

End Class
