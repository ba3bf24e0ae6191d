' Event handlers of the new-invoice dialog, plus two structures: one holds invoice header and
' footer settings, the other pairs a VAT value with a surcharge value. Changing the
' rectified-invoice series reloads or clears that invoice. Editing the euro discount or the
' withholding type triggers a recalculation. The due-dates grid formats its total column as the
' user types, revalidates each row and re-totals when an edit ends. A button starts the check for
' gaps in the invoice numbering.
Imports System.Globalization.CultureInfo
Imports TPV.ModuloComun
Imports System.math


Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Groups an enabled flag, a logo flag with its image path, seven header text lines and a
    ''' footer line.
    ''' </summary>
    Public Structure CabecFac
        Public Activa As Boolean
        Public Logo As Boolean
        Public RutaImagen As String
        Public Cabecera1 As String
        Public Cabecera2 As String
        Public Cabecera3 As String
        Public Cabecera4 As String
        Public Cabecera5 As String
        Public Cabecera6 As String
        Public Cabecera7 As String
        Public PiePagina As String
    End Structure

    ''' <summary>
    ''' Fields declared with Dim inside a Structure are public, so both values are readable by
    ''' callers.
    ''' </summary>
    Public Structure LecValIvaRec
        Dim ValorIva As Double
        Dim ValorRecargo As Double
    End Structure


#Region " Windows Form Designer generated code "

#End Region


    Private Sub cmbSerieRec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerieRec.SelectedIndexChanged
        ' The series text is prefixed to the nine-character number to build the key; any other
        ' length, or no selected series, clears the rectified-invoice fields instead.
        If Len(txtFacturaRec.Text) = 9 And cmbSerieRec.SelectedIndex >= 0 Then
            RellenaFacturaRec(cmbSerieRec.Text & txtFacturaRec.Text)
        Else
            LimpiarRec()
        End If
    End Sub

    Private Sub txtDescuentoEur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescuentoEur.TextChanged
        'Si estoy editando no permito que se actualicen datos. 
        FormatoTextBox(sender, 5)
        ' Formatting still runs while BloqueoCalculo is set, so typed text stays formatted; only
        ' the recalculation is skipped.
        If BloqueoCalculo = True Then Exit Sub
        Calcular(2)
    End Sub

    Private Sub cmbTipoRetension_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoRetension.SelectedIndexChanged

        ' Unlike the discount handler, this one does not check BloqueoCalculo before
        ' recalculating.
        Calcular(1)

    End Sub
    'COMIENZO VENCIMIENTOS


    Private Sub dgVencimientos2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos2.CellEndEdit
        ' Detaching here pairs with the AddHandler in EditingControlShowing, so repeated edits
        ' don't stack handlers on a reused editing control.
        If TextodgVencimientos IsNot Nothing Then
            RemoveHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        End If
        TotalVencimientos()
    End Sub

    Private Sub dgVencimientos2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVencimientos2.EditingControlShowing
        'Si estamos editando una celda de texto le anexamos el Textbox a nuestra variable textodg a la cual le asociamos el evento textchanged de TextodgTextoVencimientos_TextChanged
        If Me.dgVencimientos2.SelectedCells.Count > 0 Then
            ' Only an edit in the total column captures the editing control, so only that column
            ' gets live formatting.
            If Me.dgVencimientos2.Columns(Me.dgVencimientos2.SelectedCells.Item(0).ColumnIndex).Name = cVencimTotal.Name Then
                TextodgVencimientos = e.Control
                AddHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
            End If
        End If
    End Sub

    Private Sub dgVencimientos2_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVencimientos2.RowValidating
        If e.RowIndex >= 0 Then
            ' Setting ErrorText marks the row but does not set e.Cancel, so the user can still
            ' leave an invalid row.
            If Not IsNumeric(dgVencimientos2.Rows(e.RowIndex).Cells(cVencimTotal.Name).Value) Then
                dgVencimientos2.Rows(e.RowIndex).ErrorText = "El importe total del vencimiento no puede estar en blanco"
            Else
                dgVencimientos2.Rows(e.RowIndex).ErrorText = ""
            End If
        End If
    End Sub


    Private Sub TextodgTextoVencimientos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Lo llamamos directamente con 6 que es la posición en la que está el importe total
        FormatoTextBox(sender, 6)

    End Sub

    'FIN VENCIMIENTOS


    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click

    End Sub

    Private Sub txtNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.Click

    End Sub

    Private Sub btnUtilizarHueco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUtilizarHueco.Click

        ComprobarHuecosFacturacion(False)

    End Sub


End Class
