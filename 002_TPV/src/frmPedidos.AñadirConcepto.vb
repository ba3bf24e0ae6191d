' Handles the entry screen of an order: its header (series, number, date, supplier, notes), a list
' view of detail lines, and the running total. Bloquea and Desbloquea switch the buttons and
' panels between browsing and editing, Limpiar resets the header, and LimpiarB resets the detail
' entry fields. btnAñadir_Click checks the detail fields, picks a price code when VersionTPV is 4,
' looks up the warehouse, then appends a row or overwrites the selected one, and finally calls
' Calculo. The ModificarConcepto flag decides whether a row is added or edited, and every method
' reads lstEntradas columns by fixed index, so the column order written here must stay the same
' everywhere.
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region
    ''' <summary>
    ''' Browse mode: only New and Open stay enabled, the header, series and detail group are locked,
    ''' and ModificarConcepto is reset so the next Add appends a row instead of overwriting one.
    ''' </summary>
    Private Sub Bloquea()
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnAbrir.Enabled = True
        CabEntrada.Enabled = False
        cmbSerie.Enabled = False
        gbDetalleAlbaran.Enabled = False
        ModificarConcepto = False
    End Sub

    ''' <summary>
    ''' Edit mode, the mirror of Bloquea: Undo and Save are enabled and the header and detail group
    ''' are unlocked. ModificarConcepto is left as it is.
    ''' </summary>
    Private Sub Desbloquea()
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = False
        btnAbrir.Enabled = False
        CabEntrada.Enabled = True
        cmbSerie.Enabled = True
        gbDetalleAlbaran.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets only the header and the list, not the detail entry fields, which LimpiarB handles.
    ''' The Tag values are cleared too because they hold values separate from the visible text.
    ''' </summary>
    Private Sub Limpiar()
        cmbSerie.Tag = ""
        lbNEntrada.Text = ""
        lbNEntrada.Tag = ""
        ' A new document defaults to the current date and time.
        dtFecha.Value = Now
        txtProveedor.Text = ""
        txtObservaciones.Text = ""
        ' The empty total is written as "0", while Calculo writes it with two decimals.
        lbTotal.Text = "0"
        lstEntradas.Items.Clear()
    End Sub

    ''' <summary>
    ''' Gives the two-letter suffix for the next price code. An empty previous suffix starts the
    ''' sequence at "AA". Otherwise the result comes from CodificaLetras applied to the previous
    ''' suffix.
    ''' </summary>
    Private Function NuevoCodPrecio(ByVal Cod As String) As String
        If Cod <> "" Then
            NuevoCodPrecio = CodificaLetras(Cod)
        Else
            Return "AA"
        End If
    End Function

    ''' <summary>
    ''' Adds a concept to the list, or updates the selected one when ModificarConcepto is set. It
    ''' validates the input, works out the price index and code for VersionTPV 4, resolves the
    ''' warehouse code, fills all twenty columns, can print labels, and then recalculates the total.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim CodAlmacen As String
        Dim EsNuevoPrecio As Boolean = False
        Dim Indice As Integer = 1, CodPrecioArticulo As String
        Dim mDatosTemp As DataSet
        Dim i As ListViewItem

        ' CodPrecioArticulo and Indice keep these defaults unless the VersionTPV 4 price logic
        ' sets them. mDatosTemp is reused for every query in this method.
        CodPrecioArticulo = ""
        mDatosTemp = New DataSet

        ' Each check stops the method when it returns True, so no row is touched until all five
        ' fields pass. Fields are checked in this order, so the message for the first failing
        ' field is the one shown.
        If EnBlancoNum(txtCantidad, "la cantidad de artículos") Then Exit Sub
        If EnBlanco(lblCdArticulo, "el nombre del artículo") Then Exit Sub
        If EnBlancoNum(txtPrecio, "el precio del artículo") Then Exit Sub
        If EnBlancoNum(txtBeneficio, "el beneficio del artículo") Then Exit Sub
        If EnBlancoNum(txtPVP, "el precio de venta del artículo") Then Exit Sub
        ' Only a six-character article code is kept. Any other code is blanked, so later lookups
        ' and column 2 see an empty code.
        If Len(lblCodArticulo.Text) <> 6 Then lblCodArticulo.Text = ""

        ' Version-specific checks: sizes for 2, containers for 3, and price codes for 4. Any other
        ' version skips straight to the warehouse lookup.
        If VersionTPV = 2 Then
            If UsarTallas Then
                ' The size group must be exactly three characters, and a size must be selected in
                ' cmbTalla.
                If Len(GrupoTallas) <> 3 Then
                    MsgBox("El artículo introducido no tiene un grupo de tallas válido.", MsgBoxStyle.Exclamation)
                    cmbTalla.Focus()
                    Exit Sub
                ElseIf cmbTalla.SelectedIndex < 0 Then
                    MsgBox("La talla introducida no es correcta.", MsgBoxStyle.Exclamation)
                    cmbTalla.Focus()
                    Exit Sub
                End If
            End If
        ElseIf VersionTPV = 3 Then
            If UsarEnvases Then
                If cmbEnvase.SelectedIndex < 0 Then
                    MsgBox("El Envase introducido no es correcto.", MsgBoxStyle.Exclamation)
                    cmbEnvase.Focus()
                    Exit Sub
                End If
            End If
        ElseIf VersionTPV = 4 Then     'Si la entrada es con etiquetado de fruta
            ' Solo si el artículo esta configurado para que actualize precios, se actulizara un nuevo precio en la tabla de precios
            ConsultaSQL("SELECT UsarPrecios FROM Articulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "'", mDatosTemp)

            ' If the article is not found, no price code is produced and EsNuevoPrecio stays
            ' False, so columns 15 to 17 are written as "0" and blanks.
            If mDatosTemp.Tables(0).Rows.Count > 0 Then
                If CBool(ExtraeCampo(mDatosTemp.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy")) Then ' Si esta activado la opcion de actulizar precios
                    ' Looks for a stored price with the same net purchase price and the same sale
                    ' price. The net price is price × (1 − discount/100), for example 10 with a 20
                    ' % discount gives 8.
                    ConsultaSQL("SELECT  CodPropio,Indice FROM PreciosArticulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "' AND BaseImpCompra='" & Str(CDbl(txtPrecio.Text) * (1 - CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) / 100)) & "' AND PVP='" & Str(CDbl(txtPVP.Text)) & "'", mDatosTemp)
                    ' The flag is set whenever the article uses prices, whether a price is matched
                    ' or a new one is generated. It decides whether columns 15 to 17 are filled.
                    EsNuevoPrecio = True
                    If mDatosTemp.Tables(0).Rows.Count > 0 Then      ' Si existe el precio 
                        ' A matching stored price is reused as is, with its own code and index.
                        CodPrecioArticulo = ExtraeCampo(mDatosTemp.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy")
                        Indice = ExtraeCampo(mDatosTemp.Tables(0).Rows(0).Item("Indice"), "", "dd/MM/yy")
                    Else
                        Dim maxCodPrecioArticulo As String
                        Dim mDatosPrecios As DataSet
                        ' Cogemos el anterior codigo de precio
                        mDatosPrecios = New DataSet
                        ' The highest-index price of the article supplies the last suffix
                        ' (characters 5–6 of CodPropio) and the next index. For example, a code
                        ' ending in "AB" with Indice 7 gives suffix "AB" and Indice 8.
                        ConsultaSQL("SELECT TOP 1 CodPropio,Indice FROM PreciosArticulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "' ORDER BY Indice DESC", mDatosPrecios)
                        If mDatosPrecios.Tables(0).Rows.Count > 0 Then ' si existe algun precio
                            maxCodPrecioArticulo = Mid(ExtraeCampo(mDatosPrecios.Tables(0).Rows(0)("CodPropio"), "", "dd/MM/yy"), 5, 2)
                            Indice = ExtraeCampo(mDatosPrecios.Tables(0).Rows(0)("Indice"), 0, "dd/MM/yy") + 1
                        Else
                            ' With no stored prices, the empty suffix makes NuevoCodPrecio start
                            ' at "AA", and the index starts at 1.
                            maxCodPrecioArticulo = "" 'si no hay precios en la tabla de precionArticulos
                            Indice = 1
                        End If

                        ' Keeps generating candidates until one is not already used as a barcode.
                        ' maxCodPrecioArticulo keeps the last suffix even when a candidate is
                        ' rejected, so each pass moves one step further.
                        Do
                            ' Bucle para encontrar un correlativo libre para crear un nuevo codigo de precio 

                            If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                ' Characters 2–3 of the article code are read as a number. From 10
                                ' to 35, the number minus 10 is padded to two digits (12 gives
                                ' "02") and passed to CodificaNumALetras, then characters 4–6 and
                                ' the suffix are appended. Above 35 no code can be made.
                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                    maxCodPrecioArticulo = NuevoCodPrecio(maxCodPrecioArticulo)
                                    CodPrecioArticulo = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, "0")) & Mid(lblCodArticulo.Text, 4, 3) & maxCodPrecioArticulo
                                Else
                                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                                    Exit Sub
                                End If
                            Else
                                ' When characters 2–3 are 9 or less, the code is characters 3–6
                                ' plus the suffix. For example, "003456" gives "3456AA".
                                maxCodPrecioArticulo = NuevoCodPrecio(maxCodPrecioArticulo)
                                CodPrecioArticulo = Mid(lblCodArticulo.Text, 3, 4) & maxCodPrecioArticulo
                            End If

                            ' Any candidate that is not exactly six characters means the article
                            ' has run out of price codes, and nothing is added.
                            If Len(CodPrecioArticulo) <> 6 Then
                                MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo", MsgBoxStyle.Information)
                                Exit Sub
                            End If

                            ' A candidate already used as a barcode in CodigosBarras (compared
                            ' without case) is blanked, which repeats the loop.
                            ConsultaSQL("SELECT CodArticulo FROM CodigosBarras WHERE UPPER(CodigoBarras)=UPPER('" & SQLstr(CodPrecioArticulo) & "')", mDatosPrecios)
                            If mDatosPrecios.Tables(0).Rows.Count > 0 Then
                                CodPrecioArticulo = ""        'Ya esta el código
                            Else
                                ' The candidate is also checked against the barcode column of
                                ' Articulos.
                                ConsultaSQL("SELECT CodArticulo FROM Articulos WHERE UPPER(CodigoBarras)=UPPER('" & SQLstr(CodPrecioArticulo) & "')", mDatosPrecios)
                                If mDatosPrecios.Tables(0).Rows.Count > 0 Then
                                    CodPrecioArticulo = ""    'Ya esta el código				
                                End If
                            End If
                        Loop While CodPrecioArticulo = ""

                        'Comprobamos si no se esta intentando aniadir un nuevo precio de un mismo 
                        'articulo que ya se esta aniadiendo en el fichero
                        For Each i In lstEntradas.Items
                            ' Scans the rows already in the list, because prices entered in this
                            ' document are not yet in PreciosArticulos and may already use the
                            ' index or code just found. In edit mode the row being edited is
                            ' skipped.
                            If ModificarConcepto Then
                                ' In edit mode this reads SelectedItems(0), so a row must be
                                ' selected.
                                If Not lstEntradas.SelectedItems(0).Index = i.Index And i.SubItems(2).Text = lblCodArticulo.Text Then
                                    ' Only rows of the same article whose index (column 16) is at
                                    ' least the current one count as pending prices.
                                    If Indice <= CInt(TextoNumerico(i.SubItems(16).Text, "0", -1)) Then
                                        ' Same net purchase price (column 11 less the discount in
                                        ' column 12) and same sale price (column 19): the pending
                                        ' row's index and code (columns 16 and 17) are reused.
                                        If CDbl(txtPrecio.Text) * (1 - CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) / 100) = CDbl(TextoNumerico(i.SubItems(11).Text, "0", -1)) * (1 - CDbl(TextoNumerico(i.SubItems(12).Text, "0", -1)) / 100) And CDbl(txtPVP.Text) = CDbl(TextoNumerico(i.SubItems(19).Text, "0", -1)) Then
                                            'Es el mismo precio de venta, por lo tanto no introducimos el nuevo
                                            Indice = CInt(TextoNumerico(i.SubItems(16).Text, "0", -1))
                                            CodPrecioArticulo = i.SubItems(17).Text
                                            ' Jumps out of both the row loop and the price logic,
                                            ' straight to the warehouse lookup.
                                            GoTo SalirBucle
                                        Else
                                            ' If the edited row belongs to another article or had
                                            ' no price code, a code following this pending row is
                                            ' generated. Otherwise the edited row keeps its own
                                            ' index and code.
                                            If lstEntradas.SelectedItems(0).SubItems(2).Text <> lblCodArticulo.Text Or lstEntradas.SelectedItems(0).SubItems(17).Text = "" Then
                                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                                    If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                                        ' The suffix continues from characters 5–6 of the
                                                        ' pending row's code, not from the database, using
                                                        ' the same prefix rule as the generation loop.
                                                        maxCodPrecioArticulo = NuevoCodPrecio(Mid(i.SubItems(17).Text, 5, 2))
                                                        CodPrecioArticulo = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, "0")) & Mid(lblCodArticulo.Text, 4, 3) & maxCodPrecioArticulo
                                                    Else
                                                        MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                                                        Exit Sub
                                                    End If
                                                Else
                                                    maxCodPrecioArticulo = NuevoCodPrecio(Mid(i.SubItems(17).Text, 5, 2))
                                                    CodPrecioArticulo = Mid(lblCodArticulo.Text, 3, 4) & maxCodPrecioArticulo
                                                End If
                                                ' The index continues one above the pending row, so
                                                ' later rows keep raising it.
                                                Indice = CInt(TextoNumerico(i.SubItems(16).Text, "0", -1)) + 1
                                                If Len(CodPrecioArticulo) <> 6 Then
                                                    MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo precios", MsgBoxStyle.Information)
                                                    Exit Sub
                                                End If
                                            Else
                                                ' Editing a row of the same article that already has
                                                ' a code keeps that row's index and code.
                                                Indice = CInt(TextoNumerico(lstEntradas.SelectedItems(0).SubItems(16).Text, "0", -1))
                                                CodPrecioArticulo = lstEntradas.SelectedItems(0).SubItems(17).Text
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Add mode applies the same pending-price rules to every row, with
                                ' no row skipped.
                                If i.SubItems(2).Text = lblCodArticulo.Text Then
                                    If Indice <= CInt(TextoNumerico(i.SubItems(16).Text, "0", -1)) Then
                                        If CDbl(txtPrecio.Text) * (1 - CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) / 100) = CDbl(TextoNumerico(i.SubItems(11).Text, "0", -1)) * (1 - CDbl(TextoNumerico(i.SubItems(12).Text, "0", -1)) / 100) And CDbl(txtPVP.Text) = CDbl(TextoNumerico(i.SubItems(19).Text, "0", -1)) Then
                                            'Es el mismo precio de venta, por lo tanto no introducimos el nuevo
                                            Indice = CInt(TextoNumerico(i.SubItems(16).Text, "0", -1))
                                            CodPrecioArticulo = i.SubItems(17).Text
                                            GoTo SalirBucle
                                        Else
                                            ' A different price gets the next code after this
                                            ' row's suffix, built with the same prefix rule and
                                            ' the same 10–35 limit.
                                            If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                                    maxCodPrecioArticulo = NuevoCodPrecio(Mid(i.SubItems(17).Text, 5, 2))
                                                    CodPrecioArticulo = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, "0")) & Mid(lblCodArticulo.Text, 4, 3) & maxCodPrecioArticulo
                                                Else
                                                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                                                    Exit Sub
                                                End If
                                            Else
                                                maxCodPrecioArticulo = NuevoCodPrecio(Mid(i.SubItems(17).Text, 5, 2))
                                                CodPrecioArticulo = Mid(lblCodArticulo.Text, 3, 4) & maxCodPrecioArticulo
                                            End If
                                            ' The next index is one above the pending row's index.
                                            Indice = CInt(TextoNumerico(i.SubItems(16).Text, "0", -1)) + 1
                                            ' Running out of codes here also stops the add.
                                            If Len(CodPrecioArticulo) <> 6 Then
                                                MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo precios", MsgBoxStyle.Information)
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                    End If
                End If

            End If
        End If
' Reached by normal flow and by the GoTo jumps when a pending row's price is reused.
SalirBucle:
        ' The warehouse is found by the name shown in cbAlmacen, and the Codigo of the first
        ' matching row is used. Clear empties mDatosTemp's tables before it is used again.
        ConsultaSQL("select * from almacenes where nombre='" & SQLstr(cbAlmacen.Text) & "'", mDatosTemp)
        If mDatosTemp.Tables(0).Rows.Count = 0 Then
            MsgBox("El almacen introducido no es correcto.", MsgBoxStyle.Exclamation)
            cbAlmacen.Focus()
            mDatosTemp.Clear()
            Exit Sub
        Else
            CodAlmacen = mDatosTemp.Tables(0).Rows(0).Item("Codigo")
            mDatosTemp.Clear()
        End If

        ' Column layout: 0 typed code, 1 quantity, 2 article code, 3 description, 4–5 size group
        ' and size, 6–7 warehouse code and name, 8 P/U, 9 weight, 10 price per gram, 11 price, 12
        ' discount, 13 line total, 14 container, 15 new-price flag, 16 index, 17 price code, 18
        ' margin, 19 sale price.
        If Not ModificarConcepto Then
            With lstEntradas.Items.Add(txtCodArticulo.Text)
                .SubItems.Add(TextoNumerico(txtCantidad.Text, "0", -1))
                .SubItems.Add(lblCodArticulo.Text)
                If VersionTPV = 3 And PanelEnvase.Visible Then
                    ' With a visible container panel, the description is cut to 50 characters and
                    ' followed by the container's description.
                    .SubItems.Add(Mid(lblCdArticulo.Text, 1, 50) & IIf(PanelEnvase.Visible, " " & DescripcionEnvase(lblCodArticulo.Text, cmbEnvase.Text), ""))
                Else
                    .SubItems.Add(lblCdArticulo.Text)
                End If
                If VersionTPV = 2 And UsarTallas Then
                    .SubItems.Add(GrupoTallas)
                    .SubItems.Add(cmbTalla.Text)
                Else
                    .SubItems.Add("")
                    .SubItems.Add("")
                End If
                .SubItems.Add(CodAlmacen)
                .SubItems.Add(cbAlmacen.Text)
                ' "P" marks a line sold by weight, with its weight and price per gram. "U" marks a
                ' line sold by units and leaves columns 9 and 10 empty.
                If VersionTPV = 4 And PanelPeso.Visible Then
                    .SubItems.Add("P")
                    .SubItems.Add(TextoNumerico(txtPeso.Text, "0", -1))
                    .SubItems.Add(Format(CDbl(TextoNumerico(txtPrecioGramo.Text, "0", -1)), DecimCompra))
                Else
                    .SubItems.Add("U")
                    .SubItems.Add("")
                    .SubItems.Add("")
                End If
                .SubItems.Add(Format(CDbl(TextoNumerico(txtPrecio.Text, "0", -1)), DecimCompra))
                .SubItems.Add(TextoNumerico(txtDescuento.Text, "0", -1))
                ' Line total = price × (1 − discount/100) × quantity. For example, 10 at 20 % for
                ' 3 units gives 24. Calculo sums this column.
                .SubItems.Add(Format(CDbl(txtPrecio.Text) * (1 - CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) / 100) * CDbl(txtCantidad.Text), DecimCompra))
                If VersionTPV = 3 And UsarEnvases Then
                    .SubItems.Add(cmbEnvase.Text)
                Else
                    .SubItems.Add("")
                End If
                ' Only VersionTPV 4 lines with price handling get flag "1", the index and the
                ' price code.
                If VersionTPV = 4 And EsNuevoPrecio Then
                    .SubItems.Add("1")
                    .SubItems.Add(Indice)
                    .SubItems.Add(CodPrecioArticulo)
                Else
                    .SubItems.Add("0")
                    .SubItems.Add("")
                    .SubItems.Add("")
                End If
                .SubItems.Add(Format(CDbl(txtBeneficio.Text), "0.00"))
                .SubItems.Add(Format(CDbl(txtPVP.Text), DecimVenta))
                ' The row starts checked when the configuration asks to update prices.
                If ConfigTPV.ActualizarPrecios Then .Checked = True
                .EnsureVisible()
            End With
        Else
            ' Modificar el concepto del pedido
            If lstEntradas.SelectedItems.Count > 0 Then
                lstEntradas.SelectedItems(0).SubItems(0).Text = txtCodArticulo.Text
                lstEntradas.SelectedItems(0).SubItems(1).Text = txtCantidad.Text
                ' The article code and, below, the warehouse code are stored only when the code is
                ' six characters long.
                lstEntradas.SelectedItems(0).SubItems(2).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", lblCodArticulo.Text)
                If VersionTPV = 3 And PanelEnvase.Visible Then
                    lstEntradas.SelectedItems(0).SubItems(3).Text = Mid(lblCdArticulo.Text, 1, 50) & IIf(PanelEnvase.Visible, " " & DescripcionEnvase(lblCodArticulo.Text, cmbEnvase.Text), "")
                Else
                    lstEntradas.SelectedItems(0).SubItems(3).Text = lblCdArticulo.Text
                End If
                ' Unlike Add, the edit path keys the size columns on a three-character
                ' GroupoTallas and a visible size panel, not on UsarTallas.
                If VersionTPV = 2 And Len(GrupoTallas) = 3 And PanelTalla.Visible Then
                    lstEntradas.SelectedItems(0).SubItems(4).Text = GrupoTallas
                    lstEntradas.SelectedItems(0).SubItems(5).Text = cmbTalla.Text
                Else
                    lstEntradas.SelectedItems(0).SubItems(4).Text = ""
                    lstEntradas.SelectedItems(0).SubItems(5).Text = ""
                End If

                lstEntradas.SelectedItems(0).SubItems(6).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", CodAlmacen)
                lstEntradas.SelectedItems(0).SubItems(7).Text = cbAlmacen.Text
                If VersionTPV = 4 And PanelPeso.Visible Then
                    lstEntradas.SelectedItems(0).SubItems(8).Text = "P"
                    lstEntradas.SelectedItems(0).SubItems(9).Text = TextoNumerico(txtPeso.Text, "0", -1)
                    lstEntradas.SelectedItems(0).SubItems(10).Text = Format(CDbl(TextoNumerico(txtPrecioGramo.Text, "0", -1)), DecimCompra)
                Else
                    lstEntradas.SelectedItems(0).SubItems(8).Text = "U"
                    lstEntradas.SelectedItems(0).SubItems(9).Text = ""
                    lstEntradas.SelectedItems(0).SubItems(10).Text = ""
                End If
                lstEntradas.SelectedItems(0).SubItems(11).Text = Format(CDbl(TextoNumerico(txtPrecio.Text, "0", -1)), DecimCompra)
                lstEntradas.SelectedItems(0).SubItems(12).Text = TextoNumerico(txtDescuento.Text, "0", -1)
                lstEntradas.SelectedItems(0).SubItems(13).Text = Format(CDbl(txtPrecio.Text) * (1 - CDbl(TextoNumerico(txtDescuento.Text, "0", -1)) / 100) * CDbl(txtCantidad.Text), DecimCompra)
                If VersionTPV = 3 And UsarEnvases Then
                    lstEntradas.SelectedItems(0).SubItems(14).Text = cmbEnvase.Text
                Else
                    lstEntradas.SelectedItems(0).SubItems(14).Text = ""
                End If
                If VersionTPV = 4 And EsNuevoPrecio Then
                    lstEntradas.SelectedItems(0).SubItems(15).Text = "1"
                    lstEntradas.SelectedItems(0).SubItems(16).Text = Indice
                    lstEntradas.SelectedItems(0).SubItems(17).Text = CodPrecioArticulo
                Else
                    lstEntradas.SelectedItems(0).SubItems(15).Text = "0"
                    lstEntradas.SelectedItems(0).SubItems(16).Text = ""
                    lstEntradas.SelectedItems(0).SubItems(17).Text = ""
                End If
                lstEntradas.SelectedItems(0).SubItems(18).Text = Format(CDbl(txtBeneficio.Text), "0.00")
                lstEntradas.SelectedItems(0).SubItems(19).Text = Format(CDbl(txtPVP.Text), DecimVenta)
            End If
            ' Ends edit mode: the list can be used again and the Add button gets back image index
            ' 15.
            ModificarConcepto = False
            lstEntradas.Enabled = True
            btnAñadir.ImageIndex = 15
        End If
        ' Automatic labels: BufferEtiq is reset to one element, and ImprimirEtiqAuto receives the
        ' quantity (default 1). Printing runs only if the buffer grew past that one element, and
        ' the port setting chooses which print routine runs.
        If ckAutomatico.Checked Then
            ReDim BufferEtiq(0)
            ImprimirEtiqAuto(lblCodArticulo.Text, CInt(TextoNumerico(txtCantidad.Text, "1", -1)), False, "")
            If BufferEtiq.GetLength(0) > 1 Then
                If ImpresorasDef.IndPuerto Then
                    ImprimirEtiquetas2()
                Else
                    ImprimirEtiquetas3()
                End If
            End If
        End If
        ' The total is recalculated after every add or edit, and focus goes back to the code box.
        ' The entry fields are not cleared here.
        Calculo()
        SetFocus2(txtCodArticulo)


    End Sub

    ''' <summary>
    ''' Clears the detail entry fields, hides the size, container and weight panels, and reloads the
    ''' warehouse list through RellenaAlmacen. It resets both the text and the Tag of txtPrecio.
    ''' </summary>
    Public Sub LimpiarB()
        txtCantidad.Text = ""
        txtCodArticulo.Text = ""
        lblCodArticulo.Text = ""
        lblCdArticulo.Text = ""
        cmbTalla.Items.Clear()
        cmbEnvase.Items.Clear()
        PanelTalla.Visible = False
        PanelEnvase.Visible = False
        txtPeso.Text = ""
        txtPrecioGramo.Text = ""
        PanelPeso.Visible = False
        RellenaAlmacen()
        txtPrecio.Text = ""
        txtPrecio.Tag = ""
        txtDescuento.Text = ""
        txtBeneficio.Text = ""
        txtPVP.Text = ""
    End Sub

    ''' <summary>
    ''' Sums column 13 of every row into lbTotal with two decimals. For example, rows of 24 and 12.5
    ''' give 36.50. An empty list gives 0.00. Each cell must convert with CDbl.
    ''' </summary>
    Public Sub Calculo()
        Dim Total As Double
        Dim i As Integer
        For i = 0 To lstEntradas.Items.Count - 1
            Total = Total + CDbl(lstEntradas.Items(i).SubItems(13).Text)
        Next
        lbTotal.Text = Format(Total, "0.00")
    End Sub
    ''' <summary>
    ''' Opens the supplier search dialog as a modal child of this form and reads NProveedor_ after
    ''' it closes.
    ''' </summary>
    Private Sub btnBuscaProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim NProveedor As New dlgBuscarProveedor

        NProveedor.Owner = Me
        NProveedor.ShowDialog()
        NProveedor.Dispose()
        ' An empty NProveedor_ means nothing was chosen, so the supplier field keeps its current
        ' value.
        If NProveedor_ = "" Then Exit Sub
        txtProveedor.Text = NProveedor_
        SetFocus2(txtProveedor)

    End Sub


End Class
