' Factura emitida desde el TPV: dlgNuevaFactura (IVA único) y dlgNuevaFacturaDesgloseIVA
' (desglose de IVA) se abren como los abre frmTPV (FacturaTPV, Nueva y las líneas del ticket en Tabla), el
' usuario elige cliente, serie y tipos, y GUARDAR (botón 5 de la barra) escribe la factura con su propio código
' contra el sustituto de SQL Server; la prueba contesta sus MsgBox cuando aparecen.
Public Class NuevaFacturaTests
    Implements IDisposable

    Private ReadOnly Guardadas As New Dictionary(Of String, Object)
    Private ReadOnly Respuestas As New Contestador
    Private ReadOnly Abiertas As New List(Of Form)

    Public Sub New()
        Preparar()
        Guardadas("CodigoTerminal") = TPV.Comun.CodigoTerminal
        Guardadas("VersionTPV") = TPV.Comun.VersionTPV
        TPV.Comun.CodigoTerminal = "98"
        TPV.Comun.VersionTPV = 1
        Borrar()
        Ejecutar("INSERT INTO SeriesFacturacion (Serie, IsVis) VALUES ('Z', 1)")
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, CIF, FPago) VALUES ('99997', 'CLIENTE DE FACTURA', 'B99999997', 0)")
        Ejecutar("INSERT INTO TiposIVA (Codigo, Descripcion, Valor, Defecto, Recargo) VALUES ('Z1', 'IVA PRUEBA 21', 21, 0, 0)")
        Ejecutar("INSERT INTO TiposIVA (Codigo, Descripcion, Valor, Defecto, Recargo) VALUES ('Z2', 'IVA PRUEBA 10', 10, 0, 0)")
        Ejecutar("INSERT INTO TiposRetensionIngresos (Codigo, Descripcion, Valor, Defecto) VALUES ('Z1', 'RETENCION PRUEBA 15', 15, 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
        TPV.Comun.CodigoTerminal = Guardadas("CodigoTerminal")
        TPV.Comun.VersionTPV = Guardadas("VersionTPV")
    End Sub

    Private Sub Borrar()
        Ejecutar("DELETE FROM Vencimientos WHERE NFactura LIKE 'Z__98%'")
        Ejecutar("DELETE FROM DetalleFacturas WHERE Codigo LIKE 'Z__98%'")
        Ejecutar("DELETE FROM Facturas WHERE Codigo LIKE 'Z__98%'")
        Ejecutar("DELETE FROM SeriesFacturacion WHERE Serie = 'Z'")
        Ejecutar("DELETE FROM Clientes WHERE NCliente = '99997'")
        Ejecutar("DELETE FROM TiposIVA WHERE Codigo IN ('Z1', 'Z2')")
        Ejecutar("DELETE FROM TiposRetensionIngresos WHERE Codigo = 'Z1'")
        Ejecutar("DELETE FROM FormasPago WHERE CPago = 'Z4'")
        Ejecutar("DELETE FROM Articulos WHERE CodArticulo = '999981'")
        Ejecutar("DELETE FROM Stock WHERE CodArticulo = '999982'")
    End Sub

    ' Como frmTPV.FacturaCierre.vb (HACER FACTURA): FacturaTPV, Nueva y las líneas del ticket; después se muestra la ventana.
    Private Function Abrir(Of T As {Form, New})(ByVal lineas As String()()) As T
        Dim f As New T
        Abiertas.Add(f)
        CallByName(f, "FacturaTPV", CallType.Let, True)
        CallByName(f, "Nueva", CallType.Method)
        Dim tabla As ListView = CType(Ctl(f, "Tabla"), ListView)
        For Each linea In lineas
            tabla.Items.Add(New ListViewItem(linea))
        Next
        f.Show()
        Application.DoEvents()
        Ctl(f, "txtNCliente").Text = "99997"
        Dim serie As ComboBox = CType(Ctl(f, "cmbSerie"), ComboBox)
        serie.SelectedIndex = serie.FindStringExact("Z")
        Return f
    End Function

    Private Sub Guardar(ByVal f As Form)
        Respuestas.Responder(DialogResult.Yes, DialogResult.No, DialogResult.No) ' cobrada, imprimir factura, imprimir recibos
        PulsarBoton(Ctl(f, "Barra"), 5)
        Assert.Empty(Respuestas)
        Assert.True(CBool(CallByName(f, "Guardada", CallType.Get)))
    End Sub

    ' IVA único: base 30, IVA 21 % y retención 15 % dan 30 + 6,30 - 4,50 = 31,80; un vencimiento al contado, cobrado.
    <Fact>
    Public Sub LaFacturaConIvaUnicoGuardaCabeceraLineasYVencimiento()
        Dim f = Abrir(Of TPV.dlgNuevaFactura)({
            New String() {"", "2", "CAMISA FACTURADA", "", "10,00", "", "20,00", "", "", "", ""},
            New String() {"", "1", "CORBATA FACTURADA", "", "10,00", "", "10,00", "", "", "", ""}})
        Dim iva As ComboBox = CType(Ctl(f, "cmbTipoIVA"), ComboBox)
        iva.SelectedIndex = iva.FindStringExact("IVA PRUEBA 21")
        Dim ret As ComboBox = CType(Ctl(f, "cmbTipoRetension"), ComboBox)
        ret.SelectedIndex = ret.FindStringExact("RETENCION PRUEBA 15")
        Guardar(f)

        Dim codigo As String = f.NumFacturaTPV
        Assert.Equal("Z" & Format(Now, "yy") & "9800001", codigo)
        Dim cab As DataRow = Leer("SELECT * FROM Facturas WHERE Codigo = @c", "@c", codigo).Rows(0)
        Assert.Equal("99997", cab("Cliente"))
        Assert.Equal(30.0, CDbl(cab("BaseImponible")))
        Assert.Equal(21.0, CDbl(cab("IVA")))
        Assert.Equal(6.3, CDbl(cab("CuotaIVA")), 2)
        Assert.Equal(-4.5, CDbl(cab("CuotaRetension")), 2)
        Assert.Equal(31.8, CDbl(cab("Total")), 2)
        Dim det As DataTable = Leer("SELECT Indice, Cantidad, Concepto, Importe FROM DetalleFacturas WHERE Codigo = @c ORDER BY Indice", "@c", codigo)
        Assert.Equal(2, det.Rows.Count)
        Assert.Equal("CAMISA FACTURADA", det.Rows(0)("Concepto"))
        Assert.Equal(2.0, CDbl(det.Rows(0)("Cantidad")))
        Assert.Equal(10.0, CDbl(det.Rows(1)("Importe")))
        Dim venc As DataTable = Leer("SELECT Total, Cobrado FROM Vencimientos WHERE NFactura = @c", "@c", codigo)
        Assert.Equal(1, venc.Rows.Count)
        Assert.Equal(31.8, CDbl(venc.Rows(0)("Total")), 2)
        Assert.True(CBool(venc.Rows(0)("Cobrado")))
    End Sub

    ' Al modificar una factura, AñadirStock devuelve su stock: la línea del compuesto (1 × componente$2) devuelve 2 al
    ' componente; la línea siguiente, un concepto libre sin artículo, no le devuelve nada.
    <Fact>
    Public Sub DevolverElStockDeUnCompuestoNoAlcanzaALaLineaSiguiente()
        Dim codigo As String = "Z" & Format(Now, "yy") & "9800009"
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Compuesto, LstCompuesto) VALUES ('999981', 'COMPUESTO DE FACTURA', 1, '999982$2|')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999982', 'Z', 10)")
        Ejecutar("INSERT INTO DetalleFacturas (Codigo, Indice, Cantidad, Concepto, CodArticulo, CodAlmacen) VALUES (@c, 1, 1, 'COMPUESTO DE FACTURA', '999981', 'Z')", "@c", codigo)
        Ejecutar("INSERT INTO DetalleFacturas (Codigo, Indice, Cantidad, Concepto, CodArticulo, CodAlmacen) VALUES (@c, 2, 3, 'PORTES', '', 'Z')", "@c", codigo)
        Dim f As New TPV.dlgNuevaFactura
        Abiertas.Add(f)
        f.AñadirStock(codigo)
        Assert.Equal(12.0, CDbl(Leer("SELECT Cantidad FROM Stock WHERE CodArticulo = '999982'").Rows(0)("Cantidad")))
    End Sub

    ' Desglose: dos tipos de IVA dan dos filas en lstTotal; cada línea guarda su tipo y la factura la suma de cuotas.
    <Fact>
    Public Sub LaFacturaConDesgloseGuardaElTipoDeCadaLineaYLaSumaDeCuotas()
        Dim f = Abrir(Of TPV.dlgNuevaFacturaDesgloseIVA)({
            New String() {"", "2", "CAMISA FACTURADA", "", "10,00", "", "20,00", "IVA PRUEBA 21", "24,20", "", "", "", ""},
            New String() {"", "1", "LIBRO FACTURADO", "", "10,00", "", "10,00", "IVA PRUEBA 10", "11,00", "", "", "", ""}})
        Assert.Equal(2, f.lstTotal.Items.Count)
        Guardar(f)

        Dim codigo As String = f.NumFacturaTPV
        Dim cab As DataRow = Leer("SELECT * FROM Facturas WHERE Codigo = @c", "@c", codigo).Rows(0)
        Assert.Equal(30.0, CDbl(cab("BaseImponible")))
        Assert.Equal(5.2, CDbl(cab("CuotaIVA")), 2)
        Assert.Equal(35.2, CDbl(cab("Total")), 2)
        Dim det As DataTable = Leer("SELECT TipoIva, Total FROM DetalleFacturas WHERE Codigo = @c ORDER BY Indice", "@c", codigo)
        Assert.Equal(2, det.Rows.Count)
        Assert.Equal(21.0, CDbl(det.Rows(0)("TipoIva")))
        Assert.Equal(10.0, CDbl(det.Rows(1)("TipoIva")))
        Assert.Equal(11.0, CDbl(det.Rows(1)("Total")))
        Assert.Equal(35.2, CDbl(Leer("SELECT Total FROM Vencimientos WHERE NFactura = @c", "@c", codigo).Rows(0)("Total")), 2)
    End Sub

    ' Pago a 45 días el día 10: la factura del 1 de enero vence el 10 de marzo (el 15 de febrero ya pasó el día 10),
    ' no el 10 de febrero, en las dos ventanas.
    <Fact>
    Public Sub ElVencimientoADiaFijoNoCaeAntesDeLosDias()
        Ejecutar("INSERT INTO FormasPago (CPago, Descripcion, Tipo, Dias, DPago) VALUES ('Z4', 'A 45 DIAS EL 10', 4, '45', '10')")
        Ejecutar("UPDATE Clientes SET FPago = 1, CPago = 'Z4' WHERE NCliente = '99997'")
        Dim ventanas As Form() = {
            Abrir(Of TPV.dlgNuevaFactura)({New String() {"", "1", "CAMISA FACTURADA", "", "10,00", "", "10,00", "", "", "", ""}}),
            Abrir(Of TPV.dlgNuevaFacturaDesgloseIVA)({New String() {"", "1", "CAMISA FACTURADA", "", "10,00", "", "10,00", "IVA PRUEBA 21", "12,10", "", "", "", ""}})}
        For Each f As Form In ventanas
            CType(Ctl(f, "dpFecha"), DateTimePicker).Value = New Date(Now.Year, 1, 1)
            Assert.Equal("10/03/" & Now.Year, CStr(CType(Ctl(f, "dgVencimientos2"), DataGridView).Rows(0).Cells(1).Value))
        Next
    End Sub
End Class
