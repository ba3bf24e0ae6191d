''' <summary>
''' Lets the user enter a manual sale line of quantity, concept, price and VAT type, and shows its
''' amount and tax-free base as the fields change. Each text change recomputes lbImporte as quantity
''' times price, then calls LeerValorIVA, which looks up the selected type's Valor and Recargo in
''' TiposIVA and derives lblBaseImp from lbImporte. Accepting checks the fields, reloads the rates
''' into ValorIva and ValorRecargo, sets Aceptar to True and closes.
''' </summary>
Public Class frmConManual

    ''' <summary>
    ''' True while an amount recomputation runs, so a TextChanged raised during it skips its own
    ''' recomputation instead of nesting.
    ''' </summary>
    Private CalOperaciones As Boolean

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        FormatoTextBox(sender, 7)
        If Not CalOperaciones Then
            CalOperaciones = True
            If txtPrecio.Text = "" Then lbImporte.Text = "0"
            If txtCantidad.Text = "" Then lbImporte.Text = "0"
            ' Both fields must be non-empty, otherwise the amount stays "0". For example, quantity
            ' 3 and price 2.5 give 7.5, formatted with DecimVenta.
            If txtCantidad.Text <> "" And txtPrecio.Text <> "" Then lbImporte.Text = Format(TextoNumerico(txtCantidad.Text, "0", -1) * TextoNumerico(txtPrecio.Text, "0", -1), DecimVenta)
            CalOperaciones = False
        End If
        LeerValorIVA()
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        FormatoTextBox(sender, 6)
        If Not CalOperaciones Then
            CalOperaciones = True
            ' Unlike the quantity handler, this one requires both texts to be numeric, otherwise
            ' the amount shows a formatted zero.
            If IsNumeric(txtCantidad.Text) And IsNumeric(txtPrecio.Text) Then
                lbImporte.Text = Format(TextoNumerico(txtCantidad.Text, "0", -1) * TextoNumerico(txtPrecio.Text, "0", -1), DecimVenta)
            Else
                lbImporte.Text = Format(0, DecimVenta)
            End If
            CalOperaciones = False
        End If
        LeerValorIVA()
    End Sub

    ''' <summary>
    ''' Enter moves focus from quantity to concept, then to price, then to the accept button.
    ''' </summary>
    Private Sub txtCantidad_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCantidad.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtConcepto.Focus()
        End If
    End Sub

    Private Sub txtConcepto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConcepto.TextChanged

    End Sub

    Private Sub txtConcepto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtConcepto.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtPrecio.Focus()
        End If
    End Sub

    Private Sub txtPrecio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrecio.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnAceptar.Focus()
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The checks stop at the first failure, in this order: quantity present, quantity numeric
        ' and not "0", concept present, price numeric.
        If txtCantidad.Text = "" Then
            MsgBox("INTRODUCE UNA CANTIDAD PARA ACEPTAR", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If txtCantidad.Text = "0" Or Not IsNumeric(txtCantidad.Text) Then
            MsgBox("INTRODUCE UNA CANTIDAD MAYOR QUE 0 PARA ACEPTAR", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If txtConcepto.Text = "" Then
            MsgBox("INTRODUCE UN CONCEPTO PARA ACEPTAR", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsNumeric(txtPrecio.Text) Then
            MsgBox("INTRODUCE UN PRECIO VALIDO PARA ACEPTAR", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim DatosTasas As New DataSet
        ' The rates are re-read here so ValorIva and ValorRecargo match the combo text at
        ' acceptance. Doubling the single quotes keeps the description a valid SQL literal. If
        ' several rows match, the last one's values stay; if none match, both rates are 0.
        ConsultaSQL("SELECT Valor,Recargo " & _
                    " FROM TiposIVA WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", DatosTasas)
        If DatosTasas.Tables(0).Rows.Count > 0 Then
            For Each r As DataRow In DatosTasas.Tables(0).Rows
                ValorIva = ExtraeCampo(r("Valor"), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(r("Recargo"), 0, "dd/MM/yy")
            Next
        Else
            ValorIva = 0
            ValorRecargo = 0
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub frmConManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTipos()
    End Sub

    Private Sub GeneraTipos()

        Dim DsTipos As New DataSet

        ' Rows with the highest Defecto come first, with ties ordered by Valor. Selecting index 0
        ' raises SelectedIndexChanged, which loads the rates and the base.
        ConsultaSQL("SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Valor", DsTipos)
        cmbTipoIVA.Items.Clear()
        If DsTipos.Tables(0).Rows.Count > 0 Then
            For Each r As DataRow In DsTipos.Tables(0).Rows
                cmbTipoIVA.Items.Add(ExtraeCampo(r.Item(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIVA.Items.Count > 0 Then cmbTipoIVA.SelectedIndex = 0
        End If

    End Sub

    Private Sub frmConManual_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Public ValorIva As Double
    Public ValorRecargo As Double

    Private Function LeerValorIVA() As String

        ' If no type is selected, for example when TiposIVA is empty, the rates and the base keep
        ' their previous values.
        If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then Return CStr(0)

        Dim DatosTasas As New DataSet
        ConsultaSQL("SELECT Valor,Recargo " & _
                    " FROM TiposIVA WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", DatosTasas)
        If DatosTasas.Tables(0).Rows.Count > 0 Then
            For Each r As DataRow In DatosTasas.Tables(0).Rows
                ValorIva = ExtraeCampo(r("Valor"), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(r("Recargo"), 0, "dd/MM/yy")
            Next
        Else
            ValorIva = 0
            ValorRecargo = 0
        End If

        ' VAT and surcharge are removed together. An amount of 121 with Valor 21 and Recargo 0
        ' gives 121 / 1.21 = 100.
        lblBaseImp.Text = Format(TextoNumerico(lbImporte.Text, "0", -1) / (1 + ((ValorIva + ValorRecargo) / 100)), DecimVenta)

    End Function

    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
        LeerValorIVA()
    End Sub
End Class
