''' <summary>
''' Lets the user edit a ticket's percentage discount and the resulting pending amount, keeping the
''' two in step. The caller sets Total, Pendiente and Descuento before showing the dialog. Load
''' fills the boxes, and each TextChanged handler recomputes the other box and the discounted-total
''' label. Aceptar writes Descuento and Pendiente back and returns OK. The Bloq flag stops each
''' handler's own writes from setting off the other handler.
''' </summary>
Public Class dlgModificarDto2
    Public Descuento As Double
    Public Total As Double ' ES EL PRECIO DEL TICKET.
    Public Pendiente As Double
    ''' <summary>
    ''' Recalculation runs only while this is True; Load and each handler clear it while writing to
    ''' the boxes, so those changes start no recalculation loop.
    ''' </summary>
    Private Bloq As Boolean

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        If Bloq = False Then Exit Sub
        Bloq = False
        Dim Resultado, DescuentoTemp, TotalTicketTemp As Double
        ModuloComun.FormatoTextBox(sender, 5)
        'DESCUENTO.
        DescuentoTemp = IIf(txtDescuento.Text = "", 0, txtDescuento.Text)
        'CALCULOS CON EL DESCUENTO.
        Resultado = Total - ((Total * DescuentoTemp) / 100)
        lbTotal.Text = Format(Resultado, "0.00")
        'TOTAL TICKET EN TEXTBOX
        TotalTicketTemp = Pendiente - Total + Resultado
        txtTotal.Text = Format(TotalTicketTemp, "0.00")
        Bloq = True
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If txtDescuento.Text <> "" AndAlso CDbl(txtDescuento.Text) < 0 Then
            MsgBox("El descuento no puede ser negativo", MsgBoxStyle.Information)
            txtDescuento.SelectAll()
            txtDescuento.Focus()
            Exit Sub
        ElseIf txtTotal.Text <> "" AndAlso CDbl(txtTotal.Text) < 0 Then
            MsgBox("El total del ticket no puede ser negativo", MsgBoxStyle.Information)
            txtTotal.SelectAll()
            txtTotal.Focus()
            Exit Sub
        End If
        ' Pendiente is overwritten only here, so both handlers compute from the value the caller
        ' passed in; Total is never changed.
        Descuento = IIf(txtDescuento.Text = "", 0, txtDescuento.Text)
        Pendiente = IIf(txtTotal.Text = "", 0, txtTotal.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dlgPendienteTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Bloq = False
        txtDescuento.Text = Format(Descuento, "0.00")
        txtTotal.Text = Format(Pendiente, "0.00")
        lbTotal.Text = Format(Total, "0.00")
        txtDescuento.SelectAll()
        Bloq = True
    End Sub

    Private Sub dlgPendienteTicket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                btnCancelar.PerformClick()
                Exit Sub
            Case Keys.Enter ' O INTRO
                ' Enter calls SendEnter when txtTotal is visible and not focused; every other case
                ' accepts.
                If (Me.ActiveControl.Name <> "txtTotal") And txtTotal.Visible Then
                    SendEnter(Me)
                ElseIf (Me.ActiveControl.Name <> "txtDescuento") And txtTotal.Visible = False Then
                    btnAceptar.PerformClick()
                Else
                    btnAceptar.PerformClick()
                End If
                Exit Sub
        End Select

    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        If Bloq = False Then Exit Sub
        Bloq = False
        Dim Dto, PendienteTxt, TotalTicketTemp As Double
        ModuloComun.FormatoTextBox(sender, 5)
        'CALCULOS CON EL DESCUENTO.
        PendienteTxt = IIf(txtTotal.Text = "", 0, txtTotal.Text)
        ' This reverses txtDescuento_TextChanged: typing 75 with Pendiente 80 and Total 50 gives a
        ' ticket of 45, so the discount is 100 - 90 = 10.
        TotalTicketTemp = PendienteTxt - Pendiente + Total
        ' A Total of zero leaves the discount at zero.
        If Total <> 0 Then Dto = 100 - ((TotalTicketTemp / Total) * 100)
        txtDescuento.Text = Format(Dto, "0.000")
        lbTotal.Text = Format(TotalTicketTemp, "0.00")
        Bloq = True
    End Sub
End Class
