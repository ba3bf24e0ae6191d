Public Class dlgActivacionyDemo

    Public VersProd As String = ""
    Public CambioLicencia As Boolean = False

    Private Sub btnDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDemo.Click

        'Abrir la selección de la versión demostrativa
        Dim FrmD As New dlgSeleccionarVersionTPV
        FrmD.Owner = Me

        ' Cancelling the demo selection leaves this dialog open.
        If FrmD.ShowDialog = DialogResult.OK Then

            VersionDemostrativa = True

            VersProd = FrmD.ProDis

            Me.Close()

        End If


    End Sub

    Private Sub btnActivar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivar.Click
        'Abrir Ventana
        Dim frm As dlgLicencia
        frm = New dlgLicencia
        frm.CambioLicencia = CambioLicencia 'Enviar el valor del cambio de licencia al obxeto de asignación de licencia
        frm.Owner = Me
        frm.ShowDialog()

        ' Read however the licence dialog was closed; if empty, the closing check decides whether
        ' the application ends.
        VersProd = frm.VersProd

        Me.Close()
    End Sub

    'Cerrar la Aplicación si este formulario se cierra con la pulsación de la cruz
    Private Sub dlgActivacionyDemo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' An empty VersProd means no product was chosen, so End stops the whole application unless
        ' this is a licence change, where only the dialog closes.
        If VersProd = "" Then
            If CambioLicencia = False Then
                End
            Else
                Exit Sub
            End If
        End If

    End Sub

    Private Sub dlgActivacionyDemo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
