Imports System.Reflection

' Los diálogos de alta y modificación de la configuración y la gestión, cada uno desde la ventana
' que lo abre, contra el sustituto de SQL Server. Contestar responde al diálogo modal desde dentro
' de su ShowDialog: lo rellena en cuanto se abre y pulsa su botón.
Public Class DialogosTests
    Implements IDisposable

    ''' <summary>
    ''' Holds every form a test opens, including the agenda windows built directly with New, so that
    ''' Dispose can dispose them all even when an assertion fails.
    ''' </summary>
    Private ReadOnly Ventanas As New List(Of Form)
    ''' <summary>
    ''' SQL statements that Dispose runs in the order they were added. Most tests register their
    ''' DELETE before the dialog writes, so the row is removed whatever the outcome.
    ''' </summary>
    Private ReadOnly Limpieza As New List(Of String)
    ''' <summary>
    ''' Captured when the test object is built so that Dispose can put it back. The price test
    ''' changes it to 1.
    ''' </summary>
    Private ReadOnly VersionTPV As Short = Comun.VersionTPV

    Public Sub New()
        Preparar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The version is restored first. The windows are then disposed before the cleanup SQL runs
        ' against the rows they may have written.
        Comun.VersionTPV = VersionTPV
        For Each v As Form In Ventanas
            v.Dispose()
        Next
        For Each sql As String In Limpieza
            Ejecutar(sql)
        Next
    End Sub

#Region "Ayudas"
    ' La ventana que abre el diálogo; Mostrar la carga como al abrirla el usuario.
    Private Function Abrir(Of T As {Form, New})(Optional ByVal Mostrar As Boolean = True) As T
        ' The {Form, New} constraint lets one helper build any window. With Mostrar False the form
        ' is never shown, so its Load does not run. Tests that fill controls themselves, or that
        ' need an empty list, use that.
        Dim v As New T
        Ventanas.Add(v)
        If Mostrar Then v.Show()
        Return v
    End Function

    ' Pulsa un botón, aunque su pestaña no esté a la vista, o el botón n de una barra.
    Private Shared Sub Pulsar(ByVal Ventana As Form, ByVal Nombre As String, Optional ByVal n As Integer = -1)
        ' OnClick is protected on Control, so it is reached by reflection with these flags.
        ' Calling it raises Click directly, without PerformClick's check that the control can be
        ' selected, so a button on a hidden tab page still fires.
        Const Oculto As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        If n < 0 Then
            GetType(Control).GetMethod("OnClick", Oculto).Invoke(Ctl(Ventana, Nombre), New Object() {EventArgs.Empty})
        Else
            ' With n given, the click goes to button n of a bar rather than to the named control.
            ' The add tests pass 3 for BarraTipo.
            PulsarBoton(Ctl(Ventana, Nombre), n)
        End If
    End Sub

    ' Escribe en los controles por parejas (nombre, texto), como el usuario.
    Private Shared Sub Textos(ByVal Ventana As Form, ByVal ParamArray Parejas() As String)
        ' Parejas must hold an even count, walked two at a time as name then text. With an odd
        ' count, the last name has no partner and Parejas(i + 1) is out of range.
        For i As Integer = 0 To Parejas.Length - 1 Step 2
            Ctl(Ventana, Parejas(i)).Text = Parejas(i + 1)
        Next
    End Sub

    ' En cuanto se abra un diálogo T, Rellenar lo llena y se pulsa su Boton.
    Private Shared Sub Contestar(Of T As Form)(ByVal Rellenar As Action(Of T), Optional ByVal Boton As String = "btnAceptar")
        ' It must be called before the click that opens the dialog, because ShowDialog blocks
        ' until the dialog closes. The predicate picks the form by type. Rellenar runs before the
        ' button is pressed, so the values are in place when the dialog's handler reads them.
        AlAbrirse(Function(f) TypeOf f Is T, Sub(f)
                                                 Rellenar(CType(f, T))
                                                 Pulsar(f, Boton)
                                             End Sub)
    End Sub
#End Region

