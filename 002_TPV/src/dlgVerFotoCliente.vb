' Displays a client photo held in Imagen1 and scales it down to fit the Imagen picture box each
' time that box resizes. The same form also prints the photo through a Crystal Reports report. The
' caller is expected to set Imagen1 and NomCliente before showing the form. Printing fills a
' Dataset1 with the client name and a JPEG copy of the photo capped at 600x500, then binds it to
' ImpFotografia inside dlgImprimir.
Imports CrystalDecisions.CrystalReports.Engine

Public Class dlgVerFotoCliente
    ''' <summary>
    ''' Full-size source image; the picture box shows either a scaled copy or this same object.
    ''' </summary>
    Public Imagen1 As Image
    Public NomCliente As String

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub Imagen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagen.Resize
        If Not Me.Imagen1 Is Nothing Then
            Try
                ' Scaling only happens when the image is larger than the box in at least one
                ' dimension. Smaller images are shown at their original size.
                If Me.Imagen.Height < Me.Imagen1.Height Or Me.Imagen.Width < Me.Imagen1.Width Then
                    Dim DImagenOriginal As Bitmap
                    Dim DImagen As Bitmap, gr_dest As Graphics
                    Dim ratiodr As Single
                    ' The smaller ratio is used so that both sides fit. For example, with a
                    ' 300x200 box and a 600x800 image, the ratios are 0.25 and 0.5, so 0.25 is
                    ' chosen and the result is 150x200.
                    If Me.Imagen.Height / Me.Imagen1.Height < Me.Imagen.Width / Me.Imagen1.Width Then
                        ratiodr = Single.Parse(Me.Imagen.Height / Me.Imagen1.Height)
                    Else
                        ratiodr = Single.Parse(Me.Imagen.Width / Me.Imagen1.Width)
                    End If
                    DImagenOriginal = New Bitmap(Me.Imagen1)
                    DImagen = New Bitmap(CInt(DImagenOriginal.Width * ratiodr), _
                        CInt(DImagenOriginal.Height * ratiodr))
                    gr_dest = Graphics.FromImage(DImagen)
                    gr_dest.DrawImage(DImagenOriginal, 0, 0, DImagen.Width + 1, _
                      DImagen.Height + 1)
                    gr_dest.Dispose()
                    DImagenOriginal.Dispose()
                    Me.Imagen.Image = DImagen
                Else
                    Me.Imagen.Image = Me.Imagen1
                End If
                Me.Imagen.Show()
            Catch ex As Exception
                ' Clearing Imagen1 makes later resizes skip all this work.
                MsgBox("Error cargando la imagen seleccionada." & vbCrLf & "Verifique que el archivo sea una imagen válida", MsgBoxStyle.Critical)
                Me.Imagen.Image = Nothing
                Me.Imagen1 = Nothing
            End Try
        End If
    End Sub

    Private Sub btnImprimirFotografia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirFotografia.Click
        'Preparar los datos
        Dim Ds As New Dataset1
        Ds.Condiciones.AddCondicionesRow(Me.NomCliente)
        '-------------------------------Foto---------------------------------
        Try
            Dim stream As New System.IO.MemoryStream()
            Dim TImagen As Bitmap
            Dim img As System.Drawing.Image.GetThumbnailImageAbort
            ' The ratio test picks the side that overshoots its limit more. For example, a
            ' 1200x600 image gives 2 against 1.2, so the width is capped at 600 and the height
            ' becomes 600/1200*600 = 300.
            If Me.Imagen1.Width > 600 Or Me.Imagen1.Height > 500 Then
                If (Me.Imagen1.Width / (600 / 1)) > Me.Imagen1.Height / (500 / 1) Then
                    TImagen = CType(Me.Imagen1.GetThumbnailImage(600, (600 / Me.Imagen1.Width) * Me.Imagen1.Height, img, IntPtr.Zero), Bitmap)
                Else
                    TImagen = CType(Me.Imagen1.GetThumbnailImage((500 / Me.Imagen1.Height) * Me.Imagen1.Width, 500, img, IntPtr.Zero), Bitmap)
                End If
            Else
                TImagen = CType(Me.Imagen1, Bitmap)
            End If
            TImagen.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
            ' The stream is rewound and copied into an array of exactly its length.
            Dim foto() As Byte = New Byte(stream.Length - 1) {}
            stream.Position = 0
            stream.Read(foto, 0, stream.Length)
            ' Any failure here, including date parsing, is swallowed. The report still prints, but
            ' with only the client-name row.
            Ds.ListaFotos.AddListaFotosRow(1, Me.lblDescripcion.Text, CDate(Me.lblFecha.Text), foto)
        Catch ex As Exception
        End Try
        '----------------------------Imprimir--------------------------------------------
        Dim frmi As New dlgImprimir
        frmi.Owner = Me
        Dim Visor As New ImpFotografia
        Visor.SetDataSource(Ds)
        frmi.Impresora.ReportSource = Visor
        frmi.Impresora.Refresh()
        frmi.ShowDialog()

    End Sub
End Class
