' Lets the user load an image from disk into pictureBox1, store it as JPEG bytes in the
' ImagenesArt table under the fixed article code "000001", read it back into the picture box, or
' write it to a fixed file path. The picture box image is the state the buttons share: loading and
' reading set it, while both save buttons read it. Saving to the database opens and closes the
' shared Comun.Conexion itself.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Public Class frmImpresiones

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub frmImpresiones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim memoryData As New MemoryStream
        Dim sqlComando As SqlCommand
        Dim arrImageData As Byte()
        Dim sqlParam As SqlParameter
        Dim sqlParam2 As SqlParameter

        Try
            ' If no image is loaded, Save throws and the catch shows the error message.
            Me.pictureBox1.Image.Save(memoryData, ImageFormat.Jpeg)
            ' The upper bound is Length - 1 so the array holds exactly Length bytes; a 5000-byte
            ' stream gives indexes 0 to 4999.
            ReDim arrImageData(CInt(memoryData.Length - 1))
            ' Save leaves the position at the end, so without this rewind Read would copy no
            ' bytes.
            memoryData.Position = 0
            memoryData.Read(arrImageData, 0, CInt(memoryData.Length))

            'Guardarmos la foto
            EjecutaSQL("delete from ImagenesArt")
            sqlComando = New SqlCommand("INSERT INTO ImagenesArt (CodArticulo,Imagen) VALUES (@CodArticulo,@Imagen)", Comun.Conexion)

            sqlParam = New SqlParameter("@CodArticulo", SqlDbType.Char, 6)
            sqlParam2 = New SqlParameter("@Imagen", SqlDbType.Image)
            sqlParam2.Value = arrImageData
            sqlParam.Value = "000001"

            ' SqlClient matches parameters by name, so the order they are added in does not
            ' matter.
            sqlComando.Parameters.Add(sqlParam2)
            sqlComando.Parameters.Add(sqlParam)
            Comun.Conexion.Open()
            sqlComando.ExecuteNonQuery()
            Comun.Conexion.Close()

        Catch ex As Exception
            MsgBox("Error guardando imagen en la base de datos", MsgBoxStyle.Critical)
        Finally
            ' This also runs on failure, so the connection is closed even if Open or
            ' ExecuteNonQuery threw.
            Comun.Conexion.Close()
        End Try
    End Sub

    Private Sub btnCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargar.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' Files that are not valid images make the Bitmap constructor throw, which is
                ' reported below.
                Me.pictureBox1.Image = New Bitmap(OpenFileDialog1.FileName)
            Catch ex As Exception
                MsgBox("No se ha podido cargar la imagen seleccionada", MsgBoxStyle.Information)
            End Try
        End If

    End Sub

    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        Dim DSImagen As New DataSet

        ' Reads back the same fixed code that btnGuardar_Click stores.
        ConsultaSQL("SELECT * FROM ImagenesArt where codarticulo= '000001'", DSImagen, 20)

        ' With no matching row nothing happens and the current image stays.
        If DSImagen.Tables(0).Rows.Count > 0 Then
            Windows.Forms.Application.DoEvents()
            '--------------------
            Try
                Dim UpBound As Integer
                Dim ImageData As Byte()
                ImageData = Nothing
                ' A null Imagen value makes this cast fail, which the catch reports.
                ImageData = CType(DSImagen.Tables(0).Rows(0)("Imagen"), Byte())
                UpBound = Nothing
                UpBound = ImageData.GetUpperBound(0)

                ' The stream is not closed because an image created with Image.FromStream needs
                ' its stream for as long as the image is used.
                Dim OleStream As New IO.MemoryStream(ImageData)
                Me.pictureBox1.Image = Image.FromStream(OleStream)

            Catch ex As Exception
                MsgBox("No se ha podido cargar la imagen del articulo", MsgBoxStyle.Information)
            End Try

        End If

    End Sub

    Private Sub btnGuardarArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarArchivo.Click
        If Me.pictureBox1.Image Is Nothing Then Exit Sub

        Dim f1 As FileStream = Nothing
        Try
            ' FileMode.Create overwrites any existing file at this path.
            f1 = New FileStream("c:\imagenX.jpg", FileMode.Create, FileAccess.Write)
            Me.pictureBox1.Image.Save(f1, ImageFormat.Jpeg)
        Catch ex As Exception
            MsgBox("Error guardando imagen en el archivo", MsgBoxStyle.Critical)
        Finally
            ' f1 stays Nothing when the FileStream constructor itself failed.
            If f1 IsNot Nothing Then f1.Close()
        End Try

    End Sub
End Class
