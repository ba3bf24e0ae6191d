' Adds the selected article to the sale ticket and opens the movements form from the point-of-sale
' window. AñadirArticuloTicket reads the article code, name and price from labels on the form. It
' looks up tax, surcharge and, in version 4, an optional price-list price. Optional dialogs then
' override quantity, price, description and warehouse when their toggle buttons are coloured
' Brown. In version 2 with the sizes panel shown it also resolves a warehouse from stock and
' requires a valid size, then splits the quantity into paid and gift lines before recalculating.
Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    Private Sub AñadirArticuloTicket()
        ' Mid returns an empty string when the text is 17 characters or shorter, so the operation
        ' stops whenever the seller button text is no longer than that; nothing is read or added
        ' in that case.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim AlmArt As String
        ' Quantity defaults to one unit and changes only through the quantity dialog below; a
        ' negative value marks a return.
        Dim Cantidad As Decimal = 1
        Dim DESCRIPCION As Object
        Dim Precio As String

        Dim Data As DataSet

        Dim i, j As Integer
        Dim TipoIvaArticulo As Decimal = 0

        Dim Recargo As Decimal = 0

        ' The description defaults to the article label and is replaced only when the description
        ' dialog is accepted.
        DESCRIPCION = lbArticulo.Text
        Dim aux As String = ""

        Dim r As DataRow
        Dim UsarPrecios As Boolean = False
        Dim CodPropio As String = ""

        Data = New DataSet
        'Si estamos con la versión multialmacen con sistema de precios
        If VersionTPV = 4 Then
            ' UsarPrecios is read per article; when the article row is missing it stays False and
            ' the Articulos branch below is used.
            ConsultaSQL("SELECT UsarPrecios FROM Articulos WHERE CodArticulo='" & LiteralSQL(lblCdArticulo.Text) & "'", Data)

            If Data.Tables(0).Rows.Count > 0 Then
                UsarPrecios = ExtraeCampo(Data.Tables(0).Rows(0).Item(0), False, "dd/MM/yy")
            End If
        End If
        ' Price-list path: price, own code and VAT type come from the first PreciosArticulos row
        ' returned for the article; with no row the label price and zero VAT remain, and Recargo
        ' stays 0 throughout this path.
        If VersionTPV = 4 And UsarPrecios Then
            Precio = lbPrecio.Text
            ConsultaSQL("SELECT TOP 1 PVP,CodPropio,TipoIvaVenta FROM PreciosArticulos WHERE CodArticulo='" & LiteralSQL(lblCdArticulo.Text) & "'", Data)

            If Data.Tables(0).Rows.Count > 0 Then
                Precio = ExtraeCampo(Data.Tables(0).Rows(0).Item(0), False, "dd/MM/yy")
                CodPropio = ExtraeCampo(Data.Tables(0).Rows(0).Item("CodPropio"), "", "dd/MM/yy")
                TipoIvaArticulo = ExtraeCampo(Data.Tables(0).Rows(0).Item("TipoIvaVenta"), 0, "dd/MM/yy")
            End If
        Else
            ' Standard path: VAT and surcharge come from the article record, and the price is
            ' always the one shown in lbPrecio.
            ConsultaSQL("SELECT Impuestos,RecargoVenta FROM Articulos WHERE CodArticulo='" & LiteralSQL(lblCdArticulo.Text) & "'", Data)
            If Data.Tables(0).Rows.Count > 0 Then
                TipoIvaArticulo = ExtraeCampo(Data.Tables(0).Rows(0).Item("Impuestos"), 0, "dd/MM/yy")
                Recargo = ExtraeCampo(Data.Tables(0).Rows(0).Item("RecargoVenta"), 0, "dd/MM/yy")
            End If
            Precio = lbPrecio.Text
        End If


        ' A Brown back colour on a toggle button is the flag that its override dialog is shown for
        ' this addition. Cancelling or a non-numeric entry leaves Cantidad at 1; with the return
        ' box ticked, 3 becomes -3.
        If btnCantidad.BackColor.Name = Color.Brown.Name Then
            Dim Figura As New dlgModCantidad
            Figura.Owner = Me
            Figura.txtCantidad.Text = Cantidad
            Figura.ShowDialog()
            If (Figura.Aceptar = True) Then
                If IsNumeric(Figura.txtCantidad.Text) Then
                    Cantidad = Figura.txtCantidad.Text
                    If Figura.ckDevolucion.Checked Then Cantidad = -1 * Cantidad
                End If
            End If
        End If

        If btnModificar.BackColor.Name = Color.Brown.Name Then
            Dim precioss As New dlgModPrecio
            precioss.Owner = Me
            precioss.txtPrecio.Text = lbPrecio.Text
            precioss.ShowDialog()
            If (precioss.Aceptar = True) Then
                ' The new price is accepted only when txtPrecio holds a number, and is then read
                ' from the dialog's lblPrecio.
                If IsNumeric(precioss.txtPrecio.Text) Then
                    Precio = precioss.lblPrecio.Text
                End If
            End If
        End If

        If btnDescripcion.BackColor.Name = Color.Brown.Name Then
            Dim ModDescripcion As New dlgModDescripcion
            ModDescripcion.Owner = Me
            ModDescripcion.txtDescripcion.Text = lbArticulo.Text
            ModDescripcion.ShowDialog()
            If (ModDescripcion.Aceptar = True) Then DESCRIPCION = ModDescripcion.txtDescripcion.Text
        End If


        AlmArt = ""
        ' Current row of the main grid, saved so the copied grid in the warehouse dialog can start
        ' on the same row.
        Dim FilaTabla As Integer
        FilaTabla = Tabla.Row

        If btnAlmacen.BackColor.Name = Color.Brown.Name Then
            Dim Alm As New dlgModAlmacen
            Alm.Owner = Me
            If (VersionTPV = 2 And PanelTallas.Visible = True) Then 'Se coge de la tabla Stock porque en la tabla Almacenes pueden haber articulos con stocks que no pueden venderse
                Alm.Tabla.Redraw = False

                ' Warehouses are the distinct CodAlmacen values with Stock rows for the article;
                ' row 0 is the header, so data starts at row 1 and Rows is the count plus one.
                ConsultaSQL("SELECT Stock.CodAlmacen,Almacenes.Nombre FROM Stock " &
                            "LEFT OUTER JOIN Almacenes ON Stock.CodAlmacen=Almacenes.Codigo " &
                            "WHERE Stock.CodArticulo='" & LiteralSQL(lblCdArticulo.Text) &
                            "' GROUP BY Stock.CodAlmacen,Almacenes.Nombre", Data)
                If Data.Tables(0).Rows.Count > 0 Then
                    Alm.Tabla.Rows = Data.Tables(0).Rows.Count + 1
                    Alm.Tabla.Cols = 3
                    Alm.Tabla.TextMatrix(0, 1) = "Cod.Alm."
                    Alm.Tabla.TextMatrix(0, 2) = "Almacen"
                    Alm.Tabla.ColWidth(0) = 300
                    Alm.Tabla.ColWidth(1) = 800
                    Alm.Tabla.ColWidth(2) = 4000
                    i = 1
                    For Each r In Data.Tables(0).Rows
                        Alm.Tabla.TextMatrix(i, 1) = ExtraeCampo(r.Item(0), "", "dd/MM/yy")
                        Alm.Tabla.TextMatrix(i, 2) = ExtraeCampo(r.Item(1), "", "dd/MM/yy")
                        i = i + 1
                    Next
                Else
                    ' With no stock rows a single placeholder with an empty code is shown, so
                    ' accepting it yields an empty AlmArt and the default-warehouse fallback
                    ' further down applies.
                    Alm.Tabla.Rows = 2
                    Alm.Tabla.Cols = 3
                    Alm.Tabla.TextMatrix(1, 1) = ""
                    Alm.Tabla.TextMatrix(1, 2) = "<SIN ALMACEN>"
                End If

                Alm.Tabla.Col = 1
                Dim EncuentraAlmacen As Boolean = False
                ' Preselects the default warehouse if listed, otherwise the first data row.
                For i = 1 To Alm.Tabla.Rows - 1
                    If Alm.Tabla.TextMatrix(i, 1) = AlmacenDefecto Then
                        Alm.Tabla.Row = i
                        EncuentraAlmacen = True
                        Exit For
                    End If
                Next

                If (EncuentraAlmacen = False And Alm.Tabla.Rows > 1) Then Alm.Tabla.Row = 1

                Alm.Tabla.Redraw = True
                Alm.ShowDialog()
                If Alm.Aceptar = True Then
                    If Alm.Tabla.Row >= 1 Then
                        AlmArt = Alm.Tabla.TextMatrix(Alm.Tabla.Row, 1)
                    End If
                End If
            Else
                ' Other cases show a full copy of the main grid, including each cell's back
                ' colour, so the user picks a row of Tabla itself; on accept Tabla.Row moves to
                ' that row and column 1 gives the warehouse code.
                Alm.Tabla.Rows = Tabla.Rows
                Alm.Tabla.Cols = Tabla.Cols
                Tabla.Redraw = False

                For j = 0 To (Tabla.Cols - 1)
                    Alm.Tabla.ColWidth(j) = Tabla.ColWidth(j)
                    Tabla.Col = j
                    Alm.Tabla.Col = j
                    For i = 0 To (Tabla.Rows - 1)
                        Tabla.Row = i
                        Alm.Tabla.Row = i
                        Alm.Tabla.TextMatrix(i, j) = Tabla.TextMatrix(i, j)
                        Alm.Tabla.CellBackColor = Tabla.CellBackColor
                    Next
                Next
                Tabla.Col = 1
                Alm.Tabla.Col = 1

                Tabla.Row = FilaTabla
                Alm.Tabla.Row = FilaTabla
                Tabla.Redraw = True
                Alm.ShowDialog()
                If Alm.Aceptar = True Then
                    If Alm.Tabla.Row >= 1 Then
                        Tabla.Row = Alm.Tabla.Row
                        AlmArt = Tabla.TextMatrix(Tabla.Row, 1)
                    End If
                End If
            End If
        End If

        ' Without the sizes panel, a grid holding only its header or nothing leaves no row to take
        ' a warehouse from, so the addition ends silently, even after dialogs were shown.
        If PanelTallas.Visible = False Then
            If Tabla.Rows = 1 Or Tabla.Rows = 0 Then Exit Sub
        End If

        If lbArticulo.Text = "" Then
            MsgBox("Seleciona el artículo y el almacén del que va a ser descontado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If VersionTPV = 2 Then
            If PanelTallas.Visible = True Then
                'Coger tambien el almacen por defecto
                If AlmArt = "" Then
                    ' When no warehouse was chosen, the default wins if it has stock rows for the
                    ' article, else the first returned stock warehouse, else the default anyway.
                    ' Example: stock in A and B with default B gives B; stock only in A with
                    ' default B gives A.
                    ConsultaSQL("SELECT CodAlmacen FROM Stock " &
                                "WHERE CodArticulo='" & LiteralSQL(lblCdArticulo.Text) &
                                "' GROUP BY CodAlmacen", Data)
                    If Data.Tables(0).Rows.Count > 0 Then
                        For Each r In Data.Tables(0).Rows
                            If ExtraeCampo(r.Item(0), "", "dd/MM/yy") = AlmacenDefecto Then
                                AlmArt = AlmacenDefecto
                                Exit For
                            End If
                        Next
                        If AlmArt <> AlmacenDefecto Then
                            For Each r In Data.Tables(0).Rows
                                'Me quedo con el primer almacen en el que hay stock.
                                AlmArt = ExtraeCampo(r.Item(0), "", "dd/MM/yy")
                                Exit For
                            Next
                        End If
                        If AlmArt = "" Then AlmArt = AlmacenDefecto
                    Else
                        AlmArt = AlmacenDefecto
                    End If
                End If

                lblCodAlmacen.Text = AlmArt
                Dim FiguraT As New dlgIndicarTalla
                FiguraT.Owner = Me
                FiguraT.GrupoTallas = lblGrupoTallas.Text
                FiguraT.ShowDialog()
                Dim Existe As Boolean = False
                ' The typed size must equal one listed item after trimming; otherwise the size
                ' labels are cleared, a message is shown and nothing is added.
                For i = 0 To (FiguraT.Tabla.Items.Count - 1)
                    If FiguraT.Tabla.Items(i).Text = Trim(FiguraT.txtTalla.Text) Then ' Comparamos la talla del desplegable con la introducida, si son iguales se acepta la introducida. (No deja que pueda añadirse otra talla que no sea la del listado del grupo de tallas).
                        lblTalla.Text = FiguraT.txtTalla.Text
                        Existe = True
                        Exit For
                    End If
                Next
                If Existe = True Then
                    lblTalla.Text = Trim(FiguraT.txtTalla.Text)
                Else
                    lblTalla.Text = ""
                    lblCantidad.Text = ""
                    lblMinimo.Text = ""
                    lblDiferencia.Text = ""
                    MsgBox("La talla seleccionada no es correcta. No se ha introducido el articulo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' aux carries the size to the ticket line; it stays empty in every path without
                ' sizes.
                aux = lblTalla.Text
            Else
                lblGrupoTallas.Text = ""
                lblNomGrupoTallas.Text = ""
                lblTalla.Text = ""
                lblCantidad.Text = ""
                lblMinimo.Text = ""
                lblDiferencia.Text = ""
                ' AlmArt comes from the current main grid row, which already points at the row
                ' accepted in the warehouse dialog, if any.
                AlmArt = Tabla.TextMatrix(Tabla.Row, 1)
            End If
        Else
            lblGrupoTallas.Text = ""
            lblNomGrupoTallas.Text = ""
            lblTalla.Text = ""
            lblCantidad.Text = ""
            lblMinimo.Text = ""
            lblDiferencia.Text = ""
            AlmArt = Tabla.TextMatrix(Tabla.Row, 1)
        End If

        Dim RegalosInsertados As Integer = 0

        ' With a client set in btnCliente.Tag, each unit is passed to CalcularRegalo with its
        ' 1-based unit number and the last ticket row index, and every True result counts one gift
        ' unit; a zero or negative quantity skips the loop.
        If btnCliente.Tag <> "" Then
            For i = 1 To Cantidad
                If CalcularRegalo(lblCdArticulo.Text, btnCliente.Tag, lstTicket1.Rows.Count - 1, i) Then
                    RegalosInsertados = RegalosInsertados + 1
                End If
            Next
        End If

        'Insertamos las Líneas de Ventas que nos quedan (si hay).
        If (Cantidad - RegalosInsertados > 0) Or Cantidad < 0 Then
            ' Paid units go first. Example: 5 units with 2 gifts gives a line of 3 then a line of
            ' 2; 3 units that are all gifts give only the gift line; a return of -2 gives one line
            ' of -2; a quantity of 0 adds nothing.
            AñadirLinTicket(Cantidad - RegalosInsertados, DESCRIPCION, Precio, lblCdArticulo.Text, AlmArt, lblGrupoTallas.Text, aux, CodPropio, TipoIvaArticulo, Recargo)
        End If
        If RegalosInsertados > 0 Then
            AñadirLinTicket(RegalosInsertados, DESCRIPCION, Precio, lblCdArticulo.Text, AlmArt, lblGrupoTallas.Text, aux, CodPropio, TipoIvaArticulo, Recargo)
            ' The gift line is passed to NoCobrarLinea using the row index two below the row count
            ' right after it is added.
            NoCobrarLinea(lstTicket1.Rows.Count - 2)
        End If

        Calcular()

        ' After recalculating, the cancel button's click handler is run and focus returns to the
        ' code search box, ready for the next article.
        btnCancelar.PerformClick()
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. 1'5
    ''' becomes 1''5; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function LiteralSQL(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    Private Sub btnMovimientos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovimientos.Click
        ' Same seller check as when adding an article; the movements form opens modally and focus
        ' returns to the code search box when it closes.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Fm As New frmMovimientos
        Fm.Owner = Me
        Fm.ShowDialog()
        SetFocus2(txtBuscarCodigo)
    End Sub


End Class
