' Handles the product side of the point-of-sale form: picking a product, turning it into a ticket
' line, and converting the ticket into an invoice. Clicking a product loads its row from
' Articulos, shows its data, and paints the quantity, price and description buttons Brown when the
' article asks for that value, Navy otherwise. btnPasar_Click reads those colours to decide which
' dialogs to open, resolves a warehouse (and, for size-enabled articles under VersionTPV 2, a size
' and colour), then calls AñadirLinTicket. btnFactura_Click copies every ticket line into a new
' invoice dialog at prices net of tax, and once the invoice is saved it resets the ticket. The
' handlers share the CantidadInd keypad flag, the Tabla grid's current row and the label fields
' filled in by the product click.
Option Strict Off
Option Explicit On

Imports ControlDatosTextoNum.ClaseTextoNumerico
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices

Partial Public Class frmTPVaEliminar
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' True while lstProductos has the focus, kept up to date by its GotFocus and LostFocus
	''' handlers further down.
	''' </summary>
	Dim FocoProductos As Boolean

    Friend WithEvents btnListas As System.Windows.Forms.Button
    Friend WithEvents btnDescripcion As System.Windows.Forms.Button
    Friend WithEvents lbRefFab As System.Windows.Forms.Label
    Friend WithEvents btnAlmacen As System.Windows.Forms.Button
    Friend WithEvents lblCdArticulo As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnCantidad As System.Windows.Forms.Button
    Friend WithEvents lbCodBarras As System.Windows.Forms.Label

