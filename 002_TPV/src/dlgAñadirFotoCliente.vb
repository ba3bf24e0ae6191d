''' <summary>
''' Lets the user pick a photo from a file or from the webcam dialog, or shows one the caller
''' assigned to Imagen1 before the form opens. Imagen1 always holds the full-size picture the caller
''' reads back. The picture box Imagen shows either Imagen1 itself or a shrunken copy when the
''' picture is larger than the box. ImagenEscalada records which displayed bitmap this form created
''' itself, so only that copy is disposed when a new picture replaces it. Accept and Cancel close
''' the form with OK or Cancel for the caller to check.
''' </summary>
Public Class dlgAñadirFotoCliente
    Inherits System.Windows.Forms.Form

    Public Imagen1 As Image
    Private ImagenEscalada As Image

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        If AbrirImagen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If AbrirImagen.FileName <> "" Then
                Try
                    Dim Delta As Single
                    Dim Bitmap As Bitmap
                    Dim Nva_Bitmap As Bitmap
                    Dim Nuevo As Graphics

                    ' Imagen1 keeps the file's full resolution; only the displayed copy is scaled,
                    ' so the caller gets the original after OK.
                    Imagen1 = Image.FromFile(AbrirImagen.FileName)
                    ' Scaling happens when either dimension overflows the box; a picture that fits
                    ' is shown at its natural size.
                    If Imagen.Height < Imagen1.Height Or Imagen.Width < Imagen1.Width Then
                        ' The smaller of the two ratios is used so both dimensions fit while
                        ' keeping the aspect ratio. For example, a 200x150 box and an 800x400
                        ' picture give ratios 0.375 and 0.25, so Delta is 0.25.
                        If Imagen.Height / Imagen1.Height < Imagen.Width / Imagen1.Width Then
                            Delta = Single.Parse(Imagen.Height / Imagen1.Height)
                        Else
                            Delta = Single.Parse(Imagen.Width / Imagen1.Width)
                        End If
                        Bitmap = New Bitmap(Imagen1)
                        ' With Delta 0.25, the 800x400 picture becomes a 200x100 bitmap that fits
                        ' the 200x150 box.
                        Nva_Bitmap = New Bitmap(CInt(Bitmap.Width * Delta), CInt(Bitmap.Height * Delta))
                        Nuevo = Graphics.FromImage(Nva_Bitmap)
                        ' The destination rectangle extends one pixel past the new bitmap's right
                        ' and bottom edges.
                        Nuevo.DrawImage(Bitmap, 0, 0, Nva_Bitmap.Width + 1, Nva_Bitmap.Height + 1)
                        Nuevo.Dispose()
                        Bitmap.Dispose()
                        Dim Anterior As Image = Imagen.Image
                        Imagen.Image = Nva_Bitmap
                        ' Only a previous copy this form scaled itself is disposed. An unscaled
                        ' Imagen1 shown directly is left alone, because the caller may still hold
                        ' it.
                        If Anterior IsNot Nothing AndAlso Anterior Is ImagenEscalada Then Anterior.Dispose()
                        ImagenEscalada = Nva_Bitmap
                    Else
                        Imagen.Image = Imagen1
                    End If
                    Imagen.Show()
                Catch ex As Exception
                    MsgBox("Error cargando la imagen seleccionada." + ControlChars.NewLine + "Verifique que el archivo sea una imagen válida", MsgBoxStyle.Critical)
                    ' On failure both the display and Imagen1 are cleared, so the caller never
                    ' receives a half-loaded picture.
                    Imagen.Image = Nothing
                    Imagen1 = Nothing
                End Try
                ' Clearing the name means the next browse does not start with the previous file
                ' preselected.
                AbrirImagen.FileName = ""
            End If
        End If
    End Sub

    Private Sub btnCapturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapturar.Click
        Dim dlgWebCam As New dlgWebCam
        dlgWebCam.Owner = Me
        dlgWebCam.ShowDialog()
        ' If the webcam dialog closes without a capture, the current picture and Imagen1 are left
        ' unchanged.
        If dlgWebCam.Imagen IsNot Nothing Then
            Try
                ' The captured picture becomes the new original and goes through the same
                ' fit-to-box scaling as a file.
                Imagen1 = dlgWebCam.Imagen
                If Imagen.Height < Imagen1.Height Or Imagen.Width < Imagen1.Width Then
                    Dim Delta As Single
                    Dim Bitmap As Bitmap
                    Dim Nva_Bitmap As Bitmap
                    Dim Nuevo As Graphics
                    If Imagen.Height / Imagen1.Height < Imagen.Width / Imagen1.Width Then
                        Delta = Single.Parse(Imagen.Height / Imagen1.Height)
                    Else
                        Delta = Single.Parse(Imagen.Width / Imagen1.Width)
                    End If
                    Bitmap = New Bitmap(Imagen1)
                    Nva_Bitmap = New Bitmap(CInt(Bitmap.Width * Delta), CInt(Bitmap.Height * Delta))
                    Nuevo = Graphics.FromImage(Nva_Bitmap)
                    Nuevo.DrawImage(Bitmap, 0, 0, Nva_Bitmap.Width + 1, Nva_Bitmap.Height + 1)
                    Nuevo.Dispose()
                    Bitmap.Dispose()
                    Dim Anterior As Image = Imagen.Image
                    Imagen.Image = Nva_Bitmap
                    If Anterior IsNot Nothing AndAlso Anterior Is ImagenEscalada Then Anterior.Dispose()
                    ImagenEscalada = Nva_Bitmap
                Else
                    Imagen.Image = Imagen1
                End If
                Imagen.Show()
            Catch ex As Exception
                MsgBox("Error cargando la imagen capturada." + ControlChars.NewLine + "Vuelva a capturar una imagen válida", MsgBoxStyle.Critical)
                Imagen.Image = Nothing
                Imagen1 = Nothing
            End Try
        End If
    End Sub

    Private Sub dlgAñadirFotoCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A caller can assign Imagen1 before showing the form, and it is fitted to the box before
        ' first display. ImagenEscalada is simply set here, because no scaled copy exists yet to
        ' dispose.
        If Imagen1 IsNot Nothing Then
            Try
                If Imagen.Height < Imagen1.Height Or Imagen.Width < Imagen1.Width Then
                    Dim Delta As Single
                    Dim Bitmap As Bitmap
                    Dim Nva_Bitmap As Bitmap
                    Dim Nuevo As Graphics
                    If Imagen.Height / Imagen1.Height < Imagen.Width / Imagen1.Width Then
                        Delta = Single.Parse(Imagen.Height / Imagen1.Height)
                    Else
                        Delta = Single.Parse(Imagen.Width / Imagen1.Width)
                    End If
                    Bitmap = New Bitmap(Imagen1)
                    Nva_Bitmap = New Bitmap(CInt(Bitmap.Width * Delta), CInt(Bitmap.Height * Delta))
                    Nuevo = Graphics.FromImage(Nva_Bitmap)
                    Nuevo.DrawImage(Bitmap, 0, 0, Nva_Bitmap.Width + 1, Nva_Bitmap.Height + 1)
                    Nuevo.Dispose()
                    Bitmap.Dispose()
                    Imagen.Image = Nva_Bitmap
                    ImagenEscalada = Nva_Bitmap
                Else
                    Imagen.Image = Imagen1
                End If
                Imagen.Show()
            Catch ex As Exception
                MsgBox("Error cargando la imagen.", MsgBoxStyle.Critical)
                Imagen.Image = Nothing
                Imagen1 = Nothing
            End Try
        End If
    End Sub

    Private Sub txtFamilia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' After OK the caller is expected to read Imagen1, which may be Nothing if no picture was
        ' loaded or loading failed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dlgAñadirFotoCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is passed to SendEnter with this form rather than being handled here.
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

End Class
