'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DatosImp"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DatosImp
    Inherits Global.System.Data.DataSet
    
    Private tableRecibo As ReciboDataTable
    
    Private tableEmpresa As EmpresaDataTable
    
    Private tableCabeceraFactura As CabeceraFacturaDataTable
    
    Private tableFichaCliente As FichaClienteDataTable
    
    Private tableDetalle As DetalleDataTable
    
    Private tableFactura As FacturaDataTable
    
    Private tableFacturacionMeses As FacturacionMesesDataTable
    
    Private tableAlbaranes As AlbaranesDataTable
    
    Private tableIVA As IVADataTable
    
    Private tableCondiciones As CondicionesDataTable
    
    Private tableAlbaran As AlbaranDataTable
    
    Private tableAmortizaciones As AmortizacionesDataTable
    
    Private tableFacturas As FacturasDataTable
    
    Private tableDesglose As DesgloseDataTable
    
    Private tableGastos As GastosDataTable
    
    Private tableIngresos As IngresosDataTable
    
    Private tableGastosBienes As GastosBienesDataTable
    
    Private tableBienes As BienesDataTable
    
    Private tableClientes As ClientesDataTable
    
    Private tableContactosClientes As ContactosClientesDataTable
    
    Private tableContactosProveedores As ContactosProveedoresDataTable
    
    Private tableDirEnvio As DirEnvioDataTable
    
    Private tableDirOrigen As DirOrigenDataTable
    
    Private tableFichaProveedores As FichaProveedoresDataTable
    
    Private tableProveedores As ProveedoresDataTable
    
    Private tableImpresion As ImpresionDataTable
    
    Private tableSesion As SesionDataTable
    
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
            If (Not (ds.Tables("Recibo")) Is Nothing) Then
                MyBase.Tables.Add(New ReciboDataTable(ds.Tables("Recibo")))
            End If
            If (Not (ds.Tables("Empresa")) Is Nothing) Then
                MyBase.Tables.Add(New EmpresaDataTable(ds.Tables("Empresa")))
            End If
            If (Not (ds.Tables("CabeceraFactura")) Is Nothing) Then
                MyBase.Tables.Add(New CabeceraFacturaDataTable(ds.Tables("CabeceraFactura")))
            End If
            If (Not (ds.Tables("FichaCliente")) Is Nothing) Then
                MyBase.Tables.Add(New FichaClienteDataTable(ds.Tables("FichaCliente")))
            End If
            If (Not (ds.Tables("Detalle")) Is Nothing) Then
                MyBase.Tables.Add(New DetalleDataTable(ds.Tables("Detalle")))
            End If
            If (Not (ds.Tables("Factura")) Is Nothing) Then
                MyBase.Tables.Add(New FacturaDataTable(ds.Tables("Factura")))
            End If
            If (Not (ds.Tables("FacturacionMeses")) Is Nothing) Then
                MyBase.Tables.Add(New FacturacionMesesDataTable(ds.Tables("FacturacionMeses")))
            End If
            If (Not (ds.Tables("Albaranes")) Is Nothing) Then
                MyBase.Tables.Add(New AlbaranesDataTable(ds.Tables("Albaranes")))
            End If
            If (Not (ds.Tables("IVA")) Is Nothing) Then
                MyBase.Tables.Add(New IVADataTable(ds.Tables("IVA")))
            End If
            If (Not (ds.Tables("Condiciones")) Is Nothing) Then
                MyBase.Tables.Add(New CondicionesDataTable(ds.Tables("Condiciones")))
            End If
            If (Not (ds.Tables("Albaran")) Is Nothing) Then
                MyBase.Tables.Add(New AlbaranDataTable(ds.Tables("Albaran")))
            End If
            If (Not (ds.Tables("Amortizaciones")) Is Nothing) Then
                MyBase.Tables.Add(New AmortizacionesDataTable(ds.Tables("Amortizaciones")))
            End If
            If (Not (ds.Tables("Facturas")) Is Nothing) Then
                MyBase.Tables.Add(New FacturasDataTable(ds.Tables("Facturas")))
            End If
            If (Not (ds.Tables("Desglose")) Is Nothing) Then
                MyBase.Tables.Add(New DesgloseDataTable(ds.Tables("Desglose")))
            End If
            If (Not (ds.Tables("Gastos")) Is Nothing) Then
                MyBase.Tables.Add(New GastosDataTable(ds.Tables("Gastos")))
            End If
            If (Not (ds.Tables("Ingresos")) Is Nothing) Then
                MyBase.Tables.Add(New IngresosDataTable(ds.Tables("Ingresos")))
            End If
            If (Not (ds.Tables("GastosBienes")) Is Nothing) Then
                MyBase.Tables.Add(New GastosBienesDataTable(ds.Tables("GastosBienes")))
            End If
            If (Not (ds.Tables("Bienes")) Is Nothing) Then
                MyBase.Tables.Add(New BienesDataTable(ds.Tables("Bienes")))
            End If
            If (Not (ds.Tables("Clientes")) Is Nothing) Then
                MyBase.Tables.Add(New ClientesDataTable(ds.Tables("Clientes")))
            End If
            If (Not (ds.Tables("ContactosClientes")) Is Nothing) Then
                MyBase.Tables.Add(New ContactosClientesDataTable(ds.Tables("ContactosClientes")))
            End If
            If (Not (ds.Tables("ContactosProveedores")) Is Nothing) Then
                MyBase.Tables.Add(New ContactosProveedoresDataTable(ds.Tables("ContactosProveedores")))
            End If
            If (Not (ds.Tables("DirEnvio")) Is Nothing) Then
                MyBase.Tables.Add(New DirEnvioDataTable(ds.Tables("DirEnvio")))
            End If
            If (Not (ds.Tables("DirOrigen")) Is Nothing) Then
                MyBase.Tables.Add(New DirOrigenDataTable(ds.Tables("DirOrigen")))
            End If
            If (Not (ds.Tables("FichaProveedores")) Is Nothing) Then
                MyBase.Tables.Add(New FichaProveedoresDataTable(ds.Tables("FichaProveedores")))
            End If
            If (Not (ds.Tables("Proveedores")) Is Nothing) Then
                MyBase.Tables.Add(New ProveedoresDataTable(ds.Tables("Proveedores")))
            End If
            If (Not (ds.Tables("Impresion")) Is Nothing) Then
                MyBase.Tables.Add(New ImpresionDataTable(ds.Tables("Impresion")))
            End If
            If (Not (ds.Tables("Sesion")) Is Nothing) Then
                MyBase.Tables.Add(New SesionDataTable(ds.Tables("Sesion")))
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
    Public ReadOnly Property Recibo() As ReciboDataTable
        Get
            Return Me.tableRecibo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Empresa() As EmpresaDataTable
        Get
            Return Me.tableEmpresa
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
    Public ReadOnly Property FichaCliente() As FichaClienteDataTable
        Get
            Return Me.tableFichaCliente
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
    Public ReadOnly Property Factura() As FacturaDataTable
        Get
            Return Me.tableFactura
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
    Public ReadOnly Property Albaranes() As AlbaranesDataTable
        Get
            Return Me.tableAlbaranes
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
    Public ReadOnly Property Condiciones() As CondicionesDataTable
        Get
            Return Me.tableCondiciones
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Albaran() As AlbaranDataTable
        Get
            Return Me.tableAlbaran
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Amortizaciones() As AmortizacionesDataTable
        Get
            Return Me.tableAmortizaciones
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
    Public ReadOnly Property Desglose() As DesgloseDataTable
        Get
            Return Me.tableDesglose
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Gastos() As GastosDataTable
        Get
            Return Me.tableGastos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Ingresos() As IngresosDataTable
        Get
            Return Me.tableIngresos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GastosBienes() As GastosBienesDataTable
        Get
            Return Me.tableGastosBienes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Bienes() As BienesDataTable
        Get
            Return Me.tableBienes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Clientes() As ClientesDataTable
        Get
            Return Me.tableClientes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContactosClientes() As ContactosClientesDataTable
        Get
            Return Me.tableContactosClientes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContactosProveedores() As ContactosProveedoresDataTable
        Get
            Return Me.tableContactosProveedores
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DirEnvio() As DirEnvioDataTable
        Get
            Return Me.tableDirEnvio
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DirOrigen() As DirOrigenDataTable
        Get
            Return Me.tableDirOrigen
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FichaProveedores() As FichaProveedoresDataTable
        Get
            Return Me.tableFichaProveedores
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Proveedores() As ProveedoresDataTable
        Get
            Return Me.tableProveedores
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Impresion() As ImpresionDataTable
        Get
            Return Me.tableImpresion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Sesion() As SesionDataTable
        Get
            Return Me.tableSesion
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
        Dim cln As DatosImp = CType(MyBase.Clone,DatosImp)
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
            If (Not (ds.Tables("Recibo")) Is Nothing) Then
                MyBase.Tables.Add(New ReciboDataTable(ds.Tables("Recibo")))
            End If
            If (Not (ds.Tables("Empresa")) Is Nothing) Then
                MyBase.Tables.Add(New EmpresaDataTable(ds.Tables("Empresa")))
            End If
            If (Not (ds.Tables("CabeceraFactura")) Is Nothing) Then
                MyBase.Tables.Add(New CabeceraFacturaDataTable(ds.Tables("CabeceraFactura")))
            End If
            If (Not (ds.Tables("FichaCliente")) Is Nothing) Then
                MyBase.Tables.Add(New FichaClienteDataTable(ds.Tables("FichaCliente")))
            End If
            If (Not (ds.Tables("Detalle")) Is Nothing) Then
                MyBase.Tables.Add(New DetalleDataTable(ds.Tables("Detalle")))
            End If
            If (Not (ds.Tables("Factura")) Is Nothing) Then
                MyBase.Tables.Add(New FacturaDataTable(ds.Tables("Factura")))
            End If
            If (Not (ds.Tables("FacturacionMeses")) Is Nothing) Then
                MyBase.Tables.Add(New FacturacionMesesDataTable(ds.Tables("FacturacionMeses")))
            End If
            If (Not (ds.Tables("Albaranes")) Is Nothing) Then
                MyBase.Tables.Add(New AlbaranesDataTable(ds.Tables("Albaranes")))
            End If
            If (Not (ds.Tables("IVA")) Is Nothing) Then
                MyBase.Tables.Add(New IVADataTable(ds.Tables("IVA")))
            End If
            If (Not (ds.Tables("Condiciones")) Is Nothing) Then
                MyBase.Tables.Add(New CondicionesDataTable(ds.Tables("Condiciones")))
            End If
            If (Not (ds.Tables("Albaran")) Is Nothing) Then
                MyBase.Tables.Add(New AlbaranDataTable(ds.Tables("Albaran")))
            End If
            If (Not (ds.Tables("Amortizaciones")) Is Nothing) Then
                MyBase.Tables.Add(New AmortizacionesDataTable(ds.Tables("Amortizaciones")))
            End If
            If (Not (ds.Tables("Facturas")) Is Nothing) Then
                MyBase.Tables.Add(New FacturasDataTable(ds.Tables("Facturas")))
            End If
            If (Not (ds.Tables("Desglose")) Is Nothing) Then
                MyBase.Tables.Add(New DesgloseDataTable(ds.Tables("Desglose")))
            End If
            If (Not (ds.Tables("Gastos")) Is Nothing) Then
                MyBase.Tables.Add(New GastosDataTable(ds.Tables("Gastos")))
            End If
            If (Not (ds.Tables("Ingresos")) Is Nothing) Then
                MyBase.Tables.Add(New IngresosDataTable(ds.Tables("Ingresos")))
            End If
            If (Not (ds.Tables("GastosBienes")) Is Nothing) Then
                MyBase.Tables.Add(New GastosBienesDataTable(ds.Tables("GastosBienes")))
            End If
            If (Not (ds.Tables("Bienes")) Is Nothing) Then
                MyBase.Tables.Add(New BienesDataTable(ds.Tables("Bienes")))
            End If
            If (Not (ds.Tables("Clientes")) Is Nothing) Then
                MyBase.Tables.Add(New ClientesDataTable(ds.Tables("Clientes")))
            End If
            If (Not (ds.Tables("ContactosClientes")) Is Nothing) Then
                MyBase.Tables.Add(New ContactosClientesDataTable(ds.Tables("ContactosClientes")))
            End If
            If (Not (ds.Tables("ContactosProveedores")) Is Nothing) Then
                MyBase.Tables.Add(New ContactosProveedoresDataTable(ds.Tables("ContactosProveedores")))
            End If
            If (Not (ds.Tables("DirEnvio")) Is Nothing) Then
                MyBase.Tables.Add(New DirEnvioDataTable(ds.Tables("DirEnvio")))
            End If
            If (Not (ds.Tables("DirOrigen")) Is Nothing) Then
                MyBase.Tables.Add(New DirOrigenDataTable(ds.Tables("DirOrigen")))
            End If
            If (Not (ds.Tables("FichaProveedores")) Is Nothing) Then
                MyBase.Tables.Add(New FichaProveedoresDataTable(ds.Tables("FichaProveedores")))
            End If
            If (Not (ds.Tables("Proveedores")) Is Nothing) Then
                MyBase.Tables.Add(New ProveedoresDataTable(ds.Tables("Proveedores")))
            End If
            If (Not (ds.Tables("Impresion")) Is Nothing) Then
                MyBase.Tables.Add(New ImpresionDataTable(ds.Tables("Impresion")))
            End If
            If (Not (ds.Tables("Sesion")) Is Nothing) Then
                MyBase.Tables.Add(New SesionDataTable(ds.Tables("Sesion")))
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
    
End Class
