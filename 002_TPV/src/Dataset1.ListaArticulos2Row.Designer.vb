Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListaArticulos2Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cantidad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.CantidadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cantidad' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.CantidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Valor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.ValorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Valor' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.ValorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RefFab() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.RefFabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RefFab' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.RefFabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CantidadMin() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.CantidadMinColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CantidadMin' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.CantidadMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CantidadPedir() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.CantidadPedirColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CantidadPedir' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.CantidadPedirColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.CodFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodFamilia' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.CodFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.NomFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomFamilia' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.NomFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.CodMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodMarca' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.CodMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.NomMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomMarca' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.NomMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.NProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NProveedor' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.NProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.NomProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomProveedor' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.NomProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodArticuloNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.CodArticuloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodArticuloNull()
            Me(Me.tableListaArticulos2.CodArticuloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNombreNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.NombreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNombreNull()
            Me(Me.tableListaArticulos2.NombreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAlmacenNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.AlmacenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAlmacenNull()
            Me(Me.tableListaArticulos2.AlmacenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.CantidadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadNull()
            Me(Me.tableListaArticulos2.CantidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.ValorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorNull()
            Me(Me.tableListaArticulos2.ValorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRefFabNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.RefFabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRefFabNull()
            Me(Me.tableListaArticulos2.RefFabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadMinNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.CantidadMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadMinNull()
            Me(Me.tableListaArticulos2.CantidadMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadPedirNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.CantidadPedirColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadPedirNull()
            Me(Me.tableListaArticulos2.CantidadPedirColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.CodFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodFamiliaNull()
            Me(Me.tableListaArticulos2.CodFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.NomFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomFamiliaNull()
            Me(Me.tableListaArticulos2.NomFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodMarcaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.CodMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodMarcaNull()
            Me(Me.tableListaArticulos2.CodMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomMarcaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.NomMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomMarcaNull()
            Me(Me.tableListaArticulos2.NomMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNProveedorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.NProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNProveedorNull()
            Me(Me.tableListaArticulos2.NProveedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomProveedorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos2.NomProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomProveedorNull()
            Me(Me.tableListaArticulos2.NomProveedorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListaArticulos3Row
        Inherits Global.System.Data.DataRow
        
        Private tableListaArticulos3 As ListaArticulos3DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableListaArticulos3 = CType(Me.Table,ListaArticulos3DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.CodArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodArticulo' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.CodArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nombre() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.NombreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nombre' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.NombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodPropio() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.CodPropioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodPropio' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.CodPropioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RefFab() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.RefFabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RefFab' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.RefFabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.CodFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodFamilia' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.CodFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.NomFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomFamilia' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.NomFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.CodMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodMarca' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.CodMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.NomMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomMarca' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.NomMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.NProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NProveedor' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.NProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.NomProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomProveedor' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.NomProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorUnitario() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos3.ValorUnitarioColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ValorUnitario' de la tabla 'ListaArticulos3' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos3.ValorUnitarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodArticuloNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.CodArticuloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodArticuloNull()
            Me(Me.tableListaArticulos3.CodArticuloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNombreNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.NombreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNombreNull()
            Me(Me.tableListaArticulos3.NombreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodPropioNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.CodPropioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodPropioNull()
            Me(Me.tableListaArticulos3.CodPropioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRefFabNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.RefFabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRefFabNull()
            Me(Me.tableListaArticulos3.RefFabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.CodFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodFamiliaNull()
            Me(Me.tableListaArticulos3.CodFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.NomFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomFamiliaNull()
            Me(Me.tableListaArticulos3.NomFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodMarcaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.CodMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodMarcaNull()
            Me(Me.tableListaArticulos3.CodMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomMarcaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.NomMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomMarcaNull()
            Me(Me.tableListaArticulos3.NomMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNProveedorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.NProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNProveedorNull()
            Me(Me.tableListaArticulos3.NProveedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomProveedorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.NomProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomProveedorNull()
            Me(Me.tableListaArticulos3.NomProveedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorUnitarioNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos3.ValorUnitarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorUnitarioNull()
            Me(Me.tableListaArticulos3.ValorUnitarioColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class CierreRow
        Inherits Global.System.Data.DataRow
        
        Private tableCierre As CierreDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCierre = CType(Me.Table,CierreDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ultimo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCierre.UltimoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Ultimo' de la tabla 'Cierre' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierre.UltimoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaldoUltimo() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCierre.SaldoUltimoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SaldoUltimo' de la tabla 'Cierre' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierre.SaldoUltimoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NTickets() As Long
            Get
                Try 
                    Return CType(Me(Me.tableCierre.NTicketsColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NTickets' de la tabla 'Cierre' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierre.NTicketsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTickets() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCierre.TotalTicketsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalTickets' de la tabla 'Cierre' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierre.TotalTicketsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTicketsEfectivo() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCierre.TotalTicketsEfectivoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalTicketsEfectivo' de la tabla 'Cierre' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableCierre.TotalTicketsEfectivoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
