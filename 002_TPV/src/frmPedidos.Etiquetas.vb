' Prints article labels for an order form and handles its item grid, price and margin fields, and
' keyboard shortcuts. Label printing reads the label format and printer from per-user registry
' keys, then sends BufferEtiq either one label at a time to a label routine or to a page-based
' print job. Price edits recompute margin and cost labels from the article's tax rates. Several
' steps share form-level state: BloqCalc guards against re-entrant recalculation, and
' BuscaArticulo carries the search result back from the search dialog.
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    'Para imprimirEtiquetas


    Private Sub NuevoArticulo(ByVal CodBarras As String)
        ' Opens the new-article dialog for a scanned barcode, defaulting its family and brand to
        ' those of the last article in the grid.
        Dim ds As New DataSet
        Dim drow As DataRow
        Dim dialogo As New dlgNuevoArticulo
        dialogo.NuevoCodBarras = CodBarras
        If lstEntradas.Items.Count > 0 Then
            ' The article code is taken from sub-item 2 of the last grid row and quoted by
            ' doubling apostrophes. If several rows came back, the loop keeps the last one.
            ConsultaSQL("SELECT Familia FROM Familias LEFT OUTER JOIN Articulos ON Familias.Codigo=Articulos.CodigoFam WHERE Articulos.CodArticulo='" & Replace(lstEntradas.Items(lstEntradas.Items.Count - 1).SubItems(2).Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                For Each drow In ds.Tables(0).Rows
                    dialogo.FamiliaDefecto = ExtraeCampo(drow("Familia"))
                Next
            End If
            ConsultaSQL("SELECT Marca FROM Marcas LEFT OUTER JOIN Articulos ON Marcas.Codigo=Articulos.CodigoMarca WHERE Articulos.CodArticulo='" & Replace(lstEntradas.Items(lstEntradas.Items.Count - 1).SubItems(2).Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                For Each drow In ds.Tables(0).Rows
                    dialogo.MarcaDefecto = ExtraeCampo(drow("Marca"))
                Next
            End If
        End If
        dialogo.Owner = Me
        dialogo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends each buffered label to ImpresionEtiquetas.ImprimirEtiqueta, using the label printer
    ''' path stored under the Etiqueta registry key.
    ''' </summary>
    Private Sub ImprimirEtiquetas2()
        Dim i As Integer
        Dim CRegEti As RegistryKey
        ' The key is opened writable and created if it is missing, so later reads have a key to
        ' use.
        CRegEti = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta", True)
        If CRegEti Is Nothing Then
            CRegEti = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta")
        End If
        Dim ImpresoraEtiq As String
        If Not CRegEti Is Nothing Then
            ImpresoraEtiq = CRegEti.GetValue("RutaEtiqueta", "")
        End If
        ' The loop stops at the next-to-last element, so the final slot of BufferEtiq is never
        ' printed. ImprimirEtiquetas3 treats a one-element buffer as empty in the same way.
        For i = 0 To BufferEtiq.GetLength(0) - 2
            ImpresionEtiquetas.ImprimirEtiqueta(BufferEtiq(i).CodArticulo, BufferEtiq(i).Familia, BufferEtiq(i).Marca, BufferEtiq(i).Nombre, _
                BufferEtiq(i).Descripcion, BufferEtiq(i).RefFab, BufferEtiq(i).CodPropio, _
                BufferEtiq(i).CosteSinIva, BufferEtiq(i).CosteIvaInc, BufferEtiq(i).TipoIvaCompra, _
                BufferEtiq(i).BeneficioPor, BufferEtiq(i).Beneficio, _
                BufferEtiq(i).PrecioSinIva, BufferEtiq(i).PVP, BufferEtiq(i).TipoIvaVenta, BufferEtiq(i).PVP1, BufferEtiq(i).PVP2, BufferEtiq(i).PVP3, _
                BufferEtiq(i).GrupoTallas, BufferEtiq(i).NomGrupoTallas, BufferEtiq(i).Talla, BufferEtiq(i).DescTalla, _
                ImpresoraEtiq, BufferEtiq(i).CodBarras)
            ' Pumps window messages between labels so the form keeps redrawing during a long run.
            Application.DoEvents()
        Next
        CRegEti.Close()
    End Sub

    ''' <summary>
    ''' Prints labels on sheets. It reads the format code and the printer from two registry keys,
    ''' rejects an empty buffer, a missing format or a missing printer, and loads the sheet
    ''' geometry. It then computes line and sheet counts, copies the buffer and starts
    ''' Documento.Print.
    ''' </summary>
    Private Sub ImprimirEtiquetas3()
        Dim CRegEti As RegistryKey
        CRegEti = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja", True)
        If CRegEti Is Nothing Then
            CRegEti = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja")
        End If
        If Not CRegEti Is Nothing Then
            CodigoEtiqueta = CRegEti.GetValue("NEtiqueta", "")
        End If
        CRegEti.Close()

        CRegEti = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
        If CRegEti Is Nothing Then
            CRegEti = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        End If
        If Not CRegEti Is Nothing Then
            Impresora = CRegEti.GetValue("ImpresoraEtiq", "")
        End If
        CRegEti.Close()

        ' A buffer of one element counts as empty, because its last slot is not a label.
        If BufferEtiq.GetLength(0) <= 1 Then
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If CodigoEtiqueta = "" Then
            MsgBox("No se ha indicado el formato de etiqueta para la impresion", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Impresora = "" Then
            MsgBox("Debe seleccionar una impresora para imprimir las etiquetas", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The label count excludes that trailing slot.
        NEtiquetas = BufferEtiq.Length - 1

        Dim i As Integer
        ' Only a six-character code is looked up in the Etiquetas table. Any other code is
        ' blanked, and the margin, size and grid fields keep whatever values they already held.
        If Len(CodigoEtiqueta) = 6 Then
            'buscar en base de datos
            Dim ds As DataSet
            ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(CodigoEtiqueta, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                CodigoEtiqueta = ExtraeCampo(ds.Tables(0).Rows(0)("Nombre"))
                MargenX = ExtraeCampo(ds.Tables(0).Rows(0)("MargenX"), 0)
                MargenY = ExtraeCampo(ds.Tables(0).Rows(0)("MargenY"), 0)
                EtiquetaX = ExtraeCampo(ds.Tables(0).Rows(0)("EtiquetaX"), 0)
                EtiquetaY = ExtraeCampo(ds.Tables(0).Rows(0)("EtiquetaY"), 0)
                Filas = ExtraeCampo(ds.Tables(0).Rows(0)("Filas"), 0)
                Columnas = ExtraeCampo(ds.Tables(0).Rows(0)("Columnas"), 0)
                SeparacionY = ExtraeCampo(ds.Tables(0).Rows(0)("SeparacionY"), 0)
                SeparacionX = ExtraeCampo(ds.Tables(0).Rows(0)("SeparacionX"), 0)
                ' When Papel is empty, the fallback is the first paper name of the printer
                ' currently set on Documento, before PrinterName is changed below.
                TextoPapel = ExtraeCampo(ds.Tables(0).Rows(0)("Papel"), Documento.PrinterSettings.PaperSizes(0).PaperName)
            End If
        Else
            'Código antiguo
            CodigoEtiqueta = ""
        End If

        ' Rows and columns keep the values read from the format; only a missing value falls back to
        ' one, so the divisions below stay valid.
        If Columnas <= 0 Then Columnas = 1
        If Filas <= 0 Then Filas = 1
        ' Both counts are ceilings. With 25 labels, 3 columns and 8 rows, NLineas = 8 + 1 = 9 and
        ' NHojas = 1 + 1 = 2.
        NLineas = Fix(NEtiquetas / Columnas) + IIf(NEtiquetas Mod Columnas = 0, 0, 1)
        NHojas = Fix(NEtiquetas / (Columnas * Filas)) + IIf(NEtiquetas Mod (Columnas * Filas) = 0, 0, 1)
        ' Resets the sheet counter before printing starts.
        NHoja = 0
        ' ReDim with an upper bound of NEtiquetas gives BufferEtiq.Length elements, so the copy
        ' below fits exactly, trailing slot included.
        ReDim BufferEtiq2(NEtiquetas)
        For i = 0 To BufferEtiq.Length - 1
            BufferEtiq2(i) = BufferEtiq(i)
        Next

        'Buscar la impresora
        Documento.PrinterSettings.PrinterName = Impresora
        ' The paper is matched by exact name on the chosen printer. With no match, Papel is left
        ' as it was, and the page size changes only if Papel is not Nothing.
        For i = 0 To Documento.PrinterSettings.PaperSizes.Count - 1
            If Documento.PrinterSettings.PaperSizes(i).PaperName = TextoPapel Then
                Papel = Documento.PrinterSettings.PaperSizes(i)
                Exit For
            End If
        Next
        If Not Papel Is Nothing Then
            Documento.DefaultPageSettings.PaperSize = Papel
        End If
        Documento.Print()
    End Sub

    ''' <summary>
    ''' Sets up the form and sizes the grid columns by VersionTPV. Version 2 shows the size column;
    ''' version 4 shows the weight columns and narrows the article column; other versions hide both.
    ''' </summary>
    Private Sub frmPedidos_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        Me.Text = "Pedido de Material:"
        Limpiar()
        Bloquea()

        If VersionTPV = 2 Then
            Me.cTalla.Width = 55
            Me.cArticulo.Width = 375
            Me.cUsarPeso.Width = 0
            Me.cPeso.Width = 0
            Me.cPrecioPeso.Width = 0
        Else
            Me.cTalla.Width = 0
            If VersionTPV = 4 Then
                Me.cArticulo.Width = 260
                Me.cUsarPeso.Width = 40
                Me.cPeso.Width = 65
                Me.cPrecioPeso.Width = 65
            Else
                Me.cArticulo.Width = 430
                Me.cUsarPeso.Width = 0
                Me.cPeso.Width = 0
                Me.cPrecioPeso.Width = 0
            End If
        End If

        ' Grid checkboxes appear only when price updating is configured, and Marcados mirrors that
        ' choice.
        If ConfigTPV.ActualizarPrecios Then
            Me.lstEntradas.CheckBoxes = True
            Marcados = True
        Else
            Marcados = False
            Me.lstEntradas.CheckBoxes = False
        End If

        ckAutomatico.Visible = True
        RellenaSeries()
        RellenaTiposIva()

    End Sub


    ''' <summary>
    ''' Fills the warehouse list and selects the default warehouse by exact name.
    ''' </summary>
    Public Sub RellenaAlmacen()
        Dim ds As New DataSet
        Dim drow As DataRow
        ConsultaSQL("SELECT Nombre FROM Almacenes ORDER BY Nombre", ds)
        cbAlmacen.Items.Clear()
        For Each drow In ds.Tables(0).Rows
            cbAlmacen.Items.Add(ExtraeCampo(drow("Nombre")))
        Next
        If cbAlmacen.Items.Count > 0 Then
            cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
        End If
        ' FindStringExact returns -1 when the default name is absent, so the first warehouse is
        ' selected instead.
        If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then cbAlmacen.SelectedIndex = 0
    End Sub

    Private Sub RellenaTiposIva()
        Dim ds As New DataSet
        Dim drow As DataRow
        ' Sorting by Defecto descending puts the default VAT type first, and index 0 then selects
        ' it.
        ConsultaSQL("SELECT Descripcion FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", ds)
        cmbTipoIVA.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For Each drow In ds.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(drow(0)))
            Next
            If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        End If
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        FormatoTextBox(sender, 6)
    End Sub
    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        FormatoTextBox(sender, 6)
        ' BloqCalc stops this handler from re-entering itself while it writes other fields.
        If BloqCalc Then Exit Sub
        BloqCalc = True
        Dim PrecioSIva As Double
        Dim PVPSinIva As Double
        ' The margin uses the sale price without VAT against the discounted cost. With PVP 121,
        ' VAT 21, price 80 and no discount: 100 / 80 gives a 25 percent margin.
        PVPSinIva = TextoNumerico(Me.txtPVP.Text, "0") / (1 + ValorIVA / 100)
        PrecioSIva = TextoNumerico(Me.txtPrecio.Text, "0") * (1 - TextoNumerico(Me.txtDescuento.Text, "0") / 100)
        If TextoNumerico(Me.txtPrecio.Text, "0") <> 0 Then
            Me.txtBeneficio.Text = Math.Round(((PVPSinIva / PrecioSIva) - 1) * 100, 3)
        Else
            Me.txtBeneficio.Text = "0"
        End If
        BloqCalc = False

        Dim ds As DataSet
        Dim drow As DataRow
        Dim PorIva As Double
        Dim PorRe As Double
        'Si no permite precios variables rellenar precios desde articulos
        If (Not VersionTPV = 4 Or Not Me.PanelPeso.Visible) AndAlso (Len(Me.lblCodArticulo.Text) = 6 And Me.lblCosteSinIva.Text <> "") Then
            ds = New DataSet
            ConsultaSQL("SELECT ImpuestosR,Recargo,Impuestos FROM Articulos WHERE CodArticulo='" & Replace(Me.lblCodArticulo.Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                For Each drow In ds.Tables(0).Rows
                    PorIva = ExtraeCampo(drow("ImpuestosR"), 0)
                    PorRe = ExtraeCampo(drow("Recargo"), 0)
                Next
                Me.lblCosteSinIva.Text = Format(TextoNumerico(Me.txtPrecio.Text, "0"), DecimCompra)
                ' Cost with VAT adds both rates: a price of 80 with 21 and 5.2 gives 80 × 1.262 =
                ' 100.96.
                Me.lblCosteIvaInc.Text = Format(TextoNumerico(Me.txtPrecio.Text, "0") * (1 + (PorIva + PorRe) / 100), DecimCompra)
                Me.lblBeneficio.Text = Format(TextoNumerico(Me.lblPVPSinIva.Text, "0") - TextoNumerico(Me.lblCosteSinIva.Text, "0"), DecimCompra)
                ' The margin percentage is the margin over the cost without VAT, times 100.
                Me.lblBeneficioPor.Text = CDbl(Me.lblBeneficio.Text) / CDbl(Me.lblCosteSinIva.Text) * 100
            End If
        End If


    End Sub


    Private Sub btnBuscarArticulo_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' Shows the article search dialog modally; it returns its choice through BuscaArticulo.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim frmBusArt As New frmBusArt1
        frmBusArt.Owner = Me
        frmBusArt.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            Me.lblCodArticulo.Text = BuscaArticulo.CodArticulo
            ' Version 4 loads the chosen price entry only when UsarPrecios is set.
            If VersionTPV = 4 And UsarPrecios = True Then
                CargarPrecioArticulo(BuscaArticulo.CodPrecio)
            End If
        End If
        ' Clears the shared result so a later cancelled search does not reuse this code.
        BuscaArticulo.CodArticulo = ""
        If Me.PanelTalla.Visible Then
            cmbTalla.Focus()
        Else
            cbAlmacen.Focus()
        End If
    End Sub

    Private Sub btnQuitar_Click(sender As System.Object, e As System.EventArgs) Handles btnQuitar.Click
        Dim i As Integer
        ' The index advances only when nothing is removed, because removing an item shifts the
        ' following items down into the same index.
        Do Until i = Me.lstEntradas.Items.Count
            If Me.lstEntradas.Items(i).Selected Then
                Me.lstEntradas.Items(i).Remove()
            Else
                i += 1
            End If
        Loop

        ' Recalculates after removal so the totals match the remaining rows.
        Calculo()

    End Sub

    ''' <summary>
    ''' Maps function keys to toolbar actions, acting only when the matching button is enabled.
    ''' </summary>
    Private Sub frmEntradas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt combinations are ignored here.
        If e.Alt Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F2
                If Me.BarraEnt.Buttons(3).Enabled Then Nuevo()
            Case Keys.F3
                If Me.BarraEnt.Buttons(4).Enabled Then Modificar()
            Case Keys.F4
                If Me.BarraEnt.Buttons(5).Enabled Then Guardar()
            Case Keys.Escape
                ' Escape cancels an edit in progress; otherwise it closes the form.
                If Me.BarraEnt.Buttons(6).Enabled Then
                    Cancelar()
                Else
                    Me.Close()
                End If
            Case Keys.Enter
                ' Enter is left alone in txtObservaciones so that box receives it itself.
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                ' Enter is marked handled everywhere except the article-code and supplier boxes,
                ' so those two still receive the key after SendEnter.
                If Me.ActiveControl.Name <> "txtCodArticulo" And Me.ActiveControl.Name <> "txtProveedor" Then
                    SendEnter(Me)
                    e.Handled = True
                Else
                    SendEnter(Me)
                End If
            Case Keys.F5
                If Me.BarraEnt.Buttons(7).Enabled Then Eliminar()
            Case Keys.F6
                If Me.BarraEnt.Buttons(9).Enabled Then Abrir()
            Case Keys.F7
                If Me.BarraEnt.Buttons(10).Enabled Then Imprimir()
            Case Keys.F9
                If Me.btnBuscarArticulo.Enabled Then BuscarArticulo()
            Case Keys.F10
                If Me.btnModPrecios.Enabled Then btnModPrecios.PerformClick()
        End Select
    End Sub

    Private Sub txtCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodArticulo.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

End Class
