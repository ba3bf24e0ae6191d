' Stands in for the program's TPV.SendFileTo.MAPI class, which sent mail through Simple MAPI (MAPI32.DLL, Windows).
' There is no mail client here: each message is kept in a folder of its own under $TPV_CORREO (default ~/TPV/correo),
' holding mensaje.txt (subject and body) and a copy of each attachment.
Imports System.Collections.Generic
Imports System.IO

Namespace TPV.SendFileTo
    Public Class MAPI
        Private Adjuntos As New List(Of String)

        Public Sub AddAttachment(ByVal strAttachmentFileName As String)
            Adjuntos.Add(strAttachmentFileName)
        End Sub

        Public Sub SendMailPopup(ByVal strSubject As String, ByVal strBody As String)
            Dim Carpeta As String = Environment.GetEnvironmentVariable("TPV_CORREO")
            If String.IsNullOrEmpty(Carpeta) Then Carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "TPV/correo")
            Carpeta = Path.Combine(Carpeta, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff"))
            Directory.CreateDirectory(Carpeta)
            File.WriteAllText(Path.Combine(Carpeta, "mensaje.txt"), "Asunto: " & strSubject & vbLf & vbLf & strBody & vbLf)
            For Each Adjunto As String In Adjuntos
                File.Copy(Adjunto, Path.Combine(Carpeta, Path.GetFileName(Adjunto)))
            Next
        End Sub
    End Class
End Namespace
