''' <summary>
''' Dialog where the amount handed over for a ticket is entered in txtEntrega and the remaining
''' balance against lblTotal is shown. lblTotal must already hold the total when the form loads,
''' since Load recalculates at once. Every edit reformats the box and recalculates. OK is refused
''' while the amount covers the whole total.
''' </summary>
Public Class dlgPendienteTicket


    Private Sub txtEntrega_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrega.TextChanged
        ' The box is formatted before Calcular runs, so the calculation reads the reformatted
        ' text.
        ModuloComun.FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Total, Entregado As Double

        Total = TextoNumerico(lblTotal.Text, "0", -1)
        Entregado = TextoNumerico(txtEntrega.Text, "0", -1)

        ' Equal counts as fully paid. With a total of 10.00, an entry of 10.00 is rejected, while
        ' 9.99 is accepted and leaves 0.01 pending.
        If Total <= Entregado Then
            MsgBox("La cantidad entregada puede cobrar todo el ticket, si es así realice la venta directamente", MsgBoxStyle.Information)

            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Calcular()
        Dim Pendiente, Total, Entregado As Double

        Total = TextoNumerico(lblTotal.Text, "0", -1)
        Entregado = TextoNumerico(txtEntrega.Text, "0", -1)

        ' Not clamped: an entry above the total shows a negative amount, e.g. 10 - 12 displays
        ' -2.00.
        Pendiente = Total - Entregado

        lblPendiente.Text = Format(Pendiente, "##,###,##0.00")
    End Sub
    Private Sub dlgPendienteTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Before any input the pending amount equals the full total.
        Calcular()
    End Sub
    Private Sub dlgPendienteTicket_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Enter and Escape reuse the button handlers, so the keyboard path gets the same
        ' validation and DialogResult.
        If e.KeyCode = Keys.Enter Then btnAceptar.PerformClick()
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
