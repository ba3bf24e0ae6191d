Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

    Private Sub btnComa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnComa.Click
        ''''si se pulsa el punto o la coma en numerico
        If CantidadInd = False Then
            ' Overwrites whatever the label showed, so the comma starts a new quantity.
            txtCantidad.Text = ","
            CantidadInd = True
        Else
            ' Extends the quantity already being typed.
            txtCantidad.Text = txtCantidad.Text & ","
        End If
        SetFocus2(txtBuscarCodigo)

    End Sub

    Private Sub btnNumero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        ' As in the bar tills: the first digit replaces the quantity shown and later digits are
        ' appended.
        If CantidadInd = False Then
            txtCantidad.Text = sender.Text
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & sender.Text
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnSup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSup.Click
        txtCantidad.Text = ""
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnSigno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSigno.Click
        ' Adds or removes the leading minus, as btnSigno of frmTPV_PUBS does.
        If Len(txtCantidad.Text) > 0 And IsNumeric(txtCantidad.Text) Then
            If Mid(txtCantidad.Text, 1, 1) <> "-" Then
                txtCantidad.Text = "-" & txtCantidad.Text
            Else
                txtCantidad.Text = Mid(txtCantidad.Text, 2)
            End If
        Else
            txtCantidad.Text = "-"
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVendedor.Click
        Dim Dialogo As New dlgCamarero
        Dialogo.Owner = Me
        ' "   USUARIO (F1): " has 17 characters: the current user's code is at 18-19, and its
        ' ticket is kept while another user sells.
        If IsNumeric(Mid(btnVendedor.Text, 18, 2)) Then GuardaVendedor(Mid(btnVendedor.Text, 18, 2))
        Dialogo.ShowDialog()
        If CodVendedor <> "" Then
            btnVendedor.Text = "   USUARIO (F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 33)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargaVendedor(CodVendedor)
            Calcular()
            ' Without a default user the load left the family buttons empty and MARCAS/FAMILIAS off.
            If DatosFamMarc Is Nothing Then
                btnMarcFam.Text = "FAMILIAS (F2)"
                btnMarcFam_Click(btnMarcFam, EventArgs.Empty)
            End If
            btnMarcFam.Enabled = True
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Public Structure DataArt
        Dim CodArticulo As String
        Dim Imagen As Integer
    End Structure

    Public Structure Impues
        Dim Impuestos As String
        Dim BaseImp As String
        Dim CuotaIVA As String
        Dim Total As String
    End Structure

End Class

    Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)

        Structure Impues
        Dim Impuestos As String
        Dim BaseImp As String
        Dim CuotaIVA As String
        Dim Total As String
        End Structure
