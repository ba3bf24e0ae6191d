''' <summary>
''' Asks for an IAE code in txtIAE and passes each edit to FormatoTextBox with mode 1. Aceptar
''' closes with OK only when the text length equals DigitosSubCuenta; otherwise it shows a message
''' and leaves the dialog open. Cancelar closes with Cancel.
''' </summary>
Public Class dlgIAE

#Region "Código del Formulario"

    Private Sub txtTexto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIAE.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Len(txtIAE.Text) <> DigitosSubCuenta Then
            MsgBox("El IAE debe tener " & DigitosSubCuenta & " digitos.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

End Class
