''' <summary>
''' Descuento de un ticket. El que llama pone Descuento (%), Total (el total sin descuento) y
''' TotalDescuento (el total con el descuento actual); con OK, Descuento y Total traen el nuevo
''' descuento y el total que resulta. Cambiar uno de los dos recalcula el otro. frmVenta oculta
''' txtTotal y Label2 y sólo pide el descuento.
''' (dlgModificarDto2 es otra pantalla: reparte el descuento sobre un total pendiente y no devuelve Total.)
''' </summary>
Public Class dlgModificarDto
    Public Descuento As Double
    Public Total As Double
    Public TotalDescuento As Double
    ''' <summary>Mientras es False, los TextChanged no recalculan (carga y cambios de un cuadro desde el otro).</summary>
    Private Recalcular As Boolean

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        If Recalcular = False Then Exit Sub
        Recalcular = False
        ModuloComun.FormatoTextBox(sender, 5)
        ' 100,00 con un 10 % dan 90,00.
        txtTotal.Text = Format(Total - Total * TextoNumerico(txtDescuento.Text, "0", -1) / 100, "0.00")
        Recalcular = True
    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        If Recalcular = False Then Exit Sub
        Recalcular = False
        ModuloComun.FormatoTextBox(sender, 5)
        ' 90,00 sobre 100,00 es un 10 % de descuento.
        If Total <> 0 Then txtDescuento.Text = Format(100 - TextoNumerico(txtTotal.Text, "0", -1) * 100 / Total, "0.000")
        Recalcular = True
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Descuento = TextoNumerico(txtDescuento.Text, "0", -1)
        Total = TextoNumerico(txtTotal.Text, "0", -1)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgModificarDto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Recalcular = False
        txtDescuento.Text = Format(Descuento, "0.00")
        txtTotal.Text = Format(TotalDescuento, "0.00")
        txtDescuento.SelectAll()
        Recalcular = True
    End Sub

    Private Sub dlgModificarDto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                btnCancelar.PerformClick()
            Case Keys.Enter
                ' Intro en el descuento pasa al total si se ve; en otro caso acepta.
                If Me.ActiveControl Is txtDescuento And txtTotal.Visible Then
                    SendEnter(Me)
                Else
                    btnAceptar.PerformClick()
                End If
        End Select
    End Sub
End Class
