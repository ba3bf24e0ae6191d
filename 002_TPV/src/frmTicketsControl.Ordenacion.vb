' Handles the tickets, closures and movements lists on this form. A column click sorts that
' ListView through OrdenarListView using the sorter belonging to that list. Double-clicking a
' closure opens dlgControlCaja already set up for that closure. The filter buttons rebuild the
' lists through GeneraTabla, and the movements button also recomputes totals afterwards.
Option Strict Off
Option Explicit On
Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

    'Gestión de ordenación por columnas
    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' e.Column is the index of the clicked column, and each list passes its own sorter object.
        OrdenarListView(e.Column, Tabla, OrdenarTickets)
    End Sub


    Private Sub lstCierres_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCierres.ColumnClick
        OrdenarListView(e.Column, lstCierres, OrdenarCierres)
    End Sub
    Private Sub lstEntSal_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstEntSal.ColumnClick
        OrdenarListView(e.Column, lstEntSal, OrdenarMovimientos)
    End Sub

    Private Sub lstCierres_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCierres.DoubleClick
        Dim D As dlgControlCaja
        ' Only a single selected row opens the dialog, so zero or several selected rows do
        ' nothing.
        If lstCierres.SelectedItems.Count = 1 Then
            D = New dlgControlCaja
            D.Owner = Me
            ' Limits the dialog to rows whose Fila is below the selected closure's second-column
            ' value, compared as a quoted string.
            D.CierreIndicado = " AND Fila < '" & lstCierres.SelectedItems(0).SubItems(1).Text & "'"
            D.FechaCierre = CDate(lstCierres.SelectedItems(0).SubItems(2).Text)
            D.LetraSerie = cmbSeriesCierres.Text
            D.CodCajon = lstCierres.SelectedItems(0).SubItems(4).Text
            D.TerminalIni = lstCierres.SelectedItems(0).SubItems(3).Text
            ' The terminal, series and drawer come from the chosen closure, so their selectors are
            ' locked.
            D.cmbTerminales.Enabled = False
            D.cmbSerie.Enabled = False
            D.cmbCajones.Enabled = False
            D.lblNumCierre.Text = lstCierres.SelectedItems(0).SubItems(cNumCierre.Index).Text
            D.ShowDialog()
        End If
    End Sub

    Private Sub btnFiltrarCierres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarCierres.Click
        GeneraTabla()
    End Sub

    Private Sub btnFiltrarMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarMovimientos.Click
        GeneraTabla()
        ' Runs only after GeneraTabla has rebuilt the lists.
        calculaTotales()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

End Class
