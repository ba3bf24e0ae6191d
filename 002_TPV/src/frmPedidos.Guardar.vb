Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

#Region "Funciones generales del frmPedidos"

    ''' <summary>
    ''' Saves the order shown on the form in a fixed order: validate, delete any copy stored before,
    ''' insert the header, insert each line while linking new articles to the supplier, then
    ''' optionally write prices back to the article data. The steps after validation are not wrapped
    ''' in one transaction.
    ''' </summary>
    Sub Guardar()
        Dim conSQL As System.Data.SqlClient.SqlConnection
        Dim Comando As System.Data.SqlClient.SqlCommand
        Dim RsPedidos As New DataSet
        Dim RsBuscar As New DataSet
        Dim i, j As Integer

        Dim RsProveedoresArt As New DataSet
        Dim Clave(1) As DataColumn

        ' Seguridades returns True when the order must not be saved, so nothing is deleted or
        ' written in that case.
        If Seguridades() Then Exit Sub

        ' The supplier's existing article links are loaded once, before the loop. CodArticulo
        ' becomes the primary key only when rows exist, so that Rows.Find can look up an article
        ' code later.
        ConsultaSQL("SELECT DISTINCT * FROM ProveedoresArt WHERE NProveedor='" & SQLstr(txtProveedor.Text) & "'", RsProveedoresArt)
        If RsProveedoresArt.Tables(0).Rows.Count > 0 Then
            Clave(0) = RsProveedoresArt.Tables(0).Columns("CodArticulo")
            RsProveedoresArt.Tables(0).PrimaryKey = Clave
        End If
        AsignarCodigo()
        ' A non-empty Tag means the order was stored before. Its header and lines are deleted
        ' under the series and number in the Tags, not the current texts. That way a changed
        ' series or number leaves no old copy behind, and the order is then inserted afresh.
        If lbNEntrada.Tag <> "" Then
            EjecutaSQL("delete from Pedidos where Serie='" & SQLstr(cmbSerie.Tag) & "' AND CodPedido='" & SQLstr(lbNEntrada.Tag) & "'", True)
            EjecutaSQL("delete from PedidosLineas where Serie='" & SQLstr(cmbSerie.Tag) & "' AND CodPedido='" & SQLstr(lbNEntrada.Tag) & "'", True)
        End If

        ' Str always writes a period as the decimal separator, whatever the culture. The date is
        ' sent as text in day/month/year order.
        EjecutaSQL("insert into Pedidos(serie,CodPedido,codproveedor,fecha,observaciones,Total,ValorIva,ValorRecargo) values('" & SQLstr(cmbSerie.Text) & "','" & SQLstr(lbNEntrada.Text) & "','" & SQLstr(txtProveedor.Text) & "','" & Format(dtFecha.Value, "dd/MM/yyyy HH:mm:ss") & "','" & SQLstr(txtObservaciones.Text) & "','" & Str(CDbl(TextoNumerico(lbTotal.Text, "0", -1))) & "','" & Str(ValorIVA) & "','" & Str(ValorRecargo) & "')", True)

        'Cargar Datos de la tabla PedidosLineas

        conSQL = New System.Data.SqlClient.SqlConnection(CadenaConexion)
        ' One connection and one command are reused for every line insert. Each insert commits on
        ' its own, so when one fails the lines before it stay stored.
        Comando = New System.Data.SqlClient.SqlCommand("", conSQL)

        Dim rsProveedores As DataRow
        ' objCollection carries the key value for Rows.Find. bProveedStock marks whether the
        ' current row may create a supplier link.
        Dim objCollection(0) As Object, bProveedStock As Boolean


        Try
            conSQL.Open()

            ' Only the first row with a given non-empty article code can create a link. With codes
            ' A, B, A, the third row finds A at index 0 and is skipped. Rows with no article code
            ' never create one.
            For i = 0 To lstEntradas.Items.Count - 1
                rsProveedores = Nothing
                ReDim objCollection(0)
                bProveedStock = True
                If lstEntradas.Items(i).SubItems(2).Text <> "" Then
                    For j = 0 To i - 1
                        If lstEntradas.Items(j).SubItems(2).Text = lstEntradas.Items(i).SubItems(2).Text Then
                            bProveedStock = False
                            Exit For
                        End If
                    Next
                    If bProveedStock = True Then
                        objCollection(0) = lstEntradas.Items(i).SubItems(2).Text
                        ' When the supplier had no links, no key was set and Find is skipped.
                        ' rsProveedores then stays Nothing, which lets the link be inserted.
                        If RsProveedoresArt.Tables(0).Rows.Count > 0 Then
                            rsProveedores = RsProveedoresArt.Tables(0).Rows.Find(objCollection)
                        End If
                    End If
                Else
                    bProveedStock = False
                End If

                ' The column mapping depends on the lstEntradas subitem order. Text is the
                ' barcode; 1 is quantity, 2 the article, 3 the concept, 4 and 5 the size group and
                ' size, 6 the warehouse. 8 is "P" for weight, 9 and 10 weight and cost per weight,
                ' 11 the price, 12 the discount, 13 the amount, 14 the container, 15 to 17 the
                ' price fields, 18 the margin and 19 the PVP. Subitem 7 is not stored.
                Comando.CommandText = "insert into PedidosLineas(Serie,CodPedido,cdlinea,CodigoBarras,cantidad,codarticulo,Concepto,GrupoTallas,Talla,codalmacen,UsarPeso,Peso,CostePeso,precio,Descuento,importe,CodEnvase,UsarPrecios,IndicePrecios,CodPrecio,Beneficio,PVP) values('" & SQLstr(cmbSerie.Text) & "','" & SQLstr(lbNEntrada.Text) & "','" & RellenaCar(i + 1, 3, "0") & "','" & SQLstr(lstEntradas.Items(i).Text) & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(1).Text, "0", -1))) & "','" & SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(3).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(4).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(5).Text) & "','" & SQLstr(lstEntradas.Items(i).SubItems(6).Text) & "','" & IIf(lstEntradas.Items(i).SubItems(8).Text = "P", "1", "0") & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(9).Text, "0", -1))) & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(10).Text, "0", -1))) & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(11).Text, "0", -1))) & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(12).Text, "0", -1))) & "','" & Str(Val2(lstEntradas.Items(i).SubItems(13).Text)) & "','" & SQLstr(lstEntradas.Items(i).SubItems(14).Text) & "','" & TextoNumerico(lstEntradas.Items(i).SubItems(15).Text, "0", -1) & "','" & TextoNumerico(lstEntradas.Items(i).SubItems(16).Text, "0", -1) & "','" & SQLstr(lstEntradas.Items(i).SubItems(17).Text) & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(18).Text, "0", -1))) & "','" & Str(CDbl(TextoNumerico(lstEntradas.Items(i).SubItems(19).Text, "0", -1))) & "')"
                Comando.ExecuteNonQuery()
                ' A link is added only for a first occurrence that the supplier does not have yet,
                ' and only when the supplier code is exactly five characters long.
                If bProveedStock = True And rsProveedores Is Nothing And Len(txtProveedor.Text) = 5 Then
                    Comando.CommandText = "INSERT INTO ProveedoresArt (CodArticulo, NProveedor) VALUES ('" & SQLstr(lstEntradas.Items(i).SubItems(2).Text) & "','" & SQLstr(txtProveedor.Text) & "')"
                    Comando.ExecuteNonQuery()
                End If
                RsPedidos.Clear()
            Next
        Catch excep As System.Data.SqlClient.SqlException
            MsgBox("Error guardando los datos: " & excep.Message)
            conSQL.Close()
            ' The header is already stored under this number, so saving again replaces it.
            cmbSerie.Tag = cmbSerie.Text
            lbNEntrada.Tag = lbNEntrada.Text
            Exit Sub
        End Try
        conSQL.Close()
        ' Runs only after every line was inserted, because a failure exits in the Catch above.
        If VersionTPV = 4 Then GuardarPreciosNuevos()

        ' Only checked rows are used. The list shows checkboxes only when ActualizarPrecios is on,
        ' as set in frmPedidos_Load.
        If ConfigTPV.ActualizarPrecios = True Then
            ' The decimal counts stay at 2 when the Decimales table is empty. If it has several
            ' rows, the last row wins.
            Dim Dec1 As Integer = 2, Dec2 As Integer = 2
            Dim aux, sql As String
            Dim PVPActual As Double
            Dim importe1, Peso, CostePeso As Double
            Dim ImporteBeneficioPor As Double
            Dim BaseImp As Double
            Dim ImporteRecargo As Double
            Dim ImporteIva As Double
            Dim PrecioActivo As Integer
            Dim rsDecimales, RsArticulos, RsEnvases As DataRow

            ConsultaSQL("SELECT * FROM Decimales", RsPedidos)
            If RsPedidos.Tables(0).Rows.Count > 0 Then
                For Each rsDecimales In RsPedidos.Tables(0).Rows
                    Dec1 = ExtraeCampo(rsDecimales("DecimCompra"), 2, "dd/MM/yy")
                    Dec2 = ExtraeCampo(rsDecimales("DecimVenta"), 2, "dd/MM/yy")
                Next
            End If
            For Each lvwcheck As ListViewItem In lstEntradas.CheckedItems

                ' A row is used only when its PVP is filled in. In version 4 it is also skipped
                ' when its UsarPrecios subitem is "1".
                If (lvwcheck.SubItems(19).Text <> "") And ((VersionTPV <> 4) Or (lvwcheck.SubItems(15).Text <> "1")) Then
                    ' Rows without a container code update Articulos. Rows with a container code
                    ' update PreciosEnvases, but only in version 3; other versions leave them
                    ' unchanged.
                    If Len(lvwcheck.SubItems(14).Text) <= 0 Then
                        ' Only six-character article codes without a CodPrecio are written back.
                        If Len(lvwcheck.SubItems(2).Text) = 6 And lvwcheck.SubItems(17).Text = "" Then
                            ConsultaSQL("SELECT ImpuestosR,Recargo,Impuestos,PrecioActual FROM Articulos WHERE CodArticulo='" & SQLstr(lvwcheck.SubItems(2).Text) & "'", RsPedidos)
                            If RsPedidos.Tables(0).Rows.Count > 0 Then
                                For Each RsArticulos In RsPedidos.Tables(0).Rows
                                    ' Weight values are kept only for version 4 rows marked "P".
                                    ' Every other row stores zero weight and zero cost per weight
                                    ' on the article.
                                    If VersionTPV = 4 And lvwcheck.SubItems(8).Text = "P" Then
                                        Peso = TextoNumerico(lvwcheck.SubItems(9).Text, "0", -1)
                                        CostePeso = TextoNumerico(lvwcheck.SubItems(10).Text, "0", -1)
                                    Else
                                        Peso = 0
                                        CostePeso = 0
                                    End If
                                    ImporteIva = ExtraeCampo(RsArticulos("ImpuestosR"), 0, "dd/MM/yy")
                                    ImporteRecargo = ExtraeCampo(RsArticulos("Recargo"), 0, "dd/MM/yy")
                                    BaseImp = ExtraeCampo(RsArticulos("Impuestos"), 0, "dd/MM/yy")
                                    PrecioActivo = ExtraeCampo(RsArticulos("PrecioActual"), 0, "dd/MM/yy")
                                    ' PVP 121 with Impuestos 21 gives a net price of 100. A price
                                    ' of 80 with no discount gives importe1 80. ImpuestosR 21 plus
                                    ' Recargo 5.2 gives Coste 80 × 1.262 = 100.96, and Beneficio
                                    ' is 100 × (100 / 80 − 1) = 25.
                                    PVPActual = Math.Round(TextoNumerico(lvwcheck.SubItems(19).Text, "0", -1), Dec2)
                                    Dim PrecioSinIva As Double
                                    PrecioSinIva = PVPActual / (1 + BaseImp / 100)
                                    Dim Importe2 As Double
                                    ' The discount is a percentage: a price of 100 with a discount
                                    ' of 10 gives 90 before rounding to the purchase decimals.
                                    importe1 = Math.Round(TextoNumerico(lvwcheck.SubItems(11).Text, "0", -1) * (1 - TextoNumerico(lvwcheck.SubItems(12).Text, "0", -1) / 100), Dec1)
                                    ImporteIva = ImporteIva + ImporteRecargo
                                    Importe2 = Math.Round(importe1 * (1 + ImporteIva / 100), Dec1)
                                    ' A zero cost gives a margin of 0 instead of a division by
                                    ' zero.
                                    If importe1 <> 0 Then
                                        ImporteBeneficioPor = 100 * ((PrecioSinIva / importe1) - 1)
                                    Else
                                        ImporteBeneficioPor = 0
                                    End If
                                    aux = "PVP"
                                    ' PrecioActual 1 to 3 chooses which price column receives the
                                    ' PVP; any other value writes the base PVP column. The other
                                    ' price columns are left unchanged.
                                    Select Case PrecioActivo
                                        Case 1 : aux = "PVP1"
                                        Case 2 : aux = "PVP2"
                                        Case 3 : aux = "PVP3"
                                        Case Else : aux = "PVP"
                                    End Select
                                    sql = "UPDATE Articulos SET Peso='" & Str(Peso) & "',CostePeso='" & Str(CostePeso) & "',CosteR='" & Str(importe1) & "',Coste='" & Str(Importe2) & "',Beneficio='" & Str(ImporteBeneficioPor) & "',Precio='" & Str(PrecioSinIva) & "'," & aux & "='" & Str(PVPActual) & "' WHERE CodArticulo='" & SQLstr(lvwcheck.SubItems(2).Text) & "'"
                                    EjecutaSQL(sql, True)
                                Next
                            End If
                        End If
                    ElseIf VersionTPV = 3 Then
                        If Len(lvwcheck.SubItems(2).Text) = 6 Then
                            ' The container's purchase and sale taxes come from PreciosEnvases,
                            ' and the active price index comes from the joined article.
                            ConsultaSQL("SELECT PreciosEnvases.TipoIvaCompra as TipoIvaCompra,PreciosEnvases.RecargoCompra as RecargoCompra,Articulos.PrecioActual as PrecioActual,PreciosEnvases.TipoIvaVenta as TipoIvaVenta,PreciosEnvases.RecargoVenta as RecargoVenta FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & SQLstr(lvwcheck.SubItems(2).Text) & "' and PreciosEnvases.CodEnvase='" & SQLstr(lvwcheck.SubItems(14).Text) & "'", RsPedidos)
                            If RsPedidos.Tables(0).Rows.Count > 0 Then
                                For Each RsEnvases In RsPedidos.Tables(0).Rows
                                    Dim ImporteIvaV As Double
                                    Dim ImporteRecargoC As Double
                                    Dim ImporteRecargoV As Double
                                    Dim PrecioIvaCompra As Double
                                    Dim BaseImpVenta As Double
                                    ImporteIva = ExtraeCampo(RsEnvases("TipoIvaCompra"), 0, "dd/MM/yy")
                                    ImporteRecargoC = ExtraeCampo(RsEnvases("RecargoCompra"), 0, "dd/MM/yy")
                                    ImporteRecargoV = ExtraeCampo(RsEnvases("RecargoVenta"), 0, "dd/MM/yy")
                                    ImporteIvaV = Math.Round(ExtraeCampo(RsEnvases("TipoIvaVenta"), 0, "dd/MM/yy"), Dec1)
                                    PrecioActivo = ExtraeCampo(RsEnvases("PrecioActual"), 0, "dd/MM/yy")

                                    PVPActual = Math.Round(TextoNumerico(lvwcheck.SubItems(19).Text, "0", -1), Dec2)
                                    ' PVP 121 with sale tax 21 and no sale surcharge gives a net
                                    ' of 100. A cost of 80 then stores Beneficio 20 and
                                    ' BeneficioPor 25. Purchase tax 21 plus surcharge 5.2 gives
                                    ' PrecioIvaCompra 100.96.
                                    BaseImpVenta = PVPActual / (1 + (ImporteIvaV + ImporteRecargoV) / 100)

                                    importe1 = Math.Round(TextoNumerico(lvwcheck.SubItems(11).Text, "0", -1) * (1 - TextoNumerico(lvwcheck.SubItems(12).Text, "0", -1) / 100), Dec1)
                                    ImporteIva = ImporteIva + ImporteRecargoC
                                    PrecioIvaCompra = Math.Round(importe1 * (1 + ImporteIva / 100), Dec1)
                                    BaseImp = Math.Round(BaseImpVenta - importe1, Dec1)
                                    If importe1 <> 0 Then
                                        ImporteBeneficioPor = 100 * ((BaseImpVenta / importe1) - 1)
                                    Else
                                        ImporteBeneficioPor = 0
                                    End If
                                    aux = "PVP"
                                    Select Case PrecioActivo
                                        Case 1 : aux = "PVP1"
                                        Case 2 : aux = "PVP2"
                                        Case 3 : aux = "PVP3"
                                        Case Else : aux = "PVP"
                                    End Select
                                    sql = "UPDATE PreciosEnvases SET BaseImpCompra='" & Str(importe1) & "',PrecioIvaCompra='" & Str(PrecioIvaCompra) & "',Beneficio='" & Str(BaseImp) & "',BeneficioPor='" & Str(ImporteBeneficioPor) & "', BaseImpVenta='" & Str(BaseImpVenta) & "'," & aux & "='" & Str(PVPActual) & "' WHERE CodArticulo='" & SQLstr(lvwcheck.SubItems(2).Text) & "' AND CodEnvase='" & SQLstr(lvwcheck.SubItems(14).Text) & "'"
                                    EjecutaSQL(sql, True)
                                Next
                            End If

                        End If

                    End If
                End If
            Next
        End If


        ' The Tags now record where this order is stored, so the next save deletes and replaces it
        ' rather than adding a second copy.
        cmbSerie.Tag = cmbSerie.Text
        lbNEntrada.Tag = lbNEntrada.Text

        Bloquea()
        LimpiarB()
        btnModificar.Enabled = True
        btnEliminar.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns True when saving must stop: no series is selected, the list is empty, or the
    ''' supplier does not match. Otherwise it ends without assigning a result and returns False.
    ''' </summary>
    Function Seguridades() As Boolean
        Dim RsComprobar As New DataSet
        If cmbSerie.SelectedIndex < 0 Then
            MsgBox("Seleccione una serie válida", MsgBoxStyle.Information)
            cmbSerie.Focus()
            Seguridades = True
            Exit Function
        End If
        If lstEntradas.Items.Count = 0 Then
            MsgBox("Por favor, introduce artículos en el pedido.", MsgBoxStyle.Information)
            Seguridades = True
            Exit Function
        End If

        ' Both the supplier number and the shown name must match one row. A name label that was
        ' not refreshed after the code was edited makes the check fail.
        ConsultaSQL("select * from proveedores where nproveedor='" & SQLstr(txtProveedor.Text) & "' and nombre='" & SQLstr(lblProveedor.Text) & "'", RsComprobar)
        If RsComprobar.Tables(0).Rows.Count = 0 Then
            MsgBox("El nombre o número de proveedor no es correcto.", MsgBoxStyle.Information)
            RsComprobar.Clear()
            Seguridades = True
            Exit Function
        End If
        RsComprobar.Clear()

    End Function
#End Region

End Class
