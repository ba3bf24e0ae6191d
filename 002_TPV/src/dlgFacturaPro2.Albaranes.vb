' Lets the user add a supplier's delivery notes (albaranes) to the purchase invoice grid, and
' subtracts stock for the invoice's lines that are not linked to a delivery note. btnAlbaran_Click
' opens dlgAñadirAlbaranEntrada with the notes already on the invoice. For each note the user
' picks, it appends a header row, the note's lines and a blank separator row to Tabla, and records
' the note in AlbaranesIn. It then renumbers the grid and recomputes totals. EliminarStok works on
' the saved invoice identified by cmbSerie.Tag and txtCodigo.Tag, and runs every query and update
' through the SqlCommand it is given.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class dlgFacturaPro2
	Inherits System.Windows.Forms.Form
	
	
    Private Sub btnAlbaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlbaran.Click
        Dim Ds As DataSet
        Dim n As Integer
        Dim Fila As DataRow
        Dim Dto As Double
        Dim Cantidad As Double
        Dim Precio As Double
        Dim Importe As Double

        ' With no VAT types loaded the button does nothing, not even show a message.
        If cmbTipoIVA.Items.Count <= 0 Then Exit Sub
        If lblProveedor.Text = "" Then
            MsgBox("Debe seleccionar un proveedor válido para poder añadir albaranes a la factura", MsgBoxStyle.Information)
            SetFocus2(txtProveedor)
            Exit Sub
        End If

        Dim f As New dlgAñadirAlbaranEntrada
        f.Owner = Me
        ' The upper bound is set to AlbaranesIn's length, so EnFactura gets one slot more than
        ' AlbaranesIn. For example, 3 notes give a 4-element array whose last slot stays Nothing
        ' after CopyTo.
        ReDim Preserve f.EnFactura(AlbaranesIn.GetLongLength(0))
        AlbaranesIn.CopyTo(f.EnFactura, 0)
        f.NProveedor = txtProveedor.Text
        f.Text = "Añadir Albaranes del Proveedor '" & txtProveedor.Text & "'"
        f.ShowDialog()
        ' And, not AndAlso, evaluates both sides. Rows are added only when something is selected
        ' and the dialog set Añadido.
        If f.Tabla.SelectedItems.Count > 0 And f.Añadido Then
            Ds = New DataSet
            For n = 0 To f.Tabla.SelectedItems.Count - 1
                ' Header row for the note: the concept column shows series and number (dialog
                ' columns 1 and 2) plus the date from column 6. Like the line and separator rows,
                ' it has 19 subitems, with series+number at subitem 13 so every row can be traced
                ' back to its note.
                With Tabla.Items.Add(Tabla.Items.Count)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("ALBARAN: " & f.Tabla.SelectedItems(n).SubItems(1).Text & f.Tabla.SelectedItems(n).SubItems(2).Text & "   FECHA ALBARAN: " & f.Tabla.SelectedItems(n).SubItems(6).Text)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(f.Tabla.SelectedItems(n).SubItems(1).Text & f.Tabla.SelectedItems(n).SubItems(2).Text)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                End With
                ' Fetches the note's lines by Serie and CodAlbaran, doubling single quotes. The
                ' concept falls back to the article name, then to an empty string.
                ConsultaSQL("SELECT AlbaranesLineas.CodigoBarras AS CodigoBarras,AlbaranesLineas.Cantidad AS Cantidad, ISNULL(AlbaranesLineas.Concepto,ISNULL(Articulos.Nombre,'')) AS Concepto,AlbaranesLineas.GrupoTallas AS GrupoTallas,AlbaranesLineas.Talla AS Talla, AlbaranesLineas.Precio AS Precio, AlbaranesLineas.Descuento AS Descuento, AlbaranesLineas.Importe AS Importe,Almacenes.Nombre,AlbaranesLineas.CodArticulo AS CodArticulo, AlbaranesLineas.CodAlmacen AS CodAlmacen, AlbaranesLineas.CodAlbaran AS CodAlbaran,AlbaranesLineas.CodEnvase AS CodEnvase,AlbaranesLineas.UsarPrecios AS UsarPrecios,AlbaranesLineas.IndicePrecios AS IndicePrecios,AlbaranesLineas.CodPrecio AS CodPrecio,AlbaranesLineas.Beneficio AS Beneficio,AlbaranesLineas.PVP AS PVP FROM AlbaranesLineas LEFT OUTER JOIN Articulos ON AlbaranesLineas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN Almacenes ON AlbaranesLineas.CodAlmacen=Almacenes.Codigo WHERE AlbaranesLineas.Serie='" & Replace(f.Tabla.SelectedItems(n).SubItems(1).Text, "'", "''") & "' AND CodAlbaran='" & Replace(f.Tabla.SelectedItems(n).SubItems(2).Text, "'", "''") & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    For Each Fila In Ds.Tables(0).Rows
                        With Tabla.Items.Add(Tabla.Items.Count)
                            .SubItems.Add(ExtraeCampo(Fila.Item("CodigoBarras"), "", "dd/MM/yy"))
                            ' A quantity of zero is shown as an empty cell, not "0"; price and
                            ' discount are handled the same way below.
                            .SubItems.Add(IIf(ExtraeCampo(Fila.Item("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(Fila.Item("Cantidad"), "", "dd/MM/yy")))
                            .SubItems.Add(ExtraeCampo(Fila.Item("Concepto"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(Fila.Item("GrupoTallas"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(Fila.Item("Talla"), "", "dd/MM/yy"))
                            .SubItems.Add(IIf(ExtraeCampo(Fila.Item("Precio"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(Fila.Item("Precio"), 0, "dd/MM/yy"), DecimCompra)))
                            .SubItems.Add(IIf(ExtraeCampo(Fila.Item("Descuento"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(Fila.Item("Descuento"), 0, "dd/MM/yy"), DecimCompra)))
                            .SubItems.Add("")
                            Cantidad = ExtraeCampo(Fila.Item("Cantidad"), 0, "dd/MM/yy")
                            Precio = ExtraeCampo(Fila.Item("Precio"), 0, "dd/MM/yy")
                            Dto = ExtraeCampo(Fila.Item("Descuento"), 0, "dd/MM/yy")
                            ' Line amount is quantity × price less the percentage discount. For
                            ' example, 4 × 2.50 with Descuento 10 gives 10 × 0.9 = 9.00, formatted
                            ' with DecimCompra; the column before it is left empty.
                            Importe = Cantidad * Precio * (1 - Dto / 100)
                            .SubItems.Add(Format(Importe, DecimCompra))
                            ' Subitem 10 holds the warehouse name from SeleccionaAlmacen, and
                            ' subitem 12 holds the raw warehouse code.
                            .SubItems.Add(SeleccionaAlmacen(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy")))
                            .SubItems.Add(ExtraeCampo(Fila.Item("CodArticulo"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy"))
                            .SubItems.Add(f.Tabla.SelectedItems(n).SubItems(1).Text & f.Tabla.SelectedItems(n).SubItems(2).Text)
                            .SubItems.Add(ExtraeCampo(Fila.Item("CodEnvase"), "", "dd/MM/yy"))
                            ' Only when VersionTPV is 4 are the price-list fields read from the
                            ' row. Otherwise "0" and two empties keep the column layout identical.
                            If VersionTPV = 4 Then
                                .SubItems.Add(IIf(ExtraeCampo(Fila.Item("UsarPrecios"), False, "dd/MM/yy"), "1", "0"))
                                .SubItems.Add(ExtraeCampo(Fila.Item("IndicePrecios"), "", "dd/MM/yy"))
                                .SubItems.Add(ExtraeCampo(Fila.Item("CodPrecio"), "", "dd/MM/yy"))
                            Else
                                .SubItems.Add("0")
                                .SubItems.Add("")
                                .SubItems.Add("")
                            End If
                            .SubItems.Add(ExtraeCampo(Fila.Item("Beneficio"), 0, "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(Fila.Item("PVP"), 0, "dd/MM/yy"))
                        End With
                    Next Fila
                End If
                ' An empty separator row closes each note's block, but it still carries
                ' series+number in subitem 13.
                With Tabla.Items.Add(Tabla.Items.Count)
                    .SubItems.Add("") 'Codigo de Barras
                    .SubItems.Add("") 'Cantidad
                    .SubItems.Add("") 'Concepto
                    .SubItems.Add("") 'GrupoTallas
                    .SubItems.Add("") 'Talla
                    .SubItems.Add("") 'Precio
                    .SubItems.Add("") 'Descuento
                    .SubItems.Add("")
                    .SubItems.Add("") 'Importe
                    .SubItems.Add("") 'Almacen
                    .SubItems.Add("") 'Codigo del articulo
                    .SubItems.Add("") 'Codigo del almacen
                    .SubItems.Add(f.Tabla.SelectedItems(n).SubItems(1).Text & f.Tabla.SelectedItems(n).SubItems(2).Text) 'Serie y Numero
                    .SubItems.Add("") '   por si es STOK
                    .SubItems.Add("") '   por si es Usar Precios
                    .SubItems.Add("") '   por si es precios IndicePrecio
                    .SubItems.Add("") '   por si es precios CodPrecio
                    .SubItems.Add("") '   por beneficio
                    .SubItems.Add("") '   por PVP
                End With
                ' AlbaranesIn grows by one slot only when its first element is exactly 8
                ' characters long; otherwise the last slot is overwritten. For example, {""} has
                ' length 0, so slot 0 receives the first note; if that value is 8 characters, the
                ' next note grows the array to 2 and goes into slot 1.
                If Len(AlbaranesIn(0)) = 8 Then
                    ReDim Preserve AlbaranesIn(AlbaranesIn.GetLongLength(0))
                End If
                AlbaranesIn(AlbaranesIn.GetLongLength(0) - 1) = f.Tabla.SelectedItems(n).SubItems(1).Text & f.Tabla.SelectedItems(n).SubItems(2).Text
            Next n
            ' Renumbering and recalculation run once, after all selected notes have been added.
            NumerarTabla()
            Calcular()
        End If
        ' Focus returns to the article code box even when the dialog was cancelled.
        SetFocus2(txtCodArticulo)
    End Sub
    ''' <summary>
    ''' Lines that carry a CodAlbaran are excluded by the ISNULL test, so only lines entered
    ''' directly on the invoice are touched. They are processed in indice order.
    ''' </summary>
    Public Sub EliminarStok(ByVal cmd As SqlClient.SqlCommand)
        Dim Ds2 As New DataSet
        Dim Ds As New DataSet
        Dim Fila As DataRow
        Dim Cant As Double

        ConsultaSQL("select * from DetalleFacturasPro where Serie='" & Replace(cmbSerie.Tag, "'", "''") & "' AND codigo='" & Replace(txtCodigo.Tag, "'", "''") & "' AND ISNULL(CodAlbaran,'')='' order by indice ", Ds, cmd)

        For Each Fila In Ds.Tables(0).Rows
            ' The stock row is matched on article, warehouse, size group, size and container, with
            ' NULL columns compared as empty strings on both sides.
            ConsultaSQL("select * from stock where  codarticulo='" & Replace(ExtraeCampo(Fila.Item("CodArticulo"), "", "dd/MM/yy"), "'", "''") & "' and codalmacen='" & Replace(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy"), "'", "''") & "' and isnull(GrupoTallas,'')='" & Replace(ExtraeCampo(Fila.Item("GrupoTallas"), "", "dd/MM/yy"), "'", "''") & "' and isnull(Talla,'')='" & Replace(ExtraeCampo(Fila.Item("Talla"), "", "dd/MM/yy"), "'", "''") & "' and isnull(CodEnvase,'')='" & Replace(ExtraeCampo(Fila.Item("CodEnvase"), "", "dd/MM/yy"), "'", "''") & "' ", Ds2, cmd)
            If Ds2.Tables(0).Rows.Count > 0 Then
                ' Only the first matching stock row is used. For example, stock 10 and a line
                ' quantity of 3 write 7; a line with no stock row is skipped.
                Cant = ExtraeCampo(Ds2.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(Fila.Item("Cantidad"), 0, "dd/MM/yy")
                ' Str always writes a period as the decimal separator and adds a leading space for
                ' non-negative values, e.g. " 7.5".
                EjecutaSQL("update stock set cantidad='" & Str(Cant) & "' where  codarticulo='" & Replace(ExtraeCampo(Fila.Item("CodArticulo"), "", "dd/MM/yy"), "'", "''") & "' and codalmacen='" & Replace(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy"), "'", "''") & "' and isnull(GrupoTallas,'')='" & Replace(ExtraeCampo(Fila.Item("GrupoTallas"), "", "dd/MM/yy"), "'", "''") & "' and isnull(Talla,'')='" & Replace(ExtraeCampo(Fila.Item("Talla"), "", "dd/MM/yy"), "'", "''") & "' and isnull(CodEnvase,'')='" & Replace(ExtraeCampo(Fila.Item("CodEnvase"), "", "dd/MM/yy"), "'", "''") & "' ", cmd)
            End If
            ' Clearing Ds2 after each line keeps Tables(0) holding only the current stock lookup
            ' for the next iteration.
            Ds2.Clear()
        Next Fila
        Ds.Clear()
    End Sub

End Class
