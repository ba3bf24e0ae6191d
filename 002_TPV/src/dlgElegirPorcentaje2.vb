''' <summary>
''' Asks the user for a percentage and exposes the result through the public Porcentaje and Ok
''' fields once the dialog closes.
''' </summary>
Public Class dlgElegirPorcentaje2

    Public Porcentaje As Double

    Public Ok As Boolean

    Private Sub txtEfectivo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If txtPorcentaje.Text = "" Then
            MsgBox("Debe elegir un porcentaje", MsgBoxStyle.Exclamation)
            txtPorcentaje.Focus()
        Else
            Ok = True
            ' CDbl follows the current culture's number format; FormatoTextBox is applied on every
            ' text change first.
            Porcentaje = CDbl(txtPorcentaje.Text)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Ok = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape cancels through the same path as the Cancelar button, and Enter is passed to
    ''' SendEnter.
    ''' </summary>
    Private Sub dlgElegirPorcentaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        Else
            If e.KeyCode = Keys.Enter Then
                SendEnter(Me)
            End If
        End If
    End Sub

End Class
