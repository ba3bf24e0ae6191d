' Fills the purchase-entry part of the order form from the database. When an article code is
' typed, the form shows the article's name, costs, taxes, margin and sale price, and stores its
' size, container, weight and price-list flags in form-level fields. UltimoPrecio reads those
' flags, chiefly UsarEnvases and UsarPrecios, to propose a purchase price from whichever is newer:
' the latest delivery note or the latest supplier invoice for the article. If neither gives a
' line, it falls back to the article record. CargarPrecioArticulo takes price and sale price from
' one price-list entry, and SeleccionaAlmacen returns a warehouse name. Every query runs through
' ConsultaSQL into a DataSet and reads Tables(0), with single quotes doubled in the text it
' embeds.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proposes a purchase price for the article in lblCodArticulo. It first finds the newest
    ''' delivery-note date and the newest supplier-invoice date. It then fills txtPrecio, txtPeso
    ''' and txtPrecioGramo from a line carrying the newer date. If no such line exists, it uses the
    ''' article's own cost or its latest price-list entry.
    ''' </summary>
    Private Sub UltimoPrecio()
        Dim mDatos As New DataSet
        Dim irow3 As DataRow
        ' Both dates are filled by the first two queries before they are compared.
        Dim FechaAlb, FechaFac As Date

        ' Max() over an aggregate returns one row even when nothing matches; that row then holds
        ' NULL and goes to ExtraeCampo3 together with 01/01/00. The container filter uses
        ' cmbEnvase only when VersionTPV is 3 and the article uses containers. Otherwise it
        ' compares against '', so only lines whose CodEnvase is NULL or empty count.
        ConsultaSQL("SELECT Max(Albaranes.Fecha) as FechaAlb FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(AlbaranesLineas.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", mDatos)
        If mDatos.Tables(0).Rows.Count > 0 Then
            For Each irow3 In mDatos.Tables(0).Rows
                FechaAlb = ExtraeCampo3(irow3(0), CDate("01/01/00"))
            Next
        Else
            FechaAlb = CDate("01/01/00")
        End If
        ' Same lookup against supplier invoices. The same mDatos is reused, so the delivery-note
        ' result has already been read into FechaAlb.
        ConsultaSQL("SELECT Max(FacturasPro.Fecha) FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(DetalleFacturasPro.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", mDatos)
        If mDatos.Tables(0).Rows.Count > 0 Then
            For Each irow3 In mDatos.Tables(0).Rows
                FechaFac = ExtraeCampo3(irow3(0), CDate("01/01/00"))
            Next
        Else
            FechaFac = CDate("01/01/00")
        End If

        ' The comparison is strict, so a tie goes to the invoice branch. Example: with no history,
        ' both dates are 01/01/00 and the invoice branch runs. Unless an invoice carries that
        ' date, it finds no line and drops to the article record.
        If FechaAlb > FechaFac Then
            ' Fetches the delivery lines whose header date equals FechaAlb, formatted down to the
            ' second. When several lines share that date, the loop leaves the last row's values in
            ' the boxes.
            ConsultaSQL("SELECT AlbaranesLineas.Precio,Albaranes.Fecha,AlbaranesLineas.UsarPeso as UsarPeso,AlbaranesLineas.CostePeso as CostePeso,AlbaranesLineas.Peso as Peso FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND Albaranes.Fecha='" & Format(FechaAlb, "dd/MM/yy HH:mm:ss") & "' AND isnull(AlbaranesLineas.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", mDatos)
            If mDatos.Tables(0).Rows.Count > 0 Then
                For Each irow3 In mDatos.Tables(0).Rows
                    txtPrecio.Text = ExtraeCampo(irow3(0), "", "dd/MM/yy")
                    ' Weight and per-gram cost are shown only in version 4 and only when that line
                    ' is flagged UsarPeso. In every other case both boxes are emptied so stale
                    ' values do not remain.
                    If ExtraeCampo(irow3("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4 Then
                        txtPeso.Text = ExtraeCampo(irow3("Peso"), "", "dd/MM/yy")
                        txtPrecioGramo.Text = ExtraeCampo(irow3("CostePeso"), "", "dd/MM/yy")
                    Else
                        txtPeso.Text = ""
                        txtPrecioGramo.Text = ""
                    End If
                Next
            Else
                ' Fallback when no dated line matched. This query filters by article only, not by
                ' container. Column 0 is CosteR, the cost read in the non-price-list branch.
                ConsultaSQL("SELECT Articulos.CosteR,Articulos.UsarPeso as UsarPeso,Articulos.UsarPrecios as UsarPrecios,Articulos.CostePeso as CostePeso,Articulos.Peso as Peso FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", mDatos)
                If mDatos.Tables(0).Rows.Count > 0 Then
                    For Each irow3 In mDatos.Tables(0).Rows
                        ' Articles using a price list take the entry with the highest Indice. If
                        ' that list is empty, the three boxes keep whatever they held before.
                        If ExtraeCampo(irow3("UsarPrecios"), False, "dd/MM/yy") Then
                            Dim mDatos2 As New DataSet
                            Dim irow4 As DataRow
                            ConsultaSQL("SELECT TOP 1 * FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' ORDER BY Indice DESC", mDatos2)
                            If mDatos2.Tables(0).Rows.Count > 0 Then
                                For Each irow4 In mDatos2.Tables(0).Rows
                                    txtPrecio.Text = ExtraeCampo(irow4("BaseImpCompra"), "", "dd/MM/yy")
                                    If ExtraeCampo(irow4("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4 Then
                                        txtPeso.Text = ExtraeCampo(irow4("Peso"), "", "dd/MM/yy")
                                        txtPrecioGramo.Text = ExtraeCampo(irow4("CosteGramo"), "", "dd/MM/yy")
                                    Else
                                        txtPeso.Text = ""
                                        txtPrecioGramo.Text = ""
                                    End If
                                Next
                            End If
                        Else
                            txtPrecio.Text = ExtraeCampo(irow3(0), "", "dd/MM/yy")
                            If ExtraeCampo(irow3("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4 Then
                                txtPeso.Text = ExtraeCampo(irow3("Peso"), "", "dd/MM/yy")
                                txtPrecioGramo.Text = ExtraeCampo(irow3("CostePeso"), "", "dd/MM/yy")
                            Else
                                txtPeso.Text = ""
                                txtPrecioGramo.Text = ""
                            End If
                        End If
                    Next
                Else
                    ' Only the price is cleared here; the weight boxes keep their previous
                    ' contents.
                    txtPrecio.Text = ""
                End If
            End If
        Else
            ' Mirror of the delivery-note branch, using the newest supplier invoice's unit price
            ' (column 0, PrecioUni).
            ConsultaSQL("SELECT DetalleFacturasPro.PrecioUni,DetalleFacturasPro.UsarPeso as UsarPeso,DetalleFacturasPro.CostePeso as CostePeso,DetalleFacturasPro.Peso as Peso FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND FacturasPro.Fecha='" & Format(FechaFac, "dd/MM/yy HH:mm:ss") & "' AND isnull(DetalleFacturasPro.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", mDatos)
            If mDatos.Tables(0).Rows.Count > 0 Then
                For Each irow3 In mDatos.Tables(0).Rows
                    txtPrecio.Text = ExtraeCampo(irow3(0), "", "dd/MM/yy")
                    If ExtraeCampo(irow3("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4 Then
                        txtPeso.Text = ExtraeCampo(irow3("Peso"), "", "dd/MM/yy")
                        txtPrecioGramo.Text = ExtraeCampo(irow3("CostePeso"), "", "dd/MM/yy")
                    Else
                        txtPeso.Text = ""
                        txtPrecioGramo.Text = ""
                    End If
                Next
            Else
                ConsultaSQL("SELECT Articulos.CosteR,Articulos.UsarPeso as UsarPeso,Articulos.UsarPrecios as UsarPrecios,Articulos.CostePeso as CostePeso,Articulos.Peso as Peso FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", mDatos)
                If mDatos.Tables(0).Rows.Count > 0 Then
                    For Each irow3 In mDatos.Tables(0).Rows
                        If ExtraeCampo(irow3("UsarPrecios"), False, "dd/MM/yy") Then
                            Dim mDatos2 As New DataSet
                            Dim irow4 As DataRow
                            ConsultaSQL("SELECT TOP 1 * FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' ORDER BY Indice DESC", mDatos2)
                            If mDatos2.Tables(0).Rows.Count > 0 Then
                                For Each irow4 In mDatos2.Tables(0).Rows
                                    txtPrecio.Text = ExtraeCampo(irow4("BaseImpCompra"), "", "dd/MM/yy")
                                    If ExtraeCampo(irow3("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4 Then
                                        txtPeso.Text = ExtraeCampo(irow4("Peso"), "", "dd/MM/yy")
                                        txtPrecioGramo.Text = ExtraeCampo(irow4("CosteGramo"), "", "dd/MM/yy")
                                    Else
                                        txtPeso.Text = ""
                                        txtPrecioGramo.Text = ""
                                    End If
                                Next
                            End If
                        Else
                            txtPrecio.Text = ExtraeCampo(irow3(0), "", "dd/MM/yy")
                            If ExtraeCampo(irow3("UsarPeso"), False, "dd/MM/yy") And VersionTPV = 4 Then
                                txtPeso.Text = ExtraeCampo(irow3("Peso"), "", "dd/MM/yy")
                                txtPrecioGramo.Text = ExtraeCampo(irow3("CostePeso"), "", "dd/MM/yy")
                            Else
                                txtPeso.Text = ""
                                txtPrecioGramo.Text = ""
                            End If
                        End If
                    Next
                Else
                    txtPrecio.Text = ""
                End If
            End If
        End If

        ' When the article uses a price list and the configuration asks for a default margin, that
        ' margin replaces the proposed one whichever branch supplied the price.
        If UsarPrecios And ConfigTPV.BeneficioDef Then

            txtBeneficio.Text = ConfigTPV.Beneficio

        End If

    End Sub
    ''' <summary>
    ''' Loads purchase base and sale price from the price-list entry whose CodPropio is Cod,
    ''' formatted with DecimCompra and DecimVenta. Cod is kept in txtPrecio.Tag so the chosen entry
    ''' can be recovered later. If no entry matches, nothing on the form changes.
    ''' </summary>
    Private Sub CargarPrecioArticulo(ByVal Cod As String)
        Dim mDatos As New DataSet
        Dim irow3 As DataRow

        ConsultaSQL("SELECT BaseImpCompra,PVP FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' AND CodPropio='" & Replace(Cod, "'", "''") & "'", mDatos)
        If mDatos.Tables(0).Rows.Count > 0 Then
            For Each irow3 In mDatos.Tables(0).Rows

                txtPrecio.Text = Format(ExtraeCampo(irow3("BaseImpCompra"), 0, "dd/MM/yy"), DecimCompra)
                txtPrecio.Tag = Cod
                txtPVP.Text = Format(ExtraeCampo(irow3("PVP"), 0, "dd/MM/yy"), DecimVenta)

                If UsarPrecios And ConfigTPV.BeneficioDef Then

                    txtBeneficio.Text = ConfigTPV.Beneficio

                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the Nombre of the warehouse with the given code, or "" when none exists. With
    ''' duplicate codes, the last row read wins.
    ''' </summary>
    Private Function SeleccionaAlmacen(ByVal CodAlmacen As String) As String
        Dim TotalAlmacen As String
        Dim mDatos As New DataSet
        Dim irow3 As DataRow
        ' Recupera Datos Almacen
        ConsultaSQL("SELECT Nombre " _
                    & " FROM Almacenes " _
                    & " WHERE Codigo='" & Replace(CodAlmacen, "'", "''") & "'", mDatos)
        If mDatos.Tables(0).Rows.Count > 0 Then
            For Each irow3 In mDatos.Tables(0).Rows
                TotalAlmacen = ExtraeCampo(irow3(0), "", "dd/MM/yy")
            Next
        Else
            TotalAlmacen = ""
        End If
        Return TotalAlmacen
    End Function

    ''' <summary>
    ''' Fires on every edit of the code but only looks the article up once the text is exactly 6
    ''' characters long. Any other length clears the article fields and flags.
    ''' </summary>
    Private Sub lblCodArticulo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCodArticulo.TextChanged
        If Len(lblCodArticulo.Text) = 6 Then
            Dim mDatos As New DataSet
            Dim irow3 As DataRow
            ' The CASE picks PVP1, PVP2 or PVP3 according to the article's PrecioActual and
            ' otherwise the plain PVP, so the sale price shown follows the article's active
            ' tariff.
            ConsultaSQL("SELECT UsarTallas,UsarEnvases,GrupoTallas,Nombre,RefFab,CosteR,ImpuestosR,Recargo,Coste,Beneficio,Precio,Impuestos,CASE PrecioActual WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 ELSE PVP END as PVP, UsarPeso as UsarPeso,UsarPrecios as UsarPrecios FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", mDatos)
            If mDatos.Tables(0).Rows.Count > 0 Then
                For Each irow3 In mDatos.Tables(0).Rows
                    ' These flags are form-level and are read later by UltimoPrecio, for example
                    ' UsarEnvases in its container filter.
                    UsarTallas = ExtraeCampo(irow3("UsarTallas"), False, "dd/MM/yy")
                    UsarEnvases = ExtraeCampo(irow3("UsarEnvases"), False, "dd/MM/yy")
                    GrupoTallas = ExtraeCampo(irow3("GrupoTallas"), "", "dd/MM/yy")
                    lblCdArticulo.Text = ExtraeCampo(irow3("Nombre"), "", "dd/MM/yy") & IIf(ConfigTPV.IntroRefFabEntradas, " - " & ExtraeCampo(irow3("RefFab"), "", "dd/MM/yy"), "")
                    lblCodArtPrecios.Text = lblCodArticulo.Text
                    lblNomArtPrecios.Text = lblCdArticulo.Text
                    lblCosteSinIva.Text = Format(ExtraeCampo(irow3("CosteR"), 0, "dd/MM/yy"), DecimCompra)
                    ' 16 and 0 are the values passed for purchase tax and surcharge.
                    lblIvaCompra.Text = SeleccionaIVACompras(ExtraeCampo(irow3("ImpuestosR"), 16, "dd/MM/yy"), ExtraeCampo(irow3("Recargo"), 0, "dd/MM/yy"))
                    lblCosteIvaInc.Text = Format(ExtraeCampo(irow3("Coste"), 0, "dd/MM/yy"), DecimCompra)
                    lblBeneficioPor.Text = Format(ExtraeCampo(irow3("Beneficio"), 0, "dd/MM/yy"), "0.00")
                    ' Margin amount is cost before tax times the percentage. Example: CosteR 10
                    ' and Beneficio 25 give 10 × 0.25 = 2.5, formatted with DecimVenta.
                    If lblBeneficioPor.Text <> 0 Then
                        lblBeneficio.Text = Format(CDbl(lblCosteSinIva.Text) * (CDbl(lblBeneficioPor.Text) / 100), DecimVenta)
                    Else
                        lblBeneficio.Text = 0
                    End If
                    lblPVPSinIva.Text = Format(ExtraeCampo(irow3("Precio"), 0, "dd/MM/yy"), DecimVenta)
                    lblIvaVenta.Text = SeleccionaIVA(ExtraeCampo(irow3("Impuestos"), 16, "dd/MM/yy"), "0")
                    lblPVPIvaInc.Text = Format(ExtraeCampo(irow3("PVP"), 0, "dd/MM/yy"), DecimVenta)

                    ' The editable margin and sale-price boxes start from the article's stored
                    ' values. In version 4 the default margin may still replace the first one
                    ' below.
                    txtBeneficio.Text = lblBeneficioPor.Text
                    txtPVP.Text = lblPVPIvaInc.Text

                    ' Weight handling and price lists apply only to version 4; other versions
                    ' force both off.
                    If VersionTPV = 4 Then
                        PanelPeso.Visible = ExtraeCampo(irow3("UsarPeso"), False, "dd/MM/yy")
                        UsarPrecios = ExtraeCampo(irow3("UsarPrecios"), False, "dd/MM/yy")
                        If UsarPrecios And ConfigTPV.BeneficioDef Then

                            txtBeneficio.Text = ConfigTPV.Beneficio

                        End If
                    Else
                        UsarPrecios = False
                        PanelPeso.Visible = False
                    End If

                Next
                ' The size panel is used only in version 2 and the container panel only in version
                ' 3. Each combo preselects its first entry, so cmbEnvase.Text holds a real
                ' container before UltimoPrecio reads it.
                If UsarTallas And VersionTPV = 2 Then
                    PanelTalla.Visible = True
                    ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "'", cmbTalla, "")
                    If cmbTalla.Items.Count > 0 Then
                        cmbTalla.SelectedIndex = 0
                    End If
                End If
                If UsarEnvases And VersionTPV = 3 Then
                    PanelEnvase.Visible = True
                    ComboSQL3("SELECT CodEnvase FROM Envases WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", cmbEnvase, "")
                    If cmbEnvase.Items.Count > 0 Then
                        cmbEnvase.SelectedIndex = 0
                    End If
                End If
            Else
                ' Code not found: names and size or container flags are reset. Price labels,
                ' UsarPrecios and PanelPeso keep their previous state.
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
End Class
