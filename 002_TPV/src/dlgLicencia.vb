' Runs a licence activation dialog. On load it fills txtGenerada with a random four-digit code,
' and the user enters the product, customer and activation values. Accept passes all four values
' to Licencia.ReLi. Only if that returns True is the product value stored under the current user's
' registry, copied to VersProd and the shared VersionDemostrativa flag cleared. Cancel ends the
' whole application or just closes the form, depending on CambioLicencia, which the caller sets
' before showing the dialog.
Imports System.Management
Imports Microsoft.Win32

Public Class dlgLicencia
    Dim Licencia As New Controld.Office
    Public VersProd As String
    Public CambioLicencia As Boolean = False
    Private Sub txtActivacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActivacion.TextChanged
        FormatoTextBox(sender, 56)
    End Sub
    Private Sub dlgLicencia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CambiarEstilo(Me)
        txtGenerada.Text = ClaveGenerada()
    End Sub

    Private Sub dlgLicencia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Function ClaveGenerada() As String
        Dim Clave As String = ""
        Dim i As Integer
        Dim x As Integer

        ' Seeds Rnd from the system timer so each load produces a different code.
        Randomize()
        For i = 1 To 4
            ' Rnd returns a value in [0,1), so x is always 48 to 57, the codes of '0' to '9'; e.g.
            ' Rnd 0.73 gives Int(55.3) = 55, which is '7'.
            x = Int((10 * Rnd()) + 48)
            Clave = Clave & Chr(x)
        Next
        ClaveGenerada = UCase(Clave)
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Licencia.ReLi(txtProducto.Text, txtCliente.Text, txtGenerada.Text, txtActivacion.Text) Then
            Dim Key As RegistryKey
            ' Opened writable; if the key is missing it is created, and the value is written only
            ' when a key was obtained, so a registry failure is skipped silently.
            Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VersionProducto", True)
            If Key Is Nothing Then 'Si no exite, la crea
                Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VersionProducto")
            End If
            'Graba si puede...
            If Key IsNot Nothing Then
                Key.SetValue("VersionProducto", txtProducto.Text)
                Key.Close()
            End If
            ' Set only on successful validation, so after a cancel VersProd keeps whatever value
            ' it held before.
            VersProd = txtProducto.Text
            VersionDemostrativa = False
            MsgBox("¡La Aplicación Ha Sido Registrada Satisfactoriamente!", MsgBoxStyle.Information)
            Me.Close()
        Else
            MsgBox("El Nº de Licencia o el Código de activación no son correctos", MsgBoxStyle.Critical)
            SetFocus2(txtProducto)
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Without a licence change in progress, cancelling ends the entire process at once via
        ' End.
        If Not CambioLicencia Then
            End
        Else
            Me.Close()
        End If
    End Sub

    Private Sub txtProducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProducto.TextChanged
        FormatoTextBox(sender, 1)
        ' Reaching four characters moves on as if Enter had been pressed.
        If Len(txtProducto.Text) = 4 Then SendEnter(Me)
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        FormatoTextBox(sender, 57)
        If Len(txtCliente.Text) = 4 Then SendEnter(Me)
    End Sub

    Private Sub lnkRegistro_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRegistro.LinkClicked
        Dim startInfo As New ProcessStartInfo("http://www.tellanex.example/registro")
        startInfo.UseShellExecute = True
        System.Diagnostics.Process.Start(startInfo)
    End Sub

    Private Sub btnPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPegar.Click
        If My.Computer.Clipboard.ContainsText() Then
            ' Replaces the activation text rather than appending to it; the TextChanged handler
            ' then reformats the pasted value.
            txtActivacion.Text = My.Computer.Clipboard.GetText
        End If
    End Sub
End Class
