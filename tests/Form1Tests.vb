Imports System.Reflection
Imports Microsoft.Win32

' La ventana principal (Form1) desde el arranque: la licencia (el sustituto de Controld la rechaza
' siempre, así que se entra en la demo), la conexión, la comprobación de la base y los menús Terminal
' y Ayuda. Contra el sustituto de SQL Server (la instancia con nombre del programa, con las bases del instalador) y bajo
' Xvfb: el programa abre sus diálogos con ShowDialog y la prueba los contesta cuando aparecen
' (Responder). Las tablas, claves del registro y variables de Comun que se tocan se reponen al acabar.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath, "Form1Tests")
    Private ReadOnly Tablas As New List(Of Action)
    Private ReadOnly Claves As New List(Of Action)
    Private ReadOnly Globales As New Dictionary(Of FieldInfo, Object)
    Private ReadOnly Respuestas As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly Contestadas As New List(Of Form)
    Private ReadOnly Mensajes As New List(Of String)
    Private ReadOnly Abiertas As New List(Of TPV.Form1)
    Private Shared ReadOnly Si As Action(Of Form) = Sub(m) m.DialogResult = DialogResult.Yes
    Private Shared ReadOnly Aceptar As Action(Of Form) = Sub(m) m.DialogResult = DialogResult.OK

    Public Sub New()
        Preparar()
        For Each t In {"ActualizacionDB", "Terminal", "Pas", "Configuracion"}
            Tablas.Add(TablaComoEsta(t))
        Next
        For Each c In {"DiscoTPV\SQL", "DiscoTPV\Cajon", "DiscoTPV\TranspasoDatos", "DiscoTPV\VersionProducto", "ValleDex\Copia"}
            Claves.Add(ClaveComoEsta(c))
        Next
        For Each g In GetType(TPV.Comun).GetFields(BindingFlags.Public Or BindingFlags.Static).Where(Function(c) Not c.IsLiteral AndAlso Not c.IsInitOnly)
            Globales(g) = g.GetValue(Nothing)
        Next
        IO.Directory.CreateDirectory(Carpeta)
        AddHandler Application.Idle, AddressOf Contestar
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As TPV.Form1 In Abiertas
            f.IconoAlb.Visible = False ' como al salir (Form1_FormClosing); si no, Mono falla al finalizarlo
            Cerrar(f)
        Next
        RemoveHandler Application.Idle, AddressOf Contestar
        For Each g In Globales
            g.Key.SetValue(Nothing, g.Value)
        Next
        Ejecutar("DELETE FROM Tickets WHERE NTicket = 'T0101990001'")
        Ejecutar("DELETE FROM CabTicket WHERE NTicket = 'T0101990001'")
        Ejecutar("DELETE FROM Almacenes WHERE Codigo = '96'")
        Ejecutar("DELETE FROM AlbaranesS WHERE Codigo = 'A0199001'")
        Ejecutar("DELETE FROM Stock WHERE CodArticulo = 'F99001'")
        Ejecutar("DELETE FROM AlbaranesLineas WHERE CodArticulo = 'F99001'")
        For Each t In Tablas
            t()
        Next
        For Each c In Claves
            c()
        Next
        IO.Directory.Delete(Carpeta, True)
    End Sub

    ' Los diálogos que el programa abre con Owner siguen vivos tras ShowDialog: se liberan antes que su
    ' dueño, pues Mono los quitaría de él al finalizarlos, con el dueño ya liberado.
    Private Shared Sub Cerrar(ByVal f As Form)
        For Each o As Form In f.OwnedForms
            Cerrar(o)
        Next
        f.Dispose()
    End Sub

    Private Shared Function Clave(ByVal ruta As String, ByVal nombre As String) As Object
        Return Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\" & ruta).GetValue(nombre)
    End Function

    ' Contesta la próxima ventana de esa clase que se abra (MessageBoxForm para un MsgBox). Los textos
    ' de los MsgBox se anotan; uno que no se espera se cierra con Cancelar.
    Private Sub Responder(ByVal ventana As String, ByVal accion As Action(Of Form))
        Respuestas.Enqueue(New KeyValuePair(Of String, Action(Of Form))(ventana, accion))
    End Sub

    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        Dim esperada As String = If(Respuestas.Count > 0, Respuestas.Peek.Key, "")
        Dim ventana As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso Not Contestadas.Contains(f) AndAlso (f.GetType.Name = esperada OrElse f.GetType.Name = "MessageBoxForm") Then ventana = f
        Next
        If ventana Is Nothing Then Exit Sub
        Contestadas.Add(ventana)
        If ventana.GetType.Name = "MessageBoxForm" Then Mensajes.Add(CStr(ventana.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ventana)))
        If ventana.GetType.Name = esperada Then
            Respuestas.Dequeue.Value.Invoke(ventana)
        Else
            ventana.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ' Lo que se contesta al arrancar sin licencia: "Demo" y, en dlgSeleccionarVersionTPV, el sector
    ' (su opción) y el tipo (0 básica, 1 avanzada).
    Private Sub Demo(ByVal sector As String, ByVal tipo As Integer)
        Responder("dlgActivacionyDemo", Sub(d) CType(d, TPV.dlgActivacionyDemo).btnDemo.PerformClick())
        Responder("dlgSeleccionarVersionTPV", Sub(d)
                                                  Dim v = CType(d, TPV.dlgSeleccionarVersionTPV)
                                                  CType(v.Controls.Find(sector, True)(0), RadioButton).Checked = True
                                                  v.cbTipoVersion.SelectedIndex = tipo
                                                  v.btnAceptar.PerformClick()
                                              End Sub)
    End Sub

    Private Function Abrir() As TPV.Form1
        Dim f As New TPV.Form1
        Abiertas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Function Arrancar(Optional ByVal sector As String = "opEstandar", Optional ByVal tipo As Integer = 1) As TPV.Form1
        Demo(sector, tipo)
        Return Abrir()
    End Function

    ' Exportar Ventas: las del día Dia, en el Fichero (dlgTranspasoDatos).
    Private Sub Exportar(ByVal f As TPV.Form1, ByVal Fichero As String, ByVal Dia As Date)
        Responder("dlgTranspasoDatos", Sub(d)
                                           Dim t = CType(d, TPV.dlgTranspasoDatos)
                                           t.txtRuta.Text = Fichero
                                           t.dpDesde.Value = Dia
                                           t.dpHasta.Value = Dia
                                           t.btnAceptar.PerformClick()
                                           t.btnCancelar.PerformClick()
                                       End Sub)
        f.mnuExportarVentas.PerformClick()
    End Sub

    ' Importar Datos: el Fichero, elegido con Examinar en dlgFicTerminales; a sus mensajes, "Sí" y "Aceptar".
    Private Sub Importar(ByVal f As TPV.Form1, ByVal Fichero As String)
        Responder("dlgFicTerminales", Sub(d)
                                          Dim t = CType(d, TPV.dlgFicTerminales)
                                          t.AbrirArchivo.FileName = Fichero
                                          t.btnExaminar.PerformClick()
                                          t.btnAceptar.PerformClick()
                                          t.btnCancelar.PerformClick()
                                      End Sub)
        Responder("DialogForm", Sub(a) CarpetaLeida(a).Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick())
        Responder("MessageBoxForm", Si)
        Responder("MessageBoxForm", Aceptar)
        f.mnuImportarDatos.PerformClick()
    End Sub

    Private Shared Sub Contraseña(ByVal d As Form, ByVal texto As String)
        Dim c = CType(d, TPV.dlgContraseña)
        If c.PanelVisible Then
            c.txtNueva.Text = texto
            c.txtRepetir.Text = texto
        Else
            c.txtContraseña.Text = texto
        End If
        c.btnAceptar.PerformClick()
    End Sub

    ' La licencia se rechaza, "Demo", un sector y un tipo: la ventana principal en demo.
    <Fact>
    Public Sub SinLicenciaSeEntraEnLaDemoDelSectorElegido()
        Dim f = Arrancar("opRestaurantes", 1)
        Assert.Empty(Respuestas)
        Assert.True(TPV.Comun.VersionDemostrativa)
        Assert.True(f.lblDemostrativa.Visible)
        Assert.Equal({3S, 1S}, {TPV.Comun.VersionTPV, TPV.Comun.TipoVersionTPV})
        Assert.True(f.btnNoche.Visible)
    End Sub

    ' La regla de la licencia: "Activar" lleva a dlgLicencia, cuyo código se rechaza; sigue la demo.
    <Fact>
    Public Sub ElCodigoDeActivacionSeRechazaYSigueLaDemo()
        Dim f = Arrancar()
        Dim Antes = Clave("DiscoTPV\VersionProducto", "VersionProducto")
        Responder("dlgActivacionyDemo", Sub(d) CType(d, TPV.dlgActivacionyDemo).btnActivar.PerformClick())
        Responder("dlgLicencia", Sub(d)
                                     Dim l = CType(d, TPV.dlgLicencia)
                                     l.txtProducto.Text = "0142"
                                     l.txtCliente.Text = "1234"
                                     l.txtActivacion.Text = "12345678"
                                     l.btnAceptar.PerformClick()
                                     l.btnCancelar.PerformClick()
                                 End Sub)
        f.miCambiarLicencia.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal({"El Nº de Licencia o el Código de activación no son correctos"}, Mensajes)
        Assert.True(TPV.Comun.VersionDemostrativa)
        Assert.True(f.lblDemostrativa.Visible)
        Assert.Equal(Antes, Clave("DiscoTPV\VersionProducto", "VersionProducto"))
    End Sub

    ' Con un servidor que no responde se muestra el error y se abre dlgConfigSQL; la base se
    ' elige en dlgListaBaseDatos (SQL-DMO), lo guardado se usa ya y en el arranque siguiente.
    <Fact>
    Public Sub UnServidorErroneoSeCorrigeYSeUsaLaProximaVez()
        With Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\DiscoTPV\SQL")
            .SetValue("Servidor", "127.0.0.1,1")
            .Close()
        End With
        Dim Mostrado As String = "", Bases As New List(Of String)
        Demo("opEstandar", 1)
        Responder("MessageBoxForm", Aceptar)
        Responder("dlgConfigSQL", Sub(d)
                                      Dim c = CType(d, TPV.dlgConfigSQL)
                                      Mostrado = c.txtServidor.Text
                                      c.txtServidor.Text = "127.0.0.1\QUAVORIA"
                                      c.txtBaseDatos.Text = ""
                                      c.btnBuscarBD.PerformClick()
                                      c.btnAceptar.PerformClick()
                                  End Sub)
        Responder("dlgListaBaseDatos", Sub(d)
                                           Dim l = CType(d, TPV.dlgListaBaseDatos)
                                           Bases.AddRange(l.lstBases.Items.Cast(Of String))
                                           l.lstBases.SelectedItem = "TPVStandar"
                                           l.btnAceptar.PerformClick()
                                       End Sub)
        Abrir()
        Assert.Empty(Respuestas)
        Assert.StartsWith("No se ha podido acceder a la base de datos", Mensajes(0))
        Assert.Equal("127.0.0.1,1", Mostrado)
        Assert.Contains("TPVStandar2", Bases)
        Assert.Equal({"127.0.0.1\QUAVORIA", "TPVStandar"}, {Clave("DiscoTPV\SQL", "Servidor"), Clave("DiscoTPV\SQL", "base")})
        Assert.Contains("data source=127.0.0.1\QUAVORIA;", TPV.Comun.CadenaConexion)
        Mensajes.Clear()
        TPV.Comun.CadenaConexion = ""
        Arrancar()
        Assert.Empty(Mensajes)
        Assert.Contains("data source=127.0.0.1\QUAVORIA;", TPV.Comun.CadenaConexion)
    End Sub

    ' En una base sin versión anotada, dlgSplash la actualiza y anota la versión; el
    ' arranque siguiente ya no la toca.
    <Fact>
    Public Sub UnaBaseNuevaSeActualizaUnaSolaVez()
        Ejecutar("DELETE FROM ActualizacionDB")
        Arrancar()
        Dim Anotada = Leer("SELECT Version, Fecha FROM ActualizacionDB")
        Assert.Equal(GetType(TPV.Form1).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute).InformationalVersion, Anotada.Rows.Cast(Of DataRow).Single()(0))
        Threading.Thread.Sleep(1100)
        Arrancar()
        Assert.Equal(Anotada.Rows(0)(1), Valor("SELECT Fecha FROM ActualizacionDB"))
    End Sub

    ' Sin terminal identificado TPV y GESTIÓN están desactivados hasta darle un código.
    <Fact>
    Public Sub IdentificarElTerminalActivaTPVYGestion()
        Ejecutar("DELETE FROM Terminal")
        Dim f = Arrancar()
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Este terminal no esta identificado"))
        Assert.False(f.btnTPV.Enabled Or f.btnGestion.Enabled)
        Responder("dlgConfigTerminal", Sub(d)
                                           Dim t = CType(d, TPV.dlgConfigTerminal)
                                           t.txtCodigo.Text = "07"
                                           t.txtDescripcion.Text = "CAJA DE PRUEBA"
                                           t.txtCodCajon.Text = "03"
                                           t.btnAceptar.PerformClick()
                                       End Sub)
        f.mnConfiguracion.PerformClick()
        Assert.True(f.btnTPV.Enabled And f.btnGestion.Enabled)
        Assert.Equal("07 CAJA DE PRUEBA", Valor("SELECT Codigo + ' ' + Descripcion FROM Terminal"))
        Assert.Equal("03", Clave("DiscoTPV\Cajon", "CodCajon"))
    End Sub

    ' Sin contraseña se pone una; con ella, se pide la actual (la errónea se rechaza) y se cambia.
    <Fact>
    Public Sub LaContraseñaDeGestionSeCambiaTrasValidarLaActual()
        Ejecutar("DELETE FROM Pas")
        Dim f = Arrancar()
        Responder("dlgContraseña", Sub(d) Contraseña(d, "4321"))
        f.mnuContraseña.PerformClick()
        Assert.Equal("4321", Valor("SELECT Contraseña FROM Pas"))
        Responder("dlgContraseña", Sub(d)
                                       Contraseña(d, "0000")
                                       Contraseña(d, "4321")
                                   End Sub)
        Responder("dlgContraseña", Sub(d) Contraseña(d, "5678"))
        f.mnuContraseña.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal({"Contraseña incorrecta"}, Mensajes)
        Assert.Equal("5678", Valor("SELECT Contraseña FROM Pas"))
    End Sub

    ' La copia de las dos bases se crea y, al restaurarla, se pierde lo hecho después. El
    ' SQLPath de la instancia (HKLM, lo deja la instalación de SQL Server) se pone si falta.
    <Fact>
    Public Sub LaCopiaDeSeguridadSeCreaYSeRestaura()
        Dim Instancia = "SOFTWARE\Microsoft\Microsoft SQL Server\QUAVORIA"
        Dim Creada = {"SOFTWARE\Microsoft\Microsoft SQL Server", Instancia}.FirstOrDefault(Function(k) Registry.LocalMachine.OpenSubKey(k) Is Nothing)
        If Creada IsNot Nothing Then Registry.LocalMachine.CreateSubKey(Instancia & "\Setup").SetValue("SQLPath", Carpeta)
        Try
            Dim f = Arrancar()
            Responder("dlgCopiasSeguridad", Sub(d)
                                                Dim c = CType(d, TPV.dlgCopiasSeguridad)
                                                c.txtRuta.Text = Carpeta
                                                c.btnCrearCopia.PerformClick()
                                                Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('96', 'TRAS LA COPIA')")
                                                c.btnRestaurar.PerformClick()
                                                c.btnCerrar.PerformClick()
                                            End Sub)
            Responder("MessageBoxForm", Aceptar)
            Responder("MessageBoxForm", Si)
            Responder("MessageBoxForm", Aceptar)
            f.mnuCopia.PerformClick()
            Assert.Empty(Respuestas)
            Assert.Equal({"Copia de Seguridad realizada correctamente", "Restauración Finalizada Correctamente"}, {Mensajes(0), Mensajes(2)})
            Assert.True(IO.File.Exists(IO.Path.Combine(Carpeta, "QuavoriaTPVCopia2.dat")))
            Assert.Equal(0, Valor("SELECT COUNT(*) FROM Almacenes WHERE Codigo = '96'"))
        Finally
            If Creada IsNot Nothing Then Registry.LocalMachine.DeleteSubKeyTree(Creada)
        End Try
    End Sub

    ' Las ventas de unas fechas se exportan a un fichero y, borradas, se importan de él.
    <Fact>
    Public Sub LasVentasExportadasSeImportanDelFichero()
        Dim Dia As New Date(2001, 1, 1), Cobro As New Date(2001, 1, 1, 10, 31, 0)
        Dim Fichero = IO.Path.Combine(Carpeta, "Transpaso.tpv")
        Ejecutar("INSERT INTO CabTicket (NTicket, Total, Pago, Fecha_Hora, Vendedor, Estado, Cobrado, Pendiente, FechaCobro) VALUES ('T0101990001', 12.5, 1, @f, '01', 'C', 12.5, 0, @c)", "@f", Dia.AddHours(10), "@c", Cobro)
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, Concepto, PVP, CodArticulo, Cobrar) VALUES ('T0101990001', '1', 2, 'CAFE CON LECHE', 6.25, '', 1)")
        Dim f = Arrancar()
        Exportar(f, Fichero, Dia)
        Assert.Contains("T0101990001¬'12,5", IO.File.ReadAllText(Fichero))
        Ejecutar("DELETE FROM Tickets WHERE NTicket = 'T0101990001'")
        Ejecutar("DELETE FROM CabTicket WHERE NTicket = 'T0101990001'")
        Importar(f, Fichero)
        Assert.Empty(Respuestas)
        Assert.Equal("La Importación de los datos ha finalizado correctamente", Mensajes.Last)
        Assert.Equal(Cobro, Valor("SELECT FechaCobro FROM CabTicket WHERE NTicket = 'T0101990001'"))
        Assert.Equal("CAFE CON LECHE", Valor("SELECT Concepto FROM Tickets WHERE NTicket = 'T0101990001'"))
    End Sub

    ' El ticket de las 0:00 del día siguiente no va en el traspaso hasta ese día: irá en el del día siguiente.
    <Fact>
    Public Sub ElTicketDeMedianocheNoSeExportaEnElDiaAnterior()
        Dim Dia As New Date(2001, 1, 1)
        Dim Fichero = IO.Path.Combine(Carpeta, "Transpaso.tpv")
        Ejecutar("INSERT INTO CabTicket (NTicket, Total, Pago, Fecha_Hora, Vendedor, Estado, Cobrado, Pendiente) VALUES ('T0101990001', 12.5, 1, @f, '01', 'C', 12.5, 0)", "@f", Dia.AddDays(1))
        Dim f = Arrancar()
        Exportar(f, Fichero, Dia)
        Assert.DoesNotContain("T0101990001", IO.File.ReadAllText(Fichero))
    End Sub

    ' Un albarán de traspaso entra en el almacén por defecto, aunque su línea traiga el almacén de origen.
    <Fact>
    Public Sub ElTraspasoImportadoSumaAlStockDelAlmacenPorDefecto()
        Dim Fichero = IO.Path.Combine(Carpeta, "Albaran.tpv")
        IO.File.WriteAllLines(Fichero, {"*#ALBARAN DE TRANSPASO*#", "*#01/01/01*#", "*#02 - ORIGEN*#", "*#ALBARANLINEAS*#", "¬F99001¬3¬02¬1¬3¬¬¬¬¬0¬0¬0¬PRUEBA¬0¬0¬0¬¬0¬1"})
        Dim f = Arrancar()
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, GrupoTallas, Talla, CodEnvase) VALUES ('F99001', @a, 5, '', '', '')", "@a", TPV.Comun.AlmacenDefecto)
        Importar(f, Fichero)
        Assert.Empty(Respuestas)
        Assert.Equal("La Importación de los datos ha finalizado correctamente", Mensajes.Last)
        Assert.Equal(8.0, CDbl(Valor("SELECT SUM(Cantidad) FROM Stock WHERE CodArticulo = 'F99001' AND CodAlmacen = @a", "@a", TPV.Comun.AlmacenDefecto)))
    End Sub

    ' El rótulo de albaranes pendientes cuenta los del servidor central para este terminal
    ' y, con alguno, abre la lista. El rótulo empieza como lo deja Form1_Load con ActuTermRemoto y
    ' DescargaManual; la configuración (que aquí nombra como central la propia TPVStandar) se pone
    ' después para que no arranquen los hilos de envío.
    <Fact>
    Public Sub ElRotuloDeAlbaranesPendientesLosCuentaYAbreLaLista()
        Dim f = Arrancar()
        Ejecutar("DELETE FROM Configuracion")
        Ejecutar("INSERT INTO Configuracion (ActuTermRemoto, Servidor, Usuario, Pass, BaseDatos, DescargaManual) VALUES (1, '(local)\QUAVORIA', 'sa', 'x', 'TPVStandar', 1)")
        Ejecutar("INSERT INTO AlbaranesS (Codigo, Cliente, Fecha, Transpaso, CodTerminal) VALUES ('A0199001', '1', GETDATE(), 0, @t)", "@t", TPV.Comun.CodigoTerminal)
        f.lbEstadoAlbaranes.Text = "Comprobar albarnes pendientes"
        f.lbEstadoAlbaranes.PerformClick()
        Assert.Equal("Hay 1 albaranes para importar. Haga click aqui para importarlos.", f.lbEstadoAlbaranes.Text)
        Responder("frmAlbaranesRemoto", Sub(a) a.Close())
        f.lbEstadoAlbaranes.PerformClick()
        Assert.Empty(Respuestas)
    End Sub

    ' Con el servidor central apagado la comprobación vuelve tras un intento; el temporizador la repite.
    <Fact>
    Public Sub ConElCentralApagadoLaComprobacionDeAlbaranesVuelve()
        Dim f = Arrancar()
        Ejecutar("DELETE FROM Configuracion")
        Ejecutar("INSERT INTO Configuracion (ActuTermRemoto, Servidor, Usuario, Pass, BaseDatos, DescargaManual) VALUES (1, '127.0.0.1,1', 'sa', 'x', 'TPVStandar', 1)")
        Dim Comprobar As New Threading.Thread(Sub() GetType(TPV.Form1).GetMethod("ComprobarNuevosAlbaranes", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing))
        Comprobar.IsBackground = True
        Comprobar.Start()
        Assert.True(Comprobar.Join(30000), "ComprobarNuevosAlbaranes sigue reintentando la conexión")
    End Sub

    ' "Acerca de" muestra el sector y el tipo elegidos.
    <Fact>
    Public Sub AcercaDeMuestraElSectorYElTipo()
        Dim f = Arrancar("opJoyerias", 0)
        Dim Textos As String = ""
        Responder("dlgAcercaDe", Sub(d)
                                     Dim a = CType(d, TPV.dlgAcercaDe)
                                     Textos = a.lblConfiguracion.Text & " / " & a.lbInfoVersion.Text
                                     a.btnCerrar.PerformClick()
                                 End Sub)
        f.miAcercaDe.PerformClick()
        Assert.Equal("4. TPV Joyerías y Platerías / Versión Básica", Textos)
    End Sub

    ' Cambiar el nº de licencia (otra demo) cambia el sector y adapta la ventana.
    <Fact>
    Public Sub CambiarElNumeroDeLicenciaAdaptaLaVentana()
        Dim f = Arrancar("opEstandar", 1)
        Demo("opRestaurantes", 0)
        f.miCambiarLicencia.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal({3S, 5S}, {TPV.Comun.VersionTPV, TPV.Comun.TipoVersionTPV})
        Assert.Equal("VERSIÓN BÁSICA", f.lbInfoVersion.Text)
        Assert.False(f.mnConfiguracion.Visible)
    End Sub

    ' Cambiar Nº de Licencia: cada cambio pone el título de su versión, y la avanzada vuelve a mostrar la identificación del terminal.
    <Fact>
    Public Sub CambiarDosVecesDeVersionPoneSuTituloYSusMenus()
        Dim f = Arrancar("opGestionComercial", 0)
        Demo("opEstandar", 0)
        f.miCambiarLicencia.PerformClick()
        Assert.StartsWith("APLICACIÓN DE TPV V. ", f.Text)
        Demo("opEstandar", 1)
        f.miCambiarLicencia.PerformClick()
        Assert.Empty(Respuestas)
        Assert.True(f.mnConfiguracion.Visible And f.MenuItem6.Visible)
    End Sub

    ' Salir pide confirmación; "No" deja la ventana abierta.
    <Fact>
    Public Sub SalirPideConfirmacion()
        Dim f = Arrancar()
        Responder("MessageBoxForm", Sub(m) m.DialogResult = DialogResult.No)
        f.btnSalir.PerformClick()
        Assert.True(f.Visible)
        Responder("MessageBoxForm", Si)
        f.btnSalir.PerformClick()
        Assert.False(f.Visible)
        Assert.Equal("¿Desea salir de la aplicación TPV-Commerce?", Mensajes.Distinct.Single)
    End Sub

    ' "No" al salir deja en marcha los hilos de la sincronización remota.
    <Fact>
    Public Sub SalirConNoNoParaLaSincronizacion()
        Dim f = Arrancar()
        Dim Hilo As New Threading.Thread(Sub() Threading.Thread.Sleep(Threading.Timeout.Infinite))
        Hilo.IsBackground = True
        Hilo.Start()
        GetType(TPV.Form1).GetField("HiloEnvio", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, Hilo)
        Responder("MessageBoxForm", Sub(m) m.DialogResult = DialogResult.No)
        f.btnSalir.PerformClick()
        Assert.True(Hilo.IsAlive)
        Hilo.Abort()
    End Sub

    ' GESTIÓN pide la contraseña y abre frmGestion como Comun.MDIGestion.
    <Fact>
    Public Sub GestionSeAbreTrasLaContraseña()
        Ejecutar("DELETE FROM Pas")
        Ejecutar("INSERT INTO Pas (Contraseña) VALUES ('4321')")
        Dim f = Arrancar()
        Dim Abierta As Boolean
        Responder("dlgContraseña", Sub(d) Contraseña(d, "4321"))
        Responder("frmGestion", Sub(g)
                                    Abierta = g Is TPV.Comun.MDIGestion
                                    g.Close()
                                End Sub)
        f.btnGestion.PerformClick()
        Assert.Empty(Respuestas)
        Assert.True(Abierta)
        Assert.Null(TPV.Comun.MDIGestion)
    End Sub

    ' TPV abre la caja del sector: comercio frmTPV, hostelería frmTPV_PUBS (que pide mesa), táctil frmTPVTactil.
    <Fact>
    Public Sub ElBotonTPVAbreLaCajaDelSector()
        For Each caso In {({"opEstandar", "frmTPV"}), ({"opRestaurantes", "frmTPV_PUBS"}), ({"opEstandarTactil", "frmTPVTactil"})}
            Dim f = Arrancar(caso(0))
            If caso(1) = "frmTPV_PUBS" Then Responder("dlgMesas", Sub(m) m.DialogResult = DialogResult.Cancel)
            Responder(caso(1), Sub(v) v.Close())
            f.btnTPV.PerformClick()
            Assert.Empty(Respuestas)
            Assert.True(f.Visible)
        Next
        Assert.Empty(Mensajes)
    End Sub

End Class
