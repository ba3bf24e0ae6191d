' Loads a saved albarán into the goods-entry form by series and number, and prints labels for the
' articles listed in it. AbrirAlbaran first reads the header joined to its supplier and fills the
' header controls. It then reads the lines and rebuilds lstEntradas with one row per line, in a
' fixed column order. ImprimirEtiq reads that same list by column index, so the two methods must
' agree on that layout. Calculo runs and the modify and delete buttons are enabled only after the
' header has been found.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class frmEntradas
	Inherits System.Windows.Forms.Form
	'---------------------------------------------------------------------------------------
	' Form        : frmEntradas
	'---------------------------------------------------------------------------------------
	
	Public Sub AbrirAlbaran(ByVal Albaran As String, ByVal Serie As String)
		Dim R As Integer
		Dim RsAux As DataSet
		Dim Fila As DataRow
		Dim SQL As String
		
		' Single quotes in Serie and Albaran are doubled so each value stays inside its SQL string
		' literal.
		SQL = "SELECT Albaranes.dto2,Albaranes.dto1,Albaranes.CodAlbaran, Albaranes.AlbaranProveedor, Proveedores.NProveedor, Proveedores.Nombre, " _
			& "Albaranes.Fecha, Albaranes.Observaciones, Albaranes.Total, Albaranes.ValorIva,Albaranes.ValorRecargo" _
			& " FROM Albaranes INNER JOIN Proveedores ON Albaranes.CodProveedor = Proveedores.NProveedor" _
			& " where Albaranes.Serie='" & Replace(Serie, "'", "''") & "' AND albaranes.codalbaran='" & Replace(Albaran, "'", "''") & "'"
		ConsultaSQL(SQL, RsAux)
		
		If RsAux.Tables(0).Rows.Count > 0 Then
			
			' FindStringExact returns -1 when the series is not in the combo, which leaves nothing
			' selected. Tag still keeps the requested series either way.
			cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Serie)
			cmbSerie.Tag = Serie
			lbNEntrada.Text = RsAux.Tables(0).Rows(0)("CodAlbaran")
			lbNEntrada.Tag = RsAux.Tables(0).Rows(0)("CodAlbaran")
			txtAlbProveedor.Text = RsAux.Tables(0).Rows(0)("AlbaranProveedor")
			txtProveedor.Text = RsAux.Tables(0).Rows(0)("NProveedor")
			dtFecha.Value = RsAux.Tables(0).Rows(0)("Fecha")
			lbTotal.Text = Format(ExtraeCampo(RsAux.Tables(0).Rows(0)("Total"), 0, "dd/MM/yy"), "0.00")
			lbTotal.Tag = lbTotal.Text 'Para luego, al final del proceso de carga del albarán, cargar el total. Como en la última versión de TPV pusieron que al cargar el albarán se recalculara el total, me daban fallos en los albaranes con entradas manuales, en que la suma está incorrecta por que aparece en "in" de toda la vida.
			txtDto1.Text = ExtraeCampo(RsAux.Tables(0).Rows(0)("Dto1"), 0, "dd/MM/yy")
			txtDto2.Text = ExtraeCampo(RsAux.Tables(0).Rows(0)("Dto2"), 0, "dd/MM/yy")
			' The IVA combo entry is matched by the text SeleccionaIVACompras builds from the
			' stored IVA and recargo values. If there is no exact match, the combo is left without
			' a selection.
			cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(SeleccionaIVACompras(ExtraeCampo(RsAux.Tables(0).Rows(0)("ValorIva"), 0, "dd/MM/yy"), ExtraeCampo(RsAux.Tables(0).Rows(0)("ValorRecargo"), 0, "dd/MM/yy")))
			RsAux.Clear()
			
			' CantidadConCargo is Cantidad minus CantidadSinCargo, with a null counted as 0; for
			' example, 12 minus 2 gives 10. Concepto falls back to the article name, then to an
			' empty string. Lines whose warehouse has no match in Almacenes are dropped by the
			' inner join. Ordering by cdlinea keeps the lines in their stored order.
			SQL = "SELECT   AlbaranesLineas.Cantidad- isnull(AlbaranesLineas.CantidadsinCargo,0) as CantidadConCargo,AlbaranesLineas.CantidadSinCargo,AlbaranesLineas.CodigoBarras,AlbaranesLineas.Cantidad as Cantidad, AlbaranesLineas.CodArticulo, isnull(AlbaranesLineas.Concepto,ISNULL(Articulos.Nombre,'')) as Concepto, AlbaranesLineas.GrupoTallas as GrupoTallas,AlbaranesLineas.Talla, " _
				& " Almacenes.Codigo AS CodAlmacen, Almacenes.Nombre AS Almacen,AlbaranesLineas.UsarPeso as UsarPeso, AlbaranesLineas.Peso as Peso,AlbaranesLineas.CostePeso as CostePeso, AlbaranesLineas.Precio as Precio, AlbaranesLineas.Descuento as Descuento,AlbaranesLineas.Importe,AlbaranesLineas.CodEnvase,Articulos.UsarEnvases as UsarEnvases,AlbaranesLineas.UsarPrecios,AlbaranesLineas.IndicePrecios,AlbaranesLineas.CodPrecio,AlbaranesLineas.Beneficio as Beneficio, AlbaranesLineas.PVP as PVP" _
				& " FROM AlbaranesLineas LEFT OUTER JOIN Articulos ON isnull(AlbaranesLineas.CodArticulo,'') = isnull(Articulos.CodArticulo,'') INNER JOIN Almacenes ON AlbaranesLineas.CodAlmacen = Almacenes.Codigo" _
				& " where AlbaranesLineas.Serie='" & Replace(Serie, "'", "''") & "' AND albaraneslineas.codalbaran='" & Replace(Albaran, "'", "''") & "' order by cdlinea"
			ConsultaSQL(SQL, RsAux)
			
			' The list is cleared so that the counter R, which starts at 0, always points at the
			' item just added.
			lstEntradas.Items.Clear()
			If RsAux.Tables(0).Rows.Count > 0 Then
				For Each Fila In RsAux.Tables(0).Rows
					lstEntradas.Items.Add(ExtraeCampo(Fila("CodigoBarras"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(CStr(ExtraeCampo(Fila("Cantidad"), 0, "dd/MM/yy")))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("CodArticulo"), "", "dd/MM/yy"))
					' Only in version 3, for articles that use envases and have an envase code,
					' the envase description is appended to the concept.
					If VersionTPV = 3 And ExtraeCampo(Fila("UsarEnvases"), False, "dd/MM/yy") And ExtraeCampo(Fila("CodEnvase"), "", "dd/MM/yy") <> "" Then lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("Concepto"), "", "dd/MM/yy") & " " & DescripcionEnvase(Fila("CodArticulo"), ExtraeCampo(Fila("CodEnvase"), "", "dd/MM/yy"))) Else lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("Concepto"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("GrupoTallas"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("Talla"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("CodAlmacen"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("Almacen"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(IIf(ExtraeCampo(Fila("UsarPeso"), False, "dd/MM/yy"), "P", "U"))
					lstEntradas.Items(R).SubItems.Add(CStr(ExtraeCampo(Fila("Peso"), 0, "dd/MM/yy")))
					lstEntradas.Items(R).SubItems.Add(Format(ExtraeCampo(Fila("CostePeso"), 0, "dd/MM/yy"), DecimCompra))
					lstEntradas.Items(R).SubItems.Add(Format(ExtraeCampo(Fila("Precio"), 0, "dd/MM/yy"), DecimCompra))
					lstEntradas.Items(R).SubItems.Add(CStr(ExtraeCampo(Fila("Descuento"), 0, "dd/MM/yy")))
					lstEntradas.Items(R).SubItems.Add(Format(ExtraeCampo(Fila("Importe"), 0, "dd/MM/yy"), DecimCompra))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("CodEnvase"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(IIf(ExtraeCampo(Fila("UsarPrecios"), False, "dd/MM/yy"), "1", "0"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("IndicePrecios"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("CodPrecio"), "", "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(CStr(Math.Round(ExtraeCampo(Fila("beneficio"), 0, "dd/MM/yy"), 3)))
					lstEntradas.Items(R).SubItems.Add(Format(ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy"), DecimVenta))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("CantidadSinCargo"), 0, "dd/MM/yy"))
					lstEntradas.Items(R).SubItems.Add(ExtraeCampo(Fila("CantidadConCargo"), 0, "dd/MM/yy"))
					' Net unit price is Precio times (1 - Descuento/100), rounded to two places
					' away from zero; for example, 12.50 with 10 gives 11.25.
					lstEntradas.Items(R).SubItems.Add(Math.Round((ExtraeCampo(Fila("precio"), 0, "dd/MM/yy") * (1 - (ExtraeCampo(Fila("Descuento"), 0, "dd/MM/yy") / 100))), 2, MidpointRounding.AwayFromZero))
					' When ActualizarPrecios is set, every loaded line starts unchecked.
					If ConfigTPV.ActualizarPrecios Then lstEntradas.Items(R).Checked = False
					
					R = R + 1
				Next
			End If
			
			' Once the lines are in, the header total kept in Tag is written back to the label,
			' but only if it is non-zero.
			If TextoNumerico(lbTotal.Tag, "0", -1) <> 0 Then lbTotal.Text = lbTotal.Tag
			RsAux.Clear()
			
		Else
			RsAux.Clear()
			' When the albarán is not found, the method exits here, so Calculo is skipped and the
			' modify and delete buttons keep their current state.
			MsgBox("No se encuentra el albarán.", MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		
		Calculo()
		btnModificar.Enabled = True
		btnEliminar.Enabled = True
		
	End Sub
	
	Private Sub ImprimirEtiq()
		
		Dim X As ListViewItem
		
		If lstEntradas.Items.Count > 0 Then
			
			' BufferEtiq is reset to a single element before any label is requested.
			ReDim BufferEtiq(0)
			'Imprimir etiqueta de los artículos que lo necesiten
			For Each X In lstEntradas.Items
				' Only rows whose article code column holds exactly six characters get a label.
				If Len(X.SubItems(2).Text) = 6 Then
					
					If VersionTPV = 4 Then
						' Column 1 is the quantity, with "1" as the fallback text. Column 15 holds
						' the "1"/"0" UsarPrecios flag and column 17 holds CodPrecio, both as
						' written by AbrirAlbaran.
						ImprimirEtiqAuto(X.SubItems(2).Text, TextoNumerico(X.SubItems(1).Text, "1", -1), IIf(X.SubItems(15).Text = "1", True, False), X.SubItems(17).Text)
					Else
						' Outside version 4, the price flag is always False and the price code is
						' always empty.
						ImprimirEtiqAuto(X.SubItems(2).Text, TextoNumerico(X.SubItems(1).Text, "1", -1), False, "")
					End If
					
				End If
			Next
		Else
			MsgBox("Introduzca conceptos en el albarán para generar las etiquetas", MsgBoxStyle.Information)
		End If
		
	End Sub
	
End Class
