''' <summary>
''' Settles a sale's amount. The user types the amount handed over, picks cash or a card brand, and
''' can mark the sale as collected, which turns any shortfall into a discount percentage. Each edit
''' of the amount or of the collected box reruns Calcular, which updates the pending and discount
''' displays from lblTotal and txtEntrega. On accept, the public fields Tarjeta, Pago, Imprimir and
''' Descuento carry the choices back to the caller. Keyboard shortcuts drive the same buttons and
''' card options.
''' </summary>
Public Class dlgNuevaEntrega

    Public Tarjeta As String
    Public Pago As Integer
    Public Descuento As Double
    Public Imprimir As Boolean = False

    Private Sub txtEntrega_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntrega.TextChanged
        ' Calcular runs after FormatoTextBox, so it reads the text as that call leaves it.
        FormatoTextBox(sender, 6)
        Calcular()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Total As Double
        Dim Entrega As Double

        Total = TextoNumerico(Me.lblTotal.Text, "0", -1)
        Entrega = TextoNumerico(Me.txtEntrega.Text, "0", -1)

        ' Each checked card option overwrites Tarjeta in turn; if none is checked, Tarjeta keeps
        ' its previous value.
        If opVisa.Checked Then Tarjeta = "VISA"
        If opMaster.Checked Then Tarjeta = "MASTCARD"
        If op6000.Checked Then Tarjeta = "6000"
        If op4B.Checked Then Tarjeta = "4B"
        If opServRed.Checked Then Tarjeta = "SERVRED"
        If opAmex.Checked Then Tarjeta = "AMEX"
        If opOtras.Checked Then Tarjeta = "OTRAS"

        ' Pago is 1 for cash and 2 for any other choice.
        If Me.OpEfectivo.Checked Then Me.Pago = 1 Else Me.Pago = 2
        If Me.ckImprimir.Checked Then Me.Imprimir = True Else Me.Imprimir = False

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Calcular()
        Dim Total As Double
        Dim Entrega As Double

        Total = TextoNumerico(Me.lblTotal.Text, "0", -1)
        Entrega = TextoNumerico(Me.txtEntrega.Text, "0", -1)

        ' Reset so Descuento reports zero unless the shortfall branch below sets it.
        Descuento = 0

        If ckCobrado.Checked = True Then
            If Entrega < Total Then
                lblPendiente.Text = "0.00"
                ' Shortfall as a percentage of the total: with a total of 50 and 40 handed over,
                ' 100 - 4000/50 gives 20.
                Descuento = (100 - ((Entrega * 100) / Total))
                TXTDescuento.Text = Format(Descuento, "##,###,##0.00")
            Else
                lblPendiente.Text = Format(Total - Entrega, "##,###,##0.00")
                TXTDescuento.Text = "0.00"
            End If
        Else
            ' Pending can go negative: with a total of 50 and 60 handed over, it shows -10.00.
            lblPendiente.Text = Format(Total - Entrega, "##,###,##0.00")
            TXTDescuento.Text = "0.00"
        End If

    End Sub

    Private Sub dlgPendienteTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The print box starts from Comun.Ticket.Ticket, but accepting reassigns Imprimir from the
        ' box anyway.
        Me.ckImprimir.Checked = Comun.Ticket.Ticket
        If Comun.Ticket.Ticket = False Then Me.Imprimir = False
        Calcular()
    End Sub

    Private Sub dlgPendienteTicket_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode

            Case Keys.Enter
                Me.btnAceptar.PerformClick()
            Case Keys.Escape
                Me.btnCancelar.PerformClick()
            ' A card key only works while its option is visible, which also needs grTarjetas to be
            ' shown.
            Case Keys.F4
                If opVisa.Visible = True Then Me.opVisa.PerformClick()
            Case Keys.F5
                If opMaster.Visible = True Then Me.opMaster.PerformClick()
            Case Keys.F6
                If op6000.Visible = True Then Me.op6000.PerformClick()
            Case Keys.F7
                If op4B.Visible = True Then Me.op4B.PerformClick()
            Case Keys.F8
                If opServRed.Visible = True Then Me.opServRed.PerformClick()
            Case Keys.F9
                If opAmex.Visible = True Then Me.opAmex.PerformClick()
            Case Keys.F10
                If opOtras.Visible = True Then Me.opOtras.PerformClick()


        End Select
    End Sub

    Private Sub OpEfectivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpEfectivo.CheckedChanged
        Me.grTarjetas.Visible = False
    End Sub

    Private Sub OpTarjeta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpTarjeta.CheckedChanged
        Me.grTarjetas.Visible = True
        ' Switching to card preselects Visa, so a brand is checked from the start.
        Me.opVisa.Checked = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCobrado.CheckedChanged
        ' The discount panel shows only while collected is checked.
        Me.pDescuento.Visible = ckCobrado.Checked
        Calcular()
    End Sub
End Class
