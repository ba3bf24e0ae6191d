Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Backing field for the read-only Stock property, which hands out this same instance, so every
    ''' caller fills and reads one shared table per dataset.
    ''' </summary>
    Private tableStock As StockDataTable

    ''' <summary>
    ''' Backing field for InfoCierre; like the other three, it is returned unchanged and cannot be
    ''' replaced through its property.
    ''' </summary>
    Private tableInfoCierre As InfoCierreDataTable

    Private tableDetalleCierre As DetalleCierreDataTable

    Private tableTotalCobros As TotalCobrosDataTable

    ''' <summary>
    ''' There is no setter, so callers can add rows to the table (for example with AddStockRow) but
    ''' cannot swap it for another table.
    ''' </summary>
    Public ReadOnly Property Stock() As StockDataTable
        Get
            Return Me.tableStock
        End Get
    End Property

    Public ReadOnly Property InfoCierre() As InfoCierreDataTable
        Get
            Return Me.tableInfoCierre
        End Get
    End Property

    Public ReadOnly Property DetalleCierre() As DetalleCierreDataTable
        Get
            Return Me.tableDetalleCierre
        End Get
    End Property

    Public ReadOnly Property TotalCobros() As TotalCobrosDataTable
        Get
            Return Me.tableTotalCobros
        End Get
    End Property

    '''<summary>
    '''Listado de stock (dlgListadoStock): una fila por artículo y color, con tallas y cantidades unidas por " / ".
    '''</summary>
    Public Class StockDataTable
        Inherits Global.System.Data.DataTable

        ''' <summary>
        ''' The table takes the name "Stock", so code or a report that looks the table up by name
        ''' finds this one.
        ''' </summary>
        Public Sub New()
            MyBase.New("Stock")
            ' The order of this array is the column order that AddStockRow relies on. All eleven
            ' columns are strings, so Cantidad and CodigoBarras hold text that has already been
            ' formatted.
            For Each Columna As String In New String() {"Nombre", "Color", "Talla", "Cantidad", "CodArticulo", "Familia", "Temporada", "Marca", "Almacen", "Proveedor", "CodigoBarras"}
                MyBase.Columns.Add(Columna, GetType(String))
            Next
        End Sub

        ''' <summary>
        ''' Rows.Add fills the columns by position, so the argument order must match the
        ''' constructor's array. It returns the new row, already attached to the table.
        ''' </summary>
        Public Function AddStockRow(ByVal Nombre As String, ByVal Color As String, ByVal Talla As String, ByVal Cantidad As String, ByVal CodArticulo As String, ByVal Familia As String, ByVal Temporada As String, ByVal Marca As String, ByVal Almacen As String, ByVal Proveedor As String, ByVal CodigoBarras As String) As Global.System.Data.DataRow
            Return MyBase.Rows.Add(Nombre, Color, Talla, Cantidad, CodArticulo, Familia, Temporada, Marca, Almacen, Proveedor, CodigoBarras)
        End Function
    End Class

    '''<summary>
    '''Cabecera del detalle de un cierre (dlgDetalleCierre).
    '''</summary>
    Public Class InfoCierreDataTable
        Inherits Global.System.Data.DataTable

        ''' <summary>
        ''' The table takes the name "InfoCierre". Its five columns are all text, so Fecha and Total
        ''' must be formatted before they are added.
        ''' </summary>
        Public Sub New()
            MyBase.New("InfoCierre")
            For Each Columna As String In New String() {"MovimientoCierre", "Fecha", "Terminal", "Vendedor", "Total"}
                MyBase.Columns.Add(Columna, GetType(String))
            Next
        End Sub

        ''' <summary>
        ''' The values go in by position: MovimientoCierre, Fecha, Terminal, Vendedor, Total, in the
        ''' constructor's order.
        ''' </summary>
        Public Function AddInfoCierreRow(ByVal MovimientoCierre As String, ByVal Fecha As String, ByVal Terminal As String, ByVal Vendedor As String, ByVal Total As String) As Global.System.Data.DataRow
            Return MyBase.Rows.Add(MovimientoCierre, Fecha, Terminal, Vendedor, Total)
        End Function
    End Class

    '''<summary>
    '''Movimientos de un cierre tal como los muestra la lista de dlgDetalleCierre.
    '''</summary>
    Public Class DetalleCierreDataTable
        Inherits Global.System.Data.DataTable

        ''' <summary>
        ''' The table takes the name "DetalleCierre". Its seven string columns are in list order,
        ''' and Fecha and Importe are stored as text.
        ''' </summary>
        Public Sub New()
            MyBase.New("DetalleCierre")
            For Each Columna As String In New String() {"NMovimiento", "NTicket", "Fecha", "Operacion", "Concepto", "Vendedor", "Importe"}
                MyBase.Columns.Add(Columna, GetType(String))
            Next
        End Sub

        ''' <summary>
        ''' Positional like the other Add methods, so a new column must be added to both the array
        ''' and this call, in the same place.
        ''' </summary>
        Public Function AddDetalleCierreRow(ByVal NMovimiento As String, ByVal NTicket As String, ByVal Fecha As String, ByVal Operacion As String, ByVal Concepto As String, ByVal Vendedor As String, ByVal Importe As String) As Global.System.Data.DataRow
            Return MyBase.Rows.Add(NMovimiento, NTicket, Fecha, Operacion, Concepto, Vendedor, Importe)
        End Function
    End Class

    '''<summary>
    '''Totales del listado de cobros (dlgListadoCobros): total, efectivo y tarjeta.
    '''</summary>
    Public Class TotalCobrosDataTable
        Inherits Global.System.Data.DataTable

        ''' <summary>
        ''' Unlike the other three tables, these columns are Double, so the cobros totals stay
        ''' numeric.
        ''' </summary>
        Public Sub New()
            MyBase.New("TotalCobros")
            For Each Columna As String In New String() {"Total", "Efectivo", "Tarjeta"}
                MyBase.Columns.Add(Columna, GetType(Double))
            Next
        End Sub

        ''' <summary>
        ''' Stores one row of totals as given. For example, AddTotalCobrosRow(150, 100, 50) gives
        ''' Total 150, Efectivo 100, Tarjeta 50, and nothing here checks that Efectivo plus Tarjeta
        ''' equals Total.
        ''' </summary>
        Public Function AddTotalCobrosRow(ByVal Total As Double, ByVal Efectivo As Double, ByVal Tarjeta As Double) As Global.System.Data.DataRow
            Return MyBase.Rows.Add(Total, Efectivo, Tarjeta)
        End Function
    End Class
End Class
