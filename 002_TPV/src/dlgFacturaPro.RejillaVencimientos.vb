' Handles the events of the dlgFacturaPro form: choosing a payment method through a dlgFpago
' dialog, filling the series combo from SeriesFacProveedor, and editing the dgVencimientos2 grid.
' While a cVencimTotal cell is edited, a TextChanged handler is attached to the grid's editing
' text box in EditingControlShowing and detached in CellEndEdit, after which TotalVencimientos
' recalculates. Choosing a series runs AsignarCodigo.
Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

#Region "Manejadores de Eventos"

    Private Sub btnCambiarFP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCambiarFP.Click


        Dim dlg As New dlgFpago

        'Indica el form padre
        dlg.Owner = Me
        dlg.ShowDialog()

        'Si se ha aceptado
        If dlg.FPago <> "" And dlg.Validar Then
            lblFPago.Text = CType(dlg.FPago, String)
            lblDescripcion.Text = CType(dlg.Descripcion, String)

        End If
    End Sub
    Private Sub RellenaSeries()
        Dim ds As New DataSet
        Dim Fila As DataRow
        ' With SeriesOcultas set, only series whose IsVis is 1 are listed, and ISNULL makes a NULL
        ' IsVis count as 1.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", ds)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor ORDER BY Serie", ds)
        End If
        cmbSerie.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For Each Fila In ds.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Fila.Item(0), "", "dd/MM/yy"))
            Next
            If cmbSerie.Items.Count > 0 Then
                ' Choosing the first series raises SelectedIndexChanged, so AsignarCodigo also
                ' runs when the combo is filled; with no rows nothing is selected.
                cmbSerie.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        AsignarCodigo()
    End Sub

    Private Sub dgVencimientos2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos2.CellContentClick

    End Sub

    Private Sub dgVencimientos2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos2.CellEndEdit

        'Descarta el controlador del evento textchanged 
        If Not TextodgVencimientos Is Nothing Then
            ' The grid reuses its editing text box, and the handler is added again on every edit,
            ' so without this removal FormatoTextBox would run several times per keystroke.
            RemoveHandler TextodgVencimientos.TextChanged, AddressOf Me.TextodgTextoVencimientos_TextChanged
        End If

        'Recalcula los vencimientos
        TotalVencimientos()

    End Sub

    Private Sub dgVencimientos2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVencimientos2.EditingControlShowing

        'Intercepta los eventos del control de la fila de vencimientos
        If dgVencimientos2.SelectedCells.Count > 0 Then
            ' The column of the first selected cell decides, so only cVencimTotal cells get the
            ' formatting handler.
            If dgVencimientos2.Columns(dgVencimientos2.SelectedCells(0).ColumnIndex).Name = cVencimTotal.Name Then
                TextodgVencimientos = CType(e.Control, DataGridViewTextBoxEditingControl)
                AddHandler TextodgVencimientos.TextChanged, AddressOf Me.TextodgTextoVencimientos_TextChanged
            End If
        End If

    End Sub

    Private Sub dgVencimientos2_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVencimientos2.RowValidating
        'Comprueba si la fila es un vencimiento
        If e.RowIndex >= 0 Then
            'Comprueba que la cantidad total sea numérico
            If Not IsNumeric(dgVencimientos2.Rows(e.RowIndex).Cells(cVencimTotal.Name).Value) Then
                ' Only ErrorText is set and e.Cancel is never set, so the row can still be left
                ' with a non-numeric total.
                dgVencimientos2.Rows(e.RowIndex).ErrorText = "El importe total del vencimiento no puede estar en blanco"
            Else
                dgVencimientos2.Rows(e.RowIndex).ErrorText = ""
            End If
        End If

    End Sub

    Private Sub TextodgTextoVencimientos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 6)
    End Sub

#End Region

End Class
