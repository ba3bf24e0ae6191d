' Resolves a code typed into txtCodArticulo to an article, shows the article's last purchase
' price, and displays and validates per-warehouse stock for it. On Enter, the handler tries up to
' three lookups in turn and fills the shared BuscaArticulo record. It then copies the result into
' txtCodArticulo and lblCodArticulo, calls UltimoPrecio, and clears BuscaArticulo again.
' lblCodArticulo.Text is the article key that UltimoPrecio and TablaStock read, so it must be set
' before either runs. TablaStock chooses between the tbAlmacenes grid and single-row label panels
' based on VersionTPV, UsarTallas and UsarEnvases. CalculaStock and CompruebaAlmacenes work on the
' grid's cells.
Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region


    ''' <summary>
    ''' Only Enter is acted on, and marking it handled keeps the key from being processed further by
    ''' the textbox.
    ''' </summary>
    Private Sub txtCodArticulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodArticulo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True

            Dim Tabla As New DataSet

            ' A non-empty code is searched in three places, stopping at the first hit:
            ' Articulos.CodigoBarras, then CodigosBarras, then the per-size CodigosBarrasT. Each
            ' match is case-insensitive through UPPER, and single quotes are doubled so the text
            ' stays inside the SQL literal. An empty code opens the search dialog instead.
            If txtCodArticulo.Text <> "" Then
                'Codigo Propio
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Tabla)

                ' If several articles share the code, only the first returned row is used.
                If Tabla.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                    BuscaArticulo.Familia = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                    BuscaArticulo.Marca = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    ' In this branch the matched value goes into CodPropio and CodBarras stays
                    ' empty, so the textbox later shows this code through the CodPropio path.
                    BuscaArticulo.CodPropio = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                    BuscaArticulo.CodBarras = ""
                Else
                    'Codigo Barras
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,CodigosBarras.CodigoBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE UPPER(CodigosBarras.CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Tabla)

                    If Tabla.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                        BuscaArticulo.Nombre = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                        BuscaArticulo.Familia = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                        BuscaArticulo.Marca = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.CodBarras = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                        BuscaArticulo.CodPropio = ""
                    Else
                        'Codigo Barras con tallas
                        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarTallas,Articulos.GrupoTallas as GrupoTallas,CodigosBarrasT.Talla as Talla,CodigosBarrasT.CodBarras as CodBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE UPPER(CodigosBarrasT.CodBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Tabla)

                        If Tabla.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                            BuscaArticulo.Nombre = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                            BuscaArticulo.Familia = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                            BuscaArticulo.Marca = ExtraeCampo(Tabla.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                            ' These columns are read by alias because this query adds UsarTallas
                            ' at index 4, which shifts the later column positions.
                            BuscaArticulo.GrupoTallas = ExtraeCampo(Tabla.Tables(0).Rows(0).Item("GrupoTallas"), "", "dd/MM/yy")
                            BuscaArticulo.Talla = ExtraeCampo(Tabla.Tables(0).Rows(0).Item("Talla"), "", "dd/MM/yy")
                            BuscaArticulo.CodBarras = ExtraeCampo(Tabla.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy")
                            BuscaArticulo.CodPropio = ""
                        Else
                            ' With no match in any table every field is emptied, so the display
                            ' block below is skipped and only the message is shown.
                            BuscaArticulo.CodArticulo = ""
                            BuscaArticulo.Nombre = ""
                            BuscaArticulo.Familia = ""
                            BuscaArticulo.Marca = ""
                            BuscaArticulo.GrupoTallas = ""
                            BuscaArticulo.Talla = ""
                            BuscaArticulo.CodBarras = ""
                            BuscaArticulo.CodPropio = ""
                            If txtCodArticulo.Text <> "" Then
                                MsgBox("No existe el Articulo Especificado", MsgBoxStyle.Information)
                                SetFocus2(txtCodArticulo)
                            End If
                        End If
                    End If
                End If
            Else
                ' For an empty code a modal search dialog opens, with catalogue-excluded articles
                ' turned off. Once it closes, the block below acts on whatever BuscaArticulo then
                ' holds.
                Dim f As New frmBusArt1
                f.Owner = Me
                f.Descatalogados = False
                f.ShowDialog()
            End If

            ' The textbox is rewritten with the barcode when there is one, else with the own code.
            ' For example, a hit in CodigosBarrasT replaces the typed text with that table's
            ' CodBarras value.
            If BuscaArticulo.CodArticulo <> "" Then
                'Introducir el Codigo de Barras en el textbox en lugar del Propio
                If BuscaArticulo.CodBarras <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodBarras
                Else
                    txtCodArticulo.Text = BuscaArticulo.CodPropio
                End If
                lblCodArticulo.Text = BuscaArticulo.CodArticulo

                ' The size combo is only synced when the size panel is showing, has entries, and
                ' the match carried a size. FindStringExact returns -1 when there is no exact
                ' entry, which clears the selection.
                If (PanelTalla.Visible And cmbTalla.Items.Count > 0 And BuscaArticulo.Talla <> "") Then
                    cmbTalla.SelectedIndex = cmbTalla.FindStringExact(BuscaArticulo.Talla)
                End If

                ' Must come after lblCodArticulo is set, because UltimoPrecio builds its queries
                ' from that label.
                UltimoPrecio()
            End If

            ' BuscaArticulo is shared, so it is reset after every Enter to keep a stale result
            ' from being picked up by the next lookup.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
            BuscaArticulo.CodBarras = ""
            BuscaArticulo.CodPropio = ""
        End If
    End Sub

    ''' <summary>
    ''' Finds the newest delivery-note line date and the newest invoice line date for the article in
    ''' lblCodArticulo, then fills txtPrecio from the newer source. The envase is part of the match
    ''' only when VersionTPV is 3 and UsarEnvases is set. Otherwise only lines whose CodEnvase is
    ''' null or empty are considered.
    ''' </summary>
    Private Sub UltimoPrecio()
        Dim Data As New DataSet
        Dim r As DataRow
        Dim DateAlb As DateTime
        Dim DateFra As DateTime

        ' Max without GROUP BY returns one row even when nothing matches, with a null value, so
        ' the loop runs exactly once. The 01/01/00 date is handed to ExtraeCampo3 as its second
        ' argument.
        ConsultaSQL("SELECT Max(Albaranes.Fecha) as FechaAlb FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie WHERE AlbaranesLineas.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(AlbaranesLineas.CodEnvase,'')='" & Replace(IIf(VersionTPV = 3 And UsarEnvases, cmbEnvase.Text, ""), "'", "''") & "'", Data)
        If Data.Tables(0).Rows.Count > 0 Then
            For Each r In Data.Tables(0).Rows
                DateAlb = ExtraeCampo3(r.Item(0), CDate("01/01/00"))
            Next
        Else
            DateAlb = CDate("01/01/00")
        End If

        ' Same filters as the delivery-note query, applied to invoice detail lines and invoice
        ' dates.
        ConsultaSQL("SELECT Max(FacturasPro.Fecha) FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie WHERE DetalleFacturasPro.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' and isnull(DetalleFacturasPro.CodEnvase,'')='" & Replace(IIf(VersionTPV = 3 And UsarEnvases, cmbEnvase.Text, ""), "'", "''") & "'", Data)
        If Data.Tables(0).Rows.Count > 0 Then
            For Each r In Data.Tables(0).Rows
                DateFra = ExtraeCampo3(r.Item(0), CDate("01/01/00"))
            Next
        Else
            DateFra = CDate("01/01/00")
        End If

        ' The comparison is strict, so equal dates go to the invoice branch. For example, both
        ' dates at 10/03/24 12:00:00 give the invoice price.
        If DateAlb > DateFra Then
            ' The line is found by matching the exact timestamp formatted as dd/MM/yy HH:mm:ss. If
            ' several lines share that timestamp, the loop leaves the price of the last row read.
            ' With no row the price box is emptied.
            ConsultaSQL("SELECT AlbaranesLineas.Precio,Albaranes.Fecha,Proveedores.Nombre FROM AlbaranesLineas LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran AND AlbaranesLineas.Serie=Albaranes.Serie LEFT OUTER JOIN Proveedores ON Albaranes.CodProveedor=Proveedores.NProveedor WHERE AlbaranesLineas.CodArticulo='" & Replace(Me.lblCodArticulo.Text, "'", "''") & "' AND Albaranes.Fecha='" & Format(DateAlb, "dd/MM/yy HH:mm:ss") & "' AND isnull(AlbaranesLineas.CodEnvase,'')='" & Replace(IIf(VersionTPV = 3 And UsarEnvases, cmbEnvase.Text, ""), "'", "''") & "'", Data)
            If Data.Tables(0).Rows.Count > 0 Then
                For Each r In Data.Tables(0).Rows
                    ' The price is formatted with the DecimCompra pattern before display.
                    txtPrecio.Text = Format(ExtraeCampo(r.Item(0), 0, "dd/MM/yy"), DecimCompra)
                Next
            Else
                txtPrecio.Text = ""
            End If
        Else
            ' Mirrors the delivery-note branch, reading PrecioUni from the invoice line that
            ' carries the newest invoice date.
            ConsultaSQL("SELECT DetalleFacturasPro.PrecioUni FROM DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON DetalleFacturasPro.Codigo=FacturasPro.Codigo AND DetalleFacturasPro.Serie=FacturasPro.Serie LEFT OUTER JOIN Proveedores ON FacturasPro.Proveedor=Proveedores.NProveedor WHERE DetalleFacturasPro.CodArticulo='" & Replace(Me.lblCodArticulo.Text, "'", "''") & "' AND FacturasPro.Fecha='" & Format(DateFra, "dd/MM/yy HH:mm:ss") & "' AND isnull(DetalleFacturasPro.CodEnvase,'')='" & Replace(IIf(VersionTPV = 3 And UsarEnvases, cmbEnvase.Text, ""), "'", "''") & "'", Data)
            If Data.Tables(0).Rows.Count > 0 Then
                For Each r In Data.Tables(0).Rows
                    txtPrecio.Text = Format(ExtraeCampo(r.Item(0), 0, "dd/MM/yy"), DecimCompra)
                Next
            Else
                txtPrecio.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes column 4 of the grid's current row from columns 2 and 3. With both numeric, 10
    ''' and 4 give 6. With only column 2 numeric its value is copied. With only column 3 numeric, 4
    ''' gives -4. With neither numeric, column 4 is left unchanged.
    ''' </summary>
    Private Sub CalculaStock()
        If IsNumeric(tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 2)) Then
            If IsNumeric(tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 3)) Then
                Dim dif As Double
                ' The IsNumeric checks above ensure both cell strings can be converted implicitly
                ' for the subtraction.
                dif = tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 2) - tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 3)
                tbAlmacenes.set_TextMatrix(tbAlmacenes.Row, 4, dif)
            Else
                tbAlmacenes.set_TextMatrix(tbAlmacenes.Row, 4, tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 2))
            End If
        Else
            If IsNumeric(tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 3)) Then
                tbAlmacenes.set_TextMatrix(tbAlmacenes.Row, 4, tbAlmacenes.get_TextMatrix(tbAlmacenes.Row, 3) * -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once when the grid has only its header row. Otherwise it walks every data
    ''' row: column 1 must name a warehouse that exists in Almacenes and must not repeat an earlier
    ''' row, and every other column must be numeric. The first failure returns False.
    ''' </summary>
    Private Function CompruebaAlmacenes() As Boolean
        If tbAlmacenes.Rows < 2 Then
            CompruebaAlmacenes = True
            Exit Function
        End If

        ' m records the warehouse names already seen, indexed by grid row number. The duplicate
        ' scan covers indexes 1 to 99.
        Dim x As DataSet, m(99) As String
        Dim i As Integer, j As Integer, k As Integer

        For i = 1 To tbAlmacenes.Rows - 1
            For j = 1 To tbAlmacenes.Cols - 1
                If j = 1 Then
                    'Comprobar que existe el almacen
                    ConsultaSQL("SELECT Codigo FROM Almacenes WHERE Nombre='" & Replace(tbAlmacenes.get_TextMatrix(i, j), "'", "''") & "'", x)
                    If x.Tables(0).Rows.Count < 1 Then
                        CompruebaAlmacenes = False
                        Exit Function
                    End If
                    'Comprobar que el almacén no está duplicado
                    For k = 1 To 99
                        ' The scan runs before this row's name is stored in m, so a row never
                        ' matches itself.
                        If m(k) = tbAlmacenes.get_TextMatrix(i, j) Then
                            CompruebaAlmacenes = False
                            Exit Function
                        End If
                    Next
                    m(i) = tbAlmacenes.get_TextMatrix(i, j)
                Else
                    ' IsNumeric is False for an empty string, so a blank quantity cell fails the
                    ' check.
                    If Not IsNumeric(tbAlmacenes.get_TextMatrix(i, j)) Then
                        CompruebaAlmacenes = False
                        Exit Function
                    End If
                End If
            Next
        Next

        CompruebaAlmacenes = True
    End Function

    'Este procedimiento visualiza las tablas de stock
    Public Sub TablaStock()
        ' Chooses one of four layouts. With version 2 and sizes, labels show one warehouse and the
        ' selected size. With version 2 and no sizes, the grid lists every warehouse. With version
        ' 3 and envases, labels show one warehouse and the selected envase. Any other case uses
        ' the grid with all filters.
        Dim s As New DataSet, r As DataRow

        If Comun.VersionTPV = 2 Then
            ' When UsarTallas is False, the Else branch below sets these same controls again.
            tbAlmacenes.Visible = Not UsarTallas
            PanelTallas.Visible = UsarTallas
            PanelEnvases.Visible = Not UsarTallas
            lblGrupoTallas.Text = GrupoTallas

            If UsarTallas Then
                ' The row is limited to the warehouse chosen in cbAlmacen. The size filter uses
                ' the combo text only when an item is selected, otherwise it matches stock rows
                ' whose size is null or empty.
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as Cantidad,Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(Me.lblCodArticulo.Text, "'", "''") & _
                        "' and CodAlmacen='" & Replace(LeerAlmacen(cbAlmacen.Text), "'", "''") & _
                        "' and isnull(GrupoTallas,'')='" & Replace(GrupoTallas, "'", "''") & _
                        "' and isnull(Talla,'')='" & Replace(IIf(UsarTallas And cmbTalla.SelectedIndex >= 0, cmbTalla.Text, ""), "'", "''") & "'", s)

                If s.Tables(0).Rows.Count > 0 Then
                    lblCodAlmacen.Text = LeerAlmacen(cbAlmacen.Text)
                    lblAlmacen.Text = cbAlmacen.Text
                    lblTalla.Text = cmbTalla.Text
                    ' If more than one stock row matches, the labels end up showing the last one.
                    For Each r In s.Tables(0).Rows
                        lblCantidad.Text = ExtraeCampo(r("Cantidad"), 0, "dd/MM/yy")
                        lblMinimo.Text = ExtraeCampo(r("Minimo"), 0, "dd/MM/yy")
                        lblDiferencia.Text = ExtraeCampo(r("Diferencia"), 0, "dd/MM/yy")
                    Next
                Else
                    lblCodAlmacen.Text = ""
                    lblAlmacen.Text = ""
                    lblTalla.Text = ""
                    lblCantidad.Text = ""
                    lblMinimo.Text = ""
                    lblDiferencia.Text = ""
                End If
            Else
                tbAlmacenes.Visible = True
                PanelTallas.Visible = False
                PanelEnvases.Visible = False
                lblGrupoTallas.Text = ""
                ' Diferencia is computed in SQL with nulls counted as 0. For example, a null
                ' quantity and a minimum of 5 give -5.
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as [Stock Act.],Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(Me.lblCodArticulo.Text, "'", "''") & _
                            "' and isnull(GrupoTallas,'')='" & Replace(GrupoTallas, "'", "''") & _
                            "' and isnull(Talla,'')='" & Replace(IIf(UsarTallas And cmbTalla.SelectedIndex >= 0, cmbTalla.Text, ""), "'", "''") & "'", s)
                ' The grid is filled from the query result, then the DataSet's data is cleared.
                TablaData(s, tbAlmacenes, 0)
                s.Clear()
            End If
        Else
            'Para la versión 3 con envases, el envase es como una talla
            If Comun.VersionTPV = 3 And UsarEnvases Then
                ' The grid and size panel keep whatever visibility they already had. Only the
                ' envase panel is shown.
                PanelEnvases.Visible = True
                ' As in the size layout, the envase filter uses the combo text only when an item
                ' is selected, else it matches a null or empty CodEnvase.
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as Cantidad,Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & _
                        "' and CodAlmacen='" & Replace(LeerAlmacen(cbAlmacen.Text), "'", "''") & "' and isnull(CodEnvase,'')='" & Replace(IIf(UsarEnvases And cmbEnvase.SelectedIndex >= 0, cmbEnvase.Text, ""), "'", "''") & "'", s)

                If s.Tables(0).Rows.Count > 0 Then
                    ' Only filled when a stock row exists, so an empty panel means no stock record
                    ' for this warehouse and envase.
                    lblCodAlmEnvase.Text = LeerAlmacen(cbAlmacen.Text)
                    lblNomAlmEnvase.Text = cbAlmacen.Text
                    lblCodEnvase.Text = cmbEnvase.Text
                    For Each r In s.Tables(0).Rows
                        lblCantEnvase.Text = ExtraeCampo(r("Cantidad"), 0, "dd/MM/yy")
                        lblMinEnvase.Text = ExtraeCampo(r("Minimo"), 0, "dd/MM/yy")
                        lblDifEnvase.Text = ExtraeCampo(r("Diferencia"), 0, "dd/MM/yy")
                    Next
                Else
                    lblCodAlmEnvase.Text = ""
                    lblNomAlmEnvase.Text = ""
                    lblCodEnvase.Text = ""
                    lblCantEnvase.Text = ""
                    lblMinEnvase.Text = ""
                    lblDifEnvase.Text = ""
                End If
            Else
                ' Also reached for version 3 without envases. The grid lists every warehouse,
                ' filtered by size group, selected size and selected envase, each falling back to
                ' null or empty when not in use.
                tbAlmacenes.Visible = True
                PanelTallas.Visible = False
                PanelEnvases.Visible = False
                lblGrupoTallas.Text = ""
                lblCodEnvase.Text = ""
                ConsultaSQL("SELECT Almacenes.Nombre AS Almacen,Stock.Cantidad as [Stock Act.],Stock.CantidadMin as Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia FROM Stock INNER JOIN  Almacenes ON Stock.CodAlmacen = Almacenes.Codigo WHERE CodArticulo='" & Replace(Me.lblCodArticulo.Text, "'", "''") & _
                            "' and isnull(GrupoTallas,'')='" & Replace(GrupoTallas, "'", "''") & _
                            "' and isnull(Talla,'')='" & Replace(IIf(UsarTallas And cmbTalla.SelectedIndex >= 0, cmbTalla.Text, ""), "'", "''") & "' and isnull(CodEnvase,'')='" & Replace(IIf(UsarEnvases And cmbEnvase.SelectedIndex >= 0, cmbEnvase.Text, ""), "'", "''") & "'", s)
                TablaData(s, tbAlmacenes, 0)
                s.Clear()
            End If
        End If
    End Sub

End Class