#Region "Botones de funcion"

    ''' <summary>
    ''' Keypad digit: the first press after a product click replaces the quantity (CantidadInd is
    ''' False), and later presses append, so pressing 6 then 9 gives "69". Focus goes back to the
    ''' product list afterwards.
    ''' </summary>
    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "6"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text + "6"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "9"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text + "9"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "0"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text + "0"
        End If
        lstProductos.Focus()
    End Sub

    ''' <summary>
    ''' A comma is only appended to a non-empty quantity, and only when the text with the comma
    ''' added still passes IsNumeric, so "2" becomes "2,".
    ''' </summary>
    Private Sub btnComa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Len(txtCantidad.Text) > 0 And IsNumeric(txtCantidad.Text + ",") Then
            txtCantidad.Text = txtCantidad.Text + ","
        End If
        lstProductos.Focus()
    End Sub

    ''' <summary>
    ''' Clears the typed quantity entirely. The next digit then appends, because CantidadInd is not
    ''' reset here.
    ''' </summary>
    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        txtCantidad.Text = ""

        lstProductos.Focus()
    End Sub

    Private Sub btnPasar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasar.Click


        ' A seller is considered chosen only when the button caption has text from position 18 on.
        ' A caption of 17 characters or fewer gives "" and blocks the sale.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim i As Integer
        ' The quantity starts at 1 and keeps that value unless the quantity dialog returns a
        ' numeric entry.
        Dim Cantidad As Double = 1
        Dim NomArticulo As Object = lbArticulo.Text
        Dim Precio As String = lbPrecio.Text
        Dim Almacen As String = ""
        Dim Talla As String = ""
        Dim Color As String = ""

        Dim Indice As Integer
        Dim TipoEmpresaT As Boolean

        Dim RsAux As DataSet

        RsAux = New DataSet

        ' UsarTallas tells the quantity dialog whether the article uses sizes. If no article row
        ' is found, sizes are treated as off.
        ConsultaSQL("SELECT UsarTallas FROM Articulos WHERE Articulos.Codarticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "'", RsAux, 20)
        If RsAux.Tables(0).Rows.Count > 0 Then
            TipoEmpresaT = ExtraeCampo(RsAux.Tables(0).Rows(0).Item("UsarTallas"), False, "dd/MM/yy")
        Else
            TipoEmpresaT = False
        End If

        ' Brown is the marker set by lstProductos_Click when PedirCantidad is true. The colours
        ' are compared by name, so only the exact named colour Brown counts.
        If btnCantidad.BackColor.Name = System.Drawing.Color.Brown.Name Then
            Dim dlgModCantidad As New dlgModCantidad
            dlgModCantidad.Owner = Me
            dlgModCantidad.txtCantidad.Text = Cantidad
            dlgModCantidad.tallas = TipoEmpresaT
            dlgModCantidad.ShowDialog()
            If dlgModCantidad.Aceptar = True Then
                If IsNumeric(dlgModCantidad.txtCantidad.Text) = True Then
                    Cantidad = dlgModCantidad.txtCantidad.Text
                    ' A return is entered as a negative quantity: 3 with ckDevolucion ticked
                    ' becomes -3.
                    If dlgModCantidad.ckDevolucion.Checked = True Then
                        Cantidad = Cantidad * -1
                    End If
                End If
            End If
        End If

        If btnModificar.BackColor.Name = System.Drawing.Color.Brown.Name Then
            Dim dlgModPrecio As New dlgModPrecio
            dlgModPrecio.Owner = Me
            dlgModPrecio.txtPrecio.Text = lbPrecio.Text
            dlgModPrecio.ShowDialog()
            If dlgModPrecio.Aceptar = True Then
                If IsNumeric(dlgModPrecio.txtPrecio.Text) = True Then
                    ' The price is taken from the dialog's lblPrecio, but only after its txtPrecio
                    ' passes IsNumeric. Otherwise the displayed lbPrecio is kept.
                    Precio = dlgModPrecio.lblPrecio.Text
                End If
            End If
        End If

        If btnDescripcion.BackColor.Name = System.Drawing.Color.Brown.Name Then
            Dim dlgModDes As New dlgModDescripcion
            dlgModDes.Owner = Me
            dlgModDes.txtDescripcion.Text = lbArticulo.Text
            dlgModDes.ShowDialog()
            If dlgModDes.Aceptar = True Then
                NomArticulo = dlgModDes.txtDescripcion.Text
            End If
        End If

        Almacen = ""
        ' Saves the grid's current row so the copied grid in the warehouse dialog can open on the
        ' same row.
        Indice = Tabla.Row
        Dim RsServirTPV As DataSet
        RsServirTPV = New DataSet

        If btnAlmacen.BackColor.Name = System.Drawing.Color.Brown.Name Then
            Dim dlgModAlm As New dlgModAlmacen
            dlgModAlm.Owner = Me

            ' For size-enabled articles under version 2, the dialog lists the warehouses holding
            ' stock rows for this article. Otherwise it shows a full copy of the form's own
            ' warehouse grid.
            If VersionTPV = 2 And PanelTallas.Visible = True Then
                dlgModAlm.Tabla.Redraw = False
                ConsultaSQL("SELECT Stock.CodAlmacen,Almacenes.Nombre FROM Stock LEFT OUTER JOIN Almacenes ON Stock.CodAlmacen=Almacenes.Codigo WHERE Stock.CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY Stock.CodAlmacen,Almacenes.Nombre", RsServirTPV, 20)
                If RsServirTPV.Tables(0).Rows.Count > 0 Then
                    ' Row 0 is the header, so the grid needs one more row than the query returns.
                    ' Column 0 is a narrow spacer, column 1 holds the code and column 2 the name.
                    dlgModAlm.Tabla.Rows = RsServirTPV.Tables(0).Rows.Count + 1
                    dlgModAlm.Tabla.Cols = 3
                    dlgModAlm.Tabla.TextMatrix(0, 1) = "Cod.Alm."
                    dlgModAlm.Tabla.TextMatrix(0, 2) = "Almacen"
                    dlgModAlm.Tabla.ColWidth(0) = 300
                    dlgModAlm.Tabla.ColWidth(1) = 800
                    dlgModAlm.Tabla.ColWidth(2) = 4000
                    i = 1
                    For Each row As DataRow In RsServirTPV.Tables(0).Rows
                        dlgModAlm.Tabla.TextMatrix(i, 1) = ExtraeCampo(row(0), "", "dd/MM/yy")
                        dlgModAlm.Tabla.TextMatrix(i, 2) = ExtraeCampo(row(1), "", "dd/MM/yy")
                        i = i + 1
                    Next
                Else
                    ' With no stock rows there is a single placeholder row with an empty code.
                    ' Picking it leaves Almacen "", which is resolved further down.
                    dlgModAlm.Tabla.Rows = 2
                    dlgModAlm.Tabla.Cols = 3
                    dlgModAlm.Tabla.TextMatrix(1, 1) = ""
                    dlgModAlm.Tabla.TextMatrix(1, 2) = "<SIN ALMACEN>"
                End If
                dlgModAlm.Tabla.Col = 1
                Dim AlmacenDEf As Boolean = False
                ' Preselects the row whose code equals AlmacenDefecto. If there is none, row 1 is
                ' preselected.
                For i = 1 To dlgModAlm.Tabla.Rows - 1
                    If dlgModAlm.Tabla.TextMatrix(i, 1) = AlmacenDefecto Then
                        dlgModAlm.Tabla.Row = i
                        AlmacenDEf = True
                        Exit For
                    End If
                Next
                If AlmacenDEf = False And dlgModAlm.Tabla.Rows > 1 Then
                    dlgModAlm.Tabla.Row = 1
                End If
                dlgModAlm.Tabla.Redraw = True
                dlgModAlm.ShowDialog()
                If dlgModAlm.Aceptar = True Then
                    ' Row 0 is the header, so only rows 1 and above count as a choice.
                    If dlgModAlm.Tabla.Row >= 1 Then
                        Almacen = dlgModAlm.Tabla.TextMatrix(dlgModAlm.Tabla.Row, 1)
                    End If
                End If
            Else
                ' Copies every cell of the main grid, along with its back colour. CellBackColor
                ' acts on the current cell, which is why Row and Col are moved on both grids
                ' before each copy.
                dlgModAlm.Tabla.Rows = Me.Tabla.Rows
                dlgModAlm.Tabla.Cols = Me.Tabla.Cols
                Tabla.Redraw = False
                For i = 0 To Tabla.Cols - 1
                    dlgModAlm.Tabla.ColWidth(i) = Tabla.ColWidth(i)
                    Tabla.Col = i
                    dlgModAlm.Tabla.Col = i
                    Dim x As Integer
                    For x = 0 To Tabla.Rows - 1
                        Tabla.Row = x
                        dlgModAlm.Tabla.Row = x
                        dlgModAlm.Tabla.TextMatrix(x, i) = Tabla.TextMatrix(x, i)
                        dlgModAlm.Tabla.CellBackColor = Tabla.CellBackColor
                    Next
                Next
                Tabla.Col = 1
                dlgModAlm.Tabla.Col = 1
                Tabla.Row = Indice
                dlgModAlm.Tabla.Row = Indice
                Tabla.Redraw = True
                dlgModAlm.ShowDialog()
                If dlgModAlm.Aceptar = True Then
                    If dlgModAlm.Tabla.Row >= 1 Then
                        ' Moving the main grid to the chosen row matters later: the non-size path
                        ' reads Almacen again from Tabla.TextMatrix(Tabla.Row, 1).
                        Tabla.Row = dlgModAlm.Tabla.Row
                        Almacen = Tabla.TextMatrix(Tabla.Row, 1)
                    End If
                End If
            End If

        End If


        'pasamos a la lista de venta

        If PanelTallas.Visible = False AndAlso (Tabla.Rows = 1 Or Tabla.Rows = 0) Then
            ' Without the size panel, a grid of 0 or 1 rows holds at most the header and no
            ' warehouse, so nothing is added.
            Exit Sub
        End If

        If lbArticulo.Text = "" Then
            MsgBox("Seleciona el artículo y el almacén del que va a ser descontado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If VersionTPV = 2 Then
            If PanelTallas.Visible = True Then

                If Almacen = "" Then
                    ' Warehouse priority when none was picked: AlmacenDefecto if it has stock
                    ' rows, else the first warehouse returned, else AlmacenDefecto. Example: stock
                    ' in "02" and "05" with default "01" gives "02".
                    ConsultaSQL("SELECT CodAlmacen FROM Stock WHERE CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY CodAlmacen", RsServirTPV, 20)
                    If RsServirTPV.Tables(0).Rows.Count > 0 Then
                        'ver si tiene stock de almacen defecto. Si tiene cogemos ese
                        For Each row As DataRow In RsServirTPV.Tables(0).Rows
                            If (ExtraeCampo(row(0), "", "dd/MM/yy") = AlmacenDefecto) Then
                                Almacen = AlmacenDefecto
                                Exit For
                            End If
                        Next
                        If (Almacen <> AlmacenDefecto) Then
                            For Each row As DataRow In RsServirTPV.Tables(0).Rows
                                Almacen = ExtraeCampo(row(0), "", "dd/MM/yy") 'cogemos el 1º almacen de la lista
                                Exit For
                            Next
                        End If

                        ' Covers a first stock row whose warehouse code is empty.
                        If Almacen = "" Then
                            Almacen = AlmacenDefecto
                        End If

                    Else
                        Almacen = AlmacenDefecto
                    End If
                End If
                lblCodAlmacen.Text = Almacen

                ' The size dialog is shown after the warehouse is fixed. It works from the
                ' article's size and colour groups.
                Dim dlgTalla As New dlgIndicarTalla
                dlgTalla.Owner = Me
                dlgTalla.GrupoTallas = lblGrupoTallas.Text
                dlgTalla.GrupoColores = lblGrupoColores.Text
                dlgTalla.ShowDialog()
                Dim TallaCorrecta As Boolean
                TallaCorrecta = False
                For i = 0 To dlgTalla.Tabla.Items.Count - 1
                    ' Only the typed size is trimmed, not the list items, so a size is accepted
                    ' only if it matches a list entry exactly.
                    If dlgTalla.Tabla.Items(i).Text = Trim(dlgTalla.txtTalla.Text) Then
                        lblTalla.Text = dlgTalla.txtTalla.Text
                        TallaCorrecta = True
                        Exit For
                    End If
                Next
                If TallaCorrecta = True Then
                    lblTalla.Text = Trim(dlgTalla.txtTalla.Text)
                    lblColor.Text = Trim(dlgTalla.txtColor.Text)
                Else
                    lblTalla.Text = ""
                    lblColor.Text = ""
                    lblCantidad.Text = ""
                    lblMinimo.Text = ""
                    lblDiferencia.Text = ""
                    MsgBox("La talla seleccionada no es correcta. No se ha introducido el articulo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Talla = lblTalla.Text
                Color = lblColor.Text


            Else
                lblGrupoTallas.Text = ""
                lblNomGrupoTallas.Text = ""

                lblTalla.Text = ""
                lblCantidad.Text = ""
                lblMinimo.Text = ""
                lblDiferencia.Text = ""

                ' The non-size path takes the warehouse from column 1 of the grid's current row.
                ' That row may have been moved by the warehouse dialog.
                Almacen = Tabla.TextMatrix(Tabla.Row, 1)
            End If
        Else
            lblGrupoTallas.Text = ""
            lblNomGrupoTallas.Text = ""

            lblTalla.Text = ""
            lblCantidad.Text = ""
            lblMinimo.Text = ""
            lblDiferencia.Text = ""

            Almacen = Tabla.TextMatrix(Tabla.Row, 1)
        End If



        If Len(NomArticulo) <= 80 Then
            NomArticulo = NomArticulo
        End If

        ' When the lists button is Brown, the line is first handed to frmListas. CInt rounds the
        ' quantity there, so 2,5 becomes 2. If the dialog clears comprandoArticulo, nothing is
        ' added to the ticket.
        If Me.btnListas.BackColor.Name = System.Drawing.Color.Brown.Name Then
            Dim dlg As New frmListas
            dlg.Owner = (Me)

            dlg.desdeTPV = True
            dlg.comprandoArticulo = True

            dlg.Text = "Seleccione la lista desde la que vender el articulo"
            dlg.nuevoArticulo = New LineaTicket(CInt(Cantidad), NomArticulo, Precio, lblCdArticulo.Text, Almacen, lblGrupoTallas.Text, Talla, lblGrupoColores.Text, Color)
            dlg.ShowDialog()

            If Not dlg.comprandoArticulo Then Exit Sub
        End If

        ' Here the quantity is passed unrounded as a Double, together with the resolved warehouse,
        ' size and colour.
        AñadirLinTicket(Cantidad, NomArticulo, Precio, lblCdArticulo.Text, Almacen, lblGrupoTallas.Text, Talla, lblGrupoColores.Text, Color, False)

        ' Resets the quantity to 1 and runs the cancel button's handler before returning focus to
        ' the search box.
        Me.txtCantidad.Text = 1
        Me.btnCancelar.PerformClick()

        SetFocus2(txtBuscarCodigo)
    End Sub

#End Region

#Region "Lista de productos"

    Private Sub lstProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProductos.Click
        Dim RsArti As DataSet
        Dim RsReg As DataRow
        RsArti = New DataSet

        If lstProductos.SelectedItems.Count > 0 Then
            ' The article code comes from the second column (subitem 1) of the selected product.
            lblCdArticulo.Text = lstProductos.SelectedItems.Item(0).SubItems(1).Text

            ' The CASE chooses which price column becomes PVP from precioactual: '2' selects PVP2,
            ' and any value outside '0' to '3' yields NULL.
            ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.GrupoColores FROM Articulos WHERE Articulos.CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "'", RsArti, 20)

            If RsArti.Tables(0).Rows.Count > 0 Then

                For Each RsReg In RsArti.Tables(0).Rows
                    'si se mete un art manual se pierde el nombre al hacer click en cualquier otro de la lista
                    lbArticulo.Text = Trim(CStr(ExtraeCampo(RsReg("Nombre"), "", "dd/MM/yy")))

                    lbPrecio.Text = CStr(ExtraeCampo(RsReg("PVP"), "", "dd/MM/yy"))
                    lbDescripcion.Text = ExtraeCampo(RsReg("Descripcion"), "", "dd/MM/yy")
                    lbCodBarras.Text = ExtraeCampo(RsReg("CodigoBarras"), "", "dd/MM/yy")
                    ' These colours are the switches btnPasar_Click reads to decide which dialogs
                    ' to open.
                    If ExtraeCampo(RsReg("PedirCantidad"), False, "dd/MM/yy") Then btnCantidad.BackColor = System.Drawing.Color.Brown Else btnCantidad.BackColor = System.Drawing.Color.Navy
                    If ExtraeCampo(RsReg("PedirPrecio"), False, "dd/MM/yy") Then btnModificar.BackColor = System.Drawing.Color.Brown Else btnModificar.BackColor = System.Drawing.Color.Navy
                    If ExtraeCampo(RsReg("PedirDescripcion"), False, "dd/MM/yy") Then btnDescripcion.BackColor = System.Drawing.Color.Brown Else btnDescripcion.BackColor = System.Drawing.Color.Navy
                    ' The article's barcode is copied into the search box, so the box shows the
                    ' current article.
                    txtBuscarCodigo.Text = lbCodBarras.Text
                    lbRefFab.Text = ExtraeCampo(RsReg("RefFab"), "", "dd/MM/yy")
                    txtObservaciones.Text = ExtraeCampo(RsReg("Observaciones"), "", "dd/MM/yy")
                    If VersionTPV = 2 Then
                        lblTalla.Text = ""
                        ' The warehouse grid and the size panel are mutually exclusive, both
                        ' driven by UsarTallas.
                        Tabla.Visible = Not (ExtraeCampo(RsReg("UsarTallas"), False, "dd/MM/yy"))
                        PanelTallas.Visible = ExtraeCampo(RsReg("UsarTallas"), False, "dd/MM/yy")
                        lblGrupoTallas.Text = ExtraeCampo(RsReg("GrupoTallas"), "", "dd/MM/yy")
                        lblGrupoColores.Text = ExtraeCampo(RsReg("GrupoColores"), "", "dd/MM/yy")
                    End If

                    ' An empty or zero quantity becomes "1". CantidadInd is set to False so the
                    ' next keypad digit replaces the quantity rather than appending to it.
                    If Val(txtCantidad.Text) = 0 Then txtCantidad.Text = "1"
                    CantidadInd = False
                Next
            End If
            ' Swaps the last-sale panel for the article panel and clears the last sale's totals.
            ' It then reloads warehouse stock for the selected code and shows the add button.
            gbUltimaVenta.Visible = False
            gbArticulo.Visible = True

            lblTotalUltima.Text = ""
            lbEntregaEfectivo.Text = ""
            lbEntregaTarjeta.Text = ""
            lblDevolucion.Text = ""
            ActualizarAlmacenes(lstProductos.SelectedItems.Item(0).SubItems(1).Text)
            btnPasar.Visible = True
        End If
    End Sub

#End Region

#Region "Botones parte inferior (Movimiento, facturar)"

    Private Sub btnMovimientos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovimientos.Click
        ' Uses the same seller check as btnPasar_Click before opening the stock movements window.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim dlgMovimi As New frmMovimientos
        dlgMovimi.Owner = Me
        dlgMovimi.ShowDialog()

        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactura.Click
        ' The sale total is read from position 33 of the button caption. A zero total ends the
        ' handler before any check on the ticket.
        If CDbl(Mid(btnVenta.Text, 33)) = 0 Then Exit Sub

        Dim dlgFactura As dlgNuevaFactura
        Dim Guardada As Boolean = False
        Dim i As Integer
        Dim PrecioSin As Double
        Dim NoVisualizarFactura As Boolean = False

        Dim Unidades As String = ""
        Dim PrecioUnit As String = ""

        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        dlgFactura = New dlgNuevaFactura
        dlgFactura.Owner = Me
        dlgFactura.FacturaTPV = True
        dlgFactura.Nueva()

        For i = 0 To lstTicket.Items.Count - 1
            ' PrecioSinIVA's result is used as a tax percentage. The unit price is divided by 1 +
            ' rate/100, so 121 at 21 becomes 100.
            PrecioSin = CDbl(Me.PrecioSinIVA(lstTicket.Items(i).SubItems(4).Text, lstTicket.Items(i).SubItems(6).Text, lstTicket.Items(i).SubItems(7).Text))
            PrecioUnit = Format(CDbl(Me.lstTicket.Items(i).SubItems(Me.lstPrecio.Index).Text) / (1 + (PrecioSin / 100)), DecimVenta)
            ' Despite its name, Unidades holds the line amount net of the same rate: 24,20 at 21
            ' gives 20,00.
            Unidades = Format(CDbl(Me.lstTicket.Items(i).SubItems(Me.lstImporte.Index).Text) / (1 + (PrecioSin / 100)), DecimVenta)


            ' Invoice columns in order: line number, quantity, concept, size, net unit price, a
            ' blank column, net amount, then article code, size group, warehouse, colour group and
            ' colour.
            With dlgFactura.Tabla.Items.Add(CStr(i + 1))
                .SubItems.Add(lstTicket.Items(i).SubItems(lstCantidad.Index).Text)
                .SubItems.Add(lstTicket.Items(i).SubItems(lstConcepto.Index).Text)
                .SubItems.Add(lstTicket.Items(i).SubItems(cTalla.Index).Text)
                .SubItems.Add(PrecioUnit)
                .SubItems.Add("")
                .SubItems.Add(Format(CDbl(TextoNumerico(Unidades, "0", True)), DecimVenta))
                .SubItems.Add(lstTicket.Items(i).SubItems(cCodArticulo.Index).Text)
                .SubItems.Add(lstTicket.Items(i).SubItems(cGrupoTallas.Index).Text)
                .SubItems.Add(lstTicket.Items(i).SubItems(cCodAlmacen.Index).Text)
                .SubItems.Add(lstTicket.Items(i).SubItems(cGrupoColores.Index).Text)
                .SubItems.Add(lstTicket.Items(i).SubItems(cColor.Index).Text)
            End With
        Next


        dlgFactura.ShowDialog()

        ' Only a saved invoice resets the sale. The total keeps the first 33 caption characters
        ' followed by "00,00", the ticket is emptied and a new number comes from SacarTicket.
        Guardada = dlgFactura.Guardada
        If Guardada = True Then
            btnVenta.Text = Mid(btnVenta.Text, 1, 33) & "00,00"
            lstTicket.Items.Clear()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()

            ' Stock is reloaded for the displayed article because the invoice may have changed its
            ' quantities.
            If lblCdArticulo.Text <> "" Then
                ActualizarAlmacenes(lblCdArticulo.Text)
            End If

            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        End If

        SetFocus2(txtBuscarCodigo)
    End Sub

#End Region

    Private Sub lstProductos_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProductos.GotFocus
        FocoProductos = True
    End Sub

    Private Sub lstProductos_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProductos.LostFocus
        FocoProductos = False
    End Sub

    ''' <summary>
    ''' The Enter button runs exactly the same path as the add button.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        btnPasar.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the invoice search dialog modally. Nothing is read back from it afterwards.
    ''' </summary>
    Private Sub btnBuscarFac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlg As New dlgBuscarFactura2

        dlg.Owner = Me
        dlg.ShowDialog()

    End Sub


End Class
