''' <summary>
''' Dialog for entering a brand. It checks that the description is not blank and is not already used
''' by a record with a different code before closing with Aceptar set. It also lets the user load an
''' image, which is shown scaled to fit the picture box, and pick background and text colours, which
''' are previewed on a sample button. Imagen1 keeps the full-size image and the box shows a scaled
''' copy; both Imagen1 and Aceptar are public and stay set after Close.
''' </summary>
Public Class dlgAñadirMarcaPubs
    Public Aceptar As Boolean = False
    Public Modificar As Boolean
    Public Imagen1 As Image
    ''' <summary>
    ''' Holds the bitmap this dialog created itself, so only that bitmap is disposed when a new one
    ''' replaces it, and never an image that was already in the box.
    ''' </summary>
    Private ImagenEscalada As Image
    

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Ds As New DataSet

        'Comprobamos que se ha introducido la descripción
        If Trim(txtMarca.Text) = "" Then
            MsgBox("La descripción de marca no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtMarca)
            Exit Sub
        End If

        'Obtenemos las marcas con el mismo nombre y distinto código para ver si ya existen
        ConsultaSQL("SELECT Marca" & _
                    " FROM Marcas" & _
                    " WHERE UPPER(Marca)=UPPER('" & Replace(txtMarca.Text, "'", "''") & _
                    "') AND Codigo<>'" & Replace(lblCodigo.Text, "'", "''") & "'", Ds)

        ' The query skips the row with the current code, so saving a brand under its own name is
        ' not a duplicate. UPPER on both sides makes the match case-insensitive, and doubled
        ' quotes keep the literals intact.
        If Ds.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción de marca ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtMarca)
            Exit Sub
        End If

        ' This is the only place Aceptar becomes True, so cancelling or closing the window leaves
        ' it False.
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtMarca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarca.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        Dim Imagen2 As Bitmap, Img As Bitmap, Resize As Single
        Dim Grafico As Graphics

        If (AbrirImagen.ShowDialog = Windows.Forms.DialogResult.OK) AndAlso AbrirImagen.FileName <> "" Then
            Try
                'Cargamos la imagen seleccionada
                Imagen1 = Image.FromFile(AbrirImagen.FileName)

                'Hacemos el cálculo para escalar el achivo, este cálculo
                'lo debemos adecuar en función del tamaño máximo de salida a nuestra necesidad
                If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                    ' Uses the smaller of the two ratios so the whole image fits the box. For
                    ' example, a 100x50 box and a 400x100 image give ratios 0.25 and 0.5, so 0.25
                    ' is used, giving a 100x25 image.
                    Resize = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
                Else
                    Resize = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
                End If

                'Escalamos la imagen
                Img = New Bitmap(Imagen1)
                ' CInt rounds each scaled side to whole pixels.
                Imagen2 = New Bitmap(CInt(Img.Width * Resize), CInt(Img.Height * Resize))
                Grafico = Graphics.FromImage(Imagen2)
                Grafico.DrawImage(Img, _
                                  0, 0, Imagen2.Width + 1, Imagen2.Height + 1)
                Grafico.Dispose()
                Img.Dispose()

                'Cargamos la miniatura en nuestra caja de imagen
                Dim Anterior As Image = Imagen.Image
                Imagen.Image = Imagen2
                ' Disposes the previous image only after the box shows the new one.
                If Anterior IsNot Nothing AndAlso Anterior Is ImagenEscalada Then Anterior.Dispose()
                ImagenEscalada = Imagen2
                Imagen.Show()
            Catch ex As Exception
                MsgBox("Error cargando la imagen seleccionada." & vbCrLf & _
                       "Verifique que el archivo sea una imagen válida", MsgBoxStyle.Critical)
                ' On failure nothing half-loaded is kept, and the full-size and displayed images
                ' are cleared together.
                Imagen.Image = Nothing
                Imagen1 = Nothing
            End Try

            ' Reset so the next open dialog starts with no file preselected.
            AbrirImagen.FileName = ""
        End If
    End Sub

    Private Sub btnBorrarImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrarImagen.Click
        Imagen1 = Nothing
        Imagen.Image = Nothing
    End Sub

    Private Sub btnColorFondo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColorFondo.Click
        'Mostramos el dialogo para seleccionar un color
        cdColor.Color = lblColorFondo.BackColor

        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen colour goes to both the swatch and the preview button. Cancelling the
            ' dialog changes neither, because the dialog was seeded with the current colour.
            lblColorFondo.BackColor = cdColor.Color
            btnColorBoton.BackColor = cdColor.Color
        End If
    End Sub

    Private Sub btnColorTexto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColorTexto.Click
        'Mostramos el dialogo para seleccionar un color
        cdColor.Color = lblColorTexto.BackColor

        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblColorTexto.BackColor = cdColor.Color
            btnColorBoton.ForeColor = cdColor.Color
        End If
    End Sub

    Private Sub dlgAñadirMarcaPubs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CambiarEstilo(Me)
        ' Seeds Imagen1 with any image already in the box, so accepting without browsing keeps it.
        Imagen1 = Imagen.Image
    End Sub
End Class
