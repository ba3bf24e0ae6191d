''' <summary>
''' Dialog for entering or editing a product family: a description, an optional picture, and
''' background and text colours previewed on a sample button. Accepting checks that the description
''' is not blank and that no other family (one with a different Codigo) has the same description,
''' ignoring case. If both checks pass, it sets Aceptar and closes, so the caller reads Aceptar,
''' Imagen1 and the controls after the form closes. Imagen1 holds the full-size picture, while the
''' preview shows a scaled copy that is disposed when it is replaced.
''' </summary>
Public Class dlgAñadirFamiliaPubs
    ''' <summary>
    ''' Only btnAceptar sets this to True, and only after the duplicate check passes.
    ''' </summary>
    Public Aceptar As Boolean = False
    Public Modificar As Boolean
    Public Imagen1 As Image
    ''' <summary>
    ''' The bitmap this form created for the preview. Only this one is ever disposed, never a
    ''' picture the caller placed in the control.
    ''' </summary>
    Private ImagenEscalada As Image

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim ds As New DataSet
        If Trim$(txtFamilia.Text) = "" Then
            MsgBox("La descripción de familia no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtFamilia)
        Else
            ' Quotes are doubled so apostrophes in names don't break the SQL. Excluding
            ' lblCodigo's code lets an edited family keep its own description.
            ConsultaSQL("SELECT Familia FROM Familias WHERE UPPER(Familia)=UPPER('" & txtFamilia.Text.Replace("'", "''") & "') AND Codigo<>'" & lblCodigo.Text.Replace("'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("La descripción de familia ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
                SetFocus2(txtFamilia)
            Else
                Aceptar = True
                Close()
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Close()
    End Sub

    Private Sub txtFamilia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFamilia.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        Dim Icono As Bitmap        ' Creamos un objeto imagen para guardar el archivo elegido
        Dim Icono2 As Bitmap
        Dim Escala As Single
        Dim g As Graphics

        If AbrirImagen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If AbrirImagen.FileName <> "" Then
                Try
                    Imagen1 = Image.FromFile(AbrirImagen.FileName)

                    ' Calculamos la escala necesaria para que quepa en el control
                    If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                        ' The smaller ratio wins so both sides fit. For a 100x50 control and a
                        ' 200x200 image, the height ratio 0.25 beats the width ratio 0.5, giving
                        ' 50x50.
                        Escala = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
                    Else
                        Escala = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
                    End If

                    ' Reescalamos la imagen original
                    Icono2 = New Bitmap(Imagen1)
                    Icono = New Bitmap(CInt(Icono2.Width * Escala), CInt(Icono2.Height * Escala))
                    g = Graphics.FromImage(Icono)
                    g.DrawImage(Icono2, 0, 0, Icono.Width + 1, Icono.Height + 1)

                    Dim Anterior As Image = Imagen.Image
                    Imagen.Image = Icono
                    ' The new image is assigned first, so the control never holds a disposed
                    ' bitmap. The old one is disposed only if this form created it.
                    If Anterior IsNot Nothing AndAlso Anterior Is ImagenEscalada Then Anterior.Dispose()
                    ImagenEscalada = Icono
                    Imagen.Show()
                Catch ex As Exception
                    MsgBox("Error cargando la imagen seleccionada." & vbCrLf & _
                           "Verifique que el archivo sea una imagen válida", _
                           MsgBoxStyle.Critical)
                    Imagen.Image = Nothing
                    Imagen1 = Nothing
                Finally
                    ' Only the drawing surface and the temporary copy are released; Icono stays
                    ' alive as the preview.
                    If g IsNot Nothing Then g.Dispose()
                    If Icono2 IsNot Nothing Then Icono2.Dispose()
                End Try
            End If

            ' Clearing the name means the next browse starts without the previous file
            ' preselected.
            AbrirImagen.FileName = ""
        End If
    End Sub

    Private Sub btnBorrarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarImagen.Click
        Imagen1 = Nothing
        Imagen.Image = Nothing
    End Sub

    Private Sub btnColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorFondo.Click
        ' The colour dialog opens on the current colour; the label keeps the chosen value and the
        ' sample button shows it.
        cdColor.Color = lblColorFondo.BackColor
        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblColorFondo.BackColor = cdColor.Color
            btnColorBoton.BackColor = cdColor.Color
        End If
    End Sub

    Private Sub btnColorTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorTexto.Click
        cdColor.Color = lblColorTexto.BackColor
        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblColorTexto.BackColor = cdColor.Color
            btnColorBoton.ForeColor = cdColor.Color
        End If
    End Sub

    Private Sub dlgAñadirFamiliaPubs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)

        ' Seeds the full-size picture from whatever image the caller put in the control before
        ' showing the dialog.
        Imagen1 = Imagen.Image
    End Sub
End Class
