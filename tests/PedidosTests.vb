Imports System.Data.SqlClient
Imports System.Reflection

' Pedidos a proveedores (frmPedidos) contra el sustituto de SQL Server (./tpv test lo arranca; si aún
' no hay base TPVStandar, la crea el instalador, que deja el almacén '01' pero ninguna serie de pedidos).
Public Class PedidosTests
    Implements IDisposable

    Private Ventana As TPV.frmPedidos

    ' Installer.Install de Mono no hace nada: como installutil, se lanza el AfterInstall que crea las bases.
    Private Class Instalador
        Inherits BDAplicacion.Installer

        Public Sub Instalar()
            OnAfterInstall(New Hashtable)
        End Sub
    End Class

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        TPV.Comun.CadenaConexion = TPV.Comun.Conexion.ConnectionString
        Try
            TPV.Comun.Conexion.Open()
        Catch ex As SqlException
            Using instalador As New Instalador
                instalador.Instalar()
            End Using
            SqlConnection.ClearPool(TPV.Comun.Conexion)
        Finally
            TPV.Comun.Conexion.Close()
        End Try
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
        Using c As New SqlConnection(TPV.Comun.CadenaConexion), cmd As New SqlCommand(sql, c)
            cmd.Parameters.AddWithValue("@p", "99990")
            cmd.Parameters.AddWithValue("@a", "E99990")
            cmd.Parameters.AddWithValue("@c", If(Ventana Is Nothing, "", Ventana.lbNEntrada.Text))
            c.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Pulsa el botón n de la barra, como un clic.
    Private Sub Pulsar(ByVal n As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ventana.BarraEnt, New Object() {New ToolBarButtonClickEventArgs(Ventana.BarraEnt.Buttons(n))})
    End Sub

    ' Nuevo, serie, proveedor, un artículo con cantidad y precio, Añadir y Guardar: el pedido queda
    ' con su cabecera y su línea.
    <Fact>
    Public Sub GuardarUnPedidoDejaSuCabeceraYSusLineas()
        Ventana = New TPV.frmPedidos
        Ventana.Show()
        Pulsar(3)
        Ventana.cmbSerie.SelectedIndex = Ventana.cmbSerie.FindStringExact("PRU")
        Ventana.txtProveedor.Text = "99990"
        Ventana.lblCodArticulo.Text = "E99990"
        Ventana.txtCantidad.Text = "5"
        Ventana.txtPrecio.Text = "2"
        Ventana.btnAñadir.PerformClick()
        Pulsar(5)

        Assert.Equal(10.0, CDbl(Ejecutar("SELECT Total FROM Pedidos WHERE Serie='PRU' AND CodPedido=@c AND CodProveedor=@p")))
        Assert.Equal(10.0, CDbl(Ejecutar("SELECT Importe FROM PedidosLineas WHERE Serie='PRU' AND CodPedido=@c AND CodArticulo=@a AND Cantidad=5")))
        Assert.False(Ventana.btnGuardar.Enabled)
    End Sub
End Class
