Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LstTicketsRecaudacionRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pago() As String
            Get
                Try 
                    Return CType(Me(Me.tableLstTicketsRecaudacion.PagoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Pago' de la tabla 'LstTicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLstTicketsRecaudacion.PagoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fecha_Hora() As Date
            Get
                Try 
                    Return CType(Me(Me.tableLstTicketsRecaudacion.Fecha_HoraColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Fecha_Hora' de la tabla 'LstTicketsRecaudacion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLstTicketsRecaudacion.Fecha_HoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dto() As Single
            Get
                Try 
                    Return CType(Me(Me.tableLstTicketsRecaudacion.DtoColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Dto' de la tabla 'LstTicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLstTicketsRecaudacion.DtoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Efectivo() As Double
            Get
                Try 
                    Return CType(Me(Me.tableLstTicketsRecaudacion.EfectivoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Efectivo' de la tabla 'LstTicketsRecaudacion' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableLstTicketsRecaudacion.EfectivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tarjeta() As Double
            Get
                Try 
                    Return CType(Me(Me.tableLstTicketsRecaudacion.TarjetaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Tarjeta' de la tabla 'LstTicketsRecaudacion' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLstTicketsRecaudacion.TarjetaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableLstTicketsRecaudacion.ClienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cliente' de la tabla 'LstTicketsRecaudacion' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableLstTicketsRecaudacion.ClienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNTicketNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.NTicketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNTicketNull()
            Me(Me.tableLstTicketsRecaudacion.NTicketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableLstTicketsRecaudacion.TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCambioNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.CambioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCambioNull()
            Me(Me.tableLstTicketsRecaudacion.CambioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntregaNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.EntregaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntregaNull()
            Me(Me.tableLstTicketsRecaudacion.EntregaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPagoNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.PagoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPagoNull()
            Me(Me.tableLstTicketsRecaudacion.PagoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFecha_HoraNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.Fecha_HoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFecha_HoraNull()
            Me(Me.tableLstTicketsRecaudacion.Fecha_HoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDtoNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.DtoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDtoNull()
            Me(Me.tableLstTicketsRecaudacion.DtoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEfectivoNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.EfectivoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEfectivoNull()
            Me(Me.tableLstTicketsRecaudacion.EfectivoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTarjetaNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.TarjetaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTarjetaNull()
            Me(Me.tableLstTicketsRecaudacion.TarjetaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClienteNull() As Boolean
            Return Me.IsNull(Me.tableLstTicketsRecaudacion.ClienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClienteNull()
            Me(Me.tableLstTicketsRecaudacion.ClienteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TicketsRecaudacionRow
        Inherits Global.System.Data.DataRow
        
        Private tableTicketsRecaudacion As TicketsRecaudacionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTicketsRecaudacion = CType(Me.Table,TicketsRecaudacionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NTicket() As String
            Get
                Return CType(Me(Me.tableTicketsRecaudacion.NTicketColumn),String)
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.NTicketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Indice() As String
            Get
                Return CType(Me(Me.tableTicketsRecaudacion.IndiceColumn),String)
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.IndiceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cantidad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.CantidadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cantidad' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.CantidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Concepto() As String
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.ConceptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Concepto' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.ConceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PVP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.PVPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PVP' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.PVPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.CodArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodArticulo' de la tabla 'TicketsRecaudacion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.CodArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodAlmacen() As String
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.CodAlmacenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodAlmacen' de la tabla 'TicketsRecaudacion' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.CodAlmacenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cobrar() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.CobrarColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cobrar' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.CobrarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.TotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalSinDesc() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.TotalSinDescColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalSinDesc' de la tabla 'TicketsRecaudacion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.TotalSinDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DtoEur() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.DtoEurColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DtoEur' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.DtoEurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dto() As Single
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.DtoColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Dto' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.DtoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodPropio() As String
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.CodPropioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodPropio' de la tabla 'TicketsRecaudacion' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.CodPropioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Efectivo() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.EfectivoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Efectivo' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.EfectivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tarjeta() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.TarjetaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Tarjeta' de la tabla 'TicketsRecaudacion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.TarjetaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalCobrado() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTicketsRecaudacion.TotalCobradoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalCobrado' de la tabla 'TicketsRecaudacion' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsRecaudacion.TotalCobradoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.CantidadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadNull()
            Me(Me.tableTicketsRecaudacion.CantidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConceptoNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.ConceptoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConceptoNull()
            Me(Me.tableTicketsRecaudacion.ConceptoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPVPNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.PVPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPVPNull()
            Me(Me.tableTicketsRecaudacion.PVPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodArticuloNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.CodArticuloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodArticuloNull()
            Me(Me.tableTicketsRecaudacion.CodArticuloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodAlmacenNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.CodAlmacenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodAlmacenNull()
            Me(Me.tableTicketsRecaudacion.CodAlmacenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCobrarNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.CobrarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCobrarNull()
            Me(Me.tableTicketsRecaudacion.CobrarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableTicketsRecaudacion.TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalSinDescNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.TotalSinDescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalSinDescNull()
            Me(Me.tableTicketsRecaudacion.TotalSinDescColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDtoEurNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.DtoEurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDtoEurNull()
            Me(Me.tableTicketsRecaudacion.DtoEurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDtoNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.DtoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDtoNull()
            Me(Me.tableTicketsRecaudacion.DtoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodPropioNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.CodPropioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodPropioNull()
            Me(Me.tableTicketsRecaudacion.CodPropioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEfectivoNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.EfectivoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEfectivoNull()
            Me(Me.tableTicketsRecaudacion.EfectivoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTarjetaNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.TarjetaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTarjetaNull()
            Me(Me.tableTicketsRecaudacion.TarjetaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalCobradoNull() As Boolean
            Return Me.IsNull(Me.tableTicketsRecaudacion.TotalCobradoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalCobradoNull()
            Me(Me.tableTicketsRecaudacion.TotalCobradoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TicketsPendientesRow
        Inherits Global.System.Data.DataRow
        
        Private tableTicketsPendientes As TicketsPendientesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTicketsPendientes = CType(Me.Table,TicketsPendientesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NTicket() As String
            Get
                Try 
                    Return CType(Me(Me.tableTicketsPendientes.NTicketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NTicket' de la tabla 'TicketsPendientes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsPendientes.NTicketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fecha() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTicketsPendientes.FechaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Fecha' de la tabla 'TicketsPendientes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsPendientes.FechaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTicketsPendientes.TotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'TicketsPendientes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsPendientes.TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cobrado() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTicketsPendientes.CobradoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cobrado' de la tabla 'TicketsPendientes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsPendientes.CobradoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pendiente() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTicketsPendientes.PendienteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Pendiente' de la tabla 'TicketsPendientes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTicketsPendientes.PendienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNTicketNull() As Boolean
            Return Me.IsNull(Me.tableTicketsPendientes.NTicketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNTicketNull()
            Me(Me.tableTicketsPendientes.NTicketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFechaNull() As Boolean
            Return Me.IsNull(Me.tableTicketsPendientes.FechaColumn)
        End Function
        
    End Class
    
End Class
