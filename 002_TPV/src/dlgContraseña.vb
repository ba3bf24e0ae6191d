''' <summary>
''' Management password. Without PanelVisible it checks the typed password against table Pas
''' (an empty table means no password has been set) and leaves the result in Validado; with
''' PanelVisible it asks for the new password twice and stores it in Pas.
''' </summary>
Public Class dlgContraseña
    Public Validado As Boolean = False
    Public PanelVisible As Boolean = False

    Private Sub dlgContraseña_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PanelNueva.Visible = PanelVisible
        PanelActual.Visible = Not PanelVisible
        If PanelVisible Then SetFocus2(txtNueva) Else SetFocus2(txtContraseña)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Ds As New DataSet
        If PanelVisible Then
            If txtNueva.Text <> txtRepetir.Text Then
                MsgBox("Las contraseñas no coinciden", MsgBoxStyle.Information)
                SetFocus2(txtNueva)
                Exit Sub
            End If
            EjecutaSQL("DELETE FROM Pas", True)
            ConsultaSQL("INSERT INTO Pas (Contraseña) VALUES (@Contraseña)", Ds, New SqlClient.SqlParameter("@Contraseña", txtNueva.Text))
        Else
            ConsultaSQL("SELECT Contraseña FROM Pas", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                Validado = (ExtraeCampo(Ds.Tables(0).Rows(0).Item("Contraseña"), "") = txtContraseña.Text)
            Else
                Validado = True
            End If
            If Not Validado Then
                MsgBox("Contraseña incorrecta", MsgBoxStyle.Critical)
                SetFocus2(txtContraseña)
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgContraseña_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
