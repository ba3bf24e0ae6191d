' Defines typed DataTable classes inside the DatosImp DataSet, one per table, whose columns are
' created once in InitClass and cached in private fields. When a table is cloned or deserialized,
' InitVars re-binds those fields by name. Callers add rows through typed Add methods that copy
' arguments into ItemArray in column order. The base table's row events are re-raised as typed
' events only when a handler is attached. GetTypedTableSchema describes each table to the XML
' serializer as a sequence of schema elements followed by a diffgram, tagged with the dataset
' namespace and the table type name.
Option Strict Off
Option Explicit On

Partial Public Class DatosImp
    Inherits Global.System.Data.DataSet

    Partial Public Class GastosDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Copies the fourteen arguments positionally into a new row, so their order must match the
        ''' column order built in InitClass (Registro first, NomTipoGasto last). Nothing is
        ''' computed: CuotaIVA, Retencion and Total are stored exactly as passed, so a call with
        ''' BaseImponible 100, TipoIVA 21 and CuotaIVA 0 keeps 0. A value that cannot be stored in
        ''' its column's type makes the ItemArray assignment throw before the row reaches the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddGastosRow(ByVal Registro As Long, ByVal Fecha As Date, ByVal Cliente As String, ByVal CIFCli As String, ByVal Proveedor As String, ByVal CIFPro As String, ByVal NFactura As String, ByVal BaseImponible As Double, ByVal TipoIVA As Double, ByVal CuotaIVA As Double, ByVal Retencion As Double, ByVal Total As Double, ByVal CodTipoGasto As Long, ByVal NomTipoGasto As String) As GastosRow
            Dim rowGastosRow As GastosRow = CType(Me.NewRow, GastosRow)
            Dim columnValuesArray() As Object = New Object() {Registro, Fecha, Cliente, CIFCli, Proveedor, CIFPro, NFactura, BaseImponible, TipoIVA, CuotaIVA, Retencion, Total, CodTipoGasto, NomTipoGasto}
            ' The row is still detached here and only joins the table on the next line, so a
            ' failed assignment leaves the table unchanged.
            rowGastosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGastosRow)
            Return rowGastosRow
        End Function

        ''' <summary>
        ''' Hands out the Rows enumerator, so For Each over the table yields DataRow objects that
        ''' callers cast to GastosRow themselves.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone obtains its new instance through CreateInstance, which is why the cast to
        ''' GastosDataTable holds. It then copies the schema, but the clone's private column fields
        ''' are not set by that step, so InitVars looks the copied columns up by name to make the
        ''' fields refer to the clone's own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GastosDataTable = CType(MyBase.Clone, GastosDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base DataTable calls this whenever it needs a fresh table of the same type, as in
        ''' Clone. Returning the typed class keeps every cast on that result valid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GastosDataTable
        End Function

        ''' <summary>
        ''' Rebinds each cached column field by name after the columns already exist, which happens
        ''' after cloning or deserialization. The string indexer of DataColumnCollection returns
        ''' Nothing for a name it cannot find, so a renamed or missing column leaves its field
        ''' Nothing instead of failing here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnRegistro = MyBase.Columns("Registro")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnCIFCli = MyBase.Columns("CIFCli")
            Me.columnProveedor = MyBase.Columns("Proveedor")
            Me.columnCIFPro = MyBase.Columns("CIFPro")
            Me.columnNFactura = MyBase.Columns("NFactura")
            Me.columnBaseImponible = MyBase.Columns("BaseImponible")
            Me.columnTipoIVA = MyBase.Columns("TipoIVA")
            Me.columnCuotaIVA = MyBase.Columns("CuotaIVA")
            Me.columnRetencion = MyBase.Columns("Retencion")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnCodTipoGasto = MyBase.Columns("CodTipoGasto")
            Me.columnNomTipoGasto = MyBase.Columns("NomTipoGasto")
        End Sub

        ''' <summary>
        ''' Builds the fourteen columns in the exact order AddGastosRow fills them. Registro and
        ''' CodTipoGasto are Long, Fecha is Date, the amounts are Double and the rest are String. No
        ''' expression is given, so every column stores plain values, and MappingType.Element makes
        ''' each one serialize as a child element of the row in XML.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnRegistro = New Global.System.Data.DataColumn("Registro", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistro)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnCIFCli = New Global.System.Data.DataColumn("CIFCli", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIFCli)
            Me.columnProveedor = New Global.System.Data.DataColumn("Proveedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProveedor)
            Me.columnCIFPro = New Global.System.Data.DataColumn("CIFPro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIFPro)
            Me.columnNFactura = New Global.System.Data.DataColumn("NFactura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFactura)
            Me.columnBaseImponible = New Global.System.Data.DataColumn("BaseImponible", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseImponible)
            Me.columnTipoIVA = New Global.System.Data.DataColumn("TipoIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoIVA)
            Me.columnCuotaIVA = New Global.System.Data.DataColumn("CuotaIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuotaIVA)
            Me.columnRetencion = New Global.System.Data.DataColumn("Retencion", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRetencion)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnCodTipoGasto = New Global.System.Data.DataColumn("CodTipoGasto", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodTipoGasto)
            Me.columnNomTipoGasto = New Global.System.Data.DataColumn("NomTipoGasto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomTipoGasto)
        End Sub

        ''' <summary>
        ''' Returns a detached row that already has this table's schema and column defaults. It
        ''' belongs to the table only after it is passed to Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewGastosRow() As GastosRow
            Return CType(Me.NewRow, GastosRow)
        End Function

        ''' <summary>
        ''' DataTable.NewRow calls this factory, which is what lets NewRow results be cast to
        ''' GastosRow throughout this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GastosRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which row type to use when it creates typed row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GastosRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, so plain RowChanged subscribers see the change before typed
        ''' subscribers do. The check on the event's backing field skips building the typed argument
        ''' object when nobody is listening.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GastosRowChangedEvent) Is Nothing) Then
                RaiseEvent GastosRowChanged(Me, New GastosRowChangeEvent(CType(e.Row, GastosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before a change is committed. An exception thrown by a typed handler propagates out
        ''' and aborts the pending change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GastosRowChangingEvent) Is Nothing) Then
                RaiseEvent GastosRowChanging(Me, New GastosRowChangeEvent(CType(e.Row, GastosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs after a row has been deleted. Reading current values of a deleted row throws, so
        ''' handlers should only use the action or the original version of the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GastosRowDeletedEvent) Is Nothing) Then
                RaiseEvent GastosRowDeleted(Me, New GastosRowChangeEvent(CType(e.Row, GastosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before deletion, while the row's current values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GastosRowDeletingEvent) Is Nothing) Then
                RaiseEvent GastosRowDeleting(Me, New GastosRowChangeEvent(CType(e.Row, GastosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the table entirely instead of marking it Deleted. No
        ''' pending deletion survives for a later update, unlike calling Delete on the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveGastosRow(ByVal row As GastosRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds the XML schema type for this table. It adds the whole dataset schema of a fresh
        ''' DatosImp to xs, then returns a complex type whose sequence accepts any number of XML
        ''' Schema elements followed by one diffgram element. Both parts use lax validation. Two
        ''' fixed attributes record the dataset namespace and the table type name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DatosImp = New DatosImp
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue means the inline schema part is optional
            ' and unbounded.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' MinOccurs 1, with MaxOccurs left at its default of 1, requires exactly one diffgram
            ' element carrying the row data.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' The fixed namespace is whatever a newly constructed DatosImp reports, so it stays in
            ' step with the dataset rather than being repeated as a literal.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' This fixed value is the only thing that differs between the tables' schema methods,
            ' and it must match the class name.
            attribute2.FixedValue = "GastosDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    ''' <summary>
    ''' XmlSchemaProviderAttribute makes the XML serializer call the shared GetTypedTableSchema to
    ''' describe this type, and Serializable allows the protected serialization constructor to be
    ''' used. The table has nine columns, a subset of the Gastos columns with no supplier, retention
    ''' or expense-type fields.
    ''' </summary>
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class IngresosDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references, set by InitClass for a newly built table and by InitVars for a
        ''' cloned or deserialized one. The typed properties and any code reading them rely on these
        ''' fields rather than on name lookups.
        ''' </summary>
        Private columnRegistro As Global.System.Data.DataColumn

        Private columnFecha As Global.System.Data.DataColumn

        Private columnCliente As Global.System.Data.DataColumn

        Private columnCIFCli As Global.System.Data.DataColumn

        Private columnNFactura As Global.System.Data.DataColumn

        Private columnBaseImponible As Global.System.Data.DataColumn

        Private columnTipoIVA As Global.System.Data.DataColumn

        Private columnCuotaIVA As Global.System.Data.DataColumn
        Private columnTotal As Global.System.Data.DataColumn

        ''' <summary>
        ''' Wrapping InitClass in BeginInit and EndInit treats column creation as initialization,
        ''' which finishes once all nine columns exist.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "Ingresos"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from another table but creates no columns itself.
        ''' CaseSensitive, Locale and Namespace are only set when the source differs from its own
        ''' DataSet, so otherwise this table keeps inheriting them from the dataset that holds it.
        ''' The source table must belong to a DataSet, because table.DataSet is read without a
        ''' check.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name string rather than by reference, so two
            ' equal cultures count as the same.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base constructor restores columns and rows from the serialized data. InitClass is
        ''' not run on this path, so InitVars must bind the fields to the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Each column property returns the cached field, so it is Nothing if the field was never
        ''' bound.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RegistroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistro
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CIFCliColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCIFCli
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NFacturaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFactura
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BaseImponibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseImponible
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TipoIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoIVA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CuotaIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuotaIVA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotal
            End Get
        End Property

        ''' <summary>
        ''' Browsable(False) keeps this from showing in property grids. It simply reports the number
        ''' of rows, including rows marked Deleted that are still in Rows.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(False), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows directly, so an index outside 0 to Count - 1 throws from the collection,
        ''' and the result is cast to the typed row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As IngresosRow
            Get
                Return CType(Me.Rows(index), IngresosRow)
            End Get
        End Property

        ''' <summary>
        ''' These four typed events mirror the base row events and are raised from the OnRow
        ''' overrides below with an IngresosRowChangeEvent wrapping the row and action.
        ''' </summary>
        Public Event IngresosRowChanging As IngresosRowChangeEventHandler

        Public Event IngresosRowChanged As IngresosRowChangeEventHandler

        Public Event IngresosRowDeleting As IngresosRowChangeEventHandler

        Public Event IngresosRowDeleted As IngresosRowChangeEventHandler

        ''' <summary>
        ''' The row should come from NewIngresosRow on this same table. Adding a row that belongs to
        ''' another table, or one already added, makes Rows.Add throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddIngresosRow(ByVal row As IngresosRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Fills the nine columns in InitClass order, from Registro through Total. For example, a
        ''' call with 100, 21, 21, 121 for BaseImponible, TipoIVA, CuotaIVA and Total stores those
        ''' four numbers unchanged, because nothing here derives or checks the tax amount or the
        ''' total.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddIngresosRow(ByVal Registro As Long, ByVal Fecha As Date, ByVal Cliente As String, ByVal CIFCli As String, ByVal NFactura As String, ByVal BaseImponible As Double, ByVal TipoIVA As Double, ByVal CuotaIVA As Double, ByVal Total As Double) As IngresosRow
            Dim rowIngresosRow As IngresosRow = CType(Me.NewRow, IngresosRow)
            Dim columnValuesArray() As Object = New Object() {Registro, Fecha, Cliente, CIFCli, NFactura, BaseImponible, TipoIVA, CuotaIVA, Total}
            rowIngresosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowIngresosRow)
            Return rowIngresosRow
        End Function

        ''' <summary>
        ''' As with Gastos, enumeration yields untyped DataRow objects from Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The clone's column fields are refreshed through InitVars, since base cloning does not
        ''' set them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As IngresosDataTable = CType(MyBase.Clone, IngresosDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Keeps base-class cloning producing an IngresosDataTable so the cast in Clone succeeds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New IngresosDataTable
        End Function

        ''' <summary>
        ''' Name lookups must use the same spellings as InitClass, or the matching field silently
        ''' becomes Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnRegistro = MyBase.Columns("Registro")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnCIFCli = MyBase.Columns("CIFCli")
            Me.columnNFactura = MyBase.Columns("NFactura")
            Me.columnBaseImponible = MyBase.Columns("BaseImponible")
            Me.columnTipoIVA = MyBase.Columns("TipoIVA")
            Me.columnCuotaIVA = MyBase.Columns("CuotaIVA")
            Me.columnTotal = MyBase.Columns("Total")
        End Sub

        ''' <summary>
        ''' Nine columns, in the order AddIngresosRow relies on, with the same types as the matching
        ''' Gastos columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnRegistro = New Global.System.Data.DataColumn("Registro", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistro)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnCIFCli = New Global.System.Data.DataColumn("CIFCli", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIFCli)
            Me.columnNFactura = New Global.System.Data.DataColumn("NFactura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFactura)
            Me.columnBaseImponible = New Global.System.Data.DataColumn("BaseImponible", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseImponible)
            Me.columnTipoIVA = New Global.System.Data.DataColumn("TipoIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoIVA)
            Me.columnCuotaIVA = New Global.System.Data.DataColumn("CuotaIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuotaIVA)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
        End Sub

        ''' <summary>
        ''' Detached typed row. Fill it, then pass it to AddIngresosRow(row) to make it part of the
        ''' table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewIngresosRow() As IngresosRow
            Return CType(Me.NewRow, IngresosRow)
        End Function

        ''' <summary>
        ''' Factory used by NewRow, making every row of this table an IngresosRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New IngresosRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(IngresosRow)
        End Function

        ''' <summary>
        ''' Base handlers run before the typed event, which is raised only when a handler is
        ''' attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.IngresosRowChangedEvent) Is Nothing) Then
                RaiseEvent IngresosRowChanged(Me, New IngresosRowChangeEvent(CType(e.Row, IngresosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the change is committed, so throwing from a handler cancels it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.IngresosRowChangingEvent) Is Nothing) Then
                RaiseEvent IngresosRowChanging(Me, New IngresosRowChangeEvent(CType(e.Row, IngresosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The row is already deleted here, so its current values can no longer be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.IngresosRowDeletedEvent) Is Nothing) Then
                RaiseEvent IngresosRowDeleted(Me, New IngresosRowChangeEvent(CType(e.Row, IngresosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires while the row's values are still readable, before it is deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.IngresosRowDeletingEvent) Is Nothing) Then
                RaiseEvent IngresosRowDeleting(Me, New IngresosRowChangeEvent(CType(e.Row, IngresosRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Removes the row outright, leaving no Deleted state for later change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveIngresosRow(ByVal row As IngresosRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Each call constructs a new DatosImp to read its schema and namespace. The resulting type
        ''' differs from the Gastos one only in its fixed tableTypeName.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "IngresosDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class


    <Global.System.Serializable(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class GastosBienesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Sets the table name before building columns, and brackets InitClass with BeginInit and
        ''' EndInit the same way the other tables do.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "GastosBienes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only settings that differ from the source table's DataSet, and requires that
        ''' DataSet to be present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        ''' <summary>
        ''' The column fields are bound by name through InitVars because this path does not run
        ''' InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' These properties return cached column fields, so they reflect whatever the last
        ''' InitClass or InitVars call bound.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TipoGastoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoGasto
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TipoCosteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoCoste
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NomTipoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomTipo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ValorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BienColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBien
            End Get
        End Property

        ''' <summary>
        ''' Hidden from property grids. It reports the raw count of Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Out-of-range indexes throw from Rows, and each result is cast to GastosBienesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GastosBienesRow
            Get
                Return CType(Me.Rows(index), GastosBienesRow)
            End Get
        End Property

        ''' <summary>
        ''' Typed counterparts of the base row events for this table.
        ''' </summary>
        Public Event GastosBienesRowChanging As GastosBienesRowChangeEventHandler

        Public Event GastosBienesRowChanged As GastosBienesRowChangeEventHandler

        Public Event GastosBienesRowDeleting As GastosBienesRowChangeEventHandler

        Public Event GastosBienesRowDeleted As GastosBienesRowChangeEventHandler

        ''' <summary>
        ''' Adds a row created by this table. A row from another table, or one already added, makes
        ''' Rows.Add throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddGastosBienesRow(ByVal row As GastosBienesRow)
            Me.Rows.Add(row)
        End Sub

    End Class

End Class
