Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Runtime.CompilerServices

' Comunicaciones con el servidor central y con otros terminales. La prueba arranca un segundo sustituto
' de SQL Server (otro puerto, su propia carpeta, el esquema del instalador) que hace de servidor central
' y de terminal '02'; Configuracion y lstTerminales lo nombran como "127.0.0.1,<puerto>".
Public Class ServidorRemoto
    Implements IDisposable

    Public Const Direccion As String = "127.0.0.1,14339"
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath, "RemotoTests")
    Private ReadOnly Proceso As Process

    Public Sub New()
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        IO.Directory.CreateDirectory(Carpeta)
        Proceso = Process.Start(New ProcessStartInfo("sh", RutaRunSh() & " " & Carpeta & " 14339") With {.UseShellExecute = False})
        For i As Integer = 1 To 60
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", 14339)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(1000)
            End Try
        Next
        Ejecutar("CREATE DATABASE TPVStandar", "master")
        Using r As New IO.StreamReader(GetType(BDAplicacion.Installer).Assembly.GetManifestResourceStream("BDAplicacion.BDAplicacion.sql"))
            Ejecutar(r.ReadToEnd)
        End Using
        Ejecutar("INSERT INTO Terminal (Codigo, Descripcion) VALUES ('02', 'TERMINAL 2')")
    End Sub

    Private Shared Function RutaRunSh(<CallerFilePath> Optional ByVal Fuente As String = "") As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetDirectoryName(Fuente)), "stubs", "SqlServer", "run.sh")
    End Function

    Public Shared Function Ejecutar(ByVal sql As String, Optional ByVal Base As String = "TPVStandar") As DataTable
        Dim t As New DataTable
        Using a As New SqlDataAdapter(sql, "data source=" & Direccion & ";user id=sa;pwd=x;initial catalog=" & Base)
            a.Fill(t)
        End Using
        Return t
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        Proceso.Kill()
        Proceso.WaitForExit()
        IO.Directory.Delete(Carpeta, True)
    End Sub
End Class

Public Class RemotoTests
    Implements IClassFixture(Of ServidorRemoto), IDisposable

    Private ReadOnly NTicket As String = "T" & Format(Now, "yy") & "01" & "99390001"
    Private ReadOnly Abiertas As New List(Of Form)

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        TPV.Comun.CadenaConexion = TPV.Comun.Conexion.ConnectionString
        TPV.Comun.CodigoTerminal = "01"
        Borrar()
        Local("INSERT INTO Configuracion (ActuTermRemoto, Servidor, BaseDatos, Usuario, Pass, DescargaManual) VALUES (1, '" & ServidorRemoto.Direccion & "', 'TPVStandar', 'sa', 'x', 1)")
        Local("INSERT INTO lstTerminales (NTerminal, DireccionIP, Descripcion, ProvTerm) VALUES ('02', '" & ServidorRemoto.Direccion & "', 'TERMINAL 2', '99390')")
        AddHandler Application.Idle, AddressOf Contestar
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Contestar
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
    End Sub

    Private Sub Borrar()
        Local("DELETE FROM Configuracion WHERE BaseDatos='TPVStandar'")
        Local("DELETE FROM lstTerminales WHERE NTerminal='02'")
        Local("DELETE FROM CabTicket WHERE NTicket LIKE 'T__0_9939%'")
        Local("DELETE FROM Tickets WHERE NTicket LIKE 'T__0_9939%'")
        Local("DELETE FROM Albaranes WHERE CodProveedor='99390'")
        For Each t As String In {"AlbaranesLineas", "Stock", "Articulos", "CodigosBarrasT"}
            Local("DELETE FROM " & t & " WHERE CodArticulo='R99390'")
        Next
    End Sub

    Private Shared Function Local(ByVal sql As String) As DataTable
        Dim t As New DataTable
        Using a As New SqlDataAdapter(sql, TPV.Comun.CadenaConexion)
            a.Fill(t)
        End Using
        Return t
    End Function

    ' Los MsgBox del programa (MessageBoxForm en Mono) se contestan Sí.
    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.GetType.Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Yes
        Next
    End Sub

    ' Un ticket vendido en este terminal llega al servidor con su línea, y el stock del artículo con
    ' el código de este terminal, en la siguiente vuelta del hilo de envío.
    <Fact>
    Public Sub ElHiloDeEnvioSubeLosTicketsNuevosAlServidor()
        Local("INSERT INTO CabTicket (NTicket, Fecha_Hora, Total, Pago, Estado, Modificado) VALUES ('" & NTicket & "', GETDATE(), 12, 1, 'C', 0)")
        Local("INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, CodArticulo, CodAlmacen, GrupoTallas, Talla) VALUES ('" & NTicket & "', '1', 2, 'CAMISA', 6, 'R99390', '01', '', '')")
        Local("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, GrupoTallas, Talla) VALUES ('R99390', '01', 3, '', '')")
        Local("INSERT INTO Movimientos (Operacion, Ticket, Concepto, Fecha, Saldo, CodTerminal) VALUES ('1', 'X', 'PRUEBA REMOTO', GETDATE(), 5, '01')")
        Local("INSERT INTO Facturas (Codigo, Cliente, Fecha, Total) VALUES ('A2601993', '1', GETDATE(), 7)")
        Local("INSERT INTO DetalleFacturas (Codigo, Indice, Cantidad, CodArticulo, Talla) VALUES ('A2601993', 1, 1, 'R99390', '')")
        Dim Hilo As New Threading.Thread(AddressOf TPV.HiloEnvioDatos.EnvioNuevosDatos)
        Hilo.IsBackground = True
        Hilo.Start()
        Dim Lineas As DataTable = Nothing
        For i As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            Lineas = ServidorRemoto.Ejecutar("SELECT Cantidad FROM Tickets WHERE NTicket='" & NTicket & "'")
            If Lineas.Rows.Count > 0 Then Exit For
        Next
        Threading.Thread.Sleep(3000)
        Hilo.Abort()
        For Each t In {"Movimientos", "Facturas", "DetalleFacturas", "CabTicket", "Tickets", "Stock"}
            Console.WriteLine(t & ": " & ServidorRemoto.Ejecutar("SELECT COUNT(*) FROM " & t).Rows(0)(0))
        Next
        Console.WriteLine(ServidorRemoto.Ejecutar("SELECT Fila FROM Movimientos").Rows(0)(0))
        Local("DELETE FROM Movimientos WHERE Concepto='PRUEBA REMOTO'")
        Local("DELETE FROM Facturas WHERE Codigo='A2601993'")
        Local("DELETE FROM DetalleFacturas WHERE Codigo='A2601993'")
        Assert.Equal(2.0, CDbl(Lineas.Rows(0)(0)))
        Assert.Equal(12.0, CDbl(ServidorRemoto.Ejecutar("SELECT Total FROM CabTicket WHERE NTicket='" & NTicket & "'").Rows(0)(0)))
        Assert.Equal(3.0, CDbl(ServidorRemoto.Ejecutar("SELECT Cantidad FROM Stock WHERE CodArticulo='R99390' AND CodTerminal='01'").Rows(0)(0)))
    End Sub
End Class
