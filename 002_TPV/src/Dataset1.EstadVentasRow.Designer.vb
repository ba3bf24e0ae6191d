Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class VentasRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadNull()
            Me(Me.tableVentas.CantidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImporteNull() As Boolean
            Return Me.IsNull(Me.tableVentas.ImporteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImporteNull()
            Me(Me.tableVentas.ImporteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableVentas.CodFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodFamiliaNull()
            Me(Me.tableVentas.CodFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableVentas.NomFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomFamiliaNull()
            Me(Me.tableVentas.NomFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodMarcaNull() As Boolean
            Return Me.IsNull(Me.tableVentas.CodMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodMarcaNull()
            Me(Me.tableVentas.CodMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomMarcaNull() As Boolean
            Return Me.IsNull(Me.tableVentas.NomMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomMarcaNull()
            Me(Me.tableVentas.NomMarcaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class EstadVentasRow
        Inherits Global.System.Data.DataRow
        
        Private tableEstadVentas As EstadVentasDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEstadVentas = CType(Me.Table,EstadVentasDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.CodArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodArticulo' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.CodArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nombre() As String
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.NombreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nombre' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.NombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cantidad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.CantidadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cantidad' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.CantidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImporteSI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.ImporteSIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ImporteSI' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.ImporteSIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImporteCI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.ImporteCIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ImporteCI' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.ImporteCIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.CodFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodFamilia' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.CodFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.NomFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomFamilia' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.NomFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.CodMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodMarca' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.CodMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.NomMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomMarca' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.NomMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BeneficioPor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.BeneficioPorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'BeneficioPor' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.BeneficioPorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Beneficio() As Double
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.BeneficioColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Beneficio' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.BeneficioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PorcVentas() As Double
            Get
                Try 
                    Return CType(Me(Me.tableEstadVentas.PorcVentasColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PorcVentas' de la tabla 'EstadVentas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEstadVentas.PorcVentasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodArticuloNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.CodArticuloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodArticuloNull()
            Me(Me.tableEstadVentas.CodArticuloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNombreNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.NombreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNombreNull()
            Me(Me.tableEstadVentas.NombreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.CantidadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadNull()
            Me(Me.tableEstadVentas.CantidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImporteSINull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.ImporteSIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImporteSINull()
            Me(Me.tableEstadVentas.ImporteSIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImporteCINull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.ImporteCIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImporteCINull()
            Me(Me.tableEstadVentas.ImporteCIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.CodFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodFamiliaNull()
            Me(Me.tableEstadVentas.CodFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.NomFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomFamiliaNull()
            Me(Me.tableEstadVentas.NomFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodMarcaNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.CodMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodMarcaNull()
            Me(Me.tableEstadVentas.CodMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomMarcaNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.NomMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomMarcaNull()
            Me(Me.tableEstadVentas.NomMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBeneficioPorNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.BeneficioPorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBeneficioPorNull()
            Me(Me.tableEstadVentas.BeneficioPorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBeneficioNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.BeneficioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBeneficioNull()
            Me(Me.tableEstadVentas.BeneficioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPorcVentasNull() As Boolean
            Return Me.IsNull(Me.tableEstadVentas.PorcVentasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPorcVentasNull()
            Me(Me.tableEstadVentas.PorcVentasColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CondicionesRow
        Inherits Global.System.Data.DataRow
        
        Private tableCondiciones As CondicionesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCondiciones = CType(Me.Table,CondicionesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Condiciones() As String
            Get
                Try 
                    Return CType(Me(Me.tableCondiciones.CondicionesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Condiciones' de la tabla 'Condiciones' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCondiciones.CondicionesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCondicionesNull() As Boolean
            Return Me.IsNull(Me.tableCondiciones.CondicionesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCondicionesNull()
            Me(Me.tableCondiciones.CondicionesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CabeceraFacturaRow
        Inherits Global.System.Data.DataRow
        
        Private tableCabeceraFactura As CabeceraFacturaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCabeceraFactura = CType(Me.Table,CabeceraFacturaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property imagen() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.imagenColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'imagen' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.imagenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea1' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea2' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea3' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea4() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea4' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea5() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea5' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea6() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea6' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Linea7() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.Linea7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Linea7' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.Linea7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PiePagina() As String
            Get
                Try 
                    Return CType(Me(Me.tableCabeceraFactura.PiePaginaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PiePagina' de la tabla 'CabeceraFactura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCabeceraFactura.PiePaginaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsimagenNull() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.imagenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetimagenNull()
            Me(Me.tableCabeceraFactura.imagenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea1Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea1Null()
            Me(Me.tableCabeceraFactura.Linea1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea2Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea2Null()
            Me(Me.tableCabeceraFactura.Linea2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea3Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea3Null()
            Me(Me.tableCabeceraFactura.Linea3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea4Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea4Null()
            Me(Me.tableCabeceraFactura.Linea4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea5Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea5Null()
            Me(Me.tableCabeceraFactura.Linea5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea6Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea6Null()
            Me(Me.tableCabeceraFactura.Linea6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLinea7Null() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.Linea7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLinea7Null()
            Me(Me.tableCabeceraFactura.Linea7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPiePaginaNull() As Boolean
            Return Me.IsNull(Me.tableCabeceraFactura.PiePaginaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPiePaginaNull()
            Me(Me.tableCabeceraFactura.PiePaginaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class IVARow
        Inherits Global.System.Data.DataRow
        
        Private tableIVA As IVADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIVA = CType(Me.Table,IVADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repercutido1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Repercutido1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Repercutido1' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Repercutido1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repercutido2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Repercutido2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Repercutido2' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Repercutido2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repercutido3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Repercutido3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Repercutido3' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Repercutido3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
