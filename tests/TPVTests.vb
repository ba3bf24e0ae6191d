' TPV de comercio (frmTPV y las ventanas que abre): los diálogos que corrigen la línea al añadir un
' artículo, la devolución, el cierre y el crédito de clientes. Contra el sustituto de SQL Server con la
' base TPVStandar y bajo Xvfb: el código del programa abre sus diálogos con ShowDialog y la prueba los
' contesta, en orden, cuando aparecen (Respuestas).
Public Class TPVTests
    Implements IDisposable

    Private ReadOnly Globales As Object() = {Comun.CodigoTerminal, Comun.VersionTPV, Comun.AlmacenDefecto, Comun.Ticket}
    Private ReadOnly NTicket As String = "T" & Format(Now, "yy") & "01" & "99000001"
    Private ReadOnly Respuestas As New Contestador
    Private ReadOnly Abiertas As New List(Of Form)
    Private FilaInicial As Integer

    Public Sub New()
        Preparar()
        Comun.CodigoTerminal = "01"
        Comun.VersionTPV = 1
        Comun.AlmacenDefecto = "97"
        FilaInicial = CInt(Valor("SELECT ISNULL(MAX(Fila), 0) FROM Movimientos"))
        Borrar()
        Ejecutar("INSERT INTO Usuarios (Codigo, Nombre, Defecto) VALUES ('99', 'VENDEDOR DE PRUEBA', 1)")
        Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('97', 'ALMACEN 97')")
        Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('98', 'ALMACEN 98')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoBarras, PVP, PrecioActual, Impuestos, RecargoVenta, PedirCantidad, PedirPrecio, PedirDescripcion, UsarTallas) VALUES ('999901', 'CAMISA', '99990101', 10, 0, 21, 0, 1, 1, 1, 0)")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoBarras, PVP, PrecioActual, Impuestos, RecargoVenta, PedirCantidad, PedirPrecio, PedirDescripcion, UsarTallas, GrupoTallas) VALUES ('999902', 'PANTALON', '99990202', 20, 0, 21, 0, 0, 0, 0, 1, '99')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('999901', '97', 5, 0)")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('999901', '98', 5, 0)")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin, GrupoTallas, Talla) VALUES ('999902', '97', 5, 0, '99', 'M')")
        Ejecutar("INSERT INTO GruposTallas (Codigo, Nombre) VALUES ('99', 'TALLAS DE PRUEBA')")
        Ejecutar("INSERT INTO Tallas (Codigo, GrupoTallas, Descripcion) VALUES ('S', '99', 'PEQUEÑA')")
        Ejecutar("INSERT INTO Tallas (Codigo, GrupoTallas, Descripcion) VALUES ('M', '99', 'MEDIANA')")
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99998', 'CLIENTE DE PRUEBA')")
        Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Vendedor, Cliente, Descuento, TotalSinDescuento, Total, Cobrado, Pendiente, Estado) VALUES (@t, @f, '99', '99998', 0, 100, 100, 0, 100, 'P')")
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, PVPDescuento, CodArticulo, CodAlmacen, Cobrar, ValorIva, ValorRecargo) VALUES (@t, '01', 1, 'PANTALON DE PRUEBA', 100, 100, '999902', '97', 1, 21, 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
        Comun.CodigoTerminal = Globales(0) : Comun.VersionTPV = Globales(1) : Comun.AlmacenDefecto = Globales(2) : Comun.Ticket = Globales(3)
    End Sub

    Private Sub Borrar()
        Ejecutar("DELETE FROM Movimientos WHERE Ticket = @t OR (Fila > @fila AND Concepto IN ('CIERRE DE CAJA', 'SALIDA DEL SALDO EN CAJA', 'CAMBIO EN CAJA'))")
        Ejecutar("DELETE FROM Tickets WHERE NTicket = @t")
        Ejecutar("DELETE FROM CabTicket WHERE NTicket = @t")
        Ejecutar("DELETE FROM Clientes WHERE NCliente = '99998'")
        Ejecutar("DELETE FROM Tallas WHERE GrupoTallas = '99'")
        Ejecutar("DELETE FROM GruposTallas WHERE Codigo = '99'")
        Ejecutar("DELETE FROM Stock WHERE CodArticulo IN ('999901', '999902')")
        Ejecutar("DELETE FROM Articulos WHERE CodArticulo IN ('999901', '999902')")
        Ejecutar("DELETE FROM Almacenes WHERE Codigo IN ('97', '98')")
        Ejecutar("DELETE FROM Usuarios WHERE Codigo = '99'")
    End Sub

    Private Function Valor(ByVal sql As String) As Object
        Return Entorno.Valor(sql, "@t", NTicket, "@f", Now, "@fila", FilaInicial)
    End Function

    Private Sub Ejecutar(ByVal sql As String)
        Valor(sql)
    End Sub

    Private Shared Function Ctl(ByVal ventana As Control, ByVal nombre As String) As Object
        Return ventana.Controls.Find(nombre, True)(0)
    End Function

    Private Function Abrir(Of T As {Form, New})() As T
        Dim ventana As New T
        Abiertas.Add(ventana)
        ventana.Show()
        Application.DoEvents()
        Return ventana
    End Function

    ' Escribe el código en TPV como el cajero y lo añade (Intro en txtBuscarCodigo pulsa AÑADIR).
    Private Shared Function AñadirArticulo(ByVal tpv As TPV.frmTPV, ByVal codigo As String) As DataGridViewRow
        Ctl(tpv, "txtBuscarCodigo").Text = codigo
        Ctl(tpv, "btnAñadir").PerformClick()
        Return CType(Ctl(tpv, "lstTicket1"), DataGridView).Rows(0)
    End Function

#Region "Línea del ticket (trabajos 27 y 28)"
    ' El artículo pide cantidad, precio y descripción: la línea lleva lo escrito; DEVOLUCIÓN la hace negativa.
    <Fact>
    Public Sub UnArticuloQuePideCantidadPrecioYDescripcionEntraConLoEscrito()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder("dlgModCantidad", Sub(d)
                                                   Ctl(d, "txtCantidad").Text = "2"
                                                   Ctl(d, "ckDevolucion").Checked = True
                                                   Ctl(d, "btnAceptar").PerformClick()
                                               End Sub)
        Respuestas.Responder("dlgModPrecio", Sub(d)
                                                 Ctl(d, "txtPrecio").Text = "7,5"
                                                 Ctl(d, "btnAceptar").PerformClick()
                                             End Sub)
        Respuestas.Responder("dlgModDescripcion", Sub(d)
                                                      Ctl(d, "txtDescripcion").Text = "CAMISA REBAJADA"
                                                      Ctl(d, "btnAceptar").PerformClick()
                                                  End Sub)
        Dim linea = AñadirArticulo(tpv, "99990101")
        Assert.Empty(Respuestas)
        Assert.Equal("-2", CStr(linea.Cells("cCantidad1").Value))
        Assert.Equal("7,50", linea.Cells("cPVP1").Value)
        Assert.Equal("CAMISA REBAJADA", linea.Cells("cConcepto1").Value)
    End Sub

    ' ALMACÉN (F10): la línea sale del almacén elegido en dlgModAlmacen, no del marcado.
    <Fact>
    Public Sub LaLineaSaleDelAlmacenElegido()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Ejecutar("UPDATE Articulos SET PedirCantidad = 0, PedirPrecio = 0, PedirDescripcion = 0 WHERE CodArticulo = '999901'")
        Ctl(tpv, "btnAlmacen").PerformClick()
        Respuestas.Responder("dlgModAlmacen", Sub(d)
                                                  Dim tabla = Ctl(d, "Tabla")
                                                  For i As Integer = 1 To tabla.Rows - 1
                                                      If tabla.get_TextMatrix(i, 1) = "98" Then tabla.Row = i
                                                  Next
                                                  Ctl(d, "btnAceptar").PerformClick()
                                              End Sub)
        Dim linea = AñadirArticulo(tpv, "99990101")
        Assert.Empty(Respuestas)
        Assert.Equal("98", linea.Cells("cCodAlmacen1").Value)
    End Sub

    ' Tallas y colores (VersionTPV 2): la talla se elige entre las del grupo del artículo.
    <Fact>
    Public Sub LaTallaSeEligeEntreLasDelGrupo()
        Comun.VersionTPV = 2
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Dim tallas As New List(Of String)
        Respuestas.Responder("dlgIndicarTalla", Sub(d)
                                                    For Each t As ListViewItem In Ctl(d, "Tabla").Items
                                                        tallas.Add(t.Text)
                                                    Next
                                                    Ctl(d, "Tabla").Items(1).Selected = True
                                                    Ctl(d, "btnAceptar").PerformClick()
                                                End Sub)
        Dim linea = AñadirArticulo(tpv, "99990202")
        Assert.Equal({"M", "S"}, tallas)
        Assert.Equal("S", linea.Cells("cTalla1").Value)
    End Sub
#End Region

#Region "Devolución (trabajo 33)"
    ' BUSCAR TICKET: un concepto de sus líneas encuentra el ticket y la devolución lo carga.
    <Fact>
    Public Sub UnConceptoEncuentraElTicketQueSeDevuelve()
        Dim devolucion = Abrir(Of TPV.frmDevolucion)()
        Respuestas.Responder("dlgBuscarConceptosTickets", Sub(d)
                                                              Ctl(d, "txtConcepto").Text = "PANTALON DE PRUEBA"
                                                              Ctl(d, "btnBuscar").PerformClick()
                                                              Ctl(d, "btnAceptar").PerformClick()
                                                          End Sub)
        Ctl(devolucion, "btnBuscarTicket").PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal("99000001", Ctl(devolucion, "txtNTicket").Text)
        Assert.True(Ctl(devolucion, "btnModificarDto").Enabled)
    End Sub

    ' MODIFICAR DTO.: el 10 % sobre 100 deja el ticket en 90 y la línea en 90.
    <Fact>
    Public Sub ElDescuentoNuevoRecalculaElTicketYSusLineas()
        Dim devolucion = Abrir(Of TPV.frmDevolucion)()
        Ctl(devolucion, "txtNTicket").Text = "99000001"
        Dim total As String = ""
        Respuestas.Responder("dlgModificarDto", Sub(d)
                                                    Ctl(d, "txtDescuento").Text = "10"
                                                    total = Ctl(d, "txtTotal").Text
                                                    Ctl(d, "btnAceptar").PerformClick()
                                                End Sub)
        Ctl(devolucion, "btnModificarDto").PerformClick()
        Assert.Equal("90,00", total)
        Assert.Equal(90D, CDec(Valor("SELECT Total FROM CabTicket WHERE NTicket = @t")))
        Assert.Equal(10D, CDec(Valor("SELECT Descuento FROM CabTicket WHERE NTicket = @t")))
        Assert.Equal(90D, CDec(Valor("SELECT Pendiente FROM CabTicket WHERE NTicket = @t")))
        Assert.Equal(90D, CDec(Valor("SELECT PVPDescuento FROM Tickets WHERE NTicket = @t")))
    End Sub
#End Region

#Region "Cierre de caja (trabajo 36)"
    ' Con caja a cero y pantalla de cambio, el cambio escrito es el que vuelve a entrar en caja.
    <Fact>
    Public Sub ElCierreDejaEnCajaElCambioIndicado()
        Comun.Ticket.CajaACeroCierre = True
        Comun.Ticket.PantallaCambioCierre = True
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder("frmCierre", Sub(d) Ctl(d, "btnAceptar").PerformClick())
        Respuestas.Responder("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.Yes)
        Respuestas.Responder("dlgCambioEnCaja", Sub(d)
                                                    Ctl(d, "txtCantidad").Text = "50"
                                                    Ctl(d, "btnAceptar").PerformClick()
                                                End Sub)
        Respuestas.Responder("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.No)
        Ctl(tpv, "btnCierre").PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal(50D, CDec(Valor("SELECT Saldo FROM Movimientos WHERE Fila > @fila AND Operacion = '2' AND Concepto = 'CAMBIO EN CAJA'")))
    End Sub
#End Region

#Region "Crédito de clientes (trabajo 40)"
    Private Function Credito() As TPV.dlgCredito
        Dim ventana = Abrir(Of TPV.dlgCredito)()
        For Each item As ListViewItem In Ctl(ventana, "lstPendientes").Items
            item.Selected = (item.Text = NTicket)
        Next
        Return ventana
    End Function

    ' COBRAR con tarjeta: el ticket pendiente queda cobrado con esa tarjeta y su movimiento de cobro.
    <Fact>
    Public Sub CobrarConTarjetaCierraElTicketPendiente()
        Dim ventana = Credito()
        Respuestas.Responder("dlgCobrarTickets", Sub(d)
                                                     Ctl(d, "OpTarjeta").Checked = True
                                                     Ctl(d, "ckImprimir").Checked = False
                                                     Ctl(d, "btnAceptar").PerformClick()
                                                 End Sub)
        PulsarBoton(Ctl(ventana, "BarraTipo"), 4)
        Assert.Empty(Respuestas)
        Assert.Equal("C", Valor("SELECT Estado FROM CabTicket WHERE NTicket = @t"))
        Assert.Equal("VISA", Valor("SELECT Tarjeta FROM CabTicket WHERE NTicket = @t"))
        Assert.Equal(0D, CDec(Valor("SELECT Pendiente FROM CabTicket WHERE NTicket = @t")))
        Assert.Equal("2", CStr(Valor("SELECT Pago FROM Movimientos WHERE Ticket = @t AND Operacion = '4'")))
    End Sub

    ' VER TICKET: muestra las líneas del ticket elegido.
    <Fact>
    Public Sub VerTicketMuestraSusLineas()
        Dim ventana = Credito()
        PulsarBoton(Ctl(ventana, "BarraTipo"), 3)
        Dim ver As Form = Nothing
        For Each f As Form In Application.OpenForms
            If TypeOf f Is TPV.dlgVerTicket Then ver = f
        Next
        Abiertas.Add(ver)
        Assert.Equal("Ticket Nº " & NTicket, ver.Text)
        Assert.Equal("PANTALON DE PRUEBA", Ctl(ver, "lstTicket").Items(0).SubItems(1).Text)
    End Sub
#End Region
End Class
