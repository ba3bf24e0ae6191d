''' <summary>
''' Dialog that collects a family number, a description and an optional picture, checks them against
''' the Familias table, and reports the outcome to its caller through public fields. Pressing accept
''' runs each check in turn and stops at the first failure. Only when all checks pass does it set
''' Aceptar to True and close. After closing, the caller reads Aceptar and, for the picture,
''' Imagen1, the full-size image. The picture box shows only a scaled copy, which the dialog tracks
''' so it can dispose it.
''' </summary>
Public Class dlgAñadirFamilia

    ''' <summary>
    ''' Stays False unless accept passes every check, so closing the window any other way reads as
    ''' cancelled.
    ''' </summary>
    Public Aceptar As Boolean = False
    Public Modificar As Boolean
    ''' <summary>
    ''' Full-size image to be saved, or Nothing when the picture was removed or failed to load.
    ''' </summary>
    Public Imagen1 As Image
    ''' <summary>
    ''' The scaled bitmap this dialog created, kept so that only this copy is disposed when
    ''' replaced.
    ''' </summary>
    Private ImagenEscalada As Image

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim Ds As New DataSet

        If Trim(txtFamilia.Text) = "" Then
            MsgBox("La descripción de familia no puede estar en blanco. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtFamilia)
            Exit Sub
        End If

        ' Counts characters only, so exactly four are required.
        If Len(txtNFamilia.Text) <> 4 Then
            MsgBox("El Nº de familia debe tener 4 digitos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtNFamilia)
            Exit Sub
        End If

        ' An empty Tag marks a new family, whose code must not exist yet. Otherwise this check is
        ' skipped.
        If txtNFamilia.Tag = "" Then
            ConsultaSQL("SELECT Familia FROM Familias WHERE Codigo='" & Replace(txtNFamilia.Text, "'", "''") & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                MsgBox("El Nº de familia ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
                SetFocus2(txtNFamilia)
                Exit Sub
            End If
        End If

        ' Descriptions must be unique regardless of case. Excluding the current code lets an
        ' edited family keep its own description.
        ConsultaSQL("SELECT Familia FROM Familias WHERE UPPER(Familia)=UPPER('" & Replace(txtFamilia.Text, "'", "''") & "') AND Codigo<>'" & Replace(txtNFamilia.Text, "'", "''") & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción de familia ya existe en la base de datos. No se ha podido guardar", MsgBoxStyle.Exclamation)
            SetFocus2(txtFamilia)
            Exit Sub
        End If

        Aceptar = True
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtFamilia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFamilia.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirFamilia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Starts from the picture already shown, so accepting without browsing keeps it.
        Imagen1 = Imagen.Image
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        If AbrirImagen.ShowDialog() = DialogResult.OK Then
            If AbrirImagen.FileName = "" Then Exit Sub
            Try
                Imagen1 = Image.FromFile(AbrirImagen.FileName)

                Dim Zoom As Single
                ' Takes the smaller ratio so the image fits both sides and keeps its shape. For
                ' example, a 100x200 box and a 400x400 image give 0.25 and 0.5, so 0.25 yields
                ' 100x100.
                If Imagen.Height / Imagen1.Height < Imagen.Width / Imagen1.Width Then
                    Zoom = Single.Parse(CStr(Imagen.Height / Imagen1.Height))
                Else
                    Zoom = Single.Parse(CStr(Imagen.Width / Imagen1.Width))
                End If

                Dim Bmp1 As Bitmap, Bmp2 As Bitmap, Graf As System.Drawing.Graphics
                Bmp1 = New Bitmap(Imagen1)
                Bmp2 = New Bitmap(CInt(Bmp1.Width * Zoom), CInt(Bmp1.Height * Zoom))
                Graf = Graphics.FromImage(Bmp2)
                Graf.DrawImage(Bmp1, 0, 0, Bmp2.Width + 1, Bmp2.Height + 1)
                Graf.Dispose()
                Bmp1.Dispose()
                Dim Anterior As Image = Imagen.Image
                Imagen.Image = Bmp2
                ' Disposes the old image only if it is this dialog's own scaled copy, never the
                ' one it started with.
                If Anterior IsNot Nothing AndAlso Anterior Is ImagenEscalada Then Anterior.Dispose()
                ImagenEscalada = Bmp2
                Imagen.Show()
            Catch ex As Exception
                MsgBox("Error cargando la imagen seleccionada." & vbCrLf & _
                "Verifique que el archivo sea una imagen válida", MsgBoxStyle.Critical)
                ' On failure both fields are cleared, leaving the family without a picture.
                Imagen.Image = Nothing
                Imagen1 = Nothing
            End Try
            AbrirImagen.FileName = ""
        End If
    End Sub

    Private Sub btnBorrarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarImagen.Click
        Imagen1 = Nothing
        Imagen.Image = Nothing
    End Sub

    Private Sub txtNFamilia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNFamilia.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

End Class
