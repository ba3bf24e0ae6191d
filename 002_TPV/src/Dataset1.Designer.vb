'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Dataset1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Private tableFactura As FacturaDataTable
    
    Private tableDetalle As DetalleDataTable
    
    Private tableFichaCliente As FichaClienteDataTable
    
    Private tableMovimientos As MovimientosDataTable
    
    Private tableEntradas As EntradasDataTable
    
    Private tableAlbaranes As AlbaranesDataTable
    
    Private tableFacturas As FacturasDataTable
    
    Private tableFacturasCompra As FacturasCompraDataTable
    
    Private tableFacturacionMeses As FacturacionMesesDataTable
    
    Private tableVentas As VentasDataTable
    
    Private tableEstadVentas As EstadVentasDataTable
    
    Private tableCondiciones As CondicionesDataTable
    
    Private tableCabeceraFactura As CabeceraFacturaDataTable
    
    Private tableIVA As IVADataTable
    
    Private tableListaArticulos As ListaArticulosDataTable
    
    Private tableListaArticulos2 As ListaArticulos2DataTable
    
    Private tableListaArticulos3 As ListaArticulos3DataTable
    
    Private tableCierre As CierreDataTable
    
    Private tableRecibo As ReciboDataTable
    
    Private tableDetCierre As DetCierreDataTable
    
    Private tableVencimientos As VencimientosDataTable
    
    Private tableVencimientos2 As Vencimientos2DataTable
    
    Private tableVencimientos3 As Vencimientos3DataTable
    
    Private tableTotalVencim As TotalVencimDataTable
    
    Private tableStock1 As Stock1DataTable
    
    Private tableTicketsControl As TicketsControlDataTable
    
    Private tableCierresControl As CierresControlDataTable
    
    Private tableMovimControl As MovimControlDataTable
    
    Private tableDetalleFacturaPro As DetalleFacturaProDataTable
    
    Private tableFacturaPro As FacturaProDataTable
    
    Private tableEntrada As EntradaDataTable
    
    Private tableDetalleEntrada As DetalleEntradaDataTable
    
    Private tableIvaFacturaPro As IvaFacturaProDataTable
    
    Private tableFichajes As FichajesDataTable
    
    Private tableFichaProveedor As FichaProveedorDataTable
    
    Private tableListadoClientes As ListadoClientesDataTable
    
    Private tableListadoProveedores As ListadoProveedoresDataTable
    
    Private tableFacturaCompra As FacturaCompraDataTable
    
    Private tableLstTickets As LstTicketsDataTable
    
    Private tableTickets As TicketsDataTable
    
    Private tableIvaFactura As IvaFacturaDataTable
    
    Private tableListaHistorial As ListaHistorialDataTable
    
    Private tableListaFotos As ListaFotosDataTable
    
    Private tableLstTicketsRecaudacion As LstTicketsRecaudacionDataTable
    
    Private tableTicketsRecaudacion As TicketsRecaudacionDataTable
    
    Private tableTicketsPendientes As TicketsPendientesDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Factura() As FacturaDataTable
        Get
            Return Me.tableFactura
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Detalle() As DetalleDataTable
        Get
            Return Me.tableDetalle
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FichaCliente() As FichaClienteDataTable
        Get
            Return Me.tableFichaCliente
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Movimientos() As MovimientosDataTable
        Get
            Return Me.tableMovimientos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Entradas() As EntradasDataTable
        Get
            Return Me.tableEntradas
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Albaranes() As AlbaranesDataTable
        Get
            Return Me.tableAlbaranes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Facturas() As FacturasDataTable
        Get
            Return Me.tableFacturas
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FacturasCompra() As FacturasCompraDataTable
        Get
            Return Me.tableFacturasCompra
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FacturacionMeses() As FacturacionMesesDataTable
        Get
            Return Me.tableFacturacionMeses
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Ventas() As VentasDataTable
        Get
            Return Me.tableVentas
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property EstadVentas() As EstadVentasDataTable
        Get
            Return Me.tableEstadVentas
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Condiciones() As CondicionesDataTable
        Get
            Return Me.tableCondiciones
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CabeceraFactura() As CabeceraFacturaDataTable
        Get
            Return Me.tableCabeceraFactura
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property IVA() As IVADataTable
        Get
            Return Me.tableIVA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListaArticulos() As ListaArticulosDataTable
        Get
            Return Me.tableListaArticulos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListaArticulos2() As ListaArticulos2DataTable
        Get
            Return Me.tableListaArticulos2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListaArticulos3() As ListaArticulos3DataTable
        Get
            Return Me.tableListaArticulos3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Cierre() As CierreDataTable
        Get
            Return Me.tableCierre
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Recibo() As ReciboDataTable
        Get
            Return Me.tableRecibo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DetCierre() As DetCierreDataTable
        Get
            Return Me.tableDetCierre
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Vencimientos() As VencimientosDataTable
        Get
            Return Me.tableVencimientos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Vencimientos2() As Vencimientos2DataTable
        Get
            Return Me.tableVencimientos2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Vencimientos3() As Vencimientos3DataTable
        Get
            Return Me.tableVencimientos3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TotalVencim() As TotalVencimDataTable
        Get
            Return Me.tableTotalVencim
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Stock1() As Stock1DataTable
        Get
            Return Me.tableStock1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TicketsControl() As TicketsControlDataTable
        Get
            Return Me.tableTicketsControl
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CierresControl() As CierresControlDataTable
        Get
            Return Me.tableCierresControl
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MovimControl() As MovimControlDataTable
        Get
            Return Me.tableMovimControl
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DetalleFacturaPro() As DetalleFacturaProDataTable
        Get
            Return Me.tableDetalleFacturaPro
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FacturaPro() As FacturaProDataTable
        Get
            Return Me.tableFacturaPro
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Entrada() As EntradaDataTable
        Get
            Return Me.tableEntrada
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DetalleEntrada() As DetalleEntradaDataTable
        Get
            Return Me.tableDetalleEntrada
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property IvaFacturaPro() As IvaFacturaProDataTable
        Get
            Return Me.tableIvaFacturaPro
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Fichajes() As FichajesDataTable
        Get
            Return Me.tableFichajes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FichaProveedor() As FichaProveedorDataTable
        Get
            Return Me.tableFichaProveedor
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListadoClientes() As ListadoClientesDataTable
        Get
            Return Me.tableListadoClientes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListadoProveedores() As ListadoProveedoresDataTable
        Get
            Return Me.tableListadoProveedores
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FacturaCompra() As FacturaCompraDataTable
        Get
            Return Me.tableFacturaCompra
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LstTickets() As LstTicketsDataTable
        Get
            Return Me.tableLstTickets
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Tickets() As TicketsDataTable
        Get
            Return Me.tableTickets
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property IvaFactura() As IvaFacturaDataTable
        Get
            Return Me.tableIvaFactura
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListaHistorial() As ListaHistorialDataTable
        Get
            Return Me.tableListaHistorial
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListaFotos() As ListaFotosDataTable
        Get
            Return Me.tableListaFotos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LstTicketsRecaudacion() As LstTicketsRecaudacionDataTable
        Get
            Return Me.tableLstTicketsRecaudacion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TicketsRecaudacion() As TicketsRecaudacionDataTable
        Get
            Return Me.tableTicketsRecaudacion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TicketsPendientes() As TicketsPendientesDataTable
        Get
            Return Me.tableTicketsPendientes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
End Class
