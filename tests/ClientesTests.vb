' La ficha de clientes (frmClientes) como la abre Archivos › Clientes: la barra (Nuevo 3,
' Modificar 4, Guardar 5, Deshacer 6) y su propio código de guardar contra el sustituto de SQL Server;
' la prueba contesta los MsgBox (MessageBoxForm en Mono) que abre el programa.
Public Class ClientesTests
    Implements IDisposable

    Private ReadOnly Respuestas As New Contestador
    Private ReadOnly Ventanas As New List(Of Form)
    ''' <summary>
    ''' Field initializers run before the constructor body, so these capture the shared settings
    ''' before they are changed, and Dispose puts them back.
    ''' </summary>
    Private ReadOnly VersionTPV As Short = TPV.Comun.VersionTPV
    Private ReadOnly Demo As Boolean = TPV.Comun.VersionDemostrativa

    Public Sub New()
        Preparar()
        ' Each test starts on edition 1; a test that needs another edition sets it itself, as the
        ' treatment test does with 5.
        TPV.Comun.VersionTPV = 1
    End Sub

    ''' <summary>
    ''' xUnit calls this after every test. The forms are disposed before the clean-up. Child rows in
    ''' ContactosClientes, Documentacion and HistorialClientes are deleted before Clientes because
    ''' their subqueries find the test clients by name; deleting Clientes first would leave those
    ''' rows unreachable. The treatment '99T' goes last, after the history rows that name it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        For Each f As Form In Ventanas
            f.Dispose()
        Next
        Ejecutar("DELETE FROM ContactosClientes WHERE NCliente IN (SELECT NCliente FROM Clientes WHERE Nombre LIKE 'CLIENTE DE PRUEBA%')")
        Ejecutar("DELETE FROM Documentacion WHERE NCliente IN (SELECT NCliente FROM Clientes WHERE Nombre LIKE 'CLIENTE DE PRUEBA%')")
        Ejecutar("DELETE FROM HistorialClientes WHERE NCliente IN (SELECT NCliente FROM Clientes WHERE Nombre LIKE 'CLIENTE DE PRUEBA%')")
        Ejecutar("DELETE FROM Clientes WHERE Nombre LIKE 'CLIENTE DE PRUEBA%'")
        Ejecutar("DELETE FROM Tratamientos WHERE cdTratamiento='99T'")
        TPV.Comun.VersionTPV = VersionTPV
        TPV.Comun.VersionDemostrativa = Demo
    End Sub

    ''' <summary>
    ''' NClienteIni is set before Show so that the form loads that client; the empty default opens
    ''' the form with no client. DoEvents lets the form's loading finish before the test reads its
    ''' fields.
    ''' </summary>
    Private Function Abrir(Optional ByVal NCliente As String = "") As TPV.frmClientes
        Dim f As New TPV.frmClientes
        Ventanas.Add(f)
        f.NClienteIni = NCliente
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Pulsa el botón n de la barra, contestando en orden los MsgBox que abra.
    Private Sub Pulsar(ByVal f As TPV.frmClientes, ByVal n As Integer, ParamArray Respuesta() As DialogResult)
        Respuestas.Responder(Respuesta)
        PulsarBoton(f.BarraClientes, n)
        ' The check fails the test if the button opened fewer message boxes than the answers
        ' given, since each queued answer must have been used.
        Assert.Empty(Respuestas)
    End Sub

    <Fact>
    Public Sub UnClienteNuevoSeGuardaConSusDatosYContactos()
        Dim f = Abrir()
        Pulsar(f, 3)
        Dim NCliente As String = f.txtNCliente.Text
        ' A new client gets a five-character number, which is then used to find the saved row.
        Assert.Equal(5, NCliente.Length)
        f.txtNombre.Text = "CLIENTE DE PRUEBA NUEVO"
        f.txtPoblacion.Text = "VALENCIA"
        f.txtTelefono.Text = "600111222"
        f.ckDescuento.Checked = True
        f.cbTarifaDefecto.SelectedIndex = 2
        f.ListaContactos.Items.Add(New ListViewItem({"001", "ANA", "COMPRAS", "600000000", "ana@correo.es", ""}))
        ' Saving asks for confirmation, answered Yes; the assertions below read what actually
        ' reached the database.
        Pulsar(f, 5, DialogResult.Yes)

        Dim fila As DataRow = Leer("SELECT * FROM Clientes WHERE NCliente='" & NCliente & "'").Rows(0)
        Assert.Equal({"CLIENTE DE PRUEBA NUEVO", "VALENCIA", "600111222"}, {fila("Nombre"), fila("Poblacion"), fila("Telefono")})
        ' TarifaDefecto 2 comes from the combo index set above, while FPago was never touched and
        ' must be saved as 0.
        Assert.Equal({True, 2, 0}, {CBool(fila("Descuento")), CInt(fila("TarifaDefecto")), CInt(fila("FPago"))})
        Assert.Equal("ANA", Leer("SELECT Contacto FROM ContactosClientes WHERE NCliente='" & NCliente & "'").Rows(0)(0))
        Assert.True(f.btnModificar.Enabled)
    End Sub

    <Fact>
    Public Sub UnClienteModificadoSeReescribeConSusContactos()
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, Telefono, FPago, TarifaDefecto) VALUES ('99981', 'CLIENTE DE PRUEBA ANTIGUO', '961000000', 0, 0)")
        Ejecutar("INSERT INTO ContactosClientes (NCliente, NContacto, Contacto) VALUES ('99981', '001', 'PEDRO')")
        Dim f = Abrir("99981")
        Assert.Equal("CLIENTE DE PRUEBA ANTIGUO", f.txtNombre.Text)
        Pulsar(f, 4)
        f.txtNombre.Text = "CLIENTE DE PRUEBA MODIFICADO"
        Pulsar(f, 5, DialogResult.Yes)

        Dim filas As DataTable = Leer("SELECT Nombre, Telefono FROM Clientes WHERE NCliente='99981'")
        ' Exactly one row proves that saving a modified client rewrites the existing row instead
        ' of adding another, and the unchanged phone number must survive.
        Assert.Equal(1, filas.Rows.Count)
        Assert.Equal({"CLIENTE DE PRUEBA MODIFICADO", "961000000"}, {filas.Rows(0)(0), filas.Rows(0)(1)})
        Assert.Equal("PEDRO", Leer("SELECT Contacto FROM ContactosClientes WHERE NCliente='99981'").Rows(0)(0))
    End Sub

    ' Una ficha abierta por su número (NClienteIni, como desde la agenda) guarda sin perder los documentos del cliente.
    <Fact>
    Public Sub UnClienteAbiertoPorSuNumeroConservaSusDocumentos()
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, FPago, TarifaDefecto) VALUES ('99982', 'CLIENTE DE PRUEBA DOCUMENTOS', 0, 0)")
        ' The document is stored through a parameter @d holding a two-byte array; only its name is
        ' checked after the save.
        Ejecutar("INSERT INTO Documentacion (NCliente, NDocumento, NombreDocumento, Descripcion, Documento, Extension) VALUES ('99982', 1, 'contrato.txt', 'CONTRATO', @d, '.txt')", "@d", New Byte() {65, 66})
        Dim f = Abrir("99982")
        Pulsar(f, 4)
        Pulsar(f, 5, DialogResult.Yes)
        Assert.Equal("contrato.txt", Valor("SELECT NombreDocumento FROM Documentacion WHERE NCliente='99982'"))
    End Sub

    ' Abrir la ficha de un cliente con tratamiento (edición 5) deja los comentarios de su historial como estaban.
    <Fact>
    Public Sub AbrirUnClienteConTratamientoNoReescribeSuHistorial()
        TPV.Comun.VersionTPV = 5
        Ejecutar("INSERT INTO Tratamientos (cdTratamiento, Descripcion) VALUES ('99T', 'TRATAMIENTO DE PRUEBA')")
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, FPago, TarifaDefecto, cdTratamiento) VALUES ('99983', 'CLIENTE DE PRUEBA HISTORIAL', 0, 0, '99T')")
        ' Two history lines a week apart, both naming the treatment; the test only opens the form
        ' and never saves.
        Ejecutar("INSERT INTO HistorialClientes (NCliente, NLinea, Fecha, Comentario, NTratamiento) VALUES ('99983', 1, DATEADD(day, -7, GETDATE()), 'PRIMERA SESION', '99T'), ('99983', 2, GETDATE(), 'SEGUNDA SESION', '99T')")
        Dim f = Abrir("99983")
        Assert.Equal("TRATAMIENTO DE PRUEBA", f.cbTratamientos.Text)
        Assert.Equal({"PRIMERA SESION", "SEGUNDA SESION"}, Leer("SELECT Comentario FROM HistorialClientes WHERE NCliente='99983' ORDER BY NLinea").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    ' En la versión de demostración se puede crear el décimo cliente, no el undécimo (frmClientes.Guardar.vb).
    <Fact>
    Public Sub LaDemostracionNoPasaDeDiezClientes()
        TPV.Comun.VersionDemostrativa = True
        ' Adds clients i from the current count up to 8, so the table ends at nine clients; for
        ' example a count of 3 inserts numbers 99973 to 99978. If there are already nine or more,
        ' nothing is added. The names match the pattern that Dispose deletes.
        For i As Integer = CInt(Leer("SELECT COUNT(*) FROM Clientes").Rows(0)(0)) To 8
            Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('9997" & i & "', 'CLIENTE DE PRUEBA " & i & "')")
        Next
        Dim f = Abrir()
        ' With nine clients, Nuevo is still allowed, so this becomes the tenth and the data panel
        ' is enabled.
        Pulsar(f, 3)
        Assert.True(f.DatosCli.Enabled)
        ' Deshacer, answered Yes, drops that unsaved new client.
        Pulsar(f, 6, DialogResult.Yes)
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99979', 'CLIENTE DE PRUEBA 9')")
        ' With a tenth client now stored, Nuevo shows a message answered OK and leaves the data
        ' panel disabled.
        Pulsar(f, 3, DialogResult.OK)
        Assert.False(f.DatosCli.Enabled)
    End Sub
End Class
