' Handles the goods-entry form's price field, article lookup, line removal and keyboard shortcuts.
' Editing the price recomputes the margin and, for a six-character article code, the cost labels.
' Articles are found either through the frmBusArt1 dialog or by typing a code that is tried
' against several code columns in turn. Both paths leave the result in the BuscaArticulo record,
' which the form reads into lblCodArticulo before calling UltimoPrecio, and then clears so the
' next lookup starts empty. The BloqCalc flag stops the margin calculation from running again
' while its own result is being written.
Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recomputes the margin each time the purchase price changes, then refreshes the cost labels
    ''' and calls CalcularDescuentoSinCargo.
    ''' </summary>
    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        Dim PVP As Double
        Dim PrecioSin As Double
        Dim datosRegistros As DataSet
        Dim Registro As DataRow
        Dim Impuestos As Double
        Dim Recargo As Double

        ' Formatting runs before the BloqCalc check, so the field is formatted even when the
        ' calculation is skipped.
        Call FormatoTextBox(sender, 6)

        ' BloqCalc is True only while txtBeneficio is being written below, so a change event
        ' raised during that write returns here instead of recalculating.
        If BloqCalc = True Then
            Exit Sub
        End If
        BloqCalc = True

        ' Removes VAT from the sale price; for example, 12.10 with ValorIVA 21 gives 10.
        PVP = (TextoNumerico(txtPVP.Text, "0", -1)) / (1 + ValorIVA / 100)
        ' Net purchase price after discount; for example, 8 with a 0 discount stays 8, and 8 with
        ' 10 gives 7.2.
        PrecioSin = (TextoNumerico(txtPrecio.Text, "0", -1)) * (1 - (TextoNumerico(txtDescuento.Text, "0", -1)) / 100)
        ' A net purchase price of zero shows a margin of 0.
        If PrecioSin <> 0 Then
            ' Margin as a percentage over net cost, rounded to three decimals; with 10 and 8 this
            ' gives (10 / 8 - 1) * 100 = 25.
            txtBeneficio.Text = Math.Round(((PVP / PrecioSin) - 1) * 100, 3)
        Else
            txtBeneficio.Text = "0"
        End If
        BloqCalc = False
        ' Skipped only when VersionTPV is 4 and the weight panel is visible, or when the code is
        ' not six characters long, or when the cost label is still empty.
        If (Not (VersionTPV = 4) Or Not (PanelPeso.Visible = True)) AndAlso (Len(lblCodArticulo.Text) = 6 And lblCosteSinIva.Text <> "") Then


            datosRegistros = New DataSet

            ' Single quotes are doubled so the typed code stays inside the SQL string literal.
            ConsultaSQL("SELECT ImpuestosR,Recargo,Impuestos FROM Articulos WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", datosRegistros)

            ' Consulta vacia
            If datosRegistros.Tables(0).Rows.Count > 0 Then

                ' If several rows match, the values from the last row are kept.
                For Each Registro In datosRegistros.Tables(0).Rows
                    Impuestos = ExtraeCampo(Registro.Item("ImpuestosR"), 0, "dd/MM/yy")
                    Recargo = ExtraeCampo(Registro.Item("Recargo"), 0, "dd/MM/yy")

                Next

                lblCosteSinIva.Text = Format(CDbl(TextoNumerico(txtPrecio.Text, "0", -1)), DecimCompra)
                ' Adds both tax rates to the cost; for example, a price of 8 with ImpuestosR 21
                ' and Recargo 5.2 gives 8 * 1.262 = 10.096.
                lblCosteIvaInc.Text = Format((TextoNumerico(txtPrecio.Text, "0", -1)) * (1 + (Impuestos + Recargo) / 100), DecimCompra)
                lblBeneficio.Text = Format((TextoNumerico(lblPVPSinIva.Text, "0", -1)) - (TextoNumerico(lblCosteSinIva.Text, "0", -1)), DecimCompra)
                ' Divides the two label texts through implicit numeric conversion; for example, a
                ' profit of 2 on a cost of 8 shows 25.
                lblBeneficioPor.Text = (lblBeneficio.Text / lblCosteSinIva.Text) * 100
            End If
        End If

        ' Runs on every price change that got past the BloqCalc check, whether or not the cost
        ' labels were refreshed.
        CalcularDescuentoSinCargo()

    End Sub


    ''' <summary>
    ''' Unlike the F9 shortcut, the button also calls UltimoPrecio after the search.
    ''' </summary>
    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        Call BuscarArticulo()
        Call UltimoPrecio()
    End Sub

    ''' <summary>
    ''' Opens the article search modally with this form as owner, then treats a non-empty
    ''' BuscaArticulo.CodArticulo as the chosen article. In version 4 with UsarPrecios, the chosen
    ''' price code is loaded too.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim FrmBuscar As New frmBusArt1

        FrmBuscar.Owner = Me
        FrmBuscar.ShowDialog()

        If BuscaArticulo.CodArticulo <> "" Then
            lblCodArticulo.Text = BuscaArticulo.CodArticulo
            If VersionTPV = 4 And UsarPrecios = True Then
                Call CargarPrecioArticulo(BuscaArticulo.CodPrecio)
            End If
        End If
        ' Cleared whether or not an article was chosen, so a later lookup never reuses this code.
        BuscaArticulo.CodArticulo = ""

        ' Moves focus to the size combo when sizes are shown, and otherwise to the warehouse list.
        If PanelTalla.Visible = True Then
            cmbTalla.Focus()
        Else
            cbAlmacen.Focus()
        End If

    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim Iterador As Integer

        Iterador = 0
        ' The index advances only when nothing is removed, because each removal shifts the later
        ' items down one place. For example, with items 0, 1 and 2 where 0 and 1 are selected,
        ' index 0 is removed twice, and the loop then ends at index 1 against a count of 1.
        Do Until Iterador = lstEntradas.Items.Count
            If lstEntradas.Items.Item(Iterador).Selected = True Then
                lstEntradas.Items.Item(Iterador).Remove()
            Else
                Iterador = Iterador + 1
            End If
        Loop

        'Salgo del boton Quitar y Actualizo el texto del calculo
        Call Calculo()

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts that mirror the toolbar: each function key acts only when its toolbar
    ''' button, chosen by index, is enabled, and any Alt combination is ignored.
    ''' </summary>
    Private Sub frmEntradas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Alt = True Then Exit Sub

        Select Case e.KeyCode

            Case Keys.F2
                If BarraEnt.Buttons.Item(3).Enabled = True Then Call Nuevo()
            Case Keys.F3
                If BarraEnt.Buttons.Item(4).Enabled = True Then Call Modificar()

            Case Keys.F4
                If BarraEnt.Buttons.Item(5).Enabled = True Then Call Guardar()
            ' Escape cancels the current edit while the cancel button is enabled, and otherwise
            ' closes the form.
            Case Keys.Escape
                If BarraEnt.Buttons.Item(6).Enabled = True Then
                    Call Cancelar()
                Else
                    Me.Close()
                End If

            Case Keys.Enter
                ' Enter is left alone in txtObservaciones.
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub

                ' In other fields Enter moves on through SendEnter and is marked handled. For
                ' txtCodArticulo and txtProveedor it is not marked handled, so their own Enter
                ' handling, such as txtCodArticulo_KeyDown, still receives the key.
                If Me.ActiveControl.Name <> "txtCodArticulo" And Me.ActiveControl.Name <> "txtProveedor" Then
                    SendEnter(Me)
                    e.Handled = True
                Else
                    SendEnter(Me)
                End If
            Case Keys.F5
                If BarraEnt.Buttons.Item(7).Enabled = True Then Call Eliminar()
            Case Keys.F6
                If BarraEnt.Buttons.Item(9).Enabled = True Then Call Abrir()
            Case Keys.F7
                If BarraEnt.Buttons.Item(10).Enabled = True Then Call Imprimir()
            Case Keys.F9
                If btnBuscarArticulo.Enabled = True Then Call BuscarArticulo()
            Case Keys.F10
                If btnModPrecios.Enabled = True Then Me.btnModPrecios.PerformClick()

        End Select
    End Sub

    Private Sub txtAlbProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlbProveedor.TextChanged
        Call FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodArticulo.TextChanged
        Call FormatoTextBox(sender, 56)
    End Sub

    ''' <summary>
    ''' Resolves a typed code to an article by trying, in order: Articulos.CodigoBarras, the
    ''' CodigosBarras table, size barcodes in CodigosBarrasT, price codes in
    ''' PreciosArticulos.CodPropio, and finally RefFab. Every comparison ignores case, and the first
    ''' query returning rows wins, using its first row only.
    ''' </summary>
    Private Sub txtCodArticulo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodArticulo.KeyDown
        Dim Registro As DataSet
        Dim TallasArt As String
        Dim Encontrado As Boolean

        If e.KeyCode = Keys.Enter Then
            ' Marks Enter as handled here, because this handler consumes it.
            e.Handled = True

            Registro = New DataSet

            TallasArt = ""
            Encontrado = False

            If txtCodArticulo.Text <> "" Then


                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Registro)

                If Registro.Tables(0).Rows.Count > 0 Then
                    ' A match on the article's own barcode is stored in CodPropio, not CodBarras,
                    ' so it is later shown through the CodPropio branch.
                    BuscaArticulo.CodArticulo = ExtraeCampo(Registro.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(Registro.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                    BuscaArticulo.Familia = ExtraeCampo(Registro.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                    BuscaArticulo.Marca = ExtraeCampo(Registro.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    BuscaArticulo.CodPropio = ExtraeCampo(Registro.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                    BuscaArticulo.CodBarras = ""
                    BuscaArticulo.CodPrecio = ""
                Else
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,CodigosBarras.CodigoBarras FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE UPPER(CodigosBarras.CodigoBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Registro)

                    If Registro.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(Registro.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                        BuscaArticulo.Nombre = ExtraeCampo(Registro.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                        BuscaArticulo.Familia = ExtraeCampo(Registro.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                        BuscaArticulo.Marca = ExtraeCampo(Registro.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.CodBarras = ExtraeCampo(Registro.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                        BuscaArticulo.CodPropio = ""
                        BuscaArticulo.CodPrecio = ""
                    Else
                        ' A size-barcode match also fills GrupoTallas and Talla, which later
                        ' preselect the size in cmbTalla.
                        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarTallas,Articulos.GrupoTallas as GrupoTallas,CodigosBarrasT.Talla as Talla,CodigosBarrasT.CodBarras as CodBarras,Articulos.UsarPeso as UsarPeso FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE UPPER(CodigosBarrasT.CodBarras)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Registro)

                        If Registro.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(Registro.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                            BuscaArticulo.Nombre = ExtraeCampo(Registro.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                            BuscaArticulo.Familia = ExtraeCampo(Registro.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                            BuscaArticulo.Marca = ExtraeCampo(Registro.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                            BuscaArticulo.GrupoTallas = ExtraeCampo(Registro.Tables(0).Rows(0).Item("GrupoTallas"), "", "dd/MM/yy")
                            BuscaArticulo.Talla = ExtraeCampo(Registro.Tables(0).Rows(0).Item("Talla"), "", "dd/MM/yy")
                            BuscaArticulo.CodBarras = ExtraeCampo(Registro.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy")
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                        Else
                            ' A price-code match fills CodPrecio and BuscaArticulo.UsarPrecios,
                            ' which lead to CargarPrecioArticulo further down.
                            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,PreciosArticulos.CodPropio,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Registro)

                            If Registro.Tables(0).Rows.Count > 0 Then
                                BuscaArticulo.CodArticulo = ExtraeCampo(Registro.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                                BuscaArticulo.Nombre = ExtraeCampo(Registro.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                                BuscaArticulo.Familia = ExtraeCampo(Registro.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                                BuscaArticulo.Marca = ExtraeCampo(Registro.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                                BuscaArticulo.GrupoTallas = ""
                                BuscaArticulo.Talla = ""
                                BuscaArticulo.CodBarras = ""
                                BuscaArticulo.CodPropio = ""
                                BuscaArticulo.CodPrecio = ExtraeCampo(Registro.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                                BuscaArticulo.UsarPrecios = ExtraeCampo(Registro.Tables(0).Rows(0).Item(5), False, "dd/MM/yy")
                            Else
                                ' The last attempt matches the RefFab reference, storing the
                                ' article's barcode in CodPropio and its UsarPeso flag.
                                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.CodigoBarras,Articulos.UsarPeso as UsarPeso FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE UPPER(RefFab)=UPPER('" & Replace(txtCodArticulo.Text, "'", "''") & "')", Registro)

                                If Registro.Tables(0).Rows.Count > 0 Then
                                    BuscaArticulo.CodArticulo = ExtraeCampo(Registro.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                                    BuscaArticulo.Nombre = ExtraeCampo(Registro.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                                    BuscaArticulo.Familia = ExtraeCampo(Registro.Tables(0).Rows(0).Item(2), "", "dd/MM/yy")
                                    BuscaArticulo.Marca = ExtraeCampo(Registro.Tables(0).Rows(0).Item(3), "", "dd/MM/yy")
                                    BuscaArticulo.GrupoTallas = ""
                                    BuscaArticulo.Talla = ""
                                    BuscaArticulo.CodPropio = ExtraeCampo(Registro.Tables(0).Rows(0).Item(4), "", "dd/MM/yy")
                                    BuscaArticulo.CodBarras = ""
                                    BuscaArticulo.CodPrecio = ""
                                    BuscaArticulo.UsarPeso = ExtraeCampo(Registro.Tables(0).Rows(0).Item("UsarPeso"), False, "dd/MM/yy")
                                Else
                                    ' Nothing matched: the record is emptied so that the code
                                    ' below does nothing, and the user is offered NuevoArticulo
                                    ' for the typed code before focus returns to the field.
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
                                        If MsgBox("No existe el Articulo Especificado." & vbCrLf & "¿Desea Crear un nuevo artículo con este codigo?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                                            Call NuevoArticulo(txtCodArticulo.Text)
                                        End If
                                        SetFocus2(txtCodArticulo)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' An empty code opens the search dialog instead, with Descatalogados set to True.
                Dim ExtArticulo As New frmBusArt1
                ExtArticulo.Owner = Me
                ExtArticulo.Descatalogados = True
                ExtArticulo.ShowDialog()
            End If


            ' The field is rewritten with the most specific code found: a barcode first, then
            ' CodPropio, then the price code only when VersionTPV is 4. If none of these is set,
            ' the typed text stays as it is.
            If BuscaArticulo.CodArticulo <> "" Then
                If BuscaArticulo.CodBarras <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodBarras
                ElseIf BuscaArticulo.CodPropio <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodPropio
                ElseIf VersionTPV = 4 And BuscaArticulo.CodPrecio <> "" Then
                    txtCodArticulo.Text = BuscaArticulo.CodPrecio
                End If
                lblCodArticulo.Text = BuscaArticulo.CodArticulo

                ' Called after lblCodArticulo is set, following the same order as the search
                ' button.
                Call UltimoPrecio()

                ' FindStringExact returns -1 when the size is not in the list, which leaves the
                ' combo with no selection.
                If PanelTalla.Visible = True And cmbTalla.Items.Count > 0 Then
                    If BuscaArticulo.Talla <> "" Then cmbTalla.SelectedIndex = cmbTalla.FindStringExact(BuscaArticulo.Talla)
                End If

                ' Checks the form-level UsarPrecios rather than BuscaArticulo.UsarPrecios, and
                ' unlike BuscarArticulo it does not require VersionTPV 4.
                If UsarPrecios = True Then
                    If BuscaArticulo.CodPrecio <> "" Then Call CargarPrecioArticulo(BuscaArticulo.CodPrecio)
                End If

            End If

            ' Empties the shared record so the next lookup, from either path, cannot pick up this
            ' article.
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
