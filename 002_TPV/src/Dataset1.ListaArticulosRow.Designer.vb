Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class IVARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repercutido4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Repercutido4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Repercutido4' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Repercutido4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Soportado1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Soportado1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Soportado1' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Soportado1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Soportado2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Soportado2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Soportado2' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Soportado2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Soportado3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Soportado3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Soportado3' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Soportado3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Soportado4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Soportado4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Soportado4' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Soportado4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Diferencia1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Diferencia1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Diferencia1' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Diferencia1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Diferencia2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Diferencia2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Diferencia2' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Diferencia2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Diferencia3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Diferencia3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Diferencia3' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Diferencia3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Diferencia4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableIVA.Diferencia4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Diferencia4' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.Diferencia4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ejercicio() As String
            Get
                Try 
                    Return CType(Me(Me.tableIVA.EjercicioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Ejercicio' de la tabla 'IVA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIVA.EjercicioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepercutido1Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Repercutido1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepercutido1Null()
            Me(Me.tableIVA.Repercutido1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepercutido2Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Repercutido2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepercutido2Null()
            Me(Me.tableIVA.Repercutido2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepercutido3Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Repercutido3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepercutido3Null()
            Me(Me.tableIVA.Repercutido3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepercutido4Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Repercutido4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepercutido4Null()
            Me(Me.tableIVA.Repercutido4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSoportado1Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Soportado1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSoportado1Null()
            Me(Me.tableIVA.Soportado1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSoportado2Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Soportado2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSoportado2Null()
            Me(Me.tableIVA.Soportado2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSoportado3Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Soportado3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSoportado3Null()
            Me(Me.tableIVA.Soportado3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSoportado4Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Soportado4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSoportado4Null()
            Me(Me.tableIVA.Soportado4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencia1Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Diferencia1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencia1Null()
            Me(Me.tableIVA.Diferencia1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencia2Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Diferencia2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencia2Null()
            Me(Me.tableIVA.Diferencia2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencia3Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Diferencia3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencia3Null()
            Me(Me.tableIVA.Diferencia3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencia4Null() As Boolean
            Return Me.IsNull(Me.tableIVA.Diferencia4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencia4Null()
            Me(Me.tableIVA.Diferencia4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEjercicioNull() As Boolean
            Return Me.IsNull(Me.tableIVA.EjercicioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEjercicioNull()
            Me(Me.tableIVA.EjercicioColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListaArticulosRow
        Inherits Global.System.Data.DataRow
        
        Private tableListaArticulos As ListaArticulosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableListaArticulos = CType(Me.Table,ListaArticulosDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.CodArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodArticulo' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.CodArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nombre() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.NombreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nombre' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.NombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Almacen() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.AlmacenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Almacen' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.AlmacenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cantidad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.CantidadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cantidad' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.CantidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Valor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.ValorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Valor' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.ValorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RefFab() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.RefFabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RefFab' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.RefFabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.CodFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodFamilia' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.CodFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomFamilia() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.NomFamiliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomFamilia' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.NomFamiliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.CodMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodMarca' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.CodMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomMarca() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.NomMarcaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomMarca' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.NomMarcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.NProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NProveedor' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.NProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.NomProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomProveedor' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.NomProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorUnitario() As Double
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.ValorUnitarioColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ValorUnitario' de la tabla 'ListaArticulos' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.ValorUnitarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodPropio() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos.CodPropioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodPropio' de la tabla 'ListaArticulos' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos.CodPropioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodArticuloNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.CodArticuloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodArticuloNull()
            Me(Me.tableListaArticulos.CodArticuloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNombreNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.NombreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNombreNull()
            Me(Me.tableListaArticulos.NombreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAlmacenNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.AlmacenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAlmacenNull()
            Me(Me.tableListaArticulos.AlmacenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCantidadNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.CantidadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCantidadNull()
            Me(Me.tableListaArticulos.CantidadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.ValorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorNull()
            Me(Me.tableListaArticulos.ValorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRefFabNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.RefFabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRefFabNull()
            Me(Me.tableListaArticulos.RefFabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.CodFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodFamiliaNull()
            Me(Me.tableListaArticulos.CodFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomFamiliaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.NomFamiliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomFamiliaNull()
            Me(Me.tableListaArticulos.NomFamiliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodMarcaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.CodMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodMarcaNull()
            Me(Me.tableListaArticulos.CodMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomMarcaNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.NomMarcaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomMarcaNull()
            Me(Me.tableListaArticulos.NomMarcaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNProveedorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.NProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNProveedorNull()
            Me(Me.tableListaArticulos.NProveedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomProveedorNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.NomProveedorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomProveedorNull()
            Me(Me.tableListaArticulos.NomProveedorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorUnitarioNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.ValorUnitarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorUnitarioNull()
            Me(Me.tableListaArticulos.ValorUnitarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodPropioNull() As Boolean
            Return Me.IsNull(Me.tableListaArticulos.CodPropioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodPropioNull()
            Me(Me.tableListaArticulos.CodPropioColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ListaArticulos2Row
        Inherits Global.System.Data.DataRow
        
        Private tableListaArticulos2 As ListaArticulos2DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableListaArticulos2 = CType(Me.Table,ListaArticulos2DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.CodArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodArticulo' de la tabla 'ListaArticulos2' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.CodArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nombre() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.NombreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nombre' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.NombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Almacen() As String
            Get
                Try 
                    Return CType(Me(Me.tableListaArticulos2.AlmacenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Almacen' de la tabla 'ListaArticulos2' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListaArticulos2.AlmacenColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
