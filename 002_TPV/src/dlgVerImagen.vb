''' <summary>
''' Loads the article image stored in ImagenesArt for CodArticulo, decodes its bytes into Imagen1,
''' and shows a scaled copy in the Imagen picture box. The scale factor is the smaller of the height
''' ratio and the width ratio, so the whole picture fits while keeping its proportions. Imagen1
''' keeps the unscaled original, so each resize redraws from it rather than from an earlier scaled
''' copy.
''' </summary>
Public Class dlgVerImagen
    Dim Imagen1 As Image
    Public CodArticulo As String

    Private Sub dlgVerImagen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CargarImagen()
    End Sub

    Private Sub CargarImagen()
        Dim RsImagen As New DataSet

        Call ConsultaSQL("SELECT * FROM ImagenesArt where CodArticulo='" & Replace(CodArticulo, "'", "''") & "'", RsImagen)

        ' When the article has no stored image, the box stays empty and no message is shown.
        If RsImagen.Tables(0).Rows.Count > 0 Then
            System.Windows.Forms.Application.DoEvents()
            Try
                'cargamos la imagen
                Dim binaryData() As Byte = Nothing
                ' Only the first matching row is used.
                binaryData = RsImagen.Tables(0).Rows(0).Item("Imagen")
                'Coge el array de 0 a n de la imagen(guardado como Long Binary)
                Dim LongitudMaxima As Integer = Nothing
                LongitudMaxima = binaryData.GetUpperBound(0)
                Dim ratio As Single
                Dim ms As New System.IO.MemoryStream(binaryData)
                Imagen1 = Image.FromStream(ms) ' crear una imagen con el stream de memoria

                ' For example, a 300x200 box and a 600x800 image give a height ratio of 0.25 and a
                ' width ratio of 0.5. The smaller ratio, 0.25, is chosen, which gives 150x200.
                If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                    ratio = Single.Parse(Imagen.Height / Imagen1.Height)
                Else
                    ratio = Single.Parse(Imagen.Width / Imagen1.Width)
                End If

                Dim bmp As Bitmap = New Bitmap(Imagen1)


                Dim bmpout As Bitmap = New Bitmap(CInt(bmp.Width * ratio), CInt(bmp.Height * ratio))
                Dim g As Graphics = Graphics.FromImage(bmpout)

                g.DrawImage(bmp, 0, 0, bmpout.Width + 1, bmpout.Height + 1)
                Imagen.Image = bmpout
                Imagen.Show()

            Catch ex As Exception
                MsgBox("No se ha podido cargar la imagen del articulo", MsgBoxStyle.Information)
            End Try
        End If
    End Sub

    Private Sub Imagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagen.Click

    End Sub

    Private Sub Imagen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagen.Resize
        ' Resize can fire before loading finishes, or after loading failed. With no original image
        ' there is nothing to scale.
        If Imagen1 Is Nothing Then
            Return
        End If

        Try
            Dim ratio As Single
            If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                ratio = Single.Parse(Imagen.Height / Imagen1.Height)
            Else
                ratio = Single.Parse(Imagen.Width / Imagen1.Width)
            End If

            Dim bmp As Bitmap = New Bitmap(Imagen1)
            Dim bmpout As Bitmap = New Bitmap(CInt(bmp.Width * ratio), CInt(bmp.Height * ratio))
            Dim g As Graphics = Graphics.FromImage(bmpout)

            g.DrawImage(bmp, 0, 0, bmpout.Width + 1, bmpout.Height + 1)
            g.Dispose()
            bmp.Dispose()
            Imagen.Image = bmpout
            Imagen.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
