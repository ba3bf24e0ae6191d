#Region "Imports"

Imports System.Data.SqlClient

#End Region

Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

#Region "Procedimientos Publicos"

    ''' <summary>
    ''' Saves the entry delivery note on screen in a fixed order: it first drops any copy saved
    ''' under the keys held in the Tags, then writes the header, then handles each list row (line
    ''' insert, supplier link and stock change), and, when enabled, recalculates prices from the
    ''' checked rows. Once that order has run, the Tags hold the saved key.
    ''' </summary>
    Sub Guardar()
        Dim ComSQL As SqlCommand
        Dim ConSQL As SqlConnection
        ' DSStock is shared by several lookups: the stock lookup for each row, the component
        ' lookups, the Decimales table and the price reads. It is cleared at the end of every row.
        Dim DSStock As New DataSet()
        Dim DSPrecios As New DataSet()
        Dim DSProveedoresArt As New DataSet
        Dim i, j As Integer
        ' Key array for DataRowCollection.Find, which takes one value per primary-key column.
        ' ReDim q(0) gives it the single CodArticulo slot for each row.
        Dim q() As Object
        Dim dRow As DataRow
        ' Seguir is True only for the first row that carries a given non-empty article code. It
        ' gates the ProveedoresArt insert, so each code is linked at most once per save.
        Dim Seguir As Boolean
        Dim reg As String
        Dim CodigoArticulo As String
        Dim Cantidad As String
        ' Component entries of a composite article, taken from LstCompuesto split on '|'. Each
        ' entry has the form code$quantity.
        Dim CStock() As String
        '-----------------------------
        If Seguridades() Then Exit Sub
        'DSProveedoresArt
        ConsultaSQL("SELECT DISTINCT * FROM ProveedoresArt WHERE NProveedor='" & SQLstr(txtProveedor.Text) & "'", DSProveedoresArt)
        ' The primary key on CodArticulo is what lets Rows.Find look up a supplier's article link.
        ' It is set only when rows came back, and Find is likewise called only when Count is above
        ' zero.
        If DSProveedoresArt.Tables(0).Rows.Count > 0 Then
            Dim Pks(1) As DataColumn
            Pks(0) = DSProveedoresArt.Tables(0).Columns("CodArticulo")
            DSProveedoresArt.Tables(0).PrimaryKey = Pks
        End If

        'Si el albaran ya esta en la BD Lo borro.--------------------
        AsignarCodigo()
        ' A non-empty Tag means this note was already saved under the series and number held in
        ' the Tags. Those are set at the end of a save or after an SqlException. Old header and
        ' lines are deleted by the Tag keys while the insert uses the current Text values, so a
        ' changed series or number replaces the old record rather than adding a second one.
        If lbNEntrada.Tag <> "" Then
            EliminarStok()
            EjecutaSQL("delete from albaranes where Serie='" & SQLstr(cmbSerie.Tag) & "'" + _
            " AND codalbaran='" + SQLstr(lbNEntrada.Tag) + "'", True)
            EjecutaSQL("delete from albaraneslineas where Serie='" & SQLstr(cmbSerie.Tag) & "'" + _
            " AND codalbaran='" + SQLstr(lbNEntrada.Tag) + "'", True)
        End If
        '------------------------------------------------------------
        EjecutaSQL("insert into albaranes(serie,codalbaran,albaranproveedor,codproveedor,fecha,observaciones,Total,ValorIva,ValorRecargo,dto1,dto2) values('" & _
        SQLstr(cmbSerie.Text) & "','" & _
        SQLstr(lbNEntrada.Text) & "','" & _
        SQLstr(txtAlbProveedor.Text) & "','" & _
        SQLstr(txtProveedor.Text) & "','" & _
       Format(dtFecha.Value, "dd/MM/yyyy HH:mm:ss") & "','" & _
        SQLstr(txtObservaciones.Text) & "','" & _
        Str$(CDbl(TextoNumerico(lbTotal.Text, "0", -1))) & "','" & Str$(ValorIVA) & "','" & Str$(ValorRecargo) & "','" & TextoNumerico(txtDto1.Text, "0", -1) & "','" & TextoNumerico(txtDto2.Text, "0", -1) & "')", True)

        ' Line inserts, supplier links and stock changes share this one connection. It is opened
        ' once for the whole loop and closed in Finally on every exit. Each statement runs on its
        ' own with no enclosing transaction, so rows handled before a failure stay written.
        ConSQL = New SqlConnection(CadenaConexion)
        ComSQL = New SqlCommand("", ConSQL)
        Try
            ConSQL.Open()
            'Inserto cada linea del albaran, actualizo el stock y datos del articulo
            For i = 0 To lstEntradas.Items.Count - 1
                dRow = Nothing
                ReDim q(0)
                Seguir = True
                ' A row without an article code still gets its line inserted. It never gets a
                ' supplier link (Seguir False) and skips the stock update below.
                If lstEntradas.Items(i).SubItems(2).Text <> "" Then
                    ' Scans only the earlier rows. For example, codes A, B, A give Seguir True,
                    ' True, False, so A is linked once.
                    For j = 0 To i - 1
                        If lstEntradas.Items(j).SubItems(2).Text = lstEntradas.Items(i).SubItems(2).Text Then
                            Seguir = False
                            Exit For
                        End If
                    Next
                    If Seguir Then
                        q(0) = lstEntradas.Items(i).SubItems(2).Text
                        ' dRow stays Nothing both when the supplier had no links at all and when
                        ' this code is not among them. Either case leads to a new ProveedoresArt
                        ' row.
                        If DSProveedoresArt.Tables(0).Rows.Count > 0 Then dRow = DSProveedoresArt.Tables(0).Rows.Find(q)
                    End If
                Else
                    Seguir = False
                End If
                ' List column layout, as stored here: 0 barcode, 1 quantity, 2 article code, 3
                ' concept, 4 size group, 5 size, 6 warehouse, 8 'P' for weighed, 9 weight, 10
                ' weight cost, 11 price, 12 discount, 13 amount, 14 container, 15 UsarPrecios, 16
                ' IndicePrecios, 17 CodPrecio, 18 margin, 19 PVP. Str$ always writes '.' as the
                ' decimal separator and a leading space for non-negative values (Str$(2.5) gives "
                ' 2.5").
                ComSQL.CommandText = "insert into albaraneslineas(Serie,codalbaran,cdlinea,CodigoBarras,cantidad, " & _
                " codarticulo,Concepto,GrupoTallas,Talla,codalmacen,UsarPeso,Peso,CostePeso,precio,Descuento,importe,CodEnvase,UsarPrecios,IndicePrecios,CodPrecio,Beneficio,PVP,CantidadSinCargo) values('" & _
                SQLstr(cmbSerie.Text) & "','" & _
                SQLstr(lbNEntrada.Text) & "','" & _
                RellenaCar(i + 1, 3, "0") & "','" & _
                SQLstr(lstEntradas.Items(i).Text) & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(1).Text, "0", -1))) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(3).Text) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "','" & _
                IIf(lstEntradas.Items(i).SubItems(8).Text = "P", "1", "0") & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(9).Text, "0", -1))) & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(10).Text, "0", -1))) & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(11).Text, "0", -1))) & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(12).Text, "0", -1))) & "','" & _
                Str$(Val2(lstEntradas.Items(i).SubItems(13).Text)) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "','" & _
                TextoNumerico(lstEntradas.Items(i).SubItems(15).Text, "0", -1) & "','" & _
                TextoNumerico(lstEntradas.Items(i).SubItems(16).Text, "0", -1) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(17).Text) & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(18).Text, "0", -1))) & "','" & _
                Str$(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(19).Text, "0", -1))) & "','" & _
                SQLstr(lstEntradas.Items(i).SubItems(cCantidadSinCargo.Index).Text) & "')"
                ComSQL.ExecuteNonQuery()
                'Añado los nuevos Articulos al fichero --------------------------
                'ProveedoresArt
                If Seguir Then
                    ' The link is written only when the supplier field holds exactly 5 characters.
                    ' DSProveedoresArt was loaded before the loop and does not see links added
                    ' here, so repeats within one save are stopped by Seguir instead.
                    If dRow Is Nothing And Len(txtProveedor.Text) = 5 Then
                        ComSQL.CommandText = "INSERT INTO ProveedoresArt (" & _
                        "CodArticulo, " & _
                        "NProveedor) " & _
                        "VALUES ('" & SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "','" & SQLstr(txtProveedor.Text) & "')"
                        ComSQL.ExecuteNonQuery()
                    End If
                End If

                'Actualizo el stock***************
                If lstEntradas.Items(i).SubItems(2).Text <> "" Then

                    Dim DSStockC As New DataSet()

                    ConsultaSQL("Select * from articulos where codArticulo='" & SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "'", DSStockC)

                    ' ExtraeCampo is given False as its fallback. A False Compuesto means a plain
                    ' article whose own stock row changes; otherwise the stock of its components
                    ' changes.
                    If ExtraeCampo(DSStockC.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy") = False Then

                        'Actualizo el stock
                        ConsultaSQL("select * from stock where codarticulo='" & _
                        SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "' and codalmacen='" & SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "'" & _
                        " AND isnull(GrupoTallas,'')='" & SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "'" & _
                        " AND isnull(Talla,'')='" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "'" & _
                        " AND isnull(CodEnvase,'')='" & SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "'", DSStock)

                        ' Both the query and the update wrap GrupoTallas, Talla and CodEnvase in
                        ' isnull(...,''), so a NULL column matches an empty subitem and the row is
                        ' found instead of duplicated. An existing row gets the line quantity
                        ' added; otherwise a new row starts at that quantity.
                        If DSStock.Tables(0).Rows.Count > 0 Then
                            ComSQL.CommandText = "UPDATE Stock Set Cantidad= Cantidad + " & _
                            Str$(CDbl(lstEntradas.Items(i).SubItems(1).Text)) & _
                            " where codarticulo='" & SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "' AND codalmacen='" & _
                 SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "'" & _
                            " AND isnull(GrupoTallas,'')='" & SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "'" & _
                            " AND isnull(Talla,'')='" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "'" & _
                            " AND isnull(CodEnvase,'')='" & SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "'"
                            ComSQL.ExecuteNonQuery()
                        Else
                            ComSQL.CommandText = "insert into stock(codalmacen,codarticulo,GrupoTallas,Talla,CodEnvase,cantidad) values('" & _
                            SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "','" & _
                            SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "','" & _
                            SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "','" & _
                            Str$(CDbl(lstEntradas.Items(i).SubItems(1).Text)) & "')"
                            ComSQL.ExecuteNonQuery()
                        End If

                    Else

                        ' Components are moved in the line's warehouse, size group, size and
                        ' container. For example, line quantity 3 with LstCompuesto A1$2|B2$4|
                        ' adds 6 to A1 and 12 to B2.
                        CStock = ExtraeCampo(DSStockC.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
                        For Each reg In CStock
                            ' Empty pieces come from leading, trailing or doubled '|' separators
                            ' and are skipped.
                            If reg <> "" Then
                                CodigoArticulo = reg.Split("$")(0)
                                Cantidad = reg.Split("$")(1)
                                'Actualizo el stock
                                ConsultaSQL("select * from stock where codarticulo='" & _
                                SQLstr(CodigoArticulo) & "' and CodAlmacen='" & SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "'" & _
                                " AND isnull(GrupoTallas,'')='" & SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "'" & _
                                " AND isnull(Talla,'')='" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "'" & _
                                " AND isnull(CodEnvase,'')='" & SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "'", DSStock)
                                ' Same insert-or-add rule as for plain articles, but the amount is
                                ' the line quantity multiplied by the component quantity.
                                If DSStock.Tables(0).Rows.Count > 0 Then
                                    ComSQL.CommandText = "UPDATE Stock Set Cantidad= Cantidad + " & _
                                    Str$(CDbl(lstEntradas.Items(i).SubItems(1).Text) * CDbl(Cantidad)) & _
                                    " where codarticulo='" & SQLstr(CodigoArticulo) & "' and codalmacen='" & _
                                    SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "'" & _
                            " AND isnull(GrupoTallas,'')='" & SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "'" & _
                            " AND isnull(Talla,'')='" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "'" & _
                            " AND isnull(CodEnvase,'')='" & SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "'"
                                    ComSQL.ExecuteNonQuery()
                                Else
                                    ComSQL.CommandText = "insert into stock(codalmacen,codarticulo,GrupoTallas,Talla,CodEnvase,cantidad) values('" & _
                                    SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "','" & SQLstr(CodigoArticulo) & "','" & _
                                    SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "','" & _
                                    SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "','" & _
                                    Str$(CDbl(lstEntradas.Items(i).SubItems(1).Text) * CDbl(Cantidad)) & "')"
                                    ComSQL.ExecuteNonQuery()
                                End If
                            End If
                        Next

                    End If

                End If
                ' Clear empties the rows of the shared DSStock, so the next row's stock lookup
                ' starts from an empty table.
                DSStock.Clear()
            Next
        Catch Err As SqlException
            ' Only SqlException is caught here. Any other exception propagates after Finally
            ' closes the connection.
            MsgBox("Error guardando los datos: " & Err.Message)
            ' La cabecera ya está guardada con este número, así que al guardar de nuevo se reemplaza.
            cmbSerie.Tag = cmbSerie.Text
            lbNEntrada.Tag = lbNEntrada.Text
            ' Returning here skips GuardarPreciosNuevos, the price recalculation, Bloquea and
            ' LimpiarB. The form therefore stays editable for another attempt.
            Exit Sub
        Finally
            ConSQL.Close()
        End Try

        ' In edition 4, GuardarPreciosNuevos runs only after every row was written without an
        ' SqlException.
        If VersionTPV = 4 Then
            'Como puede ser dificil hacer esto en el gestor (por los controles de stockenvases)
            'vamos a ajustarlo todo y listo:
            GuardarPreciosNuevos()
        End If


        '---------------------------------------------------------------
        'Actualizo los precios de los articulos
        If ConfigTPV.ActualizarPrecios Then
            Dim FilaPrecios As DataRow
            ' Rounding precision for purchase and sale amounts. It stays 2 unless Decimales has
            ' rows, in which case the last row read wins.
            Dim Decimcompra As Integer = 2, Decimventa As Integer = 2

            Dim CosteSinPeso, CosteConRecargo As Double, Beneficio, BeneficioPorc As Double
            Dim BaseImponible As Double, PrecioVenta As Double
            Dim Indice As Integer
            Dim sPVP As String
            Dim CosteConPesoyDesc As Double, Recargo As Double, CosteIvaBase As Double
            Dim Peso, PrecioCompra As Double
            Dim Iva1, RecargoVenta As Double

            ConsultaSQL("SELECT * FROM Decimales", DSStock)
            If DSStock.Tables(0).Rows.Count > 0 Then
                For Each FilaPrecios In DSStock.Tables(0).Rows
                    Decimcompra = ExtraeCampo(FilaPrecios.Item("DecimCompra"), 2, "dd/MM/yy")
                    Decimventa = ExtraeCampo(FilaPrecios.Item("DecimVenta"), 2, "dd/MM/yy")
                Next
            End If
            ' Only checked rows update prices, and each needs a PVP in subitem 19. In edition 4,
            ' rows whose UsarPrecios subitem is "1" are passed over.
            For Each item As ListViewItem In lstEntradas.CheckedItems
                If item.SubItems(19).Text <> "" And (VersionTPV <> 4 Or item.SubItems(15).Text <> "1") Then
                    ' Rows without a container update Articulos. Rows with one update
                    ' PreciosEnvases, and only in edition 3.
                    If Len(item.SubItems(14).Text) <= 0 Then
                        ' Only 6-character article codes with no CodPrecio in subitem 17 are
                        ' touched.
                        If Len(item.SubItems(2).Text) = 6 And item.SubItems(17).Text = "" Then
                            ConsultaSQL("SELECT ImpuestosR,Recargo,Impuestos,PrecioActual FROM Articulos WHERE CodArticulo='" & SQLstr(item.SubItems(2).Text) & "'", DSStock)
                            If DSStock.Tables(0).Rows.Count > 0 Then
                                For Each FilaPrecios In DSStock.Tables(0).Rows
                                    ' Weight and weight cost are kept only for weighed rows in
                                    ' edition 4. Every other row writes 0 to Peso and CostePeso.
                                    If VersionTPV = 4 And item.SubItems(8).Text = "P" Then
                                        Peso = TextoNumerico(item.SubItems(9).Text, "0", -1)
                                        PrecioCompra = TextoNumerico(item.SubItems(10).Text, "0", -1)
                                    Else
                                        Peso = 0
                                        PrecioCompra = 0
                                    End If
                                    Recargo = ExtraeCampo(FilaPrecios.Item("ImpuestosR"), 0, "dd/MM/yy")
                                    RecargoVenta = ExtraeCampo(FilaPrecios.Item("Recargo"), 0, "dd/MM/yy")
                                    Iva1 = ExtraeCampo(FilaPrecios.Item("Impuestos"), 0, "dd/MM/yy")
                                    Indice = ExtraeCampo(FilaPrecios.Item("PrecioActual"), 0, "dd/MM/yy")
                                    'BaseImponible
                                    CosteConPesoyDesc = Math.Round(CDbl(TextoNumerico(item.SubItems(19).Text, "0", -1)), Decimventa)
                                    ' Worked example: PVP 12.10 with Impuestos 21 gives a base of
                                    ' 10. Price 8 with discount 0 gives CosteR 8. ImpuestosR 21
                                    ' plus Recargo 0 gives Coste 9.68. Beneficio is (10 / 8 - 1) *
                                    ' 100 = 25. Math.Round on Double rounds halves to even.
                                    CosteIvaBase = CosteConPesoyDesc / (1 + Iva1 / 100)
                                    'Truncar precio compra
                                    CosteSinPeso = Math.Round((TextoNumerico(item.SubItems(11).Text, "0", -1) * (1 - TextoNumerico(item.SubItems(12).Text, "0", -1) / 100)), Decimcompra)
                                    'Recargo, BeneficioPor, PrecioVenta
                                    Recargo = Recargo + RecargoVenta
                                    CosteConRecargo = Math.Round(CosteSinPeso * (1 + Recargo / 100), Decimcompra)
                                    ' Double division does not throw, so without this guard a zero
                                    ' cost would store an infinite or NaN margin.
                                    If CosteSinPeso <> 0 Then
                                        BeneficioPorc = (CosteIvaBase / CosteSinPeso - 1) * 100
                                    Else
                                        BeneficioPorc = 0
                                    End If
                                    sPVP = "PVP"
                                    ' PrecioActual picks which sale-price column receives the PVP.
                                    ' 1, 2 and 3 select PVP1 to PVP3; any other value, including
                                    ' the 0 fallback, selects PVP.
                                    Select Case Indice
                                        Case 1
                                            sPVP = "PVP1"
                                        Case 2
                                            sPVP = "PVP2"
                                        Case 3
                                            sPVP = "PVP3"
                                        Case Else
                                            sPVP = "PVP"
                                    End Select
                                    ' Precio gets the unrounded base, while the chosen PVP column
                                    ' gets the PVP rounded to the sale decimals.
                                    EjecutaSQL("UPDATE Articulos SET " & _
                                    "Peso='" & Str(Peso) & "'," & _
                                    "CostePeso='" & Str$(PrecioCompra) & "'," & _
                                    "CosteR='" & Str(CosteSinPeso) & "'," & _
                                    "Coste='" & Str(CosteConRecargo) & "'," & _
                                    "Beneficio='" & Str(BeneficioPorc) & "'," & _
                                    "Precio='" & Str(CosteIvaBase) & "'," & _
                                    sPVP & "='" & Str(CosteConPesoyDesc) & "' " & _
                                    "WHERE CodArticulo='" & SQLstr(item.SubItems(2).Text) & "'", True)
                                Next
                            End If
                        End If
                    Else
                        If VersionTPV = 3 Then
                            If Len(item.SubItems(2).Text) = 6 Then
                                ' The LEFT OUTER JOIN keeps the container price row even with no
                                ' matching article, in which case PrecioActual is null and the 0
                                ' fallback applies.
                                ConsultaSQL("SELECT " & _
                                "PreciosEnvases.TipoIvaCompra as TipoIvaCompra," & _
                                "PreciosEnvases.RecargoCompra as RecargoCompra," & _
                                "Articulos.PrecioActual as PrecioActual," & _
                                "PreciosEnvases.TipoIvaVenta as TipoIvaVenta," & _
                                "PreciosEnvases.RecargoVenta as RecargoVenta " & _
                                "FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo" & _
                                " WHERE PreciosEnvases.CodArticulo='" & SQLstr(item.SubItems(2).Text) & "' and PreciosEnvases.CodEnvase='" & SQLstr(item.SubItems(14).Text) & "'" _
                                , DSStock)
                                If DSStock.Tables(0).Rows.Count > 0 Then
                                    For Each FilaPrecios In DSStock.Tables(0).Rows

                                        Recargo = ExtraeCampo(FilaPrecios.Item("TipoIvaCompra"), 0, "dd/MM/yy")
                                        RecargoVenta = ExtraeCampo(FilaPrecios.Item("RecargoCompra"), 0, "dd/MM/yy")
                                        ' CosteConRecargo temporarily holds the sale surcharge,
                                        ' which the base calculation needs before the variable is
                                        ' reused for the purchase cost.
                                        CosteConRecargo = ExtraeCampo(FilaPrecios.Item("RecargoVenta"), 0, "dd/MM/yy")

                                        Iva1 = Math.Round(ExtraeCampo(FilaPrecios.Item("TipoIvaVenta"), 0, "dd/MM/yy"), Decimcompra)
                                        Indice = ExtraeCampo(FilaPrecios.Item("PrecioActual"), 0, "dd/MM/yy")
                                        'BaseImponible
                                        PrecioVenta = Math.Round(CDbl(TextoNumerico(item.SubItems(19).Text, "0", -1)), Decimventa)
                                        ' The base removes both sale tax and sale surcharge.
                                        ' Example: PVP 12.62 with TipoIvaVenta 21 and RecargoVenta
                                        ' 5.2 gives 12.62 / 1.262 = 10. With a purchase price of
                                        ' 8, Beneficio is 2 and BeneficioPor is 25.
                                        BaseImponible = PrecioVenta / (1 + (Iva1 + CosteConRecargo) / 100)
                                        'Truncar precio compra
                                        PrecioCompra = Math.Round(TextoNumerico(item.SubItems(11).Text, "0", -1) * (1 - TextoNumerico(item.SubItems(12).Text, "0", -1) / 100), Decimcompra)
                                        Recargo = Recargo + RecargoVenta
                                        ' Purchase cost including TipoIvaCompra plus
                                        ' RecargoCompra, overwriting the sale surcharge read
                                        ' above.
                                        CosteConRecargo = Math.Round(PrecioCompra * (1 + Recargo / 100), Decimcompra)
                                        'BeneficioPor, PrecioVenta
                                        Beneficio = Math.Round(BaseImponible - PrecioCompra, Decimcompra)
                                        If PrecioCompra <> 0 Then
                                            BeneficioPorc = (BaseImponible / PrecioCompra - 1) * 100
                                        Else
                                            BeneficioPorc = 0
                                        End If
                                        sPVP = "PVP"
                                        Select Case Indice
                                            Case 1
                                                sPVP = "PVP1"
                                            Case 2
                                                sPVP = "PVP2"
                                            Case 3
                                                sPVP = "PVP3"
                                            Case Else
                                                sPVP = "PVP"
                                        End Select
                                        EjecutaSQL("UPDATE PreciosEnvases SET " & _
                                        "BaseImpCompra='" & Str(PrecioCompra) & "'," & _
                                        "PrecioIvaCompra='" & Str(CosteConRecargo) & "'," & _
                                        "Beneficio='" & Str(Beneficio) & "'," & _
                                        "BeneficioPor='" & Str(BeneficioPorc) & "'," & _
                                        " BaseImpVenta='" & Str(BaseImponible) & "'," & _
                                        sPVP & "='" & Str(PrecioVenta) & "' " & _
                                        "WHERE CodArticulo='" & SQLstr(item.SubItems(2).Text) & "' AND CodEnvase='" & SQLstr(item.SubItems(14).Text) & "'", True)
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' The Tags now hold the saved key, so the next Guardar deletes and rewrites this note.
        cmbSerie.Tag = cmbSerie.Text
        lbNEntrada.Tag = lbNEntrada.Text
        Bloquea()
        LimpiarB()
        ' Modify and delete become available now that the note exists in the database.
        btnModificar.Enabled = True
        btnEliminar.Enabled = True
    End Sub

#End Region

End Class
