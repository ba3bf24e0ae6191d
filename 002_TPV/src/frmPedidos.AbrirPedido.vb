' Loads a stored purchase order into the form and builds and prints article labels from the lines
' it shows. AbrirPedido reads the order header by series and number, fills the header controls,
' then reloads the order lines into lstEntradas in a fixed column order that ImprimirEtiq later
' reads by index. ImprimirEtiquetas blocks re-entry with Imprimiendo and has ImprimirEtiq reset
' BufferEtiq and call ImprimirEtiqAuto for each listed line whose article code has six characters.
' ImprimirEtiqAuto queries that article and hands one row to AñadirEtiq, and once BufferEtiq holds
' more than one element a modal dialog chosen by ImpresorasDef.IndPuerto prints it.
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both arguments have single quotes doubled before being spliced into the SQL text. The header
    ''' query inner-joins Proveedores, so an order whose CodProveedor has no supplier row gets the
    ''' "not found" message even if the order exists.
    ''' </summary>
    Public Sub AbrirPedido(ByVal Pedido As String, ByVal Serie As String)

        Dim tbEntradas As DataSet
        Dim RegLeido As DataRow
        Dim i As Integer


        ConsultaSQL("SELECT Pedidos.CodPedido, Proveedores.NProveedor, Proveedores.Nombre, Pedidos.Fecha, " & _
                    "Pedidos.Observaciones, Pedidos.Total, Pedidos.ValorIva,Pedidos.ValorRecargo FROM Pedidos INNER JOIN Proveedores ON " & _
                    "Pedidos.CodProveedor = Proveedores.NProveedor where Pedidos.Serie='" & Replace(Serie, "'", "''") & "' AND " & _
                    "Pedidos.CodPedido='" & Replace(Pedido, "'", "''") & "'", tbEntradas)


        If tbEntradas.Tables(0).Rows.Count > 0 Then
            ' FindStringExact returns -1 when the series is not in the list, which leaves no item
            ' selected, while the Tag still keeps the Serie argument.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Serie)
            cmbSerie.Tag = Serie

            lbNEntrada.Text = tbEntradas.Tables(0).Rows(0).Item("CodPedido")
            lbNEntrada.Tag = tbEntradas.Tables(0).Rows(0).Item("CodPedido")
            txtProveedor.Text = tbEntradas.Tables(0).Rows(0).Item("NProveedor")
            dtFecha.Value = tbEntradas.Tables(0).Rows(0).Item("Fecha")
            lbTotal.Text = Format(ExtraeCampo(tbEntradas.Tables(0).Rows(0).Item("Total"), 0), "0.00")
            ' The Tag keeps the stored header total, formatted as text, so it can be put back
            ' after the lines are loaded.
            lbTotal.Tag = lbTotal.Text

            ' SeleccionaIVACompras turns the stored VAT and surcharge values into a text, with
            ' nulls counted as 0. That text is matched exactly against the cmbTipoIVA entries.
            cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(SeleccionaIVACompras(ExtraeCampo(tbEntradas.Tables(0).Rows(0).Item("ValorIva"), 0), ExtraeCampo(tbEntradas.Tables(0).Rows(0).Item("ValorRecargo"), 0)))

            ' Clear empties the header rows before the same DataSet is passed to ConsultaSQL again
            ' for the lines.
            tbEntradas.Clear()

            ' The lines are filtered by the Serie argument, like the header, so a series missing
            ' from cmbSerie still finds them.
            ConsultaSQL("SELECT PedidosLineas.CodigoBarras,PedidosLineas.Cantidad, PedidosLineas.CodArticulo, isnull(PedidosLineas.Concepto,ISNULL(Articulos.Nombre,'')) as Concepto, PedidosLineas.GrupoTallas as GrupoTallas," & _
                        "PedidosLineas.Talla, Almacenes.Codigo AS CodAlmacen, Almacenes.Nombre AS Almacen,PedidosLineas.UsarPeso as UsarPeso, " & _
                        "PedidosLineas.Peso as Peso,PedidosLineas.CostePeso as CostePeso, PedidosLineas.Precio as Precio, PedidosLineas.Descuento as Descuento,PedidosLineas.Importe,PedidosLineas.CodEnvase," & _
                        "Articulos.UsarEnvases as UsarEnvases,PedidosLineas.UsarPrecios,PedidosLineas.IndicePrecios,PedidosLineas.CodPrecio," & _
                        "PedidosLineas.Beneficio as Beneficio, PedidosLineas.PVP as PVP " & _
                        "FROM PedidosLineas LEFT OUTER JOIN Articulos ON isnull(PedidosLineas.CodArticulo,'') = isnull(Articulos.CodArticulo,'') " & _
                        "INNER JOIN Almacenes ON PedidosLineas.CodAlmacen = Almacenes.Codigo where PedidosLineas.Serie='" & Replace(Serie, "'", "''") & "' " & _
                        "AND PedidosLineas.CodPedido='" & Replace(Pedido, "'", "''") & "' order by cdlinea", tbEntradas)


            ' Clearing the list makes the first added item index 0, so the counter i, which starts
            ' at 0, stays equal to the index of the item just added.
            lstEntradas.Items.Clear()

            If tbEntradas.Tables(0).Rows.Count > 0 Then
                For Each RegLeido In tbEntradas.Tables(0).Rows
                    ' The item text is the barcode. SubItems 1 (quantity), 2 (article code), 15
                    ' ("1"/"0" price-list flag) and 17 (CodPrecio) are later read by index in
                    ' ImprimirEtiq, so adding or reordering columns here shifts those reads.
                    lstEntradas.Items.Add(ExtraeCampo(RegLeido.Item("CodigoBarras"), ""))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Cantidad"), 0))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("CodArticulo"), ""))
                    ' The container description is appended to the concept, after a space, only
                    ' under VersionTPV 3, for articles flagged UsarEnvases, when the line has a
                    ' non-empty CodEnvase. VB's And evaluates all three operands.
                    If Comun.VersionTPV = 3 And ExtraeCampo(RegLeido.Item("UsarEnvases"), False) And ExtraeCampo(RegLeido.Item("CodEnvase"), "") <> "" Then
                        lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Concepto"), "") & " " & _
                                        DescripcionEnvase(RegLeido.Item("CodArticulo"), ExtraeCampo(RegLeido.Item("CodEnvase"), "")))
                    Else
                        lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Concepto"), ""))
                    End If
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("GrupoTallas"), ""))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Talla"), ""))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("CodAlmacen"), ""))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Almacen"), ""))
                    ' "P" marks a line priced by weight and "U" a line priced by unit.
                    lstEntradas.Items(i).SubItems.Add(IIf(ExtraeCampo(RegLeido.Item("UsarPeso"), False), "P", "U"))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Peso"), 0))
                    lstEntradas.Items(i).SubItems.Add(Format(ExtraeCampo(RegLeido.Item("CostePeso"), 0), DecimCompra))
                    lstEntradas.Items(i).SubItems.Add(Format(ExtraeCampo(RegLeido.Item("Precio"), 0), DecimCompra))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("Descuento"), 0))
                    lstEntradas.Items(i).SubItems.Add(Format(ExtraeCampo(RegLeido.Item("Importe"), 0), DecimCompra))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("CodEnvase"), ""))
                    lstEntradas.Items(i).SubItems.Add(IIf(ExtraeCampo(RegLeido.Item("UsarPrecios"), False), "1", "0"))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("IndicePrecios"), ""))
                    lstEntradas.Items(i).SubItems.Add(ExtraeCampo(RegLeido.Item("CodPrecio"), ""))
                    ' Profit is rounded to three decimals, so a stored 12.34567 is shown as
                    ' 12.346.
                    lstEntradas.Items(i).SubItems.Add(Math.Round(ExtraeCampo(RegLeido.Item("beneficio"), 0), 3))
                    lstEntradas.Items(i).SubItems.Add(Format(ExtraeCampo(RegLeido.Item("PVP"), 0), DecimVenta))

                    ' When ActualizarPrecios is on, each loaded line is explicitly left unchecked.
                    If Comun.ConfigTPV.ActualizarPrecios Then
                        lstEntradas.Items(i).Checked = False
                    End If
                    i += 1
                Next
            End If

            ' The stored header total replaces whatever the label shows only when it is non-zero.
            ' A stored 0.00 leaves the label as it is.
            If TextoNumerico(lbTotal.Tag, "0") <> 0 Then
                lbTotal.Text = lbTotal.Tag
            End If

            tbEntradas.Clear()

            ' Calculo runs only after the list is filled and the total label restored.
            Calculo()

            btnModificar.Enabled = True
            btnEliminar.Enabled = True
            ' Once an order is loaded its series combo is locked, and the modify and delete
            ' buttons become available.
            cmbSerie.Enabled = False
        Else
            tbEntradas.Clear()
            MsgBox("No se encuentra el pedido.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs through the lines currently in lstEntradas, not the database, so unsaved edits to code
    ''' or quantity are what get labelled.
    ''' </summary>
    Private Sub ImprimirEtiq()
        Dim RegLeido As ListViewItem
        If lstEntradas.Items.Count > 0 Then
            ' The ReDim to a single element discards labels from earlier runs. ImprimirEtiquetas
            ' treats a one-element buffer as holding no labels.
            ReDim BufferEtiq(0)
            For Each RegLeido In lstEntradas.Items
                ' Only lines whose article code is exactly six characters produce labels. Any
                ' other line, including one with no code, is skipped.
                If Len(RegLeido.SubItems(2).Text) = 6 Then
                    If Comun.VersionTPV = 4 Then
                        ' Under VersionTPV 4 the price-list flag and price code from columns 15
                        ' and 17 select per-price data. The quantity from column 1, defaulting to
                        ' "1", becomes the Integer Num.
                        ImprimirEtiqAuto(RegLeido.SubItems(2).Text, TextoNumerico(RegLeido.SubItems(1).Text, "1"), IIf(RegLeido.SubItems(15).Text = "1", True, False), RegLeido.SubItems(17).Text)
                    Else
                        ImprimirEtiqAuto(RegLeido.SubItems(2).Text, TextoNumerico(RegLeido.SubItems(1).Text, "1"))
                    End If
                End If
            Next
        Else
            MsgBox("Introduzca conceptos en el pedido para generar las etiquetas", MsgBoxStyle.Information)
        End If

    End Sub
    ''' <summary>
    ''' Without UsarPrecios, or outside VersionTPV 4, the article's own prices are used and
    ''' CodPrecio is ignored.
    ''' </summary>
    Private Sub ImprimirEtiqAuto(ByVal CodArticulo As String, ByVal Num As Integer, Optional ByVal UsarPrecios As Boolean = False, Optional ByVal CodPrecio As String = "")
        Dim tbEtiquetas As New DataSet
        Dim RegLeido As DataRow

        If Comun.VersionTPV = 4 And UsarPrecios Then
            ' PVP is picked by Articulos.PrecioActual (1, 2 or 3, otherwise the base PVP).
            ' Beneficio is the sale base minus the purchase base with nulls as 0, e.g. 12.50 −
            ' 10.00 = 2.50. The WHERE test on PreciosArticulos.CodPropio means an article with no
            ' price row for that code returns no row and gets no label.
            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Familias.Familia as Familia,Marcas.Marca as Marca," & _
                        "Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Articulos.RefFab as RefFab," & _
                        "PreciosArticulos.CodPropio as CodPropio,CodigosBarras.CodigoBarras as CodBarras," & _
                        "PreciosArticulos.BaseImpCompra as CosteSIva,PreciosArticulos.PrecioIvaCompra as CosteCIva," & _
                        "TiposIvaCompras.Descripcion as TipoIvaCompras,PreciosArticulos.BeneficioPor as BeneficioPor," & _
                        "(isnull(PreciosArticulos.BaseImpVenta,0) - isnull(PreciosArticulos.BaseImpCompra,0)) as Beneficio," & _
                        "PreciosArticulos.BaseImpVenta as PrecioSIva,TiposIva.Descripcion as TipoIvaVentas," & _
                        "CASE Articulos.PrecioActual WHEN 1 THEN PreciosArticulos.PVP1 WHEN 2 THEN PreciosArticulos.PVP2 WHEN 3 THEN " & _
                        "PreciosArticulos.PVP3 ELSE PreciosArticulos.PVP END as PVP,PreciosArticulos.PVP1 as PVP1,PreciosArticulos.PVP2 as PVP2," & _
                        "PreciosArticulos.PVP3 as PVP3,Articulos.RutaEtiq as RutaEtiq,Articulos.TipoEtiq as TipoEtiq, " & _
                        "Articulos.UsarPeso " & _
                        " FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo " & _
                        "LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo " & _
                        "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                        "LEFT OUTER JOIN TiposIva ON PreciosArticulos.TipoIvaVenta=TiposIva.Valor " & _
                        "LEFT OUTER JOIN TiposIvaCompras ON PreciosArticulos.TipoIvaCompra=TiposIvaCompras.Valor AND PreciosArticulos.RecargoCompra=TiposIvaCompras.Recargo " & _
                        "WHERE Articulos.CodArticulo='" & Replace(CodArticulo, "'", "''") & "' AND PreciosArticulos.CodPropio='" & Replace(CodPrecio, "'", "''") & "'", tbEtiquetas)

        Else
            ' Returns the same column aliases from Articulos itself, so the AñadirEtiq call below
            ' serves both branches. Here CodPropio is Articulos.CodigoBarras, and the VAT texts
            ' come from Impuestos and from ImpuestosR with Recargo.
            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Familias.Familia as Familia,Marcas.Marca as Marca," & _
                        "Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Articulos.RefFab as RefFab,Articulos.CodigoBarras as CodPropio," & _
                        "CodigosBarras.CodigoBarras as CodBarras,Articulos.CosteR as CosteSIva,Articulos.Coste as CosteCIva," & _
                        "TiposIvaCompras.Descripcion as TipoIvaCompras,Articulos.Beneficio as BeneficioPor," & _
                        "(isnull(Articulos.Precio,0) - isnull(Articulos.CosteR,0)) as Beneficio," & _
                        "Articulos.Precio as PrecioSIva,TiposIva.Descripcion as TipoIvaVentas," & _
                        "CASE Articulos.PrecioActual WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN " & _
                        "Articulos.PVP3 ELSE Articulos.PVP END as PVP,Articulos.PVP1 as PVP1,Articulos.PVP2 as PVP2," & _
                        "Articulos.PVP3 as PVP3,Articulos.RutaEtiq as RutaEtiq,Articulos.TipoEtiq as TipoEtiq, " & _
                        "Articulos.UsarPeso " & _
                        " FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo " & _
                        "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                        "LEFT OUTER JOIN TiposIva ON Articulos.Impuestos=TiposIva.Valor " & _
                        "LEFT OUTER JOIN TiposIvaCompras ON Articulos.ImpuestosR=TiposIvaCompras.Valor AND Articulos.Recargo=TiposIvaCompras.Recargo " & _
                        "WHERE Articulos.CodArticulo='" & Replace(CodArticulo, "'", "''") & "'", tbEtiquetas)
        End If

        ' The left join to CodigosBarras can return one row per barcode of the article.
        If tbEtiquetas.Tables(0).Rows.Count > 0 Then
            For Each RegLeido In tbEtiquetas.Tables(0).Rows
                ' Num, the line quantity, is passed with the row's fields, nulls replaced by "" or
                ' 0.
                AñadirEtiq(Num, ExtraeCampo(RegLeido.Item("CodArticulo"), ""), ExtraeCampo(RegLeido.Item("Familia"), ""), ExtraeCampo(RegLeido.Item("Marca"), ""), ExtraeCampo(RegLeido.Item("Nombre"), ""), _
                        ExtraeCampo(RegLeido.Item("Descripcion"), ""), ExtraeCampo(RegLeido.Item("RefFab"), ""), ExtraeCampo(RegLeido.Item("CodPropio"), ""), ExtraeCampo(RegLeido.Item("CodBarras"), ""), _
                        ExtraeCampo(RegLeido.Item("CosteSIva"), 0), ExtraeCampo(RegLeido.Item("CosteCIva"), 0), ExtraeCampo(RegLeido.Item("TipoIvaCompras"), ""), ExtraeCampo(RegLeido.Item("BeneficioPor"), 0), ExtraeCampo(RegLeido.Item("Beneficio"), 0), _
                        ExtraeCampo(RegLeido.Item("PrecioSIva"), 0), ExtraeCampo(RegLeido.Item("TipoIvaVentas"), ""), _
                         ExtraeCampo(RegLeido.Item("PVP"), 0), ExtraeCampo(RegLeido.Item("PVP1"), 0), ExtraeCampo(RegLeido.Item("PVP2"), 0), _
                         ExtraeCampo(RegLeido.Item("PVP3"), 0), ExtraeCampo(RegLeido.Item("RutaEtiq"), ""), ExtraeCampo(RegLeido.Item("TipoEtiq"), ""), 0)
                ' Leaving after the first row gives at most one AñadirEtiq call per article,
                ' whichever barcode row comes first.
                Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the label buffer from the listed lines and opens the printing dialog that matches the
    ''' configured output.
    ''' </summary>
    Private Sub ImprimirEtiquetas()

        ' Imprimiendo stops a second run from starting while one is in progress. Each return path
        ' below that sets it also clears it.
        If Imprimiendo Then
            Exit Sub
        Else
            Imprimiendo = True
        End If

        ImprimirEtiq()

        ' A length of one or less means no label was added after ImprimirEtiq's ReDim.
        If BufferEtiq.GetLength(0) <= 1 Then
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information)
            Imprimiendo = False
            Exit Sub
        End If

        ' ImpresorasDef.IndPuerto selects the serial-port dialog. Otherwise the Windows sheet
        ' dialog is used.
        If ImpresorasDef.IndPuerto Then
            'Imprime por puerto serie
            Dim frmImprimirEtiquetas As New dlgImprimirEtiquetas

            frmImprimirEtiquetas.Owner = Me
            ' ShowDialog blocks until the dialog is closed, so Dispose and the flag reset happen
            ' only after printing ends.
            frmImprimirEtiquetas.ShowDialog()
            frmImprimirEtiquetas.Dispose()
        Else
            'Imprime por Windows
            Dim frmImprimirEtiquetasHoja As New dlgImprimirEtiquetasHoja

            frmImprimirEtiquetasHoja.Owner = Me
            frmImprimirEtiquetasHoja.ShowDialog()
            frmImprimirEtiquetasHoja.Dispose()

        End If
        ' Clearing the flag lets the next call run.
        Imprimiendo = False
    End Sub

End Class
