' Adds one article line to the return ticket when the add button is pressed. It finds the article
' from the typed code by trying up to four lookups in turn, or opens a search dialog when the box
' is empty. It then loads the article's data and price and may ask for quantity, price, warehouse
' and size. Finally it calls AñadirLinTicket1 and refreshes the total in lbVenta1. BuscaArticulo
' carries the found article from the lookup stage to the loading stage and is cleared at the end,
' BloqueoTeclas is held True while the handler runs, and VersionTPV chooses between the size
' behaviour (2) and the price-list behaviour (4).
Imports Microsoft.VisualBasic.ControlChars

Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmDevolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two stages. The first stage fills BuscaArticulo from txtBuscarCodigo or from the
    ''' search dialog. The second stage runs only when BuscaArticulo.CodArticulo is non-empty: it
    ''' reloads the full article row and builds the ticket line. A back colour of Brown on
    ''' btnCantidad, btnModificar or btnAlmacen switches on the matching prompt.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        ' One DataSet is passed to every ConsultaSQL call in the method, and each result is read
        ' from its Tables(0).
        Dim dsDatos As New DataSet
        ' i and j are loop counters; j is reused by the warehouse grid loops and by the size
        ' check.
        Dim i, j As Integer
        Dim Fila As DataRow
        Dim FilaAux As DataRow
        ' Stays empty unless the size path sets it, so lines without sizes are added with an empty
        ' size.
        Dim TallaIndicada As String

        BloqueoTeclas = True
        TallaIndicada = ""
        'Busca el codigo QUI ha escrit so introduzido en la tabla de articulos
        If txtBuscarCodigo.Text <> "" Then
            'Busco por codigo
            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE CodigoBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", dsDatos)
            ' Of any matching rows, only the first is read. This first lookup matches the
            ' article's own CodigoBarras column.
            If dsDatos.Tables(0).Rows.Count > 0 Then
                BuscaArticulo.CodArticulo = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(0))
                BuscaArticulo.Nombre = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(1))
                BuscaArticulo.Familia = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(2))
                BuscaArticulo.Marca = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(3))
                BuscaArticulo.CodPrecio = ""
                ' UsarPrecios is read by column name, with False passed as the second argument to
                ' ExtraeCampo, as for the other flag fields.
                BuscaArticulo.UsarPrecios = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("UsarPrecios"), False)
            Else
                'Buso por codigo de otros proveedores
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE CodigosBarras.CodigoBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", dsDatos)
                ' Second lookup: the code is matched against the separate CodigosBarras table,
                ' which links extra barcodes to an article.
                If dsDatos.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(0))
                    BuscaArticulo.Nombre = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(1))
                    BuscaArticulo.Familia = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(2))
                    BuscaArticulo.Marca = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(3))
                    BuscaArticulo.CodPrecio = ""
                    BuscaArticulo.UsarPrecios = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("UsarPrecios"), False)
                Else
                    'Busco por codigo de barras por talla
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarTallas,Articulos.GrupoTallas,CodigosBarrasT.Talla,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE CodigosBarrasT.CodBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", dsDatos)
                    ' Third lookup: the code is matched against the per-size barcodes in
                    ' CodigosBarrasT. This is the only branch that fills Talla, so the size prompt
                    ' further down is skipped for articles found this way.
                    If dsDatos.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(0))
                        BuscaArticulo.Nombre = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(1))
                        BuscaArticulo.Familia = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(2))
                        BuscaArticulo.Marca = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(3))
                        BuscaArticulo.GrupoTallas = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("GrupoTallas"))
                        BuscaArticulo.Talla = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("Talla"))
                        BuscaArticulo.CodPrecio = ""
                        BuscaArticulo.UsarPrecios = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item("UsarPrecios"), False)
                    Else
                        'Busco por codigo PROPIO del proveedor
                        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,PreciosArticulos.CodPropio,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & Replace(txtBuscarCodigo.Text, "'", "''") & "')", dsDatos)
                        ' Fourth lookup: the code is matched against PreciosArticulos.CodPropio in
                        ' upper case, so "ab1" finds "AB1". The matched CodPropio is stored as
                        ' CodPrecio and later selects the price row.
                        If dsDatos.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(0))
                            BuscaArticulo.Nombre = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(1))
                            BuscaArticulo.Familia = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(2))
                            BuscaArticulo.Marca = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(3))
                            BuscaArticulo.GrupoTallas = ""
                            BuscaArticulo.Talla = ""
                            BuscaArticulo.CodBarras = ""
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(4))
                            BuscaArticulo.UsarPrecios = ExtraeCampo(dsDatos.Tables(0).Rows(0).Item(5), False)
                        Else
                            ' Nothing matched, so every lookup field is blanked and CodArticulo =
                            ' "" stops the second stage from running.
                            BuscaArticulo.CodArticulo = ""
                            BuscaArticulo.Nombre = ""
                            BuscaArticulo.Familia = ""
                            BuscaArticulo.Marca = ""
                            BuscaArticulo.GrupoTallas = ""
                            BuscaArticulo.Talla = ""
                            BuscaArticulo.CodBarras = ""
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                            BuscaArticulo.UsarPrecios = False
                            If txtBuscarCodigo.Text <> "" Then
                                MsgBox("No existe el Articulo Especificado", MsgBoxStyle.Information)
                                SetFocus2(txtBuscarCodigo)
                            End If
                        End If
                    End If
                End If
            End If

        Else
            ' With an empty box, the search form opens modally, owned by this form. The second
            ' stage then depends only on what BuscaArticulo.CodArticulo holds after the dialog
            ' closes.
            Dim frmBusArt As New frmBusArt1
            'un nou formulari hereta de l'actual
            frmBusArt.Owner = Me
            'el control Descatalogats no existeix en versió 4 (posem un control amaguem)
            frmBusArt.Descatalogados = False
            'ho mostrem
            frmBusArt.ShowDialog()
        End If


        ' Second stage: the article is reloaded by its code to get the display, tax and prompt
        ' fields.
        If BuscaArticulo.CodArticulo <> "" Then
            ' The CASE picks the price column named by precioactual: '0' gives PVP, '1' gives
            ' PVP1, '2' gives PVP2 and '3' gives PVP3.
            ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.Impuestos,Articulos.RecargoVenta FROM Articulos WHERE Articulos.CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", dsDatos)
            If dsDatos.Tables(0).Rows.Count > 0 Then
                ' Each returned row goes through the full prompt-and-add sequence. Exit For leaves
                ' early when the grid is empty or the name is blank.
                For Each Fila In dsDatos.Tables(0).Rows
                    'Carga de variables generales
                    Dim CantidadPantalla As Double = 1
                    Dim CodPrecio As String = ""
                    ' The price code found by the lookup is kept only for version 4 articles that
                    ' use price lists; otherwise an empty code is passed to the ticket line.
                    If VersionTPV = 4 And BuscaArticulo.UsarPrecios Then CodPrecio = BuscaArticulo.CodPrecio

                    lblCdArticulo.Text = ExtraeCampo(Fila("CodArticulo"))
                    lbArticulo.Text = ExtraeCampo(Fila("Nombre"))
                    ' The name and price are copied into locals so they can be changed by the
                    ' price-list query and the price dialog independently of the labels.
                    Dim NombreArticulo As String = lbArticulo.Text
                    lbPrecio.Text = ExtraeCampo(Fila("PVP"))
                    Dim PrecioArticulo As String = lbPrecio.Text
                    Dim ImpuestoArticulo As Double = 0
                    ImpuestoArticulo = ExtraeCampo(Fila("Impuestos"), 0)
                    Dim RecargoArticulo As Double = 0
                    RecargoArticulo = ExtraeCampo(Fila("RecargoVenta"), 0)
                    lbDescripcion.Text = ExtraeCampo(Fila("Descripcion"))
                    lbCodBarras.Text = ExtraeCampo(Fila("CodigoBarras"))
                    lbRefFab.Text = ExtraeCampo(Fila("RefFab"))
                    txtObservaciones.Text = ExtraeCampo(Fila("Observaciones"))
                    ' The article's PedirCantidad and PedirPrecio flags turn a Navy button Brown,
                    ' which forces the prompt below. A button in any other colour is left as it
                    ' is.
                    If ExtraeCampo(Fila("PedirCantidad"), False) And btnCantidad.BackColor.Name = "Navy" Then btnCantidad.BackColor = Color.Brown
                    If ExtraeCampo(Fila("PedirPrecio"), False) And btnModificar.BackColor.Name = "Navy" Then btnModificar.BackColor = Color.Brown

                    ' Version 2 shows either the sizes panel or the grid, depending on UsarTallas.
                    ' The size found by the barcode is shown only when the article also has a size
                    ' group.
                    If VersionTPV = 2 Then
                        Tabla.Visible = Not ExtraeCampo(Fila("UsarTallas"), False)
                        PanelTallas.Visible = ExtraeCampo(Fila("UsarTallas"), False)
                        lblGrupoTallas.Text = ExtraeCampo(Fila("GrupoTallas"))
                        If BuscaArticulo.Talla <> "" And lblGrupoTallas.Text <> "" Then lblTalla.Text = BuscaArticulo.Talla Else lblTalla.Text = ""
                        'SEGUNDO CASO (VersionTPV.Text=4) TPV's con tallas Y PRECIOS
                    ElseIf VersionTPV = 4 And BuscaArticulo.UsarPrecios Then
                        If BuscaArticulo.CodPrecio <> "" Then
                            ConsultaSQL("SELECT PVP,TipoIvaVenta FROM PreciosArticulos WHERE CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "' and CodPropio='" & Replace(BuscaArticulo.CodPrecio, "'", "''") & "'", dsDatos)
                            If dsDatos.Tables(0).Rows.Count > 0 Then

                                For Each FilaAux In dsDatos.Tables(0).Rows
                                    ' A zero price gives an empty label; any other price is
                                    ' formatted with DecimVenta. If DecimVenta were "0.00", 12.5
                                    ' would show as "12.50".
                                    lbPrecio.Text = IIf(ExtraeCampo(FilaAux.Item(0), 0) <> 0, Format(ExtraeCampo(FilaAux.Item(0), 0), DecimVenta), "")
                                    PrecioArticulo = lbPrecio.Text
                                    ImpuestoArticulo = ExtraeCampo(FilaAux("TipoIvaVenta"), 0)
                                Next
                            End If
                        Else
                            ' With no price code, the single row with the highest BaseImpVenta is
                            ' used, and its CodPropio becomes the price code passed to the ticket
                            ' line.
                            ConsultaSQL("SELECT TOP 1 PVP,CodPropio,TipoIvaVenta FROM PreciosArticulos WHERE CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "' ORDER BY BaseImpVenta DESC", dsDatos)
                            If dsDatos.Tables(0).Rows.Count > 0 Then

                                For Each FilaAux In dsDatos.Tables(0).Rows
                                    lbPrecio.Text = IIf(ExtraeCampo(FilaAux.Item(0), 0) <> 0, Format(ExtraeCampo(FilaAux.Item(0), 0), DecimVenta), "")
                                    PrecioArticulo = lbPrecio.Text
                                    CodPrecio = ExtraeCampo(FilaAux.Item("CodPropio"))
                                    ImpuestoArticulo = ExtraeCampo(FilaAux("TipoIvaVenta"), 0)
                                Next
                            End If
                        End If
                    End If
                    ' Called with the article code before the warehouse step, which reads the
                    ' warehouse code from column 1 of Tabla.
                    ActualizarAlmacenes(lblCdArticulo.Text)

                    ' The quantity prompt runs when the button is Brown, whether set by the
                    ' article flag or already Brown. An accepted numeric entry replaces the 1;
                    ' ticking ckDevolucion negates it, so entering 3 gives -3. A non-numeric entry
                    ' or a cancel keeps 1.
                    If btnCantidad.BackColor.Name = Color.Brown.Name Then
                        Dim frmSuper As New dlgModCantidad
                        frmSuper.Owner = Me
                        frmSuper.txtCantidad.Text = CantidadPantalla
                        frmSuper.ShowDialog()
                        If frmSuper.Aceptar Then
                            If IsNumeric(frmSuper.txtCantidad.Text) Then
                                CantidadPantalla = frmSuper.txtCantidad.Text
                                If frmSuper.ckDevolucion.Checked Then
                                    CantidadPantalla = CantidadPantalla * -1
                                End If
                            End If
                        End If
                    End If
                    ' An accepted dialog with a numeric txtPrecio sets the ticket price from the
                    ' dialog's lblPrecio text. lbPrecio itself is not updated.
                    If btnModificar.BackColor.Name = Color.Brown.Name Then
                        Dim frmSuper As New dlgModPrecio
                        frmSuper.Owner = Me
                        frmSuper.txtPrecio.Text = lbPrecio.Text
                        frmSuper.ShowDialog()
                        If frmSuper.Aceptar Then
                            If IsNumeric(frmSuper.txtPrecio.Text) Then PrecioArticulo = frmSuper.lblPrecio.Text
                        End If
                    End If

                    Dim Almacen As String = ""
                    ' The grid's current row is saved because the copying loop below moves
                    ' Tabla.Row through every row.
                    Dim FilaOriginal As Integer = Tabla.Row
                    'ALMACENES
                    Dim Datos As New DataSet
                    ' The warehouse prompt runs only while btnAlmacen is Brown; otherwise Almacen
                    ' is taken later from the current grid row or chosen automatically.
                    If btnAlmacen.BackColor.Name = Color.Brown.Name Then
                        Dim FrmAlmacen As New dlgModAlmacen
                        FrmAlmacen.Owner = Me
                        ' In the sizes case the grid is hidden, so the dialog gets its own list of
                        ' warehouses that hold stock rows for this article. Row 0 is the header
                        ' and codes sit in column 1. For example, two warehouses give Rows = 3.
                        If VersionTPV = 2 And PanelTallas.Visible Then
                            FrmAlmacen.Tabla.Redraw = False
                            'Carga stock totales por almacen y los visulaliza en el formulario para elejir almacen
                            ConsultaSQL("SELECT Stock.CodAlmacen,Almacenes.Nombre FROM Stock LEFT OUTER JOIN Almacenes ON Stock.CodAlmacen=Almacenes.Codigo WHERE Stock.CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY Stock.CodAlmacen,Almacenes.Nombre", Datos)
                            If Datos.Tables(0).Rows.Count > 0 Then
                                FrmAlmacen.Tabla.Rows = Datos.Tables(0).Rows.Count + 1
                                FrmAlmacen.Tabla.Cols = 3
                                FrmAlmacen.Tabla.TextMatrix(0, 1) = "Cod.Alm."
                                FrmAlmacen.Tabla.TextMatrix(0, 2) = "Almacen"
                                FrmAlmacen.Tabla.ColWidth(0) = 300
                                FrmAlmacen.Tabla.ColWidth(1) = 800
                                FrmAlmacen.Tabla.ColWidth(2) = 4300
                                j = 1
                                For Each FilaAux In Datos.Tables(0).Rows
                                    FrmAlmacen.Tabla.TextMatrix(j, 1) = ExtraeCampo(FilaAux.Item(0))
                                    FrmAlmacen.Tabla.TextMatrix(j, 2) = ExtraeCampo(FilaAux.Item(1))
                                    j += 1
                                Next
                            Else
                                ' With no stock rows, one placeholder row with an empty code is
                                ' shown, so accepting it leaves Almacen empty for the automatic
                                ' choice below.
                                FrmAlmacen.Tabla.Rows = 2
                                FrmAlmacen.Tabla.Cols = 3
                                FrmAlmacen.Tabla.TextMatrix(1, 1) = ""
                                FrmAlmacen.Tabla.TextMatrix(1, 2) = "<SIN ALMACEN>"
                            End If

                            'Seleciona el almacen por defecto
                            FrmAlmacen.Tabla.Col = 1
                            Dim Almencontrado As Boolean = False
                            ' The row whose code equals AlmacenDefecto is preselected. When no row
                            ' matches, the first data row is preselected instead.
                            For j = 1 To FrmAlmacen.Tabla.Rows - 1
                                If FrmAlmacen.Tabla.TextMatrix(j, 1) = AlmacenDefecto Then
                                    FrmAlmacen.Tabla.Row = j
                                    Almencontrado = True
                                    Exit For
                                End If
                            Next
                            If Almencontrado = False And FrmAlmacen.Tabla.Rows > 1 Then FrmAlmacen.Tabla.Row = 1
                            FrmAlmacen.Tabla.Redraw = True
                            FrmAlmacen.ShowDialog()
                            If FrmAlmacen.Aceptar = True Then
                                ' Row 0 is the header, so only rows from 1 upward give a warehouse
                                ' code.
                                If FrmAlmacen.Tabla.Row >= 1 Then Almacen = FrmAlmacen.Tabla.TextMatrix(FrmAlmacen.Tabla.Row, 1)
                            End If
                        Else
                            'Copia la matriz
                            FrmAlmacen.Tabla.Rows = Tabla.Rows
                            ' The main grid is copied cell by cell. Both grids are moved to the
                            ' same cell before each copy because CellBackColor applies to the
                            ' current cell. Redraw is off on Tabla while its cursor moves.
                            FrmAlmacen.Tabla.Cols = Tabla.Cols
                            Tabla.Redraw = False
                            For i = 0 To Tabla.Cols - 1
                                FrmAlmacen.Tabla.ColWidth(i) = Tabla.ColWidth(i)
                                Tabla.Col = i
                                FrmAlmacen.Tabla.Col = i
                                For j = 0 To Tabla.Rows - 1
                                    Tabla.Row = j
                                    FrmAlmacen.Tabla.Row = j
                                    FrmAlmacen.Tabla.TextMatrix(j, i) = Tabla.TextMatrix(j, i)
                                    FrmAlmacen.Tabla.CellBackColor = Tabla.CellBackColor
                                Next
                            Next

                            ' Both grids return to column 1 and the saved row, so the dialog opens
                            ' on the row the user was on.
                            Tabla.Col = 1
                            FrmAlmacen.Tabla.Col = 1
                            Tabla.Row = FilaOriginal
                            FrmAlmacen.Tabla.Row = FilaOriginal
                            Tabla.Redraw = True
                            FrmAlmacen.ShowDialog()
                            If FrmAlmacen.Aceptar = True Then
                                If FrmAlmacen.Tabla.Row >= 1 Then
                                    Tabla.Row = FrmAlmacen.Tabla.Row
                                    Almacen = Tabla.TextMatrix(Tabla.Row, 1)
                                End If
                            End If
                        End If
                    End If

                    ' Without the sizes panel, a grid with no data rows (0 or 1 rows) has no
                    ' warehouse to read, so the loop ends without adding a line.
                    If PanelTallas.Visible = False AndAlso (Tabla.Rows = 1 Or Tabla.Rows = 0) Then
                        Exit For
                    End If

                    ' An empty name means the article row gave no name, so nothing is added.
                    If lbArticulo.Text = "" Then
                        MsgBox("Seleciona el artículo y el almacén del que va a ser descontado.", MsgBoxStyle.Exclamation)
                        Exit For
                    Else
                        '(VersionTPV.Text=2 PRIMER CASO) TPV's con tallas Y SIN PRECIOS
                        If VersionTPV = 2 Then
                            If PanelTallas.Visible = True Then
                                'Comprobar almacen de la talla indicada
                                'Si no se ha seleccionado almacen elegir el almacen que corresponda
                                If Almacen = "" Then
                                    ' When no warehouse has been chosen, AlmacenDefecto is used if
                                    ' it holds stock for the article; otherwise the first
                                    ' warehouse returned is used. For example, stock in "02" and
                                    ' "05" with default "01" gives "02".
                                    ConsultaSQL("SELECT CodAlmacen FROM Stock WHERE CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY CodAlmacen", Datos)
                                    If Datos.Tables(0).Rows.Count > 0 Then
                                        For Each FilaAux In Datos.Tables(0).Rows
                                            'cercar si hi ha almacen per defecte.
                                            If ExtraeCampo(FilaAux(0), "") = AlmacenDefecto Then
                                                'si n'hi ha llavors es el fiquem en sa variable
                                                Almacen = AlmacenDefecto
                                                Exit For
                                            End If
                                        Next

                                        If Almacen <> AlmacenDefecto Then
                                            For Each FilaAux In Datos.Tables(0).Rows
                                                'pillar el primer almacen possible en sa query (sempre per aki per evitar error si almacendefecto no existeix)
                                                Almacen = ExtraeCampo(FilaAux(0), "")

                                                Exit For
                                            Next
                                        End If
                                        ' The first warehouse code may be empty, and there may be
                                        ' no stock rows at all; in both cases the default is used.
                                        If Almacen = "" Then Almacen = AlmacenDefecto
                                    Else
                                        Almacen = AlmacenDefecto
                                    End If
                                End If
                                lblCodAlmacen.Text = Almacen

                                ' The label is blanked and then restored, so its text changes
                                ' twice even when the size is the same. Any handler on its text
                                ' change therefore runs again.
                                Dim tmp As String = lblTalla.Text
                                lblTalla.Text = ""
                                lblTalla.Text = tmp

                                ' No size came from a barcode, so the user must type one. It is
                                ' accepted only if it matches, after trimming, the text of an item
                                ' in the dialog's list for this size group.
                                If BuscaArticulo.Talla = "" Then
                                    'Pedir que entre la talla del articulo
                                    Dim frmSuper As New dlgIndicarTalla
                                    frmSuper.Owner = Me
                                    frmSuper.GrupoTallas = lblGrupoTallas.Text
                                    frmSuper.ShowDialog()
                                    Dim Encontrado As Boolean = False

                                    For j = 0 To frmSuper.Tabla.Items.Count - 1
                                        If frmSuper.Tabla.Items(j).Text = Trim(frmSuper.txtTalla.Text) Then
                                            lblTalla.Text = frmSuper.txtTalla.Text
                                            Encontrado = True
                                            Exit For
                                        End If
                                    Next

                                    If Encontrado = True Then
                                        lblTalla.Text = Trim(frmSuper.txtTalla.Text)
                                    Else
                                        ' A size that is not in the list clears the size and stock
                                        ' labels and leaves the whole handler. This is why
                                        ' BloqueoTeclas is released here as well.
                                        lblTalla.Text = ""
                                        lblCantidad.Text = ""
                                        lblMinimo.Text = ""
                                        lblDiferencia.Text = ""
                                        MsgBox("La talla seleccionada no es correcta. No se ha introducido el articulo", MsgBoxStyle.Exclamation)
                                        BloqueoTeclas = False
                                        Exit Sub
                                    End If

                                End If

                                ' Only the sizes path passes a size to the ticket line.
                                TallaIndicada = lblTalla.Text
                            Else
                                'Comprobar almacen de la talla indicada
                                lblGrupoTallas.Text = ""
                                lblNomGrupoTallas.Text = ""
                                lblTalla.Text = ""
                                lblCantidad.Text = ""
                                lblMinimo.Text = ""
                                lblDiferencia.Text = ""
                                Almacen = Tabla.TextMatrix(Tabla.Row, 1)
                            End If

                        Else
                            'Comprobar almacen de la talla indicada
                            lblGrupoTallas.Text = ""
                            lblNomGrupoTallas.Text = ""
                            lblTalla.Text = ""
                            lblCantidad.Text = ""
                            lblMinimo.Text = ""
                            lblDiferencia.Text = ""
                            Almacen = Tabla.TextMatrix(Tabla.Row, 1)

                        End If
                        ' All values gathered above are passed in one call. The order is quantity,
                        ' name, price, article code, warehouse, size group, size, price code, tax
                        ' and surcharge.
                        AñadirLinTicket1(CantidadPantalla, NombreArticulo, PrecioArticulo, lblCdArticulo.Text, Almacen, lblGrupoTallas.Text, TallaIndicada, CodPrecio, ImpuestoArticulo, RecargoArticulo)

                        SetFocus2(txtBuscarCodigo)
                        'Va limpiando campos una vez selecionado todo el articulo
                        btnBorrar.PerformClick()
                        ' The first 14 characters of the label are kept as its caption and the new
                        ' total is appended. For example, a CalculoDev result of 7.5 is shown as
                        ' "7.50".
                        lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & Format(System.Math.Round(CalculoDev(), 2), "0.00")

                    End If
                Next
            End If
            ' The lookup fields are cleared whether or not a line was added, so the next press
            ' does not reuse this article.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
        End If

        ' Key input is released on the normal end of the handler, including after each Exit For.
        BloqueoTeclas = False
    End Sub

End Class
