Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices

' Segundo sustituto de SQL Server (otro puerto, su propia carpeta, el esquema del instalador), que hace de
' servidor central y de terminal '02'. Configuracion y lstTerminales lo nombran como "127.0.0.1,<puerto>".
Public Class ServidorRemoto
    Implements IDisposable

    Public Const Direccion As String = "127.0.0.1,14339"
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath, "RemotoTests")
    Private ReadOnly Proceso As Process

    Public Sub New()
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        IO.Directory.CreateDirectory(Carpeta)
        Proceso = Process.Start(New ProcessStartInfo("sh", RunSh() & " " & Carpeta & " 14339") With {.UseShellExecute = False})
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

    Private Shared Function RunSh(<CallerFilePath> Optional ByVal Fuente As String = "") As String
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

' Envío al servidor central, recepción de albaranes desde él y comunicación con otro terminal, por el
' código del programa, contra los dos sustitutos. Configuracion se guarda y se repone al terminar.
Public Class RemotoTests
    Implements IClassFixture(Of ServidorRemoto), IDisposable

    Private ReadOnly Configuracion As Action
    Private ReadOnly Abiertas As New List(Of Form)

    Public Sub New()
        Preparar()
        TPV.Comun.CodigoTerminal = "01"
        Configuracion = TablaComoEsta("Configuracion")
        Borrar()
        Ejecutar("INSERT INTO Configuracion (ActuTermRemoto, Servidor, BaseDatos, Usuario, Pass, DescargaManual) VALUES (1, '" & ServidorRemoto.Direccion & "', 'TPVStandar', 'sa', 'x', 1)")
        Ejecutar("INSERT INTO lstTerminales (NTerminal, DireccionIP, Descripcion, ProvTerm) VALUES ('02', '" & ServidorRemoto.Direccion & "', 'TERMINAL 2', '99390')")
        AddHandler Application.Idle, AddressOf Contestar
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Contestar
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
        Configuracion()
    End Sub

    Private Sub Borrar()
        Ejecutar("DELETE FROM Configuracion")
        Ejecutar("DELETE FROM lstTerminales WHERE NTerminal IN ('02', '03')")
        Ejecutar("DELETE FROM CabTicket WHERE NTicket LIKE 'T__0_9939%'")
        Ejecutar("DELETE FROM Tickets WHERE NTicket LIKE 'T__0_9939%'")
        Ejecutar("DELETE FROM Albaranes WHERE CodProveedor='99390'")
        Ejecutar("DELETE FROM Facturas WHERE Codigo LIKE 'A__0_99390'")
        Ejecutar("DELETE FROM DetalleFacturas WHERE Codigo LIKE 'A__0_99390'")
        Ejecutar("DELETE FROM Familias WHERE Codigo='9939'")
        Ejecutar("DELETE FROM Colores WHERE Codigo LIKE '993_'")
        For Each t As String In {"AlbaranesLineas", "Stock", "Articulos", "CodigosBarrasT"}
            Ejecutar("DELETE FROM " & t & " WHERE CodArticulo LIKE 'R9939_'")
        Next
    End Sub

    ' Los MsgBox del programa (MessageBoxForm en Mono) se contestan Sí.
    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.GetType.Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None Then
                f.DialogResult = DialogResult.Yes
                Exit For
            End If
        Next
    End Sub

    ' Un ticket vendido en este terminal llega al servidor con su línea, y el stock del artículo con
    ' el código de este terminal, en la primera vuelta del hilo de envío.
    <Fact>
    Public Sub ElHiloDeEnvioSubeLosTicketsNuevosAlServidor()
        Dim NTicket As String = "T" & Format(Now, "yy") & "01" & "99390001"
        Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Total, Pago, Estado, Modificado) VALUES ('" & NTicket & "', GETDATE(), 12, 1, 'C', 0)")
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, CodArticulo, CodAlmacen, GrupoTallas, Talla) VALUES ('" & NTicket & "', '1', 2, 'CAMISA', 6, 'R99390', '01', '', '')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, GrupoTallas, Talla) VALUES ('R99390', '01', 3, '', '')")
        Dim Hilo As New Threading.Thread(AddressOf TPV.HiloEnvioDatos.EnvioNuevosDatos)
        Hilo.IsBackground = True
        Hilo.Start()
        Dim Lineas As DataTable = Nothing
        For i As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            Lineas = ServidorRemoto.Ejecutar("SELECT Cantidad FROM Tickets WHERE NTicket='" & NTicket & "'")
            If Lineas.Rows.Count > 0 Then Exit For
        Next
        Hilo.Abort()

        Assert.Equal(2.0, CDbl(Lineas.Rows(0)(0)))
        Assert.Equal(12.0, CDbl(ServidorRemoto.Ejecutar("SELECT Total FROM CabTicket WHERE NTicket='" & NTicket & "'").Rows(0)(0)))
        Assert.Equal(3.0, CDbl(ServidorRemoto.Ejecutar("SELECT Cantidad FROM Stock WHERE CodArticulo='R99390' AND CodTerminal='01'").Rows(0)(0)))
    End Sub

    ' Un albarán que otro terminal mandó hoy por el servidor a este, importado desde la lista de
    ' albaranes remotos, queda aquí como albarán de entrada del proveedor del terminal, con su precio
    ' por unidad, el artículo traído del servidor y su stock; en el servidor queda marcado como
    ' traspasado con el código local.
    <Fact>
    Public Sub ImportarUnAlbaranRemotoLoDaDeEntradaConSuStock()
        Dim Codigo As String = Format(Now, "yy") & "99390"
        ServidorRemoto.Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99390', 'TIENDA 1')")
        ServidorRemoto.Ejecutar("INSERT INTO AlbaranesS (Codigo, Cliente, Transpaso, Fecha, AlbaranTerm, ProvTerm, CodTerminal, AlmTerm) VALUES ('" & Codigo & "', '99390', 0, GETDATE(), '', '99390', '01', '01')")
        ServidorRemoto.Ejecutar("INSERT INTO AlbaranesLineasS (CodAlbaran, CdLinea, CodArticulo, Cantidad, CodAlmacen, Precio, Importe, GrupoTallas, Talla) VALUES ('" & Codigo & "', 1, 'R99391', 4, '01', 2.5, 10, '', '')")
        ServidorRemoto.Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre) VALUES ('R99391', 'CAMISA REMOTA')")
        Dim Lista As New TPV.frmAlbaranesRemoto
        Abiertas.Add(Lista)
        Lista.Show()
        Lista.Tabla.Items(0).Selected = True
        PulsarBoton(Lista.BarraFacturar, 5)

        Dim Alb As DataTable = Leer("SELECT CodAlbaran, AlbaranProveedor FROM Albaranes WHERE CodProveedor='99390'")
        Assert.Equal(Codigo, Alb.Rows(0)("AlbaranProveedor"))
        Assert.Equal(2.5, CDbl(Leer("SELECT Importe FROM AlbaranesLineas WHERE Cantidad=4 AND CodAlbaran='" & Alb.Rows(0)("CodAlbaran") & "'").Rows(0)(0)))
        Assert.Equal(4.0, CDbl(Leer("SELECT Cantidad FROM Stock WHERE CodArticulo='R99391' AND CodAlmacen='01'").Rows(0)(0)))
        Assert.Equal("CAMISA REMOTA", Leer("SELECT Nombre FROM Articulos WHERE CodArticulo='R99391'").Rows(0)(0))
        Dim Remoto As DataRow = ServidorRemoto.Ejecutar("SELECT Transpaso, AlbaranTerm FROM AlbaranesS WHERE Codigo='" & Codigo & "'").Rows(0)
        Assert.True(CBool(Remoto("Transpaso")))
        Assert.Equal(Alb.Rows(0)("CodAlbaran"), Remoto("AlbaranTerm"))
        Assert.Empty(Lista.Tabla.Items)
    End Sub

    ' Un albarán remoto con un apóstrofo en las observaciones se importa desde la lista con ellas.
    <Fact>
    Public Sub ImportarUnAlbaranRemotoGuardaSusObservacionesConApostrofo()
        Dim Codigo As String = Format(Now, "yy") & "99392"
        ServidorRemoto.Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99391', 'TIENDA 2')")
        ServidorRemoto.Ejecutar("INSERT INTO AlbaranesS (Codigo, Cliente, Transpaso, Fecha, AlbaranTerm, ProvTerm, CodTerminal, AlmTerm, Observaciones) VALUES ('" & Codigo & "', '99391', 0, GETDATE(), '', '99390', '01', '01', 'ENTREGA EN L''ESCALA')")
        Dim Lista As New TPV.frmAlbaranesRemoto
        Abiertas.Add(Lista)
        Lista.Show()
        Lista.Tabla.Items(0).Selected = True
        PulsarBoton(Lista.BarraFacturar, 5)

        Assert.Equal("ENTREGA EN L'ESCALA", Leer("SELECT Observaciones FROM Albaranes WHERE AlbaranProveedor='" & Codigo & "'").Rows(0)(0))
    End Sub

    ' El hilo de recepción da de entrada, en su primera vuelta, un albarán que el servidor tiene para este
    ' terminal, con el apóstrofo de sus observaciones.
    <Fact>
    Public Sub ElHiloDeRecepcionTraeUnAlbaranConApostrofoEnLasObservaciones()
        Dim Codigo As String = Format(Now, "yy") & "99393"
        ServidorRemoto.Ejecutar("INSERT INTO AlbaranesS (Codigo, Cliente, Transpaso, Fecha, AlbaranTerm, ProvTerm, CodTerminal, AlmTerm, Observaciones) VALUES ('" & Codigo & "', '99391', 0, GETDATE(), '', '99390', '01', '01', 'PORTE D''ENTRADA')")
        Dim Hilo As New Threading.Thread(AddressOf TPV.HiloRecepcionDatos.RecepcionNuevosDatos)
        Hilo.IsBackground = True
        Hilo.Start()
        Dim Alb As DataTable = Nothing
        For i As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            Alb = Leer("SELECT Observaciones FROM Albaranes WHERE AlbaranProveedor='" & Codigo & "'")
            If Alb.Rows.Count > 0 Then Exit For
        Next
        Hilo.Abort()

        Assert.Equal("PORTE D'ENTRADA", Alb.Rows(0)(0))
    End Sub

    ' Con el terminal '02' elegido, Leer trae sus tickets nuevos a este terminal y le manda los
    ' artículos de aquí.
    <Fact>
    Public Sub ComunicacionConTerminalesLeeSusTicketsYLeEnviaLosArticulos()
        Dim NTicket As String = "T" & Format(Now, "yy") & "02" & "99390002"
        ServidorRemoto.Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Total, Pago, Estado) VALUES ('" & NTicket & "', GETDATE(), 8, 1, 'C')")
        ServidorRemoto.Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, CodArticulo) VALUES ('" & NTicket & "', '1', 1, 'GORRA', 8, 'R99393')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, PVP) VALUES ('R99392', 'CAMISA LOCAL', 6)")
        Dim Dialogo As New TPV.dlgComTerminales
        Abiertas.Add(Dialogo)
        Dialogo.Show()
        Dialogo.cmbTerminales.SelectedItem = "TERMINAL 2 - 02"
        Dialogo.ckTickets.Checked = True
        Dialogo.ckArticulos.Checked = True
        PulsarBoton(Dialogo.BarraTipo, 4)

        Assert.Equal(8.0, CDbl(Leer("SELECT Total FROM CabTicket WHERE NTicket='" & NTicket & "'").Rows(0)(0)))
        Assert.Equal("GORRA", Leer("SELECT Concepto FROM Tickets WHERE NTicket='" & NTicket & "'").Rows(0)(0))
        Assert.Equal("CAMISA LOCAL", ServidorRemoto.Ejecutar("SELECT Nombre FROM Articulos WHERE CodArticulo='R99392'").Rows(0)(0))
    End Sub

    ' Una factura del terminal '02' con apóstrofos en las observaciones y en el concepto llega entera.
    <Fact>
    Public Sub ComunicacionConTerminalesLeeSusFacturasConApostrofos()
        Dim Factura As String = "A" & Format(Now, "yy") & "02" & "99390"
        ServidorRemoto.Ejecutar("INSERT INTO Facturas (Codigo, Cliente, Fecha, Observaciones, Total) VALUES ('" & Factura & "', '99390', GETDATE(), 'ENTREGA EN L''ESCALA', 15)")
        ServidorRemoto.Ejecutar("INSERT INTO DetalleFacturas (Codigo, Indice, Cantidad, Concepto, Precio, Total) VALUES ('" & Factura & "', 1, 1, 'GORRA D''OR', 15, 15)")
        Dim Dialogo As New TPV.dlgComTerminales
        Abiertas.Add(Dialogo)
        Dialogo.Show()
        Dialogo.cmbTerminales.SelectedItem = "TERMINAL 2 - 02"
        Dialogo.ckFacturas.Checked = True
        PulsarBoton(Dialogo.BarraTipo, 4)

        Assert.Equal("ENTREGA EN L'ESCALA", Leer("SELECT Observaciones FROM Facturas WHERE Codigo='" & Factura & "'").Rows(0)(0))
        Assert.Equal("GORRA D'OR", Leer("SELECT Concepto FROM DetalleFacturas WHERE Codigo='" & Factura & "'").Rows(0)(0))
    End Sub

    ' Leer del servidor remoto los tickets y las facturas de los terminales '02' y '03' trae el ticket que
    ' cada uno modificó en el servidor, aunque el otro se leyera antes, y las facturas de los dos; las de
    ' este terminal, que el servidor no tiene, se quedan.
    <Fact>
    Public Sub ComunicacionConElServidorTraeLoModificadoDeCadaTerminalYDejaLasFacturasPropias()
        Ejecutar("INSERT INTO lstTerminales (NTerminal, DireccionIP, Descripcion, ProvTerm) VALUES ('03', '" & ServidorRemoto.Direccion & "', 'TERMINAL 3', '99391')")
        For Each t As String In {"02", "03"}
            Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Total, Pago, Estado, Modificado) VALUES ('T" & Format(Now, "yy") & t & "99390005', DATEADD(day, -1, GETDATE()), 5, 1, 'C', 0), ('T" & Format(Now, "yy") & t & "99390006', GETDATE(), 6, 1, 'C', 0)")
            ServidorRemoto.Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Total, Pago, Estado, Modificado) VALUES ('T" & Format(Now, "yy") & t & "99390005', DATEADD(day, -1, GETDATE()), 9, 1, 'C', 1)")
        Next
        ServidorRemoto.Ejecutar("INSERT INTO Facturas (Codigo, Fecha, Total) VALUES ('A" & Format(Now, "yy") & "0399390', GETDATE(), 30)")
        Ejecutar("INSERT INTO Facturas (Codigo, Fecha, Total) VALUES ('A" & Format(Now, "yy") & "0199390', GETDATE(), 20)")
        Dim Dialogo As New TPV.dlgComRemoto
        Abiertas.Add(Dialogo)
        Dialogo.Show()
        Dialogo.ckTickets.Checked = True
        Dialogo.ckFacturas.Checked = True
        PulsarBoton(Dialogo.BarraTipo, 4)

        Assert.Equal({9.0, 9.0}, Leer("SELECT Total FROM CabTicket WHERE NTicket LIKE 'T__0_99390005' ORDER BY NTicket").Rows.Cast(Of DataRow).Select(Function(f) CDbl(f(0))))
        Assert.Equal(30.0, CDbl(Leer("SELECT Total FROM Facturas WHERE Codigo LIKE 'A__0399390'").Rows(0)(0)))
        Assert.Equal(20.0, CDbl(Leer("SELECT Total FROM Facturas WHERE Codigo LIKE 'A__0199390'").Rows(0)(0)))
    End Sub

    ' Leer los artículos de un servidor cuya tabla de colores no tiene la descripción (de otra versión de
    ' la base) no deja vacía la de aquí: los colores de este terminal siguen.
    <Fact>
    Public Sub ComunicacionConElServidorNoVaciaLaTablaQueNoPuedeTraer()
        Ejecutar("INSERT INTO Colores (Codigo, GrupoColores, Descripcion) VALUES ('9939', '99', 'ROJO')")
        ServidorRemoto.Ejecutar("ALTER TABLE Colores DROP COLUMN Descripcion")
        ServidorRemoto.Ejecutar("INSERT INTO Colores (Codigo, GrupoColores) VALUES ('9938', '99')")
        Dim Dialogo As New TPV.dlgComRemoto
        Abiertas.Add(Dialogo)
        Dialogo.Show()
        Dialogo.ckLeerArticulos.Checked = True
        PulsarBoton(Dialogo.BarraTipo, 4)
        ServidorRemoto.Ejecutar("DELETE FROM Colores")
        ServidorRemoto.Ejecutar("ALTER TABLE Colores ADD Descripcion varchar(255)")

        Assert.Equal("ROJO", Leer("SELECT Descripcion FROM Colores WHERE Codigo='9939'").Rows(0)(0))
    End Sub

    ' Actualizar el servidor remoto con una familia elegida le manda la familia y sus artículos.
    <Fact>
    Public Sub ComunicacionConElServidorLeEnviaLaFamiliaElegida()
        Ejecutar("INSERT INTO Familias (Codigo, Familia) VALUES ('9939', 'FAMILIA REMOTA')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoFam) VALUES ('R99394', 'CAMISA DE FAMILIA', '9939')")
        Dim Dialogo As New TPV.dlgComRemoto
        Abiertas.Add(Dialogo)
        Dialogo.Show()
        Dialogo.ckArticulos.Checked = True
        Dialogo.cbFamilias.SelectedItem = "9939 - FAMILIA REMOTA"
        PulsarBoton(Dialogo.BarraTipo, 4)

        Assert.Equal("CAMISA DE FAMILIA", ServidorRemoto.Ejecutar("SELECT Nombre FROM Articulos WHERE CodArticulo='R99394'").Rows(0)(0))
        Assert.Equal("FAMILIA REMOTA", ServidorRemoto.Ejecutar("SELECT Familia FROM Familias WHERE Codigo='9939'").Rows(0)(0))
    End Sub

    ' Un albarán de traspaso al terminal '02' le lleva el artículo de la línea, con el apóstrofo de su
    ' nombre.
    <Fact>
    Public Sub ElTraspasoAlTerminalLeLlevaElArticuloConApostrofo()
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, PVP, FechaAlta) VALUES ('R99395', 'CAMISA D''OR', 6, GETDATE())")
        Dim Albaran As New TPV.dlgAlbaran
        Abiertas.Add(Albaran)
        Albaran.Tabla.Items.Add(New ListViewItem({"", "2", "CAMISA D'OR", "", "6", "12", "R99395", "", "01", "", "", "0", "0"}))
        Try
            Assert.True(CBool(GetType(TPV.dlgAlbaran).GetMethod("TranspasarAlbaranRemoto", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Albaran, {"02"})))
            Assert.Equal("CAMISA D'OR", ServidorRemoto.Ejecutar("SELECT Nombre FROM Articulos WHERE CodArticulo='R99395'").Rows(0)(0))
        Finally
            ServidorRemoto.Ejecutar("DELETE FROM AlbaranesS WHERE Codigo IN (SELECT CodAlbaran FROM AlbaranesLineasS WHERE CodArticulo='R99395')")
            ServidorRemoto.Ejecutar("DELETE FROM AlbaranesLineasS WHERE CodArticulo='R99395'")
        End Try
    End Sub
End Class
