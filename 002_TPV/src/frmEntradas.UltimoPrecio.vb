' Loads an article's data and its most recent purchase price into the goods-entry form.
' lblCodArticulo_TextChanged runs once the article code has 6 characters: it fills the cost and
' sale labels and sets the shared fields UsarTallas, UsarEnvases, GrupoTallas and UsarPrecios.
' UltimoPrecio and CargarPrecioArticulo later read those fields. UltimoPrecio compares the newest
' delivery-note date with the newest supplier-invoice date for the article and takes the price
' from whichever is later, falling back to the article record or its latest PreciosArticulos row.
' Every query is built as a string with single quotes doubled and is run through ConsultaSQL into
' a DataSet.
Imports System.Data.SqlClient

Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads lblCodArticulo and, in VersionTPV 3 with UsarEnvases set, cmbEnvase, so it gives a
    ''' correct result only after lblCodArticulo_TextChanged has loaded the article and its
    ''' container list.
    ''' </summary>
    Private Sub UltimoPrecio()
        Dim DatosAlb As New DataSet
        ' Max without GROUP BY returns one row even when no line matches, with a NULL value that
        ' ExtraeCampo3 turns into the fallback date. The container filter compares against an
        ' empty string unless VersionTPV is 3 and UsarEnvases is set, so in that case only lines
        ' with no container count.
        ConsultaSQL("SELECT Max(Albaranes.Fecha) as FechaAlb FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(AlbaranesLineas.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", DatosAlb)
        ' Both dates fall back to the same value, so an article with no delivery notes and no
        ' invoices ends with equal dates.
        Dim FechaAlb, FechaFac As Date
        If DatosAlb.Tables(0).Rows.Count > 0 Then
            For Each Registro1 As DataRow In DatosAlb.Tables(0).Rows
                FechaAlb = ExtraeCampo3(Registro1(0), CDate("01/01/00"))
            Next
        Else
            FechaAlb = CDate("01/01/00")
        End If

        ' Same lookup on supplier invoices. The DataSet is passed again, and only Tables(0) is
        ' read afterwards.
        ConsultaSQL("SELECT Max(FacturasPro.Fecha) FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(DetalleFacturasPro.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", DatosAlb)
        If DatosAlb.Tables(0).Rows.Count > 0 Then
            For Each Registro2 As DataRow In DatosAlb.Tables(0).Rows
                FechaFac = ExtraeCampo3(Registro2(0), CDate("01/01/00"))
            Next
        Else
            FechaFac = CDate("01/01/00")
        End If

        ' The comparison is strict, so equal dates, including the case where neither table has a
        ' line, go to the invoice branch at the Else.
        If FechaAlb > FechaFac Then
            ' Selects the lines whose header date equals the maximum found above. When several
            ' lines share that date, the loop leaves the values of the last row returned.
            ConsultaSQL("SELECT AlbaranesLineas.Precio,Albaranes.Fecha,AlbaranesLineas.UsarPeso as UsarPeso,AlbaranesLineas.CostePeso as CostePeso,AlbaranesLineas.Peso as Peso FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND Albaranes.Fecha='" & Format(FechaAlb, "dd/MM/yy HH:mm:ss") & "' AND isnull(AlbaranesLineas.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", DatosAlb)
            If DatosAlb.Tables(0).Rows.Count > 0 Then
                For Each Registro1 As DataRow In DatosAlb.Tables(0).Rows
                    txtPrecio.Text = ExtraeCampo(Registro1(0), "", "dd/MM/yy")
                    ' Weight and per-gram cost are shown only in VersionTPV 4 when the line was
                    ' entered by weight. Otherwise they are cleared so values from an earlier
                    ' article do not remain.
                    If (ExtraeCampo(Registro1("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4) Then
                        txtPeso.Text = ExtraeCampo(Registro1("Peso"), "", "dd/MM/yy")
                        txtPrecioGramo.Text = ExtraeCampo(Registro1("CostePeso"), "", "dd/MM/yy")
                    Else
                        txtPeso.Text = ""
                        txtPrecioGramo.Text = ""
                    End If
                Next
            Else
                ' No delivery-note line matched, so the price comes from the article master
                ' instead.
                ConsultaSQL("SELECT Articulos.CosteR,Articulos.UsarPeso as UsarPeso,Articulos.UsarPrecios as UsarPrecios,Articulos.CostePeso as CostePeso,Articulos.Peso as Peso FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", DatosAlb)
                If DatosAlb.Tables(0).Rows.Count > 0 Then
                    For Each Registro1 As DataRow In DatosAlb.Tables(0).Rows
                        ' Articles with their own price list take the PreciosArticulos row with
                        ' the highest Indice. If that table has no row, txtPrecio keeps whatever
                        ' it held before.
                        If ExtraeCampo(Registro1("UsarPrecios"), False, "dd/MM/yy") Then
                            Dim DatosPrecio As New DataSet
                            ConsultaSQL("SELECT TOP 1 * FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' ORDER BY Indice DESC", DatosPrecio)
                            If DatosPrecio.Tables(0).Rows.Count > 0 Then
                                For Each RegPre As DataRow In DatosPrecio.Tables(0).Rows
                                    txtPrecio.Text = ExtraeCampo(RegPre("BaseImpCompra"), "", "dd/MM/yy")

                                    ' In this branch the weight flag is read from the price-list
                                    ' row itself.
                                    If (ExtraeCampo(RegPre("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4) Then
                                        txtPeso.Text = ExtraeCampo(RegPre("Peso"), "", "dd/MM/yy")
                                        txtPrecioGramo.Text = ExtraeCampo(RegPre("CosteGramo"), "", "dd/MM/yy")
                                    Else
                                        txtPeso.Text = ""
                                        txtPrecioGramo.Text = ""
                                    End If

                                Next
                            End If
                        Else
                            ' Column 0 of this query is CosteR, the article's recorded cost.
                            txtPrecio.Text = ExtraeCampo(Registro1(0), "", "dd/MM/yy")
                            If (ExtraeCampo(Registro1("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4) Then
                                txtPeso.Text = ExtraeCampo(Registro1("Peso"), "", "dd/MM/yy")
                                txtPrecioGramo.Text = ExtraeCampo(Registro1("CostePeso"), "", "dd/MM/yy")
                            Else
                                txtPeso.Text = ""
                                txtPrecioGramo.Text = ""
                            End If
                        End If
                    Next
                Else
                    ' Unknown article: only the price is cleared, and the weight fields keep their
                    ' previous contents.
                    txtPrecio.Text = ""
                End If
            End If
        Else
            ' Mirrors the delivery-note branch, using PrecioUni from the invoice lines dated at
            ' FechaFac.
            ConsultaSQL("SELECT DetalleFacturasPro.PrecioUni,DetalleFacturasPro.UsarPeso as UsarPeso,DetalleFacturasPro.CostePeso as CostePeso,DetalleFacturasPro.Peso as Peso FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND FacturasPro.Fecha='" & Format(FechaFac, "dd/MM/yy HH:mm:ss") & "' AND isnull(DetalleFacturasPro.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", DatosAlb)
            If DatosAlb.Tables(0).Rows.Count > 0 Then
                For Each Registro1 As DataRow In DatosAlb.Tables(0).Rows
                    txtPrecio.Text = ExtraeCampo(Registro1(0), "", "dd/MM/yy")
                    If (ExtraeCampo(Registro1("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4) Then
                        txtPeso.Text = ExtraeCampo(Registro1("Peso"), "", "dd/MM/yy")
                        txtPrecioGramo.Text = ExtraeCampo(Registro1("CostePeso"), "", "dd/MM/yy")
                    Else
                        txtPeso.Text = ""
                        txtPrecioGramo.Text = ""
                    End If
                Next
            Else
                ' No invoice line matched on FechaFac, so the article master is the source of the
                ' price.
                ConsultaSQL("SELECT Articulos.CosteR,Articulos.UsarPeso as UsarPeso,Articulos.UsarPrecios as UsarPrecios,Articulos.CostePeso as CostePeso,Articulos.Peso as Peso FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", DatosAlb)
                If DatosAlb.Tables(0).Rows.Count > 0 Then
                    For Each Registro1 As DataRow In DatosAlb.Tables(0).Rows
                        If ExtraeCampo(Registro1("UsarPrecios"), False, "dd/MM/yy") Then
                            Dim DatosPrecio As New DataSet
                            ConsultaSQL("SELECT TOP 1 * FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' ORDER BY Indice DESC", DatosPrecio)
                            If DatosPrecio.Tables(0).Rows.Count > 0 Then
                                For Each RegPre As DataRow In DatosPrecio.Tables(0).Rows
                                    txtPrecio.Text = ExtraeCampo(RegPre("BaseImpCompra"), "", "dd/MM/yy")
                                    ' Here the weight flag comes from the article row, while
                                    ' weight and per-gram cost still come from the price-list row.
                                    If (ExtraeCampo(Registro1("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4) Then
                                        txtPeso.Text = ExtraeCampo(RegPre("Peso"), "", "dd/MM/yy")
                                        txtPrecioGramo.Text = ExtraeCampo(RegPre("CosteGramo"), "", "dd/MM/yy")
                                    Else
                                        txtPeso.Text = ""
                                        txtPrecioGramo.Text = ""
                                    End If
                                Next
                            End If
                        Else
                            ' Column 0 is CosteR, as in the delivery-note fallback.
                            txtPrecio.Text = ExtraeCampo(Registro1(0), "", "dd/MM/yy")
                            If (ExtraeCampo(Registro1("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4) Then
                                txtPeso.Text = ExtraeCampo(Registro1("Peso"), "", "dd/MM/yy")
                                txtPrecioGramo.Text = ExtraeCampo(Registro1("CostePeso"), "", "dd/MM/yy")
                            Else
                                txtPeso.Text = ""
                                txtPrecioGramo.Text = ""
                            End If
                        End If
                    Next
                Else
                    ' As in the other branch, the weight fields are left untouched when the
                    ' article is missing.
                    txtPrecio.Text = ""
                End If
            End If
        End If
        ' UsarPrecios is the form field set during the article load, not the column. When it is
        ' set and BeneficioDef is on, the configured default margin replaces the margin shown.
        If UsarPrecios And ConfigTPV.BeneficioDef Then txtBeneficio.Text = ConfigTPV.Beneficio
    End Sub

    ''' <summary>
    ''' Fills purchase price and sale price from the PreciosArticulos row whose CodPropio is Cod for
    ''' the current article. A NULL value becomes 0 and is formatted with the purchase or sale
    ''' decimals. If no row matches, no field changes.
    ''' </summary>
    Private Sub CargarPrecioArticulo(ByVal Cod As String)
        Dim Datos As New DataSet
        ConsultaSQL("SELECT BaseImpCompra,PVP FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND CodPropio='" & Replace(Cod, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Registro1 As DataRow In Datos.Tables(0).Rows
                txtPrecio.Text = Format(ExtraeCampo(Registro1("BaseImpCompra"), 0, "dd/MM/yy"), DecimCompra)
                ' The Tag keeps the price code that produced the value shown in txtPrecio.
                txtPrecio.Tag = Cod
                txtPVP.Text = Format(ExtraeCampo(Registro1("PVP"), 0, "dd/MM/yy"), DecimVenta)
                If UsarPrecios And ConfigTPV.BeneficioDef Then txtBeneficio.Text = ConfigTPV.Beneficio
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the warehouse name for CodAlmacen, or an empty string when no warehouse has that
    ''' code. If several rows matched, the last one wins.
    ''' </summary>
    Private Function SeleccionaAlmacen(ByVal CodAlmacen As String) As String
        Dim Datos As New DataSet
        ConsultaSQL("SELECT Nombre  FROM Almacenes  WHERE Codigo='" & Replace(CodAlmacen, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Registro As DataRow In Datos.Tables(0).Rows
                SeleccionaAlmacen = ExtraeCampo(Registro(0), "", "dd/MM/yy")
            Next
        Else
            SeleccionaAlmacen = ""
        End If
    End Function

    Private Sub lblCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodArticulo.TextChanged
        ' Only a code of exactly 6 characters triggers the lookup. Any other length clears the
        ' flags and name labels, but leaves the panels and price fields as they were.
        If Len(lblCodArticulo.Text) = 6 Then
            Dim Datos As New DataSet
            ' The CASE returns PVP1, PVP2 or PVP3 according to PrecioActual, and the base PVP for
            ' any other value.
            ConsultaSQL("SELECT UsarTallas,UsarEnvases,GrupoTallas,Nombre,RefFab,CosteR,ImpuestosR,Recargo,Coste,Beneficio,Precio,Impuestos,CASE PrecioActual WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 ELSE PVP END as PVP, UsarPeso as UsarPeso,UsarPrecios as UsarPrecios FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Registro As DataRow In Datos.Tables(0).Rows
                    UsarTallas = ExtraeCampo(Registro("UsarTallas"), False, "dd/MM/yy")
                    UsarEnvases = ExtraeCampo(Registro("UsarEnvases"), False, "dd/MM/yy")
                    GrupoTallas = ExtraeCampo(Registro("GrupoTallas"), "", "dd/MM/yy")
                    ' The manufacturer reference is appended after " - " only when
                    ' IntroRefFabEntradas is enabled.
                    lblCdArticulo.Text = ExtraeCampo(Registro("Nombre"), "", "dd/MM/yy") & IIf(ConfigTPV.IntroRefFabEntradas, " - " & ExtraeCampo(Registro("RefFab"), "", "dd/MM/yy"), "")
                    lblCodArtPrecios.Text = lblCodArticulo.Text
                    lblNomArtPrecios.Text = lblCdArticulo.Text

                    lblCosteSinIva.Text = Format(ExtraeCampo(Registro("CosteR"), 0, "dd/MM/yy"), DecimCompra)
                    ' A missing tax code falls back to 16, and a missing surcharge to 0, before
                    ' the purchase tax label is chosen.
                    lblIvaCompra.Text = SeleccionaIVACompras(ExtraeCampo(Registro("ImpuestosR"), 16, "dd/MM/yy"), ExtraeCampo(Registro("Recargo"), 0, "dd/MM/yy"))
                    lblCosteIvaInc.Text = Format(ExtraeCampo(Registro("Coste"), 0, "dd/MM/yy"), DecimCompra)
                    lblBeneficioPor.Text = Format(ExtraeCampo(Registro("Beneficio"), 0, "dd/MM/yy"), "0.00")
                    ' The text is compared with 0 through VB's implicit conversion, so "0.00"
                    ' counts as zero. For example, a cost of 10.00 with a margin of 25.00 gives 10
                    ' × 0.25 = 2.50, formatted with DecimVenta.
                    If lblBeneficioPor.Text <> 0 Then
                        lblBeneficio.Text = Format(CDbl(lblCosteSinIva.Text) * (CDbl(lblBeneficioPor.Text) / 100), DecimVenta)
                    Else
                        lblBeneficio.Text = 0
                    End If
                    lblPVPSinIva.Text = Format(ExtraeCampo(Registro("Precio"), 0, "dd/MM/yy"), DecimVenta)
                    lblIvaVenta.Text = SeleccionaIVA(ExtraeCampo(Registro("Impuestos"), 16, "dd/MM/yy"), "0")
                    lblPVPIvaInc.Text = Format(ExtraeCampo(Registro("PVP"), 0, "dd/MM/yy"), DecimVenta)

                    ' The editable margin and sale price start from the article's stored values.
                    ' The user can change them for this entry.
                    txtBeneficio.Text = lblBeneficioPor.Text
                    txtPVP.Text = lblPVPIvaInc.Text

                    ' The weight panel and per-article price lists apply only in VersionTPV 4.
                    ' Other versions force UsarPrecios to False, so the default-margin overrides
                    ' in UltimoPrecio and CargarPrecioArticulo never fire there.
                    If VersionTPV = 4 Then
                        PanelPeso.Visible = ExtraeCampo(Registro("UsarPeso"), False, "dd/MM/yy")
                        UsarPrecios = ExtraeCampo(Registro("UsarPrecios"), False, "dd/MM/yy")
                        If UsarPrecios And ConfigTPV.BeneficioDef Then txtBeneficio.Text = ConfigTPV.Beneficio
                    Else
                        UsarPrecios = False
                        PanelPeso.Visible = False
                    End If
                Next
                ' Sizes are offered only in VersionTPV 2. The combo is filled from the article's
                ' size group, and its first entry is preselected.
                If UsarTallas And VersionTPV = 2 Then
                    PanelTalla.Visible = True
                    ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "'", cmbTalla, "")
                    If cmbTalla.Items.Count > 0 Then cmbTalla.SelectedIndex = 0
                End If
                ' Containers are offered only in VersionTPV 3. The first container is preselected,
                ' and its text becomes the filter UltimoPrecio applies to container codes.
                If UsarEnvases And VersionTPV = 3 Then
                    PanelEnvase.Visible = True
                    ComboSQL3("SELECT CodEnvase FROM Envases WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", cmbEnvase, "")
                    If cmbEnvase.Items.Count > 0 Then cmbEnvase.SelectedIndex = 0
                End If
            Else
                ' Article not found: the flags and labels are reset, but UsarPrecios and the size,
                ' container and weight panels keep their previous state.
                GrupoTallas = ""
                UsarEnvases = False
                UsarTallas = False
                lblCdArticulo.Text = ""
                lblCodArtPrecios.Text = ""
                lblNomArtPrecios.Text = ""
            End If
        Else
            UsarTallas = False
            UsarEnvases = False
            GrupoTallas = ""
            lblCdArticulo.Text = ""
            lblCodArtPrecios.Text = ""
            lblNomArtPrecios.Text = ""
        End If
    End Sub

#Region " Controles "

#End Region

End Class
