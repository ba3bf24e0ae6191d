' Adds articles to the point-of-sale ticket. A typed barcode is resolved to an article code, or a
' search dialog is shown when the box is empty. The handler then loads the article's data and
' price and asks for quantity, price, description, warehouse, size/colour and list as needed,
' before handing the line to AñadirLinTicket. The steps share the BuscaArticulo record, which the
' barcode lookup fills and the end of the handler clears. They also share each option button's
' back colour, where brown means "ask for this value". The closing handler confirms before a
' non-empty ticket is lost and closes the secondary display port.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks before the form closes while the ticket list has lines. Answering No sets e.Cancel, so
    ''' the window stays open and the ticket is kept.
    ''' </summary>
    Private Sub frmTPV_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If lstTicket.Items.Count > 0 Then
            If MsgBox("¿Desea salir de la ventana de TPV y perder el ticket actual?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

        'Llamada al visor secundario
        If Not e.Cancel And Ticket.Visor And ComVisor.PortOpen Then
            ComVisor.PortOpen = False
        End If
    End Sub

    ''' <summary>
    ''' A double-click in the product list does exactly what clicking btnPasar does, so both paths
    ''' share one handler.
    ''' </summary>
    Private Sub lstProductos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProductos.DoubleClick
        btnPasar.PerformClick()
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dt As New DataSet, i As Integer, k As Integer, dn As DataRow
        Dim GrupoTallas As String = "", GrupoColores As String

        GrupoColores = ""

        ' Mid returns an empty string when the button text has fewer than 18 characters. An empty
        ' result therefore means no seller has been chosen yet, and no article may be entered.
        If VB.Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA INTRODUCIR ARTÍCULOS", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A typed code is tried against three sources in turn: the article's own CodigoBarras,
        ' then the CodigosBarras table, then CodigosBarrasT. The first source with a row wins.
        ' Single quotes are doubled so the text stays inside the SQL string literal.
        If txtBuscarCodigo.Text <> "" Then
            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre FROM Articulos WHERE CodigoBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", dt, 20)
            ' A barcode found on the article itself identifies the article only, so every
            ' descriptive and size/colour field is blanked.
            If dt.Tables(0).Rows.Count > 0 Then
                BuscaArticulo.CodArticulo = ExtraeCampo(dt.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                BuscaArticulo.Nombre = ExtraeCampo(dt.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                BuscaArticulo.Familia = ""
                BuscaArticulo.Marca = ""
                BuscaArticulo.GrupoTallas = ""
                BuscaArticulo.Talla = ""
                BuscaArticulo.GrupoColores = ""
                BuscaArticulo.Color = ""
            Else
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre FROM Articulos INNER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE CodigosBarras.CodigoBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", dt, 20)
                ' A match in the extra barcodes table also gives only code and name. Size and
                ' colour stay empty, so a size/colour article will later ask for them.
                If dt.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(dt.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(dt.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                    BuscaArticulo.Familia = ""
                    BuscaArticulo.Marca = ""
                    BuscaArticulo.GrupoTallas = ""
                    BuscaArticulo.Talla = ""
                    BuscaArticulo.GrupoColores = ""
                    BuscaArticulo.Color = ""
                    'Conseguimos el codigo y nombre del articulo. seguimos buscando si es un codigo de barras de TALLA-COLOR
                Else
                    'Busca en la tabla CodigoBarrasT; campo codbarras
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Articulos.UsarTallas,Articulos.GrupoTallas,CodigosBarrasT.Talla,Articulos.GrupoColores,CodigosBarrasT.Color FROM Articulos INNER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE CodigosBarrasT.CodBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", dt, 20)
                    ' Only this source carries size and colour, so BuscaArticulo.Talla and Color
                    ' are non-empty only when this query returns a row. Later steps test exactly
                    ' that to skip the size dialog.
                    If dt.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(dt.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                        BuscaArticulo.Nombre = ExtraeCampo(dt.Tables(0).Rows(0).Item(1), "", "dd/MM/yy")
                        BuscaArticulo.Familia = ""
                        BuscaArticulo.Marca = ""
                        BuscaArticulo.GrupoTallas = ExtraeCampo(dt.Tables(0).Rows(0).Item("GrupoTallas"), "", "dd/MM/yy")
                        BuscaArticulo.Talla = ExtraeCampo(dt.Tables(0).Rows(0).Item("Talla"), "", "dd/MM/yy")
                        BuscaArticulo.GrupoColores = ExtraeCampo(dt.Tables(0).Rows(0).Item("GrupoColores"), "", "dd/MM/yy")
                        BuscaArticulo.Color = ExtraeCampo(dt.Tables(0).Rows(0).Item("Color"), "", "dd/MM/yy")
                    Else
                        ' With no match in any source, the whole record is cleared. The code check
                        ' below then skips everything and only the message and refocus remain.
                        BuscaArticulo.CodArticulo = ""
                        BuscaArticulo.Nombre = ""
                        BuscaArticulo.Familia = ""
                        BuscaArticulo.Marca = ""
                        BuscaArticulo.GrupoTallas = ""
                        BuscaArticulo.Talla = ""
                        BuscaArticulo.GrupoColores = ""
                        BuscaArticulo.Color = ""
                        If txtBuscarCodigo.Text <> "" Then
                            MsgBox("No existe el Artículo Especificado", MsgBoxStyle.Information)
                            SetFocus2(txtBuscarCodigo)
                        End If
                    End If
                End If
            End If
        Else
            ' With an empty search box, the article search dialog is shown modally, with
            ' discontinued articles excluded. This branch does not set BuscaArticulo itself, and
            ' the code below acts only if CodArticulo is non-empty after the dialog.
            Dim BusArt2 As New frmBusArt1
            BusArt2.Owner = Me
            BusArt2.Descatalogados = False
            BusArt2.ShowDialog()
        End If

        If BuscaArticulo.CodArticulo <> "" Then
            ' A five-character code gets a leading space before the exact-match lookup. For
            ' example, "12345" becomes " 12345".
            If Len(BuscaArticulo.CodArticulo) = 5 Then BuscaArticulo.CodArticulo = " " & BuscaArticulo.CodArticulo
            ' The CASE picks the active price column from precioactual. For example, '0' gives PVP
            ' and '2' gives PVP2, and any other value yields NULL for PVP.
            ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.GrupoColores as GrupoColores FROM Articulos WHERE Articulos.CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", dt, 20)
            If dt.Tables(0).Rows.Count > 0 Then
                gbUltimaVenta.Visible = False
                gbArticulo.Visible = True
                Dim frmListas As frmListas

                lblTotalUltima.Text = ""
                lbEntregaTarjeta.Text = ""
                lbEntregaEfectivo.Text = ""
                lblDevolucion.Text = ""

                ' Each returned row goes through the whole prompt sequence and becomes its own
                ' ticket line. Cantidad restarts at 1 for every row.
                For Each dn In dt.Tables(0).Rows
                    Dim codigoAlmacen As String, Cantidad As Double = 1
                    lblCdArticulo.Text = ExtraeCampo(dn.Item("CodArticulo"), "", "dd/MM/yy")
                    lbArticulo.Text = ExtraeCampo(dn.Item("Nombre"), "", "dd/MM/yy")
                    Dim nombreArticulo As String = lbArticulo.Text
                    lbPrecio.Text = ExtraeCampo(dn.Item("PVP"), "", "dd/MM/yy")
                    Dim filaTabla As Integer
                    Dim precioArticulo As String = lbPrecio.Text
                    lbDescripcion.Text = ExtraeCampo(dn.Item("Descripcion"), "", "dd/MM/yy")
                    lbCodBarras.Text = ExtraeCampo(dn.Item("CodigoBarras"), "", "dd/MM/yy")
                    lbRefFab.Text = ExtraeCampo(dn.Item("RefFab"), "", "dd/MM/yy")
                    txtObservaciones.Text = ExtraeCampo(dn.Item("Observaciones"), "", "dd/MM/yy")

                    ' An article that demands quantity, price or description turns the matching
                    ' button from navy to brown. A button that is already another colour is left
                    ' alone. The brown colour is what triggers the dialogs further down.
                    If ExtraeCampo(dn.Item("PedirCantidad"), CBool(False), "dd/MM/yy") And btnCantidad.BackColor.Name = "Navy" Then
                        btnCantidad.BackColor = Color.Brown
                    End If
                    If ExtraeCampo(dn.Item("PedirPrecio"), CBool(False), "dd/MM/yy") And btnModificar.BackColor.Name = "Navy" Then
                        btnModificar.BackColor = Color.Brown
                    End If
                    If ExtraeCampo(dn.Item("PedirDescripcion"), CBool(False), "dd/MM/yy") And btnDescripcion.BackColor.Name = "Navy" Then
                        btnDescripcion.BackColor = Color.Brown
                    End If

                    ' Size/colour handling exists only in TPV version 2. An article using sizes
                    ' shows PanelTallas instead of the warehouse grid Tabla, and the reverse holds
                    ' for one that doesn't.
                    If Comun.VersionTPV = 2 Then

                        Tabla.Visible = Not ExtraeCampo(dn.Item("UsarTallas"), CBool(False), "dd/MM/yy")
                        PanelTallas.Visible = ExtraeCampo(dn.Item("UsarTallas"), CBool(False), "dd/MM/yy")
                        lblGrupoTallas.Text = ExtraeCampo(dn.Item("GrupoTallas"), "", "dd/MM/yy")
                        lblGrupoColores.Text = ExtraeCampo(dn.Item("GrupoColores"), "", "dd/MM/yy")

                        ' The barcode's size and colour are kept only if the search supplied a
                        ' size and the article has both a size group and a colour group. Otherwise
                        ' both labels are cleared.
                        If BuscaArticulo.Talla <> "" And lblGrupoTallas.Text <> "" And lblGrupoColores.Text <> "" Then
                            lblTalla.Text = BuscaArticulo.Talla ' Valor recuperado en la busqueda del codigoBarras.(mas arriba)
                            lblColor.Text = BuscaArticulo.Color ' Valor recuperado en la busqueda del codigoBarras.(mas arriba)

                            Dim dt2 As New DataSet

                            ' The price is read again with the same CASE as the main query, this
                            ' time formatted with Comun.DecimVenta. If the article row is missing,
                            ' the price becomes a formatted zero.
                            ConsultaSQL("SELECT CASE Articulos.precioactual WHEN '0' THEN Articulos.PVP WHEN '1' THEN Articulos.PVP1 WHEN '2' THEN Articulos.PVP2 WHEN '3' THEN Articulos.PVP3 END as PVP " & _
                                                "FROM Articulos " & _
                                                "WHERE Articulos.Codarticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "'", dt2, 20)

                            If dt2.Tables(0).Rows.Count > 0 Then
                                For Each dnPrecio As DataRow In dt2.Tables(0).Rows
                                    precioArticulo = Format(ExtraeCampo(dnPrecio.Item("PVP"), 0, "dd/MM/yy"), Comun.DecimVenta)
                                    lbPrecio.Text = precioArticulo
                                Next
                            Else
                                precioArticulo = Format(0, Comun.DecimVenta)
                                lbPrecio.Text = precioArticulo
                            End If
                        Else
                            lblTalla.Text = ""
                            lblColor.Text = ""
                        End If
                    End If

                    ActualizarAlmacenes(lblCdArticulo.Text)

                    ' A brown quantity button opens the quantity dialog, starting at 1. The value
                    ' changes only if the dialog is accepted and the text is numeric. Ticking the
                    ' return box negates it, so 3 becomes -3.
                    If btnCantidad.BackColor.Name = Color.Brown.Name Then
                        Dim dlgMod2 As New dlgModCantidad
                        dlgMod2.Owner = Me
                        dlgMod2.txtCantidad.Text = Cantidad
                        dlgMod2.ShowDialog()
                        If dlgMod2.Aceptar Then
                            If IsNumeric(dlgMod2.txtCantidad.Text) Then
                                Cantidad = CDbl(dlgMod2.txtCantidad.Text)
                                If dlgMod2.ckDevolucion.Checked Then Cantidad = Cantidad * -1
                            End If
                        End If
                    End If

                    ' The price changes only on an accepted dialog whose txtPrecio is numeric. The
                    ' value kept is the dialog's lblPrecio text, not txtPrecio.
                    If btnModificar.BackColor.Name = Color.Brown.Name Then
                        Dim dlgMod3 As New dlgModPrecio
                        dlgMod3.Owner = Me
                        dlgMod3.txtPrecio.Text = lbPrecio.Text
                        dlgMod3.ShowDialog()
                        If dlgMod3.Aceptar Then
                            If IsNumeric(dlgMod3.txtPrecio.Text) Then
                                precioArticulo = dlgMod3.lblPrecio.Text
                            End If
                        End If
                    End If

                    ' An accepted description dialog replaces only the name used for the ticket
                    ' line. lbArticulo keeps the catalogue name.
                    If btnDescripcion.BackColor.Name = Color.Brown.Name Then
                        Dim dlgMod4 As New dlgModDescripcion
                        dlgMod4.Owner = Me
                        dlgMod4.txtDescripcion.Text = lbArticulo.Text
                        dlgMod4.ShowDialog()
                        If dlgMod4.Aceptar Then
                            nombreArticulo = dlgMod4.txtDescripcion.Text
                        End If
                    End If

                    codigoAlmacen = ""
                    ' The grid row is saved here because the copy loop below moves Tabla.Row
                    ' through every row. The saved row is restored once the copy is done.
                    filaTabla = Tabla.Row
                    Dim dtAlm As New DataSet
                    ' A brown warehouse button opens the warehouse chooser. It has two modes: a
                    ' list of warehouses that have stock rows for size/colour articles, or a copy
                    ' of the main grid otherwise.
                    If btnAlmacen.BackColor.Name = Color.Brown.Name Then
                        Dim dlgMod4 As New dlgModAlmacen
                        dlgMod4.Owner = Me
                        If Comun.VersionTPV = 2 And PanelTallas.Visible Then
                            dlgMod4.Tabla.Redraw = False
                            ConsultaSQL("SELECT Stock.CodAlmacen,Almacenes.Nombre FROM Stock LEFT OUTER JOIN Almacenes ON Stock.CodAlmacen=Almacenes.Codigo WHERE Stock.CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY Stock.CodAlmacen,Almacenes.Nombre", dtAlm, 20)
                            If dtAlm.Tables(0).Rows.Count > 0 Then
                                ' Row 0 is the header, so the grid has one more row than there are
                                ' warehouses. For example, two warehouses give three rows.
                                dlgMod4.Tabla.Rows = dtAlm.Tables(0).Rows.Count + 1
                                dlgMod4.Tabla.Cols = 3
                                dlgMod4.Tabla.TextMatrix(0, 1) = "Cod.Alm."
                                dlgMod4.Tabla.TextMatrix(0, 2) = "Almacen"
                                dlgMod4.Tabla.ColWidth(0) = 300
                                dlgMod4.Tabla.ColWidth(1) = 800
                                dlgMod4.Tabla.ColWidth(2) = 4000
                                i = 1
                                For Each dnAlm As DataRow In dtAlm.Tables(0).Rows
                                    dlgMod4.Tabla.TextMatrix(i, 1) = ExtraeCampo(dnAlm.Item(0), "", "dd/MM/yy")
                                    dlgMod4.Tabla.TextMatrix(i, 2) = ExtraeCampo(dnAlm.Item(1), "", "dd/MM/yy")
                                    i += 1
                                Next
                            Else
                                ' With no stock rows, a single "<SIN ALMACEN>" row with an empty
                                ' code is offered. Choosing it leaves codigoAlmacen empty, and the
                                ' default-warehouse logic below then fills it.
                                dlgMod4.Tabla.Rows = 2
                                dlgMod4.Tabla.Cols = 3
                                dlgMod4.Tabla.TextMatrix(1, 1) = ""
                                dlgMod4.Tabla.TextMatrix(1, 2) = "<SIN ALMACEN>"
                            End If
                            dlgMod4.Tabla.Col = 1
                            Dim selPredet As Boolean = False
                            ' The default warehouse is preselected if it is listed. Otherwise the
                            ' first data row is selected, so the dialog always opens on a real
                            ' row.
                            For i = 1 To dlgMod4.Tabla.Rows - 1
                                If dlgMod4.Tabla.TextMatrix(i, 1) = Comun.AlmacenDefecto Then
                                    dlgMod4.Tabla.Row = i
                                    selPredet = True
                                    Exit For
                                End If
                            Next
                            If Not selPredet And dlgMod4.Tabla.Rows > 1 Then
                                dlgMod4.Tabla.Row = 1
                            End If
                            dlgMod4.Tabla.Redraw = True
                            dlgMod4.ShowDialog()
                            If dlgMod4.Aceptar Then
                                If dlgMod4.Tabla.Row >= 1 Then
                                    codigoAlmacen = dlgMod4.Tabla.TextMatrix(dlgMod4.Tabla.Row, 1)
                                End If
                            End If
                        Else
                            dlgMod4.Tabla.Rows = Tabla.Rows
                            dlgMod4.Tabla.Cols = Tabla.Cols
                            Tabla.Redraw = False
                            ' Row and Col are moved to each cell because CellBackColor reads and
                            ' writes the current cell. Redraw is switched off so the grid is not
                            ' repainted on every move.
                            For k = 0 To Tabla.Cols - 1
                                dlgMod4.Tabla.ColWidth(k) = Tabla.ColWidth(k)
                                Tabla.Col = k
                                dlgMod4.Tabla.Col = k
                                For i = 0 To Tabla.Rows - 1
                                    Tabla.Row = i
                                    dlgMod4.Tabla.Row = i
                                    dlgMod4.Tabla.TextMatrix(i, k) = Tabla.TextMatrix(i, k)
                                    dlgMod4.Tabla.CellBackColor = Tabla.CellBackColor
                                Next
                            Next
                            Tabla.Col = 1
                            dlgMod4.Tabla.Col = 1
                            Tabla.Row = filaTabla
                            dlgMod4.Tabla.Row = filaTabla
                            Tabla.Redraw = True
                            dlgMod4.ShowDialog()
                            If dlgMod4.Aceptar Then
                                ' An accepted choice in a data row moves the main grid to the same
                                ' row. The warehouse code is read from column 1 there.
                                If dlgMod4.Tabla.Row >= 1 Then
                                    Tabla.Row = dlgMod4.Tabla.Row
                                    codigoAlmacen = Tabla.TextMatrix(Tabla.Row, 1)
                                End If
                            End If
                        End If
                    End If

                    ' A non-size article whose warehouse grid has only a header or no rows has
                    ' nothing to choose from, so the handler stops. This exit skips the
                    ' BuscaArticulo reset at the end.
                    If PanelTallas.Visible = False AndAlso (Tabla.Rows = 1 Or Tabla.Rows = 0) Then Exit Sub

                    If lbArticulo.Text = "" Then
                        MsgBox("Seleciona el artículo y el almacén del que va a ser descontado.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    If Comun.VersionTPV = 2 Then
                        If PanelTallas.Visible = True Then
                            ' With no warehouse chosen, the default warehouse is used if it has
                            ' stock rows. Otherwise the first code returned is used, and the
                            ' default is the fallback. For example, stock in "02" and "05" with
                            ' default "01" gives "02".
                            If codigoAlmacen = "" Then
                                ConsultaSQL("SELECT CodAlmacen FROM Stock WHERE CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY CodAlmacen", dtAlm, 20)
                                If dtAlm.Tables(0).Rows.Count > 0 Then
                                    For Each dnAlm As DataRow In dtAlm.Tables(0).Rows
                                        If ExtraeCampo(dnAlm.Item(0), "", "dd/MM/yy") = Comun.AlmacenDefecto Then
                                            codigoAlmacen = Comun.AlmacenDefecto
                                            Exit For
                                        End If
                                    Next
                                    If codigoAlmacen <> Comun.AlmacenDefecto Then
                                        For Each dnAlm As DataRow In dtAlm.Tables(0).Rows
                                            codigoAlmacen = ExtraeCampo(dnAlm.Item(0), "", "dd/MM/yy")
                                            Exit For
                                        Next
                                    End If
                                    If codigoAlmacen = "" Then codigoAlmacen = Comun.AlmacenDefecto
                                Else
                                    codigoAlmacen = Comun.AlmacenDefecto
                                End If
                            End If

                            'CON ESTO SE ACTUALIZAN LAS ETIQUETAS SITUADAS JUNTO A LAS TALLAS
                            lblCodAlmacen.Text = codigoAlmacen

                            ' Clearing each label and restoring its text makes the text really
                            ' change twice. Any text-change handling on the size and colour labels
                            ' therefore runs again, even though the value ends up the same.
                            Dim auxTalla As String = lblTalla.Text
                            Dim auxColor As String = lblColor.Text
                            lblTalla.Text = ""
                            lblTalla.Text = auxTalla
                            lblColor.Text = ""
                            lblColor.Text = auxColor

                            ' Unless the barcode supplied both size and colour, the size dialog is
                            ' opened for the article's groups. Cancelling it clears the stock
                            ' labels and abandons the line.
                            If BuscaArticulo.Talla = "" Or BuscaArticulo.Color = "" Then
                                Dim dlgMod5 As New dlgIndicarTalla
                                dlgMod5.Owner = Me
                                dlgMod5.GrupoTallas = lblGrupoTallas.Text
                                dlgMod5.GrupoColores = lblGrupoColores.Text
                                dlgMod5.ShowDialog()
                                If dlgMod5.Aceptar Then
                                    lblTalla.Text = Trim(dlgMod5.txtTalla.Text)
                                    lblColor.Text = Trim(dlgMod5.txtColor.Text)
                                Else
                                    lblTalla.Text = ""
                                    lblColor.Text = ""
                                    lblCantidad.Text = ""
                                    lblMinimo.Text = ""
                                    lblDiferencia.Text = ""
                                    MsgBox("La talla o color seleccionada no es correcta. No se ha introducido el articulo", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            End If


                            ' From here on, the local variables GrupoTallas and GrupoColores hold
                            ' the chosen size and colour values. These are what fill the size and
                            ' colour positions of the ticket line, next to the group labels.
                            GrupoTallas = lblTalla.Text
                            GrupoColores = lblColor.Text

                        Else
                            lblGrupoTallas.Text = ""
                            lblNomGrupoTallas.Text = ""
                            lblTalla.Text = ""
                            lblColor.Text = ""
                            lblCantidad.Text = ""
                            lblMinimo.Text = ""
                            lblDiferencia.Text = ""
                            ' Articles without sizes take their warehouse from column 1 of the
                            ' main grid's current row. This is either the row picked in the dialog
                            ' or the row that was already selected.
                            codigoAlmacen = Tabla.TextMatrix(Tabla.Row, 1)
                        End If
                    Else
                        lblGrupoTallas.Text = ""
                        lblNomGrupoTallas.Text = ""
                        lblTalla.Text = ""
                        lblColor.Text = ""
                        lblCantidad.Text = ""
                        lblMinimo.Text = ""
                        lblDiferencia.Text = ""
                        codigoAlmacen = Tabla.TextMatrix(Tabla.Row, 1)
                    End If

                    If Comun.VersionTPV = 2 And PanelTallas.Visible = True And lblTalla.Text <> "" And lblColor.Text <> "" AndAlso Len(nombreArticulo) <= 80 Then
                        nombreArticulo = nombreArticulo
                    End If

                    ' A brown lists button makes the user pick a list before the sale. The dialog
                    ' receives the would-be line, with CInt rounding the quantity, so 2.5 becomes
                    ' 2. If the dialog leaves comprandoArticulo False, the line is dropped.
                    If btnListas.BackColor.Name = Color.Brown.Name Then
                        frmListas = New frmListas
                        frmListas.Owner = Me
                        frmListas.desdeTPV = True
                        frmListas.comprandoArticulo = True

                        frmListas.Text = "Seleccione la lista desde la que vender el articulo"

                        frmListas.nuevoArticulo = New LineaTicket(CInt(Cantidad), _
                            nombreArticulo, _
                            CDbl(precioArticulo), _
                            lblCdArticulo.Text, _
                            codigoAlmacen, _
                            lblGrupoTallas.Text, _
                            GrupoTallas, _
                            lblGrupoColores.Text, _
                            GrupoColores)
                        frmListas.ShowDialog()

                        ' Si el dialogo ha sido cancelado por el usuario, no hacemos nada
                        If frmListas.comprandoArticulo = False Then
                            Exit Sub
                        End If
                    End If
                    ' The line is added with the final quantity, name, price, warehouse, and
                    ' size/colour groups and values. The quantity box is reset to 1, focus returns
                    ' to the search box, and the cancel button's handler runs.
                    AñadirLinTicket(CStr(Cantidad), nombreArticulo, precioArticulo, lblCdArticulo.Text, codigoAlmacen, lblGrupoTallas.Text, GrupoTallas, lblGrupoColores.Text, GrupoColores, False)
                    txtCantidad.Text = CStr(1)
                    SetFocus2(txtBuscarCodigo)
                    btnCancelar.PerformClick()
                Next
            End If

            ' The search record is cleared so the next lookup starts empty. This point is reached
            ' only when an article code was found and no step above left the handler early.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
            BuscaArticulo.GrupoColores = ""
            BuscaArticulo.Color = ""
        End If
    End Sub

End Class
