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
