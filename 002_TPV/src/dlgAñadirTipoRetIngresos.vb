''' <summary>
''' Recoge un tipo de retención de ingresos (IRPF) para dlgTiposRetencionesIngresos, que lo guarda.
''' Aceptar queda a True sólo si pasa las comprobaciones.
''' </summary>
Public Class dlgAñadirTipoRetIngresos
    Public Aceptar As Boolean

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If RTrim(Me.txtDescripcion.Text) = "" Then
            MsgBox("La descripción del tipo de retención no puede estar en blanco", MsgBoxStyle.Exclamation)
            SetFocus2(Me.txtDescripcion)
            Exit Sub
        End If

        ' En blanco se guarda como 0; cualquier otro texto tiene que ser un número.
        If Me.txtIRPF.Text <> "" And Not IsNumeric(Me.txtIRPF.Text) Then
            MsgBox("El valor de retención introducido no es un número válido", MsgBoxStyle.Exclamation)
            SetFocus2(Me.txtIRPF)
            Exit Sub
        End If

        If Len(txtSubCuenta.Text) <> 0 And Len(txtSubCuenta.Text) <> DigitosSubCuenta Then
            MsgBox("La subcuenta de retención debe tener " & DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            SetFocus2(txtSubCuenta)
            Exit Sub
        End If

        Aceptar = True
        Me.Close()
    End Sub

    Private Sub dlgAñadirTipoRetIngresos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Sub txtIRPF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIRPF.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtSubCuenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
End Class
