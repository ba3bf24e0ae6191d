''' <summary>
''' Elige el intervalo en que dlgVerCitas reparte las citas del día. Lo guarda en el registro
''' (DiscoTPV\VISTAAGENDA, valor Vista), de donde lo lee dlgVerCitas.LeerRegistro al volver con OK.
''' </summary>
Public Class dlgConfigVistaAgenda

    Private Sub dlgConfigVistaAgenda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim key As Microsoft.Win32.RegistryKey
        key = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VISTAAGENDA")
        cmbVista.SelectedIndex = Math.Max(cmbVista.FindStringExact(key.GetValue("Vista", "CUARTOS DE HORA")), 0)
        key.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim key As Microsoft.Win32.RegistryKey
        key = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VISTAAGENDA")
        key.SetValue("Vista", cmbVista.Text)
        key.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
