' Handles the line grid of an invoice dialog: it validates the entry fields, then either rewrites
' the selected row of the Tabla ListView or appends a new row, using a fixed column layout from 0
' to 19. Behaviour branches on VersionTPV: version 2 checks sizes, version 3 checks containers,
' and version 4 may derive a price index and a six-character price barcode. That barcode must not
' already exist in CodigosBarras or Articulos, and it is reconciled against rows already in the
' grid. The ModificarConcepto flag chooses between editing and adding. Every change ends with
' NumerarTabla and then Calcular, so row numbers and totals follow the grid contents.
#Region "Option"
Option Explicit On
Option Strict Off
#End Region

Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

#Region "Variables Locales"
#End Region

    ''' <summary>
    ''' Validates the form, works out version-specific values, and then writes the row. Any failed
    ''' check shows a message and exits before the grid is touched. Column layout: 1 typed code, 2
    ''' quantity, 3 description label, 4-5 size group and size, 6 price, 7-8 discounts, 9 line
    ''' total, 10 warehouse name, 11 article code, 12 warehouse code, 13 blank, 14 container, 15
    ''' price flag, 16 price index, 17 price barcode, 18 benefit, 19 sale price.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim ConcepAux As ListViewItem
        Dim CodPrecio As String
        Dim CodBarPrecio As String
        Dim DsAux As DataSet
        Dim CodPrecioIndice As Integer
        Dim UsaPrecios As Boolean
        ' These defaults only reach the grid when UsaPrecios becomes True. Otherwise columns 16
        ' and 17 are written blank.
        UsaPrecios = False
        CodPrecioIndice = 1
        CodBarPrecio = ""
        DsAux = New DataSet

        'compruebo que el precio y la cantidad sean válidos
        If IsNumeric(txtCantidad.Text) = False Then
            ' Validation order matters: quantity, price, warehouse, benefit, then sale price.
            ' Focus goes to the first field that fails.
            MsgBox("La Cantidad indicada no es válida", MsgBoxStyle.Exclamation)
            SetFocus2(txtCantidad) : Exit Sub
        End If
        If IsNumeric(txtPrecio.Text) = False Then
            MsgBox("El precio indicado no es válido", MsgBoxStyle.Exclamation)
            SetFocus2(txtPrecio) : Exit Sub
        End If

        'compruebo que se haya introducioso la concepto del almacen
        If Me.cbAlmacen.SelectedIndex < 0 Then
            MsgBox("no ha seleccionado un almacén válido", MsgBoxStyle.Exclamation)
            SetFocus2(cbAlmacen) : Exit Sub
        End If

        ' Each of these guards exits when EnBlancoNum returns True for that field.
        If EnBlancoNum(txtBeneficio, "el beneficio del artículo") Then Exit Sub
        If EnBlancoNum(txtPVP, "el precio de venta del artículo") Then Exit Sub

        'comprobar que el precio de venta sea superior al coste
        If CDbl(TextoNumerico(Me.txtBeneficio.Text, "0", -1)) <= 0 And ConfigTPV.ActualizarPrecios Then
            ' The benefit at or below zero is taken to mean selling at or below cost. The user is
            ' asked only when ConfigTPV.ActualizarPrecios is set, and answering No returns focus
            ' to the sale price.
            If MsgBox("¿Está seguro de introducir un precio de venta inferior al coste del artículo?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                txtPVP.Focus() : Exit Sub
            End If
        End If


        'si es la version 2 compruebo que se haya introducido una talla (si corresponde)
        If VersionTPV = 2 Then
            If UsarTallas Then
                ' The size group code must be exactly three characters before a size from cmbTalla
                ' is accepted.
                If Len(GrupoTallas) <> 3 Then
                    MsgBox("El artículo introducido no tiene un grupo de tallas válido.", MsgBoxStyle.Exclamation)
                    Me.cmbTalla.Focus() : Exit Sub
                Else
                    If Me.cmbTalla.SelectedIndex < 0 Then
                        MsgBox("La talla introducida no es correcta.", MsgBoxStyle.Exclamation)
                        Me.cmbTalla.Focus() : Exit Sub
                    End If
                End If
            End If
        ElseIf VersionTPV = 3 Then
            If UsarEnvases Then
                If Me.cmbEnvase.SelectedIndex < 0 Then
                    MsgBox("El envase introducido no es correcto.", MsgBoxStyle.Exclamation)
                    Me.cmbEnvase.Focus() : Exit Sub
                End If
            End If
        ElseIf VersionTPV = 4 Then
            ' Version 4: first checks whether this article keeps per-price records. Quotes in the
            ' code are doubled so the literal stays valid SQL.
            ConsultaSQL("SELECT UsarPrecios FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", DsAux)
            If DsAux.Tables(0).Rows.Count > 0 Then
                If CBool(ExtraeCampo(DsAux.Tables(0).Rows(0).Item("UsarPrecios"), False, "dd/MM/yy")) Then
                    ' Looks for a stored price with the same net purchase base and sale price.
                    ' Discounts are added, not compounded: price 10 with discounts 5 and 10 gives
                    ' 10 * (1 - 15/100) = 8.5.
                    ConsultaSQL("SELECT  CodPropio,Indice FROM PreciosArticulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "' " & _
                            "AND BaseImpCompra='" & Str(CDbl(TextoNumerico(txtPrecio.Text, "0", -1)) * (1 - (CDbl(TextoNumerico(txtDto1.Text, "0", -1)) + CDbl(TextoNumerico(txtDto2.Text, "0", -1))) / 100)) & "' " & _
                            "AND PVP='" & Str(CDbl(txtPVP.Text)) & "'", DsAux)
                    ' Set whenever the article uses prices, whether or not a stored match is
                    ' found.
                    UsaPrecios = True
                    If DsAux.Tables(0).Rows.Count > 0 Then
                        ' An exact stored match is reused as it is, and the grid loop below is
                        ' skipped.
                        CodBarPrecio = ExtraeCampo(DsAux.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy")
                        CodPrecioIndice = ExtraeCampo(DsAux.Tables(0).Rows(0).Item("Indice"), "", "dd/MM/yy")
                    Else
                        DsAux = New DataSet 'vacio el dataset
                        ' No match, so the new code starts from the highest-index stored price.
                        ConsultaSQL("SELECT TOP 1 CodPropio,Indice FROM PreciosArticulos" & _
                                            " WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'" & _
                                            " ORDER BY Indice DESC", DsAux)

                        If DsAux.Tables(0).Rows.Count > 0 Then
                            ' Characters 5-6 of that price's code seed NuevoCodPrecio, and the new
                            ' index is one past its Indice. With no stored prices the seed is
                            ' empty and the index is 1.
                            CodPrecio = Mid(ExtraeCampo(DsAux.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy"), 5, 2)
                            CodPrecioIndice = ExtraeCampo(DsAux.Tables(0).Rows(0).Item("Indice"), 0, "dd/MM/yy") + 1
                        Else
                            CodPrecio = ""
                            CodPrecioIndice = 1
                        End If

                        'desde aqui busco si ya existe citado codigo de barras para aumentar el codigo de precio
                        Do
                            ' The barcode shape depends on characters 2-3 of the article code. For
                            ' "012345", 12 lies in 10..35, so CodificaNumALetras("02") is followed
                            ' by "345" and then the price code. For "005678", 5 is at most 9, so
                            ' "5678" is followed by the price code. Values above 35 stop the whole
                            ' operation.
                            If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                    CodPrecio = NuevoCodPrecio(CodPrecio)
                                    CodBarPrecio = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, "0")) & Mid(lblCodArticulo.Text, 4, 3) & CodPrecio
                                Else
                                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                                    Exit Sub
                                End If
                            Else
                                CodPrecio = NuevoCodPrecio(CodPrecio)
                                CodBarPrecio = Mid(lblCodArticulo.Text, 3, 4) & CodPrecio
                            End If

                            ' Any result that is not exactly six characters means no more price
                            ' codes fit this article, and the operation stops.
                            If Len(CodBarPrecio) <> 6 Then
                                MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                            'buscar en la tabla de codigos de barras
                            ConsultaSQL("SELECT CodArticulo FROM CodigosBarras WHERE UPPER(CodigoBarras)=UPPER('" & Replace(CodBarPrecio, "'", "''") & "')", DsAux)

                            ' If the candidate already exists in either barcode table, it is
                            ' cleared. The loop then repeats and NuevoCodPrecio advances from the
                            ' last value. It ends at the first free code or exits at one of the
                            ' limits above.
                            If DsAux.Tables(0).Rows.Count > 0 Then
                                CodBarPrecio = ""
                            Else
                                'buscar en la tabla de articulos
                                ConsultaSQL("SELECT CodArticulo FROM Articulos WHERE UPPER(CodigoBarras)=UPPER('" & Replace(CodBarPrecio, "'", "''") & "')", DsAux)
                                If DsAux.Tables(0).Rows.Count > 0 Then
                                    CodBarPrecio = ""
                                End If
                            End If
                        Loop Until CodBarPrecio <> ""

                        'recorro las lineas de la lista y me quedo con el primer indice libre.
                        For Each ConcepAux In Tabla.Items
                            'si se va a modificar el concepto asi lo indica el codbarcampo del precio marca con cuadrado
                            'sustituyendo la linea actual de datos por la modificada.
                            If ModificarConcepto Then
                                ' Edit mode: only other rows of the same article are considered,
                                ' skipping the row being edited, and only those whose index
                                ' (column 16) is at least the current candidate index.
                                If Tabla.SelectedItems(0).Index <> ConcepAux.Index And ConcepAux.SubItems(11).Text = lblCodArticulo.Text Then
                                    If CodPrecioIndice <= CInt(TextoNumerico(ConcepAux.SubItems(16).Text, "0", -1)) Then
                                        ' A grid row with the same net cost (columns 6-8, with
                                        ' discounts added) and sale price (column 19) gives its
                                        ' index and barcode to this line, and the search stops.
                                        If CDbl(txtPrecio.Text) * (1 - (CDbl(TextoNumerico(txtDto1.Text, "0", -1)) + CDbl(TextoNumerico(txtDto2.Text, "0", -1))) / 100) = CDbl(TextoNumerico(ConcepAux.SubItems(6).Text, "0", -1)) * (1 - (CDbl(TextoNumerico(ConcepAux.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(ConcepAux.SubItems(8).Text, "0", -1))) / 100) And CDbl(txtPVP.Text) = CDbl(TextoNumerico(ConcepAux.SubItems(19).Text, "0", -1)) Then
                                            CodPrecioIndice = CInt(TextoNumerico(ConcepAux.SubItems(16).Text, "0", -1))
                                            CodBarPrecio = ConcepAux.SubItems(17).Text
                                            Exit For
                                        Else
                                            ' The edited row belonged to another article or had no
                                            ' price barcode, so the next code after this grid
                                            ' row's code is taken. The index becomes one past that
                                            ' row's index.
                                            If Tabla.SelectedItems(0).SubItems(11).Text <> lblCodArticulo.Text Or Tabla.SelectedItems(0).SubItems(17).Text = "" Then
                                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                                    If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                                        ' Same two barcode shapes as the lookup loop, but
                                                        ' seeded from characters 5-6 of the grid row's
                                                        ' barcode (column 17).
                                                        CodPrecio = NuevoCodPrecio(Mid(ConcepAux.SubItems(17).Text, 5, 2))
                                                        CodBarPrecio = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, "0")) & Mid(lblCodArticulo.Text, 4, 3) & CodPrecio
                                                    Else
                                                        MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                                                        Exit Sub
                                                    End If
                                                Else
                                                    CodPrecio = NuevoCodPrecio(Mid(ConcepAux.SubItems(17).Text, 5, 2))
                                                    CodBarPrecio = Mid(lblCodArticulo.Text, 3, 4) & CodPrecio
                                                End If
                                                ' Grid rows are scanned in order, so each later row
                                                ' of the article with a higher index can push the
                                                ' candidate further.
                                                CodPrecioIndice = CInt(TextoNumerico(ConcepAux.SubItems(16).Text, "0", -1)) + 1
                                                If Len(CodBarPrecio) <> 6 Then
                                                    MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo precios", MsgBoxStyle.Information)
                                                    Exit Sub
                                                End If
                                            Else
                                                ' The edited row already carries a price code for
                                                ' this article, so it keeps its own index and
                                                ' barcode.
                                                CodPrecioIndice = CInt(TextoNumerico(Tabla.SelectedItems(0).SubItems(16).Text, "0", -1))
                                                CodBarPrecio = Tabla.SelectedItems(0).SubItems(17).Text
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                'si no se va a modificar el concepto se recorre la lista buscando el primer indice libre y se cargan los datos en la proxima línea
                                If ConcepAux.SubItems(11).Text = lblCodArticulo.Text Then
                                    ' Add mode: every row of the same article whose index is at
                                    ' least the candidate is either reused on an exact cost and
                                    ' sale price match, or used to step past its code and index.
                                    If CodPrecioIndice <= CInt(TextoNumerico(ConcepAux.SubItems(16).Text, "0", -1)) Then
                                        If CDbl(txtPrecio.Text) * (1 - (CDbl(TextoNumerico(txtDto1.Text, "0", -1)) + CDbl(TextoNumerico(txtDto2.Text, "0", -1))) / 100) = CDbl(TextoNumerico(ConcepAux.SubItems(6).Text, "0", -1)) * (1 - (CDbl(TextoNumerico(ConcepAux.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(ConcepAux.SubItems(8).Text, "0", -1))) / 100) And CDbl(txtPVP.Text) = CDbl(TextoNumerico(ConcepAux.SubItems(19).Text, "0", -1)) Then
                                            CodPrecioIndice = CInt(TextoNumerico(ConcepAux.SubItems(16).Text, "0", -1))
                                            CodBarPrecio = ConcepAux.SubItems(17).Text
                                            Exit For
                                        Else
                                            'obtengo el primer index libre
                                            If CInt(Mid(lblCodArticulo.Text, 2, 2)) > 9 Then
                                                If CInt(Mid(lblCodArticulo.Text, 2, 2)) <= 35 Then
                                                    CodPrecio = NuevoCodPrecio(Mid(ConcepAux.SubItems(17).Text, 5, 2))
                                                    CodBarPrecio = CodificaNumALetras(CStr(CInt(Mid(lblCodArticulo.Text, 2, 2)) - 10).PadLeft(2, "0")) & Mid(lblCodArticulo.Text, 4, 3) & CodPrecio
                                                Else
                                                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                                                    Exit Sub
                                                End If
                                            Else
                                                CodPrecio = NuevoCodPrecio(Mid(ConcepAux.SubItems(17).Text, 5, 2))
                                                CodBarPrecio = Mid(lblCodArticulo.Text, 3, 4) & CodPrecio
                                            End If

                                            ' The candidate index becomes one past this row's
                                            ' index. For example, rows with indexes 3 and 4 lead
                                            ' to a candidate of 5.
                                            CodPrecioIndice = CInt(TextoNumerico(ConcepAux.SubItems(16).Text, "0", -1)) + 1
                                            If Len(CodBarPrecio) <> 6 Then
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


        'si se va a modificar el concepto
        'añado valores.
        If ModificarConcepto Then
            ' Rewrites the selected row in place, column by column, in the same order the add
            ' branch uses.
            If Tabla.SelectedItems.Count > 0 Then
                Tabla.SelectedItems(0).SubItems(1).Text = txtCodArticulo.Text
                Tabla.SelectedItems(0).SubItems(2).Text = txtCantidad.Text
                Tabla.SelectedItems(0).SubItems(3).Text = lblCdArticulo.Text
                ' Size columns are filled only for version 2 with a three-character group and a
                ' visible size panel. Otherwise they are blanked so stale values from the old row
                ' do not remain.
                If VersionTPV = 2 And Len(GrupoTallas) = 3 And PanelTalla.Visible = True Then
                    Tabla.SelectedItems(0).SubItems(4).Text = GrupoTallas
                    Tabla.SelectedItems(0).SubItems(5).Text = cmbTalla.Text
                Else
                    'dejo en blanco los campos Talla y GrupoTallas
                    Tabla.SelectedItems(0).SubItems(4).Text = ""
                    Tabla.SelectedItems(0).SubItems(5).Text = ""
                End If
                ' Price and line total are stored with DecimCompra formatting. Non-numeric text
                ' becomes an empty string.
                Tabla.SelectedItems(0).SubItems(6).Text = IIf(IsNumeric(txtPrecio.Text), Format(CDbl(txtPrecio.Text), DecimCompra), "")
                Tabla.SelectedItems(0).SubItems(7).Text = txtDto1.Text
                Tabla.SelectedItems(0).SubItems(8).Text = txtDto2.Text
                Tabla.SelectedItems(0).SubItems(9).Text = IIf(IsNumeric(lblTotalConcepto.Text), Format(CDbl(lblTotalConcepto.Text), DecimCompra), "")
                Tabla.SelectedItems(0).SubItems(10).Text = cbAlmacen.Text
                ' Article code and warehouse code are stored only when the article code has six
                ' characters. Columns 11 and 16 are what the version 4 grid search uses to match
                ' rows.
                Tabla.SelectedItems(0).SubItems(11).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", lblCodArticulo.Text)
                Tabla.SelectedItems(0).SubItems(12).Text = IIf(Len(lblCodArticulo.Text) <> 6, "", LeerAlmacen(cbAlmacen.Text))
                ' Column 13 is not touched here, so whatever the row held is kept.
                If VersionTPV = 3 And PanelEnvase.Visible Then
                    Tabla.SelectedItems(0).SubItems(14).Text = cmbEnvase.Text
                Else
                    'dejo en blanco los capos Envase y CodEnvase
                    Tabla.SelectedItems(0).SubItems(14).Text = ""
                End If
                ' Column 15 holds "1" or "0" for price tracking. Columns 16-17 hold the index and
                ' barcode computed above, or blanks.
                If VersionTPV = 4 And UsaPrecios Then
                    Tabla.SelectedItems(0).SubItems(15).Text = "1" 'Usa precios
                    Tabla.SelectedItems(0).SubItems(16).Text = CodPrecioIndice
                    Tabla.SelectedItems(0).SubItems(17).Text = CodBarPrecio
                Else
                    Tabla.SelectedItems(0).SubItems(15).Text = "0" 'No Usa precios
                    Tabla.SelectedItems(0).SubItems(16).Text = ""
                    Tabla.SelectedItems(0).SubItems(17).Text = ""
                End If
                Tabla.SelectedItems(0).SubItems(18).Text = IIf(IsNumeric(txtBeneficio.Text), CStr(CDbl(txtBeneficio.Text)), "")
                ' Sale price uses DecimVenta formatting, while benefit is stored as the plain
                ' Double text.
                Tabla.SelectedItems(0).SubItems(19).Text = IIf(IsNumeric(txtPVP.Text), Format(CDbl(txtPVP.Text), DecimVenta), "")
            End If
            ' Leaves edit mode: the grid and the albaran button are enabled again and the add
            ' button's image is reset.
            ModificarConcepto = False
            Tabla.Enabled = True
            btnAlbaran.Enabled = True
            btnAñadir.ImageIndex = 14
        Else
            'si no se modifico el concepto, lo añado a la lista
            ConcepAux = Tabla.Items.Add(CStr(Tabla.Items.Count))
            ConcepAux.SubItems.Add(txtCodArticulo.Text)
            ConcepAux.SubItems.Add(txtCantidad.Text)
            ConcepAux.SubItems.Add(lblCdArticulo.Text)
            If VersionTPV = 2 And Len(GrupoTallas) = 3 And PanelTalla.Visible = True Then
                ConcepAux.SubItems.Add(GrupoTallas)
                ConcepAux.SubItems.Add(cmbTalla.Text)
            Else
                'dejo en blanco los items 4 y 5
                ConcepAux.SubItems.Add("")
                ConcepAux.SubItems.Add("")
            End If
            ConcepAux.SubItems.Add(IIf(IsNumeric(txtPrecio.Text), Format(CDbl(txtPrecio.Text), DecimCompra), ""))
            ConcepAux.SubItems.Add(txtDto1.Text)
            ConcepAux.SubItems.Add(txtDto2.Text)
            ConcepAux.SubItems.Add(IIf(IsNumeric(lblTotalConcepto.Text), Format(CDbl(lblTotalConcepto.Text), DecimCompra), ""))
            'añadir el almacen
            ConcepAux.SubItems.Add(cbAlmacen.Text)
            ConcepAux.SubItems.Add(IIf(Len(lblCodArticulo.Text) <> 6, "", lblCodArticulo.Text))
            ConcepAux.SubItems.Add(IIf(Len(lblCodArticulo.Text) <> 6, "", LeerAlmacen(cbAlmacen.Text)))
            ' Column 13 is always blank for new rows, which keeps the later column indexes
            ' aligned.
            ConcepAux.SubItems.Add("")
            If VersionTPV = 3 And PanelEnvase.Visible Then
                ConcepAux.SubItems.Add(cmbEnvase.Text)
            Else
                'dejo en blanco los capos Envase y CodEnvase
                ConcepAux.SubItems.Add("")
            End If
            If VersionTPV = 4 And UsaPrecios Then
                ConcepAux.SubItems.Add("1") 'Usa precios
                ConcepAux.SubItems.Add(CodPrecioIndice)
                ConcepAux.SubItems.Add(CodBarPrecio)
            Else
                ConcepAux.SubItems.Add("0") 'No Usa precios
                ConcepAux.SubItems.Add("")
                ConcepAux.SubItems.Add("")
            End If
            ConcepAux.SubItems.Add(IIf(IsNumeric(txtBeneficio.Text), CStr(CDbl(txtBeneficio.Text)), ""))
            ConcepAux.SubItems.Add(IIf(IsNumeric(txtPVP.Text), Format(CDbl(txtPVP.Text), DecimVenta), ""))
            ' New rows start checked only when ConfigTPV.ActualizarPrecios is on.
            If ConfigTPV.ActualizarPrecios Then ConcepAux.Checked = True
            ConcepAux = Nothing
        End If

        ' Renumbering comes before Calcular so totals are computed on the final grid.
        NumerarTabla()

        'calcula los totales
        Calcular()
        'obtiene el foco en las cajas de texto
        SetFocus2(txtCodArticulo)
    End Sub

    ''' <summary>
    ''' Writes 1..N into each row's text by position. It is called after every insert or removal so
    ''' the numbers stay continuous.
    ''' </summary>
    Private Sub NumerarTabla()
        Dim n As Integer
        For n = 0 To Tabla.Items.Count - 1
            Tabla.Items(n).Text = CStr(n + 1)
        Next
    End Sub
    ''' <summary>
    ''' Deletes all selected rows after one confirmation, then renumbers and recalculates. Focus
    ''' returns to the code field in all cases except when nothing is selected.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim n As Object

        'comprueba si hay conceptos seleccionados
        If Tabla.SelectedItems.Count < 1 Then
            MsgBox("SELECCIONE UNA CONCEPTO PARA PODER ELIMINARLO", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'pide confirmación del borrado
        n = MsgBox("¿Esta seguro de eliminar los conceptos de la factura seleccionados?", MsgBoxStyle.YesNo)
        If n = MsgBoxResult.Yes Then
            'borra los conceptos seleccionados
            While Tabla.SelectedItems.Count > 0
                ' Removes index 0 each time because every removal shrinks SelectedItems. Looping
                ' by position would skip rows.
                Tabla.Items.Remove(Tabla.SelectedItems(0))
            End While
            NumerarTabla()
            'recalculo totales
            Calcular()
        End If

        'obtiene el foco
        SetFocus2(txtCodArticulo)
    End Sub

    ''' <summary>
    ''' Keeps the remove and modify buttons in line with the selection. Several rows can be removed
    ''' but not modified, and with no selection both buttons are disabled.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count > 1 Then
            btnQuitar.Enabled = True
            btnModificar.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            ' A single row whose description starts with "ALBARAN" and whose quantity is not
            ' numeric can be removed but not modified.
            If Mid(Tabla.SelectedItems(0).SubItems(3).Text, 1, 7) = "ALBARAN" And Not IsNumeric(Tabla.SelectedItems(0).SubItems(2).Text) Then
                btnQuitar.Enabled = True
                btnModificar.Enabled = False
            Else
                btnQuitar.Enabled = True
                btnModificar.Enabled = True
            End If
        Else
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub
End Class
