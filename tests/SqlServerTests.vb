Imports System.Data.SqlClient

' El SQL del programa, con sus propias llamadas (Comun.Conexion, ConsultaSQL, EjecutaSQL, SqlDataAdapter,
' SqlCommandBuilder, SqlTransaction), contra el sustituto de SQL Server (./tpv test lo arranca) por la cadena de
' conexión del programa, la de su instancia con nombre.
Public Class SqlServerTests
    Implements IDisposable

    ''' <summary>
    ''' The program's own connection object is held here; the transaction and parameter tests open
    ''' and close it themselves, and an already open SqlConnection cannot be opened again, so every
    ''' test that opens it must close it before the next one does.
    ''' </summary>
    Private ReadOnly Conexion As SqlConnection = TPV.Comun.Conexion
    ''' <summary>
    ''' Name of the second database; joined as "BD2..Facturas", it gives a database-qualified table
    ''' name on the same server.
    ''' </summary>
    Private ReadOnly BD2 As String = TPV.Comun.DataBaseTPV2
    ''' <summary>
    ''' The terminal code in force before the constructor replaces it with "S9"; Dispose puts it
    ''' back.
    ''' </summary>
    Private ReadOnly Terminal As String = TPV.Comun.CodigoTerminal

    Public Sub New()
        Preparar()
        ' With terminal "S9", rows written by Comun.Movimientos carry CodTerminal 'S9', which
        ' Limpiar and the queries filter on.
        TPV.Comun.CodigoTerminal = "S9"
        ' Cleaning before the test as well as in Dispose removes rows left by a run that stopped
        ' before Dispose.
        Limpiar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Limpiar()
        TPV.Comun.CodigoTerminal = Terminal
    End Sub

    ''' <summary>
    ''' Each DELETE matches only this class's markers (terminal S9, invoice codes starting Z2699,
    ''' article Ñ99999, tickets T26S9, client S9999, treatment S9), so other data in the databases
    ''' is untouched.
    ''' </summary>
    Private Sub Limpiar()
        EjecutaSQL("DELETE FROM Movimientos WHERE CodTerminal='S9'", True)
        EjecutaSQL("DELETE FROM Facturas WHERE Codigo LIKE 'Z2699%'", True)
        ' The copy of Facturas in the second database also needs clearing, because the archiving
        ' and backup tests write there.
        EjecutaSQL("DELETE FROM " & BD2 & "..Facturas WHERE " & BD2 & "..Facturas.Codigo LIKE 'Z2699%'", True)
        EjecutaSQL("DELETE FROM ImagenesArt WHERE CodArticulo='Ñ99999'", True)
        EjecutaSQL("DELETE FROM CabTicket WHERE NTicket LIKE 'T26S9%'", True)
        EjecutaSQL("DELETE FROM Tickets WHERE NTicket LIKE 'T26S9%'", True)
        EjecutaSQL("DELETE FROM HistorialClientes WHERE NCliente='S9999'", True)
        EjecutaSQL("DELETE FROM Tratamientos WHERE cdTratamiento='S9'", True)
    End Sub

    ''' <summary>
    ''' Returns the first table ConsultaSQL filled; the caller depends on the query producing at
    ''' least one result set, otherwise Tables(0) fails.
    ''' </summary>
    Private Function Consulta(ByVal SQL As String) As DataTable
        Dim Datos As New DataSet
        ConsultaSQL(SQL, Datos)
        Return Datos.Tables(0)
    End Function

    ' Comun.Movimientos escribe la fecha dd/MM/yyyy HH:mm:ss; los listados la buscan entre fechas dd/MM/yy.
    <Fact>
    Public Sub LasFechasDiaMesAñoSeLeenComoConUnUsuarioEspañol()
        ' The movement keeps seconds (10:30:05); the assert below compares the full value, so any
        ' truncation of the time fails the test.
        TPV.Comun.Movimientos(New Date(2026, 12, 25, 10, 30, 5), "9", "S9", "Prueba")
        ' The upper bound is the literal '26/12/26', which is 26 December 2026 only if the server
        ' reads day-month-year; ORDER BY Fila DESC takes the newest matching movement.
        Dim Tabla As DataTable = Consulta("SELECT TOP 1 ISNULL(Fecha,'01/01/00') FROM Movimientos WHERE Operacion='9' AND Fecha BETWEEN '" &
                                          SqlFecha(New Date(2026, 12, 25)) & "' AND '26/12/26' ORDER BY Fila DESC")
        Assert.Equal(New Date(2026, 12, 25, 10, 30, 5), Tabla.Rows(0)(0))
    End Sub

    ' frmFacturar.Archivar: la factura pasa a TPVStandar2 (DB..Tabla) dentro de una SqlTransaction.
    <Fact>
    Public Sub ArchivarUnaFacturaSoloLaMueveSiLaTransaccionTermina()
        ' Total is sent as the text ' 12.5', with a leading space and a point, so the server's own
        ' conversion turns it into the number.
        EjecutaSQL("INSERT INTO Facturas (Codigo,Cliente,Fecha,Total) VALUES ('Z2699000001','00001','25/12/26',' 12.5')", True)
        ' The False pass must run first: the rollback leaves the invoice in the main base for the
        ' True pass to move; in the opposite order the second pass would copy zero rows and the
        ' assert of 1 would fail.
        For Each Confirmar As Boolean In {False, True}
            Conexion.Open()
            Dim Trans As SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            Dim Comando As SqlCommand = Conexion.CreateCommand()
            ' A command on a connection with a pending local transaction only runs if it is
            ' enlisted through Transaction; otherwise SqlClient throws.
            Comando.Transaction = Trans
            Comando.Parameters.AddWithValue("@Codigo", "Z2699000001")
            ' SELECT * into the other base only works while both Facturas tables have the same
            ' columns in the same order.
            Comando.CommandText = "INSERT INTO " & BD2 & "..Facturas SELECT * From Facturas WHERE Facturas.Codigo=@Codigo"
            Assert.Equal(1, Comando.ExecuteNonQuery())
            Comando.CommandText = "DELETE FROM Facturas WHERE Codigo=@Codigo"
            Comando.ExecuteNonQuery()
            If Confirmar Then Trans.Commit() Else Trans.Rollback("Transaccion")
            ' The connection is closed before the check so the next loop pass can open it again.
            Conexion.Close()
            ' The UNION tags each row with where it was found: '1' for the main base, '2' for the
            ' second; one row means the invoice is in exactly one place (after rollback '1', after
            ' commit '2').
            Dim Tabla As DataTable = Consulta("SELECT Codigo,'1' AS Base FROM Facturas WHERE Codigo='Z2699000001' UNION SELECT " & BD2 & "..Facturas.Codigo,'2' FROM " &
                                              BD2 & "..Facturas WHERE LEFT(" & BD2 & "..Facturas.Codigo,5)='Z2699' Order By Facturas.Codigo")
            Assert.Equal(1, Tabla.Rows.Count)
            Assert.Equal(If(Confirmar, "2", "1"), Tabla.Rows(0)("Base"))
        Next
    End Sub

    ' dlgComRemoto: la imagen va como parámetro Image y el código como Char(6).
    <Fact>
    Public Sub LosParametrosLleganConSuTipo()
        ' The bytes include 0, 254 and 255, so the round trip covers both ends of the byte range.
        Dim Imagen As Byte() = {0, 1, 2, 255, 254}
        Dim Comando As New SqlCommand("INSERT INTO ImagenesArt (CodArticulo,Imagen) VALUES (@CodArticulo,@Imagen)", Conexion)
        ' 'Ñ99999' is exactly six characters, so the Char(6) value needs no padding and reads back
        ' equal.
        Dim ArtCode As New SqlParameter("@CodArticulo", SqlDbType.Char, 6), ArtImg As New SqlParameter("@Imagen", SqlDbType.Image)
        ArtImg.Value = Imagen
        ArtCode.Value = "Ñ99999"
        ' The parameters go in in a different order from their placeholders; SqlClient binds them
        ' by name, so the insert still matches.
        Comando.Parameters.Add(ArtImg)
        Comando.Parameters.Add(ArtCode)
        Conexion.Open()
        Comando.ExecuteNonQuery()
        Conexion.Close()
        Dim Datos As New DataSet
        ConsultaSQL("SELECT CodArticulo,Imagen FROM ImagenesArt WHERE CodArticulo=@p0", Datos, New SqlParameter("@p0", "Ñ99999"))
        Assert.Equal(Imagen, CType(Datos.Tables(0).Rows(0)("Imagen"), Byte()))
    End Sub

    ' HiloEnviodatos: las filas leídas se marcan añadidas y el SqlCommandBuilder del adaptador las inserta; la
    ' columna IDENTITY (Movimientos.Fila) la pone el servidor.
    <Fact>
    Public Sub ElCommandBuilderInsertaLasFilasLeidasSinLaIdentidad()
        TPV.Comun.Movimientos(Now, "9", "S9", "Copia")
        Dim Datos As DataTable = Consulta("SELECT * FROM Movimientos WHERE CodTerminal='S9'")
        Dim Fila As Integer = Datos.Rows(0)("Fila")
        ' SetAdded turns the unchanged row read from the server into an added row, so Update sends
        ' an INSERT for it instead of ignoring it.
        Datos.Rows(0).SetAdded()
        ' The original is deleted so the only 'S9' row left afterwards is the one the adapter
        ' inserts.
        EjecutaSQL("DELETE FROM Movimientos WHERE CodTerminal='S9'", True)
        Dim Adaptador As New SqlDataAdapter("SELECT * FROM Movimientos", Conexion)
        ' The builder derives the INSERT from the schema of "SELECT * FROM Movimientos"; the
        ' identity column Fila is left out, so the server assigns a new value.
        Dim Constructor As New SqlCommandBuilder
        Constructor.DataAdapter = Adaptador
        Adaptador.InsertCommand = Constructor.GetInsertCommand
        Adaptador.Update(Datos)
        Dim Copia As DataTable = Consulta("SELECT Fila,Concepto FROM Movimientos WHERE CodTerminal='S9'")
        Assert.Equal("Copia", Copia.Rows(0)("Concepto"))
        ' The inserted copy gets a new identity greater than the one it was read with, which shows
        ' Fila was not sent.
        Assert.True(Copia.Rows(0)("Fila") > Fila)
    End Sub

    ' Form1.ComprobarBD: una base sin la tabla ActualizacionDB da una SqlException.
    <Fact>
    Public Sub UnErrorDelServidorEsUnaSqlException()
        ' A case-insensitive replace points the catalog at Master, which has no ActualizacionDB
        ' table; it only matches if the string holds "initial catalog=" followed directly by the
        ' base name.
        Dim Master As New SqlConnection(Replace(Conexion.ConnectionString, "initial catalog=" & TPV.Comun.DataBaseTPV, "initial catalog=Master", Compare:=CompareMethod.Text))
        Dim Error1 As SqlException = Assert.Throws(Of SqlException)(Sub() ConsultaSQL("SELECT Version FROM ActualizacionDB", New DataSet, Master, True))
        ' 208 is SQL Server's error number for an invalid object name.
        Assert.Equal(208, Error1.Number)
    End Sub

    ' HiloEnviodatos: DELETE Tabla FROM Tabla LEFT OUTER JOIN ... borra solo las líneas cuya cabecera cumple el filtro.
    <Fact>
    Public Sub BorrarConJoinSoloBorraLasFilasQueCasan()
        ' Ticket 1's header is dated after the 20/12/2026 cutoff; ticket 2's header is before it;
        ' ticket 3 gets lines but no header.
        EjecutaSQL("INSERT INTO CabTicket (NTicket,Fecha_Hora,Modificado) VALUES ('T26S9000001','25/12/26 10:00',0)", True)
        EjecutaSQL("INSERT INTO CabTicket (NTicket,Fecha_Hora,Modificado) VALUES ('T26S9000002','01/12/26 10:00',0)", True)
        For Each NTicket As String In {"T26S9000001", "T26S9000002", "T26S9000003"}
            EjecutaSQL("INSERT INTO Tickets (NTicket,Indice) VALUES ('" & NTicket & "','01')", True)
        Next
        ' With the LEFT OUTER JOIN, ticket 3's header columns are NULL, so both conditions are
        ' unknown and it survives; ticket 1 matches the date, ticket 2 matches neither; 'T26S9'
        ' fits LIKE 'T__S9%'.
        EjecutaSQL("DELETE Tickets FROM Tickets left outer join Cabticket on Tickets.NTicket=CabTicket.Nticket WHERE (modificado=1 or cabTicket.Fecha_Hora >='" &
                   SqlFecha(New Date(2026, 12, 20), True) & "')  AND (LEFT(Tickets.NTicket,5) LIKE 'T__S9%')", True)
        Dim Tabla As DataTable = Consulta("SELECT NTicket FROM Tickets WHERE NTicket LIKE 'T26S9%' ORDER BY NTicket")
        Assert.Equal(2, Tabla.Rows.Count)
        Assert.Equal("T26S9000002", Tabla.Rows(0)(0))
        Assert.Equal("T26S9000003", Tabla.Rows(1)(0))
    End Sub

    ' frmClientes: UPDATE ... SET Tabla.Columna = ... FROM Tabla INNER JOIN ... cambia solo las filas del join.
    <Fact>
    Public Sub ActualizarConJoinSoloCambiaLasFilasQueCasan()
        ' The description is stored in upper case while the UPDATE compares 'prueba s9' in lower
        ' case, so the match relies on a case-insensitive collation.
        EjecutaSQL("INSERT INTO Tratamientos (cdTratamiento,Descripcion) VALUES ('S9','PRUEBA S9')", True)
        EjecutaSQL("INSERT INTO HistorialClientes (NCliente,NTratamiento,Comentario) VALUES ('S9999','S9','')", True)
        ' This line's treatment S8 has no Tratamientos row, so the INNER JOIN drops it and its
        ' comment must stay empty.
        EjecutaSQL("INSERT INTO HistorialClientes (NCliente,NTratamiento,Comentario) VALUES ('S9999','S8','')", True)
        EjecutaSQL("update historialclientes set  historialclientes.comentario = 'Nuevo'" &
                   " from historialclientes inner join tratamientos on HistorialClientes.ntratamiento=tratamientos.cdtratamiento " &
                   " where tratamientos.descripcion='prueba s9' and HistorialClientes.ncliente='S9999'", True)
        Dim Tabla As DataTable = Consulta("SELECT NTratamiento, Comentario FROM HistorialClientes WHERE NCliente='S9999' ORDER BY NTratamiento")
        ' Ordered by NTratamiento, S8 comes first (unchanged) and S9 second ("Nuevo").
        Assert.Equal("", Tabla.Rows(0)("Comentario"))
        Assert.Equal("Nuevo", Tabla.Rows(1)("Comentario"))
    End Sub

    ' dlgCopiasSeguridad: BACKUP a un archivo, RESTORE FILELISTONLY (LogicalName y Type) y RESTORE con MOVE.
    <Fact>
    Public Sub LaCopiaDeSeguridadSeRestaura()
        ' Now.Ticks makes the folder name unique per run.
        Dim Ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "CopiaSQL" & Now.Ticks)
        IO.Directory.CreateDirectory(Ruta)
        Dim Copia As String = Ruta & "\QuavoriaTPVCopia2.dat"
        ' WITH FORMAT writes a new media set, overwriting whatever the file held.
        EjecutaSQL("BACKUP DATABASE " & BD2 & " TO DISK ='" & Copia & "' WITH FORMAT", True)
        ' This row is added after the backup, so a working restore must make it disappear.
        EjecutaSQL("INSERT INTO " & BD2 & "..Facturas (Codigo) VALUES ('Z2699000009')", True)
        Dim Ds As New DataSet, Dato As String = "", Log As String = ""
        ' FILELISTONLY returns one row per file in the backup; Type "D" is data and "L" is log,
        ' and their LogicalName values are what MOVE needs.
        ConsultaSQL("USE MASTER RESTORE FILELISTONLY FROM DISK ='" & Copia & "'", Ds)
        For Each Row As DataRow In Ds.Tables(0).Rows
            If Row("Type") = "D" Then
                Dato = Row("LogicalName")
            ElseIf Row("Type") = "L" Then
                Log = Row("LogicalName")
            End If
        Next
        ' Pooled connections to the second base are closed first, because RESTORE cannot replace a
        ' database that still has sessions open on it.
        SqlConnection.ClearAllPools()
        ' REPLACE overwrites the existing database; each MOVE places a logical file at a fixed
        ' path under C:\SQL\Data.
        EjecutaSQL("USE MASTER RESTORE DATABASE " & BD2 & " FROM DISK ='" & Copia & "' WITH REPLACE, MOVE '" & Dato & "' TO 'C:\SQL\Data\" & BD2 &
                   ".MDF', MOVE '" & Log & "' TO 'C:\SQL\Data\" & BD2 & ".LDF'", True)
        ' A non-empty Log shows FILELISTONLY returned a log row that the loop picked up.
        Assert.NotEqual("", Log)
        Assert.Equal(0, Consulta("SELECT * FROM " & BD2 & "..Facturas WHERE " & BD2 & "..Facturas.Codigo='Z2699000009'").Rows.Count)
        ' The folder is only removed when every assert passed; a failure leaves it in the temp
        ' path.
        IO.Directory.Delete(Ruta, True)
    End Sub
End Class
