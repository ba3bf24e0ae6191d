Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Dataset1 = CType(MyBase.Clone,Dataset1)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Factura")) Is Nothing) Then
                MyBase.Tables.Add(New FacturaDataTable(ds.Tables("Factura")))
            End If
            If (Not (ds.Tables("Detalle")) Is Nothing) Then
                MyBase.Tables.Add(New DetalleDataTable(ds.Tables("Detalle")))
            End If
            If (Not (ds.Tables("FichaCliente")) Is Nothing) Then
                MyBase.Tables.Add(New FichaClienteDataTable(ds.Tables("FichaCliente")))
            End If
            If (Not (ds.Tables("Movimientos")) Is Nothing) Then
                MyBase.Tables.Add(New MovimientosDataTable(ds.Tables("Movimientos")))
            End If
            If (Not (ds.Tables("Entradas")) Is Nothing) Then
                MyBase.Tables.Add(New EntradasDataTable(ds.Tables("Entradas")))
            End If
            If (Not (ds.Tables("Albaranes")) Is Nothing) Then
                MyBase.Tables.Add(New AlbaranesDataTable(ds.Tables("Albaranes")))
            End If
            If (Not (ds.Tables("Facturas")) Is Nothing) Then
                MyBase.Tables.Add(New FacturasDataTable(ds.Tables("Facturas")))
            End If
            If (Not (ds.Tables("FacturasCompra")) Is Nothing) Then
                MyBase.Tables.Add(New FacturasCompraDataTable(ds.Tables("FacturasCompra")))
            End If
            If (Not (ds.Tables("FacturacionMeses")) Is Nothing) Then
                MyBase.Tables.Add(New FacturacionMesesDataTable(ds.Tables("FacturacionMeses")))
            End If
            If (Not (ds.Tables("Ventas")) Is Nothing) Then
                MyBase.Tables.Add(New VentasDataTable(ds.Tables("Ventas")))
            End If
            If (Not (ds.Tables("EstadVentas")) Is Nothing) Then
                MyBase.Tables.Add(New EstadVentasDataTable(ds.Tables("EstadVentas")))
            End If
            If (Not (ds.Tables("Condiciones")) Is Nothing) Then
                MyBase.Tables.Add(New CondicionesDataTable(ds.Tables("Condiciones")))
            End If
            If (Not (ds.Tables("CabeceraFactura")) Is Nothing) Then
                MyBase.Tables.Add(New CabeceraFacturaDataTable(ds.Tables("CabeceraFactura")))
            End If
            If (Not (ds.Tables("IVA")) Is Nothing) Then
                MyBase.Tables.Add(New IVADataTable(ds.Tables("IVA")))
            End If
            If (Not (ds.Tables("ListaArticulos")) Is Nothing) Then
                MyBase.Tables.Add(New ListaArticulosDataTable(ds.Tables("ListaArticulos")))
            End If
            If (Not (ds.Tables("ListaArticulos2")) Is Nothing) Then
                MyBase.Tables.Add(New ListaArticulos2DataTable(ds.Tables("ListaArticulos2")))
            End If
            If (Not (ds.Tables("ListaArticulos3")) Is Nothing) Then
                MyBase.Tables.Add(New ListaArticulos3DataTable(ds.Tables("ListaArticulos3")))
            End If
            If (Not (ds.Tables("Cierre")) Is Nothing) Then
                MyBase.Tables.Add(New CierreDataTable(ds.Tables("Cierre")))
            End If
            If (Not (ds.Tables("Recibo")) Is Nothing) Then
                MyBase.Tables.Add(New ReciboDataTable(ds.Tables("Recibo")))
            End If
            If (Not (ds.Tables("DetCierre")) Is Nothing) Then
                MyBase.Tables.Add(New DetCierreDataTable(ds.Tables("DetCierre")))
            End If
            If (Not (ds.Tables("Vencimientos")) Is Nothing) Then
                MyBase.Tables.Add(New VencimientosDataTable(ds.Tables("Vencimientos")))
            End If
            If (Not (ds.Tables("Vencimientos2")) Is Nothing) Then
                MyBase.Tables.Add(New Vencimientos2DataTable(ds.Tables("Vencimientos2")))
            End If
            If (Not (ds.Tables("Vencimientos3")) Is Nothing) Then
                MyBase.Tables.Add(New Vencimientos3DataTable(ds.Tables("Vencimientos3")))
            End If
            If (Not (ds.Tables("TotalVencim")) Is Nothing) Then
                MyBase.Tables.Add(New TotalVencimDataTable(ds.Tables("TotalVencim")))
            End If
            If (Not (ds.Tables("Stock1")) Is Nothing) Then
                MyBase.Tables.Add(New Stock1DataTable(ds.Tables("Stock1")))
            End If
            If (Not (ds.Tables("TicketsControl")) Is Nothing) Then
                MyBase.Tables.Add(New TicketsControlDataTable(ds.Tables("TicketsControl")))
            End If
            If (Not (ds.Tables("CierresControl")) Is Nothing) Then
                MyBase.Tables.Add(New CierresControlDataTable(ds.Tables("CierresControl")))
            End If
            If (Not (ds.Tables("MovimControl")) Is Nothing) Then
                MyBase.Tables.Add(New MovimControlDataTable(ds.Tables("MovimControl")))
            End If
            If (Not (ds.Tables("DetalleFacturaPro")) Is Nothing) Then
                MyBase.Tables.Add(New DetalleFacturaProDataTable(ds.Tables("DetalleFacturaPro")))
            End If
            If (Not (ds.Tables("FacturaPro")) Is Nothing) Then
                MyBase.Tables.Add(New FacturaProDataTable(ds.Tables("FacturaPro")))
            End If
            If (Not (ds.Tables("Entrada")) Is Nothing) Then
                MyBase.Tables.Add(New EntradaDataTable(ds.Tables("Entrada")))
            End If
            If (Not (ds.Tables("DetalleEntrada")) Is Nothing) Then
                MyBase.Tables.Add(New DetalleEntradaDataTable(ds.Tables("DetalleEntrada")))
            End If
            If (Not (ds.Tables("IvaFacturaPro")) Is Nothing) Then
                MyBase.Tables.Add(New IvaFacturaProDataTable(ds.Tables("IvaFacturaPro")))
            End If
            If (Not (ds.Tables("Fichajes")) Is Nothing) Then
                MyBase.Tables.Add(New FichajesDataTable(ds.Tables("Fichajes")))
            End If
            If (Not (ds.Tables("FichaProveedor")) Is Nothing) Then
                MyBase.Tables.Add(New FichaProveedorDataTable(ds.Tables("FichaProveedor")))
            End If
            If (Not (ds.Tables("ListadoClientes")) Is Nothing) Then
                MyBase.Tables.Add(New ListadoClientesDataTable(ds.Tables("ListadoClientes")))
            End If
            If (Not (ds.Tables("ListadoProveedores")) Is Nothing) Then
                MyBase.Tables.Add(New ListadoProveedoresDataTable(ds.Tables("ListadoProveedores")))
            End If
            If (Not (ds.Tables("FacturaCompra")) Is Nothing) Then
                MyBase.Tables.Add(New FacturaCompraDataTable(ds.Tables("FacturaCompra")))
            End If
            If (Not (ds.Tables("LstTickets")) Is Nothing) Then
                MyBase.Tables.Add(New LstTicketsDataTable(ds.Tables("LstTickets")))
            End If
            If (Not (ds.Tables("Tickets")) Is Nothing) Then
                MyBase.Tables.Add(New TicketsDataTable(ds.Tables("Tickets")))
            End If
            If (Not (ds.Tables("IvaFactura")) Is Nothing) Then
                MyBase.Tables.Add(New IvaFacturaDataTable(ds.Tables("IvaFactura")))
            End If
            If (Not (ds.Tables("ListaHistorial")) Is Nothing) Then
                MyBase.Tables.Add(New ListaHistorialDataTable(ds.Tables("ListaHistorial")))
            End If
            If (Not (ds.Tables("ListaFotos")) Is Nothing) Then
                MyBase.Tables.Add(New ListaFotosDataTable(ds.Tables("ListaFotos")))
            End If
            If (Not (ds.Tables("LstTicketsRecaudacion")) Is Nothing) Then
                MyBase.Tables.Add(New LstTicketsRecaudacionDataTable(ds.Tables("LstTicketsRecaudacion")))
            End If
            If (Not (ds.Tables("TicketsRecaudacion")) Is Nothing) Then
                MyBase.Tables.Add(New TicketsRecaudacionDataTable(ds.Tables("TicketsRecaudacion")))
            End If
            If (Not (ds.Tables("TicketsPendientes")) Is Nothing) Then
                MyBase.Tables.Add(New TicketsPendientesDataTable(ds.Tables("TicketsPendientes")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableFactura = CType(MyBase.Tables("Factura"),FacturaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFactura) Is Nothing) Then
                Me.tableFactura.InitVars
            End If
        End If
        Me.tableDetalle = CType(MyBase.Tables("Detalle"),DetalleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDetalle) Is Nothing) Then
                Me.tableDetalle.InitVars
            End If
        End If
        Me.tableFichaCliente = CType(MyBase.Tables("FichaCliente"),FichaClienteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFichaCliente) Is Nothing) Then
                Me.tableFichaCliente.InitVars
            End If
        End If
        Me.tableMovimientos = CType(MyBase.Tables("Movimientos"),MovimientosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMovimientos) Is Nothing) Then
                Me.tableMovimientos.InitVars
            End If
        End If
        Me.tableEntradas = CType(MyBase.Tables("Entradas"),EntradasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEntradas) Is Nothing) Then
                Me.tableEntradas.InitVars
            End If
        End If
        Me.tableAlbaranes = CType(MyBase.Tables("Albaranes"),AlbaranesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlbaranes) Is Nothing) Then
                Me.tableAlbaranes.InitVars
            End If
        End If
        Me.tableFacturas = CType(MyBase.Tables("Facturas"),FacturasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturas) Is Nothing) Then
                Me.tableFacturas.InitVars
            End If
        End If
        Me.tableFacturasCompra = CType(MyBase.Tables("FacturasCompra"),FacturasCompraDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturasCompra) Is Nothing) Then
                Me.tableFacturasCompra.InitVars
            End If
        End If
        Me.tableFacturacionMeses = CType(MyBase.Tables("FacturacionMeses"),FacturacionMesesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturacionMeses) Is Nothing) Then
                Me.tableFacturacionMeses.InitVars
            End If
        End If
        Me.tableVentas = CType(MyBase.Tables("Ventas"),VentasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVentas) Is Nothing) Then
                Me.tableVentas.InitVars
            End If
        End If
        Me.tableEstadVentas = CType(MyBase.Tables("EstadVentas"),EstadVentasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEstadVentas) Is Nothing) Then
                Me.tableEstadVentas.InitVars
            End If
        End If
        Me.tableCondiciones = CType(MyBase.Tables("Condiciones"),CondicionesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCondiciones) Is Nothing) Then
                Me.tableCondiciones.InitVars
            End If
        End If
        Me.tableCabeceraFactura = CType(MyBase.Tables("CabeceraFactura"),CabeceraFacturaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCabeceraFactura) Is Nothing) Then
                Me.tableCabeceraFactura.InitVars
            End If
        End If
        Me.tableIVA = CType(MyBase.Tables("IVA"),IVADataTable)
        If (initTable = true) Then
            If (Not (Me.tableIVA) Is Nothing) Then
                Me.tableIVA.InitVars
            End If
        End If
        Me.tableListaArticulos = CType(MyBase.Tables("ListaArticulos"),ListaArticulosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableListaArticulos) Is Nothing) Then
                Me.tableListaArticulos.InitVars
            End If
        End If
        Me.tableListaArticulos2 = CType(MyBase.Tables("ListaArticulos2"),ListaArticulos2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableListaArticulos2) Is Nothing) Then
                Me.tableListaArticulos2.InitVars
            End If
        End If
        Me.tableListaArticulos3 = CType(MyBase.Tables("ListaArticulos3"),ListaArticulos3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableListaArticulos3) Is Nothing) Then
                Me.tableListaArticulos3.InitVars
            End If
        End If
        Me.tableCierre = CType(MyBase.Tables("Cierre"),CierreDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCierre) Is Nothing) Then
                Me.tableCierre.InitVars
            End If
        End If
        Me.tableRecibo = CType(MyBase.Tables("Recibo"),ReciboDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRecibo) Is Nothing) Then
                Me.tableRecibo.InitVars
            End If
        End If
        Me.tableDetCierre = CType(MyBase.Tables("DetCierre"),DetCierreDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDetCierre) Is Nothing) Then
                Me.tableDetCierre.InitVars
            End If
        End If
        Me.tableVencimientos = CType(MyBase.Tables("Vencimientos"),VencimientosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVencimientos) Is Nothing) Then
                Me.tableVencimientos.InitVars
            End If
        End If
        Me.tableVencimientos2 = CType(MyBase.Tables("Vencimientos2"),Vencimientos2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableVencimientos2) Is Nothing) Then
                Me.tableVencimientos2.InitVars
            End If
        End If
        Me.tableVencimientos3 = CType(MyBase.Tables("Vencimientos3"),Vencimientos3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableVencimientos3) Is Nothing) Then
                Me.tableVencimientos3.InitVars
            End If
        End If
        Me.tableTotalVencim = CType(MyBase.Tables("TotalVencim"),TotalVencimDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTotalVencim) Is Nothing) Then
                Me.tableTotalVencim.InitVars
            End If
        End If
        Me.tableStock1 = CType(MyBase.Tables("Stock1"),Stock1DataTable)
        Me.tableStock = CType(MyBase.Tables("Stock"),StockDataTable)
        Me.tableInfoCierre = CType(MyBase.Tables("InfoCierre"),InfoCierreDataTable)
        Me.tableDetalleCierre = CType(MyBase.Tables("DetalleCierre"),DetalleCierreDataTable)
        Me.tableTotalCobros = CType(MyBase.Tables("TotalCobros"),TotalCobrosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableStock1) Is Nothing) Then
                Me.tableStock1.InitVars
            End If
        End If
        Me.tableTicketsControl = CType(MyBase.Tables("TicketsControl"),TicketsControlDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTicketsControl) Is Nothing) Then
                Me.tableTicketsControl.InitVars
            End If
        End If
        Me.tableCierresControl = CType(MyBase.Tables("CierresControl"),CierresControlDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCierresControl) Is Nothing) Then
                Me.tableCierresControl.InitVars
            End If
        End If
        Me.tableMovimControl = CType(MyBase.Tables("MovimControl"),MovimControlDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMovimControl) Is Nothing) Then
                Me.tableMovimControl.InitVars
            End If
        End If
        Me.tableDetalleFacturaPro = CType(MyBase.Tables("DetalleFacturaPro"),DetalleFacturaProDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDetalleFacturaPro) Is Nothing) Then
                Me.tableDetalleFacturaPro.InitVars
            End If
        End If
        Me.tableFacturaPro = CType(MyBase.Tables("FacturaPro"),FacturaProDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturaPro) Is Nothing) Then
                Me.tableFacturaPro.InitVars
            End If
        End If
        Me.tableEntrada = CType(MyBase.Tables("Entrada"),EntradaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEntrada) Is Nothing) Then
                Me.tableEntrada.InitVars
            End If
        End If
        Me.tableDetalleEntrada = CType(MyBase.Tables("DetalleEntrada"),DetalleEntradaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDetalleEntrada) Is Nothing) Then
                Me.tableDetalleEntrada.InitVars
            End If
        End If
        Me.tableIvaFacturaPro = CType(MyBase.Tables("IvaFacturaPro"),IvaFacturaProDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIvaFacturaPro) Is Nothing) Then
                Me.tableIvaFacturaPro.InitVars
            End If
        End If
        Me.tableFichajes = CType(MyBase.Tables("Fichajes"),FichajesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFichajes) Is Nothing) Then
                Me.tableFichajes.InitVars
            End If
        End If
        Me.tableFichaProveedor = CType(MyBase.Tables("FichaProveedor"),FichaProveedorDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFichaProveedor) Is Nothing) Then
                Me.tableFichaProveedor.InitVars
            End If
        End If
        Me.tableListadoClientes = CType(MyBase.Tables("ListadoClientes"),ListadoClientesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableListadoClientes) Is Nothing) Then
                Me.tableListadoClientes.InitVars
            End If
        End If
        Me.tableListadoProveedores = CType(MyBase.Tables("ListadoProveedores"),ListadoProveedoresDataTable)
        If (initTable = true) Then
            If (Not (Me.tableListadoProveedores) Is Nothing) Then
                Me.tableListadoProveedores.InitVars
            End If
        End If
        Me.tableFacturaCompra = CType(MyBase.Tables("FacturaCompra"),FacturaCompraDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturaCompra) Is Nothing) Then
                Me.tableFacturaCompra.InitVars
            End If
        End If
        Me.tableLstTickets = CType(MyBase.Tables("LstTickets"),LstTicketsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLstTickets) Is Nothing) Then
                Me.tableLstTickets.InitVars
            End If
        End If
        Me.tableTickets = CType(MyBase.Tables("Tickets"),TicketsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTickets) Is Nothing) Then
                Me.tableTickets.InitVars
            End If
        End If
        Me.tableIvaFactura = CType(MyBase.Tables("IvaFactura"),IvaFacturaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIvaFactura) Is Nothing) Then
                Me.tableIvaFactura.InitVars
            End If
        End If
        Me.tableListaHistorial = CType(MyBase.Tables("ListaHistorial"),ListaHistorialDataTable)
        If (initTable = true) Then
            If (Not (Me.tableListaHistorial) Is Nothing) Then
                Me.tableListaHistorial.InitVars
            End If
        End If
        Me.tableListaFotos = CType(MyBase.Tables("ListaFotos"),ListaFotosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableListaFotos) Is Nothing) Then
                Me.tableListaFotos.InitVars
            End If
        End If
        Me.tableLstTicketsRecaudacion = CType(MyBase.Tables("LstTicketsRecaudacion"),LstTicketsRecaudacionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLstTicketsRecaudacion) Is Nothing) Then
                Me.tableLstTicketsRecaudacion.InitVars
            End If
        End If
        Me.tableTicketsRecaudacion = CType(MyBase.Tables("TicketsRecaudacion"),TicketsRecaudacionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTicketsRecaudacion) Is Nothing) Then
                Me.tableTicketsRecaudacion.InitVars
            End If
        End If
        Me.tableTicketsPendientes = CType(MyBase.Tables("TicketsPendientes"),TicketsPendientesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTicketsPendientes) Is Nothing) Then
                Me.tableTicketsPendientes.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "Dataset1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Dataset1.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableFactura = New FacturaDataTable()
        MyBase.Tables.Add(Me.tableFactura)
        Me.tableDetalle = New DetalleDataTable()
        MyBase.Tables.Add(Me.tableDetalle)
        Me.tableFichaCliente = New FichaClienteDataTable()
        MyBase.Tables.Add(Me.tableFichaCliente)
        Me.tableMovimientos = New MovimientosDataTable()
        MyBase.Tables.Add(Me.tableMovimientos)
        Me.tableEntradas = New EntradasDataTable()
        MyBase.Tables.Add(Me.tableEntradas)
        Me.tableAlbaranes = New AlbaranesDataTable()
        MyBase.Tables.Add(Me.tableAlbaranes)
        Me.tableFacturas = New FacturasDataTable()
        MyBase.Tables.Add(Me.tableFacturas)
        Me.tableFacturasCompra = New FacturasCompraDataTable()
        MyBase.Tables.Add(Me.tableFacturasCompra)
        Me.tableFacturacionMeses = New FacturacionMesesDataTable()
        MyBase.Tables.Add(Me.tableFacturacionMeses)
        Me.tableVentas = New VentasDataTable()
        MyBase.Tables.Add(Me.tableVentas)
        Me.tableEstadVentas = New EstadVentasDataTable()
        MyBase.Tables.Add(Me.tableEstadVentas)
        Me.tableCondiciones = New CondicionesDataTable()
        MyBase.Tables.Add(Me.tableCondiciones)
        Me.tableCabeceraFactura = New CabeceraFacturaDataTable()
        MyBase.Tables.Add(Me.tableCabeceraFactura)
        Me.tableIVA = New IVADataTable()
        MyBase.Tables.Add(Me.tableIVA)
        Me.tableListaArticulos = New ListaArticulosDataTable()
        MyBase.Tables.Add(Me.tableListaArticulos)
        Me.tableListaArticulos2 = New ListaArticulos2DataTable()
        MyBase.Tables.Add(Me.tableListaArticulos2)
        Me.tableListaArticulos3 = New ListaArticulos3DataTable()
        MyBase.Tables.Add(Me.tableListaArticulos3)
        Me.tableCierre = New CierreDataTable()
        MyBase.Tables.Add(Me.tableCierre)
        Me.tableRecibo = New ReciboDataTable()
        MyBase.Tables.Add(Me.tableRecibo)
        Me.tableDetCierre = New DetCierreDataTable()
        MyBase.Tables.Add(Me.tableDetCierre)
        Me.tableVencimientos = New VencimientosDataTable()
        MyBase.Tables.Add(Me.tableVencimientos)
        Me.tableVencimientos2 = New Vencimientos2DataTable()
        MyBase.Tables.Add(Me.tableVencimientos2)
        Me.tableVencimientos3 = New Vencimientos3DataTable()
        MyBase.Tables.Add(Me.tableVencimientos3)
        Me.tableTotalVencim = New TotalVencimDataTable()
        MyBase.Tables.Add(Me.tableTotalVencim)
        Me.tableStock1 = New Stock1DataTable()
        MyBase.Tables.Add(Me.tableStock1)
        Me.tableStock = New StockDataTable()
        MyBase.Tables.Add(Me.tableStock)
        Me.tableInfoCierre = New InfoCierreDataTable()
        MyBase.Tables.Add(Me.tableInfoCierre)
        Me.tableDetalleCierre = New DetalleCierreDataTable()
        MyBase.Tables.Add(Me.tableDetalleCierre)
        Me.tableTotalCobros = New TotalCobrosDataTable()
        MyBase.Tables.Add(Me.tableTotalCobros)
        Me.tableTicketsControl = New TicketsControlDataTable()
        MyBase.Tables.Add(Me.tableTicketsControl)
        Me.tableCierresControl = New CierresControlDataTable()
        MyBase.Tables.Add(Me.tableCierresControl)
        Me.tableMovimControl = New MovimControlDataTable()
        MyBase.Tables.Add(Me.tableMovimControl)
        Me.tableDetalleFacturaPro = New DetalleFacturaProDataTable()
        MyBase.Tables.Add(Me.tableDetalleFacturaPro)
        Me.tableFacturaPro = New FacturaProDataTable()
        MyBase.Tables.Add(Me.tableFacturaPro)
        Me.tableEntrada = New EntradaDataTable()
        MyBase.Tables.Add(Me.tableEntrada)
        Me.tableDetalleEntrada = New DetalleEntradaDataTable()
        MyBase.Tables.Add(Me.tableDetalleEntrada)
        Me.tableIvaFacturaPro = New IvaFacturaProDataTable()
        MyBase.Tables.Add(Me.tableIvaFacturaPro)
        Me.tableFichajes = New FichajesDataTable()
        MyBase.Tables.Add(Me.tableFichajes)
        Me.tableFichaProveedor = New FichaProveedorDataTable()
        MyBase.Tables.Add(Me.tableFichaProveedor)
        Me.tableListadoClientes = New ListadoClientesDataTable()
        MyBase.Tables.Add(Me.tableListadoClientes)
        Me.tableListadoProveedores = New ListadoProveedoresDataTable()
        MyBase.Tables.Add(Me.tableListadoProveedores)
        Me.tableFacturaCompra = New FacturaCompraDataTable()
        MyBase.Tables.Add(Me.tableFacturaCompra)
        Me.tableLstTickets = New LstTicketsDataTable()
        MyBase.Tables.Add(Me.tableLstTickets)
        Me.tableTickets = New TicketsDataTable()
        MyBase.Tables.Add(Me.tableTickets)
        Me.tableIvaFactura = New IvaFacturaDataTable()
        MyBase.Tables.Add(Me.tableIvaFactura)
        Me.tableListaHistorial = New ListaHistorialDataTable()
        MyBase.Tables.Add(Me.tableListaHistorial)
        Me.tableListaFotos = New ListaFotosDataTable()
        MyBase.Tables.Add(Me.tableListaFotos)
        Me.tableLstTicketsRecaudacion = New LstTicketsRecaudacionDataTable()
        MyBase.Tables.Add(Me.tableLstTicketsRecaudacion)
        Me.tableTicketsRecaudacion = New TicketsRecaudacionDataTable()
        MyBase.Tables.Add(Me.tableTicketsRecaudacion)
        Me.tableTicketsPendientes = New TicketsPendientesDataTable()
        MyBase.Tables.Add(Me.tableTicketsPendientes)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFactura() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDetalle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFichaCliente() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMovimientos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEntradas() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAlbaranes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFacturas() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFacturasCompra() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFacturacionMeses() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVentas() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEstadVentas() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCondiciones() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCabeceraFactura() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIVA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeListaArticulos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeListaArticulos2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeListaArticulos3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCierre() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRecibo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDetCierre() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVencimientos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVencimientos2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVencimientos3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTotalVencim() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeStock1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTicketsControl() As Boolean
        Return false
    End Function
    
End Class
