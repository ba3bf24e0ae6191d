' Brings a supplier's delivery notes into the purchase invoice grid Tabla, and takes stock back
' out for the invoice's own lines. The button handler opens dlgAñadirAlbaranEntrada with the keys
' already held in AlbaranesIn. For each chosen note it appends a header row, one row per note line
' read from AlbaranesLineas, and a blank closing row, all tagged with the serie-plus-code key in
' subitem 14. It then records that key in AlbaranesIn so later calls pass it back to the picker.
' NumerarTabla and Calcular run once after all notes are added, or early when a VAT value reads as
' negative. EliminarStok passes the SqlCommand it is given to every query it issues.
Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

    Private Sub btnAlbaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlbaran.Click
        Dim Precio As Double, Cantidad As Double, Descuento As Double, i As Integer
        Dim Item As ListViewItem, PrecioFinal As Double

        Dim BaseImponible As Double
        Dim Inicio As Integer


        ' Line rows fall back to cmbTipoIVA.Items(0) when an article has no VAT type, so an empty
        ' combo ends the handler before anything is added.
        If cmbTipoIVA.Items.Count <= 0 Then Exit Sub
        If lblProveedor.Text = "" Then
            MsgBox("Debe seleccionar un proveedor válido para poder añadir albaranes a la factura", vbInformation)
            SetFocus2(txtProveedor)
            Exit Sub
        End If
        Dim f As New dlgAñadirAlbaranEntrada
        f.Owner = Me
        ' EnFactura is made one slot longer than AlbaranesIn, and CopyTo fills its first slots,
        ' giving the picker the keys of notes already on this invoice.
        ReDim Preserve f.EnFactura(AlbaranesIn.GetLongLength(0))
        AlbaranesIn.CopyTo(f.EnFactura, 0)
        f.NProveedor = txtProveedor.Text
        f.Text = "Añadir Albaranes del Proveedor '" & txtProveedor.Text & "'"
        f.ShowDialog()

        ' Nothing is added unless rows are selected and the picker set Añadido; either way focus
        ' returns to txtCodArticulo.
        If f.Tabla.SelectedItems.Count > 0 And f.Añadido Then
            Dim DS As New DataSet, Fila As DataRow
            For i = 0 To f.Tabla.SelectedItems.Count - 1
                ' Inicio keeps the index of this note's header row, so the negative-VAT exit below
                ' removes the header as well as every line already added for this note.
                Inicio = Tabla.Items.Count
                Item = Tabla.Items.Add(CStr(Tabla.Items.Count))
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                ' The header text joins the chosen note's serie (subitem 1) and code (subitem 2)
                ' with its date from subitem 6.
                Item.SubItems.Add("ALBARAN: " & f.Tabla.SelectedItems(i).SubItems(1).Text & f.Tabla.SelectedItems(i).SubItems(2).Text & "   FECHA ALBARAN: " & f.Tabla.SelectedItems(i).SubItems(6).Text)
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                ' Subitem 14 holds the note key, serie followed by code, on the header, on every
                ' line row and on the closing row.
                Item.SubItems.Add(f.Tabla.SelectedItems(i).SubItems(1).Text & f.Tabla.SelectedItems(i).SubItems(2).Text)
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item = Nothing

                ' Quotes in serie and code are doubled inside the SQL text. Concept falls back to
                ' the article name, then to an empty string, and the VAT description comes from
                ' TiposIvaCompras matched on the article's ImpuestosR and Recargo.
                ConsultaSQL("SELECT AlbaranesLineas.CodigoBarras AS CodigoBarras,AlbaranesLineas.Cantidad AS Cantidad, " _
                & "ISNULL(AlbaranesLineas.Concepto,ISNULL(Articulos.Nombre,'')) AS Concepto,AlbaranesLineas.GrupoTallas AS GrupoTallas,AlbaranesLineas.Talla AS Talla, " _
                & "AlbaranesLineas.Precio AS Precio, AlbaranesLineas.Importe AS Importe,Almacenes.Nombre,AlbaranesLineas.CodArticulo AS CodArticulo, " _
                & "AlbaranesLineas.CodAlmacen AS CodAlmacen, AlbaranesLineas.CodAlbaran AS CodAlbaran, TiposIvaCompras.Descripcion as TipoIva," _
                & "AlbaranesLineas.CodEnvase AS CodEnvase, AlbaranesLineas.Descuento " _
                & "FROM AlbaranesLineas LEFT OUTER JOIN " _
                & "Articulos ON AlbaranesLineas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " _
                & "Almacenes ON AlbaranesLineas.CodAlmacen=Almacenes.Codigo " _
                & "LEFT OUTER JOIN TiposIvaCompras ON Articulos.ImpuestosR=TiposIvaCompras.Valor and Articulos.Recargo=TiposIvaCompras.Recargo " _
                & "WHERE AlbaranesLineas.Serie='" & Replace(f.Tabla.SelectedItems(i).SubItems(1).Text, "'", "''") & "' AND CodAlbaran='" & Replace(f.Tabla.SelectedItems(i).SubItems(2).Text, "'", "''") & "'", DS)

                If DS.Tables(0).Rows.Count > 0 Then

                    For Each Fila In DS.Tables(0).Rows
                        Item = Tabla.Items.Add(CStr(Tabla.Items.Count))
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("CodigoBarras"), "", "dd/MM/yy"))
                        ' A zero quantity, price or discount shows as an empty cell rather than 0;
                        ' the read with default 0 decides, and the string read fills the cell.
                        Item.SubItems.Add(IIf(ExtraeCampo(Fila.Item("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(Fila.Item("Cantidad"), "", "dd/MM/yy")))
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("Concepto"), "", "dd/MM/yy"))
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("GrupoTallas"), "", "dd/MM/yy"))
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("Talla"), "", "dd/MM/yy"))
                        Item.SubItems.Add(IIf(ExtraeCampo(Fila.Item("Precio"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(Fila.Item("Precio"), 0, "dd/MM/yy"), DecimCompra)))
                        Item.SubItems.Add(IIf(ExtraeCampo(Fila.Item("Descuento"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(Fila.Item("Descuento"), 0, "dd/MM/yy"), DecimCompra)))
                        Item.SubItems.Add("")
                        ' Subitem 9 is the VAT type; the amount below uses ValorIVA and
                        ' ValorRecargo as they stand after LeerValorIVA.
                        Item.SubItems.Add(IIf(ExtraeCampo(Fila.Item("TipoIva"), "", "dd/MM/yy") <> "", ExtraeCampo(Fila.Item("TipoIva"), "", "dd/MM/yy"), cmbTipoIVA.Items(0)))
                        LeerValorIVA()
                        ' A negative ValorIVA leaves the handler here, after taking out the rows of
                        ' the current delivery note and recalculating the notes already added.
                        If ValorIVA < 0 Then
                            Do While Tabla.Items.Count > Inicio
                                Tabla.Items.RemoveAt(Inicio)
                            Loop
                            NumerarTabla()
                            Calcular()
                            Exit Sub
                        End If
                        Cantidad = ExtraeCampo(Fila.Item("Cantidad"), 0, "dd/MM/yy")
                        Precio = ExtraeCampo(Fila.Item("Precio"), 0, "dd/MM/yy")
                        Descuento = ExtraeCampo(Fila.Item("Descuento"), 0, "dd/MM/yy")
                        ' Example: quantity 2, price 10 as returned by TextoNumerico with
                        ' DecimCompraDigitos, and discount 10 give 2 × 10 × 0.9 = 18. With
                        ' ValorIVA 21 and ValorRecargo 0, PrecioFinal is 18 × 1.21 = 21.78,
                        ' written to subitem 10 in DecimCompra format.
                        BaseImponible = Cantidad * TextoNumerico(Precio, "0", DecimCompraDigitos) * (1 - (Descuento / 100))
                        PrecioFinal = BaseImponible * (1 + (((ValorIVA + ValorRecargo) / 100)))

                        Item.SubItems.Add(Format(PrecioFinal, DecimCompra))

                        ' Subitem 11 shows the warehouse through SeleccionaAlmacen while 13 keeps
                        ' the raw CodAlmacen; 12 is the article code and 15 the container code.
                        Item.SubItems.Add(SeleccionaAlmacen(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy")))
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("CodArticulo"), "", "dd/MM/yy"))
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy"))
                        Item.SubItems.Add(f.Tabla.SelectedItems(i).SubItems(1).Text & f.Tabla.SelectedItems(i).SubItems(2).Text)
                        Item.SubItems.Add(ExtraeCampo(Fila.Item("CodEnvase"), "", "dd/MM/yy"))
                        Item = Nothing
                    Next
                End If
                ' Blank closing row for the note, carrying only its key in subitem 14.
                Item = Tabla.Items.Add(CStr(Tabla.Items.Count))
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item.SubItems.Add(f.Tabla.SelectedItems(i).SubItems(1).Text & f.Tabla.SelectedItems(i).SubItems(2).Text)
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                Item = Nothing
                ' AlbaranesIn only grows once slot 0 holds an 8-character key. Starting from one
                ' empty or Nothing slot (Len gives 0), the first key goes into slot 0; the next
                ' finds Len 8, grows the array to two slots and writes slot 1.
                If Len(AlbaranesIn(0)) = 8 Then
                    ReDim Preserve AlbaranesIn(AlbaranesIn.GetLongLength(0))
                End If
                'Lista de Albaranes añadidos
                AlbaranesIn(AlbaranesIn.GetLongLength(0) - 1) = f.Tabla.SelectedItems(i).SubItems(1).Text & f.Tabla.SelectedItems(i).SubItems(2).Text
            Next
            ' Renumbering and totals run once, after every selected note is in the grid.
            NumerarTabla()
            Calcular()
        End If
        SetFocus2(txtCodArticulo)

    End Sub


    ''' <summary>
    ''' Subtracts from stock the quantity of each line of the current invoice that has no
    ''' CodAlbaran, taking the serie from cmbSerie.Tag and the code from txtCodigo.Tag; lines that
    ''' came from delivery notes are left out.
    ''' </summary>
    Sub EliminarStok(ByVal Comanda As SqlClient.SqlCommand)
        Dim DS As DataSet, DS1 As DataSet, Fila As DataRow, Stock As Double
        ConsultaSQL("select * from DetalleFacturasPro where Serie='" & Replace(CStr(cmbSerie.Tag), "'", "''") & "' AND codigo='" + Replace(CStr(txtCodigo.Tag), "'", "''") + "' AND ISNULL(CodAlbaran,'')='' order by indice ", DS1, Comanda)
        For Each Fila In DS1.Tables(0).Rows
            ' The stock row is matched on article and warehouse plus size group, size and
            ' container, with NULL on either side compared as an empty string.
            ConsultaSQL("select * from stock where  codarticulo='" + Replace(CStr(ExtraeCampo(Fila.Item("CodArticulo"), "", "dd/MM/yy")), "'", "''") + "' and codalmacen='" + Replace(CStr(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy")), "'", "''") + _
            "' and isnull(GrupoTallas,'')='" + Replace(CStr(ExtraeCampo(Fila.Item("GrupoTallas"), "", "dd/MM/yy")), "'", "''") + "' and isnull(Talla,'')='" + Replace(CStr(ExtraeCampo(Fila.Item("Talla"), "", "dd/MM/yy")), "'", "''") + _
            "' and isnull(CodEnvase,'')='" + Replace(CStr(ExtraeCampo(Fila.Item("CodEnvase"), "", "dd/MM/yy")), "'", "''") + "' ", DS, Comanda)
            ' With no matching stock row the line is skipped, and no stock row is inserted.
            If DS.Tables(0).Rows.Count > 0 Then
                Stock = ExtraeCampo(DS.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(Fila.Item("Cantidad"), 0, "dd/MM/yy")
                ' Example: stock 12 and line quantity 5 write Str(7), which is " 7" with a leading
                ' space; Str uses a period for decimals whatever the locale.
                EjecutaSQL("update stock set cantidad='" & Str(Stock) & "' where  codarticulo='" + Replace(CStr(ExtraeCampo(Fila.Item("CodArticulo"), "", "dd/MM/yy")), "'", "''") + "' and codalmacen='" + Replace(CStr(ExtraeCampo(Fila.Item("CodAlmacen"), "", "dd/MM/yy")), "'", "''") + _
                "' and isnull(GrupoTallas,'')='" + Replace(CStr(ExtraeCampo(Fila.Item("GrupoTallas"), "", "dd/MM/yy")), "'", "''") + "' and isnull(Talla,'')='" + Replace(CStr(ExtraeCampo(Fila.Item("Talla"), "", "dd/MM/yy")), "'", "''") + _
                "' and isnull(CodEnvase,'')='" + Replace(CStr(ExtraeCampo(Fila.Item("CodEnvase"), "", "dd/MM/yy")), "'", "''") + "' ", Comanda)
            End If
            DS.Clear()
        Next
        DS1.Clear()
    End Sub
End Class
