Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form


    Private Sub Bloquea()

        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnAbrir.Enabled = True

        PanelCabecera.Enabled = False
        PanelArticulo.Enabled = False
        gbObservaciones.Enabled = False
        cmbSerie.Enabled = False
        ' Locking also ends any pending line edit, so the next Añadir adds a new line instead of
        ' overwriting the selected one.
        ModificarConcepto = False
        txtDto1.Enabled = False
        txtDto2.Enabled = False
    End Sub

    Private Sub Desbloquea()

        ' Editing state: only undo and save stay available, and the line edit flag is left
        ' unchanged.
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = False
        btnAbrir.Enabled = False

        PanelCabecera.Enabled = True
        PanelArticulo.Enabled = True
        gbObservaciones.Enabled = True
        cmbSerie.Enabled = True
        txtDto1.Enabled = True
        txtDto2.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the header and all lines; the total label is set to 0 directly rather than
    ''' recalculated.
    ''' </summary>
    Private Sub Limpiar()
        cmbSerie.Tag = ""
        lbNEntrada.Text = ""
        lbNEntrada.Tag = ""
        dtFecha.Value = Now
        txtProveedor.Text = ""
        txtAlbProveedor.Text = ""
        txtObservaciones.Text = ""
        lbTotal.Text = "0"
        lstEntradas.Items.Clear()
    End Sub

    ' Nuevo codigo precio
    Private Function NuevoCodPrecio(ByVal Cod As String) As String
        Dim t As String
        ' An empty code starts the suffix sequence at "AA"; any other code is passed to
        ' CodificaLetras to get the next suffix.
        If Cod <> "" Then
            t = CodificaLetras(Cod)
        Else
            Return ("AA")
        End If
        Return t
    End Function

    ' Boton aceptar
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim Cantidad As Decimal
        Dim CodAlmacen As String
        Dim NPrecio As String
        Dim CodBarrasPrecio As String
        Dim IndPrecio As Integer
        ' Validaciones
        Dim existeReg As Boolean = False
        Dim Row As ListViewItem
        Dim RstT As DataSet

        IndPrecio = 1
        CodBarrasPrecio = ""
        RstT = New DataSet

        ' The line quantity is paid plus free units, and blank fields count as 0.
        Cantidad = CDbl(TextoNumerico(txtCantidad.Text, "0", -1)) + CDbl(TextoNumerico(txtCantidadSinCargo.Text, "0", -1))
        If Cantidad = 0 Then MsgBox("Introduza la cantidad de artículos") : Exit Sub
        ' Comprobar contenidos
        If EnBlanco(lblCdArticulo, "el nombre del artículo") Then Exit Sub
        If EnBlancoNum(txtPrecio, "el precio del artículo") Then Exit Sub
        If EnBlancoNum(txtBeneficio, "el beneficio del artículo") Then Exit Sub
        If EnBlancoNum(txtPVP, "el precio de venta del artículo") Then Exit Sub

        ' An article code that isn't exactly 6 characters is stored as empty on the line.
        If Len(lblCodArticulo.Text) <> 6 Then
            lblCodArticulo.Text = ""
        End If
        ' Tallas y color
        'Si se usan TALLAS
        If VersionTPV = 2 Then
            If UsarTallas Then
                ' A size group must be exactly 3 characters, and a size must be selected in the
                ' list.
                If Len(GrupoTallas) <> 3 Then
                    MsgBox("El artículo introducido no tiene un grupo de tallas válido.", MsgBoxStyle.Exclamation)
                    cmbTalla.Focus()
                    Exit Sub
                Else
                    If cmbTalla.SelectedIndex < 0 Then          'Si no es una talla intr. desde el teclado puede ser q este en blanco
                        MsgBox("La talla introducida no es correcta.", MsgBoxStyle.Exclamation)
                        cmbTalla.Focus()
                        Exit Sub
                    End If
                End If
            End If
        ElseIf VersionTPV = 3 Then
            'Si se usan ENVASES
            If UsarEnvases Then
                If cmbEnvase.SelectedIndex < 0 Then
                    MsgBox("El Envase introducido no es correcto.", MsgBoxStyle.Exclamation)
                    cmbEnvase.Focus()
                    Exit Sub
                End If
            End If
        ElseIf VersionTPV = 4 Then
            ' Precios multiples
            'Comprobamos si el articulo tiene precios multiples o no
            ConsultaSQL("SELECT UsarPrecios FROM Articulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "'", RstT)
            If RstT.Tables(0).Rows.Count > 0 Then
                ' A null UsarPrecios counts as false, so the article is treated as single-price.
                If ExtraeCampo(RstT.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy") Then

                    'rastrear el codigo de precios
                    ConsultaSQL("SELECT CodPropio,Indice FROM PreciosArticulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "' AND BaseImpCompra='" & Str(txtPrecio.Text * (1 - (TextoNumerico(txtDescuento.Text, "0", -1) / 100))) & "' AND PVP='" & Str(CDbl(txtPVP.Text)) & "'", RstT)
                    ' Set once the article uses multiple prices, whether or not a matching price
                    ' row exists. It alone decides whether columns 15 to 17 are filled below.
                    existeReg = True

                    ' A saved price with the same cost and PVP keeps its code and index, and no
                    ' new code is generated.
                    If RstT.Tables(0).Rows.Count > 0 Then
                        CodBarrasPrecio = ExtraeCampo(RstT.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy")
                        IndPrecio = ExtraeCampo(RstT.Tables(0).Rows(0).Item("Indice"), "", "dd/MM/yy")
                    Else
                        Dim RstAux As New DataSet
                        ConsultaSQL("SELECT TOP 1 CodPropio,Indice FROM PreciosArticulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "' ORDER BY Indice DESC", RstAux)

                        If RstAux.Tables(0).Rows.Count > 0 Then
                            ' Characters 5-6 of the highest-index code are the last price suffix;
                            ' the next one is derived from it. The index continues from that row's
                            ' Indice plus one.
                            NPrecio = Mid(ExtraeCampo(RstAux.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy"), 5, 2)
                            IndPrecio = ExtraeCampo(RstAux.Tables(0).Rows(0).Item("Indice"), 0, "dd/MM/yy") + 1
                        Else
                            ' With no saved prices the suffix starts empty, so the first
                            ' NuevoCodPrecio call yields "AA" and the index is 1.
                            NPrecio = ""
                            IndPrecio = 1
                        End If
                        ' Each pass advances the suffix and rebuilds the candidate. A candidate
                        ' already present in CodigosBarras, or as an article's own barcode
                        ' (compared case-insensitively), is blanked so the loop tries the next
                        ' suffix. The loop ends on a free code or on the length check.
                        Do
                            ' Characters 2-3 of the article code must be numeric, or CInt fails.
                            ' From 10 to 35 they are re-encoded with CodificaNumALetras after
                            ' subtracting 10. Above 35 no price code can be built.
                            If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                    NPrecio = NuevoCodPrecio(NPrecio)
                                    CodBarrasPrecio = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, CChar("0"))) + Mid(lblCodArticulo.Text, 4, 3) & NPrecio
                                Else
                                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                    Exit Sub
                                End If
                            Else
                                NPrecio = NuevoCodPrecio(NPrecio)
                                ' Codes 9 and below keep characters 3-6 and append the suffix:
                                ' article 003456 with suffix AA gives 3456AA.
                                CodBarrasPrecio = Mid(lblCodArticulo.Text, 3, 4) & NPrecio
                            End If

                            ' Si no hay 6 digitos (porque el articulo no es de peso!) en el codigo de barras del precio, es un error
                            If Len(CodBarrasPrecio) <> 6 Then
                                MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                            ConsultaSQL("SELECT CodArticulo FROM CodigosBarras WHERE UPPER(CodigoBarras)=UPPER('" & SQLstr(CodBarrasPrecio) & "')", RstAux)
                            If RstAux.Tables(0).Rows.Count > 0 Then
                                CodBarrasPrecio = ""
                            Else
                                ConsultaSQL("SELECT CodArticulo FROM Articulos WHERE UPPER(CodigoBarras)=UPPER('" & SQLstr(CodBarrasPrecio) & "')", RstAux)
                                If RstAux.Tables(0).Rows.Count > 0 Then
                                    CodBarrasPrecio = ""
                                End If
                            End If

                        Loop While CodBarrasPrecio = ""
                        ' The database only knows saved prices, so lines still in this list for
                        ' the same article are checked too. An unsaved line with an equal net cost
                        ' and PVP lends its index and code. Otherwise the candidate moves one past
                        ' that line's index and suffix, so a second unsaved price of the article
                        ' does not take the same code as the first.
                        For Each Row In lstEntradas.Items           'Comprobamos los items de la lista   
                            If ModificarConcepto Then
                                ' In edit mode a line must be selected, or SelectedItems(0)
                                ' throws. The selected line is skipped so it is not compared with
                                ' its own old values.
                                If lstEntradas.SelectedItems(0).Index <> Row.Index And Row.SubItems(2).Text = lblCodArticulo.Text Then
                                    ' Si el numero actual es menor o igual se sigue trabajando con el
                                    If IndPrecio <= CInt(TextoNumerico(Row.SubItems(16).Text, "0", -1)) Then
                                        'Si es superior se consulta a ver si hay una entrada con el mismo precio ya
                                        If txtPrecio.Text * (1 - TextoNumerico(txtDescuento.Text, "0", -1) / 100) = TextoNumerico(Row.SubItems(11).Text, "0", -1) * (1 - TextoNumerico(Row.SubItems(12).Text, "0", -1) / 100) And txtPVP.Text = CDbl(TextoNumerico(Row.SubItems(19).Text, "0", -1)) Then
                                            'En el caso de que haya alguna con el mismo precio se vuelve a setear la iteracion al numero de
                                            'esa iteracion para que no actualice el campo del numero
                                            IndPrecio = TextoNumerico(Row.SubItems(16).Text, "0", -1)
                                            CodBarrasPrecio = Row.SubItems(17).Text
                                            Exit For
                                        Else 'Si no hay ninguna con el mismo precio se incrementa en 1 el contador y se calcula el nuevo numero
                                            'De esta forma nos aseguramos que no haya nunca mas de 10 precios ya que en una venta caben 10 precios 
                                            '(10 decimales)
                                            'Tenemos en cuenta si es el que estamos modificando, en cuyo caso no sumamos uno
                                            If lstEntradas.SelectedItems(0).SubItems(2).Text <> lblCodArticulo.Text Or lstEntradas.SelectedItems(0).SubItems(17).Text = "" Then
                                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                                    If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                                        NPrecio = NuevoCodPrecio(Mid(Row.SubItems(17).Text, 5, 2))
                                                        CodBarrasPrecio = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, CChar("0"))) + Mid(lblCodArticulo.Text, 4, 3) & NPrecio
                                                    Else
                                                        MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                                        Exit Sub
                                                    End If
                                                Else
                                                    NPrecio = NuevoCodPrecio(Mid(Row.SubItems(17).Text, 5, 2))
                                                    CodBarrasPrecio = Mid(lblCodArticulo.Text, 3, 4) & NPrecio
                                                End If
                                                IndPrecio = CInt(TextoNumerico(Row.SubItems(16).Text, "0", -1)) + 1
                                                ' Si no hay 6 digitos (porque el articulo no es de peso!) en el codigo de barras del precio, es un error
                                                If Len(CodBarrasPrecio) <> 6 Then
                                                    MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo precios", MsgBoxStyle.Information)
                                                    Exit Sub
                                                End If
                                            Else    ' Si se esta cambiando el precio y el de la misma posicion tiene el mismo o distinto precio,
                                                'no adelanto el precio
                                                IndPrecio = TextoNumerico(lstEntradas.SelectedItems(0).SubItems(16).Text, "0", -1)
                                                CodBarrasPrecio = lstEntradas.SelectedItems(0).SubItems(17).Text
                                            End If
                                        End If
                                    End If
                                End If
                            Else 'Si no se esta modificar recorremos los productos de la lista para ver cuantos precios tiene
                                If Row.SubItems(2).Text = lblCodArticulo.Text Then
                                    ' Si el numero actual es menor o igual se sigue trabajando con el
                                    If IndPrecio <= CInt(TextoNumerico(Row.SubItems(16).Text, "0", -1)) Then
                                        'Si es superior se consulta a ver si hay una entrada con el mismo precio ya
                                        If txtPrecio.Text * (1 - TextoNumerico(txtDescuento.Text, "0", -1) / 100) = TextoNumerico(Row.SubItems(11).Text, "0", -1) * (1 - TextoNumerico(Row.SubItems(12).Text, "0", -1) / 100) And txtPVP.Text = CDbl(TextoNumerico(Row.SubItems(19).Text, "0", -1)) Then
                                            'En el caso de que haya alguna con el mismo precio se vuelve a setear la iteracion al numero de
                                            'esa iteracion para que no actualice el campo del numero
                                            IndPrecio = TextoNumerico(Row.SubItems(16).Text, "0", -1)
                                            CodBarrasPrecio = Row.SubItems(17).Text
                                            Exit For
                                        Else 'Si no hay ninguna con el mismo precio se incrementa en 1 el contador y se calcula el nuevo numero
                                            'De esta forma nos aseguramos que no haya nunca mas de 10 precios ya que en una venta caben 10 precios 
                                            '(10 decimales)
                                            If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                                    NPrecio = NuevoCodPrecio(Mid(Row.SubItems(17).Text, 5, 2))
                                                    CodBarrasPrecio = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, CChar("0"))) + Mid(lblCodArticulo.Text, 4, 3) & NPrecio
                                                Else
                                                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                                    Exit Sub
                                                End If
                                            Else
                                                NPrecio = NuevoCodPrecio(Mid(Row.SubItems(17).Text, 5, 2))
                                                CodBarrasPrecio = Mid(lblCodArticulo.Text, 3, 4) & NPrecio
                                            End If
                                            IndPrecio = CInt(TextoNumerico(Row.SubItems(16).Text, "0", -1)) + 1
                                            ' Si no hay 6 digitos (porque el articulo no es de peso!) en el codigo de barras del precio, es un error
                                            If Len(CodBarrasPrecio) <> 6 Then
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

        ' Obtenemos codigo del almacen 
        ConsultaSQL("select * from almacenes where nombre='" & SQLstr(cbAlmacen.Text) & "'", RstT)
        ' The warehouse is resolved by its name. With several rows of that name, the first one's
        ' code is used.
        If RstT.Tables(0).Rows.Count = 0 Then
            MsgBox("El almacen introducido no es correcto.", MsgBoxStyle.Exclamation)
            cbAlmacen.Focus()
            RstT.Clear()
            Exit Sub
        End If

        CodAlmacen = CStr(RstT.Tables(0).Rows(0)("Codigo"))
        RstT.Clear()
        If Not ModificarConcepto Then

            ' Columns are read back by position: the price checks above use 2, 11, 12, 16, 17 and
            ' 19, and the edit branch writes 0 to 22 by number. The add and edit branches must
            ' keep the same order. Columns 20 to 22 hold the free quantity, the paid quantity and
            ' the net unit cost used for labels.
            Row = lstEntradas.Items.Add(txtCodArticulo.Text)
            Row.SubItems.Add(CStr(Cantidad))          ' Cantidad                1
            Row.SubItems.Add(lblCodArticulo.Text)     ' Codigo del articulo     2
            If VersionTPV = 3 And PanelEnvase.Visible = True Then
                Row.SubItems.Add(Mid(lblCdArticulo.Text, 1, 50) & IIf(PanelEnvase.Visible = True, " " & DescripcionEnvase(lblCodArticulo.Text, cmbEnvase.Text), ""))    ' Nombre del articulo      3
            Else
                Row.SubItems.Add(lblCdArticulo.Text)     ' Nombre del articulo      3
            End If
            If VersionTPV = 2 And UsarTallas = True Then
                Row.SubItems.Add(GrupoTallas)   ' Grupo tallas            4
                Row.SubItems.Add(cmbTalla.Text)   ' Talla                    5
            Else
                Row.SubItems.Add("") ' Grupo tallas            4
                Row.SubItems.Add("") ' Talla                    5
            End If
            Row.SubItems.Add(CodAlmacen)              ' Codigo del almacen      6
            Row.SubItems.Add(cbAlmacen.Text)          ' Almacen                 7 
            If VersionTPV = 4 And PanelPeso.Visible = True Then
                Row.SubItems.Add("P")                                               ' Tipo Precio             8 
                Row.SubItems.Add(TextoNumerico(txtPeso.Text, "0", -1))                       ' Peso                    9
                Row.SubItems.Add(Format(CDbl(TextoNumerico(txtPrecioGramo.Text, "0", -1)), DecimCompra))                 'Precio/gramo             10
            Else
                Row.SubItems.Add("U")                                               ' Tipo Precio             8
                Row.SubItems.Add("")                                                ' Peso                    9
                Row.SubItems.Add("")                                                ' Precio/gramo             10
            End If
            Row.SubItems.Add(Format(CDbl(TextoNumerico(txtPrecio.Text, "0", -1)), DecimCompra))        ' Precio                  11
            Row.SubItems.Add(TextoNumerico(txtDescuento.Text, "0", -1))                      ' Descuento               12
            ' The subtotal multiplies net unit cost by Cantidad, which includes free units: cost
            ' 10, 20% off, 4 paid plus 1 free gives 40.
            Row.SubItems.Add(Format(txtPrecio.Text * (1 - (TextoNumerico(txtDescuento.Text, "0", -1) / 100)) * Cantidad, DecimCompra))  ' Subtotal                13
            If VersionTPV = 3 And UsarEnvases Then
                Row.SubItems.Add(cmbEnvase.Text)    ' Envase                  14
            Else
                Row.SubItems.Add("")    ' Envase                  14
            End If
            ' Price index and code are stored only when the article uses multiple prices in
            ' version 4. Any other line is single-price, with these columns empty.
            If VersionTPV = 4 And existeReg Then
                Row.SubItems.Add("1")                                       ' Varios precios          15
                Row.SubItems.Add(CStr(IndPrecio))                           ' Indice precio           16 
                Row.SubItems.Add(CodBarrasPrecio)                           ' Cod barras precio       17
            Else
                Row.SubItems.Add("0")                                       ' Varios precios          15  
                Row.SubItems.Add("")                                        ' Indice precio           16 
                Row.SubItems.Add("")                                        ' Cod barras precio       17
            End If

            Row.SubItems.Add(Format(CDbl(txtBeneficio.Text), "0.00"))    ' Beneficio               18
            Row.SubItems.Add(Format(CDbl(txtPVP.Text), DecimVenta))      ' PVP                     19
            If ConfigTPV.ActualizarPrecios Then Row.Checked = True                             'Si esta configurado se actualiza el precio 
            Row.SubItems.Add(TextoNumerico(txtCantidadSinCargo.Text, "0", -1))      ' Cantidad Sin Cargo
            Row.SubItems.Add(TextoNumerico(txtCantidad.Text, "0", -1))      ' Cantidad
            Row.SubItems.Add(Format(txtPrecio.Text * (1 - (TextoNumerico(txtDescuento.Text, "0", -1) / 100)), DecimCompra))  ' Precio 2 Para el listado de etiq.
            Row.EnsureVisible()
            Row = Nothing

        Else
            If lstEntradas.SelectedItems.Count > 0 Then
                lstEntradas.SelectedItems(0).SubItems(0).Text = txtCodArticulo.Text                                     ' Codigo del articulo
                lstEntradas.SelectedItems(0).SubItems(1).Text = CStr(Cantidad)                                          ' Cantidad 
                lstEntradas.SelectedItems(0).SubItems(2).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", lblCodArticulo.Text)    ' Codigo del articulo
                If VersionTPV = 3 And PanelEnvase.Visible = True Then
                    lstEntradas.SelectedItems(0).SubItems(3).Text = Mid(lblCdArticulo.Text, 1, 50) & IIf(PanelEnvase.Visible = True, " " & DescripcionEnvase(lblCodArticulo.Text, cmbEnvase.Text), "") ' articulo      3
                Else
                    lstEntradas.SelectedItems(0).SubItems(3).Text = lblCdArticulo.Text   ' Nombre del articulo
                End If
                If VersionTPV = 2 And Len(GrupoTallas) = 3 And PanelTalla.Visible = True Then
                    lstEntradas.SelectedItems(0).SubItems(4).Text = GrupoTallas
                    lstEntradas.SelectedItems(0).SubItems(5).Text = cmbTalla.Text
                Else
                    lstEntradas.SelectedItems(0).SubItems(4).Text = ""  ' Grupo tallas
                    lstEntradas.SelectedItems(0).SubItems(5).Text = ""  ' Talla
                End If
                ' In edit mode the warehouse code is also blanked when the article code isn't 6
                ' characters.
                lstEntradas.SelectedItems(0).SubItems(6).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", CodAlmacen)      ' Codigo del almacen
                lstEntradas.SelectedItems(0).SubItems(7).Text = cbAlmacen.Text     ' Almacen
                If VersionTPV = 4 And PanelPeso.Visible = True Then
                    lstEntradas.SelectedItems(0).SubItems(8).Text = "P"                             ' Tipo Precio
                    lstEntradas.SelectedItems(0).SubItems(9).Text = TextoNumerico(txtPeso.Text, "0", -1)     ' Peso
                    lstEntradas.SelectedItems(0).SubItems(10).Text = Format(CDbl(TextoNumerico(txtPrecioGramo.Text, "0", -1)), DecimCompra)  ' Precio Gramo
                Else
                    lstEntradas.SelectedItems(0).SubItems(8).Text = "U"             ' Tipo Precio
                    lstEntradas.SelectedItems(0).SubItems(9).Text = ""              ' Peso
                    lstEntradas.SelectedItems(0).SubItems(10).Text = ""             ' Precio Gramo
                End If
                lstEntradas.SelectedItems(0).SubItems(11).Text = Format(CDbl(TextoNumerico(txtPrecio.Text, "0", -1)), DecimCompra)    ' Precio
                lstEntradas.SelectedItems(0).SubItems(12).Text = TextoNumerico(txtDescuento.Text, "0", -1)                      ' Descuento
                lstEntradas.SelectedItems(0).SubItems(13).Text = Format(txtPrecio.Text * (1 - (TextoNumerico(txtDescuento.Text, "0", -1) / 100)) * Cantidad, DecimCompra)  ' Subtotal
                If VersionTPV = 3 And UsarEnvases = True Then
                    lstEntradas.SelectedItems(0).SubItems(14).Text = cmbEnvase.Text   ' Envase
                Else
                    lstEntradas.SelectedItems(0).SubItems(14).Text = ""   ' Envase
                End If
                If VersionTPV = 4 And existeReg Then
                    lstEntradas.SelectedItems(0).SubItems(15).Text = "1"                       ' Varios precios
                    lstEntradas.SelectedItems(0).SubItems(16).Text = CStr(IndPrecio)           ' Indice precio
                    lstEntradas.SelectedItems(0).SubItems(17).Text = CodBarrasPrecio           ' Codigo de barras precio
                Else
                    lstEntradas.SelectedItems(0).SubItems(15).Text = "0"                       ' Varios precios
                    lstEntradas.SelectedItems(0).SubItems(16).Text = ""                        ' Indice precio
                    lstEntradas.SelectedItems(0).SubItems(17).Text = ""                        ' Codigo de barras precio
                End If

                lstEntradas.SelectedItems(0).SubItems(18).Text = Format(CDbl(txtBeneficio.Text), "0.00")   ' Beneficio
                lstEntradas.SelectedItems(0).SubItems(19).Text = Format(CDbl(txtPVP.Text), DecimVenta)     ' PVP
                lstEntradas.SelectedItems(0).SubItems(20).Text = CStr(CDbl(TextoNumerico(txtCantidadSinCargo.Text, "0", -1)))      ' Cantidad Sin Cargo
                lstEntradas.SelectedItems(0).SubItems(21).Text = CStr(CDbl(TextoNumerico(txtCantidad.Text, "0", -1)))      ' Cantidad
                lstEntradas.SelectedItems(0).SubItems(22).Text = Format(txtPrecio.Text * (1 - (TextoNumerico(txtDescuento.Text, "0", -1) / 100)), DecimCompra)
            End If
            ' Edit mode ends even when no line was selected, so the next click adds a line.
            ModificarConcepto = False
            lstEntradas.Enabled = True
            btnAñadir.ImageIndex = 15
        End If

        If ckAutomatico.Checked = True Then
            ' Si las etiquetas son automaticas se imprime solo la que se ha añadido
            ReDim BufferEtiq(0)
            ImprimirEtiqAuto(lblCodArticulo.Text, Cantidad, False, "")
            ' Imprimo la etiq
            If BufferEtiq.GetLength(0) > 1 Then
                If ImpresorasDef.IndPuerto Then
                    ImprimirEtiquetas2()
                Else
                    ImprimirEtiquetas3()
                End If
            End If
        End If

        ' Recalculates the receipt total after the list has changed.
        Calculo()       ' Recalculo la factura

        limpiarArticulo()
        SetFocus2(txtCodArticulo)
    End Sub

    Private Sub limpiarArticulo()
        ' Clears only the quantity and price fields of the current article. The code field and the
        ' size, container and warehouse choices stay for the next entry.
        lblCodArticulo.Text = ""
        lblCdArticulo.Text = ""
        txtCantidad.Text = ""
        txtCantidadSinCargo.Text = ""
        txtPrecio.Text = ""
        txtDescuento.Text = ""
        txtBeneficio.Text = ""
        txtPVP.Text = ""
        txtPeso.Text = ""
        txtPrecioGramo.Text = ""
    End Sub

    ' Limpia todos los campos predeterminados
    Public Sub LimpiarB()
        ' Full reset of the article area: it also empties the code field and the size and
        ' container lists, hides their panels and reloads the warehouses.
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
        ' Precios multiples
        txtPrecio.Text = ""
        txtPrecio.Tag = ""
        txtDescuento.Text = ""
        txtBeneficio.Text = ""
        txtPVP.Text = ""

    End Sub

End Class
