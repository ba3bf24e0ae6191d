''' <summary>
''' Shows a read-only properties dialog for the article whose code is already in lblCdArticulo when
''' the form loads. Load first fills the labels from Articulos, and that query also sets
''' UsarEnvases. That flag decides whether the per-store stock grid or the containers panel is
''' shown. It then loads the stored picture, keeps the original in Imagen1, and shows a scaled copy
''' that Imagen_Resize rebuilds from Imagen1 whenever the picture box changes size. Double-clicking
''' the picture and the detail button open modal dialogs for the same article code.
''' </summary>
Public Class dlgPropiedadesArtPub
    Dim Imagen1 As System.Drawing.Image
    ''' <summary>
    ''' Set only by RellenaArticulo; stays False when the article row is missing, so the stock grid
    ''' is shown in that case.
    ''' </summary>
    Dim UsarEnvases As Boolean = False

    Private Sub dlgPropiedadesArtPub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Tabla.Cols = 6

        ' Must run before the UsarEnvases test below, because this call is what sets the flag.
        Call RellenaArticulo()


        If UsarEnvases Then
            PanelEnvases.Visible = True
            lblStock.Visible = False
            Tabla.Visible = False
        Else
            PanelEnvases.Visible = False
            lblStock.Visible = True
            Tabla.Visible = True

            Call ActualizarAlmacenes(lblCdArticulo.Text)

            Tabla.ColWidth(0) = 300
            Tabla.ColWidth(1) = 800
            Tabla.ColWidth(2) = 2500
            Tabla.ColWidth(3) = 880
            Tabla.ColWidth(4) = 880
            Tabla.ColWidth(5) = 880

            ' Applied after ActualizarAlmacenes, which may already have moved the current row to
            ' the default store.
            Tabla.RowSel = 0
        End If



        Call CargarImagen()
    End Sub


    Public Sub ActualizarAlmacenes(ByVal Articulo As String)
        Dim rsAlmacenes As DataSet
        ' A five-character code gets a leading space, so "12345" is looked up as " 12345". Single
        ' quotes are doubled. Because of the right outer joins, an article with no stock rows
        ' still yields a row with an empty store code, "<SIN ALMACEN>" and zero quantities.
        ConsultaSQL("SELECT ISNULL(Stock.CodAlmacen, '') AS [Cod.Alm]," & _
                           " ISNULL(Almacenes.Nombre, '<SIN ALMACEN>') AS [Almacén], ISNULL(Stock.Cantidad, 0) AS Stock," & _
                           " ISNULL(Stock.CantidadMin, 0) AS Minimo," & _
                           " ISNULL(Stock.Cantidad, 0)-ISNULL(Stock.CantidadMin, 0) as [Dif.]" & _
                           " FROM   Almacenes RIGHT OUTER JOIN Stock" & _
                           " ON Almacenes.Codigo = Stock.CodAlmacen" & _
                           " RIGHT OUTER JOIN Articulos ON Stock.CodArticulo = Articulos.CodArticulo" & _
                           " where articulos.codarticulo='" + Replace(IIf(Len(Articulo) = 5, " " & Articulo, Articulo), "'", "''") + "'", rsAlmacenes)

        ModuloComun.TablaData(rsAlmacenes, Tabla, 0)

        ''''en rojo cuando dif menor o igual a 0
        Tabla.Redraw = False
        Dim r As Long
        Dim c As Integer
        ' Column 5 holds the difference (Stock minus Minimo). Every row where it is zero or
        ' negative gets a highlighted background in each column from 1 onward.
        For r = 1 To Tabla.Rows - 1
            If IsNumeric(Tabla.TextMatrix(r, 5)) Then
                If CDbl(Tabla.TextMatrix(r, 5)) <= 0 Then
                    Tabla.Row = r
                    For c = 1 To Tabla.Cols - 1
                        Tabla.Col = c
                        Tabla.CellBackColor = Color.FromArgb(&HFFFFA0A0)
                    Next c
                End If
            End If
        Next r

        ' Selects the first data row by default, only when one exists.
        Tabla.Col = 1
        If Tabla.Rows > 1 Then
            Tabla.Row = 1
        End If
        Tabla.Redraw = True

        'cambiar almacen por defecto
        For r = 1 To Tabla.Rows - 1
            ' Column 1 holds the store code, so the row for AlmacenDefecto becomes current if it
            ' is present. Otherwise row 1 stays selected.
            If Tabla.TextMatrix(r, 1) = AlmacenDefecto Then
                Tabla.Row = r
                Exit Sub 'porque tiene que haber uno solo
            End If
        Next r

    End Sub

    Private Sub RellenaArticulo()
        Dim rts As New DataSet
        Dim rt As DataRow

        ' The CASE picks which price column to show from precioactual ('0' to '3'). If it matches
        ' none, PVP is null and ExtraeCampo falls back to 0.
        ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.UsarEnvases as UsarEnvases FROM Articulos WHERE Articulos.CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "'", rts)

        If rts.Tables(0).Rows.Count > 0 Then
            ' The code is a key lookup, but if several rows came back, the last one would win.
            For Each rt In rts.Tables(0).Rows

                lbArticulo.Text = ExtraeCampo(rt.Item("Nombre"), "", "dd/MM/yy")

                lblPrecio.Text = Format(ExtraeCampo(rt.Item("PVP"), 0, "dd/MM/yy"), DecimVenta)

                lbDescripcion.Text = ExtraeCampo(rt.Item("Descripcion"), "", "dd/MM/yy")

                lbCodBarras.Text = ExtraeCampo(rt.Item("CodigoBarras"), "", "dd/MM/yy")

                lbRefFab.Text = ExtraeCampo(rt.Item("RefFab"), "", "dd/MM/yy")

                txtObservaciones.Text = ExtraeCampo(rt.Item("Observaciones"), "", "dd/MM/yy")


                ' Only this field feeds later logic; the rest are display-only.
                UsarEnvases = ExtraeCampo(rt.Item("UsarEnvases"), False, "dd/MM/yy")

            Next
        End If

    End Sub


    Private Sub CargarImagen()
        Dim rts As New DataSet
        Dim h As Integer
        Dim B1, Btemp As Bitmap
        Dim g As Graphics
        Dim aspecto As Single

        '************ IMAGEN ************
        ConsultaSQL("SELECT * FROM ImagenesArt where CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "'", rts)

        ' Only the first image row is used. A decode failure shows a message and leaves the
        ' picture box as it was.
        If rts.Tables(0).Rows.Count > 0 Then
            Application.DoEvents()
            Try
                Dim Imagen() As Byte = Nothing
                Imagen = rts.Tables(0).Rows(0)("Imagen")

                h = Nothing
                h = Imagen.GetUpperBound(0)

                Dim mstream As New System.IO.MemoryStream(Imagen)
                Imagen1 = Image.FromStream(mstream)

                ' Uses the smaller of the two ratios so the whole image fits. Example: a 200×100
                ' box and a 400×400 image give 0.25 against 0.5, so 0.25 is used and the result is
                ' 100×100.
                If (Me.Imagen.Height / Imagen1.Height) < (Me.Imagen.Width / Imagen1.Width) Then
                    aspecto = Single.Parse(Me.Imagen.Height / Imagen1.Height)
                Else
                    aspecto = Single.Parse(Me.Imagen.Width / Imagen1.Width)
                End If

                ' The scaled bitmap is a separate copy, while Imagen1 keeps the unscaled original
                ' for later resizes.
                B1 = New Bitmap(Imagen1)
                Btemp = New Bitmap(CInt(B1.Width * aspecto), CInt((B1.Height * aspecto)))
                g = Graphics.FromImage(Btemp)
                g.DrawImage(B1, 0, 0, Btemp.Width + 1, Btemp.Height + 1)
                g.Dispose()
                B1.Dispose()

                Me.Imagen.SizeMode = PictureBoxSizeMode.Normal
                Me.Imagen.Image = Btemp

                Me.Imagen.Show()

            Catch ex As Exception
                MsgBox("No se ha podido cargar la imagen del articulo", MsgBoxStyle.Information)
            End Try

        End If

    End Sub

    Private Sub Imagen_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Imagen.Resize
        ' Nothing to rescale until CargarImagen has decoded an image.
        If Imagen1 Is Nothing Then Exit Sub

        Try


            Dim gg As Graphics
            Dim Btemp As Bitmap
            Dim B1 As Bitmap
            Dim aspecto As Single


            If (Me.Imagen.Height / Imagen1.Height) < (Me.Imagen.Width / Imagen1.Width) Then
                aspecto = Single.Parse(Me.Imagen.Height / Imagen1.Height)
            Else
                aspecto = Single.Parse(Me.Imagen.Width / Imagen1.Width)
            End If


            B1 = New Bitmap(Imagen1)
            Btemp = New Bitmap(CInt(B1.Width * aspecto), CInt((B1.Height * aspecto)))
            gg = Graphics.FromImage(Btemp)
            gg.DrawImage(B1, 0, 0, Btemp.Width + 1, Btemp.Height + 1)
            gg.Dispose()
            B1.Dispose()


            ' The old bitmap is disposed only after the new one is assigned, so the box never
            ' holds a disposed image. Any exception is silently ignored, which leaves the current
            ' picture in place.
            Dim Anterior As Image = Me.Imagen.Image
            Me.Imagen.Image = Btemp
            If Anterior IsNot Nothing Then Anterior.Dispose()
            Me.Imagen.Show()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub Imagen_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Imagen.DoubleClick

        ' Only a six-character code opens the viewer; five-character codes are padded to six only
        ' inside ActualizarAlmacenes, not here.
        If Len(lblCdArticulo.Text) = 6 Then
            Dim dlg As New dlgVerImagen

            dlg.Owner = Me
            dlg.CodArticulo = lblCdArticulo.Text

            dlg.ShowDialog()
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgPropiedadesArtPub_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' Escape goes through the cancel button, so closing works the same way as a click.
        If e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        End If

    End Sub

    Private Sub btnDetalle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetalle.Click
        ' Opens the containers detail modally for the same article code; the button lives on
        ' PanelEnvases, which is visible only when UsarEnvases is True.
        Dim dlg As New dlgDetalleEnvPubs

        dlg.Owner = Me
        dlg.CodArticulo = lblCdArticulo.Text

        dlg.ShowDialog()
    End Sub
End Class
