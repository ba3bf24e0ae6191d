' Shows a live camera preview in picOutput and lets the user capture one frame into the public
' Imagen field, which holds the result after the form closes. Load creates the iCam object and
' passes it picOutput's window handle, and Iniciar repeats that call. Pausar copies the current
' frame into PicImagen and closes the camera, while Parar closes the camera and shows picOutput
' again. While tmrUpdate runs, it writes the frame rate and running state to the status bar.
Option Strict Off
Option Explicit On
Public Class dlgWebCam

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Dim MiCamara As iCam
    Dim ImagenPausa As Image
    ''' <summary>
    ''' Imagen is set only when Capturar runs while the camera is running. If the camera is not
    ''' running, Imagen is reset to Nothing and the form stays open.
    ''' </summary>
    Public Imagen As Image = Nothing
    Private Sub dlgWebCam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.picOutput.SizeMode = PictureBoxSizeMode.StretchImage
            MiCamara = New iCam
            MiCamara.initCam(Me.picOutput.Handle.ToInt32)
        Catch ex As Exception
            ' Any setup failure stops the status updates and closes the form, so Imagen stays
            ' Nothing.
            Me.tmrUpdate.Stop()
            Me.tmrUpdate.Enabled = False
            MsgBox("La camara no está conectada o hay un error en la configuración", MsgBoxStyle.Critical)
            Me.Close()
        End Try
    End Sub
    Private Sub dlgWebCam_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.MiCamara.closeCam()
        Application.DoEvents()
    End Sub
    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        Me.sBar.Text = "Imagenes Por Segundo = " & Me.MiCamara.FPS & "   " & _
                       "Estado Actual = " & CStr(IIf(MiCamara.iRunning, "Activada", "Desactivada"))
    End Sub

    Private Sub btnCapturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapturar.Click
        Me.tmrUpdate.Stop()
        Me.tmrUpdate.Enabled = False
        If Me.MiCamara.iRunning Then
            ' The rectangle covers the whole preview box. For example, a 320x240 box copies from
            ' (0,0) with size 320x240.
            Imagen = Me.MiCamara.copyFrame(Me.picOutput, New RectangleF(0, 0, Me.picOutput.Width, Me.picOutput.Height))
        Else
            MessageBox.Show("La camara debe estar en funcionamiento para capturar una imagen")
            Imagen = Nothing
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub btnIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciar.Click
        Me.tmrUpdate.Enabled = True
        Me.tmrUpdate.Start()
        ' This uses the same handle as Load, so the preview can start again after Pausar or Parar
        ' has closed the camera.
        MiCamara.initCam(Me.picOutput.Handle.ToInt32)
        Me.PicImagen.Visible = False
        Me.picOutput.Visible = True
    End Sub

    Private Sub btnPausar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPausar.Click
        Me.tmrUpdate.Stop()
        Me.tmrUpdate.Enabled = False
        If Me.MiCamara.iRunning Then
            ' The copied frame replaces the live box on screen until Iniciar or Parar is pressed.
            Me.PicImagen.Image = Me.MiCamara.copyFrame(Me.picOutput, New RectangleF(0, 0, Me.picOutput.Width, Me.picOutput.Height))
            Me.PicImagen.Visible = True
            Me.picOutput.Visible = False
            MiCamara.closeCam()
            Application.DoEvents()
            Me.picOutput.Image = ImagenPausa
        Else
            MessageBox.Show("La camara debe estar en funcionamiento para pausar la imagen")
            Imagen = Nothing
            Exit Sub
        End If
    End Sub

    Private Sub btnParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParar.Click
        Me.PicImagen.Visible = False
        Me.picOutput.Visible = True
        Me.MiCamara.closeCam()
    End Sub
End Class
