' Stands in for Jet, the Access database engine, reached through System.Data.OleDb: OleDbConnection and OleDbCommand as
' dlgGenerarWEB uses them. The connection string's Data source names the file, which holds a DataSet's XML with its
' schema: Open reads it, ExecuteNonQuery runs DELETE FROM <table> and INSERT INTO <table> (<columns>) VALUES ('<text>', ...)
' on it, Close writes it back. Linked into TPV.vbproj, so that these types take the place of System.Data's.
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection

        Public Property ConnectionString As String
        Friend Datos As DataSet

        ' The value of Data source in the connection string.
        Private Function Fichero() As String
            Return Regex.Match(ConnectionString, "(?:^|;)\s*Data source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim
        End Function

        Public Sub Open()
            If Not IO.File.Exists(Fichero()) Then Throw New IO.FileNotFoundException("Could not find file '" & Fichero() & "'.", Fichero())
            Datos = New DataSet
            Datos.ReadXml(Fichero(), XmlReadMode.ReadSchema)
        End Sub

        Public Sub Close()
            If Datos Is Nothing Then Exit Sub
            Datos.WriteXml(Fichero(), XmlWriteMode.WriteSchema)
            Datos = Nothing
        End Sub
    End Class

    Friend Class OleDbCommand

        Public Property CommandText As String
        Private ReadOnly Conexion As OleDbConnection

        Public Sub New(ByVal Texto As String, ByVal Conexion As OleDbConnection)
            CommandText = Texto
            Me.Conexion = Conexion
        End Sub

        ''' <summary>Runs the statement on the open connection's DataSet; returns the rows deleted or inserted.</summary>
        Public Function ExecuteNonQuery() As Integer
            Dim Borrar As Match = Regex.Match(CommandText, "^\s*DELETE\s+FROM\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            Dim Insertar As Match = Regex.Match(CommandText, "^\s*INSERT\s+INTO\s+(\w+)\s*\(([\w\s,]*)\)\s*VALUES\s*\(\s*('(?:[^']|'')*'(?:\s*,\s*'(?:[^']|'')*')*)\s*\)\s*$", RegexOptions.IgnoreCase)
            If Not Borrar.Success And Not Insertar.Success Then Throw New InvalidOperationException("The Jet stand-in runs only DELETE FROM <table> and INSERT INTO <table> (<columns>) VALUES ('<text>', ...): " & CommandText)
            Dim Nombre As String = If(Borrar.Success, Borrar, Insertar).Groups(1).Value
            If Not Conexion.Datos.Tables.Contains(Nombre) Then Throw New InvalidOperationException("The Microsoft Jet database engine cannot find the input table or query '" & Nombre & "'.")
            Dim Tabla As DataTable = Conexion.Datos.Tables(Nombre)
            If Borrar.Success Then
                Dim Filas As Integer = Tabla.Rows.Count
                Tabla.Rows.Clear()
                Return Filas
            End If
            Dim Columnas() As String = Insertar.Groups(2).Value.Split(","c)
            Dim Valores As MatchCollection = Regex.Matches(Insertar.Groups(3).Value, "'((?:[^']|'')*)'")
            If Columnas.Length <> Valores.Count Then Throw New InvalidOperationException("Number of query values and destination fields are not the same.")
            Dim Fila As DataRow = Tabla.NewRow
            For i As Integer = 0 To Columnas.Length - 1
                If Not Tabla.Columns.Contains(Columnas(i).Trim) Then Throw New InvalidOperationException("The INSERT INTO statement contains the following unknown field name: '" & Columnas(i).Trim & "'.")
                Fila(Columnas(i).Trim) = Valores(i).Groups(1).Value.Replace("''", "'")
            Next
            Tabla.Rows.Add(Fila)
            Return 1
        End Function
    End Class

End Namespace
