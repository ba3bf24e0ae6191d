Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FacturasCompraDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Dataset1 = New Dataset1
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
            attribute2.FixedValue = "FacturasCompraDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class 
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnEneroB = New Global.System.Data.DataColumn("EneroB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEneroB)
            Me.columnFebreroB = New Global.System.Data.DataColumn("FebreroB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFebreroB)
            Me.columnMarzoB = New Global.System.Data.DataColumn("MarzoB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzoB)
            Me.columnAbrilB = New Global.System.Data.DataColumn("AbrilB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbrilB)
            Me.columnMayoB = New Global.System.Data.DataColumn("MayoB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMayoB)
            Me.columnJunioB = New Global.System.Data.DataColumn("JunioB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJunioB)
            Me.columnJulioB = New Global.System.Data.DataColumn("JulioB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJulioB)
            Me.columnAgostoB = New Global.System.Data.DataColumn("AgostoB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgostoB)
            Me.columnSeptiembreB = New Global.System.Data.DataColumn("SeptiembreB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeptiembreB)
            Me.columnOctubreB = New Global.System.Data.DataColumn("OctubreB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOctubreB)
            Me.columnNoviembreB = New Global.System.Data.DataColumn("NoviembreB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoviembreB)
            Me.columnDiciembreB = New Global.System.Data.DataColumn("DiciembreB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiciembreB)
            Me.columnAño = New Global.System.Data.DataColumn("Año", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAño)
            Me.columnEneroN = New Global.System.Data.DataColumn("EneroN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEneroN)
            Me.columnFebreroN = New Global.System.Data.DataColumn("FebreroN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFebreroN)
            Me.columnMarzoN = New Global.System.Data.DataColumn("MarzoN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzoN)
            Me.columnAbrilN = New Global.System.Data.DataColumn("AbrilN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbrilN)
            Me.columnMayoN = New Global.System.Data.DataColumn("MayoN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMayoN)
            Me.columnJunioN = New Global.System.Data.DataColumn("JunioN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJunioN)
            Me.columnJulioN = New Global.System.Data.DataColumn("JulioN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJulioN)
            Me.columnAgostoN = New Global.System.Data.DataColumn("AgostoN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgostoN)
            Me.columnSeptiembreN = New Global.System.Data.DataColumn("SeptiembreN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeptiembreN)
            Me.columnOctubreN = New Global.System.Data.DataColumn("OctubreN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOctubreN)
            Me.columnNoviembreN = New Global.System.Data.DataColumn("NoviembreN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoviembreN)
            Me.columnDiciembreN = New Global.System.Data.DataColumn("DiciembreN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiciembreN)
            Me.columnTotalB = New Global.System.Data.DataColumn("TotalB", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalB)
            Me.columnTotalN = New Global.System.Data.DataColumn("TotalN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalN)
            Me.columnEneroI = New Global.System.Data.DataColumn("EneroI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEneroI)
            Me.columnFebreroI = New Global.System.Data.DataColumn("FebreroI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFebreroI)
            Me.columnMarzoI = New Global.System.Data.DataColumn("MarzoI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzoI)
            Me.columnAbrilI = New Global.System.Data.DataColumn("AbrilI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbrilI)
            Me.columnMayoI = New Global.System.Data.DataColumn("MayoI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMayoI)
            Me.columnJunioI = New Global.System.Data.DataColumn("JunioI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJunioI)
            Me.columnJulioI = New Global.System.Data.DataColumn("JulioI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJulioI)
            Me.columnAgostoI = New Global.System.Data.DataColumn("AgostoI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgostoI)
            Me.columnSeptiembreI = New Global.System.Data.DataColumn("SeptiembreI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeptiembreI)
            Me.columnOctubreI = New Global.System.Data.DataColumn("OctubreI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOctubreI)
            Me.columnNoviembreI = New Global.System.Data.DataColumn("NoviembreI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoviembreI)
            Me.columnDiciembreI = New Global.System.Data.DataColumn("DiciembreI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiciembreI)
            Me.columnTotalI = New Global.System.Data.DataColumn("TotalI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalI)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFacturacionMesesRow() As FacturacionMesesRow
            Return CType(Me.NewRow,FacturacionMesesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FacturacionMesesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FacturacionMesesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FacturacionMesesRowChangedEvent) Is Nothing) Then
                RaiseEvent FacturacionMesesRowChanged(Me, New FacturacionMesesRowChangeEvent(CType(e.Row,FacturacionMesesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FacturacionMesesRowChangingEvent) Is Nothing) Then
                RaiseEvent FacturacionMesesRowChanging(Me, New FacturacionMesesRowChangeEvent(CType(e.Row,FacturacionMesesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FacturacionMesesRowDeletedEvent) Is Nothing) Then
                RaiseEvent FacturacionMesesRowDeleted(Me, New FacturacionMesesRowChangeEvent(CType(e.Row,FacturacionMesesRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
