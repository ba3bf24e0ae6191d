' Handles article entry on this form: resolving warehouse names and codes, totalling a line,
' identifying the article typed or picked, and prefilling its most recent supplier price. Pressing
' Enter in the code box runs a chain of lookups that fill the shared BuscaArticulo record, or
' opens the search dialog when the box is empty. The chosen article code is copied to
' lblCodArticulo, which UltimoPrecio then reads to write txtPrecio. BuscaArticulo is shared
' between this form and the search dialog, so each entry path clears it after use. All SQL is
' built by concatenation, with single quotes doubled in every user value.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the code of the warehouse with exactly this name, or an empty string when no row
    ''' matches.
    ''' </summary>
    Private Function LeerAlmacen(ByVal NomAlmacen As String) As String
        Dim Datos As New DataSet
        Dim Resul As String
        ' Doubling single quotes keeps a name such as O'Brien from ending the SQL literal early.
        ConsultaSQL("SELECT Codigo FROM Almacenes WHERE Nombre='" & Replace(NomAlmacen, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            ' If several warehouses share the name, the loop leaves the last row's code in Resul.
            For Each row As DataRow In Datos.Tables(0).Rows
                Resul = ExtraeCampo(row.Item(0))
            Next
        Else
            Resul = ""
        End If
        Return Resul
    End Function

    ''' <summary>
    ''' Shows the line total in lblTotalConcepto, or blanks it unless both quantity and price are
    ''' numeric; discounts are optional.
    ''' </summary>
    Private Sub CalcularConcepto()
        If IsNumeric(txtCantidad.Text) And IsNumeric(txtPrecio.Text) Then
            Dim importe As Double
            Dim Cantidad As Double
            Dim Precio As Double
            Dim Dto1 As Double
            Dim Dto2 As Double
            ' Relies on implicit String to Double conversion, which is safe here because IsNumeric
            ' was checked first.
            Cantidad = txtCantidad.Text
            Precio = txtPrecio.Text
            ' A blank or non-numeric discount box counts as 0 rather than blanking the total.
            If IsNumeric(txtDto1.Text) Then
                Dto1 = CDbl(txtDto1.Text)
            Else
                Dto1 = 0
            End If
            If IsNumeric(txtDto2.Text) Then
                Dto2 = CDbl(txtDto2.Text)
            Else
                Dto2 = 0
            End If
            ' The two discounts are added, not compounded: quantity 10, price 5, discounts 10 and
            ' 5 give 50 × (1 − 15/100) = 42.5, not 50 × 0.9 × 0.95 = 42.75.
            importe = Cantidad * Precio * (1 - (Dto1 + Dto2) / 100)
            lblTotalConcepto.Text = Format(importe, DecimCompra)
        Else
            lblTotalConcepto.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Inverse of LeerAlmacen: returns the name for a warehouse code, the last matching row
    ''' winning, or an empty string when none matches.
    ''' </summary>
    Private Function SeleccionaAlmacen(ByVal CodAlmacen As String) As String
        Dim Datos As New DataSet
        ConsultaSQL("SELECT Nombre  FROM Almacenes  WHERE Codigo='" & Replace(CodAlmacen, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Row As DataRow In Datos.Tables(0).Rows
                SeleccionaAlmacen = ExtraeCampo(Row.Item(0))
            Next
        Else
            SeleccionaAlmacen = ""
        End If
    End Function

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' Opens the article search dialog modally, then reads the shared BuscaArticulo record it
    ''' leaves behind; a non-empty CodArticulo means an article was chosen.
    ''' </summary>
    Sub BuscarArticulo()
        Dim DlgBusArt As New frmBusArt1
        DlgBusArt.Owner = Me
        DlgBusArt.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            lblCodArticulo.Text = BuscaArticulo.CodArticulo
            ' Only version 4 with prices enabled loads the price entry carried in CodPrecio.
            If VersionTPV = 4 And UsarPrecios Then CargarPrecioArticulo(BuscaArticulo.CodPrecio)
        End If
        ' Cleared so a later lookup cannot mistake this choice for a new one.
        BuscaArticulo.CodArticulo = ""
        SetFocus2(txtCantidad)
    End Sub

    ''' <summary>
    ''' On Enter, tries the typed text against several code columns in a fixed order and takes the
    ''' first row of the first query that returns anything; matching ignores case through UPPER on
    ''' both sides.
    ''' </summary>
    Private Sub txtCodArticulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodArticulo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the key as handled so Enter does nothing else in the text box.
            e.Handled = True
            Dim Datos As New DataSet
            Dim CodArticuloV As String
            Dim encontrado As Boolean
            encontrado = False
            CodArticuloV = ""
            ' An empty box skips the lookups and opens the search dialog instead (further down).
            If txtCodArticulo.Text <> "" Then
                ' Stage one matches the article's own CodigoBarras column; that value is stored in
                ' CodPropio, not CodBarras, which decides what is written back to the box later.
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(Datos.Tables(0).Rows(0).Item(0))
                    BuscaArticulo.Nombre = ExtraeCampo(Datos.Tables(0).Rows(0).Item(1))
                    BuscaArticulo.Familia = ExtraeCampo(Datos.Tables(0).Rows(0).Item(2))
                    BuscaArticulo.Marca = ExtraeCampo(Datos.Tables(0).Rows(0).Item(3))
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    BuscaArticulo.CodPropio = ExtraeCampo(Datos.Tables(0).Rows(0).Item(4))
                    BuscaArticulo.CodBarras = ""
                    BuscaArticulo.CodPrecio = ""
                Else
                    ' Stage two matches the extra barcodes in CodigosBarras; here the matched code
                    ' goes into CodBarras.
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,CodigosBarras.CodigoBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE UPPER(CodigosBarras.CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Datos)
                    If Datos.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(Datos.Tables(0).Rows(0).Item(0))
                        BuscaArticulo.Nombre = ExtraeCampo(Datos.Tables(0).Rows(0).Item(1))
                        BuscaArticulo.Familia = ExtraeCampo(Datos.Tables(0).Rows(0).Item(2))
                        BuscaArticulo.Marca = ExtraeCampo(Datos.Tables(0).Rows(0).Item(3))
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.CodBarras = ExtraeCampo(Datos.Tables(0).Rows(0).Item(4))
                        BuscaArticulo.CodPropio = ""
                        BuscaArticulo.CodPrecio = ""
                    Else
                        ' Stage three matches size barcodes in CodigosBarrasT, the only stage that
                        ' fills GrupoTallas and Talla so a size can be preselected below.
                        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarTallas,Articulos.GrupoTallas as GrupoTallas,CodigosBarrasT.Talla as Talla,CodigosBarrasT.CodBarras as CodBarras,Articulos.UsarPeso as UsarPeso FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE UPPER(CodigosBarrasT.CodBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Datos)
                        If Datos.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(Datos.Tables(0).Rows(0).Item(0))
                            BuscaArticulo.Nombre = ExtraeCampo(Datos.Tables(0).Rows(0).Item(1))
                            BuscaArticulo.Familia = ExtraeCampo(Datos.Tables(0).Rows(0).Item(2))
                            BuscaArticulo.Marca = ExtraeCampo(Datos.Tables(0).Rows(0).Item(3))
                            BuscaArticulo.GrupoTallas = ExtraeCampo(Datos.Tables(0).Rows(0).Item("GrupoTallas"))
                            BuscaArticulo.Talla = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Talla"))
                            BuscaArticulo.CodBarras = ExtraeCampo(Datos.Tables(0).Rows(0).Item("CodBarras"))
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                            ' The second argument of ExtraeCampo gives False when the column is
                            ' empty, so UsarPeso is always a Boolean.
                            BuscaArticulo.UsarPeso = ExtraeCampo(Datos.Tables(0).Rows(0).Item("UsarPeso"), False)
                        Else
                            ' Stage four matches own codes in PreciosArticulos; the matched code
                            ' becomes CodPrecio, which selects a price entry later.
                            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,PreciosArticulos.CodPropio,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Datos)
                            If Datos.Tables(0).Rows.Count > 0 Then
                                BuscaArticulo.CodArticulo = ExtraeCampo(Datos.Tables(0).Rows(0).Item(0))
                                BuscaArticulo.Nombre = ExtraeCampo(Datos.Tables(0).Rows(0).Item(1))
                                BuscaArticulo.Familia = ExtraeCampo(Datos.Tables(0).Rows(0).Item(2))
                                BuscaArticulo.Marca = ExtraeCampo(Datos.Tables(0).Rows(0).Item(3))
                                BuscaArticulo.GrupoTallas = ""
                                BuscaArticulo.Talla = ""
                                BuscaArticulo.CodBarras = ""
                                BuscaArticulo.CodPropio = ""
                                BuscaArticulo.CodPrecio = ExtraeCampo(Datos.Tables(0).Rows(0).Item(4))
                                BuscaArticulo.UsarPrecios = ExtraeCampo(Datos.Tables(0).Rows(0).Item(5))
                            Else
                                ' Last stage matches the RefFab reference; as in stage one,
                                ' Articulos.CodigoBarras is stored in CodPropio.
                                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras,Articulos.UsarPeso as UsarPeso FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE UPPER(RefFab)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Datos)
                                If Datos.Tables(0).Rows.Count > 0 Then
                                    BuscaArticulo.CodArticulo = ExtraeCampo(Datos.Tables(0).Rows(0).Item(0))
                                    BuscaArticulo.Nombre = ExtraeCampo(Datos.Tables(0).Rows(0).Item(1))
                                    BuscaArticulo.Familia = ExtraeCampo(Datos.Tables(0).Rows(0).Item(2))
                                    BuscaArticulo.Marca = ExtraeCampo(Datos.Tables(0).Rows(0).Item(3))
                                    BuscaArticulo.GrupoTallas = ""
                                    BuscaArticulo.Talla = ""
                                    BuscaArticulo.CodPropio = ExtraeCampo(Datos.Tables(0).Rows(0).Item(4))
                                    BuscaArticulo.CodBarras = ""
                                    BuscaArticulo.CodPrecio = ""
                                    BuscaArticulo.UsarPeso = ExtraeCampo(Datos.Tables(0).Rows(0).Item("UsarPeso"), False)
                                Else
                                    ' Nothing matched: every field is reset so no value from an
                                    ' earlier lookup carries over, and the user may create an
                                    ' article with the typed code.
                                    BuscaArticulo.CodArticulo = ""
                                    BuscaArticulo.Nombre = ""
                                    BuscaArticulo.Familia = ""
                                    BuscaArticulo.Marca = ""
                                    BuscaArticulo.GrupoTallas = ""
                                    BuscaArticulo.Talla = ""
                                    BuscaArticulo.CodBarras = ""
                                    BuscaArticulo.CodPropio = ""
                                    BuscaArticulo.CodPrecio = ""
                                    BuscaArticulo.UsarPeso = False
                                    If txtCodArticulo.Text <> "" Then
                                        If MsgBox("No existe el Articulo Especificado." & vbCrLf & "¿Desea Crear un nuevo artículo con este codigo?", vbYesNo + vbInformation) = vbYes Then
                                            NuevoArticulo(txtCodArticulo.Text)
                                        End If
                                        ' Focus goes back to the code box whether or not a new
                                        ' article was created.
                                        SetFocus2(txtCodArticulo)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' Descatalogados is set to True here only, so discontinued articles are searchable
                ' from this path but not from BuscarArticulo.
                Dim DlgBusArt As New frmBusArt1
                DlgBusArt.Owner = Me
                DlgBusArt.Descatalogados = True
                DlgBusArt.ShowDialog()
            End If

            ' Writes back the most specific code found, by priority: barcode, then own code, then
            ' (version 4 only) price code; otherwise the box keeps what was typed.
            If BuscaArticulo.CodArticulo <> "" Then
                If BuscaArticulo.CodBarras <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodBarras
                ElseIf BuscaArticulo.CodPropio <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodPropio
                ElseIf VersionTPV = 4 And BuscaArticulo.CodPrecio <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodPrecio
                End If
                lblCodArticulo.Text = BuscaArticulo.CodArticulo
                ' Must follow setting lblCodArticulo, since UltimoPrecio reads the article code
                ' from that label.
                UltimoPrecio()
                If PanelTalla.Visible And cmbTalla.Items.Count > 0 And BuscaArticulo.Talla <> "" Then
                    ' FindStringExact gives −1 when the size is not in the list, which leaves no
                    ' size selected.
                    cmbTalla.SelectedIndex = cmbTalla.FindStringExact(BuscaArticulo.Talla)
                End If
                ' Loads the price entry only when prices are enabled and stage four supplied
                ' CodPrecio.
                If UsarPrecios And BuscaArticulo.CodPrecio <> "" Then CargarPrecioArticulo(BuscaArticulo.CodPrecio)
            End If
            ' The string fields are cleared after every Enter, found or not, so the next lookup or
            ' dialog starts empty.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
            BuscaArticulo.CodBarras = ""
            BuscaArticulo.CodPropio = ""
            BuscaArticulo.CodPrecio = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills txtPrecio with the price from whichever is newer for this article, its latest delivery
    ''' note line or its latest supplier invoice line, then optionally sets the default margin.
    ''' </summary>
    Private Sub UltimoPrecio()
        Dim Datos As New DataSet
        Dim fecha1 As Date
        Dim fecha2 As Date
        ' When VersionTPV is 3 and envases are in use, only lines with the selected envase count;
        ' otherwise only lines with none, since isnull maps a NULL CodEnvase to an empty string.
        ConsultaSQL("SELECT Max(Albaranes.Fecha) as FechaAlb FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(AlbaranesLineas.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Row As DataRow In Datos.Tables(0).Rows
                ' A MAX over no matching lines still returns one row holding NULL, so ExtraeCampo3
                ' gives the fallback date; the Else branch covers an empty table.
                fecha1 = ExtraeCampo3(Row.Item(0), CDate("01/01/00"))
            Next
        Else
            fecha1 = CDate("01/01/00")
        End If
        ConsultaSQL("SELECT Max(FacturasPro.Fecha) FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(DetalleFacturasPro.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Row As DataRow In Datos.Tables(0).Rows
                fecha2 = ExtraeCampo3(Row.Item(0), CDate("01/01/00"))
            Next
        Else
            fecha2 = CDate("01/01/00")
        End If
        ' Strictly later only: on equal dates, including both falling back, the invoice branch
        ' runs.
        If fecha1 > fecha2 Then
            ' Finds the note lines on exactly that date by comparing Fecha to fecha1 formatted as
            ' dd/MM/yy HH:mm:ss, so the match depends on the server reading that text as the same
            ' moment.
            ConsultaSQL("SELECT AlbaranesLineas.Precio,Albaranes.Fecha,Proveedores.Nombre" & _
            " FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie" & _
            " LEFT OUTER JOIN Proveedores ON Albaranes.CodProveedor=Proveedores.NProveedor" & _
            " WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'" & _
            " AND Albaranes.Fecha='" & Format(fecha1, "dd/MM/yy HH:mm:ss") & "'" & _
            " AND isnull(AlbaranesLineas.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                ' With several lines on the same date, the last row's price is what stays in
                ' txtPrecio.
                For Each Row As DataRow In Datos.Tables(0).Rows
                    txtPrecio.Text = Format(ExtraeCampo(Row.Item(0), 0, "dd/MM/yy"), DecimCompra)
                Next
            Else
                ' No line found clears the price instead of keeping the previous article's.
                txtPrecio.Text = ""
            End If
        Else
            ' Same lookup against supplier invoice lines, whose price column is PrecioUni and
            ' whose date is fecha2.
            ConsultaSQL("SELECT DetalleFacturasPro.PrecioUni" & _
            " FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie" & _
            " LEFT OUTER JOIN Proveedores ON FacturasPro.Proveedor=Proveedores.NProveedor" & _
            " WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'" & _
            " AND FacturasPro.Fecha='" & Format(fecha2, "dd/MM/yy HH:mm:ss") & "'" & _
            " AND isnull(DetalleFacturasPro.CodEnvase,'')='" & IIf(VersionTPV = 3 And UsarEnvases, Replace(cmbEnvase.Text, "'", "''"), "") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Row As DataRow In Datos.Tables(0).Rows
                    txtPrecio.Text = Format(ExtraeCampo(Row.Item(0), 0, "dd/MM/yy"), DecimCompra)
                Next
            Else
                txtPrecio.Text = ""
            End If
        End If
        ' Runs whichever branch was taken, overwriting any margin typed earlier with
        ' ConfigTPV.Beneficio.
        If UsarPrecios And ConfigTPV.BeneficioDef Then txtBeneficio.Text = ConfigTPV.Beneficio
    End Sub

End Class
