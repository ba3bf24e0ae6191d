Option Strict Off
Option Explicit On


Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FacturacionMesesRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AbrilI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AbrilIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AbrilI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AbrilIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MayoI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.MayoIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MayoI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.MayoIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JunioI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.JunioIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JunioI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.JunioIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JulioI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.JulioIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JulioI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.JulioIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AgostoI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AgostoIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AgostoI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AgostoIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeptiembreI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.SeptiembreIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SeptiembreI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.SeptiembreIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OctubreI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.OctubreIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OctubreI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.OctubreIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoviembreI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.NoviembreIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NoviembreI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.NoviembreIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiciembreI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.DiciembreIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DiciembreI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.DiciembreIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.TotalIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.TotalIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEneroBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.EneroBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEneroBNull()
            Me(Me.tableFacturacionMeses.EneroBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFebreroBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.FebreroBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFebreroBNull()
            Me(Me.tableFacturacionMeses.FebreroBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarzoBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.MarzoBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarzoBNull()
            Me(Me.tableFacturacionMeses.MarzoBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbrilBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AbrilBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbrilBNull()
            Me(Me.tableFacturacionMeses.AbrilBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMayoBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.MayoBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMayoBNull()
            Me(Me.tableFacturacionMeses.MayoBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJunioBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.JunioBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJunioBNull()
            Me(Me.tableFacturacionMeses.JunioBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJulioBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.JulioBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJulioBNull()
            Me(Me.tableFacturacionMeses.JulioBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAgostoBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AgostoBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAgostoBNull()
            Me(Me.tableFacturacionMeses.AgostoBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeptiembreBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.SeptiembreBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeptiembreBNull()
            Me(Me.tableFacturacionMeses.SeptiembreBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOctubreBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.OctubreBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOctubreBNull()
            Me(Me.tableFacturacionMeses.OctubreBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoviembreBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.NoviembreBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoviembreBNull()
            Me(Me.tableFacturacionMeses.NoviembreBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiciembreBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.DiciembreBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiciembreBNull()
            Me(Me.tableFacturacionMeses.DiciembreBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAñoNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AñoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAñoNull()
            Me(Me.tableFacturacionMeses.AñoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEneroNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.EneroNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEneroNNull()
            Me(Me.tableFacturacionMeses.EneroNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFebreroNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.FebreroNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFebreroNNull()
            Me(Me.tableFacturacionMeses.FebreroNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarzoNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.MarzoNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarzoNNull()
            Me(Me.tableFacturacionMeses.MarzoNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbrilNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AbrilNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbrilNNull()
            Me(Me.tableFacturacionMeses.AbrilNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMayoNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.MayoNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMayoNNull()
            Me(Me.tableFacturacionMeses.MayoNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJunioNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.JunioNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJunioNNull()
            Me(Me.tableFacturacionMeses.JunioNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJulioNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.JulioNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJulioNNull()
            Me(Me.tableFacturacionMeses.JulioNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAgostoNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AgostoNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAgostoNNull()
            Me(Me.tableFacturacionMeses.AgostoNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeptiembreNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.SeptiembreNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeptiembreNNull()
            Me(Me.tableFacturacionMeses.SeptiembreNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOctubreNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.OctubreNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOctubreNNull()
            Me(Me.tableFacturacionMeses.OctubreNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoviembreNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.NoviembreNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoviembreNNull()
            Me(Me.tableFacturacionMeses.NoviembreNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiciembreNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.DiciembreNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiciembreNNull()
            Me(Me.tableFacturacionMeses.DiciembreNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalBNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.TotalBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalBNull()
            Me(Me.tableFacturacionMeses.TotalBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNNull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.TotalNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNNull()
            Me(Me.tableFacturacionMeses.TotalNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEneroINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.EneroIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEneroINull()
            Me(Me.tableFacturacionMeses.EneroIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFebreroINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.FebreroIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFebreroINull()
            Me(Me.tableFacturacionMeses.FebreroIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarzoINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.MarzoIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarzoINull()
            Me(Me.tableFacturacionMeses.MarzoIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbrilINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AbrilIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbrilINull()
            Me(Me.tableFacturacionMeses.AbrilIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMayoINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.MayoIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMayoINull()
            Me(Me.tableFacturacionMeses.MayoIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJunioINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.JunioIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJunioINull()
            Me(Me.tableFacturacionMeses.JunioIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJulioINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.JulioIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJulioINull()
            Me(Me.tableFacturacionMeses.JulioIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAgostoINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.AgostoIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAgostoINull()
            Me(Me.tableFacturacionMeses.AgostoIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeptiembreINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.SeptiembreIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeptiembreINull()
            Me(Me.tableFacturacionMeses.SeptiembreIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOctubreINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.OctubreIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOctubreINull()
            Me(Me.tableFacturacionMeses.OctubreIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoviembreINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.NoviembreIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoviembreINull()
            Me(Me.tableFacturacionMeses.NoviembreIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiciembreINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.DiciembreIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiciembreINull()
            Me(Me.tableFacturacionMeses.DiciembreIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalINull() As Boolean
            Return Me.IsNull(Me.tableFacturacionMeses.TotalIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalINull()
            Me(Me.tableFacturacionMeses.TotalIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class VentasRow
        Inherits Global.System.Data.DataRow
        
        Private tableVentas As VentasDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableVentas = CType(Me.Table,VentasDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableVentas.CodArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodArticulo' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.CodArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nombre() As String
            Get
                Try 
                    Return CType(Me(Me.tableVentas.NombreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nombre' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.NombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cantidad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableVentas.CantidadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cantidad' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.CantidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Importe() As Double
            Get
                Try 
                    Return CType(Me(Me.tableVentas.ImporteColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Importe' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.ImporteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableVentas.CodFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodFamilia' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.CodFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableVentas.NomFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomFamilia' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.NomFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableVentas.CodMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodMarca' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.CodMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableVentas.NomMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomMarca' de la tabla 'Ventas' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVentas.NomMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodArticuloNull() As Boolean
            Return Me.IsNull(Me.tableVentas.CodArticuloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodArticuloNull()
            Me(Me.tableVentas.CodArticuloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNombreNull() As Boolean
            Return Me.IsNull(Me.tableVentas.NombreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNombreNull()
            Me(Me.tableVentas.NombreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadNull() As Boolean
            Return Me.IsNull(Me.tableVentas.CantidadColumn)
        End Function
        
    End Class
    
End Class
