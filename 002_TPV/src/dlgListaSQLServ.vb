''' <summary>
''' Lets the user pick one SQL Server instance found on the network, returning OK only while an
''' entry is selected.
''' </summary>
Public Class dlgListaSQLServ

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If lstServidores.SelectedItem Is Nothing Then
            MsgBox("Seleccione una servidor para poder aceptar", MsgBoxStyle.Information)
            Exit Sub
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub dlgListaSQLServ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As System.Data.DataTable
            Dim dr As System.Data.DataRow
            ' GetDataSources returns one row per instance found; column 0 holds the server name
            ' and column 1 the instance name.
            dt = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
            For Each dr In dt.Rows
                ' A named instance is listed as server\instance, e.g. SRV and SQLEXPRESS give
                ' SRV\SQLEXPRESS, while an empty instance name leaves just SRV.
                lstServidores.Items.Add(ModuloComun.ExtraeCampo(dr(0), "", "dd/MM/yy") & IIf(ModuloComun.ExtraeCampo(dr(1), "", "dd/MM/yy") <> "", "\" & ModuloComun.ExtraeCampo(dr(1), "", "dd/MM/yy"), ""))
            Next
        Catch ex As Exception
            MsgBox("No se ha podido cargar la lista", MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
