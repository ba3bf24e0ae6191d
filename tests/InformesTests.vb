Imports System.IO

' Los listados (menú Listados de frmGestion) y los documentos se ven en el visor de informes (el sustituto de Crystal
' Reports): cada listado, desde su propio diálogo, muestra las filas que su código calcula de lo que el programa
' apuntó. Contra el sustituto de SQL Server, con los datos de un día de 2001 del terminal «96» (ventas, devolución,
' cierre, factura, albaranes, compras y artículos de la familia 9701) que ninguna otra prueba usa. Una lista exportada
' desde dlgImprimir y una factura impresa (en la impresora PDF de CUPS) llevan también sus filas.
Public Class InformesTests
    Implements IDisposable

    ''' <summary>
    ''' Fixed test day, a Thursday morning in March, so it falls in the first quarter and in the
    ''' March columns. Every row inserted below is stamped with it, and Listar sets every date
    ''' picker to it, so each listing's range starts and ends on this day.
    ''' </summary>
    Private Shared ReadOnly Dia As Date = #3/15/2001 10:00:00 AM#
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the terminal, version
    ''' and drawer codes before the constructor overwrites them. Dispose puts them back from here.
    ''' </summary>
    Private ReadOnly Globales As Object() = {Comun.CodigoTerminal, Comun.VersionTPV, Comun.CodigoCajon}
    ''' <summary>
    ''' Holds the queued answers for the message boxes and dialogs that the export and invoice tests
    ''' trigger. Dispose releases it before the forms are disposed.
    ''' </summary>
    Private ReadOnly Respuestas As New Contestador
    ''' <summary>
    ''' Every form a test opens is added here so Dispose can release it even when an assertion fails
    ''' first.
    ''' </summary>
    Private ReadOnly Abiertas As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this seeding runs, and Dispose undoes it, once
    ''' per test.
    ''' </summary>
    Public Sub New()
        Preparar()
        Comun.CodigoTerminal = "96"
        Comun.VersionTPV = 1
        Comun.CodigoCajon = "01"
        ' Clears rows left by an interrupted earlier run, so the fixed keys below can be inserted
        ' again.
        Borrar()
        For Each sql As String In {
            "INSERT INTO Familias (Codigo, Familia) VALUES ('9701', 'FAMILIA INFORMES')",
            "INSERT INTO Marcas (Codigo, Marca) VALUES ('9701', 'MARCA INFORMES')",
            "INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoFam, CodigoMarca, CodigoBarras, RefFab, PVP, Precio, Impuestos, CosteR, Compuesto, PrecioActual) VALUES ('970001', 'CAMISA INFORMES', 'CAMISA', '9701', '9701', '97001', 'R971', 12.1, 10, 21, 5, 0, 0)",
            "INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoFam, CodigoMarca, CodigoBarras, RefFab, PVP, Precio, Impuestos, CosteR, Compuesto, PrecioActual) VALUES ('970002', 'PANTALON INFORMES', 'PANTALON', '9701', '9701', '97002', 'R972', 24.2, 20, 21, 10, 0, 0)",
            "INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoFam, CodigoMarca, CodigoBarras, RefFab, PVP, Precio, Impuestos, CosteR, Compuesto, PrecioActual, GrupoTallas, GrupoColores) VALUES ('970003', 'JERSEY INFORMES', 'JERSEY', '9701', '9701', '97003', 'R973', 30, 24.79, 21, 10, 0, 0, '97', '97')",
            "INSERT INTO GruposTallas (Codigo, Nombre) VALUES ('97', 'TALLAS INFORMES')",
            "INSERT INTO Tallas (Codigo, GrupoTallas) VALUES ('S', '97')",
            "INSERT INTO Tallas (Codigo, GrupoTallas) VALUES ('M', '97')",
            "INSERT INTO GruposColores (Codigo, Nombre) VALUES ('97', 'COLORES INFORMES')",
            "INSERT INTO Colores (Codigo, GrupoColores) VALUES ('AZ', '97')",
            "INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('970001', '01', 10, 2)",
            "INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin) VALUES ('970002', '01', 1, 5)",
            "INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin, GrupoTallas, Talla, GrupoColores, Color) VALUES ('970003', '01', 4, 0, '97', 'S', '97', 'AZ')",
            "INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin, GrupoTallas, Talla, GrupoColores, Color) VALUES ('970003', '01', 6, 0, '97', 'M', '97', 'AZ')",
            "INSERT INTO Proveedores (NProveedor, Nombre) VALUES ('97001', 'PROVEEDOR INFORMES')",
            "INSERT INTO ProveedoresArt (CodArticulo, NProveedor) VALUES ('970001', '97001')",
            "INSERT INTO Clientes (NCliente, Nombre, CIF, FPago) VALUES ('97001', 'CLIENTE INFORMES', 'B97000001', 0)",
            "INSERT INTO CabTicket (NTicket, Fecha_Hora, Vendedor, Cliente, Descuento, Total) VALUES ('T0196000001', @f, '01', '97001', 0, 36.3)",
            "INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, PVPDescuento, BaseImp, ValorIva, ValorRecargo, CodArticulo, CodAlmacen, Cobrar) VALUES ('T0196000001', '01', 1, 'CAMISA', 12.1, 12.1, 10, 21, 0, '970001', '01', 1)",
            "INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, PVPDescuento, BaseImp, ValorIva, ValorRecargo, CodArticulo, CodAlmacen, Cobrar) VALUES ('T0196000001', '02', 1, 'PANTALON', 24.2, 24.2, 20, 21, 0, '970002', '01', 1)",
            "INSERT INTO CabTicket (NTicket, Fecha_Hora, Vendedor, Cliente, Descuento, Total) VALUES ('D0196000001', @f, '01', '97001', 0, 12.1)",
            "INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, PVPDescuento, BaseImp, ValorIva, ValorRecargo, CodArticulo, CodAlmacen, Cobrar) VALUES ('D0196000001', '01', 1, 'CAMISA', 12.1, 12.1, 10, 21, 0, '970001', '01', 1)",
            "INSERT INTO Facturas (Codigo, Cliente, Fecha, BaseImponible, IVA, CuotaIVA, Total, Cobrada) VALUES ('A019600001', '97001', @f, 40, 21, 8.4, 48.4, 'No')",
            "INSERT INTO DetalleFacturas (Codigo, Indice, CodArticulo, Cantidad, Concepto, Importe, TipoIva, Total, CodAlmacen) VALUES ('A019600001', 1, '970002', 2, 'PANTALON', 40, 21, 48.4, '01')",
            "INSERT INTO AlbaranesS (Codigo, Cliente, Fecha, Facturado) VALUES ('A019600001', '97001', @f, 'No')",
            "INSERT INTO AlbaranesLineasS (CodAlbaran, CdLinea, CodArticulo, Cantidad, Importe) VALUES ('A019600001', 1, '970001', 3, 30)",
            "INSERT INTO AlbaranesLineasS (CodAlbaran, CdLinea, CodArticulo, Cantidad, Importe) VALUES ('A019600001', 2, '970002', 1, 20)",
            "INSERT INTO Albaranes (Serie, CodAlbaran, AlbaranProveedor, CodProveedor, Fecha) VALUES ('A', '970001', 'P-97', '97001', @f)",
            "INSERT INTO AlbaranesLineas (Serie, CodAlbaran, CdLinea, CodArticulo, Cantidad, Precio, Importe) VALUES ('A', '970001', 1, '970001', 5, 5, 25)",
            "INSERT INTO FacturasPro (Serie, Codigo, Fecha, Proveedor, Factura, Importe, CuotaIVA, Total, ValorIva) VALUES ('A', '970001', @f, '97001', 'FP-97', 20, 4.2, 24.2, 21)",
            "INSERT INTO DetalleFacturasPro (Serie, Codigo, Indice, CodArticulo, Concepto, Cantidad, PrecioUNI, Descuento1, Descuento2) VALUES ('A', '970001', 1, '970001', 'CAMISA', 4, 5, 0, 0)"}
            ' Each statement gets Dia bound to @f. Statements without @f still receive the binding
            ' unused.
            Ejecutar(sql, "@f", Dia)
        Next
        ' Fecha, Operacion, Ticket, Concepto, CodVendedor, Saldo, Estado, Cobrado, Pendiente, Pago (1 efectivo, 2 tarjeta)
        Comun.Movimientos(Dia, "4", "T0196000001", "Venta", "01", 36.3, "C", 36.3, 0, 1)
        ' Minutes are added so the four movements keep a strict order: sale, return, cash entry,
        ' then close. The return is paid by card (last argument 2).
        Comun.Movimientos(Dia.AddMinutes(1), "5", "D0196000001", "Devolución", "01", 12.1, "C", 12.1, 0, 2)
        Comun.Movimientos(Dia.AddMinutes(2), "2", "", "Entrada de caja", "01", 50, "C", 0, 0, 1)
        ' The close's balance follows the others: 36.3 − 12.1 + 50 = 74.2.
        Comun.Movimientos(Dia.AddMinutes(3), "3", "", "CIERRE DE CAJA", "01", 74.2, "C", 0, 0, 1)
    End Sub

    ''' <summary>
    ''' Tear-down order: first the pending answers, then the open forms, then the database rows. The
    ''' global codes are restored last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
        ' Restores the values captured in Globales, so terminal 96, version 1 and drawer 01 do not
        ' leak into other test classes.
        Comun.CodigoTerminal = Globales(0) : Comun.VersionTPV = Globales(1) : Comun.CodigoCajon = Globales(2)
    End Sub

    Private Shared Sub Borrar()
        ' Detail rows are removed before their headers, and articles only after the stock,
        ' supplier and packaging rows that name them. '___96%' matches any ticket whose fourth and
        ' fifth characters are 96 (T0196000001, D0196000001). 'A__96%' matches invoices A019600001
        ' and A019600002. '97000_' matches exactly one trailing character: 970001–970003.
        For Each sql As String In {"DELETE FROM Movimientos WHERE CodTerminal = '96'", "DELETE FROM Tickets WHERE NTicket LIKE '___96%'",
                "DELETE FROM CabTicket WHERE NTicket LIKE '___96%'", "DELETE FROM Vencimientos WHERE NFactura LIKE 'A__96%'",
                "DELETE FROM DetalleFacturas WHERE Codigo LIKE 'A__96%'", "DELETE FROM Facturas WHERE Codigo LIKE 'A__96%'",
                "DELETE FROM AlbaranesLineasS WHERE CodAlbaran = 'A019600001'", "DELETE FROM AlbaranesS WHERE Codigo = 'A019600001'",
                "DELETE FROM AlbaranesLineas WHERE CodAlbaran = '970001'", "DELETE FROM Albaranes WHERE CodAlbaran = '970001'",
                "DELETE FROM DetalleFacturasPro WHERE Codigo = '970001'", "DELETE FROM FacturasPro WHERE Codigo = '970001'",
                "DELETE FROM Stock WHERE CodArticulo LIKE '97000_'", "DELETE FROM ProveedoresArt WHERE CodArticulo LIKE '97000_'",
                "DELETE FROM Envases WHERE CodArticulo LIKE '97000_'", "DELETE FROM PreciosEnvases WHERE CodArticulo LIKE '97000_'",
                "DELETE FROM Articulos WHERE CodArticulo LIKE '97000_'", "DELETE FROM Tallas WHERE GrupoTallas = '97'",
                "DELETE FROM GruposTallas WHERE Codigo = '97'", "DELETE FROM Colores WHERE GrupoColores = '97'",
                "DELETE FROM GruposColores WHERE Codigo = '97'", "DELETE FROM Familias WHERE Codigo = '9701'",
                "DELETE FROM Marcas WHERE Codigo = '9701'", "DELETE FROM Proveedores WHERE NProveedor = '97001'",
                "DELETE FROM Clientes WHERE NCliente = '97001'"}
            ' Called without parameters because every filter here is a literal.
            Ejecutar(sql)
        Next
    End Sub

    ' Abre el diálogo del listado con todas sus fechas en el día de las pruebas, pone los controles (nombre, valor: un
    ' número es la posición en la lista; un texto, la primera entrada que empieza así) y pulsa Aceptar: el visor.
    Private Function Listar(Of T As {Form, New})(ByVal ParamArray Ajustes() As Object) As Control
        ' The New constraint on T lets each dialog be built without arguments.
        Dim dlg As New T
        Abiertas.Add(dlg)
        ' Shown and pumped before anything is set, so the form's load code has filled its combo
        ' boxes and defaults. Otherwise SelectedIndex would fail or be overwritten.
        dlg.Show()
        Application.DoEvents()
        For Each Fecha As DateTimePicker In Todos(dlg).OfType(Of DateTimePicker)()
            Fecha.Value = Dia
        Next
        ' Ajustes is read as name/value pairs. An odd count would make Ajustes(i + 1) go out of
        ' range.
        For i As Integer = 0 To Ajustes.Length - 1 Step 2
            ' Find with True searches nested containers. Indexing (0) throws if no control has
            ' that name.
            Dim c As Control = dlg.Controls.Find(Ajustes(i), True)(0)
            If TypeOf c Is ComboBox Then
                ' A string picks the first item that starts with it (FindString). With "9701" that
                ' is the test family. A miss gives −1, which clears the selection. Any other value
                ' is used as the index directly.
                CType(c, ComboBox).SelectedIndex = If(TypeOf Ajustes(i + 1) Is String, CType(c, ComboBox).FindString(Ajustes(i + 1)), Ajustes(i + 1))
            Else
                ' Late-bound, so one call covers both check boxes and radio buttons. A control
                ' with no Checked property fails here at run time.
                CallByName(c, "Checked", CallType.Let, Ajustes(i + 1))
            End If
        Next
        ' The stock dialog's accept button is named Button2. Every other dialog uses btnAceptar.
        CType(dlg.Controls.Find(If(TypeOf dlg Is TPV.dlgListadoStock, "Button2", "btnAceptar"), True)(0), Button).PerformClick()
        Application.DoEvents()
        ' The viewer is searched for inside the dialog, so it must be a child of the dialog once
        ' Aceptar has run.
        Return dlg.Controls.Find("Informe1", True)(0)
    End Function

    Private Shared Function Todos(ByVal c As Control) As IEnumerable(Of Control)
        ' Depth first: each child's descendants come before the child itself, and c itself is not
        ' included.
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) Todos(h).Concat({h}))
    End Function

    ' Lo que muestra la rejilla de la pestaña «tabla» del visor: una línea por fila con las columnas dadas, separadas por ";".
    Private Shared Function Filas(ByVal visor As Control, ByVal tabla As String, ByVal ParamArray columnas() As String) As List(Of String)
        Dim lineas As New List(Of String)
        ' The tab page is looked up by its control name, which is the tabla argument.
        Dim pagina As TabPage = CType(visor.Controls.Find(tabla, True)(0), TabPage)
        ' Como quien la mira: la rejilla de una pestaña se llena al mostrarse.
        CType(pagina.Parent, TabControl).SelectedTab = pagina
        ' Selecting the tab and pumping messages is what makes the grid bind its rows. Reading it
        ' before this could give an empty grid.
        Application.DoEvents()
        ' Assumes the grid is the page's first control.
        Dim rejilla As DataGridView = CType(pagina.Controls(0), DataGridView)
        For Each fila As DataGridViewRow In rejilla.Rows
            ' FormattedValue gives the text as displayed, so decimals appear with a comma
            ' ("24,2"). Convert.ToString turns a null value into an empty string.
            lineas.Add(String.Join(";", Array.ConvertAll(columnas, Function(c) Convert.ToString(fila.Cells(c).FormattedValue))))
        Next
        Return lineas
    End Function

    <Fact>
    Public Sub ElListadoDeCobrosMuestraLasVentasYDevolucionesDeHoyDelTerminal()
        ' A terminal code distinct from 96, because this test builds its own movements around
        ' today's date rather than Dia.
        Comun.CodigoTerminal = "T9"
        ' Borrar only removes terminal 96, so the T9 rows are cleared explicitly before and after.
        Ejecutar("DELETE FROM Movimientos WHERE CodTerminal = @t", "@t", "T9")
        Comun.Movimientos(Today.AddSeconds(1), "4", "T9-1", "Venta", "01", 10.0, "C", 10.0, 0.0, 1, "")
        Comun.Movimientos(Today.AddSeconds(2), "5", "T9-2", "Devolución", "01", 4.0, "C", 4.0, 0.0, 2, "")
        Comun.Movimientos(Today.AddSeconds(3), "2", "", "Entrada de caja", "01", 50.0, "C", 0.0, 0.0, 1, "")
        ' Three days back, so the "today" option must leave it out.
        Comun.Movimientos(Today.AddDays(-3), "4", "T9-0", "Venta", "01", 7.0, "C", 7.0, 0.0, 1, "")

        ' «Terminal Local - T9», la segunda entrada; «Hoy» viene marcado.
        Dim visor = Listar(Of TPV.dlgListadoCobros)("cmbTerminales", 1, "OptHoy", True)
        ' Removed before the grids are read. The asserts below can only pass if the viewer already
        ' fetched its rows on Aceptar. It also means the cleanup happens even when an assert
        ' fails.
        Ejecutar("DELETE FROM Movimientos WHERE CodTerminal = @t", "@t", "T9")
        Assert.Equal({"T9-1;Venta;10", "T9-2;Devolución;-4"}, Filas(visor, "Movimientos", "Ticket", "Operacion", "Saldo"))
        ' Total 6 = 10 cash − 4 card. Neither the 50 cash entry nor the 7 sale from three days
        ' earlier counts.
        Assert.Equal({"6;10;-4"}, Filas(visor, "TotalCobros", "Total", "Efectivo", "Tarjeta"))
    End Sub

    ' Ventas de tickets (la devolución resta) y de facturas, una fila por origen.
    <Fact>
    Public Sub ElListadoDeVentasSumaTicketsYFacturasPorArticulo()
        Dim visor = Listar(Of TPV.dlgListadoVentas)("cbFamilias", "9701")
        ' 970001 nets to zero: one sold, one returned. 970002 gives two rows: one by ticket (1
        ' unit, 24,2) and one by invoice (2 units, base 40). The rows are sorted, so grid order
        ' does not matter.
        Assert.Equal({"970001;CAMISA INFORMES;0;0", "970002;PANTALON INFORMES;1;24,2", "970002;PANTALON INFORMES;2;40"},
                     Filas(visor, "Ventas", "CodArticulo", "Nombre", "Cantidad", "Importe").OrderBy(Function(l) l))
    End Sub

    ' Por proveedor: importe sin IVA de tickets y facturas y su coste.
    <Fact>
    Public Sub ElListadoDeBeneficiosPorProveedorDaImporteSinIvaYCoste()
        ' Index 3 of cmbAgrupar groups by supplier.
        Dim visor = Listar(Of TPV.dlgListadoBeneficios)("OptFechas", True, "cmbAgrupar", 3, "cbFamilias", "9701")
        ' 970002: 3 units = 1 ticket + 2 invoice, 60 = 20 + 40 without VAT, cost 30 = 3 × CosteR
        ' 10. It has no ProveedoresArt row, hence "- - -". 970001 nets to zero, so its cost is 0
        ' despite its supplier.
        Assert.Equal({"970001;0;0;97001;0", "970002;3;60;- - -;30"}, Filas(visor, "Ventas", "CodArticulo", "Cantidad", "Importe", "CodNomProv", "Coste"))
    End Sub

    ' Las facturas: su importe con el IVA del artículo.
    <Fact>
    Public Sub LaEstadisticaDeVentasDeFacturasLlevaSuIva()
        Dim visor = Listar(Of TPV.dlgEstadistVenta)("cmbOrigen", 2, "cbFamilias", "9701")
        ' Origin index 2 is invoices: base 40, 40 × 1.21 = 48,4, and 100 % because it is the only
        ' row.
        Assert.Equal({"970002;2;40;48,4;100"}, Filas(visor, "EstadVentas", "CodArticulo", "Cantidad", "ImporteSI", "ImporteCI", "PorcVentas"))
    End Sub

    ' Con todos los orígenes, el artículo vendido en ticket y en factura sale en una sola fila con la suma de los dos.
    <Fact>
    Public Sub LaEstadisticaDeVentasJuntaTicketsYFacturasDeUnArticulo()
        Dim visor = Listar(Of TPV.dlgEstadistVenta)("cmbOrigen", 0, "cbFamilias", "9701")
        ' 3 = 1 + 2 units, 64,2 = 24,2 + 40, 72,6 = 24,2 + 48,4. Only the 970002 row is checked.
        Assert.Equal({"970002;3;64,2;72,6"}, Filas(visor, "EstadVentas", "CodArticulo", "Cantidad", "ImporteSI", "ImporteCI").Where(Function(l) l.StartsWith("970002")))
    End Sub

    ' De los tickets, la devolución resta lo que vendió la venta.
    <Fact>
    Public Sub LaEstadisticaDeVentasDeTicketsRestaLasDevoluciones()
        Dim visor = Listar(Of TPV.dlgEstadistVenta)("cmbOrigen", 1, "cbFamilias", "9701")
        ' Origin index 1 is tickets: 970001 sells 1 and returns 1, giving 0. 970002 keeps its
        ' single sale.
        Assert.Equal({"970001;0;0", "970002;1;24,2"}, Filas(visor, "EstadVentas", "CodArticulo", "Cantidad", "ImporteSI"))
    End Sub

    ' Lo cobrado de cada línea: la devolución, con signo menos, en tarjeta; y el resumen por tipo de IVA.
    <Fact>
    Public Sub LaRecaudacionDeTicketsRepartePorLineaYPorIva()
        Dim visor = Listar(Of TPV.dlgListadoTicketsRecaudacion)("cmbTerminales", 1)
        ' The return is −12,1 in the card column because its movement was paid with type 2. The
        ' sale's two lines are cash.
        Assert.Equal({"D0196000001;01;-12,1;0;-12,1", "T0196000001;01;12,1;12,1;0", "T0196000001;02;24,2;24,2;0"},
                     Filas(visor, "TicketsRecaudacion", "NTicket", "Indice", "TotalCobrado", "Efectivo", "Tarjeta"))
        ' One VAT type (21): 12,1 + 24,2 − 12,1 = 24,2.
        Assert.Equal({"24,2;21"}, Filas(visor, "DetCierre", "Total", "Impuestos"))
    End Sub

    <Fact>
    Public Sub ElListadoDeCierresDaLosTotalesDesdeElCierreAnterior()
        Dim visor = Listar(Of TPV.dlgListadoCierres)()
        ' Matches the seeded movements: one 36,3 ticket in cash, one 12,1 return by card, a 50
        ' entry, and the closing balance of 74,2.
        Assert.Equal({"1;36,3;36,3;1;12,1;12,1;50;74,2"}, Filas(visor, "Cierre", "NTickets", "TotalTickets", "TotalTicketsEfectivo",
                     "NDevoluciones", "TotalDevoluciones", "TotalDevolucionesTarjeta", "TotalEntradas", "SaldoActual"))
    End Sub

    ' El cajón 02 del mismo terminal cierra después: el listado del cajón 01 no lo toma por cierre suyo.
    <Fact>
    Public Sub ElListadoDeCierresDeUnCajonNoTomaLosDeOtro()
        Comun.CodigoCajon = "02"
        ' With the drawer switched to 02, this close of terminal 96 comes after drawer 01's own
        ' close.
        Comun.Movimientos(Dia.AddMinutes(4), "3", "", "CIERRE DE CAJA", "01", 0, "C", 0, 0, 1)
        Dim visor = Listar(Of TPV.dlgListadoCierres)("cmbCajones", "01")
        ' Still drawer 01's figures: one ticket of 36,3 and a balance of 74,2, not the later zero
        ' close of drawer 02.
        Assert.Equal({"1;36,3;74,2"}, Filas(visor, "Cierre", "NTickets", "TotalTickets", "SaldoActual"))
    End Sub

    <Fact>
    Public Sub ElResumenDeCierresDaLosTicketsDeCadaCierre()
        Dim visor = Listar(Of TPV.dlgListadoResumenCierres)()
        ' The column labelled Vendedor carries the first-to-last ticket range. It has one sale
        ' ticket, so both ends are the same number.
        Assert.Equal({"Ticket T0196000001 a T0196000001;36,3;74,2"}, Filas(visor, "Cierre", "Vendedor", "TotalTickets", "SaldoActual"))
    End Sub

    <Fact>
    Public Sub ElListadoDeMovimientosDaTodosLosDelTerminal()
        Dim visor = Listar(Of TPV.dlgListadoMovimientos)("OptFechas", True, "cmbTerminales", 1)
        ' All four movements in time order. The return's amount shows unsigned here, unlike the
        ' receipts listing.
        Assert.Equal({"Venta;36,3", "Devolución;12,1", "Entrada;50", "Cierre;74,2"}, Filas(visor, "Movimientos", "Operacion", "Saldo"))
    End Sub

    <Fact>
    Public Sub ElListadoDeTicketsDaCabecerasYLineas()
        ' Ticket type index 2 lists only the return.
        Dim visor = Listar(Of TPV.dlgListadoTickets)("cmbTerminales", 1, "cmbTipoTicket", 2)
        Assert.Equal({"D0196000001;12,1;-12,1"}, Filas(visor, "LstTickets", "NTicket", "Total", "Tarjeta"))
        ' On the line the return shows as −1 unit and −12,1, while its header total above stays
        ' positive.
        Assert.Equal({"D0196000001;-1;-12,1"}, Filas(visor, "Tickets", "NTicket", "Cantidad", "Total"))
    End Sub

    ' Una devolución en efectivo apuntada sobre el ticket vendido en efectivo: el efectivo del ticket es la suma de las dos.
    <Fact>
    Public Sub ElListadoDeTicketsSumaLosCobrosDeUnTicket()
        ' Operation 5 paid in cash (type 1) against the sale ticket's number.
        Comun.Movimientos(Dia.AddMinutes(5), "5", "T0196000001", "DEVOLUCION TICKET", "01", 0.3, "C", 0.3, 0, 1)
        Dim visor = Listar(Of TPV.dlgListadoTickets)("cmbTerminales", 1, "cmbTipoTicket", 1)
        ' Cash 36 = 36,3 − 0,3. Card stays 0 because both movements are cash.
        Assert.Equal({"T0196000001;36;0"}, Filas(visor, "LstTickets", "NTicket", "Efectivo", "Tarjeta"))
    End Sub

    ' Facturas emitidas, por tipo de IVA de sus líneas.
    <Fact>
    Public Sub ElListadoDeFacturasDaBaseYTotalPorTipo()
        Dim visor = Listar(Of TPV.dlgListadoFacturas)("cmbTerminales", 1)
        ' One row per VAT type of the invoice's lines: base 40, total 48,4 at 21.
        Assert.Equal({"A019600001;CLIENTE INFORMES;40;48,4;21"}, Filas(visor, "Facturas", "Codigo", "Nombre", "BaseImponible", "Total", "TipoIva"))
    End Sub

    ' Una factura del día siguiente (el programa guarda la fecha sin hora) no entra en el listado hasta el día de las pruebas.
    <Fact>
    Public Sub ElListadoDeFacturasNoTomaLasDelDiaSiguiente()
        ' Dated the day after at midnight. Its code also matches Borrar's 'A__96%' pattern, so
        ' tear-down removes it.
        Ejecutar("INSERT INTO Facturas (Codigo, Cliente, Fecha, BaseImponible, IVA, CuotaIVA, Total, Cobrada) VALUES ('A019600002', '97001', @f, 10, 21, 2.1, 12.1, 'No')", "@f", Dia.Date.AddDays(1))
        Dim visor = Listar(Of TPV.dlgListadoFacturas)("cmbTerminales", 1)
        Assert.Equal({"A019600001"}, Filas(visor, "Facturas", "Codigo"))
    End Sub

    <Fact>
    Public Sub LaFacturacionPorMesesSumaCadaMes()
        Dim visor = Listar(Of TPV.FichaFacturacionMeses)("cmbTerminales", 1)
        ' March columns: base 40, total 48,4, VAT 8,4. The year's base total is also 40.
        Assert.Equal({"2001;40;48,4;8,4;40"}, Filas(visor, "FacturacionMeses", "Año", "MarzoB", "MarzoN", "MarzoI", "TotalB"))
    End Sub

    ' IVA repercutido (facturas emitidas) y soportado (de compra) del primer trimestre.
    <Fact>
    Public Sub ElListadoDeIvaDaRepercutidoYSoportadoPorTrimestre()
        Dim visor = Listar(Of TPV.dlgListadoIVASopRep)()
        ' Output VAT 8,4 from the sales invoice, input VAT 4,2 from the purchase invoice,
        ' difference 8,4 − 4,2 = 4,2.
        Assert.Equal({"8,4;4,2;4,2"}, Filas(visor, "IVA", "Repercutido1", "Soportado1", "Diferencia1"))
    End Sub

    <Fact>
    Public Sub ElListadoDeAlbaranesDaElTotalDeSusLineas()
        Dim visor = Listar(Of TPV.dlgListadoAlbaranes)()
        ' Total 50 = 30 + 20 from the two lines. Contains is used because other rows for the day
        ' may also appear.
        Assert.Contains("A019600001;CLIENTE INFORMES;No;50", Filas(visor, "Albaranes", "Codigo", "Nombre", "Facturado", "Total"))
    End Sub

    <Fact>
    Public Sub ElListadoDeAlbaranesDeCompraDaSusLineas()
        Dim visor = Listar(Of TPV.dlgListadoEntradas)()
        ' The code shown joins series and number ("A" + "970001"). The line is 5 units for 25.
        Assert.Contains("A970001;P-97;PROVEEDOR INFORMES;970001;5;25", Filas(visor, "Entradas", "CodAlbaran", "AlbaranProveedor", "Proveedor", "CodArticulo", "Cantidad", "Importe"))
    End Sub

    ' Un albarán de compra del día siguiente al último del listado (a las 0:00) no sale en él.
    <Fact>
    Public Sub ElListadoDeAlbaranesDeCompraAcabaEnSuUltimoDia()
        ' Series B with the same number, so Borrar's CodAlbaran filter removes it along with the
        ' series-A one.
        Ejecutar("INSERT INTO Albaranes (Serie, CodAlbaran, AlbaranProveedor, CodProveedor, Fecha) VALUES ('B', '970001', 'P-98', '97001', @f)", "@f", Dia.Date.AddDays(1))
        Ejecutar("INSERT INTO AlbaranesLineas (Serie, CodAlbaran, CdLinea, CodArticulo, Cantidad, Precio, Importe) VALUES ('B', '970001', 1, '970001', 1, 5, 5)")
        Dim Codigos = Filas(Listar(Of TPV.dlgListadoEntradas)(), "Entradas", "CodAlbaran")
        Assert.Contains("A970001", Codigos)
        ' Midnight of the next day must fall outside a range ending on Dia.
        Assert.DoesNotContain("B970001", Codigos)
    End Sub

    <Fact>
    Public Sub ElListadoDeFacturasDeCompraDaSuIva()
        Dim visor = Listar(Of TPV.dlgListadoFacturasCompra)()
        ' Base 20, VAT 4,2 and total 24,2, as stored in FacturasPro.
        Assert.Contains("A970001;FP-97;PROVEEDOR INFORMES;20;4,2;24,2", Filas(visor, "FacturasCompra", "Codigo", "Factura", "Nombre", "BaseImponible", "CuotaIva", "Total"))
    End Sub

    <Fact>
    Public Sub ElListadoDeComprasPorArticuloDaSusLineas()
        Dim visor = Listar(Of TPV.dlgListadoFactCompra)("cmbAgrupar", 1)
        ' Index 1 groups by article. 4 units × 5 with both discounts 0 gives 20.
        Assert.Contains("A970001;970001;4;20", Filas(visor, "FacturaCompra", "Codigo", "CodArticulo", "Cantidad", "Importe"))
    End Sub

    ' Existencias valoradas a coste, una fila por almacén y talla.
    <Fact>
    Public Sub ElListadoDeArticulosValoraSusExistencias()
        Dim visor = Listar(Of TPV.dlgListadoArticulos)("cbFamilias", "9701")
        ' Value = quantity × CosteR: 10×5 = 50, 1×10 = 10, and 970003 splits into its sizes, 4×10
        ' = 40 and 6×10 = 60.
        Assert.Equal({"970001;10;50", "970002;1;10", "970003;4;40", "970003;6;60"}, Filas(visor, "ListaArticulos", "CodArticulo", "Cantidad", "Valor"))
    End Sub

    <Fact>
    Public Sub ElListadoDeStockDaLasTallasDeCadaColor()
        Dim visor = Listar(Of TPV.dlgListadoStock)("cbFamilias", "9701")
        ' The two JERSEY sizes of colour AZ fold into one row. Each size and each quantity is
        ' padded to three characters and joined by " / ", with M before S.
        Assert.Equal({"JERSEY INFORMES;AZ;  M /   S;  6 /   4"}, Filas(visor, "Stock", "Nombre", "Color", "Talla", "Cantidad"))
    End Sub

    <Fact>
    Public Sub ElListadoDeMinimosDaLoQueHayQuePedir()
        Dim visor = Listar(Of TPV.dlgListadoMinimos)("cbFamilias", "9701")
        ' Only 970002 is below its minimum: 5 − 1 = 4 to order. 970001 holds 10 against a minimum
        ' of 2, and 970003's minimum is 0.
        Assert.Equal({"970002;1;5;4"}, Filas(visor, "ListaArticulos2", "CodArticulo", "Cantidad", "CantidadMin", "CantidadPedir"))
    End Sub

    <Fact>
    Public Sub ElListadoDeTarifasDaElPrecioSinIva()
        Dim visor = Listar(Of TPV.dlgListadoTarifas)("cbFamilias", "9701")
        ' The Precio column, without VAT: 10 × 1.21 = 12,1 is the PVP.
        Assert.Equal({"970001;10", "970002;20", "970003;24,79"}, Filas(visor, "ListaArticulos3", "CodArticulo", "ValorUnitario"))
    End Sub

    ' Restaurantes (VersionTPV 3): una fila por envase, con su precio; los tres listados juntan los envases con un FULL
    ' OUTER JOIN.
    <Fact>
    Public Sub LosListadosDeRestaurantesDanLosArticulosConSusEnvases()
        ' Version 3 is restored from Globales in Dispose.
        Comun.VersionTPV = 3
        ' Two packagings for 970002, but only BOT gets a price row.
        Ejecutar("INSERT INTO Envases (CodArticulo, CodEnvase) VALUES ('970002', 'BOT'), ('970002', 'COPA')")
        Ejecutar("INSERT INTO PreciosEnvases (CodArticulo, CodEnvase, BaseImpVenta, BaseImpCompra) VALUES ('970002', 'BOT', 15, 7)")
        ' Ties 970002's stock to BOT, so its valuation can use BOT's purchase base.
        Ejecutar("UPDATE Stock SET CodEnvase = 'BOT' WHERE CodArticulo = '970002'")
        ' Articles without a packaging end in a space after the name. PANTALON's single unit is
        ' valued 1 × 7 from BaseImpCompra instead of CosteR 10.
        Assert.Equal({"CAMISA INFORMES ;50", "PANTALON INFORMES BOT;7", "JERSEY INFORMES ;40", "JERSEY INFORMES ;60"},
                     Filas(Listar(Of TPV.dlgListadoArticulos)("cbFamilias", "9701"), "ListaArticulos", "Nombre", "Valor"))
        Assert.Equal({"PANTALON INFORMES BOT;4;7"}, Filas(Listar(Of TPV.dlgListadoMinimos)("cbFamilias", "9701"), "ListaArticulos2", "Nombre", "CantidadPedir", "Valor"))
        ' BOT takes its sale base of 15. COPA has no price row and shows 20, the article's Precio.
        Assert.Equal({"CAMISA INFORMES ;10", "PANTALON INFORMES BOT;15", "PANTALON INFORMES COPA;20", "JERSEY INFORMES ;24,79"},
                     Filas(Listar(Of TPV.dlgListadoTarifas)("cbFamilias", "9701"), "ListaArticulos3", "Nombre", "ValorUnitario"))
    End Sub

    ' La lista de clientes enviada desde su ficha: el archivo exportado lleva sus filas.
    <Fact>
    Public Sub LaListaDeClientesExportadaLlevaSusFilas()
        ' Saved so the variable can be restored after the test.
        Dim Correo As String = Environment.GetEnvironmentVariable("TPV_CORREO")
        Environment.SetEnvironmentVariable("TPV_CORREO", Path.Combine(Path.GetTempPath(), "tpv-informes-correo"))
        Dim Fichas As New TPV.frmClientes
        Abiertas.Add(Fichas)
        Fichas.Show()
        ' Queued before the toolbar click. When dlgImprimir opens, the handler arranges for the
        ' "Archivo adjunto" prompt to get the file name typed and accepted, then presses Button1
        ' and closes the dialog.
        Respuestas.Responder(Of TPV.dlgImprimir)(
            Sub(d)
                AlAbrirse(Function(f) f.Text = "Archivo adjunto",
                    Sub(Pregunta)
                        Pregunta.Controls.OfType(Of TextBox)().First().Text = "ClientesInformes"
                        Pregunta.AcceptButton.PerformClick()
                    End Sub)
                d.Button1.PerformClick()
                d.Close()
            End Sub)
        ' Button index 9 of the clients toolbar opens dlgImprimir.
        PulsarBoton(Fichas.BarraClientes, 9)
        Dim Archivo As String = Path.GetTempPath() & "ClientesInformes.pdf"
        ' The file is read and removed before the assert, so a failure leaves nothing behind.
        Dim Texto As String = File.ReadAllText(Archivo)
        File.Delete(Archivo)
        ' The folder was set above, so the recursive delete only touches that temp directory.
        Directory.Delete(Environment.GetEnvironmentVariable("TPV_CORREO"), True)
        Environment.SetEnvironmentVariable("TPV_CORREO", Correo)
        Assert.Contains("97001;CLIENTE INFORMES;", Texto)
    End Sub

    ' Una factura impresa al guardarla sale por la impresora PDF (CUPS) con sus líneas.
    <Fact>
    Public Sub LaFacturaImpresaSaleEnLaImpresoraPdf()
        ' One second earlier than now, so ImpresoEnPdf can pick out a print job made by this test.
        Dim Antes As Date = Now.AddSeconds(-1)
        Dim f As New TPV.dlgNuevaFactura
        Abiertas.Add(f)
        f.FacturaTPV = True
        ' FacturaTPV is set before Nueva.
        f.Nueva()
        ' Columns used: quantity 2, concept, unit price 10,00 and total 20,00. The other columns
        ' are left empty.
        f.Tabla.Items.Add(New ListViewItem({"", "2", "CAMISA INFORMES", "", "10,00", "", "20,00", "", "", "", ""}))
        f.Show()
        f.Controls.Find("txtNCliente", True)(0).Text = "97001"
        Dim Serie As ComboBox = CType(f.Controls.Find("cmbSerie", True)(0), ComboBox)
        ' FindStringExact picks series "A" only, not an entry that merely starts with it.
        Serie.SelectedIndex = Serie.FindStringExact("A")
        ' Answers are queued in the order the prompts appear.
        Respuestas.Responder(DialogResult.Yes, DialogResult.Yes) ' cobrada, imprimir la factura
        Respuestas.Responder("DialogForm", Sub(Impresora) Impresora.DialogResult = DialogResult.OK)
        Respuestas.Responder(DialogResult.No) ' recibos
        ' Button index 5 of the invoice toolbar saves the invoice.
        PulsarBoton(CType(f.Controls.Find("Barra", True)(0), ToolBar), 5)
        ' An empty queue shows that every expected prompt was raised and answered.
        Assert.Empty(Respuestas)

        Dim Impreso As String = ImpresoEnPdf(Antes)
        ' Expected line: index 1, quantity 2, concept, price 10,00, 0, and total 20,00.
        Assert.Contains("1;2;CAMISA INFORMES;10,00;0;20,00", Impreso)
        ' The printed header pairs the number the form assigned with the client code and name.
        Assert.Contains(f.NumFacturaTPV & ";97001;CLIENTE INFORMES", Impreso)
    End Sub

End Class
