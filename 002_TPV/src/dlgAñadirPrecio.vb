''' <summary>
''' Un precio de la lista de precios de dlgNuevoArticulo: los precios de dlgPreciosArticulos más
''' el proveedor, el código propio del precio (lblCodPropio, lo pone el que llama) y las tarifas
''' P.V.P. 1 a 3. El que llama lo añade o modifica en su lista si se cierra con OK.
''' </summary>
Public Class dlgAñadirPrecio

    Private Sub txtProveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        Dim ds As New DataSet
        FormatoTextBox(sender, 1)
        ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor=@NProveedor", ds, New SqlClient.SqlParameter("@NProveedor", txtProveedor.Text))
        If ds.Tables(0).Rows.Count > 0 Then
            lblProveedor.Text = ExtraeCampo(ds.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    Private Sub btnBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim dlg As New dlgBuscarProveedor
        dlg.Owner = Me
        dlg.ShowDialog()
        dlg.Dispose()
        If NProveedor_ <> "" Then txtProveedor.Text = NProveedor_
    End Sub

    Private Sub txtPVP1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPVP1.TextChanged, txtPVP2.TextChanged, txtPVP3.TextChanged
        If Not (Bloq Or Operando) Then FormatoTextBox(sender, 5)
    End Sub
End Class
