' Main start window. On load it stops a third copy of the program, reads the license, tests the
' SQL connection and the database version, and copies the terminal, warehouse, ticket, printer,
' decimal and configuration settings from the registry and database into shared module fields. For
' the first running copy only, it then starts the background send and receive threads, or a timer
' that checks a remote server for pending delivery notes. Button and menu handlers open modal
' dialogs, and the form hides itself while the sale or management window is open. On close,
' Closing asks for confirmation, and FormClosing aborts the threads and hides the tray icon only
' if the close was not cancelled.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Management
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports TPV.Descargar
Imports TPV.Comun
Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Both threads are created in Form1_Load but started only for the first instance. FormClosing
    ''' checks IsNothing because the load can end before they are assigned.
    ''' </summary>
    Dim HiloEnvio, HiloRecepcion As Threading.Thread

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' When the user answered No in Form1_Closing, Cancel is already True here, so the threads
        ' and the tray icon are left untouched.
        If e.Cancel Then
            Exit Sub
        End If
        If Not IsNothing(HiloEnvio) Then
            ' Abort is requested again and again until IsAlive turns False. A thread that was
            ' never started is not alive, so it skips the loop.
            While HiloEnvio.IsAlive
                HiloEnvio.Abort()
            End While
        End If
        If Not IsNothing(HiloRecepcion) Then
            While HiloRecepcion.IsAlive
                HiloRecepcion.Abort()
            End While
        End If
        ' The notification icon is hidden as the form closes, so no balloon icon stays in the
        ' tray.
        IconoAlb.Visible = False
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Counts every running process with this executable's name, this one included. A first
        ' copy sees 1. A third copy sees 3, shows the message and ends the program with End.
        Comun.NInstanciaAplicacion = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length
        If Comun.NInstanciaAplicacion > 2 Then
            MsgBox("El TPV está abierto ya dos veces.", MsgBoxStyle.Information)
            End
        End If

        ' The license is read first because it sets TipoVersionTPV and VersionTPV, and
        ' AdaptarVentanaVersion lays out the window from them. The title set on the next line is
        ' replaced by AdaptarVentanaVersion in every case.
        ComprobarLicencia()
        Me.Text = "APLICACIÓN DE TPV V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"
        If VersionDemostrativa = True Then
            Me.lblDemostrativa.Visible = True
        End If
        AdaptarVentanaVersion()
        ' ConexionSQL sets CadenaConexion and Comun.Conexion. ComprobarBD and every ConsultaSQL
        ' call below depend on them, so this order must be kept.
        ConexionSQL()
        ComprobarBD()


        ' The threads are only constructed here. Whether they start is decided near the end of
        ' this method, from the Configuracion table.
        HiloEnvio = New Threading.Thread(AddressOf HiloEnvioDatos.EnvioNuevosDatos)
        HiloRecepcion = New Threading.Thread(AddressOf HiloRecepcionDatos.RecepcionNuevosDatos)

        Dim Cad As String
        Dim ds As New DataSet
        Dim fila As DataRow

        ConsultaSQL("SELECT Codigo FROM Terminal", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            ' With several rows in Terminal, each pass overwrites CodigoTerminal, so the last
            ' row's code is kept. An empty table gives "".
            For Each fila In ds.Tables(0).Rows
                CodigoTerminal = ExtraeCampo(fila(0))
            Next
        Else
            CodigoTerminal = ""
        End If
        ' With no terminal code, both entry buttons stay disabled until mnConfiguracion_Click
        ' reads a code again and enables them.
        If CodigoTerminal = "" Then
            btnGestion.Enabled = False
            btnTPV.Enabled = False
            MsgBox("Este terminal no esta identificado" & vbCrLf & "Introduzca los datos básicos desde el menú Terminal -> Identificación del Terminal", MsgBoxStyle.Information)
        End If

        Dim reg As RegistryKey
        Dim Reg2 As RegistryKey
        Dim Reg3 As RegistryKey
        Dim reg4 As RegistryKey
        Dim i As Integer

        ' Each registry key is opened writable and created when missing, so GetValue always has a
        ' key to read. CodCajon falls back to "01" when no value is stored.
        Reg3 = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Cajon", True)
        If Reg3 Is Nothing Then
            Reg3 = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Cajon")
        End If
        If (Reg3 IsNot Nothing) Then
            CodigoCajon = CStr(Reg3.GetValue("CodCajon", "01"))
        End If
        Reg3.Close()

        reg4 = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\precioAuto", True)
        If reg4 Is Nothing Then
            reg4 = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\precioAuto")
        End If
        If (reg4 IsNot Nothing) Then
            ' An unset precioAuto reads as False.
            rellenarAutoPrecioVenta = CBool(reg4.GetValue("precioAuto", False))
        End If
        reg4.Close()



        ''Configuracion del almacen predefinido
        ConsultaSQL("SELECT Codigo FROM Almacen", ds)
        ' As with the terminal code, the last row of Almacen wins, and an empty table clears
        ' AlmacenDefecto.
        If ds.Tables(0).Rows.Count > 0 Then
            For Each fila In ds.Tables(0).Rows
                AlmacenDefecto = ExtraeCampo(fila(0))
            Next
        Else
            AlmacenDefecto = ""
        End If


        ''''Leemos los parametros de configuracion del Ticket
        reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Ticket", True)
        ' The Ticket key is seeded with defaults only when it does not exist yet. The reads below
        ' use the same fallbacks, so a first run and an existing key with missing values load the
        ' same results.
        If reg Is Nothing Then
            reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Ticket")
            ' Boolean values are stored through SetValue and later read back with CBool. The
            ' "0"/"1" strings convert the same way, for example CBool("1") gives True and
            ' CBool("0") gives False.
            reg.SetValue("VentanaVenta", True)
            reg.SetValue("Linea1", "")
            reg.SetValue("Linea2", "")
            reg.SetValue("Linea3", "")
            reg.SetValue("Linea4", "")
            reg.SetValue("Linea5", "")
            reg.SetValue("Linea6", "")
            reg.SetValue("Linea7", "")
            reg.SetValue("Despedida", "")
            reg.SetValue("Publicidad", "")
            reg.SetValue("Vendedor", "0")
            reg.SetValue("FechaHora", "0")
            reg.SetValue("Cajon", "1")
            reg.SetValue("Cortador", "0")
            ' The cutter, drawer and display codes are kept as decimal strings and copied
            ' unchanged into the Ticket fields below.
            reg.SetValue("Corta1", "29")
            reg.SetValue("Corta2", "86")
            reg.SetValue("Corta3", "0")
            reg.SetValue("Corta4", "0")
            reg.SetValue("CodCajon1", "27")
            reg.SetValue("CodCajon2", "112")
            reg.SetValue("CodCajon3", "0")
            reg.SetValue("CodCajon4", "50")
            reg.SetValue("CodCajon5", "250")
            reg.SetValue("CodCajon6", "255")
            reg.SetValue("CodCajon7", "255")
            reg.SetValue("CodCajon8", "255")
            reg.SetValue("CodCajon9", "255")
            reg.SetValue("CodCajon10", "0")
            reg.SetValue("Ticket", "0")
            reg.SetValue("Detallado", "0")
            reg.SetValue("Visor", "0")
            reg.SetValue("BorrarVisor1", "4")
            reg.SetValue("BorrarVisor2", "1")
            reg.SetValue("BorrarVisor3", "67")
            reg.SetValue("BorrarVisor4", "49")
            reg.SetValue("BorrarVisor5", "88")
            reg.SetValue("BorrarVisor6", "23")
            reg.SetValue("BorrarVisor1", "4")
            reg.SetValue("MostrarDemoVisor", "0")
            reg.SetValue("DemoVisor1", "4")
            reg.SetValue("DemoVisor2", "1")
            reg.SetValue("DemoVisor3", "68")
            reg.SetValue("DemoVisor4", "51")
            reg.SetValue("DemoVisor5", "51")
            reg.SetValue("DemoVisor6", "23")
            reg.SetValue("PubliVisor", "")
            reg.SetValue("PuertoVisor", "COM1")
            reg.SetValue("Lin1Visor", False)
            reg.SetValue("Lin1VisorA", "27")
            reg.SetValue("Lin1VisorB", "85")
            reg.SetValue("Lin2Visor", False)
            reg.SetValue("Lin2VisorA", "27")
            reg.SetValue("Lin2VisorB", "68")
            reg.SetValue("LectorPDA", False)
            reg.SetValue("PuertoPDA", "COM1")
            reg.SetValue("LinFin", "1")
            reg.SetValue("LineaTotal", "TOTAL CON IVA INCLUIDO: ")
            reg.SetValue("verImagen", False)
            reg.SetValue("PuntosPorCantidad", False)
            reg.SetValue("MesasGraficas", False)
        End If
        ' Every ticket field is read back on every start, whether the key was just created or
        ' already existed.
        Ticket.VentanaVenta = CBool(reg.GetValue("VentanaVenta", True))
        Ticket.CabLin1 = CStr(reg.GetValue("Linea1", ""))
        Ticket.CabLin2 = CStr(reg.GetValue("Linea2", ""))
        Ticket.CabLin3 = CStr(reg.GetValue("Linea3", ""))
        Ticket.CabLin4 = CStr(reg.GetValue("Linea4", ""))
        Ticket.CabLin5 = CStr(reg.GetValue("Linea5", ""))
        Ticket.CabLin6 = CStr(reg.GetValue("Linea6", ""))
        Ticket.CabLin7 = CStr(reg.GetValue("Linea7", ""))
        Ticket.Despedida = CStr(reg.GetValue("Despedida", ""))
        Ticket.Publicidad = CStr(reg.GetValue("Publicidad", ""))
        ' These flags are stored as "0" or "1" strings, which CBool turns into False or True under
        ' Option Strict Off.
        Ticket.Vendedor = CBool(reg.GetValue("Vendedor", "0"))
        Ticket.FechaHora = CBool(reg.GetValue("FechaHora", "0"))
        Ticket.Cajon = CBool(reg.GetValue("Cajon", "1"))
        Ticket.Cortador = CBool(reg.GetValue("Cortador", "0"))
        Ticket.Corta1 = CStr(reg.GetValue("Corta1", "29"))
        Ticket.Corta2 = CStr(reg.GetValue("Corta2", "86"))
        Ticket.Corta3 = CStr(reg.GetValue("Corta3", "0"))
        Ticket.Corta4 = CStr(reg.GetValue("Corta4", "0"))
        Ticket.CodCajon1 = CStr(reg.GetValue("CodCajon1", "27"))
        Ticket.CodCajon2 = CStr(reg.GetValue("CodCajon2", "112"))
        Ticket.CodCajon3 = CStr(reg.GetValue("CodCajon3", "0"))
        Ticket.CodCajon4 = CStr(reg.GetValue("CodCajon4", "50"))
        Ticket.CodCajon5 = CStr(reg.GetValue("CodCajon5", "250"))
        Ticket.CodCajon6 = CStr(reg.GetValue("CodCajon6", "255"))
        Ticket.CodCajon7 = CStr(reg.GetValue("CodCajon7", "255"))
        Ticket.CodCajon8 = CStr(reg.GetValue("CodCajon8", "255"))
        Ticket.CodCajon9 = CStr(reg.GetValue("CodCajon9", "255"))
        Ticket.CodCajon10 = CStr(reg.GetValue("CodCajon10", "0"))
        Ticket.Ticket = CBool(reg.GetValue("Ticket", "0"))
        Ticket.Detallado = CBool(reg.GetValue("Detallado", "0"))
        Ticket.Visor = CBool(reg.GetValue("Visor", "0"))
        Ticket.BorrarVisor1 = CStr(reg.GetValue("BorrarVisor1", "4"))
        Ticket.BorrarVisor2 = CStr(reg.GetValue("BorrarVisor2", "1"))
        Ticket.BorrarVisor3 = CStr(reg.GetValue("BorrarVisor3", "67"))
        Ticket.BorrarVisor4 = CStr(reg.GetValue("BorrarVisor4", "49"))
        Ticket.BorrarVisor5 = CStr(reg.GetValue("BorrarVisor5", "88"))
        Ticket.BorrarVisor6 = CStr(reg.GetValue("BorrarVisor6", "23"))
        Ticket.MostrarDemoVisor = CBool(reg.GetValue("MostrarDemoVisor", "0"))
        Ticket.DemoVisor1 = CStr(reg.GetValue("DemoVisor1", "4"))
        Ticket.DemoVisor2 = CStr(reg.GetValue("DemoVisor2", "1"))
        Ticket.DemoVisor3 = CStr(reg.GetValue("DemoVisor3", "68"))
        Ticket.DemoVisor4 = CStr(reg.GetValue("DemoVisor4", "51"))
        Ticket.DemoVisor5 = CStr(reg.GetValue("DemoVisor5", "51"))
        Ticket.DemoVisor6 = CStr(reg.GetValue("DemoVisor6", "23"))
        Ticket.PubliVisor = CStr(reg.GetValue("PubliVisor", ""))
        Ticket.PuertoVisor = CStr(reg.GetValue("PuertoVisor", "COM1"))
        Ticket.Lin1Visor = CBool(reg.GetValue("Lin1Visor", False))
        Ticket.Lin1VisorA = CStr(reg.GetValue("Lin1VisorA", "27"))
        Ticket.Lin1VisorB = CStr(reg.GetValue("Lin1VisorB", "85"))
        Ticket.Lin2Visor = CBool(reg.GetValue("Lin2Visor", False))
        Ticket.Lin2VisorA = CStr(reg.GetValue("Lin2VisorA", "27"))
        Ticket.Lin2VisorB = CStr(reg.GetValue("Lin2VisorB", "68"))
        ' LinFin is the only ticket value converted to an Integer. A non-numeric stored value
        ' would make CInt throw here.
        Ticket.LinFin = CInt(reg.GetValue("LinFin", "1"))
        Ticket.LineaTotal = CStr(reg.GetValue("LineaTotal", "TOTAL CON IVA INCLUIDO: "))
        Ticket.verImagen = CBool(reg.GetValue("verImagen", False))
        Ticket.PDA = CBool(reg.GetValue("LectorPDA", False))
        Ticket.PuertoPDA = CStr(reg.GetValue("PuertoPDA", "COM1"))
        ' CajaACeroCierre, CambioCierre and PantallaCambioCierre are not seeded above, so these
        ' fallbacks apply until some other code writes the values.
        Ticket.CajaACeroCierre = CBool(reg.GetValue("CajaACeroCierre", True))
        Ticket.CambioCierre = CDbl(reg.GetValue("CambioCierre", 0))
        Ticket.PantallaCambioCierre = CBool(reg.GetValue("PantallaCambioCierre", True))
        Ticket.PuntosPorCantidad = CBool(reg.GetValue("PuntosPorCantidad", False))
        Ticket.MesasGraficas = CBool(reg.GetValue("MesasGraficas", False))

        ' Printer names and the label port have no stored fallback, so they stay unset until
        ' saved. IndPuerto defaults to True.
        Reg2 = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
        If Reg2 Is Nothing Then
            Reg2 = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        End If
        If (Reg2 IsNot Nothing) Then
            ImpresorasDef.Informes = CStr(Reg2.GetValue("Informes", Nothing))
            ImpresorasDef.Tickets = CStr(Reg2.GetValue("Tickets", Nothing))
            ImpresorasDef.Cocina = CStr(Reg2.GetValue("Cocina", Nothing))
            ImpresorasDef.ImpresoraEtiq = CStr(Reg2.GetValue("ImpresoraEtiq", Nothing))
            ImpresorasDef.PuertoEtiq = CStr(Reg2.GetValue("PuertoEtiq", Nothing))
            ImpresorasDef.IndPuerto = CBool(Reg2.GetValue("IndPuerto", True))
        End If
        Reg2.Close()

        ' . Leemos los digitos de las subcuentas
        ConsultaSQL("SELECT Digitos FROM Subcuentas", ds)
        ' When Subcuentas is empty, DigitosSubCuenta is not assigned and keeps its previous value,
        ' unlike the other settings blocks, which reset to defaults.
        If ds.Tables(0).Rows.Count > 0 Then
            For Each fila In ds.Tables(0).Rows
                DigitosSubCuenta = CShort(ExtraeCampo(fila("Digitos"), 7))
            Next
        End If

        ' . Leemos los decimales
        ConsultaSQL("SELECT * FROM Decimales", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each fila In ds.Tables(0).Rows
                DecimVentaDigitos = CInt(ExtraeCampo(fila("DecimVenta"), 2))
                DecimCompraDigitos = CInt(ExtraeCampo(fila("DecimCompra"), 2))
            Next
        Else
            DecimVentaDigitos = 2
            DecimCompraDigitos = 2
        End If
        ' Builds a format mask from the digit count. For 2 digits, Cad becomes "00" and DecimVenta
        ' becomes "0.00". The assignment is inside the loop, so a count of 0 leaves DecimVenta
        ' unchanged.
        Cad = ""
        For i = 1 To DecimVentaDigitos
            Cad = Cad & "0"
            DecimVenta = "0." & Cad
        Next
        Cad = ""
        For i = 1 To DecimCompraDigitos
            Cad = Cad & "0"
            DecimCompra = "0." & Cad
        Next

        ' . Leemos configuraciones del TPV
        ConsultaSQL("SELECT * FROM Configuracion", ds)
        ' Only the last row's values stay in ConfigTPV. The Else branch applies the same defaults
        ' that the ExtraeCampo calls use.
        If ds.Tables(0).Rows.Count > 0 Then
            For Each fila In ds.Tables(0).Rows
                ConfigTPV.ActualizarPrecios = CBool(ExtraeCampo(fila("ActualizarPrecios"), False))
                ConfigTPV.IAE = CBool(ExtraeCampo(fila("IAE"), False))
                ConfigTPV.UniNomArt = CBool(ExtraeCampo(fila("UniNomArt"), True))
                ConfigTPV.UniDescArt = CBool(ExtraeCampo(fila("UniDescArt"), False))
                ConfigTPV.UniRefFab = CBool(ExtraeCampo(fila("UniRefFab"), False))
                ConfigTPV.BeneficioDef = CBool(ExtraeCampo(fila("BeneficioDef"), False))
                ConfigTPV.Beneficio = CDbl(ExtraeCampo(fila("Beneficio"), 0))
                ' IvaUnico is read from column FacPro1Iva, and TipoConcepto below from column
                ' NombreArtFac.
                ConfigTPV.IvaUnico = CBool(ExtraeCampo(fila("FacPro1Iva"), False))
                ConfigTPV.FicharJornada = CBool(ExtraeCampo(fila("FicharJornada"), False))
                ConfigTPV.FicharCambio = CBool(ExtraeCampo(fila("FicharCambio"), False))
                ConfigTPV.BloqTPVFichador = CInt(ExtraeCampo(fila("BloqTPVFichador"), 30))
                ConfigTPV.TipoConcepto = CInt(ExtraeCampo(fila("NombreArtFac"), 1))
                ConfigTPV.IntroRefFabEntradas = CBool(ExtraeCampo(fila("IntroRefFabEntradas"), False))
            Next
        Else
            ConfigTPV.ActualizarPrecios = False
            ConfigTPV.IAE = False
            ConfigTPV.UniNomArt = True
            ConfigTPV.UniDescArt = False
            ConfigTPV.UniRefFab = False
            ConfigTPV.BeneficioDef = False
            ConfigTPV.Beneficio = 0
            ConfigTPV.IvaUnico = False
            ConfigTPV.FicharJornada = False
            ConfigTPV.FicharCambio = False
            ConfigTPV.BloqTPVFichador = 30
            ConfigTPV.TipoConcepto = 1
            ConfigTPV.IntroRefFabEntradas = False
        End If
        ' . Comprobar la primera instancia del TPV para iniciar la descarga/envio automaticos
        If NInstanciaAplicacion = 1 Then
            Try

                ' The thread was just created in this method, so its state is Unstarted and this
                ' test passes on a normal load.
                If HiloEnvio.ThreadState <> Threading.ThreadState.Running Then
                    ConsultaSQL("SELECT ActuTermRemoto,Servidor,Usuario,Pass,BaseDatos,DescargaManual FROM Configuracion", ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' Only the first Configuracion row is used. ActuTermRemoto turns on
                        ' sending, and DescargaManual chooses between the receive thread and
                        ' polling by timer.
                        If ExtraeCampo(ds.Tables(0).Rows(0)("ActuTermRemoto"), False) = True Then
                            HiloEnvio.Start()
                            If ExtraeCampo(ds.Tables(0).Rows(0)("DescargaManual"), False) = False Then
                                HiloRecepcion.Start()
                            Else
                                ' This exact text also serves as the idle state that
                                ' lbEstadoAlbaranes_Click tests, so both strings must stay
                                ' identical.
                                Me.lbEstadoAlbaranes.Text = "Comprobar albarnes pendientes"
                                Me.tmrComprobarAlbaranes.Enabled = True
                                Me.tmrComprobarAlbaranes.Start()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the remote server settings stored in Configuracion and tries to connect to that server,
    ''' returning if it does not accept the connection. It then counts the delivery notes for this
    ''' terminal still marked transpaso=0. Its callers are the timer tick and the status label click,
    ''' so the connection attempt happens on the UI thread.
    ''' </summary>
    Private Sub ComprobarNuevosAlbaranes()
        Dim Servidor As String
        Dim BaseDatos As String
        Dim Usuario As String
        Dim Contraseña As String
        Dim Cad As String
        Dim ds As New DataSet
        Dim dsAlbs As New DataSet
        Dim Conexion1 As SqlConnection
        Dim Conexion2 As SqlConnection
        ' The local Configuracion table is read over a new connection made from CadenaConexion,
        ' separate from the shared Comun.Conexion.
        Conexion1 = New SqlConnection(CadenaConexion)
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", ds, Conexion1, True)
        If ds.Tables(0).Rows.Count > 0 Then
            ' Only the first row's server, database and credentials are used to build the remote
            ' connection string.
            Servidor = ExtraeCampo(ds.Tables(0).Rows(0)("Servidor"))
            BaseDatos = ExtraeCampo(ds.Tables(0).Rows(0)("BaseDatos"))
            Usuario = ExtraeCampo(ds.Tables(0).Rows(0)("Usuario"))
            Contraseña = ExtraeCampo(ds.Tables(0).Rows(0)("pass"))
            ' Each attempt has a 5 second connect timeout. A failed attempt returns, and the next
            ' timer tick or label click tries again.
            Cad = "workstation id=" & Servidor & ";data source=" & Servidor & ";" & _
                                     "packet size=4096;user id=" & Usuario & ";pwd=" & Contraseña & _
                                     ";initial catalog=" & BaseDatos & ";Connect Timeout=5;"

            Conexion2 = New SqlConnection(Cad)

            Try
                ' Opening and closing the connection only tests whether the remote server can be
                ' reached before the real query is sent.
                Conexion2.Open()
                Conexion2.Close()
            Catch ex As Threading.ThreadAbortException
            Catch ex As Exception
                Exit Sub
            End Try
            ' Single quotes in the terminal code are doubled so it stays inside the SQL literal.
            ' For example, A'1 becomes 'A''1'. Only rows still at transpaso=0 are counted.
            ConsultaSQL("SELECT * FROM albaraness WHERE codTerminal='" & Replace(CodigoTerminal, "'", "''") & "' AND transpaso=0", dsAlbs, Conexion2, True)
            If dsAlbs.Tables(0).Rows.Count > 0 Then
                ' Replacing the idle text with this count message also changes what a click on the
                ' label does, which is opening frmAlbaranesRemoto.
                Me.lbEstadoAlbaranes.Text = "Hay " & dsAlbs.Tables(0).Rows.Count & " albaranes para importar. Haga click aqui para importarlos."
                Me.IconoAlb.Visible = True
                ' The balloon tip is shown with a 60000 ms timeout.
                Me.IconoAlb.ShowBalloonTip(60000)
            Else
                Me.lbEstadoAlbaranes.Text = "Comprobar albarnes pendientes"
                Me.IconoAlb.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Places the entry buttons and shows menus by TipoVersionTPV. A single button is centred under
    ''' ImgPrincipal at X = image X + image width/2 - button width/2, for example 100 + 400/2 -
    ''' 120/2 = 240, and 20 pixels below it. With two buttons, btnGestion lines up with the image's
    ''' left edge and btnTPV with its right edge. Case Else covers type 1 and any unlisted value.
    ''' </summary>
    Private Sub AdaptarVentanaVersion()
        Select Case Comun.TipoVersionTPV
            Case 2
                Me.btnTPV.Location = New Point(ImgPrincipal.Location.X + ImgPrincipal.Width / 2 - btnTPV.Width / 2, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.btnTPV.Visible = True
                Me.btnGestion.Visible = False
                Me.miConfiguracion.Visible = True
                Me.mnuExportarVentas.Visible = True
                Me.mnuImportarDatos.Visible = True
                Me.lbInfoVersion.Text = "VERSIÓN AVANZADA"
                Me.mnConfiguracion.Visible = True
                Me.MenuItem6.Visible = True
                Me.Text = "APLICACIÓN DE TPV V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"
            Case 3
                Me.btnTPV.Visible = False
                Me.btnGestion.Visible = True
                Me.btnGestion.Location = New Point(ImgPrincipal.Location.X + ImgPrincipal.Width / 2 - btnGestion.Width / 2, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.miConfiguracion.Visible = False
                Me.mnuExportarVentas.Visible = True
                Me.mnuImportarDatos.Visible = True
                Me.lbInfoVersion.Text = "VERSIÓN AVANZADA"
                Me.mnConfiguracion.Visible = True
                Me.MenuItem6.Visible = True
                Me.Text = "APLICACIÓN DE TPV V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"
            Case 4
                Me.btnTPV.Visible = False
                Me.btnGestion.Visible = True
                Me.btnGestion.Location = New Point(ImgPrincipal.Location.X + ImgPrincipal.Width / 2 - btnGestion.Width / 2, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.miConfiguracion.Visible = False
                Me.mnuExportarVentas.Visible = False
                Me.mnuImportarDatos.Visible = False
                Me.lbInfoVersion.Text = "VERSIÓN AVANZADA"
                Me.mnConfiguracion.Visible = True
                Me.MenuItem6.Visible = True
                Me.Text = "APLICACIÓN DE GESTIÓN COMERCIAL V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"
            ' Case 5 is the only case that hides mnConfiguracion and MenuItem6; the others show them again.
            Case 5
                Me.btnTPV.Visible = True
                Me.btnGestion.Visible = True
                Me.btnTPV.Location = New Point(ImgPrincipal.Location.X + ImgPrincipal.Width - btnTPV.Width, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.btnGestion.Location = New Point(ImgPrincipal.Location.X, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.miConfiguracion.Visible = False
                Me.mnConfiguracion.Visible = False
                Me.lbInfoVersion.Text = "VERSIÓN BÁSICA"
                Me.mnuExportarVentas.Visible = False
                Me.mnuImportarDatos.Visible = False
                Me.MenuItem6.Visible = False
                Me.Text = "APLICACIÓN DE TPV V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"

            Case Else
                Me.btnTPV.Visible = True
                Me.btnGestion.Visible = True
                Me.btnTPV.Location = New Point(ImgPrincipal.Location.X + ImgPrincipal.Width - btnTPV.Width, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.btnGestion.Location = New Point(ImgPrincipal.Location.X, ImgPrincipal.Location.Y + ImgPrincipal.Height + 20)
                Me.miConfiguracion.Visible = False

                Me.mnuExportarVentas.Visible = True
                Me.mnuImportarDatos.Visible = True
                Me.lbInfoVersion.Text = "VERSIÓN AVANZADA"
                Me.mnConfiguracion.Visible = True
                Me.MenuItem6.Visible = True
                Me.Text = "APLICACIÓN DE TPV V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"
        End Select

        ' The night-sale button appears only when VersionTPV matches "03" and the type is not 5.
        If Comun.VersionTPV = "03" Then
            If Comun.TipoVersionTPV = 5 Then
                Me.btnNoche.Visible = False
            Else
                Me.btnNoche.Visible = True
            End If
        Else
            Me.btnNoche.Visible = False
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses the sale window by VersionTPV: 3 opens frmTPV_PUBS, 5 or 6 opens frmTPVTactil, and
    ''' anything else opens frmTPV. CargarVersionProducto maps product prefixes "03", "05" and "00"
    ''' to 3, 5 and 6. This form stays hidden while the modal window is open and is shown again
    ''' after it closes.
    ''' </summary>
    Private Sub btnTPV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTPV.Click
        Dim frmNuevo As Form
        If Comun.VersionTPV = 3 Then
            frmNuevo = New frmTPV_PUBS
            With frmNuevo
                .Owner = Me
                Me.Hide()
                .ShowDialog()
                Me.Show()
            End With
        ElseIf (Comun.VersionTPV = 5) Or (Comun.VersionTPV = 6) Then
            frmNuevo = New frmTPVTactil
            With frmNuevo
                .Owner = Me
                Me.Hide()
                .ShowDialog()
                Me.Show()
            End With
        Else
            frmNuevo = New frmTPV
            With frmNuevo
                .Owner = Me
                Me.Hide()
                .ShowDialog()
                Me.Show()
            End With
        End If
    End Sub

    ''' <summary>
    ''' The management window opens only when the password dialog reports Validado. The shared
    ''' MDIGestion reference is cleared once that window closes.
    ''' </summary>
    Private Sub btnGestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGestion.Click

        Dim frm As dlgContraseña
        frm = New dlgContraseña
        frm.Owner = Me
        frm.ShowDialog()

        If frm.Validado Then
            MDIGestion = New frmGestion
            Me.Hide()
            MDIGestion.ShowDialog()
            Me.Show()
            MDIGestion = Nothing
        End If
    End Sub

    ''' <summary>
    ''' After the terminal dialog closes, the terminal code is read again. Unlike Form1_Load, this
    ''' handler also enables the buttons again when a code now exists.
    ''' </summary>
    Private Sub mnConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnConfiguracion.Click
        Dim frm As dlgConfigTerminal
        frm = New dlgConfigTerminal
        frm.Owner = Me
        frm.ShowDialog()
        Dim ds As New DataSet
        Dim fila As DataRow

        ConsultaSQL("SELECT Codigo FROM Terminal", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each fila In ds.Tables(0).Rows
                CodigoTerminal = ExtraeCampo(fila(0))
            Next
        Else
            CodigoTerminal = ""
        End If
        If CodigoTerminal = "" Then
            btnGestion.Enabled = False
            btnTPV.Enabled = False
        Else
            btnGestion.Enabled = True
            btnTPV.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored product code. When BusAcPro returns False for it, the activation dialog is
    ''' shown and its VersProd replaces the stored code, even if that result is empty.
    ''' CargarVersionProducto then sets the version fields from it.
    ''' </summary>
    Private Sub ComprobarLicencia()
        Dim Reg As RegistryKey
        Dim VerProd As String = ""
        Dim cvo As Controld.Office
        Reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VersionProducto", True)
        If Reg Is Nothing Then
            Reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VersionProducto")
        End If
        If (Reg IsNot Nothing) Then
            VerProd = CStr(Reg.GetValue("VersionProducto", ""))
        End If
        Reg.Close()
        Dim frm As dlgActivacionyDemo
        cvo = New Controld.Office
        If Not cvo.BusAcPro(VerProd) Then
            frm = New dlgActivacionyDemo
            frm.Owner = Me
            frm.ShowDialog()
            VerProd = frm.VersProd
        End If
        CargarVersionProducto(VerProd)

    End Sub

    ''' <summary>
    ''' Characters 3 and 4 of the code choose TipoVersionTPV, and characters 1 and 2 choose
    ''' VersionTPV. For example, "0357" gives type 5 and version 3. Codes that are unknown or too
    ''' short fall back to 1, because Mid returns "" or a shorter string.
    ''' </summary>
    Private Sub CargarVersionProducto(ByVal VersionProducto As String)
        Dim cad1 As String
        cad1 = Mid(VersionProducto, 3, 2)
        If cad1 = "28" Then
            TipoVersionTPV = 2
        ElseIf cad1 = "36" Then
            TipoVersionTPV = 3
        ElseIf cad1 = "37" Then
            TipoVersionTPV = 4
        ElseIf cad1 = "42" Then
            TipoVersionTPV = 1
        ElseIf cad1 = "57" Then
            TipoVersionTPV = 5
        Else
            TipoVersionTPV = 1
        End If

        ProductoQuavoria = Mid(VersionProducto, 1, 2)
        Select Case ProductoQuavoria
            Case "01"
                VersionTPV = 1
            Case "02"
                VersionTPV = 2
            Case "03"
                VersionTPV = 3
            Case "04"
                VersionTPV = 4
            Case "05"
                VersionTPV = 5
            Case "00"
                VersionTPV = 6
            Case Else
                VersionTPV = 1
        End Select
    End Sub

    ''' <summary>
    ''' Reads the server settings with fallbacks and builds two connection strings, one for the
    ''' master catalog and one for the configured database. CadenaConexion is set before any test
    ''' runs, so it holds the registry values even when the connection fails. DataBaseTPV2 is the
    ''' base name with "2" appended.
    ''' </summary>
    Private Sub ConexionSQL()
        Dim Reg As RegistryKey
        Dim Servidor As String
        Dim Base As String
        Dim Usuario As String
        Dim Contraseña As String
        Dim Cad As String
        Dim cadsinBase As String
        Dim fallo As Boolean
        Dim msgerror As String
        Reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\SQL", True)
        If Reg Is Nothing Then
            Reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\SQL")
        End If
        If (Reg IsNot Nothing) Then
            Servidor = CStr(Reg.GetValue("Servidor", "(local)\QUAVORIA"))
            Base = CStr(Reg.GetValue("base", "TPVStandar"))
            DataBaseTPV = Base
            DataBaseTPV2 = Base & "2"
            Usuario = CStr(Reg.GetValue("Usuario", "sa"))
            Contraseña = CStr(Reg.GetValue("Contraseña", "<password>"))
        End If
        Reg.Close()

        cadsinBase = "workstation id=" & Servidor & ";packet size=4096;data source=" & Servidor & ";" & _
                     "user id=" & Usuario & ";pwd=" & Contraseña & ";initial catalog=Master;"

        Cad = "workstation id=" & Servidor & ";packet size=4096;data source=" & Servidor & ";" & _
                     "user id=" & Usuario & ";pwd=" & Contraseña & ";initial catalog=" & Base & ";"

        CadenaConexion = Cad

        fallo = False
        msgerror = ""
        ' Only a server name that begins with "(local)", in any letter case, is first tested
        ' against master. For example, "(Local)\X" matches after UCase.
        If Mid(UCase(Servidor), 1, 7) = "(LOCAL)" Then
            Try
                ' If master cannot be reached, fallo stays True and the database test is skipped,
                ' so the message shows master's error.
                Conexion = New SqlConnection(cadsinBase)
                Conexion.Open()
                Conexion.Close()
            Catch ex As Exception
                fallo = True
                msgerror = ex.Message
            Finally
                ' Close on a SqlConnection that is already closed has no effect, so the Finally
                ' block also covers a failed Open.
                Conexion.Close()
            End Try
        End If
        If Not fallo Then
            Try
                Conexion = New SqlConnection(Cad)
                Conexion.Open()
                Conexion.Close()
            Catch ex As Exception
                fallo = True
                msgerror = ex.Message
            Finally
                Conexion.Close()
            End Try
        End If
        If fallo Then
            ' After the error message, the SQL settings dialog opens filled with the values that
            ' failed. Loading then continues.
            MsgBox("No se ha podido acceder a la base de datos sucedió el siguiente error:" & vbCrLf & msgerror & vbCrLf & "Pulse aceptar para abrir la ventana de configuración del servidor SQL", MsgBoxStyle.Critical)
            Dim frm As dlgConfigSQL
            frm = New dlgConfigSQL
            frm.Owner = Me
            frm.txtServidor.Text = Servidor
            frm.txtBaseDatos.Text = Base
            frm.txtUsuario.Text = Usuario
            frm.txtContraseña.Text = Contraseña
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' When the Pas table has rows, the current password must be validated before the dialog opens
    ''' with its panel shown. An empty table opens that panel straight away.
    ''' </summary>
    Private Sub mnuContraseña_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContraseña.Click
        Dim ds As New DataSet
        ConsultaSQL("SELECT * FROM Pas", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            Dim frm As dlgContraseña
            frm = New dlgContraseña
            frm.Owner = Me
            frm.ShowDialog()
            If frm.Validado Then
                Dim frmP As dlgContraseña
                frmP = New dlgContraseña
                frmP.Owner = Me
                frmP.PanelVisible = True
                frmP.ShowDialog()
            End If
        Else
            Dim frmP As dlgContraseña
            frmP = New dlgContraseña
            frmP.Owner = Me
            frmP.PanelVisible = True
            frmP.ShowDialog()
        End If
    End Sub

    Private Sub mnuCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopia.Click
        Dim frm As dlgCopiasSeguridad
        frm = New dlgCopiasSeguridad
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the same registry values as ConexionSQL and updates DataBaseTPV and DataBaseTPV2, then
    ''' fills the SQL dialog. The server fallback here is written "(Local)", which differs only in
    ''' case.
    ''' </summary>
    Private Sub miConfigSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigSQL.Click
        Dim frm As dlgConfigSQL
        Dim Reg As RegistryKey
        Dim Servidor As String
        Dim Base As String
        Dim Usuario As String
        Dim Contraseña As String
        Reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\SQL", True)
        If Reg Is Nothing Then
            Reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\SQL")
        End If
        If (Reg IsNot Nothing) Then
            Servidor = CStr(Reg.GetValue("Servidor", "(Local)\QUAVORIA"))
            Base = CStr(Reg.GetValue("base", "TPVStandar"))
            DataBaseTPV = Base
            DataBaseTPV2 = Base & "2"
            Usuario = CStr(Reg.GetValue("Usuario", "sa"))
            Contraseña = CStr(Reg.GetValue("Contraseña", "<password>"))
        End If
        Reg.Close()
        frm = New dlgConfigSQL
        frm.Owner = Me
        frm.txtServidor.Text = Servidor
        frm.txtBaseDatos.Text = Base
        frm.txtUsuario.Text = Usuario
        frm.txtContraseña.Text = Contraseña
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Escape calls Close, which still goes through the confirmation in Form1_Closing.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Answering No sets Cancel. Form1_FormClosing sees that and skips its cleanup.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim valor As MsgBoxResult
        valor = MsgBox("¿Desea salir de la aplicación TPV-Commerce?", MsgBoxStyle.YesNo)

        If valor = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btnTranspasos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTranspasos.Click

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportarVentas.Click
        Dim frm As dlgTranspasoDatos
        frm = New dlgTranspasoDatos
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportarDatos.Click
        Dim frm As dlgFicTerminales
        frm = New dlgFicTerminales
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miIdTerminales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miIdTerminales.Click
        Dim frm As frmTerminales
        frm = New frmTerminales
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The year comes from the first column of the first Ejercicio row. The current year is used
    ''' when the table is empty or when ExtraeCampo falls back.
    ''' </summary>
    Private Sub miEjercicioActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEjercicioActual.Click
        Dim frm As frmEjercicio
        Dim Ds As DataSet
        Ds = New DataSet
        frm = New frmEjercicio
        ConsultaSQL("SELECT * FROM Ejercicio", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            frm.upAño.Value = ExtraeCampo(Ds.Tables(0).Rows(0).Item(0), CStr(Now.Year))
        Else
            frm.upAño.Value = CStr(Now.Year)
        End If
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miConfigTPV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigTPV.Click
        Dim frm As frmConfiguracion
        frm = New frmConfiguracion
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miTiposIvaVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTiposIvaVenta.Click
        Dim frm As dlgTiposIVA
        frm = New dlgTiposIVA
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miTiposIvaCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTiposIvaCompra.Click
        Dim frm As dlgTiposIVACompra
        frm = New dlgTiposIVACompra
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miFormasPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFormasPago.Click
        Dim frm As dlgFpago
        frm = New dlgFpago
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miSeriesFacProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesFacProveedor.Click
        Dim frm As dlgSeriesFacProveedores
        frm = New dlgSeriesFacProveedores
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miSeriesAlbEntrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesAlbEntrada.Click
        Dim frm As dlgSeriesAlbEntrada
        frm = New dlgSeriesAlbEntrada
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miSeriesFacCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesFacCliente.Click
        Dim frm As dlgSeriesFacturacion
        frm = New dlgSeriesFacturacion
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miSeriesAlbSalida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesAlbSalida.Click
        Dim frm As dlgSeriesAlbaranes
        frm = New dlgSeriesAlbaranes
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miAsignarSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAsignarSeries.Click
        Dim frm As dlgConfigSeries
        frm = New dlgConfigSeries
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miConfigCabeceras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigCabeceras.Click
        Dim frm As dlgCabeceraFactura
        frm = New dlgCabeceraFactura
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miConfigImpresoras_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigImpresoras.Click
        Dim frm As dlgConfigImpresoras
        frm = New dlgConfigImpresoras
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub ComprobarBD()
        Dim Ds As DataSet
        Dim VersionBBDD As String
        Dim Fac As Boolean
        Ds = New DataSet
        Fac = False
        Try
            Dim DA1 As New SqlDataAdapter("SELECT Version FROM ActualizacionDB", Comun.Conexion)
            DA1.Fill(Ds)
            DA1.Dispose()
            If Ds.Tables(0).Rows.Count > 0 Then
                If Application.ProductVersion <> ExtraeCampo(Ds.Tables(0).Rows(0).Item("Version"), "") Then
                    Fac = False
                Else
                    Fac = True
                End If
            Else
                Fac = False
            End If
        Catch ex As SqlException
            Fac = False
        End Try
        If Not Fac Then
            Dim frm As dlgSplash
            frm = New dlgSplash
            frm.Operacion = 2
            frm.Owner = Me
            ' The version row is replaced only when the splash returns OK: the old rows are
            ' deleted and one row is inserted with the current version and a dd/MM/yy HH:mm:ss
            ' timestamp. Any other result leaves the table unchanged, so the check runs again on
            ' the next start.
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EjecutaSQL("DELETE FROM ActualizacionDB", True)
                EjecutaSQL("INSERT INTO ActualizacionDB (Version,Fecha) VALUES('" & Application.ProductVersion & "','" & Format(Now, "dd/MM/yy HH:mm:ss") & "')", True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the splash dialog with Operacion 1, where ComprobarBD uses Operacion 2.
    ''' </summary>
    Private Sub InstalarBaseDatos()
        Dim frm As dlgSplash
        frm = New dlgSplash
        frm.Operacion = 1
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub miAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAcercaDe.Click
        Dim frm As dlgAcercaDe
        frm = New dlgAcercaDe
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The new product code is used only when it is exactly 4 characters long, the length
    ''' CargarVersionProducto reads. The demo label and the layout are refreshed either way.
    ''' </summary>
    Private Sub miCambiarLicencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCambiarLicencia.Click
        Dim frm As dlgActivacionyDemo
        frm = New dlgActivacionyDemo
        frm.Owner = Me
        frm.CambioLicencia = True
        frm.ShowDialog()
        If Len(frm.VersProd) = 4 Then
            CargarVersionProducto(frm.VersProd)
        End If
        If VersionDemostrativa Then
            Me.lblDemostrativa.Visible = True
        Else
            Me.lblDemostrativa.Visible = False
        End If
        AdaptarVentanaVersion()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub ImageButton1_Click() Handles ImageButton1.Click
        Dim frm As frmDetalleLista
        frm = New frmDetalleLista
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' As with the other sale windows, this form hides while frmTPV_PUBS_NOCHE is open and
    ''' reappears when it closes.
    ''' </summary>
    Private Sub btnNoche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoche.Click
        Dim frm As frmTPV_PUBS_NOCHE
        frm = New frmTPV_PUBS_NOCHE
        frm.Owner = Me
        Me.Hide()
        frm.ShowDialog()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Each tick runs the remote check on the UI thread, so the window waits for up to the 5 second
    ''' connect timeout.
    ''' </summary>
    Private Sub tmrComprobarAlbaranes_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrComprobarAlbaranes.Tick
        ComprobarNuevosAlbaranes()
    End Sub

    ''' <summary>
    ''' The label's text serves as its state. The idle text starts a check, and any other text,
    ''' meaning the count message, opens the remote delivery-note window.
    ''' </summary>
    Private Sub lbEstadoAlbaranes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbEstadoAlbaranes.Click
        If lbEstadoAlbaranes.Text = "Comprobar albarnes pendientes" Then
            ComprobarNuevosAlbaranes()
        Else
            Dim frm As frmAlbaranesRemoto
            frm = New frmAlbaranesRemoto
            frm.Owner = Me
            frm.ShowDialog()
        End If
    End Sub

End Class
