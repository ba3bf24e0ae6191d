''' <summary>
''' Closes the form when the cancel button is clicked or the Escape key is released.
''' </summary>
Public Class dlgUltimaVentaPubs

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgUltimaVentaPubs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Escape is handled on key release, so the form closes only after the key comes up.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
