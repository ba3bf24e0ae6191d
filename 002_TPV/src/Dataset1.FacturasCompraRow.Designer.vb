Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FacturasCompraRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseImponible() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturasCompra.BaseImponibleColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'BaseImponible' de la tabla 'FacturasCompra' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturasCompra.BaseImponibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturasCompra.TotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'FacturasCompra' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturasCompra.TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoIva() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturasCompra.TipoIvaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TipoIva' de la tabla 'FacturasCompra' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturasCompra.TipoIvaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Recargo() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturasCompra.RecargoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Recargo' de la tabla 'FacturasCompra' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturasCompra.RecargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuotaIva() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturasCompra.CuotaIvaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CuotaIva' de la tabla 'FacturasCompra' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturasCompra.CuotaIvaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuotaRecargo() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturasCompra.CuotaRecargoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CuotaRecargo' de la tabla 'FacturasCompra' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturasCompra.CuotaRecargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.CodigoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoNull()
            Me(Me.tableFacturasCompra.CodigoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFacturaNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.FacturaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFacturaNull()
            Me(Me.tableFacturasCompra.FacturaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNProveedorNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.NProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNProveedorNull()
            Me(Me.tableFacturasCompra.NProveedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNombreNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.NombreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNombreNull()
            Me(Me.tableFacturasCompra.NombreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFechaNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.FechaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFechaNull()
            Me(Me.tableFacturasCompra.FechaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseImponibleNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.BaseImponibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseImponibleNull()
            Me(Me.tableFacturasCompra.BaseImponibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableFacturasCompra.TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoIvaNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.TipoIvaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoIvaNull()
            Me(Me.tableFacturasCompra.TipoIvaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRecargoNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.RecargoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRecargoNull()
            Me(Me.tableFacturasCompra.RecargoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCuotaIvaNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.CuotaIvaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCuotaIvaNull()
            Me(Me.tableFacturasCompra.CuotaIvaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCuotaRecargoNull() As Boolean
            Return Me.IsNull(Me.tableFacturasCompra.CuotaRecargoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCuotaRecargoNull()
            Me(Me.tableFacturasCompra.CuotaRecargoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FacturacionMesesRow
        Inherits Global.System.Data.DataRow
        
        Private tableFacturacionMeses As FacturacionMesesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFacturacionMeses = CType(Me.Table,FacturacionMesesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EneroB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.EneroBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'EneroB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.EneroBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FebreroB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.FebreroBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FebreroB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.FebreroBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarzoB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.MarzoBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MarzoB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.MarzoBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AbrilB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AbrilBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AbrilB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AbrilBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MayoB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.MayoBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MayoB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.MayoBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JunioB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.JunioBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JunioB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.JunioBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JulioB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.JulioBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JulioB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.JulioBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AgostoB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.AgostoBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AgostoB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.AgostoBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeptiembreB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.SeptiembreBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SeptiembreB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.SeptiembreBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OctubreB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.OctubreBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OctubreB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.OctubreBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoviembreB() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFacturacionMeses.NoviembreBColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NoviembreB' de la tabla 'FacturacionMeses' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFacturacionMeses.NoviembreBColumn) = value
            End Set
        End Property
        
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
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SeptiembreN' de la tabla 'FacturacionMeses' es DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NoviembreN' de la tabla 'FacturacionMeses' es DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DiciembreN' de la tabla 'FacturacionMeses' es DBNull.", e)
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
        
    End Class
    
End Class
