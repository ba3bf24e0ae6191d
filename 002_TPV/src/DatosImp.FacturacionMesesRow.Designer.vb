Option Strict Off
Option Explicit On

Partial Public Class DatosImp
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FacturacionMesesRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiciembreB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.DiciembreBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DiciembreB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.DiciembreBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Año() As String
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AñoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Año' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AñoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EneroN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.EneroNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'EneroN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.EneroNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FebreroN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.FebreroNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FebreroN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.FebreroNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarzoN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.MarzoNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MarzoN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.MarzoNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AbrilN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AbrilNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AbrilN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AbrilNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MayoN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.MayoNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MayoN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.MayoNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JunioN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.JunioNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JunioN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.JunioNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JulioN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.JulioNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JulioN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.JulioNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AgostoN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AgostoNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AgostoN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AgostoNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeptiembreN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.SeptiembreNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SeptiembreN' de la tabla 'FacturacionMeses' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.SeptiembreNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OctubreN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.OctubreNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OctubreN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.OctubreNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoviembreN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.NoviembreNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NoviembreN' de la tabla 'FacturacionMeses' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.NoviembreNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiciembreN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.DiciembreNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DiciembreN' de la tabla 'FacturacionMeses' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.DiciembreNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.TotalBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.TotalBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.TotalNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotalN' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.TotalNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EneroI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.EneroIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'EneroI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.EneroIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FebreroI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.FebreroIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FebreroI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.FebreroIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarzoI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.MarzoIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MarzoI' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.MarzoIColumn) = value
            End Set
        End Property
        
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
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SeptiembreI' de la tabla 'FacturacionMeses' es DBNul"& _ 
                            "l.", e)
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
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NoviembreI' de la tabla 'FacturacionMeses' es DBNull"& _ 
                            ".", e)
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
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DiciembreI' de la tabla 'FacturacionMeses' es DBNull"& _ 
                            ".", e)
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
        
    End Class
    
End Class
