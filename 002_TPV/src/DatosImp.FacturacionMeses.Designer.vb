Partial Public Class DatosImp
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FacturaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCodigo = New Global.System.Data.DataColumn("Codigo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigo)
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnNomCli = New Global.System.Data.DataColumn("NomCli", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomCli)
            Me.columnCIF = New Global.System.Data.DataColumn("CIF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIF)
            Me.columnDireccion = New Global.System.Data.DataColumn("Direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDireccion)
            Me.columnCP = New Global.System.Data.DataColumn("CP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCP)
            Me.columnPoblacion = New Global.System.Data.DataColumn("Poblacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoblacion)
            Me.columnProvincia = New Global.System.Data.DataColumn("Provincia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvincia)
            Me.columnPais = New Global.System.Data.DataColumn("Pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPais)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnBaseImponible = New Global.System.Data.DataColumn("BaseImponible", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseImponible)
            Me.columnIVA = New Global.System.Data.DataColumn("IVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVA)
            Me.columnCuotaiva = New Global.System.Data.DataColumn("Cuotaiva", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuotaiva)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnFpago = New Global.System.Data.DataColumn("Fpago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFpago)
            Me.columnCPago = New Global.System.Data.DataColumn("CPago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCPago)
            Me.columnDPago = New Global.System.Data.DataColumn("DPago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPago)
            Me.columnEntidad = New Global.System.Data.DataColumn("Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntidad)
            Me.columnOficina = New Global.System.Data.DataColumn("Oficina", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOficina)
            Me.columnDC = New Global.System.Data.DataColumn("DC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDC)
            Me.columnCuenta = New Global.System.Data.DataColumn("Cuenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuenta)
            Me.columnObservaciones = New Global.System.Data.DataColumn("Observaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObservaciones)
            Me.columnDescuento = New Global.System.Data.DataColumn("Descuento", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescuento)
            Me.columnCuotaRecargo = New Global.System.Data.DataColumn("CuotaRecargo", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuotaRecargo)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFacturaRow() As FacturaRow
            Return CType(Me.NewRow,FacturaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FacturaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FacturaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FacturaRowChanged(Me, New FacturaRowChangeEvent(CType(e.Row,FacturaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FacturaRowChanging(Me, New FacturaRowChangeEvent(CType(e.Row,FacturaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FacturaRowDeleted(Me, New FacturaRowChangeEvent(CType(e.Row,FacturaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FacturaRowDeleting(Me, New FacturaRowChangeEvent(CType(e.Row,FacturaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFacturaRow(ByVal row As FacturaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DatosImp = New DatosImp
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "FacturaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FacturacionMesesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnEneroB As Global.System.Data.DataColumn
        
        Private columnFebreroB As Global.System.Data.DataColumn
        
        Private columnMarzoB As Global.System.Data.DataColumn
        
        Private columnAbrilB As Global.System.Data.DataColumn
        
        Private columnMayoB As Global.System.Data.DataColumn
        
        Private columnJunioB As Global.System.Data.DataColumn
        
        Private columnJulioB As Global.System.Data.DataColumn
        
        Private columnAgostoB As Global.System.Data.DataColumn
        
        Private columnSeptiembreB As Global.System.Data.DataColumn
        
        Private columnOctubreB As Global.System.Data.DataColumn
        
        Private columnNoviembreB As Global.System.Data.DataColumn
        
        Private columnDiciembreB As Global.System.Data.DataColumn
        
        Private columnAño As Global.System.Data.DataColumn
        
        Private columnEneroN As Global.System.Data.DataColumn
        
        Private columnFebreroN As Global.System.Data.DataColumn
        
        Private columnMarzoN As Global.System.Data.DataColumn
        
        Private columnAbrilN As Global.System.Data.DataColumn
        
        Private columnMayoN As Global.System.Data.DataColumn
        
        Private columnJunioN As Global.System.Data.DataColumn
        
        Private columnJulioN As Global.System.Data.DataColumn
        
        Private columnAgostoN As Global.System.Data.DataColumn
        
        Private columnSeptiembreN As Global.System.Data.DataColumn
        
        Private columnOctubreN As Global.System.Data.DataColumn
        
        Private columnNoviembreN As Global.System.Data.DataColumn
        
        Private columnDiciembreN As Global.System.Data.DataColumn
        
        Private columnTotalB As Global.System.Data.DataColumn
        
        Private columnTotalN As Global.System.Data.DataColumn
        
        Private columnEneroI As Global.System.Data.DataColumn
        
        Private columnFebreroI As Global.System.Data.DataColumn
        
        Private columnMarzoI As Global.System.Data.DataColumn
        
        Private columnAbrilI As Global.System.Data.DataColumn
        
        Private columnMayoI As Global.System.Data.DataColumn
        
        Private columnJunioI As Global.System.Data.DataColumn
        
        Private columnJulioI As Global.System.Data.DataColumn
        
        Private columnAgostoI As Global.System.Data.DataColumn
        
        Private columnSeptiembreI As Global.System.Data.DataColumn
        
        Private columnOctubreI As Global.System.Data.DataColumn
        
        Private columnNoviembreI As Global.System.Data.DataColumn
        
        Private columnDiciembreI As Global.System.Data.DataColumn
        
        Private columnTotalI As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FacturacionMeses"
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
        Public ReadOnly Property EneroBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEneroB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FebreroBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFebreroB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarzoBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzoB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbrilBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbrilB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MayoBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMayoB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JunioBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJunioB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JulioBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJulioB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgostoBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgostoB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeptiembreBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeptiembreB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OctubreBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOctubreB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoviembreBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNoviembreB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiciembreBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiciembreB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AñoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAño
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EneroNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEneroN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FebreroNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFebreroN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarzoNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzoN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbrilNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbrilN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MayoNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMayoN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JunioNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJunioN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JulioNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJulioN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgostoNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgostoN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeptiembreNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeptiembreN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OctubreNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOctubreN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoviembreNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNoviembreN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiciembreNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiciembreN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EneroIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEneroI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FebreroIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFebreroI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarzoIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzoI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbrilIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbrilI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MayoIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMayoI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JunioIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJunioI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JulioIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJulioI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgostoIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgostoI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeptiembreIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeptiembreI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OctubreIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOctubreI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoviembreIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNoviembreI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiciembreIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiciembreI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalI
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FacturacionMesesRow
            Get
                Return CType(Me.Rows(index),FacturacionMesesRow)
            End Get
        End Property
        
        Public Event FacturacionMesesRowChanging As FacturacionMesesRowChangeEventHandler
        
        Public Event FacturacionMesesRowChanged As FacturacionMesesRowChangeEventHandler
        
        Public Event FacturacionMesesRowDeleting As FacturacionMesesRowChangeEventHandler
        
        Public Event FacturacionMesesRowDeleted As FacturacionMesesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFacturacionMesesRow(ByVal row As FacturacionMesesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFacturacionMesesRow( _
                    ByVal EneroB As Double,  _
                    ByVal FebreroB As Double,  _
                    ByVal MarzoB As Double,  _
                    ByVal AbrilB As Double,  _
                    ByVal MayoB As Double,  _
                    ByVal JunioB As Double,  _
                    ByVal JulioB As Double,  _
                    ByVal AgostoB As Double,  _
                    ByVal SeptiembreB As Double,  _
                    ByVal OctubreB As Double,  _
                    ByVal NoviembreB As Double,  _
                    ByVal DiciembreB As Double,  _
                    ByVal Año As String,  _
                    ByVal EneroN As Double,  _
                    ByVal FebreroN As Double,  _
                    ByVal MarzoN As Double,  _
                    ByVal AbrilN As Double,  _
                    ByVal MayoN As Double,  _
                    ByVal JunioN As Double,  _
                    ByVal JulioN As Double,  _
                    ByVal AgostoN As Double,  _
                    ByVal SeptiembreN As Double,  _
                    ByVal OctubreN As Double,  _
                    ByVal NoviembreN As Double,  _
                    ByVal DiciembreN As Double,  _
                    ByVal TotalB As Double,  _
                    ByVal TotalN As Double,  _
                    ByVal EneroI As Double,  _
                    ByVal FebreroI As Double,  _
                    ByVal MarzoI As Double,  _
                    ByVal AbrilI As Double,  _
                    ByVal MayoI As Double,  _
                    ByVal JunioI As Double,  _
                    ByVal JulioI As Double,  _
                    ByVal AgostoI As Double,  _
                    ByVal SeptiembreI As Double,  _
                    ByVal OctubreI As Double,  _
                    ByVal NoviembreI As Double,  _
                    ByVal DiciembreI As Double,  _
                    ByVal TotalI As Double) As FacturacionMesesRow
            Dim rowFacturacionMesesRow As FacturacionMesesRow = CType(Me.NewRow,FacturacionMesesRow)
            Dim columnValuesArray() As Object = New Object() {EneroB, FebreroB, MarzoB, AbrilB, MayoB, JunioB, JulioB, AgostoB, SeptiembreB, OctubreB, NoviembreB, DiciembreB, Año, EneroN, FebreroN, MarzoN, AbrilN, MayoN, JunioN, JulioN, AgostoN, SeptiembreN, OctubreN, NoviembreN, DiciembreN, TotalB, TotalN, EneroI, FebreroI, MarzoI, AbrilI, MayoI, JunioI, JulioI, AgostoI, SeptiembreI, OctubreI, NoviembreI, DiciembreI, TotalI}
            rowFacturacionMesesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFacturacionMesesRow)
            Return rowFacturacionMesesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FacturacionMesesDataTable = CType(MyBase.Clone,FacturacionMesesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FacturacionMesesDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnEneroB = MyBase.Columns("EneroB")
            Me.columnFebreroB = MyBase.Columns("FebreroB")
            Me.columnMarzoB = MyBase.Columns("MarzoB")
            Me.columnAbrilB = MyBase.Columns("AbrilB")
            Me.columnMayoB = MyBase.Columns("MayoB")
            Me.columnJunioB = MyBase.Columns("JunioB")
            Me.columnJulioB = MyBase.Columns("JulioB")
            Me.columnAgostoB = MyBase.Columns("AgostoB")
            Me.columnSeptiembreB = MyBase.Columns("SeptiembreB")
            Me.columnOctubreB = MyBase.Columns("OctubreB")
            Me.columnNoviembreB = MyBase.Columns("NoviembreB")
            Me.columnDiciembreB = MyBase.Columns("DiciembreB")
            Me.columnAño = MyBase.Columns("Año")
            Me.columnEneroN = MyBase.Columns("EneroN")
            Me.columnFebreroN = MyBase.Columns("FebreroN")
            Me.columnMarzoN = MyBase.Columns("MarzoN")
            Me.columnAbrilN = MyBase.Columns("AbrilN")
            Me.columnMayoN = MyBase.Columns("MayoN")
            Me.columnJunioN = MyBase.Columns("JunioN")
            Me.columnJulioN = MyBase.Columns("JulioN")
            Me.columnAgostoN = MyBase.Columns("AgostoN")
            Me.columnSeptiembreN = MyBase.Columns("SeptiembreN")
            Me.columnOctubreN = MyBase.Columns("OctubreN")
            Me.columnNoviembreN = MyBase.Columns("NoviembreN")
            Me.columnDiciembreN = MyBase.Columns("DiciembreN")
            Me.columnTotalB = MyBase.Columns("TotalB")
            Me.columnTotalN = MyBase.Columns("TotalN")
            Me.columnEneroI = MyBase.Columns("EneroI")
            Me.columnFebreroI = MyBase.Columns("FebreroI")
            Me.columnMarzoI = MyBase.Columns("MarzoI")
            Me.columnAbrilI = MyBase.Columns("AbrilI")
            Me.columnMayoI = MyBase.Columns("MayoI")
            Me.columnJunioI = MyBase.Columns("JunioI")
            Me.columnJulioI = MyBase.Columns("JulioI")
            Me.columnAgostoI = MyBase.Columns("AgostoI")
            Me.columnSeptiembreI = MyBase.Columns("SeptiembreI")
            Me.columnOctubreI = MyBase.Columns("OctubreI")
            Me.columnNoviembreI = MyBase.Columns("NoviembreI")
            Me.columnDiciembreI = MyBase.Columns("DiciembreI")
            Me.columnTotalI = MyBase.Columns("TotalI")
        End Sub
        
    End Class
    
End Class
