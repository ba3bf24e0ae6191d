''' <summary>
''' Recoge un tipo de IVA de ventas para dlgTiposIVA, que lo guarda. Codigo es el del tipo que se
''' modifica ("-1" al añadir); Aceptar queda a True sólo si pasa las comprobaciones.
''' </summary>
Public Class dlgAñadirTipoIVA
    Public Aceptar As Boolean
    Public Codigo As String

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dts As New DataSet

        If RTrim(Me.txtDescripcion.Text) = "" Then
            MsgBox("La descripción del tipo de iva introducido no puede estar en blanco", MsgBoxStyle.Exclamation)
            SetFocus2(Me.txtDescripcion)
            Exit Sub
        End If

        If Not IsNumeric(Me.txtIVA.Text) Then
            MsgBox("El valor de iva introducido no es un número válido", MsgBoxStyle.Exclamation)
            SetFocus2(Me.txtIVA)
            Exit Sub
        End If

        If Len(txtSubCuenta.Text) <> 0 And Len(txtSubCuenta.Text) <> DigitosSubCuenta Then
            MsgBox("La subcuenta de IVA debe tener " & DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            SetFocus2(txtSubCuenta)
            Exit Sub
        End If

        ConsultaSQL("SELECT Codigo FROM TiposIVA WHERE Descripcion LIKE @Descripcion AND Codigo<>@Codigo", dts, _
                    New SqlClient.SqlParameter("@Descripcion", Me.txtDescripcion.Text), New SqlClient.SqlParameter("@Codigo", Codigo))
        If dts.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción del tipo de iva introducido ya se emplea en otro tipo de iva", MsgBoxStyle.Exclamation)
            SetFocus2(txtDescripcion)
            Exit Sub
        End If

        ' Un recargo en blanco o no numérico cuenta como 0, igual que al guardarlo.
        ConsultaSQL("SELECT Codigo FROM TiposIVA WHERE Valor=@Valor AND Recargo=@Recargo AND Codigo<>@Codigo", dts, _
                    New SqlClient.SqlParameter("@Valor", CDbl(Me.txtIVA.Text)), _
                    New SqlClient.SqlParameter("@Recargo", CDbl(IIf(IsNumeric(Me.txtRecargo.Text), Me.txtRecargo.Text, "0"))), _
                    New SqlClient.SqlParameter("@Codigo", Codigo))
        If dts.Tables(0).Rows.Count > 0 Then
            MsgBox("Existe un Tipo de IVA con el mismo valor de IVA y Recargo", MsgBoxStyle.Exclamation)
            SetFocus2(Me.txtIVA)
            Exit Sub
        End If

        Aceptar = True
        Me.Close()
    End Sub

    Private Sub dlgAñadirTipoIVA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Sub txtIVA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIVA.TextChanged, txtRecargo.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtSubCuenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
End Class
