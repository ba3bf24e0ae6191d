' Stands in for the program's webcam class iCam, which wrapped avicap32.dll (Windows video capture). There is no
' camera here: the stand-in camera starts and stops, and its frames are blank placeholder images.
Imports System.Drawing
Imports System.Windows.Forms

Namespace TPV
    Public Class iCam
        Public iRunning As Boolean
        Public FPS As Integer ' no video stream, so no frames per second

        Public Sub initCam(ByVal hwnd As Integer)
            iRunning = True
        End Sub

        Public Sub closeCam()
            iRunning = False
        End Sub

        Public Function copyFrame(ByVal src As PictureBox, ByVal rect As RectangleF) As Image
            Dim Fotograma As New Bitmap(CInt(rect.Width), CInt(rect.Height))
            Using g As Graphics = Graphics.FromImage(Fotograma)
                g.Clear(Color.Gray)
            End Using
            Return Fotograma
        End Function
    End Class
End Namespace
