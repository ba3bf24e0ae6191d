' Recalculates and saves prices and margins after a supplier invoice, and supports the invoice
' form's edit cycle. The shared state is the Tabla list view, read by subitem position: 6 is a
' unit cost, 7 and 8 are discount percentages taken off it, 11 is the article code, 14 a container
' code, 15 a flag, 17 an own code and 19 a sale price. ActualizarPrecios writes cost, margin and
' sale price back to Articulos, or to PreciosEnvases for containers. GuardarPreciosNuevos inserts
' the missing PreciosArticulos rows. Cancelar runs Bloquear and then Limpiar, and GeneraTipos
' fills the combos that Limpiar later resets.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless ConfigTPV.ActualizarPrecios is True, and only looks at checked rows. A
    ''' row with no container code updates its Articulos record. A row with a container code updates
    ''' its PreciosEnvases record, but only when VersionTPV is 3.
    ''' </summary>
    Private Sub ActualizarPrecios()
        Dim dtsTmp As New DataSet
        Dim drwTmp As DataRow
        Dim decimalescompra As Integer
        Dim decimalesventa As Integer
        Dim item As ListViewItem
        Dim pvpactual As String
        Dim beneficio As Double
        Dim porcentajebeneficio As Double
        Dim incremento As Double
        Dim incrementoR As Double
        Dim pvp As Double

        Dim nuevapvp As Double
        Dim precioActual As Integer
        Dim costeR As Double
        Dim NuevaBase As Double
        Dim precioCompraR As Double

        Dim ivaCR As Double
        Dim ivaVR As Double
        Dim iva As Double
        Dim recargo As Double

        Dim PVPEnvase As Double

        'Actualizar PVP si así se ha elegido
        If ConfigTPV.ActualizarPrecios = True Then
            'Buscamos los decimales para redondear
            decimalescompra = 2
            decimalesventa = 2
            ConsultaSQL("SELECT * FROM Decimales", dtsTmp)
            If dtsTmp.Tables(0).Rows.Count > 0 Then
                For Each drwTmp In dtsTmp.Tables(0).Rows
                    decimalescompra = ExtraeCampo(drwTmp("DecimCompra"), 2, "dd/MM/yy")
                    decimalesventa = ExtraeCampo(drwTmp("DecimVenta"), 2, "dd/MM/yy")
                Next
            End If
            For Each item In Tabla.CheckedItems
                ' Rows whose subitem 19 is not numeric are skipped. Under VersionTPV 4, rows whose
                ' subitem 15 is "1" are also skipped.
                If IsNumeric(item.SubItems(19).Text) AndAlso (VersionTPV <> 4 Or item.SubItems(15).Text <> "1") Then
                    If Len(item.SubItems(14).Text) <= 0 Then

                    ' Only codes of exactly six characters with an empty subitem 13 are updated.
                    If Len(item.SubItems(11).Text) = 6 And Len(item.SubItems(13).Text) <= 0 Then
                        ConsultaSQL("SELECT ImpuestosR,Recargo,Impuestos,PrecioActual FROM Articulos WHERE CodArticulo='" & Replace(item.SubItems(11).Text, "'", "''") & "'", dtsTmp)
                        If dtsTmp.Tables(0).Rows.Count > 0 Then
                            For Each drwTmp In dtsTmp.Tables(0).Rows
                                incrementoR = ExtraeCampo(drwTmp("ImpuestosR"), 0, "dd/MM/yy")
                                recargo = ExtraeCampo(drwTmp("Recargo"), 0, "dd/MM/yy")
                                incremento = ExtraeCampo(drwTmp("Impuestos"), 0, "dd/MM/yy")
                                precioActual = ExtraeCampo(drwTmp("PrecioActual"), 0, "dd/MM/yy")
                                ' Worked example: subitem 19 of 12.10 with Impuestos of 21 gives
                                ' nuevapvp = 12.10 / 1.21 = 10.00, the sale price net of tax. This
                                ' value is stored unrounded.
                                pvp = Math.Round(CDbl(TextoNumerico(item.SubItems(19).Text, "0", -1)), decimalesventa)
                                nuevapvp = pvp / (1 + incremento / 100)
                                ' Net purchase cost is the unit cost less both discounts added
                                ' together, not applied one after the other: 10 with discounts of
                                ' 5 and 5 gives 10 × 0.90 = 9.00.
                                costeR = Math.Round(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)) * (1 - (CDbl(TextoNumerico(item.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(item.SubItems(8).Text, "0", -1))) / 100), decimalescompra)
                                ' The surcharge is folded into the purchase tax rate. With
                                ' ImpuestosR 21 and Recargo 5.2, NuevaBase = 9 × 1.262 = 11.358,
                                ' rounded to 11.36.
                                incrementoR += recargo
                                NuevaBase = Math.Round(costeR * (1 + incrementoR / 100), decimalescompra)
                                ' A zero cost would make the division yield an infinite or NaN
                                ' margin, so the margin is stored as 0 instead. Example: 100 × (10
                                ' / 9 − 1) = 11.11.
                                If costeR <> 0 Then
                                    porcentajebeneficio = 100 * ((nuevapvp / costeR) - 1)
                                Else
                                    porcentajebeneficio = 0
                                End If
                                'Cambiamos también el precio de venta
                                pvpactual = "PVP"
                                ' PrecioActual chooses which sale price column receives the gross
                                ' price: 1 to 3 map to PVP1 to PVP3, and any other value maps to
                                ' PVP. Only these four fixed names are ever joined into the SQL.
                                Select Case precioActual
                                    Case 1
                                        pvpactual = "PVP1"
                                    Case 2
                                        pvpactual = "PVP2"
                                    Case 3
                                        pvpactual = "PVP3"
                                    Case Else
                                        pvpactual = "PVP"
                                End Select
                                ' Str always writes a period as the decimal separator, whatever
                                ' the regional settings, so the quoted numbers keep the same
                                ' format in the SQL text.
                                EjecutaSQL("UPDATE Articulos SET CosteR='" & Str(costeR) & "',Coste='" & Str(NuevaBase) & "',Beneficio='" & Str(porcentajebeneficio) & "', Precio='" & Str(nuevapvp) & "'," & pvpactual & "='" & Str(pvp) & "' WHERE CodArticulo='" & Replace(item.SubItems(11).Text, "'", "''") & "'", True)
                            Next
                        End If
                    End If
                    Else
                        ' Container rows are ignored under any VersionTPV other than 3.
                        If VersionTPV = 3 Then
                            If Len(item.SubItems(11).Text) = 6 And Len(item.SubItems(13).Text) <= 0 Then
                                ' Because of the LEFT OUTER JOIN, a container price row is still
                                ' returned when its article has no Articulos record, with
                                ' PrecioActual then coming back null.
                                ConsultaSQL("SELECT PreciosEnvases.TipoIvaCompra as TipoIvaCompra,PreciosEnvases.RecargoCompra as RecargoCompra,Articulos.PrecioActual as PrecioActual,PreciosEnvases.TipoIvaVenta as TipoIvaVenta,PreciosEnvases.RecargoVenta as RecargoVenta FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & Replace(item.SubItems(11).Text, "'", "''") & "' and PreciosEnvases.CodEnvase='" & Replace(item.SubItems(14).Text, "'", "''") & "'", dtsTmp)
                                If dtsTmp.Tables(0).Rows.Count > 0 Then
                                    For Each drwTmp In dtsTmp.Tables(0).Rows
                                        ivaCR = ExtraeCampo(drwTmp("TipoIvaCompra"), 0, "dd/MM/yy")
                                        recargo = ExtraeCampo(drwTmp("RecargoCompra"), 0, "dd/MM/yy")
                                        ivaVR = ExtraeCampo(drwTmp("RecargoVenta"), 0, "dd/MM/yy")

                                        ' The sale VAT rate is rounded with the purchase decimals,
                                        ' not the sale decimals.
                                        iva = Math.Round(ExtraeCampo(drwTmp("TipoIvaVenta"), 0, "dd/MM/yy"), decimalescompra)
                                        precioActual = ExtraeCampo(drwTmp("PrecioActual"), 0, "dd/MM/yy")
                                        PVPEnvase = Math.Round(CDbl(TextoNumerico(item.SubItems(19).Text, "0", -1)), decimalesventa)
                                        ' Example: a container price of 12.62 with a sale VAT of
                                        ' 21 and a sale surcharge of 5.2 gives 12.62 / 1.262 =
                                        ' 10.00 as the net sale base.
                                        NuevaBase = PVPEnvase / (1 + (iva + ivaVR) / 100)
                                        costeR = Math.Round(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)) * (1 - (CDbl(TextoNumerico(item.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(item.SubItems(8).Text, "0", -1))) / 100), decimalescompra)
                                        ivaCR += recargo
                                        ' Gross purchase price is the net cost plus purchase VAT
                                        ' and purchase surcharge, rounded to the purchase
                                        ' decimals.
                                        precioCompraR = Math.Round(costeR * (1 + ivaCR / 100), decimalescompra)
                                        ' Unlike the article path, this path also stores the
                                        ' absolute margin (net sale minus net cost) as well as the
                                        ' percentage.
                                        beneficio = Math.Round(NuevaBase - costeR, decimalescompra)
                                        If costeR <> 0 Then
                                            porcentajebeneficio = 100 * ((NuevaBase / costeR) - 1)
                                        Else
                                            porcentajebeneficio = 0
                                        End If
                                        'Cambiamos también el precio de venta
                                        pvpactual = "PVP"
                                        Select Case precioActual
                                            Case 1
                                                pvpactual = "PVP1"
                                            Case 2
                                                pvpactual = "PVP2"
                                            Case 3
                                                pvpactual = "PVP3"
                                            Case Else
                                                pvpactual = "PVP"
                                        End Select
                                        ' Targets the single container price row for the pair of
                                        ' article code and container code.
                                        EjecutaSQL("UPDATE PreciosEnvases SET BaseImpCompra='" & Str(costeR) & "',PrecioIvaCompra='" & Str(precioCompraR) & "',Beneficio='" & Str(beneficio) & "',BeneficioPor='" & Str(porcentajebeneficio) & "', BaseImpVenta='" & Str(NuevaBase) & "'," & pvpactual & "='" & Str(PVPEnvase) & "' WHERE CodArticulo='" & Replace(item.SubItems(11).Text, "'", "''") & "' AND CodEnvase='" & Replace(item.SubItems(14).Text, "'", "''") & "'", True)
                                    Next
                                End If

                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Inserts a PreciosArticulos row for each list row flagged "1" in subitem 15 whose pair of
    ''' article code and own code is not already in the table. All four sale price columns get
    ''' subitem 19, and the VAT rates come from ValorIVA and ValorRecargo.
    ''' </summary>
    Private Sub GuardarPreciosNuevos()
        Dim dtsGuardar As New DataSet

        Dim aNumerador(1) As Object
        Dim drwEncontrado As DataRow
        Dim contador As Integer
        Dim contador2 As Integer
        Dim escogido As Boolean

        Dim iva As Double = ValorIVA
        Dim recargo As Double = ValorRecargo
        Dim ivav As Double = ValorIVA
        Dim recargov As Double = 0

        ConsultaSQL("SELECT PreciosArticulos.*, isnull(Articulos.PrecioActual,0) as PrecioActual FROM PreciosArticulos LEFT OUTER JOIN Articulos ON PreciosArticulos.CodArticulo=Articulos.CodArticulo", dtsGuardar)
        ' A key is set only when rows exist, and Find is only called in that same case.
        ' DataRowCollection.Find throws when no primary key is defined.
        If dtsGuardar.Tables(0).Rows.Count > 0 Then
            Dim Claves(1) As DataColumn
            Claves(0) = dtsGuardar.Tables(0).Columns("CodArticulo")
            Claves(1) = dtsGuardar.Tables(0).Columns("CodPropio")
            dtsGuardar.Tables(0).PrimaryKey = Claves
        End If
        drwEncontrado = Nothing
        ' One command is used on the shared Conexion for every insert. The Finally block closes
        ' the connection even when an insert fails.
        Dim cmdGuardar As New SqlCommand("", Conexion)
        escogido = True
        Conexion.Open()
        Try
            For contador = 0 To Tabla.Items.Count - 1
                If Tabla.Items(contador).SubItems(15).Text = "1" Then
                    escogido = True
                    drwEncontrado = Nothing
                    ' If any earlier list row, flagged or not, has the same article code and own
                    ' code, the current row is skipped. The result is at most one insert per pair.
                    For contador2 = 0 To contador - 1
                        If Tabla.Items(contador2).SubItems(11).Text = Tabla.Items(contador).SubItems(11).Text And Tabla.Items(contador2).SubItems(17).Text = Tabla.Items(contador).SubItems(17).Text Then
                            escogido = False
                            Exit For
                        End If
                    Next
                    If escogido = True Then
                        aNumerador(0) = Tabla.Items(contador).SubItems(11).Text
                        aNumerador(1) = Tabla.Items(contador).SubItems(17).Text
                        If dtsGuardar.Tables(0).Rows.Count > 0 Then
                            drwEncontrado = dtsGuardar.Tables(0).Rows.Find(aNumerador)
                        End If
                        If drwEncontrado Is Nothing Then
                            ' Same discounted cost as in ActualizarPrecios, but not rounded here.
                            Dim coste As Double = CDbl(TextoNumerico(Tabla.Items(contador).SubItems(6).Text, "0", -1)) * (1 - (CDbl(TextoNumerico(Tabla.Items(contador).SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(Tabla.Items(contador).SubItems(8).Text, "0", -1))) / 100)
                            Dim beneficio As Double = CDbl(TextoNumerico(Tabla.Items(contador).SubItems(18).Text, "0", -1))
                            ' Purchase price with tax uses the VAT and surcharge captured at the
                            ' top of the method, not the row's own tax type.
                            Dim basivac As Double = coste * (1 + (iva + recargo) / 100)
                            Dim beneficiov As Double
                            Dim basev As Double
                            Dim costeg As Double
                            basev = coste
                            ' Subitem 18 is read as a margin percentage. Example: cost 9 and
                            ' margin 20 give beneficiov 10.8 and costeg 1.8.
                            beneficiov = basev * (1 + beneficio / 100)
                            costeg = beneficiov - basev
                            Dim pvp3 As Double = CDbl(TextoNumerico(Tabla.Items(contador).SubItems(19).Text, "0", -1))
                            Dim pvp2 As Double = pvp3
                            Dim pvp3v As Double = pvp3
                            Dim pvp As Double = pvp3
                            With cmdGuardar
                                ' Column mapping to keep in mind: BaseImpVenta gets beneficiov,
                                ' Beneficio gets the absolute gain costeg, BeneficioPor gets the
                                ' percentage, and BaseImpCompra gets the cost. RecargoVenta,
                                ' CosteGramo and Peso are written as 0.
                                .CommandText = "INSERT INTO PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso) VALUES ('" & Replace(Tabla.Items(contador).SubItems(11).Text, "'", "''") & "','" & Replace(Tabla.Items(contador).SubItems(16).Text, "'", "''") & "','" & Replace(txtProveedor.Text, "'", "''") & "','" & Replace(Tabla.Items(contador).SubItems(17).Text, "'", "''") & "','" & Str(pvp3) & "','" & Str(pvp2) & "','" & Str(pvp3v) & "','" & Str(pvp) & "','" & Str(ivav) & "','" & Str(recargov) & "','" & Str(beneficiov) & "','" & Str(costeg) & "','" & Str(beneficio) & "','" & Str(basivac) & "','" & Str(iva) & "','" & Str(recargo) & "','" & Str(basev) & "','" & Str(0) & "','" & Str(0) & "')"
                                .ExecuteNonQuery()
                            End With
                        End If
                    End If
                End If
            Next
        Catch ex As SqlException
            ' Only SqlException is caught here, and it ends the loop. No transaction is used, so
            ' rows inserted before the error remain.
            MsgBox("Error guardando los datos: " & ex.Message)
        Finally
            Conexion.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Detaches the delivery notes from the invoice by blanking SerieFactura and Factura where they
    ''' match the Tag values of cmbSerie and txtCodigo. It runs through the command the caller
    ''' supplies.
    ''' </summary>
    Private Sub DesmarcarEntradas(ByVal cmd As SqlClient.SqlCommand)
        Dim sSQL As String
        sSQL = "UPDATE Albaranes SET SerieFactura='',Factura='' WHERE SerieFactura='" & Replace(cmbSerie.Tag, "'", "''") & "' AND Factura='" + Replace(txtCodigo.Tag, "'", "''") + "'"
        EjecutaSQL(sSQL, cmd)
    End Sub

    ''' <summary>
    ''' On No nothing changes. On Yes the form is locked first and then cleared, which also empties
    ''' the Tags used by DesmarcarEntradas.
    ''' </summary>
    Private Sub Cancelar()
        If MsgBox("¿Está seguro de cancelar?" & Chr(13) & Chr(10) & "Los cambios realizados se perderán", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Bloquear()
            Limpiar()
        End If
    End Sub

    ''' <summary>
    ''' Builds a Dataset1 with one header row, one detail row per list item and one VAT summary row,
    ''' and binds it to the FacturaPro2 report. The report is shown in a modal dlgImprimir, and both
    ''' objects are disposed once the dialog closes.
    ''' </summary>
    Private Sub Imprimir()
        Dim frmc As dlgImprimir
        Dim item As ListViewItem
        Dim dts As New Dataset1
        Dim rptDatos As FacturaPro2
        dts.FacturaPro.AddFacturaProRow(cmbSerie.Text, txtCodigo.Text, txtFactura.Text, dpFecha.Value, txtProveedor.Text, lblProveedor.Text, txtImporte.Text, lblIVA.Text, lblRecargo.Text, lblTotal.Text, "", cmbTipoIVA.Text)
        For Each item In Tabla.Items
            ' Columns 6 to 9 are formatted with the pattern "##,###,##" followed by DecimCompra. A
            ' non-numeric cell is printed as an empty string.
            dts.DetalleFacturaPro.AddDetalleFacturaProRow(item.SubItems(1).Text, CDbl(TextoNumerico(item.SubItems(2).Text, "0", -1)), item.SubItems(11).Text, item.SubItems(3).Text, item.SubItems(5).Text, item.SubItems(12).Text, IIf(IsNumeric(item.SubItems(6).Text), Format(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)), "##,###,##" + DecimCompra), ""), IIf(IsNumeric(item.SubItems(7).Text), Format(CDbl(TextoNumerico(item.SubItems(7).Text, "0", -1)), "##,###,##" + DecimCompra), ""), IIf(IsNumeric(item.SubItems(8).Text), Format(CDbl(TextoNumerico(item.SubItems(8).Text, "0", -1)), "##,###,##" + DecimCompra), ""), "", IIf(IsNumeric(item.SubItems(9).Text), Format(CDbl(TextoNumerico(item.SubItems(9).Text, "0", -1)), "##,###,##" + DecimCompra), ""))
        Next
        dts.IvaFacturaPro.AddIvaFacturaProRow(CDbl(TextoNumerico(txtImporte.Text, "0", -1)), cmbTipoIVA.Text, CDbl(TextoNumerico(lblIVA.Text, "0", -1)), CDbl(TextoNumerico(lblRecargo.Text, "0", -1)), CDbl(TextoNumerico(lblTotal.Text, "0", -1)))
        rptDatos = New FacturaPro2
        rptDatos.SetDataSource(dts)
        frmc = New dlgImprimir
        frmc.Owner = Me
        frmc.Impresora.ReportSource = rptDatos
        frmc.Impresora.Refresh()
        frmc.ShowDialog()
        frmc.Dispose()
        rptDatos.Dispose()
    End Sub


    ''' <summary>
    ''' Puts the form in browse mode. Among the buttons set here, only btnNuevo and btnAlbaran stay
    ''' enabled. It also clears ModificarConcepto, resets btnAñadir's icon and moves focus to
    ''' TextBox1.
    ''' </summary>
    Private Sub Bloquear()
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
        lblTotal.Enabled = False
        cmbTipoIVA.Enabled = False
        tbAlmacenes.Enabled = False
        ModificarConcepto = False
        btnAlbaran.Enabled = True
        btnAñadir.ImageIndex = 14
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Puts the form in edit mode, with item-level buttons off until a row is picked. It leaves
    ''' btnAlbaran, ModificarConcepto and btnAñadir as they were.
    ''' </summary>
    Private Sub DesBloquear()
        DatosFactura.Enabled = True
        DatosProveedor.Enabled = True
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
        lblTotal.Enabled = True
        cmbTipoIVA.Enabled = True
        tbAlmacenes.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the form to an empty invoice, clearing the Tag values that identify the invoice
    ''' loaded for editing.
    ''' </summary>
    Private Sub Limpiar()
        cmbSerie.Tag = ""
        txtCodigo.Text = ""
        txtCodigo.Tag = ""
        dpFecha.Value = VB.Now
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
        txtBeneficio.Text = ""
        txtPVP.Text = ""
        ' Series are reloaded rather than merely cleared.
        RellenaSeries()
        ' The default warehouse is selected by exact name. If it is not in the list, the next line
        ' falls back to the first warehouse.
        If cbAlmacen.Items.Count > 0 Then cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
        If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then cbAlmacen.SelectedIndex = 0
        If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        lblIVA.Text = ""
        lblRecargo.Text = ""
        Tabla.Items.Clear()
        ' Unlike the other combos reset here, this one has no item-count check, so it assumes
        ' cmbFPago has at least one item.
        cmbFPago.SelectedIndex = 0
        lblFPago.Text = ""
        lblDescripcion.Text = ""
        dgVencimientos2.Rows.Clear()

        ' AlbaranesIn is reset to a single empty element rather than to an empty array.
        ReDim AlbaranesIn(0)
        AlbaranesIn(0) = ""

        lblTotal.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the VAT-type and warehouse combos from the database. VAT types are ordered with
    ''' Defecto descending, so selecting index 0 picks the default type first.
    ''' </summary>
    Private Sub GeneraTipos()
        Dim DataTable As New DataSet
        Dim row As DataRow

        'Rellenamos Tipo de IVA
        ConsultaSQL("SELECT Descripcion FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", DataTable)
        cmbTipoIVA.Items.Clear()
        If DataTable.Tables(0).Rows.Count > 0 Then
            For Each row In DataTable.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        End If

        'Rellenamos combo de almacen
        ConsultaSQL("SELECT Nombre FROM Almacenes ORDER BY Nombre", DataTable)
        ' The same DataSet is reused for this second query, and only its first table is read.
        cbAlmacen.Items.Clear()
        If DataTable.Tables(0).Rows.Count > 0 Then
            For Each row In DataTable.Tables(0).Rows
                cbAlmacen.Items.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
            Next

            ' Same rule as in Limpiar: the configured default warehouse is selected if present,
            ' and otherwise the first entry.
            If cbAlmacen.Items.Count > 0 Then cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
            If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then cbAlmacen.SelectedIndex = 0

        End If
    End Sub
End Class
