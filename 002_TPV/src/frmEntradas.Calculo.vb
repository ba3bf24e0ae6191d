' Totals the lines in lstEntradas, subtracts two percentage discounts, either chained or both on
' the base, and adds IVA plus surcharge; a button fills the supplier field from a search dialog.
Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

    'tipos de iva

    Public Sub Calculo()
        ' calculo de recibos
        Dim c As Integer
        Dim Calc1, Calc2, Calc3 As Decimal

        'base total de las lineas
        For c = 0 To (lstEntradas.Items.Count - 1)
            ' Column 13 of each row holds the line base.
            Calc1 = CDbl(Calc1) + lstEntradas.Items(c).SubItems(13).Text
        Next
        txtBaseLineas.Text = Format(Calc1, "0.00")

        ' Chained: base 100 with 10% and 5% gives discounts 10 and 4.5, total 85.50.
        If Cascada = True Then
            '% dto 1
            Calc2 = CDbl(Calc1) * (1 + TextoNumerico(txtDto1.Text, "0", -1) / 100) - CDbl(Calc1)
            '% dto 2
            Calc3 = (CDbl(Calc1 - Calc2) * (1 + TextoNumerico(txtDto2.Text, "0", -1) / 100)) - CDbl(Calc1 - Calc2)
            lbValorDto1.Text = Format(Calc2, "0.00")
            lbValorDto2.Text = Format(Calc3, "0.00")
            lbTotal.Text = Format(Calc1 - Calc2 - Calc3, "0.00")
            ' IVA and surcharge percentages are summed and applied to the discounted total.
            lbTotalIVA.Text = Format((CDbl(Calc1 - Calc2 - Calc3) * (1 + (ValorIVA + ValorRecargo) / 100)), "0.00")
        Else
            '% dto 1
            Calc2 = CDbl(Calc1) * (1 + TextoNumerico(txtDto1.Text, "0", -1) / 100) - CDbl(Calc1)
            '% dto 2
            Calc3 = (CDbl(Calc1) * (1 + TextoNumerico(txtDto2.Text, "0", -1) / 100)) - CDbl(Calc1)
            ' Unchained, both discounts use the full base: same inputs give 10 and 5, total 85.00.
            lbValorDto1.Text = Format(Calc2, "0.00")
            lbValorDto2.Text = Format(Calc3, "0.00")
            lbTotal.Text = Format(Calc1 - Calc2 - Calc3, "0.00")
            lbTotalIVA.Text = Format((CDbl(Calc1 - Calc2 - Calc3) * (1 + (ValorIVA + ValorRecargo) / 100)), "0.00")
        End If
    End Sub

#Region " Botones Proveedores "

    ' buscar
    Private Sub btnBuscaProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim Dlg As New dlgBuscarProveedor
        Dlg.Owner = Me
        Dlg.ShowDialog()
        Dlg.Dispose()
        ' NProveedor_ is read after the dialog closes; empty leaves the field unchanged.
        If NProveedor_ = "" Then Exit Sub
        Me.txtProveedor.Text = NProveedor_
        SetFocus2(txtProveedor)
    End Sub


#End Region

End Class
