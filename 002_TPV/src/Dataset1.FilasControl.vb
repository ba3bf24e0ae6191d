' Typed row wrappers over System.Data.DataRow for the TicketsControl, CierresControl and
' MovimControl tables, plus a null setter for Stock1 rows and a constructor for DetalleFacturaPro
' rows. Each row constructor casts its owning table to the typed table class once and keeps it in
' a private field. Every property, IsXNull and SetXNull then reaches its column through that
' field, by DataColumn object rather than by name or index. Getters cast the stored Object to the
' column's .NET type and turn an InvalidCastException into a StrongTypingException, so callers
' test IsXNull before reading a column that may hold DBNull. Setters and SetXNull write straight
' into the row, leaving type conversion, constraints and change tracking to the DataTable.
Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Stock1Row
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Writes Convert.DBNull, the same object as DBNull.Value, into the Diferencia column
        ''' through the cached typed table, so the column is found by its DataColumn object instead
        ''' of a name lookup.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferenciaNull()
            ' Assigning through the indexer on an Unchanged row marks it Modified, so the cleared
            ' value shows up in DataTable.GetChanges like any other edit.
            Me(Me.tableStock1.DiferenciaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TicketsControlRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed owner table, cached so each accessor reaches its DataColumn objects (ContabColumn,
        ''' TotalColumn and so on) without recasting Me.Table each time. It is assigned once in the
        ''' constructor and never reassigned in this class.
        ''' </summary>
        Private tableTicketsControl As TicketsControlDataTable
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build a row, by handing in a DataRowBuilder.
        ''' The builder ties the row to its table, which is why Me.Table is already set right after
        ''' MyBase.New returns and can be cast on the next line.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' CType throws InvalidCastException if the builder belonged to a table of another
            ' type, so rows of this class can only live in a TicketsControlDataTable.
            Me.tableTicketsControl = CType(Me.Table,TicketsControlDataTable)
        End Sub
        
        ''' <summary>
        ''' Reads Contab as String. When the cell holds DBNull the cast fails and the caller
        ''' receives a StrongTypingException with the original exception as InnerException, so check
        ''' IsContabNull first when the column may be empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Contab() As String
            Get
                Try
                    ' Indexing by DataColumn reads the current version of the value. On a deleted
                    ' row this read throws DeletedRowInaccessibleException, which the Catch below
                    ' does not intercept, so it reaches the caller unchanged.
                    Return CType(Me(Me.tableTicketsControl.ContabColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Only InvalidCastException is converted here; any other exception from the
                    ' read propagates as it is.
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Contab' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                ' The value is boxed and handed to the DataColumn, which converts or rejects it
                ' according to its DataType and constraints such as MaxLength or AllowDBNull. An
                ' exception from this setter therefore comes from System.Data rather than from
                ' this property.
                Me(Me.tableTicketsControl.ContabColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' NTicket is a String column, so ticket numbers compare and sort as text. For example,
        ''' "10" sorts before "9" in a DataView ordered on this column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NTicket() As String
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.NTicketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NTicket' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.NTicketColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' NVend and NomVend are independent columns. Setting one leaves the other untouched, and
        ''' nothing in this row keeps them consistent with each other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NVend() As String
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.NVendColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NVend' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.NVendColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomVend() As String
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.NomVendColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomVend' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.NomVendColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern for NCliente: a DBNull cell makes the getter throw, so IsNClienteNull is
        ''' the non-throwing way to detect an absent value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCliente() As String
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.NClienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NCliente' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.NClienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomCliente() As String
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.NomClienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomCliente' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.NomClienteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date in VB is System.DateTime, a value type, so the getter has no Nothing to return for
        ''' an empty cell. The empty case can only surface as the StrongTypingException below or
        ''' through IsFecha_HoraNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fecha_Hora() As Date
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.Fecha_HoraColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Fecha_Hora' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.Fecha_HoraColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Descuento, Total, Cobrado and Pendiente are Single, with about seven significant digits.
        ''' Above 131072, adjacent Single values are 0.015625 apart, so not every cent amount can be
        ''' held. For example, 1234567.89 is stored as 1234567.875.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descuento() As Single
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.DescuentoColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Descuento' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.DescuentoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This Total is Single, while the CierresControl and MovimControl Totals are Double.
        ''' Copying a ticket total into one of those rows widens it and exposes the binary rounding:
        ''' 19.99 stored here reads back as about 19.98999977 once widened.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Single
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.TotalColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.TotalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing in this row ties Pendiente to Total minus Cobrado or to Descuento. Each of these
        ''' columns is stored exactly as assigned, and any arithmetic between them happens in the
        ''' callers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cobrado() As Single
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.CobradoColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cobrado' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.CobradoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pendiente() As Single
            Get
                Try
                    Return CType(Me(Me.tableTicketsControl.PendienteColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Pendiente' de la tabla 'TicketsControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsControl.PendienteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataRow.IsNull with a DataColumn argument tests the current value without casting it, so
        ''' it never throws StrongTypingException. Call it before the Contab getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsContabNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.ContabColumn)
        End Function
        
        ''' <summary>
        ''' Writing DBNull is rejected with NoNullAllowedException if the column disallows nulls.
        ''' Otherwise IsContabNull returns True afterwards and the Contab getter throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetContabNull()
            Me(Me.tableTicketsControl.ContabColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' NTicket can be DBNull independently of every other column. A row with Contab set and
        ''' NTicket empty is allowed by this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNTicketNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.NTicketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNTicketNull()
            Me(Me.tableTicketsControl.NTicketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNVendNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.NVendColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNVendNull()
            Me(Me.tableTicketsControl.NVendColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomVendNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.NomVendColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomVendNull()
            Me(Me.tableTicketsControl.NomVendColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNClienteNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.NClienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNClienteNull()
            Me(Me.tableTicketsControl.NClienteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomClienteNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.NomClienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomClienteNull()
            Me(Me.tableTicketsControl.NomClienteColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' For Fecha_Hora this check is the way to tell an unset date from a real one, because the
        ''' getter cannot hand back a default DateTime for an empty cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFecha_HoraNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.Fecha_HoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFecha_HoraNull()
            Me(Me.tableTicketsControl.Fecha_HoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' DBNull and zero are different states here. IsDescuentoNull is True only for DBNull,
        ''' while a stored 0 reads back as 0 through Descuento without error.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescuentoNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.DescuentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescuentoNull()
            Me(Me.tableTicketsControl.DescuentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Example: after SetTotalNull, IsTotalNull returns True and reading Total throws
        ''' StrongTypingException. Assigning Total = 12.5 afterwards makes IsTotalNull return False
        ''' again, and Total reads 12.5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableTicketsControl.TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCobradoNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.CobradoColumn)
        End Function
        
        ''' <summary>
        ''' Clearing Cobrado does not touch Pendiente or Total; each nullable column is cleared only
        ''' by its own SetXNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCobradoNull()
            Me(Me.tableTicketsControl.CobradoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPendienteNull() As Boolean
            Return Me.IsNull(Me.tableTicketsControl.PendienteColumn)
        End Function
        
        ''' <summary>
        ''' Same DBNull write as the other clear methods, here on the Pendiente column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPendienteNull()
            Me(Me.tableTicketsControl.PendienteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class CierresControlRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table for this row, assigned in the constructor. All accessors below read
        ''' their DataColumn objects from it.
        ''' </summary>
        Private tableCierresControl As CierresControlDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' As with ticket rows, the cast ties this class to CierresControlDataTable and fails
            ' for any other table type.
            Me.tableCierresControl = CType(Me.Table,CierresControlDataTable)
        End Sub
        
        ''' <summary>
        ''' Contab exists in both TicketsControl and CierresControl, but each row reads its own
        ''' table's ContabColumn. The two are separate DataColumn objects even though the names
        ''' match.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Contab() As String
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.ContabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Contab' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.ContabColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' NMovimiento is a String column here and in MovimControl. These row classes enforce no
        ''' link between a row here and a movement row with the same value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NMovimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.NMovimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NMovimiento' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.NMovimientoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty Fecha cannot be returned as Nothing from this Date getter, so it throws. Test
        ''' IsFechaNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fecha() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.FechaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Fecha' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.FechaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Terminal() As String
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.TerminalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Terminal' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.TerminalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Serie' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vendedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.VendedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Vendedor' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.VendedorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double holds 15 to 17 significant digits, so the cent spacing that limits the Single
        ''' ticket amounts does not arise at ordinary totals. Binary fractions still round, though:
        ''' 0.1 + 0.2 sums to 0.30000000000000004.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCierresControl.TotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'CierresControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierresControl.TotalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns True only for DBNull. An empty string stored in Contab counts as a value and
        ''' returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsContabNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.ContabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetContabNull()
            Me(Me.tableCierresControl.ContabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNMovimientoNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.NMovimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNMovimientoNull()
            Me(Me.tableCierresControl.NMovimientoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFechaNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.FechaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFechaNull()
            Me(Me.tableCierresControl.FechaColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Terminal and Serie are plain strings with no format check in this class; any value the
        ''' column accepts is kept.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTerminalNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.TerminalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTerminalNull()
            Me(Me.tableCierresControl.TerminalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableCierresControl.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVendedorNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.VendedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVendedorNull()
            Me(Me.tableCierresControl.VendedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Check this before reading Total; it is the non-throwing test for an empty closing total.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableCierresControl.TotalColumn)
        End Function
        
        ''' <summary>
        ''' After this call the Total getter throws until a new Double is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableCierresControl.TotalColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class MovimControlRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached MovimControlDataTable for this movement row, set once in the constructor and used
        ''' by every accessor below.
        ''' </summary>
        Private tableMovimControl As MovimControlDataTable
        
        ''' <summary>
        ''' Friend constructor fed a DataRowBuilder, as in the other row classes. The cast on the
        ''' second line fails for a table that is not a MovimControlDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMovimControl = CType(Me.Table,MovimControlDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NMovimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.NMovimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NMovimiento' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.NMovimientoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tipo is a String column. This property accepts any string the column allows and checks
        ''' it against no fixed set of values.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tipo() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.TipoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Tipo' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.TipoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Concepto follows the same read pattern: DBNull makes the getter throw, and
        ''' IsConceptoNull is the safe test.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Concepto() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.ConceptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Concepto' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.ConceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fecha() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.FechaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Fecha' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.FechaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Terminal() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.TerminalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Terminal' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.TerminalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Serie' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vendedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.VendedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Vendedor' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.VendedorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The sign of Total is not constrained here, and a negative value is stored as given.
        ''' Being Double, it keeps more digits than the Single ticket totals.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMovimControl.TotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'MovimControl' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimControl.TotalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A movement row may have NMovimiento DBNull while its other columns are set; this class
        ''' imposes no order in which columns must be filled.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNMovimientoNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.NMovimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNMovimientoNull()
            Me(Me.tableMovimControl.NMovimientoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.TipoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoNull()
            Me(Me.tableMovimControl.TipoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConceptoNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.ConceptoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConceptoNull()
            Me(Me.tableMovimControl.ConceptoColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Use this before reading Fecha; the Date getter cannot represent an empty cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFechaNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.FechaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFechaNull()
            Me(Me.tableMovimControl.FechaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTerminalNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.TerminalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTerminalNull()
            Me(Me.tableMovimControl.TerminalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableMovimControl.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVendedorNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.VendedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVendedorNull()
            Me(Me.tableMovimControl.VendedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableMovimControl.TotalColumn)
        End Function
        
        ''' <summary>
        ''' Clears Total to DBNull; afterwards IsTotalNull is True and reading Total raises
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableMovimControl.TotalColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DetalleFacturaProRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Caches the owning DetalleFacturaProDataTable in tableDetalleFacturaPro right after
        ''' MyBase.New attaches the row to its table. The CType fails with InvalidCastException if
        ''' the row is built for another table type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDetalleFacturaPro = CType(Me.Table,DetalleFacturaProDataTable)
        End Sub
        
    End Class
    
End Class
