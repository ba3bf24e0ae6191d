' Albaranes de entrada (frmEntradas) contra el sustituto de SQL Server: el instalador
' deja el almacén '01' y la serie 'A'.
Public Class EntradasTests
    Implements IDisposable

    Private Ventana As TPV.frmEntradas

    Public Sub New()
        Preparar()
        Borrar()
        Ejecutar("INSERT INTO Proveedores (NProveedor, Nombre) VALUES (@p, 'PROVEEDOR DE PRUEBA')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Compuesto, PVP) VALUES (@a, 'ARTICULO DE PRUEBA', 0, 3)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Ventana IsNot Nothing Then Ventana.Dispose()
        Borrar()
    End Sub

    Private Sub Borrar()
        Ejecutar("DELETE FROM Albaranes WHERE CodProveedor=@p")
        For Each t As String In {"AlbaranesLineas", "Stock", "ProveedoresArt", "Articulos"}
            Ejecutar("DELETE FROM " & t & " WHERE CodArticulo=@a")
        Next
        Ejecutar("DELETE FROM Proveedores WHERE NProveedor=@p")
    End Sub

    Private Function Ejecutar(ByVal sql As String) As Object
        Return Valor(sql, "@p", "99990", "@a", "E99990", "@c", If(Ventana Is Nothing, "", Ventana.lbNEntrada.Text))
    End Function

    ' Nuevo, proveedor, un artículo con cantidad y precio, Añadir y Guardar: el albarán queda con su
    ' línea y el stock del almacén sube en la cantidad recibida.
    <Fact>
    Public Sub GuardarUnAlbaranAñadeSusLineasYElStock()
        Ventana = New TPV.frmEntradas
        Ventana.Show()
        PulsarBoton(Ventana.BarraEnt, 3)
        Ventana.txtProveedor.Text = "99990"
        Ventana.lblCodArticulo.Text = "E99990"
        Ventana.txtCantidad.Text = "5"
        Ventana.txtPrecio.Text = "2"
        Ventana.btnAñadir.PerformClick()
        PulsarBoton(Ventana.BarraEnt, 5)

        Assert.Equal(10.0, CDbl(Ejecutar("SELECT Importe FROM AlbaranesLineas WHERE Serie='A' AND CodAlbaran=@c AND CodArticulo=@a AND Cantidad=5")))
        Assert.Equal(5.0, CDbl(Ejecutar("SELECT Cantidad FROM Stock WHERE CodArticulo=@a AND CodAlmacen='01'")))
        Assert.False(Ventana.btnGuardar.Enabled)
    End Sub

    ' Añadir sin cantidad avisa y no añade la línea al albarán.
    <Fact>
    Public Sub AñadirSinCantidadNoAñadeLaLinea()
        Ventana = New TPV.frmEntradas
        Ventana.Show()
        PulsarBoton(Ventana.BarraEnt, 3)
        Ventana.txtProveedor.Text = "99990"
        Ventana.lblCodArticulo.Text = "E99990"
        Ventana.txtPrecio.Text = "2"
        Using Respuestas As New Contestador
            Respuestas.Responder(DialogResult.OK)
            Ventana.btnAñadir.PerformClick()
            Assert.Empty(Respuestas)
        End Using
        Assert.Equal(0, Ventana.lstEntradas.Items.Count)
    End Sub

    ' Con el ticket, dlgAlbaranar da el albarán de entrada al proveedor escrito en el diálogo, no al
    ' proveedor por defecto de la configuración con que se abre.
    <Fact>
    Public Sub ElAlbaranDeEntradaDeUnTicketEsDelProveedorElegido()
        Dim Configuracion As Action = TablaComoEsta("Configuracion")
        Ejecutar("DELETE FROM Configuracion")
        Ejecutar("INSERT INTO Configuracion (ProveedorDefTPV) VALUES ('99991')")
        Try
            Using Dialogo As New TPV.dlgAlbaranar, Respuestas As New Contestador
                Dialogo.Show()
                Dialogo.txtProveedor.Text = "99990"
                Respuestas.Responder(DialogResult.Yes, DialogResult.OK)
                GetType(TPV.dlgAlbaranar).GetMethod("Albaranar", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Dialogo, Nothing)
                Assert.Empty(Respuestas)
            End Using
            Assert.Equal(1, CInt(Ejecutar("SELECT COUNT(*) FROM Albaranes WHERE CodProveedor=@p")))
        Finally
            Ejecutar("DELETE FROM Albaranes WHERE CodProveedor='99991'")
            Configuracion()
        End Try
    End Sub
End Class
