Imports System.IO
Imports System.Linq
Imports System.Threading

' Los dispositivos, cada uno con su sustituto: el cajón (impresión en bruto por winspool: un archivo por trabajo en
' TPV_SPOOL), la impresora de etiquetas (Ezttnt: ídem), el visor y el lector PDA (puertos serie: seudoterminales de
' socat, lo del visor queda en un archivo y el lector lee de otro), la cámara y el correo (TPV_CORREO).
Public Class DispositivosTests
    Implements IDisposable

    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "tpv-dispositivos-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly TicketAntes As TPV.Comun.Tic = TPV.Comun.Ticket
    Private ReadOnly ImpresorasAntes As TPV.Comun.Impr = TPV.Comun.ImpresorasDef
    Private ReadOnly Socat As New List(Of Process)
    Private ReadOnly Limpieza As New List(Of String)
    Private Caja As TPV.frmTPV

    Public Sub New()
        Preparar()
        Directory.CreateDirectory(Carpeta)
        Environment.SetEnvironmentVariable("TPV_SPOOL", Carpeta)
        Environment.SetEnvironmentVariable("TPV_CORREO", Carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Caja IsNot Nothing Then Caja.Dispose()
        For Each p As Process In Socat
            p.Kill()
            p.WaitForExit()
        Next
        TPV.Comun.Ticket = TicketAntes
        TPV.Comun.ImpresorasDef = ImpresorasAntes
        For Each sql As String In Limpieza
            Ejecutar(sql)
        Next
        Directory.Delete(Carpeta, True)
    End Sub

    ' El puerto COMn es un seudoterminal de socat; su otro extremo es Otro (un archivo). -u: del puerto al archivo;
    ' -U: del archivo al puerto.
    Private Sub Puerto(ByVal n As Integer, ByVal Sentido As String, ByVal Otro As String)
        Dim Enlace As String = Path.Combine(Carpeta, "COM" & n)
        Socat.Add(Process.Start(New ProcessStartInfo("socat", Sentido & " pty,raw,echo=0,ignoreeof,link=" & Enlace & " OPEN:" & Otro & ",creat,append,ignoreeof") With {.UseShellExecute = False}))
        Environment.SetEnvironmentVariable("TPV_COM" & n, Enlace)
        Esperar(Function() File.Exists(Enlace))
    End Sub

    ' El artículo 999901 (código de barras 8400000000017) y la caja abierta con el lector PDA en COM2, que lee del archivo
    ' devuelto.
    Private Function LectorPDA() As String
        Limpieza.Add("DELETE FROM Articulos WHERE CodArticulo='999901'")
        Ejecutar(Limpieza(0))
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoBarras, PVP, PrecioActual, Impuestos, RecargoVenta) VALUES ('999901', 'ARTICULO PDA', '8400000000017', 2.5, 0, 16, 0)")
        Dim Pedidos As String = Path.Combine(Carpeta, "pda.txt")
        Puerto(2, "-U", Pedidos)
        TPV.Comun.Ticket.PDA = True
        TPV.Comun.Ticket.PuertoPDA = "COM2"
        Caja = New TPV.frmTPV
        Caja.Show()
        Return Pedidos
    End Function

    ' Una entrada de caja abre el cajón: sus códigos (los de fábrica, ESC p 0 50 250) van en bruto a la impresora
    ' de tickets, byte a byte.
    <Fact>
    Public Sub UnaEntradaDeCajaAbreElCajon()
        Limpieza.Add("DELETE FROM Movimientos WHERE Concepto='PRUEBA DE CAJON'")
        Ejecutar(Limpieza(0))
        TPV.Comun.Ticket.Cajon = True
        With TPV.Comun.Ticket
            .CodCajon1 = "27" : .CodCajon2 = "112" : .CodCajon3 = "0" : .CodCajon4 = "50" : .CodCajon5 = "250"
            .CodCajon6 = "255" : .CodCajon7 = "255" : .CodCajon8 = "255" : .CodCajon9 = "255" : .CodCajon10 = "0"
        End With
        TPV.Comun.ImpresorasDef.Tickets = "TICKETS"
        Using Movimiento As New TPV.frmMovimientos
            Movimiento.Show()
            Movimiento.txtMovimiento.Text = "PRUEBA DE CAJON"
            Movimiento.txtImporte.Text = "10"
            Movimiento.opEntrada.Checked = True
            Movimiento.Button1.PerformClick()
        End Using
        Dim Trabajo As String = Assert.Single(Directory.GetFiles(Path.Combine(Carpeta, "TICKETS")))
        Assert.Equal(New Byte() {27, 112, 0, 50, 250, 255, 255, 255, 255, 0}, File.ReadAllBytes(Trabajo))
    End Sub

    ' Una etiqueta en rollo: la plantilla va línea a línea a la impresora de etiquetas, con sus variables sustituidas
    ' y sin acentos.
    <Fact>
    Public Sub UnaEtiquetaVaALaImpresoraDeEtiquetas()
        Dim Plantilla As String = Path.Combine(Carpeta, "etiqueta.txt")
        File.WriteAllLines(Plantilla, {"N", "V00,A,NOMBRE", "V01,A,PVP", "A50,0,0,1,1,1,N,""^V00""", "A50,40,0,1,1,1,N,""^V01""", "P1"})
        TPV.Comun.ImpresorasDef.PuertoEtiq = "COM1"
        TPV.ImpresionEtiquetas.ImprimirEtiqueta("999901", "", "", "CAFÉ", "", "", "", "", "", "", "", "", "", "1,20", "", "", "", "", "", "", "", "", Plantilla, "")
        Dim Trabajo As String = Assert.Single(Directory.GetFiles(Path.Combine(Carpeta, "etiquetas")))
        Assert.Equal("N" & vbCr & "V00,A,NOMBRE" & vbCr & "V01,A,PVP" & vbCr & "A50,0,0,1,1,1,N,""CAFE""" & vbCr & "A50,40,0,1,1,1,N,""1,20""" & vbCr & "P1" & vbCr, File.ReadAllText(Trabajo))
    End Sub

    ' Con el visor puesto, cada línea del ticket sale en él (sin acentos) tras sus códigos de borrado.
    <Fact>
    Public Sub UnaLineaDelTicketSaleEnElVisor()
        Dim Visor As String = Path.Combine(Carpeta, "visor.txt")
        Puerto(1, "-u", Visor)
        With TPV.Comun.Ticket
            .Visor = True : .PuertoVisor = "COM1" : .Lin1Visor = False
            .BorrarVisor1 = "4" : .BorrarVisor2 = "1" : .BorrarVisor3 = "67" : .BorrarVisor4 = "49" : .BorrarVisor5 = "88" : .BorrarVisor6 = "23"
        End With
        Caja = New TPV.frmTPV
        Caja.Show()
        Caja.AñadirLinTicket("2", "CAFÉ CON LECHE", "1,20", "", "", "", "", "", 0, 0)
        Dim Esperado As String = Chr(4) & Chr(1) & "C1X" & Chr(23) & "CAFE CON LECHE      CAN:2    PVP:1,20   "
        Esperar(Function() File.ReadAllText(Visor).EndsWith(Esperado))
        Assert.EndsWith(Esperado, File.ReadAllText(Visor))
    End Sub

    ' Un pedido del lector PDA (registros de 20 caracteres de código de barras y 10 de cantidad, y "OK") añade su
    ' artículo al ticket.
    <Fact>
    Public Sub UnPedidoDelLectorPDAAñadeSuLinea()
        Dim Pedidos As String = LectorPDA()
        File.AppendAllText(Pedidos, "8400000000017".PadRight(20) & "3".PadRight(10) & "OK")
        Esperar(Function() Caja.lstTicket1.Rows.Count > 1)
        Assert.Equal("ARTICULO PDA", Caja.lstTicket1.Rows(0).Cells("cConcepto1").Value)
        Assert.Equal("3", CStr(Caja.lstTicket1.Rows(0).Cells("cCantidad1").Value))
    End Sub

    ' Un pedido del lector PDA con un registro a medias da el aviso de error; vuelto a transmitir, entra en el ticket.
    <Fact>
    Public Sub UnPedidoDelLectorPDAVueltoATransmitirEntra()
        Dim Pedidos As String = LectorPDA()
        ' Los avisos salen dentro de DoEvents, donde Mono no da Application.Idle: los contestan relojes (AlAbrirse); el
        ' segundo, que solo contesta un aviso de más, se suelta al acabar.
        Dim Avisos As Integer = 0, Hecho As Boolean = False
        For i As Integer = 1 To 2
            AlAbrirse(Function(f) Hecho OrElse (f.GetType.Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None),
                      Sub(m)
                          Avisos += 1
                          If Not Hecho Then m.DialogResult = DialogResult.OK
                      End Sub)
        Next
        File.AppendAllText(Pedidos, "8400000000017".PadRight(20) & "3OK")
        Esperar(Function() Avisos = 1)
        File.AppendAllText(Pedidos, "8400000000017".PadRight(20) & "3".PadRight(10) & "OK")
        Esperar(Function() Caja.lstTicket1.Rows.Count > 1)
        Hecho = True
        Esperar(Function() Avisos = 2)
        Assert.Equal("3", CStr(Caja.lstTicket1.Rows(0).Cells("cCantidad1").Value))
    End Sub

    ' Plano de mesas: la mesa nueva queda en edición (con su borde) y el doble clic, que cambia el estilo de su
    ' ventana, la saca de ella.
    <Fact>
    Public Sub ElDobleClicSacaLaMesaDeLaEdicion()
        Using Plano As New Form, Panel As New Panel
            Plano.Controls.Add(Panel)
            Plano.Show()
            Dim Mesa As New TPV.Mesa(New Point(10, 10), Panel, New TPV.ArrayMesas)
            Assert.Equal("Dejar de editar", Mesa.ctxMenu.Items("Editar").Text)
            Mesa.CambiarEstilo(Mesa.MesaFinal)
            Assert.Equal("Editar", Mesa.ctxMenu.Items("Editar").Text)
        End Using
    End Sub

    ' La foto de un cliente tomada con la cámara queda en la ficha.
    <Fact>
    Public Sub UnaFotoDeLaCamaraQuedaEnLaFicha()
        Using Foto As New TPV.dlgAñadirFotoCliente
            Foto.Show()
            AlAbrirse(Function(f) f.Text = "Capturar Imagen", Sub(Camara) CType(Camara, TPV.dlgWebCam).btnCapturar.PerformClick())
            Foto.btnCapturar.PerformClick()
            Assert.NotNull(Foto.Imagen1)
            Assert.NotNull(Foto.Imagen.Image)
        End Using
    End Sub

    ' Enviar un informe por correo: se exporta con el nombre que se pide y el mensaje lo lleva adjunto.
    <Fact>
    Public Sub UnInformeSeEnviaPorCorreo()
        Dim Datos As New DataTable("Ventas")
        Datos.Columns.Add("Total")
        Datos.Rows.Add("12,50")
        Dim Informe As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Informe.SetDataSource(Datos)
        Using Dialogo As New TPV.dlgImprimir
            Dialogo.Impresora.ReportSource = Informe
            Dialogo.Show()
            AlAbrirse(Function(f) f.Text = "Archivo adjunto",
                Sub(Pregunta)
                    Pregunta.Controls.OfType(Of TextBox)().First().Text = "Factura"
                    Pregunta.AcceptButton.PerformClick()
                End Sub)
            Dialogo.Button1.PerformClick()
        End Using
        Dim Mensaje As String = Assert.Single(Directory.GetDirectories(Carpeta))
        Assert.Contains("12,50", File.ReadAllText(Path.Combine(Mensaje, "Factura.pdf")))
        File.Delete(Path.GetTempPath() & "Factura.pdf")
    End Sub
End Class
