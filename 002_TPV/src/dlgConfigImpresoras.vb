' Lets the user pick the printers for reports, tickets, kitchen and labels, and persists the
' choices under the current user's registry. On load the four printer combos are filled from the
' installed printers, then LeerRegistro selects the stored names, falling back to the first entry.
' Accepting validates the required combos, and GuardarRegistro writes them to the registry and
' copies them into ImpresorasDef, so the running program sees the new printers without rereading
' the registry.
Imports Microsoft.Win32
Imports System.Drawing.Printing

Public Class dlgConfigImpresoras

    Private Sub dlgConfigImpresoras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Impresora As String
        CambiarEstilo(Me)

        ' With VersionTPV 3 the kitchen printer is shown and the label group is hidden; any other
        ' version shows the reverse.
        If VersionTPV = 3 Then
            gbEtiquetas.Visible = False
            PanelCocina.Visible = True
        Else
            gbEtiquetas.Visible = True
            PanelCocina.Visible = False
        End If

        ' cmbPuertoEtiq is not filled here, so its port items must come from the form itself.
        For Each Impresora In PrinterSettings.InstalledPrinters
            cmbInformes.Items.Add(Impresora)
            cmbTickets.Items.Add(Impresora)
            cmbImpresoraEtiq.Items.Add(Impresora)
            cmbCocina.Items.Add(Impresora)
        Next

        ' Must run after the combos are filled, or FindStringExact would find nothing and every
        ' selection would fall back.
        LeerRegistro()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub LeerRegistro()

        Dim rK As RegistryKey

        ' The key is opened writable and created when missing, so the first run finds an empty key
        ' and every value takes its default.
        rK = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)

        If rK Is Nothing Then
            rK = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        End If

        If Not rK Is Nothing Then
            ' FindStringExact returns -1 for a printer that is no longer installed, which clears
            ' the selection until the fallback below picks index 0.
            cmbInformes.SelectedIndex = cmbInformes.FindStringExact(rK.GetValue("Informes", ""))
            cmbTickets.SelectedIndex = cmbTickets.FindStringExact(rK.GetValue("Tickets", ""))
            cmbCocina.SelectedIndex = cmbCocina.FindStringExact(rK.GetValue("Cocina", ""))
            cmbImpresoraEtiq.SelectedIndex = cmbImpresoraEtiq.FindStringExact(rK.GetValue("ImpresoraEtiq", ""))
            cmbPuertoEtiq.SelectedIndex = cmbPuertoEtiq.FindStringExact(rK.GetValue("PuertoEtiq", "LPT1"))
            ' Forcing True first means a stored False is always a change, so
            ' opPuerto_CheckedChanged fires and swaps the panels.
            opPuerto.Checked = True
            ' IndPuerto is missing on first run, so the default True selects port mode.
            opPuerto.Checked = CBool(rK.GetValue("IndPuerto", True))
            opImpresora.Checked = Not CBool(rK.GetValue("IndPuerto", True))

            If cmbInformes.Items.Count > 0 And cmbInformes.SelectedIndex < 0 Then
                cmbInformes.SelectedIndex = 0
            End If
            If cmbTickets.Items.Count > 0 And cmbTickets.SelectedIndex < 0 Then
                cmbTickets.SelectedIndex = 0
            End If
            If cmbCocina.Items.Count > 0 And cmbCocina.SelectedIndex < 0 Then
                cmbCocina.SelectedIndex = 0
            End If
            If cmbImpresoraEtiq.Items.Count > 0 And cmbImpresoraEtiq.SelectedIndex < 0 Then
                cmbImpresoraEtiq.SelectedIndex = 0
            End If
            If cmbPuertoEtiq.Items.Count > 0 And cmbPuertoEtiq.SelectedIndex < 0 Then
                cmbPuertoEtiq.SelectedIndex = 0
            End If
        End If

        rK.Close()

    End Sub

    Private Sub GuardarRegistro()

        Dim rK As RegistryKey

        rK = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)

        If rK Is Nothing Then
            rK = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        End If

        If Not rK Is Nothing Then
            rK.SetValue("Informes", cmbInformes.Text)
            rK.SetValue("Tickets", cmbTickets.Text)
            rK.SetValue("Cocina", cmbCocina.Text)
            rK.SetValue("ImpresoraEtiq", cmbImpresoraEtiq.Text)
            rK.SetValue("PuertoEtiq", cmbPuertoEtiq.Text)
            ' The Boolean is stored as text and read back through CBool in LeerRegistro.
            rK.SetValue("IndPuerto", opPuerto.Checked)
            rK.Close()
            ' ImpresorasDef is updated only after the registry write, keeping both in step.
            ImpresorasDef.Informes = cmbInformes.Text
            ImpresorasDef.Tickets = cmbTickets.Text
            ImpresorasDef.Cocina = cmbCocina.Text
            ImpresorasDef.ImpresoraEtiq = cmbImpresoraEtiq.Text
            ImpresorasDef.PuertoEtiq = cmbPuertoEtiq.Text
            ImpresorasDef.IndPuerto = opPuerto.Checked
        End If

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Checks run in order and stop at the first empty combo, focusing it; the label printer
        ' and port are never checked.
        If cmbInformes.SelectedIndex < 0 Then
            MsgBox("Seleccione una impresora válida para imprimir informes", vbExclamation)
            Call SetFocus2(cmbInformes)
        ElseIf cmbTickets.SelectedIndex < 0 Then
            MsgBox("Seleccione una impresora válida para imprimir tickets", vbExclamation)
            Call SetFocus2(cmbTickets)
        ElseIf VersionTPV = 3 AndAlso cmbCocina.SelectedIndex < 0 Then
            MsgBox("Seleccione una impresora válida para imprimir en cocina", vbExclamation)
            Call SetFocus2(cmbCocina)
        Else
            GuardarRegistro()
            Me.Close()
        End If

    End Sub

    Private Sub dlgConfigImpresoras_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then Call SendEnter(Me)
    End Sub

    Private Sub opPuerto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opPuerto.CheckedChanged
        ' Exactly one of the port and printer panels is visible, following the port option.
        If opPuerto.Checked Then
            PanelPuerto.Visible = True
            PanelImpresora.Visible = False
        Else
            PanelPuerto.Visible = False
            PanelImpresora.Visible = True
        End If
    End Sub

End Class
