''' <summary>
''' Dialog that confirms a new closing balance typed into txtSaldo against the current balance shown
''' in lbSaldo. OK is allowed only when the entered value does not exceed the current one. Enter and
''' Escape trigger the same accept and cancel paths as the buttons.
''' </summary>
Public Class dlgSaldoCierre


    Private Sub txtEntrega_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaldo.TextChanged
        ' Only formats the input; nothing is recomputed while typing, and the comparison happens
        ' on accept.
        ModuloComun.FormatoTextBox(sender, 6)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Saldo, SaldoIngresado As Double

        Saldo = TextoNumerico(lbSaldo.Text, "0", -1)
        SaldoIngresado = TextoNumerico(txtSaldo.Text, "0", -1)

        ' Equal values pass. With a current balance of 50.00, an entry of 50.00 is accepted, while
        ' 50.01 is rejected and the dialog stays open.
        If Saldo < SaldoIngresado Then
            MsgBox("El nuevo saldo no puede ser superior al existente", MsgBoxStyle.Information)

            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub dlgPendienteTicket_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
