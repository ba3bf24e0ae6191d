''' <summary>
''' Elige con qué formato de etiqueta se imprime cuando hay varios: el que llama llena
''' cmbFormatoEtiq y lee su texto si el diálogo se cierra con OK.
''' </summary>
Public Class dlgImprFormEtiq

    Private Sub dlgImprFormEtiq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cmbFormatoEtiq.SelectedIndex < 0 And cmbFormatoEtiq.Items.Count > 0 Then cmbFormatoEtiq.SelectedIndex = 0
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If cmbFormatoEtiq.SelectedIndex < 0 Then
            MsgBox("Seleccione el formato de etiqueta", MsgBoxStyle.Exclamation)
            SetFocus2(cmbFormatoEtiq)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
