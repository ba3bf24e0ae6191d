''' <summary>
''' Validates a purchase VAT type entered in the dialog and reports the outcome through Aceptar
''' instead of saving anything itself. OK checks fields in order: description, rate, both optional
''' subaccounts, then two database duplicate checks, stopping at the first failure with a message
''' and focus on the offending box. Codigo is excluded from both duplicate queries, so a record
''' being edited never clashes with itself.
''' </summary>
Public Class dlgAñadirTipoIVACompra
    Public Aceptar As Boolean
    Public Codigo As String

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Marks the dialog as not accepted, so a caller reading Aceptar after it closes discards
        ' the input.
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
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

        ' An empty subaccount is allowed; otherwise its length must equal DigitosSubCuenta
        ' exactly, e.g. with 10 digits required a 4-character entry is rejected.
        If Len(txtSubCuenta.Text) <> 0 And Len(txtSubCuenta.Text) <> DigitosSubCuenta Then
            MsgBox("La subcuenta de IVA debe tener " & DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            SetFocus2(txtSubCuenta)
            Exit Sub
        End If

        If Len(txtSubcuentaRecargo.Text) <> 0 And Len(txtSubcuentaRecargo.Text) <> DigitosSubCuenta Then
            MsgBox("La subcuenta de Recargo debe tener " & DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            SetFocus2(txtSubcuentaRecargo)
            Exit Sub
        End If

        Dim dts As New DataSet

        ' Single quotes are doubled so a description containing an apostrophe stays inside the SQL
        ' string literal.
        ConsultaSQL("SELECT Codigo FROM TiposIVACompras WHERE Descripcion = '" & Replace(Me.txtDescripcion.Text, "'", "''") & "' AND Codigo <> '" & Replace(Codigo, "'", "''") & "'", dts)

        If dts.Tables(0).Rows.Count > 0 Then
            MsgBox("La descripción del tipo de iva introducido ya se emplea en otro tipo de iva de compra", MsgBoxStyle.Exclamation)
            SetFocus2(txtDescripcion)
            Exit Sub
        End If

        ' A blank or non-numeric surcharge is compared as 0, so a rate entered without surcharge
        ' clashes with an existing row of the same rate and zero surcharge.
        ConsultaSQL("SELECT Codigo FROM TiposIVACompras WHERE Valor='" & Str(CDbl(Me.txtIVA.Text)) & "' and Recargo='" & Str(CDbl(IIf(IsNumeric(Me.txtRecargo.Text), Me.txtRecargo.Text, "0"))) & "' AND Codigo <> '" & Replace(Codigo, "'", "''") & "'", dts)

        If dts.Tables(0).Rows.Count > 0 Then
            MsgBox("Existe un Tipo de IVA con el mismo valor de IVA y Recargo", MsgBoxStyle.Exclamation)
            SetFocus2(Me.txtIVA)
            Exit Sub
        End If

        ' Reached only when every check above has passed.
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub dlgAñadirTipoGasto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        FormatoTextBox(Me.txtDescripcion.Text, 55)
    End Sub

    Private Sub txtIVA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIVA.TextChanged
        FormatoTextBox(Me.txtIVA, 5)
    End Sub

    Private Sub txtRecargo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecargo.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtSubCuenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtSubcuentaRecargo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubcuentaRecargo.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
End Class
