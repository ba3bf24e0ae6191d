Public Class dlgAplicarDescuentos

    Private Sub dlgAplicarDescuentos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos are filled before cbTipoPVP and cbTipoPVP2 get SelectedIndex 0; setting index
        ' 0 throws if a combo has no items.
        CargarCombos()
        cbTipoPVP.SelectedIndex = 0
        cbTipoPVP2.SelectedIndex = 0
    End Sub

    Private Sub CargarCombos()
        Dim Data As New DataSet
        Dim r As DataRow

        cbFamilia.Items.Clear()
        ConsultaSQL("SELECT * FROM Familias ORDER BY Familia", Data)
        cbFamilia.Items.Add("<TODOS>")

        For Each r In Data.Tables(0).Rows
            cbFamilia.Items.Add(ExtraeCampo(r("Familia"), "", "dd/MM/yy"))
        Next
        cbFamilia.SelectedIndex = 0

        cbMarca.Items.Clear()
        ' The same DataSet is passed to a second query, and the loop below reads its Tables(0).
        ConsultaSQL("SELECT * FROM Marcas ORDER BY Marca", Data)
        cbMarca.Items.Add("<TODOS>")

        For Each r In Data.Tables(0).Rows
            cbMarca.Items.Add(ExtraeCampo(r("Marca"), "", "dd/MM/yy"))
        Next
        cbMarca.SelectedIndex = 0
    End Sub
    Private Sub RedibujaTabla()
        Dim Data As New DataSet
        Dim r As DataRow
        Dim ssql As String
        Dim filtroFamilias As String
        Dim filtroMarcas As String
        Dim jStok As String
        Dim filtroStok As String


        'Vacio para los filtros de Familia y Marcas
        jStok = ""
        ' jStok stays empty unless the stock checkbox is ticked, so by default no Stock join is
        ' added and articles without stock rows are listed too.
        filtroStok = ""

        'Filtro por Familias
        If cbFamilia.Text = "<TODOS>" Then
            filtroFamilias = ""
        Else
            ' Single quotes are doubled so that a family name such as O'Neil stays inside the SQL
            ' string literal.
            filtroFamilias = " AND Familias.Familia ='" & Replace(cbFamilia.Text, "'", "''") & "'"
        End If

        'Filtro por Marcas
        If cbMarca.Text = "<TODOS>" Then
            filtroMarcas = ""
        Else
            filtroMarcas = " AND Marcas.Marca ='" & Replace(cbMarca.Text, "'", "''") & "'"
        End If


        If ckVerArticulosStock.Checked = True Then
            ' The condition is tested per joined stock row. An article is listed if any of its
            ' stock rows holds a positive quantity, for example 0 in one warehouse and 4 in
            ' another.
            filtroStok = " AND ISNULL(Stock.Cantidad,0) > 0"
            jStok = "INNER JOIN Stock ON Articulos.CodArticulo=Stock.CodArticulo "
        Else
            filtroStok = ""

        End If


        ssql = filtroFamilias & filtroMarcas & filtroStok

        ' The CASE maps PrecioActual 0, 1 and 2 to PVP, PVP1 and PVP2, and any other value to
        ' PVP3. GROUP BY collapses the duplicates that the Stock join creates when an article has
        ' several stock rows, so each article appears once.
        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Articulos.RefFab,Articulos.CodigoBarras,Articulos.Coste,Articulos.PVP,Articulos.PVP1,Articulos.PVP2,Articulos.PVP3,Articulos.PrecioActual,CASE Articulos.PrecioActual WHEN 0 THEN 'PVP' WHEN 1 THEN 'PVP1' WHEN 2 THEN 'PVP2' ELSE 'PVP3' END AS PrecioAct ,Familias.Familia AS Fam, Marcas.Marca AS Marc FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo " & jStok & "WHERE 1=1 " & ssql & " GROUP BY Articulos.CodArticulo,Articulos.Nombre,Articulos.RefFab,Articulos.CodigoBarras,Articulos.Coste,Articulos.PVP,Articulos.PVP1,Articulos.PVP2,Articulos.PVP3,Articulos.PrecioActual,Familias.Familia, Marcas.Marca ORDER BY Articulos.CodigoBarras", Data)

        Tabla.BeginUpdate()
        Tabla.Items.Clear()
        For Each r In Data.Tables(0).Rows
            With Tabla.Items.Add(ExtraeCampo(r("CodArticulo"), "", "dd/MM/yy"))
                ' Without this line, the per-cell BackColor set below would be overridden by the
                ' item's style and no active-price highlight would show.
                .UseItemStyleForSubItems = False
                .SubItems.Add(ExtraeCampo(r("Nombre"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(r("RefFab"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(r("CodigoBarras"), "", "dd/MM/yy"))
                ' Subitem 0 is the item text (the code), so cost lands at index 4 and PVP to PVP3
                ' at indexes 5–8; the Select Case below and btnAceptar depend on these positions.
                .SubItems.Add(Format(ExtraeCampo(r("Coste"), "", "dd/MM/yy"), Comun.DecimVenta))
                .SubItems.Add(Format(ExtraeCampo(r("PVP"), "", "dd/MM/yy"), Comun.DecimVenta))
                .SubItems.Add(Format(ExtraeCampo(r("PVP1"), "", "dd/MM/yy"), Comun.DecimVenta))
                .SubItems.Add(Format(ExtraeCampo(r("PVP2"), "", "dd/MM/yy"), Comun.DecimVenta))
                .SubItems.Add(Format(ExtraeCampo(r("PVP3"), "", "dd/MM/yy"), Comun.DecimVenta))
                .SubItems.Add(ExtraeCampo(r("PrecioAct"), "", "dd/MM/yy"))

                ' Only the cell of the active price is painted green. A PrecioActual outside 0–3
                ' shows "PVP3" in column 9 but leaves every price cell uncoloured.
                Select Case ExtraeCampo(r("PrecioActual"), 0, "dd/MM/yy")
                    Case 0
                        .SubItems.Item(5).BackColor = Color.LightGreen
                        .SubItems.Item(6).BackColor = Nothing
                        .SubItems.Item(7).BackColor = Nothing
                        .SubItems.Item(8).BackColor = Nothing
                    Case 1
                        .SubItems.Item(5).BackColor = Nothing
                        .SubItems.Item(6).BackColor = Color.LightGreen
                        .SubItems.Item(7).BackColor = Nothing
                        .SubItems.Item(8).BackColor = Nothing
                    Case 2
                        .SubItems.Item(5).BackColor = Nothing
                        .SubItems.Item(6).BackColor = Nothing
                        .SubItems.Item(7).BackColor = Color.LightGreen
                        .SubItems.Item(8).BackColor = Nothing
                    Case 3
                        .SubItems.Item(5).BackColor = Nothing
                        .SubItems.Item(6).BackColor = Nothing
                        .SubItems.Item(7).BackColor = Nothing
                        .SubItems.Item(8).BackColor = Color.LightGreen
                End Select

            End With
        Next

        Tabla.EndUpdate()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim i As ListViewItem, IndPVP As Integer, ssql As String
        Dim Descuento As Double, Redondeo As Double, Precio As Double, d As New Data.DataSet
        Dim mTipoPVP As Integer, mTipoPVPActivo As Integer
        Dim iColorNormal As Color

        ' Answering No cancels before any row is touched.
        If MsgBox("¿Está seguro de actualizar los precios de los artículos seleccionados con los parametros indicados?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' An empty box counts as 0; otherwise the text is converted to Double implicitly.
        Descuento = IIf(txtDescuento.Text = "", 0, txtDescuento.Text)
        Redondeo = IIf(txtRedondeo.Text = "", 0, txtRedondeo.Text)
        ' In fixed-price mode this value is used unchanged for every selected article; in discount
        ' or increment mode it is overwritten per article below.
        Precio = IIf(txtPrecio.Text = "", 0, txtPrecio.Text)

        'Recuperar el tipo de pvp seleccionado.
        mTipoPVP = cbTipoPVP.SelectedIndex
        mTipoPVPActivo = cbTipoPVP2.SelectedIndex


        ' Each selected row is processed and written on its own, so an early Exit Sub inside the
        ' loop leaves earlier rows already saved.
        For Each i In Tabla.SelectedItems

            If ckActualizarPVP.Checked = True Then

                ' Discount and increment always start from the base PVP column read fresh from the
                ' database, whichever column mTipoPVP will receive.
                If opDto.Checked Or optIncremento.Checked Then
                    'Obtener precio
                    ConsultaSQL("SELECT * FROM Articulos WHERE CodArticulo='" & Replace(i.Text, "'", "''") & "'", d)
                    If d.Tables(0).Rows.Count > 0 Then
                        Precio = ExtraeCampo(d.Tables(0).Rows(0)("PVP"), 0, "dd/MM/yy")
                    End If

                    If opDto.Checked Then
                        ' Example: PVP 20 with Descuento 10 gives 20 - 10*20/100 = 18; the
                        ' increment branch gives 22.
                        Precio = Precio - Descuento * Precio / 100
                    Else
                        Precio = Precio + Descuento * Precio / 100
                    End If
                    If chRedondeo.Checked Then
                        ' The check runs before the first UPDATE, and Redondeo is the same for
                        ' every row, so a zero rounding stops the loop before anything is written.
                        If Redondeo = 0 Then
                            MsgBox("Debe seleccionar un redondeo en céntimos", MsgBoxStyle.Exclamation)
                            txtRedondeo.Focus()
                            Exit Sub
                        End If

                        ' The whole units are kept and the text of txtRedondeo becomes the
                        ' decimals. For example, 18.7 with "95" builds "18,95". The string is
                        ' converted back to Double using the current culture.
                        Precio = Fix(Precio) & "," & txtRedondeo.Text
                    End If
                Else
                    ' In fixed-price mode Precio keeps the same value for every row, so a zero
                    ' price asks for confirmation again for each selected article.
                    If Precio = 0 Then
                        IndPVP = MsgBox("Va a actualizar con precio a cero los articulos seleccionados. ¿Está seguro de continuar?", MsgBoxStyle.YesNo)
                        If IndPVP = MsgBoxResult.No Then

                            txtPrecio.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                'Actualizar los pvp en la base de datos

                Select Case mTipoPVP

                    Case 0

                        ' Replace turns the culture-formatted Double into a dot-decimal literal;
                        ' for example, 18,95 is sent as '18.95'. The grid cell updated for each
                        ' case is the PVP column index (0–3) plus 5.
                        ssql = "UPDATE Articulos SET PVP='" & Replace(Precio, ",", ".") & "' WHERE CodArticulo='" & Replace(i.Text, "'", "''") & "'"
                        EjecutaSQL(ssql, True)
                        'mostrarlo en el grid
                        i.SubItems(5).Text = Format(Precio, DecimVenta)

                    Case 1
                        ssql = "UPDATE Articulos SET PVP1='" & Replace(Precio, ",", ".") & "' WHERE CodArticulo='" & Replace(i.Text, "'", "''") & "'"
                        EjecutaSQL(ssql, True)
                        'mostrarlo en el grid
                        i.SubItems(6).Text = Format(Precio, DecimVenta)

                    Case 2

                        ssql = "UPDATE Articulos SET PVP2='" & Replace(Precio, ",", ".") & "' WHERE CodArticulo='" & Replace(i.Text, "'", "''") & "'"
                        EjecutaSQL(ssql, True)
                        'mostrarlo en el grid
                        i.SubItems(7).Text = Format(Precio, DecimVenta)

                    Case 3

                        ssql = "UPDATE Articulos SET PVP3='" & Replace(Precio, ",", ".") & "' WHERE CodArticulo='" & Replace(i.Text, "'", "''") & "'"
                        EjecutaSQL(ssql, True)
                        'mostrarlo en el grid
                        i.SubItems(8).Text = Format(Precio, DecimVenta)

                End Select

            End If

            'Actualizar la columna del precio activo en el grid y en la BBDD
            If chActivar.Checked Then
                ' PrecioActual stores the index chosen in cbTipoPVP2 (0–3), the same coding that
                ' RedibujaTabla's CASE reads back.
                ssql = "UPDATE Articulos SET PrecioActual='" & mTipoPVPActivo & "' WHERE CodArticulo='" & Replace(i.Text, "'", "''") & "'"
                ' This block runs whether or not ckActualizarPVP is ticked, so the active price
                ' can be switched without changing any price.
                EjecutaSQL(ssql, True)

                Select Case mTipoPVPActivo
                    Case 0
                        i.SubItems.Item(5).BackColor = Color.LightGreen
                        ' iColorNormal is never assigned, so it holds the default Color value,
                        ' which clears the cell background just as Nothing does in RedibujaTabla.
                        i.SubItems.Item(6).BackColor = iColorNormal
                        i.SubItems.Item(7).BackColor = iColorNormal
                        i.SubItems.Item(8).BackColor = iColorNormal
                        ' The text written to column 9 matches the labels RedibujaTabla's CASE
                        ' produces, so the grid matches a fresh reload.
                        i.SubItems.Item(9).Text = "PVP"
                    Case 1
                        i.SubItems.Item(5).BackColor = iColorNormal
                        i.SubItems.Item(6).BackColor = Color.LightGreen
                        i.SubItems.Item(7).BackColor = iColorNormal
                        i.SubItems.Item(8).BackColor = iColorNormal
                        i.SubItems.Item(9).Text = "PVP1"
                    Case 2
                        i.SubItems.Item(5).BackColor = iColorNormal
                        i.SubItems.Item(6).BackColor = iColorNormal
                        i.SubItems.Item(7).BackColor = Color.LightGreen
                        i.SubItems.Item(8).BackColor = iColorNormal
                        i.SubItems.Item(9).Text = "PVP2"
                    Case 3
                        i.SubItems.Item(5).BackColor = iColorNormal
                        i.SubItems.Item(6).BackColor = iColorNormal
                        i.SubItems.Item(7).BackColor = iColorNormal
                        i.SubItems.Item(8).BackColor = Color.LightGreen
                        i.SubItems.Item(9).Text = "PVP3"

                End Select
            End If

        Next
    End Sub

    Private Sub dlgAplicarDescuentos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Escape reuses the Cancel button's handler, so both paths close the form the same
            ' way.
            SendEnter(Me)
        ElseIf e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        End If
    End Sub

    Private Sub btnFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        RedibujaTabla()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarTodo.Click
        Dim i As Integer
        For i = 0 To Tabla.Items.Count - 1
            ' Selecting every row makes a later Aceptar apply to the whole filtered list.
            Tabla.Items.Item(i).Selected = True
        Next
        ' The focus moves to the list so that the selection highlight is visible.
        Tabla.Focus()

    End Sub

    Private Sub opDto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opDto.CheckedChanged
        CambioSeleccion()
    End Sub
    ''' <summary>
    ''' The three option buttons all route here; only the checked one decides which input panel is
    ''' shown. Discount and increment share one panel and differ only in the label.
    ''' </summary>
    Private Sub CambioSeleccion()

        If opDto.Checked = True Then
            Label6.Text = "Dto."
            pDescuento.Visible = True
            pPrecioFijo.Visible = False
        ElseIf optIncremento.Checked = True Then
            Label6.Text = "Incto."
            pPrecioFijo.Visible = False
            pDescuento.Visible = True
        ElseIf opPrecio.Checked = True Then
            pDescuento.Visible = False
            pPrecioFijo.Visible = True
        End If

    End Sub

    Private Sub opPrecio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPrecio.CheckedChanged
        CambioSeleccion()
    End Sub

    Private Sub chActivar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chActivar.CheckedChanged
        ' cbTipoPVP2 only matters when chActivar is ticked, which is also the condition btnAceptar
        ' checks before using it.
        If chActivar.Checked = True Then
            cbTipoPVP2.Visible = True
            Label9.Visible = True
        Else
            cbTipoPVP2.Visible = False
            Label9.Visible = False
        End If
    End Sub

    Private Sub chRedondeo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chRedondeo.CheckedChanged
        ' When txtRedondeo is hidden its text is kept, but btnAceptar reads it only when
        ' chRedondeo is ticked.
        If chRedondeo.Checked = True Then
            txtRedondeo.Visible = True
            Label8.Visible = True
        Else
            txtRedondeo.Visible = False
            Label8.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerImagen.Click
        Dim d As dlgVerImagen

        ' Only the first selected row is shown when several are selected.
        If Tabla.SelectedItems.Count = 0 Then Exit Sub

        d = New dlgVerImagen
        d.Owner = Me
        d.CodArticulo = Tabla.SelectedItems.Item(0).Text
        d.Text = "Imagen de Artículo " & Tabla.SelectedItems.Item(0).Text
        ' The dialog is modal and owned by this form, so it closes before the user returns to the
        ' list.
        d.ShowDialog()
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        ' Double-clicking a row opens the same image dialog as the button, including its
        ' empty-selection guard.
        btnVerImagen.PerformClick()
    End Sub

    Private Sub txtRedondeo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRedondeo.TextChanged
        ' All three numeric boxes use FormatoTextBox, each with its own second argument.
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        FormatoTextBox(sender, 6) 'Porcentaje por defecto
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ckActualizarPVP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckActualizarPVP.CheckedChanged
        If ckActualizarPVP.Checked = True Then
            ' PanelActualizarPVP is only visual; btnAceptar checks ckActualizarPVP itself before
            ' rewriting prices.
            PanelActualizarPVP.Visible = True
        Else
            PanelActualizarPVP.Visible = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIncremento.CheckedChanged
        CambioSeleccion()
    End Sub

    Private Sub btnEtiquetaArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEtiquetaArticulo.Click
        Dim ssql As String, d As New Data.DataSet, r As Data.DataRow
        Dim JFam As String, JMar As String
        Dim I As Integer


        If cbFamilia.SelectedIndex <= 0 Then
            JFam = ""
        Else
            JFam = " AND Familias.Familia = '" & Replace(cbFamilia.SelectedItem, "'", "''") & "'"
        End If

        If cbMarca.SelectedIndex <= 0 Then
            JMar = ""
        Else
            JMar = " AND Marcas.Marca = '" & Replace(cbMarca.SelectedItem, "'", "''") & "'"
        End If

        ' Codes starting with a space are excluded. The Stock LEFT JOIN yields one row per stock
        ' row, so an article held in two warehouses produces labels for each warehouse's quantity.
        ssql = "SELECT  Articulos.Descripcion,Articulos.CodigoBarras,isnull(Stock.cantidad,0) as stockReal,Articulos.CodArticulo,Articulos.Nombre as Nombre,Stock.CodAlmacen as Almacen,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca,Articulos.RefFab,Articulos.PVP as PVP FROM Articulos LEFT OUTER JOIN Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo  WHERE Left(Articulos.CodArticulo,1)<>' ' " & JFam & JMar & " GROUP BY Articulos.Descripcion,Articulos.CodigoBarras,Stock.cantidad ,Articulos.CodArticulo,Articulos.Nombre,Stock.CodAlmacen, isnull(Stock.Cantidad,0),Articulos.CodigoBarras, isnull(Familias.Familia,'<Sin Familia>'),isnull(Marcas.Marca,'<Sin Marca>'), Stock.Cantidad,Articulos.RefFab,Articulos.PVP  ORDER BY Articulos.CodigoBarras"
        ConsultaSQL(ssql, d)

        For Each r In d.Tables(0).Rows

            ' One label is produced per unit of stock: a quantity of 3 gives three entries, and 0,
            ' negative or missing stock gives none.
            For I = 1 To ExtraeCampo(r("StockReal"), 0, "dd/MM/yy")
                ' Each label is written into the last element, and the array then grows by one.
                ' The last slot is therefore always an empty one waiting for the next label: at
                ' length 1, element 0 is filled and the array grows to length 2.
                BufferEtiq(BufferEtiq.GetLength(0) - 1).CodArticulo = ExtraeCampo(r("CodArticulo"), "", "dd/MM/yy")
                BufferEtiq(BufferEtiq.GetLength(0) - 1).Familia = ExtraeCampo(r("NomFamilia"), "", "dd/MM/yy")
                BufferEtiq(BufferEtiq.GetLength(0) - 1).Marca = ExtraeCampo(r("NomMarca"), "", "dd/MM/yy")
                BufferEtiq(BufferEtiq.GetLength(0) - 1).Nombre = ExtraeCampo(r("nombre"), "", "dd/MM/yy")
                BufferEtiq(BufferEtiq.GetLength(0) - 1).Descripcion = ExtraeCampo(r("descripcion"), "", "dd/MM/yy")
                BufferEtiq(BufferEtiq.GetLength(0) - 1).RefFab = ExtraeCampo(r("refFab"), "", "dd/MM/yy")
                BufferEtiq(BufferEtiq.GetLength(0) - 1).CodPropio = ExtraeCampo(r("CodigoBarras"), "", "dd/MM/yy")
                ' The barcode is wrapped in asterisks, the start/stop characters of Code 39
                ' barcodes.
                BufferEtiq(BufferEtiq.GetLength(0) - 1).CodPropioBarras = "*" + ExtraeCampo(r("CodigoBarras"), "", "dd/MM/yy") + "*"
                ' The price is rounded away from zero, so 3.125 becomes 3.13 rather than the 3.12
                ' of default banker's rounding. The label always shows the base PVP, whichever
                ' price is active.
                BufferEtiq(BufferEtiq.GetLength(0) - 1).PVP = Math.Round(ExtraeCampo(r("PVP"), 0, "dd/MM/yy"), 2, MidpointRounding.AwayFromZero)
                ReDim Preserve BufferEtiq(BufferEtiq.GetLength(0))
            Next
        Next
        ' The message is shown even when no article had stock and nothing was added.
        MsgBox("Etiquetas añadidas correctamente al buffer", MsgBoxStyle.Information)

    End Sub

End Class
