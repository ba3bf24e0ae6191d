' Resolves whatever is typed or scanned into the article code box when Enter is pressed, turning
' it into an article for the order. Non-empty text is matched case-insensitively against five
' sources in a fixed order: the article's main barcode, extra barcodes, size barcodes, price
' codes, then the manufacturer reference. The first query that returns a row fills the shared
' BuscaArticulo structure from that row. An empty box opens the article search dialog instead.
' When BuscaArticulo ends up with an article code, the box and label are updated, UltimoPrecio is
' called, and the size and price choices are applied, after which BuscaArticulo's text fields are
' cleared for the next lookup.
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    Private Sub txtCodArticulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodArticulo.KeyDown
        ' Only Enter triggers a lookup; any other key passes through untouched.
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps the text box from processing Enter further once the
            ' lookup runs.
            e.Handled = True

            ' The same DataSet is passed to every query in the cascade, and each step decides by
            ' the row count of its Tables(0).
            Dim Rs As New DataSet
            Dim Sql As String
            Dim LlamadoBusqueda As Boolean = False

            Sql = ""

            ' Typed text drives the five-step lookup, while an empty box opens the search dialog
            ' instead.
            If txtCodArticulo.Text <> "" Then
                'Buscar CODIGOBARRA en ARTICULOS
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras " & _
                    "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                    "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                    "WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Rs)

                ' Each query doubles single quotes before embedding the text, so O'Neil is sent as
                ' 'O''Neil'. UPPER on both sides lets "abc123" match a stored "ABC123". Only row 0
                ' is used, so if several articles share a code, the database's row order picks
                ' one.
                If Rs.Tables(0).Rows.Count > 0 Then
                    ' Fields are read by position and therefore depend on the SELECT column order.
                    ' The main barcode in column 4 goes into CodPropio, not CodBarras, and this
                    ' decides which code is written back to the box below.
                    BuscaArticulo.CodArticulo = ExtraeCampo(Rs.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(Rs.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                    BuscaArticulo.Familia = ExtraeCampo(Rs.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                    BuscaArticulo.Marca = ExtraeCampo(Rs.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    BuscaArticulo.CodPropio = ExtraeCampo(Rs.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                    BuscaArticulo.CodBarras = ""
                    BuscaArticulo.CodPrecio = ""
                Else
                    'Buscar en CODIGOSBARRAS
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,CodigosBarras.CodigoBarras " & _
                        "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                        "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                        "LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo " & _
                        "WHERE UPPER(CodigosBarras.CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Rs)

                    ' This is reached only when no article has the text as its main barcode. It
                    ' searches the CodigosBarras table and stores the hit in CodBarras.
                    If Rs.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(Rs.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                        BuscaArticulo.Nombre = ExtraeCampo(Rs.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                        BuscaArticulo.Familia = ExtraeCampo(Rs.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                        BuscaArticulo.Marca = ExtraeCampo(Rs.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.CodBarras = ExtraeCampo(Rs.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                        BuscaArticulo.CodPropio = ""
                        BuscaArticulo.CodPrecio = ""
                    Else
                        'Buscar en CODIGOSBARRAST
                        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca," & _
                            "Articulos.UsarTallas,Articulos.GrupoTallas as GrupoTallas,CodigosBarrasT.Talla as Talla," & _
                            "CodigosBarrasT.CodBarras as CodBarras,Articulos.UsarPeso as UsarPeso " & _
                            "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                            "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                            "LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo " & _
                            "WHERE UPPER(CodigosBarrasT.CodBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Rs)

                        ' In the size-barcode step, GrupoTallas, Talla and CodBarras are read by
                        ' their aliases. Talla is used later to preselect the size.
                        If Rs.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(Rs.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                            BuscaArticulo.Nombre = ExtraeCampo(Rs.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                            BuscaArticulo.Familia = ExtraeCampo(Rs.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                            BuscaArticulo.Marca = ExtraeCampo(Rs.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                            BuscaArticulo.GrupoTallas = ExtraeCampo(Rs.Tables(0).Rows(0).Item("GrupoTallas"), "", "dd/MM/yy")
                            BuscaArticulo.Talla = ExtraeCampo(Rs.Tables(0).Rows(0).Item("Talla"), "", "dd/MM/yy")
                            BuscaArticulo.CodBarras = ExtraeCampo(Rs.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy")
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                        Else
                            'Buscar en PRECIOSARTICULOS
                            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca," & _
                                "PreciosArticulos.CodPropio,Articulos.UsarPrecios " & _
                                "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                                "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                                "LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo " & _
                                "WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Rs)

                            ' The price-code step stores the match in CodPrecio and reads the
                            ' article's UsarPrecios flag with False as the default.
                            If Rs.Tables(0).Rows.Count > 0 Then
                                BuscaArticulo.CodArticulo = ExtraeCampo(Rs.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                                BuscaArticulo.Nombre = ExtraeCampo(Rs.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                                BuscaArticulo.Familia = ExtraeCampo(Rs.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                                BuscaArticulo.Marca = ExtraeCampo(Rs.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                                BuscaArticulo.GrupoTallas = ""
                                BuscaArticulo.Talla = ""
                                BuscaArticulo.CodBarras = ""
                                BuscaArticulo.CodPropio = ""
                                BuscaArticulo.CodPrecio = ExtraeCampo(Rs.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                                BuscaArticulo.UsarPrecios = ExtraeCampo(Rs.Tables(0).Rows(0).Item(5), False, "dd/MM/yy")
                            Else
                                'Buscar en REFFAB
                                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras,Articulos.UsarPeso as UsarPeso " & _
                                    "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                                    "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo " & _
                                    "WHERE UPPER(RefFab)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Rs)

                                ' The last step matches RefFab. As in the first step, the main
                                ' barcode lands in CodPropio, and UsarPeso is read with False as
                                ' the default.
                                If Rs.Tables(0).Rows.Count > 0 Then
                                    BuscaArticulo.CodArticulo = ExtraeCampo(Rs.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                                    BuscaArticulo.Nombre = ExtraeCampo(Rs.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                                    BuscaArticulo.Familia = ExtraeCampo(Rs.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                                    BuscaArticulo.Marca = ExtraeCampo(Rs.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                                    BuscaArticulo.GrupoTallas = ""
                                    BuscaArticulo.Talla = ""
                                    BuscaArticulo.CodPropio = ExtraeCampo(Rs.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                                    BuscaArticulo.CodBarras = ""
                                    BuscaArticulo.CodPrecio = ""
                                    BuscaArticulo.UsarPeso = ExtraeCampo(Rs.Tables(0).Rows(0).Item("UsarPeso"), False, "dd/MM/yy")
                                Else
                                    'Crear nuevo articulo
                                    BuscaArticulo.CodArticulo = ""
                                    BuscaArticulo.Nombre = ""
                                    BuscaArticulo.Familia = ""
                                    BuscaArticulo.Marca = ""
                                    BuscaArticulo.GrupoTallas = ""
                                    BuscaArticulo.Talla = ""
                                    BuscaArticulo.CodBarras = ""
                                    BuscaArticulo.CodPropio = ""
                                    BuscaArticulo.CodPrecio = ""
                                    ' UsarPeso is set only here and in the RefFab step, and
                                    ' UsarPrecios only in the price step. The reset at the end of
                                    ' the handler clears neither of them.
                                    BuscaArticulo.UsarPeso = False

                                    If txtCodArticulo.Text <> "" Then
                                        ' Answering Yes passes the typed text to NuevoArticulo as
                                        ' the new article's code. On either answer, focus returns
                                        ' to the code box.
                                        If MsgBox("No existe el Articulo Especificado." & vbCrLf _
                                               & "¿Desea Crear un nuevo artículo con este codigo?", vbInformation + vbYesNo) = vbYes Then
                                            NuevoArticulo(txtCodArticulo.Text)
                                        End If
                                        SetFocus2(txtCodArticulo)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                'Ventana de busqueda de articulos
                Dim FormBus As New frmBusArt1
                ' The dialog gets this form as owner and is shown modally. This handler sets no
                ' BuscaArticulo field on this path, so the block below acts on whatever
                ' BuscaArticulo holds once the dialog closes.
                FormBus.Owner = Me
                FormBus.Descatalogados = True
                FormBus.ShowDialog()
                ' ShowDialog does not dispose a form when it closes, so the dialog is released
                ' here.
                FormBus.Dispose()
            End If

            ' An empty CodArticulo means nothing was found or chosen, and the box, label, size and
            ' price controls are then left as they are.
            If BuscaArticulo.CodArticulo <> "" Then
                ' The box is rewritten with a barcode first, then CodPropio, then the price code.
                ' For example, "abc123" matching main barcode "ABC123" leaves CodBarras empty and
                ' CodPropio set to "ABC123", so the box shows "ABC123".
                If BuscaArticulo.CodBarras <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodBarras
                Else
                    If BuscaArticulo.CodPropio <> "" Then
                        txtCodArticulo.Text = BuscaArticulo.CodPropio
                    Else
                        ' The price code is written back only when VersionTPV is 4; otherwise the
                        ' box keeps the typed text.
                        If VersionTPV = 4 And BuscaArticulo.CodPrecio <> "" Then
                            txtCodArticulo.Text = BuscaArticulo.CodPrecio
                        End If
                    End If
                End If
                ' The label holds the internal article code while the box shows the matched code.
                lblCodArticulo.Text = BuscaArticulo.CodArticulo

                'Añadir la ultima venta
                UltimoPrecio()

                'Si tiene tallas seleccionar la talla
                If PanelTalla.Visible And cmbTalla.Items.Count > 0 And BuscaArticulo.Talla <> "" Then
                    ' This runs only when the size panel is visible, the combo has items and the
                    ' size-barcode step supplied a Talla. FindStringExact returns -1 for an
                    ' unlisted size, which clears the selection.
                    cmbTalla.SelectedIndex = cmbTalla.FindStringExact(BuscaArticulo.Talla)
                End If
                'Si usa precios cambiar a ese precio
                If UsarPrecios = True And BuscaArticulo.CodPrecio <> "" Then
                    ' This tests the form-level UsarPrecios, not BuscaArticulo.UsarPrecios.
                    ' CodPrecio is filled only when the price step matched.
                    CargarPrecioArticulo(BuscaArticulo.CodPrecio)
                End If
            End If

            ' The reset runs on every Enter path, found or not, so the next lookup starts with
            ' blank codes.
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

End Class
