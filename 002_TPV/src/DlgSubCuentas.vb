''' <summary>
''' A dialog that loads the accounting subaccount codes from the Subcuentas table into text boxes
''' and binds the VAT types (description, rate, subaccount) to a grid through the public dataset
''' dsIvaVentas. On accept, every filled code must be exactly Comun.DigitosSubCuenta characters
''' long, and the first failing field stops the check with a warning. Aceptar and dsIvaVentas are
''' public, so the outcome and the edited grid data remain readable after the form closes.
''' </summary>
Public Class dlgSubCuentas
    Public dsIvaVentas As New DataSet
    Public Aceptar As Boolean = False

    Private Sub dlgSubCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Comun.CambiarEstilo(Me)
        Dim ds As New DataSet

        Me.cSubIvaVentas.ColumnTexto.BorderStyle = BorderStyle.None
        Me.cSubIvaVentas.ColumnTexto.TextAlign = HorizontalAlignment.Left
        Me.cSubIvaVentas.Formato = 1

        ConsultaSQL("SELECT * FROM Subcuentas", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            Dim row As DataRow
            ' Every row is copied into the same text boxes, so if the table holds several rows the
            ' last one wins; with no rows the boxes keep their designer values.
            For Each row In ds.Tables(0).Rows
                Me.txtSubEmitidas.Text = ExtraeCampo(row("SubEmitidas"), "", "dd/MM/yy")
                Me.txtSubRecibidas.Text = ExtraeCampo(row("SubRecibidas"), "", "dd/MM/yy")
                Me.txtSubTicketE.Text = ExtraeCampo(row("SubTicketE"), "", "dd/MM/yy")
                Me.txtSubTicketT.Text = ExtraeCampo(row("SubTicketT"), "", "dd/MM/yy")
                Me.txtSubCierres.Text = ExtraeCampo(row("SubCierres"), "", "dd/MM/yy")
            Next
        End If
        Dim sql As String = "SELECT Descripcion,Valor,Subcuenta FROM TiposIva"
        ' The table name "IvaVentas" is what both the grid binding below and the validation loop
        ' in btnAceptar_Click look up.
        ConsultaSQL3(sql, Me.dsIvaVentas, "IvaVentas")
        Me.dgIVAVentas.SetDataBinding(dsIvaVentas, "IvaVentas")

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Cleared before validation, so a failed check leaves it False with the dialog still open;
        ' it is set True only once every check passes. Cancel resets it to False.
        Me.Aceptar = False

        Me.cSubIvaVentas.ColumnTexto.Hide()

        ' A field may be left empty; otherwise its length must match exactly, e.g. with
        ' DigitosSubCuenta = 8, "4300001" (7 characters) is rejected and "43000001" passes.
        If Me.txtSubEmitidas.Text.Length <> Comun.DigitosSubCuenta And Me.txtSubEmitidas.Text.Length <> 0 Then
            MsgBox("La subcuenta empleada para facturas/tickets emitidos debe tener " _
                   & Comun.DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Me.txtSubRecibidas.Text.Length <> Comun.DigitosSubCuenta And Me.txtSubRecibidas.Text.Length <> 0 Then
            MsgBox("La subcuenta empleada para facturas de proveedor debe tener " _
                    & Comun.DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The cash and card ticket fields are checked only while their group is visible; otherwise
        ' only the cash-closing field is checked, never both sets.
        If Me.gbTickets.Visible Then
            If Me.txtSubTicketE.Text.Length <> Comun.DigitosSubCuenta And Me.txtSubTicketE.Text.Length <> 0 Then
                MsgBox("La subcuenta empleada para los tickets pagados en efectivo debe tener " _
                        & Comun.DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Me.txtSubTicketT.Text.Length <> Comun.DigitosSubCuenta And Me.txtSubTicketT.Text.Length <> 0 Then
                MsgBox("La subcuenta empleada para los tickets pagados con tarjeta debe tener " _
                        & Comun.DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        ElseIf Me.txtSubCierres.Text.Length <> Comun.DigitosSubCuenta And Me.txtSubCierres.Text.Length <> 0 Then
            MsgBox("La subcuenta empleada para  los cierres de caja debe tener " _
                 & Comun.DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Grid rows follow the same empty-or-exact-length rule, and the warning names the VAT type
        ' by its Descripcion.
        For Each row As DataRow In Me.dsIvaVentas.Tables("IvaVentas").Rows
            If CStr(ExtraeCampo(row("SubCuenta"), "", "dd/MM/yy")).Length <> Comun.DigitosSubCuenta And CStr(ExtraeCampo(row("SubCuenta"), "", "dd/MM/yy")).Length <> 0 Then
                MsgBox("La subcuenta empleada para el tipo de iva de ventas '" & ExtraeCampo(row("Descripcion"), "", "dd/MM/yy") _
                       & "' debe tener " & Comun.DigitosSubCuenta & " digitos", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Next
        Me.Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Aceptar = False
        Me.Close()
    End Sub

End Class
