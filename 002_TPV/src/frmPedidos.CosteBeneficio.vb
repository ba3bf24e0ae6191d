' Prints product labels and keeps the order form's cost, discount, margin and retail price fields
' in step with each other. Documento_PrintPage lays out one sheet per call from the
' DetalleEtiquetas rows of CodigoEtiqueta, advancing the shared NHoja counter until NHojas sheets
' are done. It fills each field through TextoCampo from BufferEtiq2 and builds fonts with
' LeerFuente. The price handlers share the BloqCalc flag so that writing one box does not set off
' the other box's recalculation, and they depend on ValorIVA, which LeerValorIVA must load first.
' RellenaSeries fills cmbSerie, and selecting a series or changing the date reassigns the code
' through AsignarCodigo.
Imports TPV.ModuloComun

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs an article code with a weight.
    ''' </summary>
    Structure PesEnt
        Dim CodArticulo As String
        Dim Peso As Double
    End Structure

    ''' <summary>
    ''' Holds a printed header: seven header lines, a footer, an Activa flag, a logo flag and an
    ''' image path.
    ''' </summary>
    Structure CabecFac
        Dim Activa As Boolean
        Dim Logo As Boolean
        Dim RutaImagen As String
        Dim Cabecera1 As String
        Dim Cabecera2 As String
        Dim Cabecera3 As String
        Dim Cabecera4 As String
        Dim Cabecera5 As String
        Dim Cabecera6 As String
        Dim Cabecera7 As String
        Dim PiePagina As String
    End Structure


#Region " Código generado por el Diseñador de Windows Forms "
#End Region

#Region " Lista Etiquetas "

    ''' <summary>
    ''' Returns the Descripcion of the purchase VAT type whose Valor matches Valor, or "" when Valor
    ''' is empty or no row matches. A numeric Recargo must match the stored surcharge, with null
    ''' counting as 0. Otherwise only rows whose surcharge is null or 0 match, which is what the
    ''' default "" gives.
    ''' </summary>
    Private Function SeleccionaIVACompras(ByVal Valor As Object, Optional ByVal Recargo As Object = "") As String
        Dim rs As New DataSet
        Dim Registro As DataRow

        If CStr(Valor) = "" Then
            SeleccionaIVACompras = ""
            Exit Function
        End If

        If IsNumeric(Recargo) Then
            ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVACompras " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & _
                        "' AND isnull(Recargo,0)='" & Str(CDbl(Recargo)) & "'", rs)
        Else
            ConsultaSQL("SELECT Descripcion " & _
                       " FROM TiposIVACompras " & _
                       " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", rs)
        End If
        ' Only the first matching row is used.
        If rs.Tables(0).Rows.Count > 0 Then
            For Each Registro In rs.Tables(0).Rows
                SeleccionaIVACompras = ExtraeCampo(Registro.Item(0), "", "dd/MM/yy")
                Exit For
            Next
        Else
            SeleccionaIVACompras = ""
            Exit Function
        End If

    End Function

    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Documento.PrintPage
        Dim TextoCampo As String
        Dim rs As DataSet

        Dim NEtiquetasHoja As Integer
        Dim PosEtX As Integer
        Dim PosEtY As Integer
        Dim Eje_X As Single
        Dim Eje_Y As Single
        Dim Ind As Integer
        Dim PreTexto As String
        Dim IFuente As Font

        Dim Texto As String = Nothing

        ' Every sheet but the last is full. Example: Filas 3, Columnas 4 and NEtiquetas 30 give
        ' NHojas 3, and the last sheet (NHoja 2) holds 30 - 2*12 = 6 labels.
        If NHoja = NHojas - 1 Then
            NEtiquetasHoja = NEtiquetas - NHoja * Filas * Columnas
        Else
            NEtiquetasHoja = Columnas * Filas
        End If

        ' Labels fill row by row. With Columnas 4, Ind 5 gives column 5 Mod 4 = 1 and row Fix(5/4)
        ' = 1.
        For Ind = 0 To NEtiquetasHoja - 1
            PosEtX = Ind Mod Columnas
            PosEtY = Fix(Ind / Columnas) Mod Filas

            'Buscamos el Texto de la Linea
            ConsultaSQL("SELECT Indice,Nombre,PosX,PosY,Fuente,TextoPrevio " & _
                        "FROM DetalleEtiquetas " & _
                        "WHERE Codigo='" & Replace(CodigoEtiqueta, "'", "''") & "'", rs)

            ' Each DetalleEtiquetas row is one text field drawn inside the label, offset by its
            ' own PosX/PosY. The rows are read again for every label.
            For Each Registro As DataRow In rs.Tables(0).Rows
                TextoCampo = ExtraeCampo(Registro.Item("Nombre"), "", "dd/MM/yy")
                Eje_X = CInt(ExtraeCampo(Registro.Item("PosX"), 0, "dd/MM/yy"))
                Eje_Y = CInt(ExtraeCampo(Registro.Item("PosY"), 0, "dd/MM/yy"))
                Try
                    PreTexto = IIf(NHoja = 0 And Ind < 0, "", ExtraeCampo(Registro.Item("TextoPrevio"), "", "dd/MM/yy"))
                Catch
                End Try

                ' The stored font looks like "name;size". If it cannot be built, the field is
                ' drawn in the form's font family at size 10.
                IFuente = LeerFuente(ExtraeCampo(Registro.Item("Fuente"), TextoFuente, "dd/MM/yy"))
                If IFuente Is Nothing Then IFuente = New Font(Me.Font.FontFamily, 10)

                ' The buffer index runs across sheets: the label at Ind 5 on sheet 2 (Filas 3,
                ' Columnas 4) reads BufferEtiq2(29).
                Texto = PreTexto & " " & Me.TextoCampo(TextoCampo, NHoja * Columnas * Filas + Ind)

                Using Formato As New StringFormat
                    ' Position = margin + field offset + column (or row) times label size plus
                    ' gap, all scaled by APulgada.
                    e.Graphics.DrawString( _
                        Texto, _
                        IFuente, _
                        Brushes.Black, _
                        (MargenX + Eje_X + PosEtX * SeparacionX + PosEtX * EtiquetaX) * APulgada, _
                        (MargenY + Eje_Y + PosEtY * EtiquetaY + PosEtY * SeparacionY) * APulgada, _
                        Formato)
                End Using
                ' The font is created for each field, so it is released as soon as the field is
                ' drawn.
                IFuente.Dispose()

            Next

            ' Only the last cell of a full sheet that is not the final sheet asks for another
            ' page. It also moves NHoja on, so the next PrintPage call starts from the next sheet.
            ' On the final sheet every label sets HasMorePages to False.
            If PosEtY = Filas - 1 And PosEtX = Columnas - 1 And NHoja <> NHojas - 1 Then
                e.HasMorePages = True
                NHoja += 1
            Else
                e.HasMorePages = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' Maps a field name from DetalleEtiquetas to the matching member of label NEtiqueta in
    ''' BufferEtiq2. A name not listed leaves the result Nothing, which prints as an empty field
    ''' after the prefix text.
    ''' </summary>
    Private Function TextoCampo(ByVal Campo As String, ByVal NEtiqueta As Integer) As String
        Select Case Campo
            Case "Codigo de Articulo"
                TextoCampo = BufferEtiq2(NEtiqueta).CodArticulo
            Case "Familia"
                TextoCampo = BufferEtiq2(NEtiqueta).Familia
            Case "Marca"
                TextoCampo = BufferEtiq2(NEtiqueta).Marca
            Case "Nombre"
                TextoCampo = BufferEtiq2(NEtiqueta).Nombre
            Case "Descripcion"
                TextoCampo = BufferEtiq2(NEtiqueta).Descripcion
            Case "Referencia del Fabricante"
                TextoCampo = BufferEtiq2(NEtiqueta).RefFab
            Case "Codigo Propio (TEXTO)"
                TextoCampo = BufferEtiq2(NEtiqueta).CodPropio
            Case "Codigo Propio (BARRAS)"
                TextoCampo = BufferEtiq2(NEtiqueta).CodPropioBarras
            Case "Codigo de Barras (BARRAS)"
                TextoCampo = BufferEtiq2(NEtiqueta).CodBarrasBar
            Case "Coste Sin Iva"
                TextoCampo = BufferEtiq2(NEtiqueta).CosteSinIva
            Case "Coste Iva Incluido"
                TextoCampo = BufferEtiq2(NEtiqueta).CosteIvaInc
            Case "Tipo de Iva de Compra"
                TextoCampo = BufferEtiq2(NEtiqueta).TipoIvaCompra
            Case "Beneficio (%)"
                TextoCampo = BufferEtiq2(NEtiqueta).BeneficioPor
            Case "Beneficio (€)"
                TextoCampo = BufferEtiq2(NEtiqueta).Beneficio
            Case "Precio Sin Iva"
                TextoCampo = BufferEtiq2(NEtiqueta).PrecioSinIva
            Case "Tipo de Iva de Venta"
                TextoCampo = BufferEtiq2(NEtiqueta).TipoIvaVenta
            Case "PVP"
                TextoCampo = BufferEtiq2(NEtiqueta).PVP
            Case "PVP1"
                TextoCampo = BufferEtiq2(NEtiqueta).PVP1
            Case "PVP2"
                TextoCampo = BufferEtiq2(NEtiqueta).PVP2
            Case "PVP3"
                TextoCampo = BufferEtiq2(NEtiqueta).PVP3
            Case "Grupo de Tallas"
                TextoCampo = BufferEtiq2(NEtiqueta).GrupoTallas
            Case "Nombre del Grupo de Tallas"
                TextoCampo = BufferEtiq2(NEtiqueta).NomGrupoTallas
            Case "Talla"
                TextoCampo = BufferEtiq2(NEtiqueta).Talla
            Case "Codigo de Barras"
                TextoCampo = BufferEtiq2(NEtiqueta).CodBarras
            Case "Codigo de Barras (TEXTO)"
                TextoCampo = BufferEtiq2(NEtiqueta).CodBarras
            Case "Codigo de Barras (BARRAS)"
                TextoCampo = BufferEtiq2(NEtiqueta).CodBarrasBar
        End Select
    End Function

    ''' <summary>
    ''' Parses "name;size", for example "Arial;12" into Arial at 12. A non-numeric size falls back
    ''' to 10. Text with no ";" gives Mid a negative length, and that error, like any font
    ''' construction error, returns Nothing.
    ''' </summary>
    Private Function LeerFuente(ByVal Texto As String) As Font
        Dim ifuente As Font
        Dim Comas As Integer

        Try
            Comas = InStr(Texto, ";")
            ifuente = New Font(Mid(Texto, 1, Comas - 1), _
                      CDbl(IIf(IsNumeric(Mid(Texto, Comas + 1)), Mid(Texto, Comas + 1), "10")))
            LeerFuente = ifuente
        Catch ex As Exception
            LeerFuente = Nothing
        End Try

    End Function
#End Region

#Region " Funciones ObtenerCodigoBarras "

#Region " CalculoCoste "


    ''' <summary>
    ''' The cost is recomputed only while btnNuevo is disabled.
    ''' </summary>
    Private Sub txtPrecioGramo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecioGramo.TextChanged

        FormatoTextBox(sender, 6)
        If Not btnNuevo.Enabled Then
            CalculoCostePeso()
        End If

    End Sub

    Private Sub txtPeso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeso.TextChanged
        FormatoTextBox(sender, 5)
        If Not btnNuevo.Enabled Then
            CalculoCostePeso()
        End If
    End Sub

    ''' <summary>
    ''' Cost = weight × price per unit of weight. For example, 250 × 0.02 gives 5, formatted with
    ''' DecimCompra. Empty or non-numeric boxes count as 0. Nothing happens while the weight panel
    ''' is hidden.
    ''' </summary>
    Private Sub CalculoCostePeso()
        If Not PanelPeso.Visible Then Exit Sub

        Dim Peso As Double
        Dim PrecioGramo As Double

        Peso = TextoNumerico(txtPeso.Text, "0", -1)
        PrecioGramo = TextoNumerico(txtPrecioGramo.Text, "0", -1)

        txtPrecio.Text = Format(Peso * PrecioGramo, DecimCompra)
    End Sub
#End Region

    Private Sub lbTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTotal.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub lblCdArticulo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCdArticulo.TextChanged
        FormatoTextBox(sender, 55)
        ' Clearing the code label also clears its companion label.
        If lblCdArticulo.Text = "" Then lblCodArticulo.Text = ""
    End Sub

#Region " CalculoBeneficio "

    ''' <summary>
    ''' Margin = (retail price without VAT / discounted cost - 1) × 100. Example: PVP 121 with VAT
    ''' 21 gives 100 net, and cost 80 with no discount gives (100/80 - 1) × 100 = 25.
    ''' </summary>
    Private Sub txtDescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged

        Dim PVP As Double
        Dim Precio As Double

        ' Formatting runs before the BloqCalc check, so a box is still formatted when another
        ' handler writes into it.
        FormatoTextBox(sender, 6)
        If BloqCalc Then Exit Sub

        ' Setting txtBeneficio.Text raises txtBeneficio_TextChanged. The flag makes that handler
        ' return instead of rewriting txtPVP from the rounded margin.
        BloqCalc = True
        PVP = TextoNumerico(txtPVP.Text, "0", -1) / (1 + ValorIVA / 100)
        Precio = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - TextoNumerico(txtDescuento.Text, "0", -1) / 100)

        ' The zero check uses the discounted cost.
        If Precio <> 0 Then
            txtBeneficio.Text = Math.Round((PVP / Precio - 1) * 100, 3)
        Else
            txtBeneficio.Text = "0"
        End If

        BloqCalc = False

    End Sub

    ''' <summary>
    ''' The inverse of the margin formula: PVP = discounted cost × (1 + margin/100) × (1 + VAT/100).
    ''' Example: 80 × 1.25 × 1.21 = 121, formatted with DecimVenta.
    ''' </summary>
    Private Sub txtBeneficio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBeneficio.TextChanged

        Dim Precio As Double
        Dim PVP As Double

        FormatoTextBox(sender, 6)
        If BloqCalc Then Exit Sub

        BloqCalc = True
        Precio = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - TextoNumerico(txtDescuento.Text, "0", -1) / 100)
        PVP = Precio * (1 + TextoNumerico(txtBeneficio.Text, "0", -1) / 100)
        txtPVP.Text = Format(PVP * (1 + ValorIVA / 100), DecimVenta)
        BloqCalc = False

    End Sub

    ''' <summary>
    ''' Recomputes the margin the same way as txtDescuento_TextChanged when the retail price is
    ''' typed.
    ''' </summary>
    Private Sub txtPVP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPVP.TextChanged

        Dim PVP As Double
        Dim Precio As Double

        FormatoTextBox(sender, 6)
        If BloqCalc Then Exit Sub

        BloqCalc = True
        PVP = TextoNumerico(txtPVP.Text, "0", -1) / (1 + ValorIVA / 100)
        Precio = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - TextoNumerico(txtDescuento.Text, "0", -1) / 100)

        ' This guard tests the price before the discount is applied.
        If TextoNumerico(txtPrecio.Text, "0", -1) <> 0 Then
            txtBeneficio.Text = Math.Round((PVP / Precio - 1) * 100, 3)
        Else
            txtBeneficio.Text = "0"
        End If
        BloqCalc = False

    End Sub

    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
        LeerValorIVA()
    End Sub

    ''' <summary>
    ''' Loads the rate and surcharge of the selected VAT type into ValorIVA and ValorRecargo. With
    ''' no selection or no matching row, ValorIVA becomes -1 and ValorRecargo 0. If several rows
    ''' share the description, the last one read wins.
    ''' </summary>
    Private Sub LeerValorIVA()
        Dim rsVal As New DataSet
        Dim Registro As DataRow

        If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then
            ValorIVA = -1
            ValorRecargo = 0
            Exit Sub
        End If

        ConsultaSQL("SELECT Valor,Recargo FROM TiposIVACompras WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", rsVal)

        If rsVal.Tables(0).Rows.Count > 0 Then
            For Each Registro In rsVal.Tables(0).Rows
                ValorIVA = ExtraeCampo(Registro.Item(0), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(Registro.Item(1), 0, "dd/MM/yy")
            Next
        Else
            ValorIVA = -1
            ValorRecargo = 0
        End If

    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a typed value replace the old one.
    ''' </summary>
    Private Sub txtBeneficio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio.GotFocus
        txtBeneficio.SelectAll()
    End Sub

    Private Sub txtPVP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.GotFocus
        txtPVP.SelectAll()
    End Sub
#End Region

    ''' <summary>
    ''' With SeriesOcultas set, only series whose IsVis is null or 1 are listed. Selecting the first
    ''' entry raises cmbSerie_SelectedIndexChanged, which assigns a code right away.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim rs As New DataSet
        Dim Registro As DataRow

        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesPedidos WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", rs)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesPedidos ORDER BY Serie", rs)
        End If

        cmbSerie.Items.Clear()

        If rs.Tables(0).Rows.Count > 0 Then
            For Each Registro In rs.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Registro.Item(0), "", "dd/MM/yy"))
            Next
            If cmbSerie.Items.Count > 0 Then
                cmbSerie.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' A code is assigned only when a series is selected.
    ''' </summary>
    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If cmbSerie.SelectedIndex >= 0 Then
            AsignarCodigo()
        End If
    End Sub

    ''' <summary>
    ''' Any date change reassigns the code, whether or not a series is selected.
    ''' </summary>
    Private Sub dtFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFecha.ValueChanged
        AsignarCodigo()
    End Sub
#End Region

End Class