#Region "Tablas de configuración"
    <Fact>
    Public Sub UnTipoDeIVANuevoQuedaConSuValorYRecargo()
        Limpieza.Add("DELETE FROM TiposIVA WHERE Descripcion='IVA DE PRUEBA'")
        Dim v As TPV.dlgTiposIVA = Abrir(Of TPV.dlgTiposIVA)()
        ' The text "7,5" uses a comma as the decimal mark, and the test expects it to come back
        ' from TiposIVA as 7.5.
        Contestar(Of TPV.dlgAñadirTipoIVA)(Sub(d) Textos(d, "txtDescripcion", "IVA DE PRUEBA", "txtIVA", "7,5", "txtRecargo", "1"))
        ' The answer is armed first; button 3 of the bar is what opens dlgAñadirTipoIVA here.
        Pulsar(v, "BarraTipo", 3)
        Dim fila As DataRow = Leer("SELECT Valor, Recargo FROM TiposIVA WHERE Descripcion='IVA DE PRUEBA'").Rows(0)
        Assert.Equal(7.5, CDbl(fila(0)))
        Assert.Equal(1.0, CDbl(fila(1)))
    End Sub

    <Fact>
    Public Sub UnTipoDeRetencionNuevoQuedaConSuPorcentaje()
        Limpieza.Add("DELETE FROM TiposRetensionIngresos WHERE Descripcion='RETENCION DE PRUEBA'")
        Dim v As TPV.dlgTiposRetencionesIngresos = Abrir(Of TPV.dlgTiposRetencionesIngresos)()
        Contestar(Of TPV.dlgAñadirTipoRetIngresos)(Sub(d) Textos(d, "txtDescripcion", "RETENCION DE PRUEBA", "txtIRPF", "15", "txtSubCuenta", "4751000"))
        Pulsar(v, "BarraTipo", 3)
        Dim fila As DataRow = Leer("SELECT Valor, SubCuenta FROM TiposRetensionIngresos WHERE Descripcion='RETENCION DE PRUEBA'").Rows(0)
        Assert.Equal(15.0, CDbl(fila(0)))
        ' SubCuenta is compared as the same string that was typed, so the account code stays text
        ' in the table.
        Assert.Equal("4751000", fila(1))
    End Sub

    ' El número que propone frmTerminales es el que se guarda, con su dirección.
    <Fact>
    Public Sub UnTerminalNuevoQuedaConElNumeroPropuestoYSuIP()
        Dim Numero As String = ""
        Limpieza.Add("DELETE FROM lstTerminales WHERE Descripcion='TERMINAL DE PRUEBA'")
        Dim v As TPV.frmTerminales = Abrir(Of TPV.frmTerminales)()
        Contestar(Of TPV.dlgAñadirTerminal)(Sub(d)
                                               ' The code the dialog proposes is read before
                                               ' anything is typed. The assertion then checks that
                                               ' this exact number, not a recalculated one, is what
                                               ' lstTerminales stores.
                                               Numero = Ctl(d, "txtCodigo").Text
                                               Textos(d, "txtDescripcion", "TERMINAL DE PRUEBA", "txtIP", "192.168.1.50")
                                           End Sub)
        Pulsar(v, "BarraTipo", 3)
        Dim fila As DataRow = Leer("SELECT NTerminal, DireccionIP FROM lstTerminales WHERE Descripcion='TERMINAL DE PRUEBA'").Rows(0)
        Assert.Equal(Numero, fila(0))
        Assert.Equal("192.168.1.50", fila(1))
    End Sub

    <Fact>
    Public Sub UnVendedorNuevoQuedaConSuTarjetaYColor()
        Limpieza.Add("DELETE FROM Usuarios WHERE Nombre='VENDEDOR DE PRUEBA'")
        Dim v As TPV.frmVendedores = Abrir(Of TPV.frmVendedores)()
        Contestar(Of TPV.dlgAñadirUsuario)(Sub(d)
                                              Textos(d, "txtNombre", "VENDEDOR DE PRUEBA", "txtTarjeta", "12345")
                                              ' The colour is set straight on the panel's
                                              ' BackColor. The stored value is compared with
                                              ' Color.Orange.ToArgb, so the table keeps it as its
                                              ' ARGB integer.
                                              Ctl(d, "pColorSeleccionado").BackColor = Color.Orange
                                          End Sub)
        Pulsar(v, "BarraTipo", 3)
        Dim fila As DataRow = Leer("SELECT Tarjeta, Color FROM Usuarios WHERE Nombre='VENDEDOR DE PRUEBA'").Rows(0)
        Assert.Equal("12345", fila(0))
        Assert.Equal(Color.Orange.ToArgb, CInt(fila(1)))
    End Sub

    ' Las líneas del visor se guardan desde la lista al aceptar la configuración.
    <Fact>
    Public Sub UnMensajeDelVisorEntraEnLaListaConSusDosLineas()
        ' Left unshown, so Load does not fill TablaPubli with saved messages. The new message is
        ' then item 0, numbered "1".
        Dim v As TPV.frmConfiguracion = Abrir(Of TPV.frmConfiguracion)(False)
        Contestar(Of TPV.dlgAñadirPubliVisor)(Sub(d) Textos(d, "txtLinea1", "OFERTA DEL DIA", "txtLinea2", "CAFE 1 EURO"))
        Pulsar(v, "btnAñadir")
        Dim fila As ListViewItem = CType(Ctl(v, "TablaPubli"), ListView).Items(0)
        Assert.Equal({"1", "OFERTA DEL DIA", "CAFE 1 EURO"}, {fila.Text, fila.SubItems(1).Text, fila.SubItems(2).Text})
    End Sub

    <Fact>
    Public Sub UnaFormaDePagoWebNuevaQueda()
        Limpieza.Add("DELETE FROM FormasPagoWeb WHERE Nombre='PAGO DE PRUEBA'")
        Dim v As TPV.dlgGenerarWEB = Abrir(Of TPV.dlgGenerarWEB)()
        Contestar(Of TPV.dlgAñadirFPagoWeb)(Sub(d) Textos(d, "txtNombre", "PAGO DE PRUEBA"))
        Pulsar(v, "btnAñaFpago")
        ' Exactly one row is expected, so a second row with the same name would also fail the
        ' test.
        Assert.Equal(1, Leer("SELECT Codigo FROM FormasPagoWeb WHERE Nombre='PAGO DE PRUEBA'").Rows.Count)
    End Sub
