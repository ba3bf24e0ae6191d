' Manages the price list, barcode-grid button, weight panel and product picture of the new-article
' dialog. Adding a price builds a dlgAñadirPrecio, generates an unused six-character own code,
' shows the dialog and appends a row to lstPrecios. Modifying a price reads that row's sub-items
' 1–16 back into the dialog and writes them again, so both handlers depend on the same column
' layout. NuevoCodPrecio and MaximoIndice both derive their values from the last row of
' lstPrecios. Imagen1 holds the full-size original picture, and every image handler draws a scaled
' copy of it into the Imagen control.
Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row or column changes are sent to the click handler, so moving through the grid with the
    ''' keyboard enables the delete button just as a click does.
    ''' </summary>
    Private Sub tbCodBarras_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodBarras.RowColChange
        tbCodBarras_ClickEvent(sender, e)
    End Sub

    Private Sub tbCodBarras_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodBarras.ClickEvent
        ' Row 0 is never treated as a code row, matching the scan in btnAñadirPrecio that starts
        ' at row 1. This handler only enables the button and never disables it.
        If tbCodBarras.Row > 0 Then
            btnEliminarCodigo.Enabled = True
        End If
    End Sub

    Private Sub ckPeso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckPeso.CheckedChanged
        ' While ckPeso is hidden, changes to its checked state leave PanelPeso as it was.
        If ckPeso.Visible Then
            If ckPeso.Checked Then
                PanelPeso.Visible = True
            Else
                PanelPeso.Visible = False
            End If
        End If
    End Sub

    Private Sub txtCosteGramos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCosteGramos.TextChanged
        ' Recalculation happens only while btnNuevo is disabled; otherwise the text is formatted
        ' but txtCosteCompras is left untouched.
        FormatoTextBox(sender, 5)
        If Not btnNuevo.Enabled Then
            CalculoCostePeso()
        End If
    End Sub

    Private Sub txtPeso_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeso.TextChanged
        ' Same rule as txtCosteGramos: editing either factor of the product recomputes the
        ' purchase cost.
        FormatoTextBox(sender, 5)
        If Not btnNuevo.Enabled Then
            CalculoCostePeso()
        End If
    End Sub


    Private Sub CalculoCostePeso()
        ' With the weight panel hidden, txtCosteCompras keeps whatever value was typed into it
        ' directly.
        If Not PanelPeso.Visible Then Exit Sub

        Dim Peso As Double = CDbl(TextoNumerico(txtPeso.Text, "0", -1))
        Dim CosteGramos As Double = CDbl(TextoNumerico(txtCosteGramos.Text, "0", -1))

        ' Purchase cost is weight times cost per gram, formatted with DecimCompra. For example, a
        ' weight of 250 and a cost per gram of 0.02 give 5 in DecimCompra format.
        txtCosteCompras.Text = Format(Peso * CosteGramos, DecimCompra)

    End Sub

    Private Sub Imagen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagen.Resize
        ' Scaling always starts from the original in Imagen1 rather than from the displayed
        ' bitmap, so repeated resizes do not degrade the picture. With no original loaded, nothing
        ' happens.
        If Imagen1 IsNot Nothing Then
            Dim Ratio As Single
            ' The smaller of the two ratios is used so the whole picture fits and keeps its aspect
            ' ratio. For example, a 200x100 box and a 400x400 image give 0.25 and 0.5, so the
            ' ratio is 0.25 and the bitmap is 100x100.
            If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                Ratio = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
            Else
                Ratio = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
            End If

            Dim ImgOrig As Bitmap = New Bitmap(Imagen1)
            Dim nuevoBMP As Bitmap = New Bitmap(CInt(ImgOrig.Width * Ratio), CInt(ImgOrig.Height * Ratio))
            Dim g As Graphics = Graphics.FromImage(nuevoBMP)
            ' The destination rectangle is one pixel wider and taller than the bitmap, so the
            ' drawn image extends to the right and bottom edges.
            g.DrawImage(ImgOrig, 0, 0, nuevoBMP.Width + 1, nuevoBMP.Height + 1)
            g.Dispose()
            ImgOrig.Dispose()

            ' The new bitmap is assigned before the old one is disposed, so the control never
            ' points at a disposed image.
            Dim ImgAnterior As Image = Imagen.Image
            Imagen.Image = nuevoBMP
            If ImgAnterior IsNot Nothing Then ImgAnterior.Dispose()
            Imagen.Show()
        End If
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        If AbrirImagen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If AbrirImagen.FileName <> "" Then
                Try
                    ' The previous original is disposed before it is replaced, which releases the
                    ' image it held.
                    If Imagen1 IsNot Nothing Then Imagen1.Dispose()
                    Imagen1 = Image.FromFile(AbrirImagen.FileName)

                    Dim Ratio As Single
                    If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                        Ratio = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
                    Else
                        Ratio = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
                    End If

                    Dim ImgOrig As Bitmap = New Bitmap(Imagen1)
                    Dim nuevoBMP As Bitmap = New Bitmap(CInt(ImgOrig.Width * Ratio), CInt(ImgOrig.Height * Ratio))
                    Dim g As Graphics = Graphics.FromImage(nuevoBMP)
                    g.DrawImage(ImgOrig, 0, 0, nuevoBMP.Width + 1, nuevoBMP.Height + 1)

                    Imagen.Image = nuevoBMP
                    Imagen.Show()

                Catch ex As Exception
                    ' On any failure, both the shown picture and the original are cleared, so
                    ' Imagen_Resize has nothing to rescale.
                    MsgBox("Error cargando la imagen seleccionada." & vbCrLf & "Verifique que el archivo sea una imagen válida", MsgBoxStyle.Critical)
                    Imagen.Image = Nothing
                    Imagen1 = Nothing
                End Try

                ' The file name is cleared, so the next time the dialog opens it has no
                ' preselected file.
                AbrirImagen.FileName = ""
            End If
        End If
    End Sub

    Private Sub btnBorrarImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrarImagen.Click
        ' Clearing Imagen1 makes Imagen_Resize skip rescaling until a new picture is loaded.
        If Imagen1 IsNot Nothing Then Imagen1.Dispose()
        Imagen1 = Nothing
        Imagen.Image = Nothing
    End Sub

    Private Sub btnCapturar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCapturar.Click

        Dim dlg As New dlgWebCam
        dlg.Owner = Me
        ' The capture dialog is modal, and its Imagen property is read only after it closes. A
        ' Nothing result leaves the current picture unchanged.
        dlg.ShowDialog()

        If dlg.Imagen IsNot Nothing Then
            Try
                If Imagen1 IsNot Nothing Then Imagen1.Dispose()
                ' The captured image object itself becomes the original, and no copy is made here.
                ' The next load or clear disposes it.
                Imagen1 = dlg.Imagen

                Dim Ratio As Single
                If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                    Ratio = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
                Else
                    Ratio = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
                End If

                Dim ImgOrig As Bitmap = New Bitmap(Imagen1)
                Dim nuevoBMP As Bitmap = New Bitmap(CInt(ImgOrig.Width * Ratio), CInt(ImgOrig.Height * Ratio))
                Dim g As Graphics = Graphics.FromImage(nuevoBMP)
                g.DrawImage(ImgOrig, 0, 0, nuevoBMP.Width + 1, nuevoBMP.Height + 1)

                Imagen.Image = nuevoBMP
                Imagen.Show()
            Catch ex As Exception
                MsgBox("Error cargando la imagen capturada." & vbCrLf & "Vuelva a capturar una imagen válida", MsgBoxStyle.Critical)
                Imagen.Image = Nothing
                Imagen1 = Nothing
            End Try
        End If

    End Sub

    Private Sub btnAñadirPrecio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadirPrecio.Click
        Dim dlg As New dlgAñadirPrecio
        dlg.Owner = Me

        'Copiamos los tipos de IVA
        For n As Integer = 0 To cmbTipoIVA.Items.Count - 1
            dlg.cmbTipoIVA.Items.Add(cmbTipoIVA.Items(n))
        Next
        For n As Integer = 0 To cmbTipoIVACompras.Items.Count - 1
            dlg.cmbTipoIVACompras.Items.Add(cmbTipoIVACompras.Items(n))
        Next
        If dlg.cmbTipoIVA.Items.Count > 0 Then
            dlg.cmbTipoIVA.SelectedIndex = 0
        End If
        If dlg.cmbTipoIVACompras.Items.Count > 0 Then
            dlg.cmbTipoIVACompras.SelectedIndex = 0
        End If

        ' The configured default margin is put into the dialog only when ConfigTPV.BeneficioDef is
        ' set.
        If Comun.ConfigTPV.BeneficioDef Then
            dlg.txtBeneficio1.Text = Comun.ConfigTPV.Beneficio
        End If
        'Sacamos el ultimo codigo de precio creado
        Dim CodPrecio As String = ""
        Do
            ' Characters 2–3 of lbCodigo, read as a number, choose the code layout. A value from
            ' 10 to 35 has 10 subtracted, is padded to two digits and passed to
            ' CodificaNumALetras, followed by characters 4–6 and the price code (12 becomes "02").
            ' A value above 35 stops with a message.
            If CInt(Mid(lbCodigo.Text, 2, 2)) > 9 Then
                If CInt(Mid(lbCodigo.Text, 2, 2)) <= 35 Then
                    ' On the first pass CodPrecio is empty, so NuevoCodPrecio starts from the last
                    ' list row. Each later pass feeds it the rejected candidate to get the next
                    ' one.
                    CodPrecio = NuevoCodPrecio(CodPrecio)

                    dlg.lblCodPropio.Text = CodificaNumALetras((CInt(Mid(lbCodigo.Text, 2, 2)) - 10).ToString.PadLeft(2, "0"c)) + Mid(lbCodigo.Text, 4, 3) + CodPrecio
                Else
                    MsgBox("Se ha superado el limite de creacion de codigos de precio de la aplicación", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Else
                CodPrecio = NuevoCodPrecio(CodPrecio)

                'CODIGO TIPO A89XYC
                dlg.lblCodPropio.Text = Mid(lbCodigo.Text, 3, 4) + CodPrecio
            End If

            ' Any composed code that is not exactly six characters ends the attempt, and no price
            ' dialog is shown.
            If Len(dlg.lblCodPropio.Text) <> 6 Then
                MsgBox("No se pueden almacenar mas precios en este artículo. Cree un nuevo artículo para poder seguir introduciendo", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim rsCodigos As New DataSet
            ' Single quotes are doubled before the code is placed inside the SQL literal. The
            ' match ignores case through UPPER on both sides.
            ConsultaSQL("SELECT CodArticulo FROM CodigosBarras WHERE UPPER(CodigoBarras)=UPPER('" & Replace(dlg.lblCodPropio.Text, "'", "''") & "')", rsCodigos)
            If rsCodigos.Tables(0).Rows.Count > 0 Then
                ' Clearing the label marks the candidate as taken, which makes the Loop Until run
                ' again with the next code.
                dlg.lblCodPropio.Text = ""
            Else
                ConsultaSQL("SELECT CodArticulo FROM Articulos WHERE UPPER(CodigoBarras)=UPPER('" & Replace(dlg.lblCodPropio.Text, "'", "''") & "')", rsCodigos)
                If rsCodigos.Tables(0).Rows.Count > 0 Then
                    dlg.lblCodPropio.Text = ""
                End If
            End If

            ' Codes already in the barcode grid, column 1, from row 1 onward, are also rejected
            ' without regard to case.
            For n As Integer = 1 To tbCodBarras.Rows - 1
                If UCase(tbCodBarras.get_TextMatrix(n, 1)) = UCase(dlg.lblCodPropio.Text) Then
                    dlg.lblCodPropio.Text = ""
                    Exit For
                End If
            Next

        Loop Until dlg.lblCodPropio.Text <> ""

        ' The weight fields of the price dialog are shown only when this article is sold by
        ' weight.
        dlg.PanelPeso.Visible = ckPeso.Checked
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The sub-item order here defines columns 1–16, which btnModificarPrecio reads and
            ' writes by index and NuevoCodPrecio reads at column 3. Changing the order breaks
            ' both.
            With lstPrecios.Items.Add(MaximoIndice())
                .SubItems.Add(dlg.txtProveedor.Text)
                .SubItems.Add(dlg.lblProveedor.Text)
                .SubItems.Add(dlg.lblCodPropio.Text)
                .SubItems.Add(TextoNumerico(dlg.txtPeso.Text, "0", -1))       'txtPeso
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtCosteGramos.Text, "0", -1)), DecimCompra))    'txtCosteGramos
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtCosteCompras.Text, "0", -1)), DecimCompra))   'txtCosteCompras
                .SubItems.Add(dlg.cmbTipoIVACompras.Text)
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtCompra.Text, "0", -1)), DecimCompra))       'txtCompra
                .SubItems.Add(dlg.txtBeneficio1.Text)                   'txtBeneficio1
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtBeneficio.Text, "0", -1)), DecimVenta))
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtPrecio.Text, "0", -1)), DecimVenta))       'txtPrecio
                .SubItems.Add(dlg.cmbTipoIVA.Text)
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtPVP.Text, "0", -1)), DecimVenta))       'txtPVP
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtPVP1.Text, "0", -1)), DecimVenta))       'txtPVP1
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtPVP2.Text, "0", -1)), DecimVenta))       'txtPVP2
                .SubItems.Add(Format(CDbl(TextoNumerico(dlg.txtPVP3.Text, "0", -1)), DecimVenta))       'txtPVP3
            End With
        End If
    End Sub

    Private Sub btnEliminarPrecio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminarPrecio.Click
        If lstPrecios.SelectedItems.Count > 0 Then
            If MsgBox("¿Está seguro de eliminar los precios selecfionados?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The first selected item is removed on each pass because every removal shrinks
                ' SelectedItems. Looping by a fixed index would skip items.
                While lstPrecios.SelectedItems.Count > 0
                    lstPrecios.Items.Remove(lstPrecios.SelectedItems(0))
                End While
            End If
        End If
    End Sub

    Private Sub btnModificarPrecio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificarPrecio.Click
        ' Nothing happens unless exactly one price is selected.
        If lstPrecios.SelectedItems.Count <> 1 Then Exit Sub

        Dim dlg As New dlgAñadirPrecio
        dlg.Owner = Me

        'Copiamos los tipos de IVA
        For n As Integer = 0 To cmbTipoIVA.Items.Count - 1
            dlg.cmbTipoIVA.Items.Add(cmbTipoIVA.Items(n))
        Next
        For n As Integer = 0 To cmbTipoIVACompras.Items.Count - 1
            dlg.cmbTipoIVACompras.Items.Add(cmbTipoIVACompras.Items(n))
        Next

        ' Both dialog flags stay True while sub-items 16 down to 4 are copied in, and they are
        ' reset before the code and supplier are set.
        dlg.Operando = True
        dlg.BloquearCalculos = True
        'Precios
        dlg.txtPVP3.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(16).Text, "0", -1)), DecimVenta)
        dlg.txtPVP2.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(15).Text, "0", -1)), DecimVenta)
        dlg.txtPVP1.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(14).Text, "0", -1)), DecimVenta)
        dlg.txtPVP.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(13).Text, "0", -1)), DecimVenta)
        'Venta (Intermedio)
        If cmbTipoIVA.Items.Count > 0 Then
            ' FindStringExact returns -1 for text that is not in the list, which leaves the combo
            ' with no selection.
            dlg.cmbTipoIVA.SelectedIndex = dlg.cmbTipoIVA.FindStringExact(lstPrecios.SelectedItems(0).SubItems(12).Text)
        End If
        dlg.txtPrecio.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(11).Text, "0", -1)), DecimVenta)
        dlg.txtBeneficio1.Text = TextoNumerico(lstPrecios.SelectedItems(0).SubItems(9).Text, "0", -1)
        dlg.txtBeneficio.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(10).Text, "0", -1)), DecimVenta)
        'Compra
        dlg.txtCompra.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(8).Text, "0", -1)), DecimCompra)
        If cmbTipoIVACompras.Items.Count > 0 Then
            dlg.cmbTipoIVACompras.SelectedIndex = dlg.cmbTipoIVACompras.FindStringExact(lstPrecios.SelectedItems(0).SubItems(7).Text)
        End If
        dlg.txtCosteCompras.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(6).Text, "0", -1)), DecimCompra)
        dlg.txtCosteGramos.Text = Format(CDbl(TextoNumerico(lstPrecios.SelectedItems(0).SubItems(5).Text, "0", -1)), DecimCompra)
        dlg.txtPeso.Text = TextoNumerico(lstPrecios.SelectedItems(0).SubItems(4).Text, "0", -1)
        dlg.Operando = False
        dlg.BloquearCalculos = False
        'Codigo y proveedor
        dlg.lblCodPropio.Text = lstPrecios.SelectedItems(0).SubItems(3).Text
        dlg.txtProveedor.Text = lstPrecios.SelectedItems(0).SubItems(1).Text

        dlg.PanelPeso.Visible = ckPeso.Checked

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            With lstPrecios.SelectedItems(0)
                .SubItems(1).Text = dlg.txtProveedor.Text
                .SubItems(2).Text = dlg.lblProveedor.Text
                .SubItems(3).Text = dlg.lblCodPropio.Text
                .SubItems(4).Text = TextoNumerico(dlg.txtPeso.Text, "0", -1)    'txtPeso
                .SubItems(5).Text = Format(CDbl(TextoNumerico(dlg.txtCosteGramos.Text, "0", -1)), DecimCompra)   'txtCosteGramos
                .SubItems(6).Text = Format(CDbl(TextoNumerico(dlg.txtCosteCompras.Text, "0", -1)), DecimCompra)  'txtCosteCompras
                .SubItems(7).Text = dlg.cmbTipoIVACompras.Text
                .SubItems(8).Text = Format(CDbl(TextoNumerico(dlg.txtCompra.Text, "0", -1)), DecimCompra)      'txtCompra
                .SubItems(9).Text = dlg.txtBeneficio1.Text  'txtBeneficio1
                .SubItems(10).Text = Format(CDbl(TextoNumerico(dlg.txtBeneficio.Text, "0", -1)), DecimVenta)
                .SubItems(11).Text = Format(CDbl(TextoNumerico(dlg.txtPrecio.Text, "0", -1)), DecimVenta)      'txtPrecio
                .SubItems(12).Text = dlg.cmbTipoIVA.Text
                .SubItems(13).Text = Format(CDbl(TextoNumerico(dlg.txtPVP.Text, "0", -1)), DecimVenta)      'txtPVP
                .SubItems(14).Text = Format(CDbl(TextoNumerico(dlg.txtPVP1.Text, "0", -1)), DecimVenta)      'txtPVP1
                .SubItems(15).Text = Format(CDbl(TextoNumerico(dlg.txtPVP2.Text, "0", -1)), DecimVenta)      'txtPVP2
                .SubItems(16).Text = Format(CDbl(TextoNumerico(dlg.txtPVP3.Text, "0", -1)), DecimVenta)      'txtPVP3
            End With
        End If

    End Sub

    ''' <summary>
    ''' With a previous candidate, returns CodificaLetras of it. Otherwise it uses characters 5–6 of
    ''' the last row's column-3 code, which is the price suffix of the six-character code. An empty
    ''' list returns "AA" itself as the first candidate.
    ''' </summary>
    Private Function NuevoCodPrecio(ByVal Cod As String) As String
        If Cod <> "" Then
            Return CodificaLetras(Cod)
        Else
            If lstPrecios.Items.Count > 0 Then
                Return CodificaLetras(Mid(lstPrecios.Items(lstPrecios.Items.Count - 1).SubItems(3).Text, 5, 2))
            Else
                Return "AA"
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the last row's number plus one, or 1 for an empty list. For example, rows "1", "2",
    ''' "3" give "4". After the last row is deleted, its number is reused.
    ''' </summary>
    Private Function MaximoIndice() As String
        Dim i As Integer = 1
        If lstPrecios.Items.Count > 0 Then
            i = CInt(TextoNumerico(lstPrecios.Items(lstPrecios.Items.Count - 1).Text, "0", -1)) + 1
        End If
        Return CStr(i)
    End Function

End Class
