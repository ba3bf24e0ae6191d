Imports System.IO

' TPV de comercio (frmTPV y las ventanas que abre): contra el sustituto de SQL Server con la base
' TPVStandar y bajo Xvfb, en la demo del sector estándar (VersionTPV 1). El código del programa abre sus diálogos
' con ShowDialog y la prueba los contesta, en orden, cuando aparecen (Respuestas). Todo sale del terminal 97:
' tickets ___97…, movimientos y facturas Y__97…; el ticket pendiente T..9799000001 es del cliente 99998.
Public Class TPVTests
    Implements IDisposable

    ''' <summary>
    ''' Snapshot of the shared Comun settings, taken by the field initializer before the constructor
    ''' overwrites them. Dispose writes the ten values back by index, so a new setting needs both an
    ''' entry here and an assignment at the matching index in Dispose.
    ''' </summary>
    Private ReadOnly Globales As Object() = {Comun.CodigoTerminal, Comun.VersionTPV, Comun.TipoVersionTPV, Comun.VersionDemostrativa, Comun.AlmacenDefecto, Comun.CajaActual, Comun.Ticket, Comun.ImpresorasDef, Comun.ConfigTPV, Comun.CodigoCajon}
    Private ReadOnly NTicket As String = "T" & Format(Now, "yy") & "97" & "99000001"
    ''' <summary>
    ''' Fresh temp folder for each test instance. The printing tests read the single file found
    ''' under its TICKETS subfolder.
    ''' </summary>
    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "tpv-comercio-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Queue of dialog answers. Tests register them in the order the dialogs should open.
    ''' Assert.Empty(Respuestas) after the action then checks that no answer was left unused.
    ''' </summary>
    Private ReadOnly Respuestas As New Contestador
    ''' <summary>
    ''' Forms opened through Abrir, plus the dlgVerTicket found by hand, are disposed in Dispose.
    ''' </summary>
    Private ReadOnly Abiertas As New List(Of Form)

    Public Sub New()
        Preparar()
        ' Terminal 97 is the marker Borrar's patterns key on: ticket numbers whose fourth and
        ' fifth characters are 97, invoices matching Y__97, and movements with CodTerminal '97'.
        Comun.CodigoTerminal = "97"
        ' VersionTPV 1 is the base every test starts from. The jewellery (4) and size (2) tests
        ' override it inside their own bodies, and xUnit builds a new instance per test, so this
        ' line resets it.
        Comun.VersionTPV = 1
        Comun.TipoVersionTPV = 1
        Comun.VersionDemostrativa = True
        Comun.AlmacenDefecto = "97"
        Comun.CajaActual = "T"
        Comun.CodigoCajon = "01"
        Comun.Ticket.Cajon = False : Comun.Ticket.Ticket = False : Comun.Ticket.Visor = False : Comun.Ticket.PDA = False
        With Comun.Ticket ' los códigos del cajón que Form1 lee del registro (los de fábrica)
            ' These ten codes are the exact bytes AbrirElCajonLoAnotaYLoManda expects in the
            ' spooled file, in CodCajon1 to CodCajon10 order. Changing one here means changing
            ' that byte array too.
            .CodCajon1 = "27" : .CodCajon2 = "112" : .CodCajon3 = "0" : .CodCajon4 = "50" : .CodCajon5 = "250"
            .CodCajon6 = "255" : .CodCajon7 = "255" : .CodCajon8 = "255" : .CodCajon9 = "255" : .CodCajon10 = "0"
        End With
        ' The ticket printer name is also the subfolder of Carpeta where the printing tests look
        ' for output.
        Comun.ImpresorasDef.Tickets = "TICKETS"
        Directory.CreateDirectory(Carpeta)
        ' Set before any form opens, so the printing tests find their output inside this
        ' instance's own folder. Each new instance sets the process-wide variable again.
        Environment.SetEnvironmentVariable("TPV_SPOOL", Carpeta)
        ' Clears rows left by a run that never reached Dispose, so the seed rows below are the
        ' only ones carrying these codes.
        Borrar()
        ' Seller 99 is the default user. The tests expect it as the ticket's Vendedor and as a
        ' movement's CodVendedor.
        Ejecutar("INSERT INTO Usuarios (Codigo, Nombre, Defecto) VALUES ('99', 'VENDEDOR DE PRUEBA', 1)")
        Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('97', 'ALMACEN 97')")
        Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('98', 'ALMACEN 98')")
        ' CAMISA has PedirCantidad, PedirPrecio and PedirDescripcion set to 1, so adding it opens
        ' dlgModCantidad, dlgModPrecio and dlgModDescripcion in turn. It has 5 units in warehouse
        ' 97 and 5 in warehouse 98.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoBarras, PVP, PrecioActual, Impuestos, RecargoVenta, PedirCantidad, PedirPrecio, PedirDescripcion, UsarTallas) VALUES ('999901', 'CAMISA', '', '99990101', 10, 0, 21, 0, 1, 1, 1, 0)")
        ' PANTALON uses size group 99, with PVP 20 and PVP1 18. Client 99998 has TarifaDefecto
        ' '1', and ElClienteDelTicketPoneSuTarifa expects its lines to drop from 20 to 18.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoBarras, PVP, PVP1, PrecioActual, Impuestos, RecargoVenta, PedirCantidad, PedirPrecio, PedirDescripcion, UsarTallas, GrupoTallas) VALUES ('999902', 'PANTALON', '', '99990202', 20, 18, 0, 21, 0, 0, 0, 0, 1, '99')")
        ' CALCETINES costs 5 at 16 % IVA and opens no dialog. Its extra barcode 99990399, inserted
        ' into CodigosBarras below, adds the same article as 99990303.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoBarras, PVP, PVP1, PrecioActual, Impuestos, RecargoVenta, PedirCantidad, PedirPrecio, PedirDescripcion, UsarTallas) VALUES ('999903', 'CALCETINES', '', '99990303', 5, 4, 0, 16, 0, 0, 0, 0, 0)")
        Ejecutar("INSERT INTO CodigosBarras (CodArticulo, CodigoBarras) VALUES ('999903', '99990399')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('999901', '97', 5, 0)")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('999901', '98', 5, 0)")
        ' Only size M of PANTALON has stock, 5 in warehouse 97. Size S has no row, which
        ' dlgStockTallas shows as 0. Returning or cancelling the seeded line raises M from 5 to 6.
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin, GrupoTallas, Talla) VALUES ('999902', '97', 5, 0, '99', 'M')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('999903', '97', 5, 0)")
        Ejecutar("INSERT INTO GruposTallas (Codigo, Nombre) VALUES ('99', 'TALLAS DE PRUEBA')")
        ' Two sizes in group 99. dlgIndicarTalla lists them M then S, as
        ' LaTallaSeEligeEntreLasDelGrupo records, so index 0 is M and index 1 is S.
        Ejecutar("INSERT INTO Tallas (Codigo, GrupoTallas, Descripcion) VALUES ('S', '99', 'PEQUEÑA')")
        Ejecutar("INSERT INTO Tallas (Codigo, GrupoTallas, Descripcion) VALUES ('M', '99', 'MEDIANA')")
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, CIF, TarifaDefecto) VALUES ('99998', 'CLIENTE DE PRUEBA', 'B99999998', '1')")
        ' Invoice series Y, which the invoice dialogs select with FindStringExact("Y"). The
        ' invoice codes built from it match Borrar's 'Y__97%'.
        Ejecutar("INSERT INTO SeriesFacturacion (Serie, IsVis) VALUES ('Y', 1)")
        ' Pending ticket of client 99998: total 100, Cobrado 0, Pendiente 100, Estado 'P'. Valor
        ' binds @t to NTicket and @f to Now.
        Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Vendedor, Cliente, Descuento, TotalSinDescuento, Total, Cobrado, Pendiente, Estado) VALUES (@t, @f, '99', '99998', 0, 100, 100, 0, 100, 'P')")
        ' Its single line is one PANTALON, size M, from warehouse 97, at 100 with 21 % IVA. That
        ' unit goes back to Stock when the ticket is returned or cancelled.
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, PVPDescuento, CodArticulo, CodAlmacen, GrupoTallas, Talla, Cobrar, ValorIva, ValorRecargo) VALUES (@t, '01', 1, 'PANTALON DE PRUEBA', 100, 100, '999902', '97', '99', 'M', 1, 21, 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
        ' Globales is an Object array, so these assignments rely on implicit conversion back to
        ' each setting's type. The index order must match the initializer.
        Comun.CodigoTerminal = Globales(0) : Comun.VersionTPV = Globales(1) : Comun.TipoVersionTPV = Globales(2) : Comun.VersionDemostrativa = Globales(3)
        Comun.AlmacenDefecto = Globales(4) : Comun.CajaActual = Globales(5) : Comun.Ticket = Globales(6) : Comun.ImpresorasDef = Globales(7) : Comun.ConfigTPV = Globales(8) : Comun.CodigoCajon = Globales(9)
        ' The recursive delete also removes any spooled files under TICKETS.
        Directory.Delete(Carpeta, True)
    End Sub

    Private Sub Borrar()
        ' Detail tables are cleared before their headers. In LIKE '___97%', the three underscores
        ' match exactly one series letter and two year digits, so T, D and R tickets of terminal
        ' 97 all go, NTicket included.
        For Each tabla As String In {"Tickets", "CabTicket", "TicketsAparc", "CabTicketAparc"}
            Ejecutar("DELETE FROM " & tabla & " WHERE NTicket LIKE '___97%'")
        Next
        Ejecutar("DELETE FROM Movimientos WHERE CodTerminal = '97'")
        ' Vencimientos and DetalleFacturas are cleared before Facturas, both here and in the
        ' DataBaseTPV2 database, where the archived-invoice test inserts.
        Ejecutar("DELETE FROM Vencimientos WHERE NFactura LIKE 'Y__97%'")
        Ejecutar("DELETE FROM DetalleFacturas WHERE Codigo LIKE 'Y__97%'")
        Ejecutar("DELETE FROM Facturas WHERE Codigo LIKE 'Y__97%'")
        Ejecutar("DELETE FROM " & Comun.DataBaseTPV2 & "..DetalleFacturas WHERE Codigo LIKE 'Y__97%'")
        Ejecutar("DELETE FROM " & Comun.DataBaseTPV2 & "..Facturas WHERE Codigo LIKE 'Y__97%'")
        ' The series, client and size rows go only after the tickets and invoices that refer to
        ' them.
        Ejecutar("DELETE FROM SeriesFacturacion WHERE Serie = 'Y'")
        Ejecutar("DELETE FROM Clientes WHERE NCliente = '99998'")
        Ejecutar("DELETE FROM Tallas WHERE GrupoTallas = '99'")
        Ejecutar("DELETE FROM GruposTallas WHERE Codigo = '99'")
        ' The pattern '99990_' matches six characters starting with 99990. That covers 999901 to
        ' 999904 and the 99990A of the gift test. Images, prices, stock and barcodes are removed
        ' before Articulos.
        Ejecutar("DELETE FROM ImagenesArt WHERE CodArticulo LIKE '99990_'")
        Ejecutar("DELETE FROM PreciosArticulos WHERE CodArticulo LIKE '99990_'")
        Ejecutar("DELETE FROM Stock WHERE CodArticulo LIKE '99990_'")
        Ejecutar("DELETE FROM CodigosBarras WHERE CodArticulo LIKE '99990_'")
        Ejecutar("DELETE FROM Articulos WHERE CodArticulo LIKE '99990_'")
        Ejecutar("DELETE FROM Almacenes WHERE Codigo IN ('97', '98')")
        Ejecutar("DELETE FROM Usuarios WHERE Codigo = '99'")
        ' The points configuration is matched by MesesCaducidad 97, the marker value that
        ' ElClienteGanaLosPuntosDeCadaTramoDelTotal writes.
        Ejecutar("DELETE FROM ConfPuntosPorCantidad WHERE MesesCaducidad = 97")
    End Sub

    Private Function Valor(ByVal sql As String) As Object
        Return Entorno.Valor(sql, "@t", NTicket, "@f", Now)
    End Function

    ''' <summary>
    ''' Valor with its result discarded.
    ''' </summary>
    Private Sub Ejecutar(ByVal sql As String)
        Valor(sql)
    End Sub

    ''' <summary>
    ''' New T needs a parameterless form. Show is modeless, so the call returns at once. DoEvents
    ''' lets the queued messages run before the test touches controls. The form is recorded in
    ''' Abiertas for disposal.
    ''' </summary>
    Private Function Abrir(Of T As {Form, New})() As T
        Dim ventana As New T
        Abiertas.Add(ventana)
        ventana.Show()
        Application.DoEvents()
        Return ventana
    End Function

    ' Escribe el código en TPV como el cajero y lo añade (Intro en txtBuscarCodigo pulsa AÑADIR): la línea añadida.
    Private Shared Function AñadirArticulo(ByVal tpv As TPV.frmTPV, ByVal codigo As String) As DataGridViewRow
        ' Because the program uses ShowDialog, PerformClick returns only after any dialogs the
        ' article opens have closed, so their answers must be queued before this call.
        tpv.txtBuscarCodigo.Text = codigo
        tpv.btnAñadir.PerformClick()
        ' The grid keeps a blank new-row placeholder last (Lineas skips it by IsNewRow), so Count
        ' - 2 is the line just added.
        Return tpv.lstTicket1.Rows(tpv.lstTicket1.Rows.Count - 2)
    End Function

    ' HACER VENTA (F5) y en frmVenta lo entregado en efectivo.
    Private Sub Vender(ByVal tpv As TPV.frmTPV, ByVal efectivo As String)
        ' Queued before the click because frmVenta opens modally inside btnVenta's handler.
        Respuestas.Responder(Of TPV.frmVenta)(Sub(v)
                                                  v.txtEfectivo.Text = efectivo
                                                  v.btnAceptar.PerformClick()
                                              End Sub)
        tpv.btnVenta.PerformClick()
        Assert.Empty(Respuestas)
    End Sub

    ' DEVOLUC.: el ticket pendiente, devuelto entero en efectivo (frmDevolucion, "Sí" y dlgGenerarDevolucion).
    Private Function Devolver() As TPV.frmTPV
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' Three answers in the order they are used. First, frmDevolucion takes ticket 99000001,
        ' moves all its lines with btnPasaTodo and chooses opDevolucion. Then a Yes to the
        ' message. Then dlgGenerarDevolucion is accepted.
        Respuestas.Responder(Of TPV.frmDevolucion)(Sub(d)
                                                       d.txtNTicket.Text = "99000001"
                                                       d.btnPasaTodo.PerformClick()
                                                       d.opDevolucion.Checked = True
                                                       d.btnAceptar.PerformClick()
                                                   End Sub)
        Respuestas.Responder(DialogResult.Yes)
        Respuestas.Responder(Of TPV.dlgGenerarDevolucion)(Sub(g) g.btnAceptar.PerformClick())
        tpv.btnDevolucion.PerformClick()
        Assert.Empty(Respuestas)
        Return tpv
    End Function

    ' CLIENTE: el 99998, elegido en dlgBuscarCliente.
    Private Sub ElegirCliente(ByVal tpv As TPV.frmTPV)
        Respuestas.Responder(Of TPV.dlgBuscarCliente)(Sub(b)
                                                          b.txtNCliente.Text = "99998"
                                                          ' The client list may fill after the number is
                                                          ' typed, so the answer waits for a first item. It
                                                          ' then selects that item and presses button index 3
                                                          ' of BarraBuscarCli.
                                                          Esperar(Function() b.Tabla.Items.Count > 0)
                                                          b.Tabla.Items(0).Selected = True
                                                          PulsarBoton(b.BarraBuscarCli, 3)
                                                      End Sub)
        tpv.btnCliente.PerformClick()
        Assert.Empty(Respuestas)
    End Sub

    Private Function Lineas(ByVal tpv As TPV.frmTPV) As String()
        ' Concepts of the real lines only, skipping the placeholder row. An empty ticket gives an
        ' empty array.
        Return (From f As DataGridViewRow In tpv.lstTicket1.Rows Where Not f.IsNewRow Select CStr(f.Cells("cConcepto1").Value)).ToArray
    End Function

#Region "Venta"
    ' Por código de barras y por código de barras adicional; la segunda línea NO COBRAR. La venta escribe cabecera,
    ' líneas (la no cobrada con Cobrar 0), el cobro en efectivo sin el cambio y resta el stock de las dos.
    <Fact>
    Public Sub LaVentaEscribeTicketLineasCobroYStock()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        AñadirArticulo(tpv, "99990303")
        ' Only the second line, added through 99990399, is current when btnNoCobrar runs. The
        ' total therefore stays at the first line's 5,00.
        tpv.lstTicket1.CurrentCell = AñadirArticulo(tpv, "99990399").Cells("cConcepto1")
        tpv.btnNoCobrar.PerformClick()
        Assert.Equal("5,00", tpv.lbTotalImporte.Text)
        Vender(tpv, "20")
        ' The new sale's number has 000 after terminal 97, which keeps the seeded pending ticket
        ' (…99000001) out of this query.
        Dim cab As DataRow = Leer("SELECT * FROM CabTicket WHERE NTicket LIKE 'T__97000%'").Rows(0)
        Assert.Equal(5D, CDec(cab("Total")))
        ' Cambio is the cash handed over minus the total: 20 − 5 = 15.
        Assert.Equal(15D, CDec(cab("Cambio")))
        Assert.Equal("C", cab("Estado"))
        Assert.Equal("99", cab("Vendedor"))
        Dim lin As DataTable = Leer("SELECT Cobrar, BaseImp, CuotaIva FROM Tickets WHERE NTicket = @n ORDER BY Indice", "@n", cab("NTicket"))
        Assert.Equal({True, False}, (From f As DataRow In lin.Rows Select CBool(f("Cobrar"))).ToArray)
        ' BaseImp of the charged line is 5 / 1.16 = 4.3103448…, which rounds to 4.310345 at six
        ' decimals.
        Assert.Equal(4.310345D, CDec(lin.Rows(0)("BaseImp")))
        Dim mov As DataRow = Leer("SELECT Operacion, Saldo, Pago FROM Movimientos WHERE Ticket = @n", "@n", cab("NTicket")).Rows(0)
        ' Saldo is the sale total of 5, not the 20 handed over. Operacion 4 is also the code the
        ' seeded "COBRO TICKET" movements use.
        Assert.Equal({"4", "5", "1"}, {CStr(mov("Operacion")), CStr(CDec(mov("Saldo"))), CStr(mov("Pago"))})
        ' Stock falls from 5 to 3 because both lines, charged and uncharged, are subtracted.
        Assert.Equal(3D, CDec(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999903'")))
        Assert.Empty(Lineas(tpv))
    End Sub

    ' El ticket de un cliente con un artículo de regalo de código no numérico se imprime, con lo que falta para el regalo.
    <Fact>
    Public Sub ElTicketConUnArticuloDeRegaloSeImprime()
        ' A non-numeric article code that still falls under Borrar's '99990_'. The pending
        ' ticket's line is then pointed at it.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Regalar, CantidadRegalar) VALUES ('99990A', 'GORRA', 1, 3)")
        Ejecutar("UPDATE Tickets SET CodArticulo = '99990A' WHERE NTicket = @t")
        Comun.Ticket.LineaTotal = "TOTAL"
        ImpresionTickets.ImprimirTicketGeneral(NTicket, False)
        ' Assert.Single fails if printing produced no file or more than one under Carpeta\TICKETS.
        Assert.Contains("para regalo", File.ReadAllText(Assert.Single(Directory.GetFiles(Path.Combine(Carpeta, "TICKETS")))))
    End Sub

    ' BUSCAR (F9): el artículo elegido en frmBusArt1 entra en el ticket.
    <Fact>
    Public Sub ElArticuloBuscadoEntraEnElTicket()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder(Of TPV.frmBusArt1)(Sub(b)
                                                    ' Part of the name, "CALCETI". Results may arrive
                                                    ' later, so the answer waits for a row before
                                                    ' accepting.
                                                    b.txtArticulo.Text = "CALCETI"
                                                    Esperar(Function() b.Tabla.Items.Count > 0)
                                                    b.btnAceptar.PerformClick()
                                                End Sub)
        tpv.btnBusqueda.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal({"CALCETINES"}, Lineas(tpv))
    End Sub
#End Region

    ' Joyería (VersionTPV 4): el código propio de una línea de precios pone su precio, su IVA y su código de precio.
    <Fact>
    Public Sub ElCodigoPropioPoneElPrecioDeSuLinea()
        ' Changed for this test only; the next instance resets it to 1.
        Comun.VersionTPV = 4
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoBarras, PVP, PrecioActual, Impuestos, RecargoVenta, PedirCantidad, PedirPrecio, PedirDescripcion, UsarTallas, UsarPrecios) VALUES ('999904', 'ANILLO', '', '', 0, 0, 16, 0, 0, 0, 0, 0, 1)")
        Ejecutar("INSERT INTO PreciosArticulos (CodArticulo, Indice, CodPropio, PVP, TipoIvaVenta, BaseImpVenta) VALUES ('999904', 1, 'AN1', 116, 16, 100)")
        Ejecutar("INSERT INTO PreciosArticulos (CodArticulo, Indice, CodPropio, PVP, TipoIvaVenta, BaseImpVenta) VALUES ('999904', 2, 'AN2', 290, 16, 250)")
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' Lowercase "an2" finds CodPropio AN2. The line carries that price row's PVP 290, IVA 16
        ' and code, with a discount of 0,00.
        Dim linea = AñadirArticulo(tpv, "an2")
        Assert.Equal({"ANILLO", "290,00", "290,00", "0,00", "AN2", "16"}, {linea.Cells("cConcepto1").Value, linea.Cells("cPVP1").Value, linea.Cells("cPrecio1").Value, CStr(linea.Cells("cDto1").Value), linea.Cells("cCodPrecio1").Value, CStr(linea.Cells("cValorIVA1").Value)})
    End Sub

    ' Puntos por cantidad: el cliente gana los puntos de cada tramo entero del total; 57,80 con 2 puntos cada 10 da 10.
    <Fact>
    Public Sub ElClienteGanaLosPuntosDeCadaTramoDelTotal()
        ' La configuración de puntos es una sola fila, que frmConfiguracion borra y vuelve a escribir: la prueba pone la suya.
        Ejecutar("DELETE FROM ConfPuntosPorCantidad")
        ' The configuration gives 2 points for every 10 of total, with MinTicket 0. 57,80 holds
        ' five whole steps of 10, so 5 × 2 = 10 points; the remaining 7,80 earns nothing.
        ' MesesCaducidad 97 is the marker Borrar deletes by.
        Ejecutar("INSERT INTO ConfPuntosPorCantidad (Puntos, Cantidad, MinTicket, UsarPorPorcentaje, MesesCaducidad) VALUES (2, 10, 0, 1, 97)")
        Comun.Ticket.PuntosPorCantidad = True
        ' The same 57,80 is given both as Comun.TotalVenta and as CantidadAplicarDescuento before
        ' the form is shown.
        Comun.TotalVenta = "57,80"
        Using v As New TPV.frmVenta
            v.CantidadAplicarDescuento = 57.8
            v.txtNCliente.Text = "99998"
            v.Show()
            Assert.Equal("10", v.lbPuntosASumar.Text)
        End Using
    End Sub

    ' DTO. sobre los pendientes del cliente: el ticket de 100 que ya tenía un 10 % queda con un 20 % en 80, como su línea.
    <Fact>
    Public Sub ElDescuentoDeLosPendientesSustituyeAlQueTenian()
        ' Seeds an earlier 10 % discount: 100 becomes 90 in both the header and the line.
        Ejecutar("UPDATE CabTicket SET Descuento = 10, Total = 90, Pendiente = 90 WHERE NTicket = @t")
        Ejecutar("UPDATE Tickets SET PVPDescuento = 90 WHERE NTicket = @t")
        Using v As New TPV.frmVenta
            v.txtNCliente.Text = "99998"
            v.Show()
            Respuestas.Responder("dlgModificarDto", Sub(d)
                                                        Ctl(d, "txtDescuento").Text = "20"
                                                        Ctl(d, "btnAceptar").PerformClick()
                                                    End Sub)
            v.btnDto.PerformClick()
            Assert.Empty(Respuestas)
        End Using
        ' The new 20 % applies to the undiscounted 100 and gives 80. Applied on top of 90, it
        ' would have given 72.
        Assert.Equal(80D, CDec(Valor("SELECT Total FROM CabTicket WHERE NTicket = @t")))
        Assert.Equal(80D, CDec(Valor("SELECT PVPDescuento FROM Tickets WHERE NTicket = @t")))
    End Sub

#Region "Línea del ticket"
    ' El artículo pide cantidad, precio y descripción: la línea lleva lo escrito; DEVOLUCIÓN la hace negativa.
    <Fact>
    Public Sub UnArticuloQuePideCantidadPrecioYDescripcionEntraConLoEscrito()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' Queued in the order the article opens its dialogs: quantity, then price, then
        ' description. ckDevolucion turns the quantity 2 into -2.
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

    ' QUITAR LIN. (May+F2): la línea elegida sale del ticket y el total baja.
    <Fact>
    Public Sub QuitarLineaLaSacaDelTicketYDelTotal()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        tpv.lstTicket1.CurrentCell = AñadirArticulo(tpv, "99990303").Cells("cConcepto1")
        AñadirArticulo(tpv, "99990202")
        ' Row 0 is CALCETINES at 5,00. Once it is removed, 20,00 is PANTALON alone, which under
        ' VersionTPV 1 opened no size dialog.
        tpv.lstTicket1.CurrentCell = tpv.lstTicket1.Rows(0).Cells("cConcepto1")
        tpv.btnQuitar.PerformClick()
        Assert.Equal({"PANTALON"}, Lineas(tpv))
        Assert.Equal("20,00", tpv.lbTotalImporte.Text)
    End Sub

    ' ALMACÉN (F10): la línea sale del almacén elegido en dlgModAlmacen, no del marcado.
    <Fact>
    Public Sub LaLineaSaleDelAlmacenElegido()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' With the flags cleared, adding CAMISA opens only the warehouse dialog.
        Ejecutar("UPDATE Articulos SET PedirCantidad = 0, PedirPrecio = 0, PedirDescripcion = 0 WHERE CodArticulo = '999901'")
        ' Clicked before the answer is queued, so this click opens nothing that Respuestas must
        ' answer. dlgModAlmacen opens later, when the article is added.
        Ctl(tpv, "btnAlmacen").PerformClick()
        Respuestas.Responder("dlgModAlmacen", Sub(d)
                                                  Dim tabla = Ctl(d, "Tabla")
                                                  ' Row 0 is skipped. Column 1 holds the warehouse
                                                  ' code, and the row holding 98 becomes the current
                                                  ' one.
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
                                                    ' Records the sizes as listed, before index 1 (S) is
                                                    ' chosen.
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

    ' C. MANUAL (May+F3): la línea lleva la cantidad, el concepto, el precio y el IVA elegido.
    <Fact>
    Public Sub UnConceptoManualEntraConSuIva()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Dim iva As String = ""
        Respuestas.Responder(Of TPV.frmConManual)(Sub(m)
                                                      m.txtCantidad.Text = "2"
                                                      m.txtConcepto.Text = "ARREGLO"
                                                      m.txtPrecio.Text = "3,5"
                                                      m.cmbTipoIVA.SelectedIndex = m.cmbTipoIVA.Items.Count - 1
                                                      ' The IVA value is read from TiposIVA by the combo's
                                                      ' text while the dialog is still open. The expected
                                                      ' value therefore follows whatever types the
                                                      ' database holds.
                                                      iva = Valor("SELECT Valor FROM TiposIVA WHERE Descripcion = '" & m.cmbTipoIVA.Text & "'").ToString
                                                      m.btnAceptar.PerformClick()
                                                  End Sub)
        tpv.btnConManual.PerformClick()
        Dim linea = tpv.lstTicket1.Rows(0)
        ' Importe is 2 × 3,50 = 7,00. Both IVA values pass through CDec before comparison.
        Assert.Equal({"2", "ARREGLO", "3,50", "7,00", CStr(CDec(iva))}, {CStr(linea.Cells("cCantidad1").Value), linea.Cells("cConcepto1").Value, linea.Cells("cPVP1").Value, linea.Cells("cImporte1").Value, CStr(linea.Cells("cValorIVA1").Value)})
    End Sub
#End Region

#Region "Aparcar y vendedores"
    ' APARCAR guarda el ticket y deja la pantalla vacía; RECUPERAR lo devuelve y lo quita de los aparcados.
    <Fact>
    Public Sub ElTicketAparcadoSeRecupera()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        AñadirArticulo(tpv, "99990303")
        tpv.btnAparcar.PerformClick()
        Assert.Empty(Lineas(tpv))
        ' Aparcar stores the line in TicketsAparc under a terminal 97 number, while the screen
        ' becomes empty.
        Assert.Equal("CALCETINES", Valor("SELECT Concepto FROM TicketsAparc WHERE NTicket LIKE '___97%'"))
        Respuestas.Responder(Of TPV.dlgAparcados)(Sub(a)
                                                      a.Tabla.Items(0).Selected = True
                                                      a.btnDesaparcar.PerformClick()
                                                  End Sub)
        tpv.btnDesAparcar.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal({"CALCETINES"}, Lineas(tpv))
        Assert.Equal("5,00", tpv.lbTotalImporte.Text)
        ' Recovering the ticket removes its parked header, so no parked header of terminal 97 is
        ' left.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CabTicketAparc WHERE NTicket LIKE '___97%'")))
    End Sub

    ' VENDEDOR (F1): cada vendedor conserva su ticket abierto, también cuando lo ha vaciado (CANC. VENTA).
    <Fact>
    Public Sub CadaVendedorConservaSuTicket()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' Queues a frmVendedor answer that selects only the item whose text is the code, then
        ' opens the window.
        Dim Cambiar = Sub(codigo As String)
                          Respuestas.Responder(Of TPV.frmVendedor)(Sub(v)
                                                                       For Each i As ListViewItem In v.lstVendedores.Items
                                                                           i.Selected = (i.Text = codigo)
                                                                       Next
                                                                       v.btnAceptar.PerformClick()
                                                                   End Sub)
                          tpv.btnVendedor.PerformClick()
                      End Sub
        AñadirArticulo(tpv, "99990303")
        Cambiar("01")
        Assert.Empty(Lineas(tpv))
        Cambiar("99")
        Assert.Equal({"CALCETINES"}, Lineas(tpv))
        ' CANC. VENTA empties seller 99's ticket. The round trip through 01 then checks that the
        ' emptied ticket is what comes back, not the earlier line.
        tpv.btnCanVenta.PerformClick()
        Assert.Equal("0,00", tpv.lbTotalImporte.Text)
        Cambiar("01")
        Cambiar("99")
        Assert.Empty(Respuestas)
        Assert.Empty(Lineas(tpv))
    End Sub
#End Region

#Region "Devolución"
    ' DEVOLUC. desde el TPV: el ticket del cliente se devuelve entero en efectivo; queda el ticket D, su
    ' movimiento de devolución y el stock vuelve a la talla.
    <Fact>
    Public Sub LaDevolucionEscribeSuTicketSuMovimientoYElStock()
        Dim tpv = Devolver()
        ' The return creates a D ticket of −100 that points back to NTicket, with the same client
        ' and Estado C.
        Dim cab As DataRow = Leer("SELECT * FROM CabTicket WHERE NTicket LIKE 'D__97%'").Rows(0)
        Assert.Equal({"-100", NTicket, "99998", "C"}, {CStr(CDec(cab("Total"))), cab("NTicketOriginal"), cab("Cliente"), cab("Estado")})
        Assert.Equal("PANTALON DE PRUEBA", Valor("SELECT Concepto FROM Tickets WHERE NTicket LIKE 'D__97%'"))
        Assert.Equal(100D, CDec(Valor("SELECT Saldo FROM Movimientos WHERE Operacion = '5' AND CodTerminal = '97'")))
        Assert.Equal(6D, CDec(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999902' AND Talla = 'M'")))
        Assert.Empty(Lineas(tpv))
    End Sub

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
        ' The field holds only the last eight characters, 99000001, without series, year and
        ' terminal.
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
                                                    ' Read before accepting: 100 less 10 % shows as
                                                    ' 90,00. Pendiente also becomes 90 because Cobrado
                                                    ' is 0.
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

    ' Devolver entero un ticket de 90 con el 10 % de descuento guarda -100 como total sin descuento.
    <Fact>
    Public Sub LaDevolucionDeUnTicketConDescuentoGuardaSuTotalSinDescuento()
        ' A ticket of 90 after a 10 % discount: 90 / (1 − 0,10) = 100, stored as −100 on the
        ' return.
        Ejecutar("UPDATE CabTicket SET Descuento = 10, Total = 90, Pendiente = 90 WHERE NTicket = @t")
        Ejecutar("UPDATE Tickets SET PVPDescuento = 90 WHERE NTicket = @t")
        Devolver()
        Assert.Equal(-100D, CDec(Valor("SELECT TotalSinDescuento FROM CabTicket WHERE NTicket LIKE 'D__97%'")))
    End Sub
#End Region

#Region "Caja: movimientos, cajón y cierre"
    ' MOVIMIENTOS (May+F9): una salida de caja queda como operación 1 con su concepto e importe.
    <Fact>
    Public Sub UnaSalidaDeCajaQuedaEnMovimientos()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder(Of TPV.frmMovimientos)(Sub(m)
                                                        m.opSalida.Checked = True
                                                        m.txtMovimiento.Text = "PAGO A PROVEEDOR"
                                                        m.txtImporte.Text = "12,5"
                                                        ' Button1 is the button that saves the movement.
                                                        m.Button1.PerformClick()
                                                    End Sub)
        tpv.btnMovimientos.PerformClick()
        Assert.Empty(Respuestas)
        Dim mov As DataRow = Leer("SELECT Operacion, Saldo, CodVendedor FROM Movimientos WHERE CodTerminal = '97' AND Concepto = 'PAGO A PROVEEDOR'").Rows(0)
        ' The importe 12,5 is stored as Saldo, and CStr(CDec(...)) gives "12,5".
        Assert.Equal({"1", "12,5", "99"}, {CStr(mov("Operacion")), CStr(CDec(mov("Saldo"))), CStr(mov("CodVendedor"))})
    End Sub

    ' ABR. CAJÓN (Alt+B): los códigos del cajón van a la impresora de tickets y la apertura queda anotada.
    <Fact>
    Public Sub AbrirElCajonLoAnotaYLoManda()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        tpv.btnAbrirCajon.PerformClick()
        Dim Trabajo As String = Assert.Single(Directory.GetFiles(Path.Combine(Carpeta, "TICKETS")))
        ' Exactly the ten codes set in the constructor, in the same order.
        Assert.Equal(New Byte() {27, 112, 0, 50, 250, 255, 255, 255, 255, 0}, File.ReadAllBytes(Trabajo))
        Assert.Equal("6", CStr(Valor("SELECT Operacion FROM Movimientos WHERE CodTerminal = '97' AND Concepto = 'ABRIR CAJON'")))
    End Sub

    ' CIERRE sin caja a cero, impreso como ticket: el saldo (ventas + entradas) se imprime y queda en la operación 3.
    <Fact>
    Public Sub ElCierreImpresoEnTicketLlevaElSaldo()
        Comun.Ticket.CajaACeroCierre = False
        ' A collection of 10 and a fund entry of 5 give the expected saldo of 10 + 5 = 15.
        Ejecutar("INSERT INTO Movimientos (Operacion, Ticket, Concepto, Fecha, CodVendedor, Saldo, CodTerminal, CodCajon, Caja, Estado, Pago) VALUES ('4', @t, 'COBRO TICKET', @f, '99', 10, '97', '01', 'T', 'C', 1)")
        Ejecutar("INSERT INTO Movimientos (Operacion, Ticket, Concepto, Fecha, CodVendedor, Saldo, CodTerminal, CodCajon, Caja, Estado, Pago) VALUES ('2', '', 'FONDO', @f, '99', 5, '97', '01', 'T', 'C', 0)")
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder(Of TPV.frmCierre)(Sub(c) c.btnAceptar.PerformClick())
        ' Two Yes answers queued in one call, for two consecutive message boxes.
        Respuestas.Responder(DialogResult.Yes, DialogResult.Yes)
        Respuestas.Responder(Of TPV.dlgImpCierre)(Sub(i) i.btnTicket.PerformClick())
        tpv.btnCierre.PerformClick()
        Assert.Empty(Respuestas)
        Dim Texto As String = File.ReadAllText(Assert.Single(Directory.GetFiles(Path.Combine(Carpeta, "TICKETS"))))
        ' "15,00".PadLeft(15) is ten spaces followed by 15,00, so the printed column width must
        ' match exactly.
        Assert.Contains("SALDO ACTUAL:       " & "15,00".PadLeft(15), Texto)
        Assert.Equal(15D, CDec(Valor("SELECT Saldo FROM Movimientos WHERE CodTerminal = '97' AND Operacion = '3'")))
    End Sub

    ' Con caja a cero y pantalla de cambio, el cambio escrito es el que vuelve a entrar en caja.
    <Fact>
    Public Sub ElCierreDejaEnCajaElCambioIndicado()
        Comun.Ticket.CajaACeroCierre = True
        Comun.Ticket.PantallaCambioCierre = True
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' Answered by form name. MessageBoxForm gets Yes before the change dialog and No after it,
        ' in queue order.
        Respuestas.Responder("frmCierre", Sub(d) Ctl(d, "btnAceptar").PerformClick())
        Respuestas.Responder("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.Yes)
        Respuestas.Responder("dlgCambioEnCaja", Sub(d)
                                                    Ctl(d, "txtCantidad").Text = "50"
                                                    Ctl(d, "btnAceptar").PerformClick()
                                                End Sub)
        Respuestas.Responder("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.No)
        Ctl(tpv, "btnCierre").PerformClick()
        Assert.Empty(Respuestas)
        ' The 50 typed in dlgCambioEnCaja comes back as an Operacion 2 movement with concept
        ' CAMBIO EN CAJA.
        Assert.Equal(50D, CDec(Valor("SELECT Saldo FROM Movimientos WHERE CodTerminal = '97' AND Operacion = '2' AND Concepto = 'CAMBIO EN CAJA'")))
    End Sub
#End Region

#Region "Tickets del día, facturas y cliente"
    ' TICKETS (May+F7), ANULAR: el ticket desaparece con sus líneas y movimientos y el stock vuelve.
    <Fact>
    Public Sub AnularUnTicketDelDiaDevuelveElStock()
        ' Gives the pending ticket a collection movement, so its removal on cancelling can be
        ' checked.
        Ejecutar("INSERT INTO Movimientos (Operacion, Ticket, Concepto, Fecha, CodVendedor, Saldo, CodTerminal, CodCajon, Caja, Estado, Pago) VALUES ('4', @t, 'COBRO TICKET', @f, '99', 100, '97', '01', 'T', 'C', 1)")
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder(Of TPV.dlgTickets)(Sub(d)
                                                    For Each i As ListViewItem In d.Tabla.Items
                                                        ' Selects only the row whose column 1 is NTicket.
                                                        ' The Yes queued after this answer is consumed by
                                                        ' btnAnular's confirmation, and btnCancelar then
                                                        ' closes the window.
                                                        i.Selected = (i.SubItems(1).Text = NTicket)
                                                    Next
                                                    d.btnAnular.PerformClick()
                                                    d.btnCancelar.PerformClick()
                                                End Sub)
        Respuestas.Responder(DialogResult.Yes)
        tpv.btnTickets.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CabTicket WHERE NTicket = @t")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Tickets WHERE NTicket = @t")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Movimientos WHERE Ticket = @t")))
        ' Cancelling puts the size M unit back: 5 + 1 = 6.
        Assert.Equal(6D, CDec(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999902' AND Talla = 'M'")))
    End Sub

    ' HACER FACTURA (May+F6): la ventana de factura llega con las líneas del ticket; guardada, el ticket se vacía.
    <Fact>
    Public Sub ElTicketSeConvierteEnFactura()
        ' With IvaUnico False, HACER FACTURA opens dlgNuevaFacturaDesgloseIVA. With True, it opens
        ' dlgNuevaFactura, as the next test shows.
        Comun.ConfigTPV.IvaUnico = False
        Dim tpv = Abrir(Of TPV.frmTPV)()
        AñadirArticulo(tpv, "99990303")
        Respuestas.Responder("dlgNuevaFacturaDesgloseIVA", Sub(f)
                                                               Ctl(f, "txtNCliente").Text = "99998"
                                                               Ctl(f, "cmbSerie").SelectedIndex = Ctl(f, "cmbSerie").FindStringExact("Y")
                                                               Respuestas.GuardarFactura(f)
                                                           End Sub)
        tpv.btnFactura.PerformClick()
        Assert.Empty(Respuestas)
        Dim cab As DataRow = Leer("SELECT Codigo, Cliente, Total FROM Facturas WHERE Codigo LIKE 'Y__97%'").Rows(0)
        ' The invoice total equals the single CALCETINES line of 5.
        Assert.Equal({"99998", "5"}, {CStr(cab("Cliente")), CStr(CDec(cab("Total")))})
        Assert.Equal("CALCETINES", Valor("SELECT Concepto FROM DetalleFacturas WHERE Codigo = '" & CStr(cab("Codigo")) & "'"))
        Assert.Empty(Lineas(tpv))
    End Sub

    ' HACER FACTURA con un solo tipo de IVA por factura: la ventana de factura sin desglose llega con la línea del ticket.
    <Fact>
    Public Sub ConIvaUnicoElTicketLlegaALaFacturaSinDesglose()
        Comun.ConfigTPV.IvaUnico = True
        Dim tpv = Abrir(Of TPV.frmTPV)()
        AñadirArticulo(tpv, "99990303")
        Dim concepto As String = ""
        Respuestas.Responder(Of TPV.dlgNuevaFactura)(Sub(f)
                                                         concepto = f.Tabla.Items(0).SubItems(2).Text
                                                         f.Close()
                                                     End Sub)
        tpv.btnFactura.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal("CALCETINES", concepto)
    End Sub

    ' BUSCAR FACTURA (May+F4): la primera factura de la serie Y se abre en la ventana de esa clase y Ver la usa.
    Private Sub BuscarFactura(ByVal ventana As String, ByVal Ver As Action(Of Form))
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder(Of TPV.dlgBuscarFactura2)(Sub(b)
                                                           ' Two answers in order: dlgBuscarFactura2 picks the
                                                           ' first Y invoice with button 3 of BarraBuscarFac.
                                                           ' The window named by ventana then opens and Ver
                                                           ' handles it.
                                                           b.cmbSerie.SelectedIndex = b.cmbSerie.FindStringExact("Y")
                                                           Esperar(Function() b.Tabla.Items.Count > 0)
                                                           b.Tabla.Items(0).Selected = True
                                                           PulsarBoton(b.BarraBuscarFac, 3)
                                                           b.Close()
                                                       End Sub)
        Respuestas.Responder(ventana, Ver)
        tpv.btnBuscarFac.PerformClick()
        Assert.Empty(Respuestas)
    End Sub

    ' BUSCAR FACTURA: la factura encontrada se abre en su ventana (con desglose de IVA, la del desglose).
    <Fact>
    Public Sub LaFacturaBuscadaSeAbre()
        Comun.ConfigTPV.IvaUnico = False
        ' Code Y, year, 97, 00001 matches Borrar's 'Y__97%'. Entorno.Ejecutar is called directly
        ' because Valor does not bind @c.
        Dim codigo As String = "Y" & Format(Now, "yy") & "9700001"
        Entorno.Ejecutar("INSERT INTO Facturas (Codigo, Fecha, Cliente, BaseImponible, IVA, CuotaIVA, Total) VALUES (@c, @f, '99998', 10, 21, 2.1, 12.1)", "@c", codigo, "@f", Now.Date)
        Dim abierta As String = ""
        BuscarFactura("dlgNuevaFacturaDesgloseIVA", Sub(f)
                                                        abierta = Ctl(f, "txtNCliente").Text
                                                        f.Close()
                                                    End Sub)
        Assert.Equal("99998", abierta)
    End Sub

    ' Con desglose de IVA, la factura archivada se ve en la ventana del desglose: desde BUSCAR FACTURA y desde Ver de Archivadas,
    ' con el tipo de IVA y el total de cada línea y el desglose por tipo.
    <Fact>
    Public Sub LaFacturaArchivadaSeVeConSuDesglose()
        Comun.ConfigTPV.IvaUnico = False
        Dim codigo As String = "Y" & Format(Now, "yy") & "9700002"
        ' Inserted into DataBaseTPV2, so the search opens it in the archived-invoice window. The
        ' figures are a base of 10 at 16 %: 1,60 of tax and 11,60 in total.
        Entorno.Ejecutar("INSERT INTO " & Comun.DataBaseTPV2 & "..Facturas (Codigo, Fecha, Cliente, BaseImponible, IVA, CuotaIVA, Total) VALUES (@c, @f, '99998', 10, 16, 1.6, 11.6)", "@c", codigo, "@f", Now.Date)
        Entorno.Ejecutar("INSERT INTO " & Comun.DataBaseTPV2 & "..DetalleFacturas (Codigo, Indice, Cantidad, Concepto, Precio, Importe, TipoIva, Recargo, Total) VALUES (@c, 1, 1, 'CAMISA', 10, 10, 16, 0, 11.6)", "@c", codigo)
        BuscarFactura("dlgVerFacturaArcDesgloseIVA", Sub(f) f.Close())
        Dim gestion = Abrir(Of TPV.frmGestion)()
        ' Set before AbrirForm, and the viewer opened from Archivadas is then read as gestion's
        ' ActiveMdiChild.
        Comun.MDIGestion = gestion
        Dim archivadas As New TPV.frmFacturasArchivadas
        gestion.AbrirForm(archivadas, "Facturas Emitidas Archivadas")
        archivadas.Tabla.Items.Cast(Of ListViewItem).First(Function(f) f.SubItems(1).Text = codigo).Selected = True
        PulsarBoton(archivadas.BarraFacturar, 3)
        Dim ver = Assert.IsType(Of TPV.dlgVerFacturaArcDesgloseIVA)(gestion.ActiveMdiChild)
        Assert.Equal({"16% IVA", "11,60"}, {ver.Tabla.Items(0).SubItems(7).Text, ver.Tabla.Items(0).SubItems(8).Text})
        ' The breakdown row joins base, type, tax and total: 10,00, 16% IVA, 1,60 and 11,60.
        Assert.Equal("10,00 16% IVA 1,60 11,60", String.Join(" ", ver.lstTotal.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text)))
    End Sub

    ' CLIENTE (tallas, VersionTPV 2): las líneas ya puestas pasan a la tarifa del cliente (PVP1), cada una con su
    ' talla y sin quedar dobles.
    <Fact>
    Public Sub ElClienteDelTicketPoneSuTarifa()
        Comun.VersionTPV = 2
        Dim tpv = Abrir(Of TPV.frmTPV)()
        ' Two PANTALON lines, size index 0 (M) then index 1 (S). Each iteration queues its own
        ' answer before adding.
        For Each talla As Integer In {0, 1}
            Respuestas.Responder("dlgIndicarTalla", Sub(d)
                                                        Ctl(d, "Tabla").Items(talla).Selected = True
                                                        Ctl(d, "btnAceptar").PerformClick()
                                                    End Sub)
            AñadirArticulo(tpv, "99990202")
        Next
        ElegirCliente(tpv)
        Assert.Equal("CLIENTE:CLIENTE DE PRUEBA", tpv.btnCliente.Text)
        ' Both lines move from PVP 20 to the client's PVP1 of 18, giving 36,00 for the two.
        Assert.Equal({"1 M 18,00", "1 S 18,00"}, (From f As DataGridViewRow In tpv.lstTicket1.Rows Where Not f.IsNewRow Select f.Cells("cCantidad1").Value & " " & f.Cells("cTalla1").Value & " " & f.Cells("cPVP1").Value).ToArray)
        Assert.Equal("36,00", tpv.lbTotalImporte.Text)
    End Sub

    ' CLIENTE: una línea de media unidad sigue en el ticket, con su cantidad, al elegir el cliente (frmTPV.VisorPDA.vb).
    <Fact>
    Public Sub ElClienteDejaEnElTicketUnaLineaDeMediaUnidad()
        ' Makes CALCETINES ask for quantity, so the line can hold 0,5.
        Ejecutar("UPDATE Articulos SET PedirCantidad = 1 WHERE CodArticulo = '999903'")
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder("dlgModCantidad", Sub(d)
                                                   Ctl(d, "txtCantidad").Text = "0,5"
                                                   Ctl(d, "btnAceptar").PerformClick()
                                               End Sub)
        AñadirArticulo(tpv, "99990303")
        ElegirCliente(tpv)
        Assert.Equal({"0,5 CALCETINES"}, (From f As DataGridViewRow In tpv.lstTicket1.Rows Where Not f.IsNewRow Select CStr(f.Cells("cCantidad1").Value) & " " & f.Cells("cConcepto1").Value).ToArray)
    End Sub
#End Region

#Region "Serie, stock e imagen"
    ' SERIE CAJA: con la serie R el número del ticket siguiente empieza por R.
    <Fact>
    Public Sub LaSerieRCambiaElNumeroDeTicket()
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder(Of TPV.dlgCajaActualPubs)(Sub(c)
                                                           ' A Label has no PerformClick, so its protected
                                                           ' OnClick is invoked by reflection to raise Click.
                                                           GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c.lblCajaR, {EventArgs.Empty})
                                                           c.btnAceptar.PerformClick()
                                                       End Sub)
        tpv.btnSerie.PerformClick()
        Assert.Empty(Respuestas)
        ' The first number in series R is R, year, 97 and 0000000001.
        Assert.Equal("VENTA Nº: R" & Format(Now, "yy") & "9700000001", tpv.lbNTicket.Text)
    End Sub

    ' Tallas (VersionTPV 2): VER STOCK da el stock de cada talla; IMAGEN muestra la foto del artículo.
    <Fact>
    Public Sub ElStockPorTallasYLaImagenDelArticulo()
        Comun.VersionTPV = 2
        ' A 40×20 PNG is stored as the image of PANTALON.
        Using foto As New Bitmap(40, 20), datos As New MemoryStream
            foto.Save(datos, Imaging.ImageFormat.Png)
            Entorno.Ejecutar("INSERT INTO ImagenesArt (CodArticulo, Imagen) VALUES ('999902', @i)", "@i", datos.ToArray)
        End Using
        Dim tpv = Abrir(Of TPV.frmTPV)()
        Respuestas.Responder("dlgIndicarTalla", Sub(d)
                                                    Ctl(d, "Tabla").Items(0).Selected = True
                                                    Ctl(d, "btnAceptar").PerformClick()
                                                End Sub)
        AñadirArticulo(tpv, "99990202")
        Dim stock As New List(Of String), imagen As Image = Nothing
        Respuestas.Responder(Of TPV.dlgStockTallas)(Sub(s)
                                                        ' Each entry is the size and the stock shown in
                                                        ' column 2. The answers are queued in click order:
                                                        ' stock, then image.
                                                        stock.AddRange(From i As ListViewItem In s.Tabla.Items Select i.Text & "=" & i.SubItems(2).Text)
                                                        s.Close()
                                                    End Sub)
        Respuestas.Responder(Of TPV.dlgVerImagen)(Sub(v)
                                                      imagen = v.Imagen.Image
                                                      v.Close()
                                                  End Sub)
        tpv.btnStockTallas.PerformClick()
        tpv.btnImagenArticulo.PerformClick()
        Assert.Empty(Respuestas)
        ' Size M shows 5. Size S shows 0 because it has no Stock row.
        Assert.Equal({"M=5", "S=0"}, stock)
        Assert.NotNull(imagen)
    End Sub
#End Region

#Region "Crédito de clientes"
    Private Function Credito() As TPV.dlgCredito
        Dim ventana = Abrir(Of TPV.dlgCredito)()
        For Each item As ListViewItem In Ctl(ventana, "lstPendientes").Items
            ' Selects only the row for the seeded pending ticket.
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
                                                     ' Printing is turned off, so collecting the ticket
                                                     ' produces no spooled file.
                                                     Ctl(d, "ckImprimir").Checked = False
                                                     Ctl(d, "btnAceptar").PerformClick()
                                                 End Sub)
        PulsarBoton(Ctl(ventana, "BarraTipo"), 4)
        Assert.Empty(Respuestas)
        Assert.Equal("C", Valor("SELECT Estado FROM CabTicket WHERE NTicket = @t"))
        Assert.Equal("VISA", Valor("SELECT Tarjeta FROM CabTicket WHERE NTicket = @t"))
        Assert.Equal(0D, CDec(Valor("SELECT Pendiente FROM CabTicket WHERE NTicket = @t")))
        ' Paying by card records Pago 2, where the cash sale test expects 1.
        Assert.Equal("2", CStr(Valor("SELECT Pago FROM Movimientos WHERE Ticket = @t AND Operacion = '4'")))
    End Sub

    ' VER TICKET: muestra las líneas del ticket elegido.
    <Fact>
    Public Sub VerTicketMuestraSusLineas()
        Dim ventana = Credito()
        PulsarBoton(Ctl(ventana, "BarraTipo"), 3)
        Dim ver As Form = Nothing
        ' dlgVerTicket is found among the open forms instead of through Respuestas. It is then
        ' added to Abiertas so Dispose closes it.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is TPV.dlgVerTicket Then ver = f
        Next
        Abiertas.Add(ver)
        Assert.Equal("Ticket Nº " & NTicket, ver.Text)
        Assert.Equal("PANTALON DE PRUEBA", Ctl(ver, "lstTicket").Items(0).SubItems(1).Text)
    End Sub
#End Region
End Class