#End Region

#Region "Tablas de artículos"
    <Fact>
    Public Sub UnDepartamentoNuevoQuedaConSuCodigo()
        Dim Codigo As String = ""
        Limpieza.Add("DELETE FROM Departamentos WHERE Departamento='DEPARTAMENTO DE PRUEBA'")
        Dim v As TPV.frmDepartamentos = Abrir(Of TPV.frmDepartamentos)()
        Contestar(Of TPV.dlgAñadirDepartamento)(Sub(d)
                                                   ' The code is taken from the dialog's label as it
                                                   ' opens; the row saved under that description must
                                                   ' carry the same code.
                                                   Codigo = Ctl(d, "lblCodigo").Text
                                                   Textos(d, "txtDepartamento", "DEPARTAMENTO DE PRUEBA")
                                               End Sub)
        Pulsar(v, "btnAñadir")
        Assert.Equal(Codigo, Leer("SELECT Codigo FROM Departamentos WHERE Departamento='DEPARTAMENTO DE PRUEBA'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub UnDisenoNuevoQuedaConSuCodigo()
        Dim Codigo As String = ""
        Limpieza.Add("DELETE FROM Diseños WHERE Diseño='DISEÑO DE PRUEBA'")
        Dim v As TPV.dlgDiseños = Abrir(Of TPV.dlgDiseños)()
        Contestar(Of TPV.dlgAñadirDiseño)(Sub(d)
                                             Codigo = Ctl(d, "lblCodigo").Text
                                             Textos(d, "txtDiseño", "DISEÑO DE PRUEBA")
                                         End Sub)
        Pulsar(v, "btnAñadir")
        Assert.Equal(Codigo, Leer("SELECT Codigo FROM Diseños WHERE Diseño='DISEÑO DE PRUEBA'").Rows(0)(0))
    End Sub

    ' Precio de un artículo desde una entrada (no en la versión 3, de contabilidad): coste 10,
    ' beneficio 50 % e IVA 21 dan 15 y 18,15.
    <Fact>
    Public Sub LosPreciosDeUnArticuloSeRecalculanYGuardanDesdeUnaEntrada()
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CosteR, Coste, Beneficio, Precio, PVP, Impuestos, ImpuestosR, Recargo, PrecioActual) VALUES ('999901', 'ARTICULO DE PRUEBA', 10, 12.1, 0, 10, 12.1, 21, 21, 0, 0)")
        ' Here cleanup is registered after the INSERT. The starting prices (Coste 12.1, PVP 12.1,
        ' Beneficio 0) differ from the expected ones, so only a recalculation passes.
        Limpieza.Add("DELETE FROM Articulos WHERE CodArticulo='999901'")
        ' Set to 1 to avoid the version 3 path; Dispose restores the captured value.
        Comun.VersionTPV = 1
        Dim v As TPV.frmEntradas = Abrir(Of TPV.frmEntradas)(False)
        ' The unshown window is pointed at article 999901 through this label, and the check then
        ' reads that article's row.
        Ctl(v, "lblCodArtPrecios").Text = "999901"
        Contestar(Of TPV.dlgPreciosArticulos)(Sub(d) Textos(d, "txtBeneficio1", "50"))
        Pulsar(v, "btnModPrecios")
        Dim fila As DataRow = Leer("SELECT Beneficio, Precio, PVP FROM Articulos WHERE CodArticulo='999901'").Rows(0)
        ' The three doubles are compared exactly. Beneficio must read back as 50, Precio as 15 and
        ' PVP as 18.15.
        Assert.Equal({50.0, 15.0, 18.15}, {CDbl(fila(0)), CDbl(fila(1)), CDbl(fila(2))})
    End Sub

    ' Un precio por proveedor de la ficha: lleva su código propio y el P.V.P. que sale del coste.
    <Fact>
    Public Sub UnPrecioNuevoDelArticuloEntraEnSuListaCalculado()
        Dim v As TPV.dlgNuevoArticulo = Abrir(Of TPV.dlgNuevoArticulo)(False)
        ' The article code is set first because column 3 of the new price row, 0123AA, is checked
        ' alongside the prices.
        Ctl(v, "lbCodigo").Text = "000123"
        Contestar(Of TPV.dlgAñadirPrecio)(Sub(d) Textos(d, "txtCosteCompras", "10", "txtBeneficio1", "50", "txtPVP1", "16"))
        Pulsar(v, "btnAñadirPrecio")
        Dim fila As ListViewItem = CType(Ctl(v, "lstPrecios"), ListView).Items(0)
        ' Column 11 is cost 10 plus 50 % benefit, 10 × 1.5 = 15, shown as "15,00". Column 14 is
        ' the typed P.V.P. 16 with two decimals.
        Assert.Equal({"0123AA", "15,00", "16,00"}, {fila.SubItems(3).Text, fila.SubItems(11).Text, fila.SubItems(14).Text})
    End Sub
#End Region

#Region "Clientes y agenda"
    <Fact>
    Public Sub UnContactoNuevoEntraEnLaListaDelCliente()
        Dim v As TPV.frmClientes = Abrir(Of TPV.frmClientes)(False)
        Contestar(Of TPV.dlgAñadirContacto)(Sub(d) Textos(d, "txtNombre", "ANA", "txtCargo", "COMPRAS", "txtTelefonos", "600000000"))
        Pulsar(v, "btnAñadirContacto")
        Dim fila As ListViewItem = CType(Ctl(v, "ListaContactos"), ListView).Items(0)
        ' The first contact of an empty list is numbered "001", padded to three digits.
        Assert.Equal({"001", "ANA", "COMPRAS", "600000000"}, {fila.Text, fila.SubItems(1).Text, fila.SubItems(2).Text, fila.SubItems(3).Text})
    End Sub

    <Fact>
    Public Sub UnaLineaNuevaEntraEnElHistorialDelCliente()
        Dim v As TPV.frmClientes = Abrir(Of TPV.frmClientes)(False)
        Contestar(Of TPV.dlgAñadirHistorial)(Sub(d) Textos(d, "txtConcepto", "PRIMERA VISITA", "txtComentario", "SIN ALERGIAS"))
        Pulsar(v, "btnAñadirHistorial")
        Dim fila As ListViewItem = CType(Ctl(v, "lstHistorial"), ListView).Items(0)
        ' The date column carries today's date in dd/MM/yyyy form, next to the typed concept and
        ' comment.
        Assert.Equal({"1", Today.ToString("dd/MM/yyyy"), "PRIMERA VISITA", "SIN ALERGIAS"}, {fila.Text, fila.SubItems(1).Text, fila.SubItems(2).Text, fila.SubItems(3).Text})
    End Sub

    ' La lista se carga con los tratamientos que haya; el nuevo toma el código siguiente.
    <Fact>
    Public Sub UnTratamientoNuevoQuedaConElCodigoSiguiente()
        ' One existing code, 9001, is inserted so that the new treatment must take 9002. Cleanup
        ' covers both codes.
        Ejecutar("INSERT INTO Tratamientos (cdTratamiento, Descripcion) VALUES ('9001', 'TRATAMIENTO PREVIO')")
        Limpieza.Add("DELETE FROM Tratamientos WHERE cdTratamiento IN ('9001', '9002')")
        Dim v As TPV.dlgTratamientosTPV = Abrir(Of TPV.dlgTratamientosTPV)()
        Contestar(Of TPV.dlgAñadirTratamiento)(Sub(d) Textos(d, "txtNombre", "TRATAMIENTO DE PRUEBA"))
        Pulsar(v, "btnAñadirHistorial")
        Assert.Equal("9002", Leer("SELECT cdTratamiento FROM Tratamientos WHERE Descripcion='TRATAMIENTO DE PRUEBA'").Rows(0)(0))
    End Sub

    ' La cita se guarda en el día de la agenda, a la hora indicada, y queda seleccionada.
    <Fact>
    Public Sub UnaCitaNuevaQuedaEnSuDiaYSeSelecciona()
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99990', 'CLIENTE DE LA CITA')")
        Limpieza.Add("DELETE FROM Clientes WHERE NCliente='99990'")
        Limpieza.Add("DELETE FROM CitasAgenda WHERE NCliente='99990'")
        ' Built directly because NCliente and DiaCitas must be set before Show, which Abrir cannot
        ' do. It is still added to Ventanas for disposal.
        Dim v As New TPV.dlgVerCitas With {.NCliente = "99990", .DiaCitas = #3/15/2030#}
        Ventanas.Add(v)
        v.Show()
        Contestar(Of TPV.dlgAñadirCita)(Sub(d)
                                           ' Start and end times fall on DiaCitas, 15 March 2030,
                                           ' so the appointment belongs to the day the window
                                           ' shows.
                                           CType(Ctl(d, "dtHora"), DateTimePicker).Value = #3/15/2030 10:30:00 AM#
                                           CType(Ctl(d, "dtFin"), DateTimePicker).Value = #3/15/2030 11:00:00 AM#
                                           Textos(d, "txtConcepto", "REVISION")
                                       End Sub)
        Pulsar(v, "btnAñadir")
        Dim fila As DataRow = Leer("SELECT ID, Fecha, FechaFin, Concepto FROM CitasAgenda WHERE NCliente='99990'").Rows(0)
        Assert.Equal({#3/15/2030 10:30:00 AM#, #3/15/2030 11:00:00 AM#}, {CDate(fila(1)), CDate(fila(2))})
        Assert.Equal("REVISION", fila(3))
        ' Assert.Single demands exactly one selected row. Its Tag must equal the ID the table gave
        ' the new appointment.
        Assert.Equal(CInt(fila(0)), CInt(Assert.Single(CType(Ctl(v, "Tabla"), ListView).SelectedItems).Tag))
    End Sub

    ' Al modificarla, la cita guarda la nueva hora y concepto en su misma fila.
    <Fact>
    Public Sub UnaCitaModificadaCambiaEnSuFila()
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99991', 'CLIENTE DE LA CITA')")
        ' Dates are written as day/month/two-digit year text. They are read back as 17 March 2030,
        ' 9:00 to 9:30.
        Ejecutar("INSERT INTO CitasAgenda (Fecha, FechaFin, NCliente, NUsuario, Concepto, Visitado) VALUES ('17/03/30 09:00', '17/03/30 09:30', '99991', '', 'PRIMERA', 0)")
        Limpieza.Add("DELETE FROM Clientes WHERE NCliente='99991'")
        Limpieza.Add("DELETE FROM CitasAgenda WHERE NCliente='99991'")
        Dim ID As Integer = CInt(Leer("SELECT ID FROM CitasAgenda WHERE NCliente='99991'").Rows(0)(0))
        Dim v As New TPV.dlgVerCitas With {.DiaCitas = #3/17/2030#}
        Ventanas.Add(v)
        v.Show()
        ' Only the row whose Tag is the appointment's ID is selected; btnModificar then acts on
        ' that selection.
        For Each fila As ListViewItem In CType(Ctl(v, "Tabla"), ListView).Items
            fila.Selected = (CInt(fila.Tag) = ID)
        Next
        Contestar(Of TPV.dlgAñadirCita)(Sub(d)
                                           CType(Ctl(d, "dtHora"), DateTimePicker).Value = #3/17/2030 12:00:00 PM#
                                           CType(Ctl(d, "dtFin"), DateTimePicker).Value = #3/17/2030 12:45:00 PM#
                                           Textos(d, "txtConcepto", "SEGUNDA")
                                       End Sub)
        Pulsar(v, "btnModificar")
        Dim cita As DataRow = Leer("SELECT ID, Fecha, FechaFin, Concepto FROM CitasAgenda WHERE NCliente='99991'").Rows(0)
        ' ItemArray compares all four columns at once. An unchanged ID with new times and concept
        ' shows the same row was updated.
        Assert.Equal(New Object() {ID, #3/17/2030 12:00:00 PM#, #3/17/2030 12:45:00 PM#, "SEGUNDA"}, cita.ItemArray)
    End Sub

    ' Al pegar una cita movida en otro día, su fin se va con ella y guarda su hora.
    <Fact>
    Public Sub UnaCitaMovidaLlevaSuFinAlNuevoDia()
        Ejecutar("INSERT INTO CitasAgenda (Fecha, FechaFin, NCliente, NUsuario, Concepto, Visitado) VALUES ('18/03/30 09:00', '18/03/30 09:30', '99992', '', 'MOVIDA', 0)")
        Limpieza.Add("DELETE FROM CitasAgenda WHERE NCliente='99992'")
        Dim ID As Integer = CInt(Valor("SELECT ID FROM CitasAgenda WHERE NCliente='99992'"))
        ' CambiarCita carries the ID of the appointment from 18 March as the one to paste, and
        ' DiaCitas is the 19th it is pasted into.
        Dim v As New TPV.dlgVerCitas With {.DiaCitas = #3/19/2030#, .CambiarCita = ID}
        Ventanas.Add(v)
        v.Show()
        ' The confirmation box is found by its form type name and answered Yes so that the paste
        ' goes ahead.
        AlAbrirse(Function(f) f.GetType.Name = "MessageBoxForm", Sub(m) m.DialogResult = DialogResult.Yes)
        Pulsar(v, "btnCambiarCita")
        Dim cita As DataRow = Leer("SELECT Fecha, FechaFin FROM CitasAgenda WHERE ID=@ID", "@ID", ID).Rows(0)
        ' Moving from the 18th to the 19th keeps both times: 9:00 to 9:30 becomes 19 March 9:00 to
        ' 9:30.
        Assert.Equal({#3/19/2030 9:00:00 AM#, #3/19/2030 9:30:00 AM#}, {CDate(cita(0)), CDate(cita(1))})
    End Sub

    ' La cita nueva es del cliente que se está viendo, aunque se haya cambiado en la ventana.
    <Fact>
    Public Sub UnaCitaNuevaEsDelClienteALaVista()
        Dim v As New TPV.dlgVerCitasCliente With {.NCliente = "99993"}
        Ventanas.Add(v)
        v.Show()
        ' The window was given 99993, but its text box is changed to 99994. The dialog is expected
        ' to receive the number in the box.
        Ctl(v, "txtNCliente").Text = "99994"
        Dim Cliente As String = ""
        ' The dialog is answered with btnCancelar, so it is only inspected and no appointment is
        ' saved.
        Contestar(Of TPV.dlgAñadirCita)(Sub(d) Cliente = Ctl(d, "txtNCliente").Text, "btnCancelar")
        Pulsar(v, "btnAñadir")
        Assert.Equal("99994", Cliente)
    End Sub

    ' Con la vista por horas el día son 24 tramos de al menos tres filas.
    <Fact>
    Public Sub LaVistaPorHorasReparteElDiaEnVeinticuatroTramos()
        Dim v As New TPV.dlgVerCitas With {.DiaCitas = #3/16/2030#}
        Ventanas.Add(v)
        v.Show()
        Try
            Contestar(Of TPV.dlgConfigVistaAgenda)(Sub(d) CType(Ctl(d, "cmbVista"), ComboBox).SelectedItem = "HORAS")
            Pulsar(v, "btnConfigVista")
            ' 24 hours × 3 rows each = 72 items in the list.
            Assert.Equal(72, CType(Ctl(v, "Tabla"), ListView).Items.Count)
        Finally
            ' Runs even if the assertion fails, writing the quarter-hour view back so later
            ' windows do not open in the hourly one.
            My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VISTAAGENDA").SetValue("Vista", "CUARTOS DE HORA")
        End Try
    End Sub

    ' Con varios formatos de etiqueta el diálogo los ofrece todos, con el primero elegido.
    <Fact>
    Public Sub ConVariosFormatosDeEtiquetaSeOfrecenTodos()
        ' GetTempFileName creates each file, so both format paths exist on disk; the Finally block
        ' deletes them.
        Dim Formatos As String() = {IO.Path.GetTempFileName(), IO.Path.GetTempFileName()}
        Dim Anterior As Comun.Etiq() = Comun.BufferEtiq
        ' Etiq(1) gives an array of two elements, but only element 0 gets a path. The saved buffer
        ' is put back in Finally.
        Comun.BufferEtiq = New Comun.Etiq(1) {}
        Comun.BufferEtiq(0).RutaEtiq = Formatos(1)
        Dim Ofrecidos As New List(Of String)
        Try
            Dim v As TPV.dlgImprimirEtiquetas = Abrir(Of TPV.dlgImprimirEtiquetas)(False)
            ' The window's own label names Formatos(0), and the buffer names Formatos(1). Both are
            ' expected in the combo, with Formatos(0) first.
            Ctl(v, "lblRutaEtiqueta").Text = Formatos(0)
            Contestar(Of TPV.dlgImprFormEtiq)(Sub(d)
                                                 Dim c As ComboBox = CType(Ctl(d, "cmbFormatoEtiq"), ComboBox)
                                                 For Each Formato As String In c.Items
                                                     Ofrecidos.Add(Formato)
                                                 Next
                                                 ' The combo's Text is appended after its items, so
                                                 ' the last entry of Ofrecidos records which format
                                                 ' starts selected.
                                                 Ofrecidos.Add(c.Text)
                                             End Sub, "btnCancelar")
            ' The dialog is answered with btnCancelar, so the click only opens it and nothing is
            ' printed.
            Pulsar(v, "btnImprimir")
            Assert.Equal({Formatos(0), Formatos(1), Formatos(0)}, Ofrecidos.ToArray)
        Finally
            Comun.BufferEtiq = Anterior
            For Each f As String In Formatos
                IO.File.Delete(f)
            Next
        End Try
    End Sub
#End Region
End Class
