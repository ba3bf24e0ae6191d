Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListadoProveedoresRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ListadoProveedoresRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ListadoProveedoresRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ListadoProveedoresRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class FacturaCompraRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FacturaCompraRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As FacturaCompraRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As FacturaCompraRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class LstTicketsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LstTicketsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As LstTicketsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As LstTicketsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TicketsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TicketsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TicketsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TicketsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class IvaFacturaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As IvaFacturaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As IvaFacturaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As IvaFacturaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListaHistorialRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ListaHistorialRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ListaHistorialRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ListaHistorialRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListaFotosRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ListaFotosRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ListaFotosRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ListaFotosRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class LstTicketsRecaudacionRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LstTicketsRecaudacionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As LstTicketsRecaudacionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As LstTicketsRecaudacionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TicketsRecaudacionRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TicketsRecaudacionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TicketsRecaudacionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TicketsRecaudacionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TicketsPendientesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TicketsPendientesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TicketsPendientesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TicketsPendientesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub AlbaranesRowChangeEventHandler(ByVal sender As Object, ByVal e As AlbaranesRowChangeEvent)
    
    Public Delegate Sub CabeceraFacturaRowChangeEventHandler(ByVal sender As Object, ByVal e As CabeceraFacturaRowChangeEvent)
    
    Public Delegate Sub CierreRowChangeEventHandler(ByVal sender As Object, ByVal e As CierreRowChangeEvent)
    
    Public Delegate Sub CierresControlRowChangeEventHandler(ByVal sender As Object, ByVal e As CierresControlRowChangeEvent)
    
    Public Delegate Sub CondicionesRowChangeEventHandler(ByVal sender As Object, ByVal e As CondicionesRowChangeEvent)
    
    Public Delegate Sub DetCierreRowChangeEventHandler(ByVal sender As Object, ByVal e As DetCierreRowChangeEvent)
    
    Public Delegate Sub DetalleEntradaRowChangeEventHandler(ByVal sender As Object, ByVal e As DetalleEntradaRowChangeEvent)
    
    Public Delegate Sub DetalleFacturaProRowChangeEventHandler(ByVal sender As Object, ByVal e As DetalleFacturaProRowChangeEvent)
    
    Public Delegate Sub DetalleRowChangeEventHandler(ByVal sender As Object, ByVal e As DetalleRowChangeEvent)
    
    Public Delegate Sub EntradaRowChangeEventHandler(ByVal sender As Object, ByVal e As EntradaRowChangeEvent)
    
    Public Delegate Sub EntradasRowChangeEventHandler(ByVal sender As Object, ByVal e As EntradasRowChangeEvent)
    
    Public Delegate Sub EstadVentasRowChangeEventHandler(ByVal sender As Object, ByVal e As EstadVentasRowChangeEvent)
    
    Public Delegate Sub FacturaCompraRowChangeEventHandler(ByVal sender As Object, ByVal e As FacturaCompraRowChangeEvent)
    
    Public Delegate Sub FacturaProRowChangeEventHandler(ByVal sender As Object, ByVal e As FacturaProRowChangeEvent)
    
    Public Delegate Sub FacturaRowChangeEventHandler(ByVal sender As Object, ByVal e As FacturaRowChangeEvent)
    
    Public Delegate Sub FacturacionMesesRowChangeEventHandler(ByVal sender As Object, ByVal e As FacturacionMesesRowChangeEvent)
    
    Public Delegate Sub FacturasCompraRowChangeEventHandler(ByVal sender As Object, ByVal e As FacturasCompraRowChangeEvent)
    
    Public Delegate Sub FacturasRowChangeEventHandler(ByVal sender As Object, ByVal e As FacturasRowChangeEvent)
    
    Public Delegate Sub FichaClienteRowChangeEventHandler(ByVal sender As Object, ByVal e As FichaClienteRowChangeEvent)
    
    Public Delegate Sub FichaProveedorRowChangeEventHandler(ByVal sender As Object, ByVal e As FichaProveedorRowChangeEvent)
    
    Public Delegate Sub FichajesRowChangeEventHandler(ByVal sender As Object, ByVal e As FichajesRowChangeEvent)
    
    Public Delegate Sub IVARowChangeEventHandler(ByVal sender As Object, ByVal e As IVARowChangeEvent)
    
    Public Delegate Sub IvaFacturaProRowChangeEventHandler(ByVal sender As Object, ByVal e As IvaFacturaProRowChangeEvent)
    
    Public Delegate Sub IvaFacturaRowChangeEventHandler(ByVal sender As Object, ByVal e As IvaFacturaRowChangeEvent)
    
    Public Delegate Sub ListaArticulos2RowChangeEventHandler(ByVal sender As Object, ByVal e As ListaArticulos2RowChangeEvent)
    
    Public Delegate Sub ListaArticulos3RowChangeEventHandler(ByVal sender As Object, ByVal e As ListaArticulos3RowChangeEvent)
    
    Public Delegate Sub ListaArticulosRowChangeEventHandler(ByVal sender As Object, ByVal e As ListaArticulosRowChangeEvent)
    
    Public Delegate Sub ListaFotosRowChangeEventHandler(ByVal sender As Object, ByVal e As ListaFotosRowChangeEvent)
    
    Public Delegate Sub ListaHistorialRowChangeEventHandler(ByVal sender As Object, ByVal e As ListaHistorialRowChangeEvent)
    
    Public Delegate Sub ListadoClientesRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoClientesRowChangeEvent)
    
    Public Delegate Sub ListadoProveedoresRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoProveedoresRowChangeEvent)
    
    Public Delegate Sub LstTicketsRecaudacionRowChangeEventHandler(ByVal sender As Object, ByVal e As LstTicketsRecaudacionRowChangeEvent)
    
    Public Delegate Sub LstTicketsRowChangeEventHandler(ByVal sender As Object, ByVal e As LstTicketsRowChangeEvent)
    
    Public Delegate Sub MovimControlRowChangeEventHandler(ByVal sender As Object, ByVal e As MovimControlRowChangeEvent)
    
    Public Delegate Sub MovimientosRowChangeEventHandler(ByVal sender As Object, ByVal e As MovimientosRowChangeEvent)
    
    Public Delegate Sub ReciboRowChangeEventHandler(ByVal sender As Object, ByVal e As ReciboRowChangeEvent)
    
    Public Delegate Sub Stock1RowChangeEventHandler(ByVal sender As Object, ByVal e As Stock1RowChangeEvent)
    
    Public Delegate Sub TicketsControlRowChangeEventHandler(ByVal sender As Object, ByVal e As TicketsControlRowChangeEvent)
    
    Public Delegate Sub TicketsPendientesRowChangeEventHandler(ByVal sender As Object, ByVal e As TicketsPendientesRowChangeEvent)
    
    Public Delegate Sub TicketsRecaudacionRowChangeEventHandler(ByVal sender As Object, ByVal e As TicketsRecaudacionRowChangeEvent)
    
    Public Delegate Sub TicketsRowChangeEventHandler(ByVal sender As Object, ByVal e As TicketsRowChangeEvent)
    
    Public Delegate Sub TotalVencimRowChangeEventHandler(ByVal sender As Object, ByVal e As TotalVencimRowChangeEvent)
    
    Public Delegate Sub Vencimientos2RowChangeEventHandler(ByVal sender As Object, ByVal e As Vencimientos2RowChangeEvent)
    
    Public Delegate Sub Vencimientos3RowChangeEventHandler(ByVal sender As Object, ByVal e As Vencimientos3RowChangeEvent)
    
    Public Delegate Sub VencimientosRowChangeEventHandler(ByVal sender As Object, ByVal e As VencimientosRowChangeEvent)
    
    Public Delegate Sub VentasRowChangeEventHandler(ByVal sender As Object, ByVal e As VentasRowChangeEvent)
End Class
