Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class DatosImp
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRecibo = CType(MyBase.Tables("Recibo"),ReciboDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRecibo) Is Nothing) Then
                Me.tableRecibo.InitVars
            End If
        End If
        Me.tableEmpresa = CType(MyBase.Tables("Empresa"),EmpresaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmpresa) Is Nothing) Then
                Me.tableEmpresa.InitVars
            End If
        End If
        Me.tableCabeceraFactura = CType(MyBase.Tables("CabeceraFactura"),CabeceraFacturaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCabeceraFactura) Is Nothing) Then
                Me.tableCabeceraFactura.InitVars
            End If
        End If
        Me.tableFichaCliente = CType(MyBase.Tables("FichaCliente"),FichaClienteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFichaCliente) Is Nothing) Then
                Me.tableFichaCliente.InitVars
            End If
        End If
        Me.tableDetalle = CType(MyBase.Tables("Detalle"),DetalleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDetalle) Is Nothing) Then
                Me.tableDetalle.InitVars
            End If
        End If
        Me.tableFactura = CType(MyBase.Tables("Factura"),FacturaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFactura) Is Nothing) Then
                Me.tableFactura.InitVars
            End If
        End If
        Me.tableFacturacionMeses = CType(MyBase.Tables("FacturacionMeses"),FacturacionMesesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturacionMeses) Is Nothing) Then
                Me.tableFacturacionMeses.InitVars
            End If
        End If
        Me.tableAlbaranes = CType(MyBase.Tables("Albaranes"),AlbaranesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlbaranes) Is Nothing) Then
                Me.tableAlbaranes.InitVars
            End If
        End If
        Me.tableIVA = CType(MyBase.Tables("IVA"),IVADataTable)
        If (initTable = true) Then
            If (Not (Me.tableIVA) Is Nothing) Then
                Me.tableIVA.InitVars
            End If
        End If
        Me.tableCondiciones = CType(MyBase.Tables("Condiciones"),CondicionesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCondiciones) Is Nothing) Then
                Me.tableCondiciones.InitVars
            End If
        End If
        Me.tableAlbaran = CType(MyBase.Tables("Albaran"),AlbaranDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlbaran) Is Nothing) Then
                Me.tableAlbaran.InitVars
            End If
        End If
        Me.tableAmortizaciones = CType(MyBase.Tables("Amortizaciones"),AmortizacionesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAmortizaciones) Is Nothing) Then
                Me.tableAmortizaciones.InitVars
            End If
        End If
        Me.tableFacturas = CType(MyBase.Tables("Facturas"),FacturasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFacturas) Is Nothing) Then
                Me.tableFacturas.InitVars
            End If
        End If
        Me.tableDesglose = CType(MyBase.Tables("Desglose"),DesgloseDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDesglose) Is Nothing) Then
                Me.tableDesglose.InitVars
            End If
        End If
        Me.tableGastos = CType(MyBase.Tables("Gastos"),GastosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGastos) Is Nothing) Then
                Me.tableGastos.InitVars
            End If
        End If
        Me.tableIngresos = CType(MyBase.Tables("Ingresos"),IngresosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIngresos) Is Nothing) Then
                Me.tableIngresos.InitVars
            End If
        End If
        Me.tableGastosBienes = CType(MyBase.Tables("GastosBienes"),GastosBienesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGastosBienes) Is Nothing) Then
                Me.tableGastosBienes.InitVars
            End If
        End If
        Me.tableBienes = CType(MyBase.Tables("Bienes"),BienesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBienes) Is Nothing) Then
                Me.tableBienes.InitVars
            End If
        End If
        Me.tableClientes = CType(MyBase.Tables("Clientes"),ClientesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableClientes) Is Nothing) Then
                Me.tableClientes.InitVars
            End If
        End If
        Me.tableContactosClientes = CType(MyBase.Tables("ContactosClientes"),ContactosClientesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableContactosClientes) Is Nothing) Then
                Me.tableContactosClientes.InitVars
            End If
        End If
        Me.tableContactosProveedores = CType(MyBase.Tables("ContactosProveedores"),ContactosProveedoresDataTable)
        If (initTable = true) Then
            If (Not (Me.tableContactosProveedores) Is Nothing) Then
                Me.tableContactosProveedores.InitVars
            End If
        End If
        Me.tableDirEnvio = CType(MyBase.Tables("DirEnvio"),DirEnvioDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDirEnvio) Is Nothing) Then
                Me.tableDirEnvio.InitVars
            End If
        End If
        Me.tableDirOrigen = CType(MyBase.Tables("DirOrigen"),DirOrigenDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDirOrigen) Is Nothing) Then
                Me.tableDirOrigen.InitVars
            End If
        End If
        Me.tableFichaProveedores = CType(MyBase.Tables("FichaProveedores"),FichaProveedoresDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFichaProveedores) Is Nothing) Then
                Me.tableFichaProveedores.InitVars
            End If
        End If
        Me.tableProveedores = CType(MyBase.Tables("Proveedores"),ProveedoresDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProveedores) Is Nothing) Then
                Me.tableProveedores.InitVars
            End If
        End If
        Me.tableImpresion = CType(MyBase.Tables("Impresion"),ImpresionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableImpresion) Is Nothing) Then
                Me.tableImpresion.InitVars
            End If
        End If
        Me.tableSesion = CType(MyBase.Tables("Sesion"),SesionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSesion) Is Nothing) Then
                Me.tableSesion.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DatosImp"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DatosImp.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRecibo = New ReciboDataTable()
        MyBase.Tables.Add(Me.tableRecibo)
        Me.tableEmpresa = New EmpresaDataTable()
        MyBase.Tables.Add(Me.tableEmpresa)
        Me.tableCabeceraFactura = New CabeceraFacturaDataTable()
        MyBase.Tables.Add(Me.tableCabeceraFactura)
        Me.tableFichaCliente = New FichaClienteDataTable()
        MyBase.Tables.Add(Me.tableFichaCliente)
        Me.tableDetalle = New DetalleDataTable()
        MyBase.Tables.Add(Me.tableDetalle)
        Me.tableFactura = New FacturaDataTable()
        MyBase.Tables.Add(Me.tableFactura)
        Me.tableFacturacionMeses = New FacturacionMesesDataTable()
        MyBase.Tables.Add(Me.tableFacturacionMeses)
        Me.tableAlbaranes = New AlbaranesDataTable()
        MyBase.Tables.Add(Me.tableAlbaranes)
        Me.tableIVA = New IVADataTable()
        MyBase.Tables.Add(Me.tableIVA)
        Me.tableCondiciones = New CondicionesDataTable()
        MyBase.Tables.Add(Me.tableCondiciones)
        Me.tableAlbaran = New AlbaranDataTable()
        MyBase.Tables.Add(Me.tableAlbaran)
        Me.tableAmortizaciones = New AmortizacionesDataTable()
        MyBase.Tables.Add(Me.tableAmortizaciones)
        Me.tableFacturas = New FacturasDataTable()
        MyBase.Tables.Add(Me.tableFacturas)
        Me.tableDesglose = New DesgloseDataTable()
        MyBase.Tables.Add(Me.tableDesglose)
        Me.tableGastos = New GastosDataTable()
        MyBase.Tables.Add(Me.tableGastos)
        Me.tableIngresos = New IngresosDataTable()
        MyBase.Tables.Add(Me.tableIngresos)
        Me.tableGastosBienes = New GastosBienesDataTable()
        MyBase.Tables.Add(Me.tableGastosBienes)
        Me.tableBienes = New BienesDataTable()
        MyBase.Tables.Add(Me.tableBienes)
        Me.tableClientes = New ClientesDataTable()
        MyBase.Tables.Add(Me.tableClientes)
        Me.tableContactosClientes = New ContactosClientesDataTable()
        MyBase.Tables.Add(Me.tableContactosClientes)
        Me.tableContactosProveedores = New ContactosProveedoresDataTable()
        MyBase.Tables.Add(Me.tableContactosProveedores)
        Me.tableDirEnvio = New DirEnvioDataTable()
        MyBase.Tables.Add(Me.tableDirEnvio)
        Me.tableDirOrigen = New DirOrigenDataTable()
        MyBase.Tables.Add(Me.tableDirOrigen)
        Me.tableFichaProveedores = New FichaProveedoresDataTable()
        MyBase.Tables.Add(Me.tableFichaProveedores)
        Me.tableProveedores = New ProveedoresDataTable()
        MyBase.Tables.Add(Me.tableProveedores)
        Me.tableImpresion = New ImpresionDataTable()
        MyBase.Tables.Add(Me.tableImpresion)
        Me.tableSesion = New SesionDataTable()
        MyBase.Tables.Add(Me.tableSesion)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRecibo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmpresa() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCabeceraFactura() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFichaCliente() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDetalle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFactura() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFacturacionMeses() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAlbaranes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIVA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCondiciones() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAlbaran() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAmortizaciones() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFacturas() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDesglose() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGastos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIngresos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGastosBienes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBienes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeClientes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeContactosClientes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeContactosProveedores() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDirEnvio() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDirOrigen() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFichaProveedores() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeProveedores() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeImpresion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSesion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DatosImp = New DatosImp()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ReciboDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNFactura As Global.System.Data.DataColumn
        
        Private columnNCliente As Global.System.Data.DataColumn
        
        Private columnNombre As Global.System.Data.DataColumn
        
        Private columnDireccion As Global.System.Data.DataColumn
        
        Private columnCP As Global.System.Data.DataColumn
        
        Private columnCIF As Global.System.Data.DataColumn
        
        Private columnPoblacion As Global.System.Data.DataColumn
        
        Private columnProvincia As Global.System.Data.DataColumn
        
        Private columnPais As Global.System.Data.DataColumn
        
        Private columnBaseImponible As Global.System.Data.DataColumn
        
        Private columnTipoIVA As Global.System.Data.DataColumn
        
        Private columnCuotaIVA As Global.System.Data.DataColumn
        
        Private columnTotal As Global.System.Data.DataColumn
        
        Private columnTotalTexto As Global.System.Data.DataColumn
        
        Private columnVencimiento As Global.System.Data.DataColumn
        
        Private columnBaseVen As Global.System.Data.DataColumn
        
        Private columnCuotaVen As Global.System.Data.DataColumn
        
        Private columnTotalVen As Global.System.Data.DataColumn
        
        Private columnFPago As Global.System.Data.DataColumn
        
        Private columnDescPago As Global.System.Data.DataColumn
        
        Private columnFechaFac As Global.System.Data.DataColumn
        
        Private columnFechaVen As Global.System.Data.DataColumn
        
        Private columnEntidad As Global.System.Data.DataColumn
        
        Private columnOficina As Global.System.Data.DataColumn
        
        Private columnDC As Global.System.Data.DataColumn
        
        Private columnCuenta As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Recibo"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFacturaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFactura
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNCliente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DireccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDireccion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CIFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCIF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PoblacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoblacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProvinciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProvincia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PaisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPais
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseImponibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseImponible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuotaIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuotaIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalTextoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalTexto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VencimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVencimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseVenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseVen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuotaVenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuotaVen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalVenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalVen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FPagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFPago
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescPagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescPago
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FechaFacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFechaFac
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FechaVenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFechaVen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntidad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OficinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOficina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuentaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuenta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReciboRow
            Get
                Return CType(Me.Rows(index),ReciboRow)
            End Get
        End Property
        
        Public Event ReciboRowChanging As ReciboRowChangeEventHandler
        
        Public Event ReciboRowChanged As ReciboRowChangeEventHandler
        
        Public Event ReciboRowDeleting As ReciboRowChangeEventHandler
        
        Public Event ReciboRowDeleted As ReciboRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddReciboRow(ByVal row As ReciboRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddReciboRow( _
                    ByVal NFactura As String,  _
                    ByVal NCliente As String,  _
                    ByVal Nombre As String,  _
                    ByVal Direccion As String,  _
                    ByVal CP As String,  _
                    ByVal CIF As String,  _
                    ByVal Poblacion As String,  _
                    ByVal Provincia As String,  _
                    ByVal Pais As String,  _
                    ByVal BaseImponible As Single,  _
                    ByVal TipoIVA As String,  _
                    ByVal CuotaIVA As Single,  _
                    ByVal Total As Single,  _
                    ByVal TotalTexto As String,  _
                    ByVal Vencimiento As String,  _
                    ByVal BaseVen As Single,  _
                    ByVal CuotaVen As Single,  _
                    ByVal TotalVen As Single,  _
                    ByVal FPago As String,  _
                    ByVal DescPago As String,  _
                    ByVal FechaFac As Date,  _
                    ByVal FechaVen As Date,  _
                    ByVal Entidad As String,  _
                    ByVal Oficina As String,  _
                    ByVal DC As String,  _
                    ByVal Cuenta As String) As ReciboRow
            Dim rowReciboRow As ReciboRow = CType(Me.NewRow,ReciboRow)
            Dim columnValuesArray() As Object = New Object() {NFactura, NCliente, Nombre, Direccion, CP, CIF, Poblacion, Provincia, Pais, BaseImponible, TipoIVA, CuotaIVA, Total, TotalTexto, Vencimiento, BaseVen, CuotaVen, TotalVen, FPago, DescPago, FechaFac, FechaVen, Entidad, Oficina, DC, Cuenta}
            rowReciboRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReciboRow)
            Return rowReciboRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReciboDataTable = CType(MyBase.Clone,ReciboDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReciboDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNFactura = MyBase.Columns("NFactura")
            Me.columnNCliente = MyBase.Columns("NCliente")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columnDireccion = MyBase.Columns("Direccion")
            Me.columnCP = MyBase.Columns("CP")
            Me.columnCIF = MyBase.Columns("CIF")
            Me.columnPoblacion = MyBase.Columns("Poblacion")
            Me.columnProvincia = MyBase.Columns("Provincia")
            Me.columnPais = MyBase.Columns("Pais")
            Me.columnBaseImponible = MyBase.Columns("BaseImponible")
            Me.columnTipoIVA = MyBase.Columns("TipoIVA")
            Me.columnCuotaIVA = MyBase.Columns("CuotaIVA")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnTotalTexto = MyBase.Columns("TotalTexto")
            Me.columnVencimiento = MyBase.Columns("Vencimiento")
            Me.columnBaseVen = MyBase.Columns("BaseVen")
            Me.columnCuotaVen = MyBase.Columns("CuotaVen")
            Me.columnTotalVen = MyBase.Columns("TotalVen")
            Me.columnFPago = MyBase.Columns("FPago")
            Me.columnDescPago = MyBase.Columns("DescPago")
            Me.columnFechaFac = MyBase.Columns("FechaFac")
            Me.columnFechaVen = MyBase.Columns("FechaVen")
            Me.columnEntidad = MyBase.Columns("Entidad")
            Me.columnOficina = MyBase.Columns("Oficina")
            Me.columnDC = MyBase.Columns("DC")
            Me.columnCuenta = MyBase.Columns("Cuenta")
        End Sub
        
    End Class
    
End Class
