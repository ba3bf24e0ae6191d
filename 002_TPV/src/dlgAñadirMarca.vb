''' <summary>
''' A dialog for entering a brand description with an optional picture, exposing the outcome through
''' the public fields Aceptar and Imagen1. Accept rejects a blank description or one already used by
''' another brand, then sets Aceptar and closes; Cancel clears Aceptar. Imagen1 keeps the full-size
''' loaded image, while the picture box shows a scaled copy that the dialog tracks so it can dispose
''' of it later.
''' </summary>
Public Class dlgAñadirMarca
    Inherits System.Windows.Forms.Form

    Public Modificar As Boolean
    Public Aceptar As Boolean = False
    Public Imagen1 As Image
    ''' <summary>
    ''' The scaled bitmap this dialog created, kept so that only a bitmap made here is disposed when
    ''' replaced, never one that was already in the picture box.
    ''' </summary>
    Private ImagenEscalada As Image


    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim dsMarcas As New DataSet

        If Trim(txtMarca.Text) = "" Then 'Descripción Vacia
            MsgBox("La descripción de marca no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtMarca)
            Exit Sub
        End If

        ' Matches case-insensitively and skips the row whose Codigo is in lblCodigo, so editing a
        ' brand does not clash with itself; doubling quotes keeps O'Neil as the literal 'O''Neil'.
        ConsultaSQL("SELECT Marca FROM Marcas WHERE UPPER(Marca)=UPPER('" & Replace(txtMarca.Text, "'", "''") & "') AND Codigo<>'" & Replace(lblCodigo.Text, "'", "''") & "'", dsMarcas)
        'Comprobar que no existe
        If dsMarcas.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción de marca ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtMarca)
            Exit Sub
        End If

        Aceptar = True
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtMarca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarca.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirMarca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
        ' Starts from whatever picture the box already holds, so accepting without browsing keeps
        ' it.
        Imagen1 = Imagen.Image
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        Dim imagenBit As Bitmap
        Dim imabenBit2 As Bitmap
        Dim g As Graphics
        Dim e1 As Single


        If AbrirImagen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If AbrirImagen.FileName <> "" Then

                Try
                    Imagen1 = Image.FromFile(AbrirImagen.FileName)

                    ' The smaller ratio fits the whole image while keeping its proportions: a 100
                    ' wide by 200 high box and a 400x400 image give 0.5 versus 0.25, so e1 is 0.25
                    ' and the result is 100x100.
                    If (Imagen.Height / Imagen1.Height) < (Imagen.Width / Imagen1.Width) Then
                        e1 = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
                    Else
                        e1 = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
                    End If
                    imabenBit2 = New Bitmap(Imagen1)
                    imagenBit = New Bitmap(CType(imabenBit2.Width * e1, Integer), CType(imabenBit2.Height * e1, Integer))
                    g = Graphics.FromImage(imagenBit)

                    g.DrawImage(imabenBit2, 0, 0, CType(imagenBit.Width + 1, Integer), CType(imagenBit.Height + 1, Integer))


                    Dim Anterior As Image = Imagen.Image
                    Imagen.Image = CType(imagenBit, Image)
                    ' The previous image is disposed only after the box stops showing it.
                    If Anterior IsNot Nothing AndAlso Anterior Is ImagenEscalada Then Anterior.Dispose()
                    ImagenEscalada = imagenBit

                    Imagen.Show()
                Catch ex As Exception

                    MsgBox("Error cargando la imagen seleccionada." & vbNewLine & _
                                    "Verifique que el archivo sea una imagen válida", _
                                    MsgBoxStyle.Critical)
                    ' After a failed load, neither a picture nor a full-size image is left.
                    Imagen.Image = Nothing
                    Imagen1 = Nothing
                Finally
                    ' Either may still be Nothing if the exception came before it was created.
                    If g IsNot Nothing Then g.Dispose()
                    If imabenBit2 IsNot Nothing Then imabenBit2.Dispose()
                End Try

                ' Cleared so the next browse starts without a preselected file.
                AbrirImagen.FileName = ""
            End If
        End If
    End Sub

    Private Sub btnBorrarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarImagen.Click
        Imagen1 = Nothing
        Imagen.Image = Nothing
    End Sub
End Class
