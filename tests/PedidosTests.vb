' Pedidos a proveedores (frmPedidos) contra el sustituto de SQL Server: el instalador
' deja el almacén '01' pero ninguna serie de pedidos.
Public Class PedidosTests
    Implements IDisposable

    Private Ventana As TPV.frmPedidos

    Public Sub New()
        Preparar()
        Borrar()
        Ejecutar("INSERT INTO Proveedores (NProveedor, Nombre) VALUES (@p, 'PROVEEDOR DE PRUEBA')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Compuesto, PVP) VALUES (@a, 'ARTICULO DE PRUEBA', 0, 3)")
        Ejecutar("INSERT INTO SeriesPedidos (Serie, IsVis) VALUES ('PRU', 1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Ventana IsNot Nothing Then Ventana.Dispose()
        Borrar()
    End Sub

    Private Sub Borrar()
        Ejecutar("DELETE FROM Pedidos WHERE CodProveedor=@p")
        Ejecutar("DELETE FROM SeriesPedidos WHERE Serie='PRU'")
        For Each t As String In {"PedidosLineas", "ProveedoresArt", "Articulos"}
            Ejecutar("DELETE FROM " & t & " WHERE CodArticulo=@a")
        Next
        Ejecutar("DELETE FROM Proveedores WHERE NProveedor=@p")
    End Sub

    Private Function Ejecutar(ByVal sql As String) As Object
        Return Valor(sql, "@p", "99990", "@a", "E99990", "@c", If(Ventana Is Nothing, "", Ventana.lbNEntrada.Text))
    End Function

    ' Nuevo, serie, proveedor, un artículo con cantidad y precio, Añadir y Guardar: el pedido queda
    ' con su cabecera y su línea.
    <Fact>
    Public Sub GuardarUnPedidoDejaSuCabeceraYSusLineas()
        Ventana = New TPV.frmPedidos
        Ventana.Show()
        PulsarBoton(Ventana.BarraEnt, 3)
        Ventana.cmbSerie.SelectedIndex = Ventana.cmbSerie.FindStringExact("PRU")
        Ventana.txtProveedor.Text = "99990"
        Ventana.lblCodArticulo.Text = "E99990"
        Ventana.txtCantidad.Text = "5"
        Ventana.txtPrecio.Text = "2"
        Ventana.btnAñadir.PerformClick()
        PulsarBoton(Ventana.BarraEnt, 5)

        Assert.Equal(10.0, CDbl(Ejecutar("SELECT Total FROM Pedidos WHERE Serie='PRU' AND CodPedido=@c AND CodProveedor=@p")))
        Assert.Equal(10.0, CDbl(Ejecutar("SELECT Importe FROM PedidosLineas WHERE Serie='PRU' AND CodPedido=@c AND CodArticulo=@a AND Cantidad=5")))
        Assert.False(Ventana.btnGuardar.Enabled)
    End Sub

    ' Con la referencia de fabricante en las entradas, el panel de precios nombra el artículo con su referencia una vez.
    <Fact>
    Public Sub ElPanelDePreciosDaLaReferenciaUnaVez()
        Dim Antes As Boolean = TPV.Comun.ConfigTPV.IntroRefFabEntradas
        Ejecutar("UPDATE Articulos SET RefFab='REF1' WHERE CodArticulo=@a")
        Ventana = New TPV.frmPedidos
        Ventana.Show()
        Try
            TPV.Comun.ConfigTPV.IntroRefFabEntradas = True
            Ventana.lblCodArticulo.Text = "E99990"
        Finally
            TPV.Comun.ConfigTPV.IntroRefFabEntradas = Antes
        End Try
        Assert.Equal("ARTICULO DE PRUEBA - REF1", Ventana.lblNomArtPrecios.Text)
    End Sub
End Class
