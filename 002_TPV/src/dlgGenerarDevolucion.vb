''' <summary>
''' Modal dialog for a refund: the cashier types the amount to return against the total shown in
''' lblTotal, and the pending difference is recalculated on every edit. Accepting rejects an amount
''' above the total, then fills Pago, Tarjeta and Imprimir and closes with OK so the caller can read
''' them. Enter and Escape act as accept and cancel.
''' </summary>
Public Class dlgGenerarDevolucion
    Public Pago As Integer
    Public Tarjeta As String
    Public Imprimir As Boolean = False

    Private Sub txtEntrega_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrega.TextChanged
        ' The entry is reformatted as an integer first, so the pending amount follows every
        ' keystroke.
        FormatoTextBox(sender, TipoFormatoTextBox.Entero)
        Calcular()
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        Dim dblImporte As Double
        Dim dblEntrega As Double
        dblImporte = TextoNumerico(Me.lblTotal.Text, "0", -1)
        dblEntrega = TextoNumerico(Me.txtEntrega.Text, "0", -1)
        ' An amount equal to the total is accepted. Only a larger one, such as 60 against 50,
        ' shows the message and keeps the dialog open.
        If dblImporte < dblEntrega Then
            MsgBox("La cantidad a devolver es superior al total de la devolución", MsgBoxStyle.Information, )
            Exit Sub
        End If
        ' Later checks override earlier ones. Tarjeta keeps its previous value when none is
        ' checked, for example when paying in cash.
        If Me.opVisa.Checked = True Then
            Tarjeta = "VISA"
        End If
        If Me.opMaster.Checked = True Then
            Tarjeta = "MASTCARD"
        End If
        If Me.op6000.Checked = True Then
            Tarjeta = "6000"
        End If
        If Me.op4B.Checked = True Then
            Tarjeta = "4B"
        End If
        If Me.opServRed.Checked = True Then
            Tarjeta = "SERVRED"
        End If
        If Me.opAmex.Checked = True Then
            Tarjeta = "AMEX"
        End If
        If Me.opOtras.Checked = True Then
            Tarjeta = "OTRAS"
        End If
        ' Any choice other than OpEfectivo is recorded as TPV.
        If Me.OpEfectivo.Checked = True Then
            Pago = PagoFactura.Efectivo
        Else
            Pago = PagoFactura.TPV
        End If
        If Me.ckImprimir.Checked = True Then
            Imprimir = True
        Else
            Imprimir = False
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Calcular()
        Dim dblImporte, dblEntrega As Double
        dblImporte = TextoNumerico(Me.lblTotal.Text, "0", -1)
        dblEntrega = TextoNumerico(Me.txtEntrega.Text, "0", -1)
        ' For a total of 100 and an entry of 30 the label shows 70.00. It goes negative if the
        ' entry exceeds the total.
        Me.lblPendiente.Text = Format((dblImporte - dblEntrega), "##,###,##0.00")
    End Sub
    Private Sub dlgPendienteTicket_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtEntrega.SelectAll()
        Me.txtEntrega.Focus()
        ' The print checkbox starts from the shared ticket setting.
        Me.ckImprimir.Checked = Comun.Ticket.Ticket
        If Comun.Ticket.Ticket = False Then
            Imprimir = False
        End If
        Calcular()
    End Sub

    Private Sub dlgPendienteTicket_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Return Then
            btnAceptar.PerformClick()
        End If
        If e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        End If
    End Sub

    Private Sub OpEfectivo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpEfectivo.CheckedChanged
        Me.grTarjetas.Visible = False
    End Sub

    Private Sub OpTarjeta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpTarjeta.CheckedChanged
        Me.grTarjetas.Visible = True
        ' Switching to card preselects Visa, so Tarjeta always gets a card name on accept.
        Me.opVisa.Checked = True
    End Sub
End Class
