' Builds product labels for the goods-receipt form and sets the form up when it loads.
' ImprimirEtiqAuto reads one product's names, codes, costs and prices and queues it with
' AñadirEtiq. ImprimirEtiquetas then picks a print dialog. ImprimirEtiquetas2 prints each queued
' label one by one to the path stored in the registry. ImprimirEtiquetas3 lays the queue out on
' sheets from a stored format and printer. Every printing routine treats the last slot of
' BufferEtiq as empty, so a buffer of length 1 means nothing to print. The rest fills combos,
' sizes list columns by VersionTPV and works out the discount given by free units.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Microsoft.Win32


Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues Num labels for one product. Only the first row returned is passed to AñadirEtiq,
    ''' because the barcode join can return one row per barcode. Null columns become "" or 0 through
    ''' ExtraeCampo.
    ''' </summary>
    Private Sub ImprimirEtiqAuto(ByVal CodArticulo As String, ByVal Num As Integer, Optional ByVal UsarPrecios As Boolean = False, Optional ByVal CodPrecio As String = "")
        Dim rs As New DataSet
        Dim Fila As DataRow

        ' With VersionTPV 4 and UsarPrecios, costs and prices come from the PreciosArticulos row
        ' whose CodPropio equals CodPrecio. Because that filter is in the WHERE clause, a product
        ' with no such price row returns no rows and no label is queued.
        If VersionTPV = 4 And UsarPrecios = True Then
            ' PVP is the price chosen by Articulos.PrecioActual (1, 2 or 3), and the base PVP for
            ' any other value. Beneficio is the sale base minus the purchase base, with a null
            ' counted as zero.
            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Familias.Familia as Familia,Marcas.Marca as Marca,Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Articulos.RefFab as RefFab,PreciosArticulos.CodPropio as CodPropio,CodigosBarras.CodigoBarras as CodBarras,PreciosArticulos.BaseImpCompra as CosteSIva,PreciosArticulos.PrecioIvaCompra as CosteCIva," & _
                    "TiposIvaCompras.Descripcion as TipoIvaCompras,PreciosArticulos.BeneficioPor as BeneficioPor,(isnull(PreciosArticulos.BaseImpVenta,0) - isnull(PreciosArticulos.BaseImpCompra,0)) as Beneficio,PreciosArticulos.BaseImpVenta as PrecioSIva,TiposIva.Descripcion as TipoIvaVentas," & _
                    "CASE Articulos.PrecioActual WHEN 1 THEN PreciosArticulos.PVP1 WHEN 2 THEN PreciosArticulos.PVP2 WHEN 3 THEN PreciosArticulos.PVP3 ELSE PreciosArticulos.PVP END as PVP" & _
                    ",PreciosArticulos.PVP1 as PVP1,PreciosArticulos.PVP2 as PVP2,PreciosArticulos.PVP3 as PVP3,Articulos.RutaEtiq as RutaEtiq,Articulos.TipoEtiq as TipoEtiq, Articulos.UsarPeso " & _
                    " FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo " & _
                    "LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo " & _
                    "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                    "LEFT OUTER JOIN TiposIva ON PreciosArticulos.TipoIvaVenta=TiposIva.Valor " & _
                    "LEFT OUTER JOIN TiposIvaCompras ON PreciosArticulos.TipoIvaCompra=TiposIvaCompras.Valor AND PreciosArticulos.RecargoCompra=TiposIvaCompras.Recargo " & _
                    "WHERE Articulos.CodArticulo='" & Replace(CodArticulo, "'", "''") & "' AND PreciosArticulos.CodPropio='" & Replace(CodPrecio, "'", "''") & "'", rs)
        Else
            ' Takes the same column aliases from Articulos itself, so AñadirEtiq gets the same
            ' fields whichever branch ran.
            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo,Familias.Familia as Familia,Marcas.Marca as Marca,Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Articulos.RefFab as RefFab,Articulos.CodigoBarras as CodPropio,CodigosBarras.CodigoBarras as CodBarras,Articulos.CosteR as CosteSIva,Articulos.Coste as CosteCIva," & _
                    "TiposIvaCompras.Descripcion as TipoIvaCompras,Articulos.Beneficio as BeneficioPor,(isnull(Articulos.Precio,0) - isnull(Articulos.CosteR,0)) as Beneficio,Articulos.Precio as PrecioSIva,TiposIva.Descripcion as TipoIvaVentas," & _
                    "CASE Articulos.PrecioActual WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3 ELSE Articulos.PVP END as PVP" & _
                    ",Articulos.PVP1 as PVP1,Articulos.PVP2 as PVP2,Articulos.PVP3 as PVP3,Articulos.RutaEtiq as RutaEtiq,Articulos.TipoEtiq as TipoEtiq, Articulos.UsarPeso " & _
                    " FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo " & _
                    "LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo " & _
                    "LEFT OUTER JOIN TiposIva ON Articulos.Impuestos=TiposIva.Valor " & _
                    "LEFT OUTER JOIN TiposIvaCompras ON Articulos.ImpuestosR=TiposIvaCompras.Valor AND Articulos.Recargo=TiposIvaCompras.Recargo " & _
                    "WHERE Articulos.CodArticulo='" & Replace(CodArticulo, "'", "''") & "'", rs)
        End If

        If rs.Tables(0).Rows.Count > 0 Then
            For Each Fila In rs.Tables(0).Rows
                AñadirEtiq(Num, ExtraeCampo(Fila("CodArticulo"), "", "dd/MM/yy"), ExtraeCampo(Fila("Familia"), "", "dd/MM/yy"), ExtraeCampo(Fila("Marca"), "", "dd/MM/yy"), ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy"), ExtraeCampo(Fila("Descripcion"), "", "dd/MM/yy"), _
                           ExtraeCampo(Fila("RefFab"), "", "dd/MM/yy"), ExtraeCampo(Fila("CodPropio"), "", "dd/MM/yy"), ExtraeCampo(Fila("CodBarras"), "", "dd/MM/yy"), ExtraeCampo(Fila("CosteSIva"), 0, "dd/MM/yy"), ExtraeCampo(Fila("CosteCIva"), 0, "dd/MM/yy"), ExtraeCampo(Fila("TipoIvaCompras"), "", "dd/MM/yy"), ExtraeCampo(Fila("BeneficioPor"), 0, "dd/MM/yy"), ExtraeCampo(Fila("Beneficio"), 0, "dd/MM/yy"), _
                           ExtraeCampo(Fila("PrecioSIva"), 0, "dd/MM/yy"), ExtraeCampo(Fila("TipoIvaVentas"), "", "dd/MM/yy"), ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy"), ExtraeCampo(Fila("PVP1"), 0, "dd/MM/yy"), ExtraeCampo(Fila("PVP2"), 0, "dd/MM/yy"), ExtraeCampo(Fila("PVP3"), 0, "dd/MM/yy"), ExtraeCampo(Fila("RutaEtiq"), "", "dd/MM/yy"), ExtraeCampo(Fila("TipoEtiq"), "", "dd/MM/yy"), 0)
                Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Imprimiendo flag stops a second call while the dialog is open. It is cleared on both
    ''' exit paths.
    ''' </summary>
    Private Sub ImprimirEtiquetas()
        If Imprimiendo = True Then Exit Sub
        Imprimiendo = True
        ImprimirEtiq()
        ' ImprimirEtiq refills BufferEtiq first. The buffer always keeps one spare trailing slot,
        ' so a length of 1 or less means there are no labels.
        If BufferEtiq.GetLength(0) <= 1 Then
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information)
            Imprimiendo = False
            Exit Sub
        End If

        ' When IndPuerto is True, dlgImprimirEtiquetas is shown. Otherwise
        ' dlgImprimirEtiquetasHoja is shown. Both are owned by this form.
        If ImpresorasDef.IndPuerto = True Then
            Dim dlgI As New dlgImprimirEtiquetas
            dlgI.Owner = Me
            dlgI.ShowDialog()
        Else
            Dim dlgI2 As New dlgImprimirEtiquetasHoja
            dlgI2.Owner = Me
            dlgI2.ShowDialog()
        End If

        Imprimiendo = False
    End Sub

    ''' <summary>
    ''' Opens the new-article dialog with the scanned barcode filled in. If the list already has
    ''' lines, the family and brand of the product on the last line become the dialog's defaults.
    ''' </summary>
    Private Sub NuevoArticulo(ByVal CodBarras As String)
        Dim rs2 As New DataSet
        Dim Fila As DataRow

        Dim dlgIA As New dlgNuevoArticulo
        dlgIA.NuevoCodBarras = CodBarras
        If lstEntradas.Items.Count > 0 Then
            'Buscamos la ultima familia cogida
            ConsultaSQL("SELECT Familia FROM Familias LEFT OUTER JOIN Articulos ON Familias.Codigo=Articulos.CodigoFam WHERE Articulos.CodArticulo='" & Replace(lstEntradas.Items(lstEntradas.Items.Count - 1).SubItems(2).Text, "'", "''") & "'", rs2)
            If rs2.Tables(0).Rows.Count > 0 Then
                For Each Fila In rs2.Tables(0).Rows
                    dlgIA.FamiliaDefecto = ExtraeCampo(Fila("Familia"), "", "dd/MM/yy")
                Next
            End If
            ConsultaSQL("SELECT Marca FROM Marcas LEFT OUTER JOIN Articulos ON Marcas.Codigo=Articulos.CodigoMarca WHERE Articulos.CodArticulo='" & Replace(lstEntradas.Items(lstEntradas.Items.Count - 1).SubItems(2).Text, "'", "''") & "'", rs2)
            If rs2.Tables(0).Rows.Count > 0 Then
                For Each Fila In rs2.Tables(0).Rows
                    dlgIA.MarcaDefecto = ExtraeCampo(Fila("Marca"), "", "dd/MM/yy")
                Next
            End If
        End If
        dlgIA.Owner = Me
        dlgIA.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints each queued label through ImprimirEtiqueta, passing the label path read from the
    ''' registry.
    ''' </summary>
    Private Sub ImprimirEtiquetas2()
        'Imprimir la mercancia
        Dim reg1 As Microsoft.Win32.RegistryKey
        Dim I As Integer
        Dim Ruta As String

        'Consulta la ruta de la etiqueta en el registro
        reg1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta", True)
        If reg1 Is Nothing Then
            ' Creates the key when it is missing, so later runs find it. The path then reads as
            ' "".
            reg1 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta")
        End If
        If reg1 Is Nothing = False Then
            Ruta = reg1.GetValue("RutaEtiqueta", "")
        End If

        ' Stops at GetLength(0) - 2 so the spare last slot is skipped. For example, a buffer of
        ' length 4 prints indexes 0 to 2.
        For I = 0 To CInt(BufferEtiq.GetLength(0) - 2)
            ImprimirEtiqueta(BufferEtiq(I).CodArticulo, BufferEtiq(I).Familia, BufferEtiq(I).Marca, BufferEtiq(I).Nombre, BufferEtiq(I).Descripcion, BufferEtiq(I).RefFab, BufferEtiq(I).CodPropio, BufferEtiq(I).CosteSinIva, BufferEtiq(I).CosteIvaInc, BufferEtiq(I).TipoIvaCompra, BufferEtiq(I).BeneficioPor, BufferEtiq(I).Beneficio, BufferEtiq(I).PrecioSinIva, BufferEtiq(I).PVP, BufferEtiq(I).TipoIvaVenta, BufferEtiq(I).PVP1, BufferEtiq(I).PVP2, BufferEtiq(I).PVP3, BufferEtiq(I).GrupoTallas, BufferEtiq(I).NomGrupoTallas, BufferEtiq(I).Talla, BufferEtiq(I).DescTalla, Ruta, BufferEtiq(I).CodBarras)
            ' Lets the form repaint and handle input between labels.
            Application.DoEvents()
        Next

        reg1.Close()
    End Sub

    ''' <summary>
    ''' Prints the queued labels as a sheet layout. It first reads the format code and printer from
    ''' the registry and checks the queue, format and printer in that order. It then loads the
    ''' layout, works out the line and page counts, and starts Documento.Print.
    ''' </summary>
    Private Sub ImprimirEtiquetas3()
        Dim reg1 As Microsoft.Win32.RegistryKey
        Dim I As Integer

        'Consulta el formato de etiqueta a utilizar como impresion
        reg1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja", True)
        If reg1 Is Nothing Then
            reg1 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja")
        End If
        If reg1 Is Nothing = False Then CodigoEtiqueta = reg1.GetValue("NEtiqueta", "")
        reg1.Close()

        'Consulta impresora por defecto de etiquetas
        reg1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
        If reg1 Is Nothing Then
            reg1 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        End If
        If reg1 Is Nothing = False Then Impresora = reg1.GetValue("ImpresoraEtiq", "")
        reg1.Close()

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
        ' Leaves out the spare last slot. A buffer of length 8 gives 7 labels.
        NEtiquetas = BufferEtiq.Length - 1

        Dim rs3 As DataSet
        ' Only a 6-character code is looked up in the Etiquetas table. Any other code is cleared,
        ' and the margins, sizes, rows, columns and paper name keep whatever values they already
        ' held.
        If Len(CodigoEtiqueta) = 6 Then 'Si es una etiqueta en papel
            ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(CodigoEtiqueta, "'", "''") & "'", rs3)
            If rs3.Tables(0).Rows.Count > 0 Then
                ' Conseguimos el tama¤o de la hoja.
                MargenX = ExtraeCampo(rs3.Tables(0).Rows(0)("MargenX"), 0, "dd/MM/yy")
                MargenY = ExtraeCampo(rs3.Tables(0).Rows(0)("MargenY"), 0, "dd/MM/yy")
                EtiquetaX = ExtraeCampo(rs3.Tables(0).Rows(0)("EtiquetaX"), 0, "dd/MM/yy")
                EtiquetaY = ExtraeCampo(rs3.Tables(0).Rows(0)("EtiquetaY"), 0, "dd/MM/yy")
                Filas = ExtraeCampo(rs3.Tables(0).Rows(0)("Filas"), 0, "dd/MM/yy")
                Columnas = ExtraeCampo(rs3.Tables(0).Rows(0)("Columnas"), 0, "dd/MM/yy")
                SeparacionY = ExtraeCampo(rs3.Tables(0).Rows(0)("SeparacionY"), 0, "dd/MM/yy")
                SeparacionX = ExtraeCampo(rs3.Tables(0).Rows(0)("SeparacionX"), 0, "dd/MM/yy")
                ' When Papel is null, the name of the first paper size of the printer Documento is
                ' set to at this point is used. Documento is only switched to Impresora further
                ' down.
                TextoPapel = ExtraeCampo(rs3.Tables(0).Rows(0)("Papel"), Documento.PrinterSettings.PaperSizes(0).PaperName, "dd/MM/yy")
            End If
        Else
            CodigoEtiqueta = ""
            ' VALORES EN UNIDADES MILIMETRICAS PARA ETIQUETAS EN ROLLO
        End If

        ' Rows and columns keep the values read from the format; only a missing value falls back to
        ' one, so the divisions below stay valid.
        If Columnas <= 0 Then Columnas = 1
        If Filas <= 0 Then Filas = 1

        ' Both counts are ceiling divisions. With 7 labels, 3 columns and 2 rows: NLineas = 2 + 1
        ' = 3, and NHojas = Fix(7/6) + 1 = 2.
        NLineas = Fix(NEtiquetas / Columnas) + IIf(NEtiquetas Mod Columnas = 0, 0, 1)
        NHojas = Fix(NEtiquetas / (Columnas * Filas)) + IIf(NEtiquetas Mod (Columnas * Filas) = 0, 0, 1)
        ' The page counter starts at zero for every print run.
        NHoja = 0

        ' ReDim(NEtiquetas) gives NEtiquetas + 1 elements, which equals BufferEtiq.Length. This
        ' way the copy below, including the spare slot, fits exactly.
        ReDim BufferEtiq2(NEtiquetas)
        For I = 0 To BufferEtiq.Length - 1
            BufferEtiq2(I) = BufferEtiq(I)
        Next

        ' The printer is set before its paper sizes are listed, because PaperSizes reflects the
        ' selected printer.
        Documento.PrinterSettings.PrinterName = Impresora
        For I = 0 To Documento.PrinterSettings.PaperSizes.Count - 1
            If Documento.PrinterSettings.PaperSizes(I).PaperName = TextoPapel Then
                Papel = Documento.PrinterSettings.PaperSizes(I)
                Exit For
            End If
        Next
        ' If no paper name matches TextoPapel, Papel keeps its earlier value, and the page size is
        ' changed only when Papel is not Nothing.
        If Not (Papel Is Nothing) Then Documento.DefaultPageSettings.PaperSize = Papel

        ' Print runs the whole job through the document's PrintPage events before returning. All
        ' the fields set above must be ready by now.
        Documento.Print()
    End Sub

    Private Sub frmEntradas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = "Albaranes de entrada de Material:"

        Call Bloquea()

        Call Limpiar()

        ' Each branch shares out the same 430 pixels. Version 2 splits them 55 for size and 375
        ' for the article. Version 4 splits them 260 for the article and 40, 65 and 65 for the
        ' three weight columns. Any other version gives all 430 to the article. A column is hidden
        ' by giving it width 0.
        If VersionTPV = 2 Then 'Version MINI
            cTalla.Width = 55
            cArticulo.Width = 375
            cUsarPeso.Width = 0
            cPeso.Width = 0
            cPrecioPeso.Width = 0
        Else
            cTalla.Width = 0
            If VersionTPV = 4 Then 'Version PLUS
                cArticulo.Width = 260
                cUsarPeso.Width = 40
                cPeso.Width = 65
                cPrecioPeso.Width = 65
            Else
                cArticulo.Width = 430
                cUsarPeso.Width = 0
                cPeso.Width = 0
                cPrecioPeso.Width = 0
            End If
        End If

        ' Marcados keeps the same value as the list's check boxes and follows the
        ' ActualizarPrecios setting.
        If ConfigTPV.ActualizarPrecios Then
            lstEntradas.CheckBoxes = True
            Marcados = True
        Else
            Marcados = False
            lstEntradas.CheckBoxes = False
        End If

        ckAutomatico.Visible = True

        ' Rellena Combo con las series
        RellenaSeries()

        'Rellena Combo Con Tipos IVA
        RellenaTiposIva()
    End Sub

    ''' <summary>
    ''' Lists warehouse names in alphabetical order and selects the one whose name is an exact match
    ''' for SeleccionaAlmacen(AlmacenDefecto).
    ''' </summary>
    Public Sub RellenaAlmacen()
        Dim Fila As DataRow
        Dim rs As New DataSet

        ConsultaSQL("SELECT Nombre FROM Almacenes ORDER BY Nombre", rs)
        cbAlmacen.Items.Clear()
        For Each Fila In rs.Tables(0).Rows
            cbAlmacen.Items.Add(ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy"))
        Next
        If cbAlmacen.Items.Count > 0 Then
            cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
        End If
        ' FindStringExact returns -1 when there is no match, so the first warehouse is selected
        ' instead. An empty list stays with nothing selected.
        If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then
            cbAlmacen.SelectedIndex = 0
        End If
    End Sub

    Private Sub RellenaTiposIva()
        Dim Fila As DataRow, rs As New DataSet

        ' Sorting on Defecto DESC puts the default purchase tax type first, so selecting index 0
        ' picks it.
        ConsultaSQL("SELECT Descripcion FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", rs)
        cmbTipoIVA.Items.Clear()
        If rs.Tables(0).Rows.Count > 0 Then
            For Each Fila In rs.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(Fila.Item(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIVA.Items.Count > 0 Then
                cmbTipoIVA.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        ' Reformats the typed quantity and then recalculates the discount, which depends on the
        ' paid quantity.
        FormatoTextBox(sender, 6)
        CalcularDescuentoSinCargo()
    End Sub

    ''' <summary>
    ''' Shows the free units as a percentage discount on the unit price. The paid cost is spread
    ''' over paid plus free units, and the drop in unit price is compared with the original price.
    ''' The result reduces to free / (paid + free) × 100.
    ''' </summary>
    Private Sub CalcularDescuentoSinCargo()
        Dim PrecioNuevo, Totalunidades, PrecioSinCargo As Decimal

        Totalunidades = CDbl(TextoNumerico(txtCantidad.Text, "0", True)) + CDbl(TextoNumerico(txtCantidadSinCargo.Text, "0", True))
        ' With a zero price or no units there is nothing to spread, so the discount is cleared
        ' instead of dividing by zero.
        If TextoNumerico(txtPrecio.Text, "0", True) = "0" Or Totalunidades <= 0 Then
            txtDescuento.Text = ""
        Else
            ' For example: price 10, quantity 10 and 2 free units give 12 units. The new price is
            ' 100 / 12 = 8.3333, a drop of 1.6667, and 1.6667 × 100 / 10 rounds to 16.67.
            PrecioNuevo = CDec(CDbl(TextoNumerico(txtPrecio.Text, "0", True)) * CDbl(TextoNumerico(txtCantidad.Text, "0", True)) / CDbl(Totalunidades))
            ' With no free units the new price equals the original, and the discount box is
            ' cleared instead of showing 0.
            If CDbl(PrecioNuevo) <> CDbl(txtPrecio.Text) Then
                PrecioSinCargo = CDbl(txtPrecio.Text) - CDbl(PrecioNuevo)
                'Calculamos el %
                txtDescuento.Text = Math.Round(CDbl(PrecioSinCargo * 100) / CDbl(txtPrecio.Text), 2, MidpointRounding.AwayFromZero)
            Else
                txtDescuento.Text = ""
            End If
        End If
    End Sub
End Class
