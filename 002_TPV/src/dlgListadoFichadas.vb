''' <summary>
''' Prints a list of clock-ins: on accept it fills a dataset with the results of the query in
''' Consulta, adds Condiciones as a row, picks one of three report layouts and shows it in a print
''' dialog. Callers set Consulta and Condiciones before the user accepts. The detail checkbox is
''' shown or hidden as the users option is checked or cleared.
''' </summary>
Public Class dlgListadoFichadas
    Public Consulta As String
    Public Condiciones As String

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim ms As Dataset1 = New Dataset1
        ModuloComun.ConsultaSQL2(Consulta, ms, "Fichajes")
        ms.Condiciones.AddCondicionesRow(Condiciones)
        Dim dlg As New dlgImprimir
        dlg.Owner = Me
        Dim ds As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' ckDetalleOper counts only when opNoAgrupar is unchecked, even if it is still ticked.
        If opNoAgrupar.Checked Then
            ' No Agrupar
            ds = New ListadoFichajes3
        ElseIf ckDetalleOper.Checked Then
            ' Usuarios..., con detalle de operaciones
            ds = New ListadoFichajes
        Else
            ' Usuarios..., sin detalle
            ds = New ListadoFichajes2
        End If
        ds.SetDataSource(ms)
        dlg.Impresora.ReportSource = ds
        dlg.Impresora.Refresh()
        dlg.ShowDialog()
        ' ShowDialog blocks until the print dialog closes, so disposing the dialog and report here
        ' runs only after the user has finished with them.
        dlg.Dispose()
        ds.Dispose()
    End Sub

    Private Sub OpUsuarios_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpUsuarios.CheckedChanged
        If OpUsuarios.Checked Then
            ckDetalleOper.Visible = True
        Else
            ckDetalleOper.Visible = False
        End If
    End Sub
End Class
