Imports System.Reflection

' La ventana de GESTIÓN (frmGestion) y los trabajos de sus entradas (salvo Listados): cada prueba pulsa
' la entrada del menú y usa los botones y el código de la ventana que se abre, contra el sustituto de
' SQL Server, y mira las filas que deja. Las hijas MDI se usan tras abrirse; los diálogos modales,
' desde dentro de su ShowDialog en cuanto están a la vista.
Public Class GestionTests
    Implements IDisposable

    ''' <summary>
    ''' Dispose writes this value, read when the instance is built, back into Comun.VersionTPV,
    ''' since Abrir overwrites it for each test.
    ''' </summary>
    Private ReadOnly VersionTPV As Short = Comun.VersionTPV
    ''' <summary>
    ''' Captured at construction and written back into Comun.ImpresorasDef by Dispose. Tests that
    ''' set ImpresoraEtiq or save printer settings change this shared setting.
    ''' </summary>
    Private ReadOnly Impresoras As Comun.Impr = Comun.ImpresorasDef
    ''' <summary>
    ''' Answers for the message boxes and dialogs that the clicks open. They are queued with
    ''' Responder before the click that opens them. Tests that call Assert.Empty on it check that
    ''' every queued answer was used, which shows that each expected box really appeared.
    ''' </summary>
    Private ReadOnly Respuestas As New Contestador
    ''' <summary>
    ''' SQL run one by one by Dispose, in list order. Deletes that use a subquery on a parent table
    ''' come before the delete of that parent, so the subquery still finds its rows. Insert(0, …)
    ''' puts a statement ahead of all of them.
    ''' </summary>
    Private ReadOnly Limpieza As New List(Of String)
    ''' <summary>
    ''' Folders made by Carpeta. Dispose deletes each one recursively after the SQL cleanup.
    ''' </summary>
    Private ReadOnly Carpetas As New List(Of String)
    ''' <summary>
    ''' Restore actions from ClaveComoEsta, run last in Dispose. They put back the settings that the
    ''' printer and label dialogs save.
    ''' </summary>
    Private ReadOnly Claves As New List(Of Action)
    ''' <summary>
    ''' The current GESTIÓN window. Abrir replaces it, and Dispose releases only the one still held
    ''' here.
    ''' </summary>
    Private Gestion As TPV.frmGestion

    Public Sub New()
        Preparar()
    End Sub

    ''' <summary>
    ''' Teardown runs in a fixed order. Pending answers and the window go first. Then the shared
    ''' Comun settings are restored, the SQL cleanup runs, the folders are deleted and the saved
    ''' keys are restored. A cleanup statement that throws stops the steps after it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        If Gestion IsNot Nothing Then Gestion.Dispose()
        Comun.VersionTPV = VersionTPV
        Comun.ImpresorasDef = Impresoras
        For Each sql As String In Limpieza
            Ejecutar(sql)
        Next
        For Each c As String In Carpetas
            IO.Directory.Delete(c, True)
        Next
        For Each c As Action In Claves
            c()
        Next
    End Sub

#Region "Ayudas"
    ' Como Form1.btnGestion_Click: la ventana queda en Comun.MDIGestion y se muestra.
    Private Sub Abrir(ByVal version As Short)
        ' The version is set before the form is built. The form's load reads it, for example to
        ' hide Tratamientos outside version 5.
        Comun.VersionTPV = version
        Gestion = New TPV.frmGestion
        ' Code in the opened windows reaches GESTIÓN through Comun.MDIGestion, so it must point to
        ' this instance before any entry is clicked.
        Comun.MDIGestion = Gestion
        Gestion.Show()
    End Sub

    ' Una carpeta temporal vacía, que se borra al acabar.
    Private Function Carpeta() As String
        ' GetRandomFileName gives a fresh name under the system temp folder. The full path is
        ' recorded so that Dispose can delete it with its contents.
        Carpetas.Add(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)).FullName)
        Return Carpetas.Last
    End Function

    ''' <summary>
    ''' Finds a menu entry by top-level menu and entry text. Only the top-level text has its
    ''' mnemonic '&amp;' removed before comparing, so the entry text must match exactly, spacing
    ''' included. If nothing matches, an ArgumentException naming "menu &gt; texto" is thrown
    ''' instead of returning Nothing.
    ''' </summary>
    Private Function Entrada(ByVal menu As String, ByVal texto As String) As MenuItem
        For Each m As MenuItem In Gestion.Menu.MenuItems
            If m.Text.Replace("&", "") = menu Then
                For Each e As MenuItem In m.MenuItems
                    If e.Text = texto Then Return e
                Next
            End If
        Next
        Throw New ArgumentException(menu & " > " & texto)
    End Function

    ' Pulsa la entrada, que abre su ventana como hija de GESTIÓN, y la devuelve.
    Private Function Hija(Of T As Form)(ByVal menu As String, ByVal texto As String) As T
        ' The entry's click handler creates the MDI child. DoEvents lets the pending messages from
        ' its creation and Load run before the search.
        Entrada(menu, texto).PerformClick()
        Application.DoEvents()
        ' Returns the first MDI child of type T. If the click opened nothing of that type,
        ' Array.Find gives Nothing, which CType passes through as Nothing.
        Return CType(Array.Find(Gestion.MdiChildren, Function(f) TypeOf f Is T), T)
    End Function

    ' Pulsa la entrada, que abre su ventana como diálogo modal: Trabajo la usa en cuanto está a la vista, y se cierra y libera.
    Private Sub Dialogo(Of T As Form)(ByVal menu As String, ByVal texto As String, ByVal Trabajo As Action(Of T))
        ' Both locals are written from the handler that runs inside the modal loop, and they are
        ' read after PerformClick returns.
        Dim Usada As Form = Nothing
        Dim Fallo As Exception = Nothing
        ' Registered before the click, because PerformClick does not return until the dialog's
        ' ShowDialog ends. The handler does the work and closes the form, which ends ShowDialog.
        ' Closing in Finally ensures that a failing Trabajo still releases the modal loop.
        AlAbrirse(Function(f) TypeOf f Is T AndAlso Mostrada(f), Sub(f)
                                                                      Usada = f
                                                                      Try
                                                                          ' An exception here is stored rather than left to
                                                                          ' escape inside the message loop. It is raised again
                                                                          ' once the click has returned.
                                                                          Trabajo(CType(f, T))
                                                                      Catch ex As Exception
                                                                          Fallo = ex
                                                                      Finally
                                                                          f.Close()
                                                                      End Try
                                                                  End Sub)
        Entrada(menu, texto).PerformClick()
        ' If the handler never ran (no form of type T was shown), Usada is still Nothing and the
        ' test fails here.
        Assert.NotNull(Usada)
        Usada.Dispose() ' con sus temporizadores, que si no siguen saltando en la prueba siguiente
        ' ExceptionDispatchInfo rethrows the stored exception with its original stack trace, so
        ' the failing line inside Trabajo is reported.
        If Fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Fallo).Throw()
    End Sub

    ' La ventana ya pasó su Load (Mono la da por visible antes, y un Load que llama a DoEvents deja actuar en ella a medias).
    Private Shared Function Mostrada(ByVal f As Form) As Boolean
        ' Reads the non-public shown_raised field of Form by reflection and converts it to
        ' Boolean. Handlers therefore act only after the form's Load has finished.
        Return CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ' Pulsa un botón (a la vista y activo), o el botón n de una barra, contestando en orden los MsgBox que abra.
    Private Sub Pulsar(ByVal ventana As Form, ByVal nombre As String, Optional ByVal n As Integer = -1, Optional ByVal Respuesta As DialogResult = DialogResult.None)
        ' The answer is queued before the click, because the message box opens during PerformClick
        ' and blocks until it is answered.
        If Respuesta <> DialogResult.None Then Respuestas.Responder(Respuesta)
        ' A negative n, the default, means a Button named nombre. A zero or positive n means
        ' button n of the ToolBar named nombre.
        If n < 0 Then
            Dim b As Button = CType(Ctl(ventana, nombre), Button)
            Dim c As Control = b.Parent ' a la vista su pestaña, como haría el usuario
            ' Every enclosing TabPage is made the selected tab of its TabControl, from the inside
            ' out. CanSelect needs the button and all its parents to be visible and enabled, and a
            ' control on an unselected tab is not visible.
            While c IsNot Nothing
                If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
                c = c.Parent
            End While
            ' A hidden or disabled button fails the test here, with its name as the message,
            ' instead of being clicked anyway.
            Assert.True(b.CanSelect, nombre)
            b.PerformClick()
        Else
            Dim barra As ToolBar = CType(Ctl(ventana, nombre), ToolBar)
            ' The button's Enabled state is checked first, so a disabled action fails with "name
            ' n" rather than being skipped.
            Assert.True(barra.Buttons(n).Enabled, nombre & " " & n)
            PulsarBoton(barra, n)
        End If
    End Sub

    ' Escribe en los controles por parejas (nombre, texto).
    Private Shared Sub Textos(ByVal ventana As Form, ByVal ParamArray parejas() As String)
        ' The array must hold name, text, name, text…; an odd length makes parejas(i + 1) run past
        ' the end. Writing Text raises the control's TextChanged handlers as typing would, in the
        ' order given.
        For i As Integer = 0 To parejas.Length - 1 Step 2
            Ctl(ventana, parejas(i)).Text = parejas(i + 1)
        Next
    End Sub

    ' En cuanto se abra el diálogo T, Rellenar lo llena y se pulsa su botón.
    Private Shared Sub Contestar(Of T As Form)(ByVal Rellenar As Action(Of T), Optional ByVal Boton As String = "btnAceptar")
        ' The same match as Dialogo: a form of type T that has passed its Load. The handler fills
        ' it and clicks its button, which defaults to btnAceptar. It does not close the form; the
        ' dialog's own button is expected to do that.
        AlAbrirse(Function(f) TypeOf f Is T AndAlso Mostrada(f), Sub(f)
                                                                      Rellenar(CType(f, T))
                                                                      CType(Ctl(f, Boton), Button).PerformClick()
                                                                  End Sub)
    End Sub

    ' Selecciona en una lista la fila cuya columna c dice texto.
    Private Shared Sub Elegir(ByVal ventana As Form, ByVal lista As String, ByVal texto As String, Optional ByVal c As Integer = 0)
        ' Every row is set, so rows that do not match become unselected. If several rows match,
        ' all of them end up selected; if none match, nothing is selected.
        For Each fila As ListViewItem In CType(Ctl(ventana, lista), ListView).Items
            fila.Selected = (fila.SubItems(c).Text = texto)
        Next
    End Sub

    ' Pulsa Intro en un cuadro de texto, como el usuario.
    Private Shared Sub Intro(ByVal ventana As Form, ByVal nombre As String)
        ' Control.OnKeyDown is protected, so it is called by reflection. The control's KeyDown
        ' handlers then run without it needing keyboard focus.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl(ventana, nombre), New Object() {New KeyEventArgs(Keys.Enter)})
    End Sub

    ' Pone la celda actual en la fila de una rejilla cuya primera columna dice texto.
    Private Shared Sub ElegirCelda(ByVal ventana As Form, ByVal rejilla As String, ByVal texto As String)
        Dim r As DataGridView = CType(Ctl(ventana, rejilla), DataGridView)
        ' All rows are scanned, so the last matching row wins. CStr turns a Nothing cell into an
        ' empty string, which matches only an empty texto.
        For Each f As DataGridViewRow In r.Rows
            If CStr(f.Cells(0).Value) = texto Then r.CurrentCell = f.Cells(0)
        Next
    End Sub
#End Region

#Region "La ventana"
    ' Las entradas cuyas ventanas se prueban en otros ficheros (o no tienen aquí prueba propia) abren su ventana: las que
    ' viven en GESTIÓN como hijas MDI, las demás como diálogo modal sobre ella. Cada entrada: menú>texto>clase.
    <Fact>
    Public Sub CadaEntradaAbreSuVentana()
        ' Version 3 is used for the whole list of entries below.
        Abrir(3)
        ' Each string is menu>entry>class name, split on '>'. The texts must match the menu
        ' captions exactly.
        Dim Hijas As String() = {"Archivos>Clientes>frmClientes", "Compras>Pedidos de Material>frmPedidos", "Compras>Albaranes de Entrada>frmEntradas"}
        Dim Dialogos As String() = {"Archivos>Vendedores>frmVendedores", "Archivos>Marcas>frmMarcas", "Archivos>Departamentos>frmDepartamentos",
            "Archivos>Diseños>dlgDiseños", "Archivos>Grupos de Colores>dlgGruposColores", "Archivos>Tratamientos>dlgListadoTratamientos",
            "Archivos>Provincias>dlgProvincias", "Archivos>Poblaciones>dlgPoblaciones", "Utilidades>Comunicación con Terminales>dlgComTerminales",
            "Utilidades>Comunicación con Servidor Remoto>dlgComRemoto", "Configuración>Identificacion Terminales>frmTerminales",
            "Configuración>Ejercicio Actual>frmEjercicio", "Configuración>Configuracion General del TPV>frmConfiguracion",
            "Configuración>Tipos de IVA (Ventas)>dlgTiposIVA", "Configuración>Tipos de IVA (Compras)>dlgTiposIVACompra",
            "Configuración>Tipos de Retenciones en Ingresos>dlgTiposRetencionesIngresos", "Configuración>Configurar Formas de Pago>dlgFpago",
            "Configuración>Series de Facturación  de Proveedores>dlgSeriesFacProveedores", "Configuración>Series de Albaranes de Entrada>dlgSeriesAlbEntrada",
            "Configuración>Series de Facturacion a Clientes>dlgSeriesFacturacion", "Configuración>Series de Albaranes de Salida>dlgSeriesAlbaranes",
            "Configuración>Series de Pedidos>dlgSeriesPedidos", "Configuración>Asignar Series de Facturación>dlgConfigSeries",
            "Configuración>Configurar Cabecera en Documentos de Venta>dlgCabeceraFactura", "Configuración>Configurar Impresoras>dlgConfigImpresoras"}
        ' Each MDI child is disposed after it is checked. This leaves GESTIÓN with no children, so
        ' Assert.Single sees only the window opened by the next entry.
        For Each h As String In Hijas
            Dim e As String() = h.Split(">"c)
            Entrada(e(0), e(1)).PerformClick()
            Dim v As Form = Assert.Single(Gestion.MdiChildren)
            Assert.Equal(e(2), v.GetType.Name)
            v.Dispose()
        Next
        For Each d As String In Dialogos
            Dim e As String() = d.Split(">"c)
            Dim Abierta As String = ""
            ' Any form other than GESTIÓN that has passed its Load is recorded and closed. A form
            ' that is not modal, or whose Owner is not GESTIÓN, gets a suffix added to its class
            ' name, so the equality check below fails and shows why.
            AlAbrirse(Function(f) f IsNot Gestion AndAlso Mostrada(f), Sub(f)
                                                                            Abierta = f.GetType.Name & IIf(f.Modal And f.Owner Is Gestion, "", " no modal sobre GESTIÓN")
                                                                            f.Close()
                                                                        End Sub)
            Entrada(e(0), e(1)).PerformClick()
            ' If the entry opened nothing, Abierta stays empty and does not equal the expected
            ' class name.
            Assert.Equal(e(2), Abierta)
        Next
    End Sub

    ' Los tratamientos son de la versión de belleza (VersionTPV 5), como en frmClientes.
    <Fact>
    Public Sub TratamientosSoloEnLaVersionDeBelleza()
        Abrir(3)
        ' The same entry is looked up in two windows built with different versions. The old window
        ' must be disposed before Abrir replaces Gestion, or it would stay open.
        Assert.False(Entrada("Archivos", "Tratamientos").Visible)
        Gestion.Dispose()
        Abrir(5)
        Assert.True(Entrada("Archivos", "Tratamientos").Visible)
    End Sub
#End Region

#Region "Archivos"
    ' Un proveedor nuevo se guarda con su número siguiente; eliminarlo lo borra con sus contactos.
    <Fact>
    Public Sub UnProveedorNuevoSeGuardaYSeElimina()
        ' Registered before anything is created, so a failure halfway through still removes the
        ' supplier.
        Limpieza.Add("DELETE FROM Proveedores WHERE Nombre='PROVEEDOR DE PRUEBA'")
        Abrir(3)
        Dim v As TPV.frmProveedores = Hija(Of TPV.frmProveedores)("Archivos", "Proveedores")
        ' Toolbar button 3 starts a new record. The number it proposes is read from txtNProveedor
        ' straight away, and the queries below use it.
        Pulsar(v, "BarraProveedores", 3)
        Dim Numero As String = Ctl(v, "txtNProveedor").Text
        Textos(v, "txtNombre", "PROVEEDOR DE PRUEBA", "txtPoblacion", "VALENCIA")
        ' Button 5 saves; the Yes answers its confirmation. The saved row is found by both number
        ' and name, so a row with the same number left by something else does not match.
        Pulsar(v, "BarraProveedores", 5, DialogResult.Yes)
        Assert.Equal("VALENCIA", Valor("SELECT Poblacion FROM Proveedores WHERE NProveedor=@n AND Nombre='PROVEEDOR DE PRUEBA'", "@n", Numero))
        ' A contact is added directly in the database so the delete can be seen to remove
        ' dependent rows too.
        Ejecutar("INSERT INTO ContactosProveedores (NProveedor, NContacto, Contacto) VALUES (@n, '001', 'ANA')", "@n", Numero)
        Pulsar(v, "BarraProveedores", 7, DialogResult.Yes)
        ' Adding the two counts gives 0 only when both the supplier and its contact are gone.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Proveedores WHERE NProveedor=@n", "@n", Numero)) + CInt(Valor("SELECT COUNT(*) FROM ContactosProveedores WHERE NProveedor=@n", "@n", Numero)))
    End Sub

    ' F7, como el botón Ficha, imprime la ficha del proveedor a la vista.
    <Fact>
    Public Sub F7ImprimeLaFichaDelProveedor()
        Limpieza.Add("DELETE FROM Proveedores WHERE Nombre='PROVEEDOR DE PRUEBA'")
        Abrir(3)
        Dim v As TPV.frmProveedores = Hija(Of TPV.frmProveedores)("Archivos", "Proveedores")
        Pulsar(v, "BarraProveedores", 3)
        Textos(v, "txtNombre", "PROVEEDOR DE PRUEBA")
        Pulsar(v, "BarraProveedores", 5, DialogResult.Yes)
        Dim Nombre As Object = Nothing
        ' The print dialog opened by F7 is answered here. The handler reads the Nombre column of
        ' the first data row from the first control inside FichaProveedor, then closes the dialog
        ' without printing.
        Respuestas.Responder(Of TPV.dlgImprimir)(Sub(i)
                                                     Nombre = Ctl(i, "FichaProveedor").Controls(0).DataSource.Rows(0)("Nombre")
                                                     i.Close()
                                                 End Sub)
        ' Form.OnKeyDown is protected, so the F7 key press is sent to the child form by
        ' reflection, as the keyboard would send it.
        GetType(Form).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v, New Object() {New KeyEventArgs(Keys.F7)})
        Assert.Equal(Of Object)("PROVEEDOR DE PRUEBA", Nombre)
    End Sub

    ' frmTransportistas enfoca Me.MdiParent al cargarse; el transportista nuevo queda en la tabla.
    <Fact>
    Public Sub UnTransportistaNuevoSeGuarda()
        Limpieza.Add("DELETE FROM Transportistas WHERE Nombre='TRANSPORTISTA DE PRUEBA'")
        Abrir(3)
        Dim v As TPV.frmTransportistas = Hija(Of TPV.frmTransportistas)("Archivos", "Transportistas")
        ' Transportistas uses the same toolbar and number box names as the supplier window: 3 for
        ' new, 5 for save.
        Pulsar(v, "BarraProveedores", 3)
        Dim Numero As String = Ctl(v, "txtNProveedor").Text
        Textos(v, "txtNombre", "TRANSPORTISTA DE PRUEBA", "txtTelefono", "961234567")
        Pulsar(v, "BarraProveedores", 5, DialogResult.Yes)
        Assert.Equal("961234567", Valor("SELECT Telefono FROM Transportistas WHERE NTransportista=@n AND Nombre='TRANSPORTISTA DE PRUEBA'", "@n", Numero))
    End Sub

    ' Una familia nueva (versión 1, con su marca de la web) queda con el código siguiente.
    <Fact>
    Public Sub UnaFamiliaNuevaQuedaConElCodigoSiguiente()
        Limpieza.Add("DELETE FROM Familias WHERE Familia='FAMILIA DE PRUEBA'")
        ' The expected code is worked out before the window opens: the highest numeric code plus
        ' one, padded to four digits. With a highest code of 0012 it is "0013"; with no rows,
        ' ISNULL gives 0 and it is "0001".
        Dim Siguiente As String = Format(CInt(Valor("SELECT ISNULL(MAX(CAST(Codigo AS INT)), 0) + 1 FROM Familias")), "0000")
        ' Version 1 is used because the family dialog there has the ckMostrarEnWEB box.
        Abrir(1)
        Dialogo(Of TPV.frmFamilias)("Archivos", "Familias", Sub(v)
                                                                ' The handler for the add dialog must be registered
                                                                ' before btnAñadir, because that click opens the
                                                                ' dialog and waits for it.
                                                                Contestar(Of TPV.dlgAñadirFamilia)(Sub(d)
                                                                                                      Textos(d, "txtFamilia", "FAMILIA DE PRUEBA")
                                                                                                      CType(Ctl(d, "ckMostrarEnWEB"), CheckBox).Checked = True
                                                                                                  End Sub)
                                                                Pulsar(v, "btnAñadir")
                                                            End Sub)
        ' The stored row must have the computed code and PasarAWeb set to True by the checked box.
        Assert.Equal(New Object() {Siguiente, True}, Leer("SELECT Codigo, PasarAWeb FROM Familias WHERE Familia='FAMILIA DE PRUEBA'").Rows(0).ItemArray)
    End Sub

    ' Una sección que usa un artículo no se elimina; sin artículos, sí.
    <Fact>
    Public Sub UnaSeccionSoloSeEliminaSiNingunArticuloLaUsa()
        ' Section Z is created together with an article that uses it, so the first delete attempt
        ' must be refused.
        Ejecutar("INSERT INTO Secciones (Codigo, Seccion) VALUES ('Z', 'SECCION DE PRUEBA')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoSeccion) VALUES ('999902', 'ARTICULO DE PRUEBA', 'Z')")
        Limpieza.Add("DELETE FROM Secciones WHERE Codigo='Z'")
        Limpieza.Add("DELETE FROM Articulos WHERE CodArticulo='999902'")
        Abrir(3)
        Dialogo(Of TPV.frmSecciones)("Archivos", "Secciones", Sub(v)
                                                                  Elegir(v, "lstSecciones", "Z")
                                                                  ' Two answers are queued: Yes to the delete question
                                                                  ' and OK to the warning that follows. Assert.Empty
                                                                  ' then shows that both boxes appeared.
                                                                  Respuestas.Responder(DialogResult.Yes, DialogResult.OK) ' se pregunta y se avisa de que no
                                                                  Pulsar(v, "btnQuitar")
                                                                  Assert.Empty(Respuestas)
                                                                  Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Secciones WHERE Codigo='Z'")))
                                                                  ' With the article gone, the second attempt needs
                                                                  ' only the confirmation, and the section row must
                                                                  ' disappear.
                                                                  Ejecutar("DELETE FROM Articulos WHERE CodArticulo='999902'")
                                                                  Pulsar(v, "btnQuitar", , DialogResult.Yes)
                                                              End Sub)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Secciones WHERE Codigo='Z'")))
    End Sub

    ' Una colección nueva queda con su código de cuatro cifras.
    <Fact>
    Public Sub UnaColeccionNuevaQueda()
        Limpieza.Add("DELETE FROM Colecciones WHERE Coleccion='COLECCION DE PRUEBA'")
        Dim Codigo As String = ""
        Abrir(3)
        Dialogo(Of TPV.dlgColecciones)("Archivos", "Colecciones", Sub(v)
                                                                      Contestar(Of TPV.dlgAñadirColeccion)(Sub(d)
                                                                                                              ' The code is read from lblCodigo before filling the
                                                                                                              ' name. It is the code the dialog proposes, and it
                                                                                                              ' must be the one stored.
                                                                                                              Codigo = Ctl(d, "lblCodigo").Text
                                                                                                              Textos(d, "txtColeccion", "COLECCION DE PRUEBA")
                                                                                                          End Sub)
                                                                      Pulsar(v, "btnAñadir")
                                                                  End Sub)
        ' Four characters long, and equal to the Codigo saved for the name.
        Assert.Equal(4, Codigo.Length)
        Assert.Equal(Codigo, Valor("SELECT Codigo FROM Colecciones WHERE Coleccion='COLECCION DE PRUEBA'"))
    End Sub

    ' Un grupo de tallas nuevo queda con sus tallas.
    <Fact>
    Public Sub UnGrupoDeTallasNuevoQuedaConSusTallas()
        ' The talla rows are deleted first because their subquery looks up the group by name. If
        ' the group row went first, the subquery would find nothing.
        Limpieza.Add("DELETE FROM Tallas WHERE GrupoTallas IN (SELECT Codigo FROM GruposTallas WHERE Nombre='TALLAS DE PRUEBA')")
        Limpieza.Add("DELETE FROM GruposTallas WHERE Nombre='TALLAS DE PRUEBA'")
        Abrir(3)
        Dialogo(Of TPV.dlgGruposTallas)("Archivos", "Grupos de Tallas", Sub(v)
                                                                            Contestar(Of TPV.dlgAñadirGrupoTallas)(Sub(d)
                                                                                                                      Textos(d, "txtNombre", "TALLAS DE PRUEBA")
                                                                                                                      ' Each string is the code character followed by the
                                                                                                                      ' description: "1S" gives code '1' and description
                                                                                                                      ' "S". A new handler is registered before each
                                                                                                                      ' btnAñadir, because each click opens its own
                                                                                                                      ' dialog.
                                                                                                                      For Each t As String In {"1S", "2M"}
                                                                                                                          Contestar(Of TPV.dlgAñadirTalla)(Sub(a) Textos(a, "txtCodigo", t(0), "txtDescripcion", t.Substring(1)))
                                                                                                                          Pulsar(d, "btnAñadir")
                                                                                                                      Next
                                                                                                                  End Sub)
                                                                            ' Toolbar button 3 in the group list opens
                                                                            ' dlgAñadirGrupoTallas, whose handler above adds
                                                                            ' both sizes before accepting.
                                                                            Pulsar(v, "BarraTipo", 3)
                                                                        End Sub)
        Dim Tallas As DataTable = Leer("SELECT t.Descripcion FROM Tallas t JOIN GruposTallas g ON t.GrupoTallas=g.Codigo WHERE g.Nombre='TALLAS DE PRUEBA' ORDER BY t.Codigo")
        ' Ordering by code (1, then 2) gives the descriptions S, M, so both sizes were saved in
        ' the order they were added.
        Assert.Equal({"S", "M"}, Array.ConvertAll(Tallas.Select(), Function(r) CStr(r(0))))
    End Sub

    ' Un almacén nuevo toma el código siguiente; al eliminarlo se va con su stock.
    <Fact>
    Public Sub UnAlmacenNuevoSeAñadeYSeEliminaConSuStock()
        Limpieza.Add("DELETE FROM Almacenes WHERE Nombre='ALMACEN DE PRUEBA'")
        Abrir(3)
        Dim Codigo As String = ""
        Dialogo(Of TPV.dlgAlmacenes)("Archivos", "Almacenes", Sub(v)
                                                                  Contestar(Of TPV.dlgAñadirAlmacen)(Sub(d) Textos(d, "txtTexto", "ALMACEN DE PRUEBA"))
                                                                  Pulsar(v, "BarraTipo", 3)
                                                                  ' The new code is read back by name while the dialog
                                                                  ' is still open, and stock for it is added so the
                                                                  ' delete can be seen to cascade.
                                                                  Codigo = CStr(Valor("SELECT Codigo FROM Almacenes WHERE Nombre='ALMACEN DE PRUEBA'"))
                                                                  Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999903', @c, 5)", "@c", Codigo)
                                                                  Elegir(v, "Tabla", Codigo)
                                                                  ' The new warehouse is selected in the list by its
                                                                  ' code. Button 4 deletes it, with Yes to the
                                                                  ' confirmation.
                                                                  Pulsar(v, "BarraTipo", 4, DialogResult.Yes)
                                                              End Sub)
        ' The warehouse code has two characters. A total count of 0 shows that the warehouse and
        ' its stock row are both gone.
        Assert.Equal(2, Codigo.Length)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Almacenes WHERE Codigo=@c", "@c", Codigo)) + CInt(Valor("SELECT COUNT(*) FROM Stock WHERE CodAlmacen=@c", "@c", Codigo)))
    End Sub

    ' Un país nuevo queda con el código siguiente; eliminarlo se lleva sus provincias.
    <Fact>
    Public Sub UnPaisNuevoSeGuardaYSeEliminaConSusProvincias()
        Limpieza.Add("DELETE FROM Paises WHERE Nombre='PAIS DE PRUEBA'")
        Abrir(3)
        Dim Codigo As String = ""
        Dialogo(Of TPV.dlgPaises)("Archivos", "Países", Sub(v)
                                                            ' In this dialog button 3 of BarraContactosCli
                                                            ' starts a new country and fills txtCodigo, button 5
                                                            ' saves it and button 7 deletes it.
                                                            Pulsar(v, "BarraContactosCli", 3)
                                                            Codigo = Ctl(v, "txtCodigo").Text
                                                            Textos(v, "txtNombre", "PAIS DE PRUEBA")
                                                            Pulsar(v, "BarraContactosCli", 5)
                                                            Assert.Equal(Codigo, Valor("SELECT Codigo FROM Paises WHERE Nombre='PAIS DE PRUEBA'"))
                                                            Ejecutar("INSERT INTO Provincias (NPais, Codigo, Nombre) VALUES (@p, '001', 'PROVINCIA DE PRUEBA')", "@p", Codigo)
                                                            Elegir(v, "Tabla", Codigo)
                                                            Pulsar(v, "BarraContactosCli", 7, DialogResult.Yes)
                                                        End Sub)
        ' The country code is three characters long. The delete removes the country and the
        ' province added for it.
        Assert.Equal(3, Codigo.Length)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Paises WHERE Codigo=@c", "@c", Codigo)) + CInt(Valor("SELECT COUNT(*) FROM Provincias WHERE NPais=@c", "@c", Codigo)))
    End Sub

    ' Un formato de hoja de etiquetas nuevo queda con sus medidas y sus campos.
    <Fact>
    Public Sub UnFormatoDeEtiquetaNuevoQuedaConSusCampos()
        Limpieza.Add("DELETE FROM DetalleEtiquetas WHERE Codigo IN (SELECT Codigo FROM Etiquetas WHERE Nombre='ETIQUETA DE PRUEBA')")
        Limpieza.Add("DELETE FROM Etiquetas WHERE Nombre='ETIQUETA DE PRUEBA'")
        ' The label printer provides the paper sizes the dialog lists, so one must be set before
        ' the window opens.
        Comun.ImpresorasDef.ImpresoraEtiq = "PDF" ' la impresora de etiquetas da los tamaños de papel
        Abrir(3)
        Dialogo(Of TPV.dlgConfigEtiqueta)("Archivos", "Tipos de Etiqueta", Sub(v)
                                                                               Pulsar(v, "Barra", 3)
                                                                               ' The numbers use a comma as decimal separator
                                                                               ' ("2,5"), the same format as the formatted values
                                                                               ' asserted across these tests. cmbDisponibles is set
                                                                               ' to PVP so that btnAñadir adds that field.
                                                                               Textos(v, "txtNombre", "ETIQUETA DE PRUEBA", "txtMargenY", "10", "txtMargenX", "5", "txtEtiquetaY", "30", "txtEtiquetaX", "60",
                                                                                      "txtFilas", "8", "txtColumnas", "3", "txtSeparacionY", "0", "txtSeparacionX", "2,5", "lblFuente", "Arial; 10", "cmbDisponibles", "PVP")
                                                                               Pulsar(v, "btnAñadir")
                                                                               ' Barra button 3 started the new format and button 5
                                                                               ' saves it, fields included.
                                                                               Pulsar(v, "Barra", 5)
                                                                           End Sub)
        Dim Formato As DataRow = Leer("SELECT Codigo, Filas, SeparacionX FROM Etiquetas WHERE Nombre='ETIQUETA DE PRUEBA'").Rows(0)
        ' Filas is read back as 8 and SeparacionX as 2.5, so the comma text was parsed as a
        ' decimal.
        Assert.Equal({8.0, 2.5}, {CDbl(Formato(1)), CDbl(Formato(2))})
        ' The PVP field added with btnAñadir is stored as field 1 of the format.
        Assert.Equal("PVP", Valor("SELECT Nombre FROM DetalleEtiquetas WHERE Codigo=@c AND Indice=1", "@c", Formato(0)))
    End Sub

    ' Un formato guardado, abierto con Abrir, muestra sus campos en la rejilla, se quita el que se pulsa y Deshacer los devuelve.
    <Fact>
    Public Sub UnFormatoDeEtiquetaAbiertoMuestraSusCampos()
        ' The format and its two fields are inserted directly, with code 999999, to be opened
        ' through the dialog.
        Ejecutar("INSERT INTO Etiquetas (Codigo, Nombre, Papel, MargenY, MargenX, EtiquetaY, EtiquetaX, Filas, Columnas, SeparacionY, SeparacionX) VALUES ('999999', 'ETIQUETA DE PRUEBA', 'A4', 10, 5, 30, 60, 8, 3, 0, 0)")
        Ejecutar("INSERT INTO DetalleEtiquetas (Codigo, Indice, Nombre, PosX, PosY, Fuente) VALUES ('999999', 1, 'Razon social', 0, 0, 'Arial;10'), ('999999', 2, 'Direccion', 0, 6, 'Arial;10')")
        Limpieza.Add("DELETE FROM Etiquetas WHERE Codigo='999999'")
        Limpieza.Add("DELETE FROM DetalleEtiquetas WHERE Codigo='999999'")
        Comun.ImpresorasDef.ImpresoraEtiq = "PDF"
        Abrir(3)
        Dialogo(Of TPV.dlgConfigEtiqueta)("Archivos", "Tipos de Etiqueta", Sub(v)
                                                                               ' Answers the open dialog that Barra button 9 shows:
                                                                               ' it types the code, marks row 1 and presses button
                                                                               ' 3 of its toolbar to confirm.
                                                                               Respuestas.Responder(Of TPV.dlgAbrirTipo)(Sub(a)
                                                                                                                             Textos(a, "txtCodigo", "999999")
                                                                                                                             Ctl(a, "Tabla").Row = 1 ' la única fila, pulsada
                                                                                                                             Pulsar(a, "BarraBuscarCli", 3)
                                                                                                                         End Sub)
                                                                               Pulsar(v, "Barra", 9)
                                                                               Dim Tabla As DataGrid = CType(Ctl(v, "Tabla"), DataGrid)
                                                                               ' Both saved fields are shown in the grid after
                                                                               ' opening.
                                                                               Assert.Equal(2, Tabla.VisibleRowCount)
                                                                               Tabla.GetCellBounds(1, 0)
                                                                               ' Modificar, pulsar el segundo campo y quitarlo: queda el primero.
                                                                               Pulsar(v, "Barra", 4)
                                                                               Tabla.CurrentCell = New DataGridCell(1, 0)
                                                                               Pulsar(v, "btnQuitar", , DialogResult.Yes)
                                                                               Assert.Equal(1, Tabla.VisibleRowCount)
                                                                               ' Only "Razon social" is left; column 1 of the grid
                                                                               ' holds the field name.
                                                                               Assert.Equal("Razon social", Tabla(0, 1))
                                                                               ' Deshacer vuelve a los dos campos guardados.
                                                                               Pulsar(v, "Barra", 6, DialogResult.Yes)
                                                                               Assert.Equal(2, Tabla.VisibleRowCount)
                                                                               Assert.Equal("Direccion", Tabla(1, 1))
                                                                           End Sub)
        ' Every queued answer was used: the open dialog, the remove question and the undo
        ' question.
        Assert.Empty(Respuestas)
    End Sub
#End Region

#Region "Ventas"
    ' Una factura del cliente 99999 de hoy: una línea de 2 unidades del artículo 999904 del almacén 01 (20 + 21 % de IVA) y un vencimiento.
    Private Sub Factura(ByVal Codigo As String)
        ' Base 20 plus 21 % VAT gives 24.2. The header, line and due date share that total, and
        ' all have today's date.
        Ejecutar("INSERT INTO Facturas (Codigo, Cliente, Fecha, BaseImponible, Total, Cobrada, FacRectificativa, Contabilizado) VALUES (@c, '99999', @f, 20, 24.2, 'No', '', 0)", "@c", Codigo, "@f", Today)
        Ejecutar("INSERT INTO DetalleFacturas (Codigo, Indice, CodArticulo, Cantidad, Concepto, CodAlmacen, Importe, TipoIva, Total) VALUES (@c, 1, '999904', 2, 'ARTICULO DE PRUEBA', '01', 20, 21, 24.2)", "@c", Codigo)
        Ejecutar("INSERT INTO Vencimientos (NFactura, Indice, Fecha, Total, Cobrado) VALUES (@c, 1, @f, 24.2, 0)", "@c", Codigo, "@f", Today)
        ' Each delete is registered for both the main database and TPVStandar2, so an invoice
        ' moved there by archiving is removed too.
        For Each t As String In {"Facturas WHERE Codigo", "DetalleFacturas WHERE Codigo", "Vencimientos WHERE NFactura"}
            Limpieza.Add("DELETE FROM " & t & "='" & Codigo & "'")
            Limpieza.Add("DELETE FROM TPVStandar2.." & t & "='" & Codigo & "'")
        Next
    End Sub

    ' Eliminar una factura devuelve su stock y deja libres sus albaranes.
    <Fact>
    Public Sub EliminarUnaFacturaDevuelveElStockYLiberaSusAlbaranes()
        ' Invoice codes are "A", the two-digit year, then a fixed number. Each test uses its own
        ' number.
        Dim Codigo As String = "A" & Format(Now, "yy") & "9900001"
        Factura(Codigo)
        ' 5 units of 999904 in warehouse 01, and a delivery note marked as invoiced on this
        ' invoice, so the delete can be seen to undo both.
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999904', '01', 5)")
        Ejecutar("INSERT INTO AlbaranesS (Codigo, Cliente, Fecha, Facturado, Factura) VALUES ('A9900001', '99999', @f, 'Si', @c)", "@f", Today, "@c", Codigo)
        Limpieza.Add("DELETE FROM Stock WHERE CodArticulo='999904'")
        Limpieza.Add("DELETE FROM AlbaranesS WHERE Codigo='A9900001'")
        Abrir(3)
        Dim v As TPV.frmFacturar = Hija(Of TPV.frmFacturar)("Ventas", "Facturación")
        ' The invoice is chosen by column 1 of the list, which holds its code.
        Elegir(v, "Tabla", Codigo, 1)
        ' Two confirmations are answered Yes before toolbar button 5 deletes the invoice.
        Respuestas.Responder(DialogResult.Yes, DialogResult.Yes)
        Pulsar(v, "BarraFacturar", 5)
        ' The three counts add up to 0 only when header, lines and due dates are all deleted.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Facturas WHERE Codigo=@c", "@c", Codigo)) + CInt(Valor("SELECT COUNT(*) FROM DetalleFacturas WHERE Codigo=@c", "@c", Codigo)) + CInt(Valor("SELECT COUNT(*) FROM Vencimientos WHERE NFactura=@c", "@c", Codigo)))
        ' The 2 units of the line go back into stock: 5 + 2 = 7.
        Assert.Equal(7.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999904'")))
        ' The delivery note linked to the invoice goes from "Si" back to "No".
        Assert.Equal("No", Valor("SELECT Facturado FROM AlbaranesS WHERE Codigo='A9900001'"))
    End Sub

    ' Archivar una factura la pasa con sus líneas y vencimientos a la base de archivo; desde Archivadas vuelve.
    <Fact>
    Public Sub UnaFacturaArchivadaSeDevuelveDesdeArchivadas()
        Dim Codigo As String = "A" & Format(Now, "yy") & "9900002"
        Factura(Codigo)
        Abrir(3)
        Dim v As TPV.frmFacturar = Hija(Of TPV.frmFacturar)("Ventas", "Facturación")
        Elegir(v, "Tabla", Codigo, 1)
        ' Button 9 archives after a Yes to the question.
        Pulsar(v, "BarraFacturar", 9, DialogResult.Yes)
        ' Counts the invoice's header, line and due-date rows in the database whose prefix b is
        ' given. An empty prefix means the current database; "TPVStandar2.." means the archive
        ' database.
        Dim Cuenta As Func(Of String, Integer) = Function(b) CInt(Valor("SELECT COUNT(*) FROM " & b & "Facturas WHERE Codigo=@c", "@c", Codigo)) + CInt(Valor("SELECT COUNT(*) FROM " & b & "DetalleFacturas WHERE Codigo=@c", "@c", Codigo)) + CInt(Valor("SELECT COUNT(*) FROM " & b & "Vencimientos WHERE NFactura=@c", "@c", Codigo))
        ' After archiving, none of the three rows are left here and all 3 are in the archive.
        Assert.Equal({0, 3}, {Cuenta(""), Cuenta("TPVStandar2..")})
        ' Button 10 opens the archived list, which becomes the active MDI child.
        Pulsar(v, "BarraFacturar", 10)
        Dim a As TPV.frmFacturasArchivadas = CType(Gestion.ActiveMdiChild, TPV.frmFacturasArchivadas)
        Assert.Equal("Facturas Emitidas Archivadas", a.Text)
        Elegir(a, "Tabla", Codigo, 1)
        ' In the archived list, button 5 with a Yes moves the three rows back, so the counts swap
        ' to 3 here and 0 in the archive.
        Pulsar(a, "BarraFacturar", 5, DialogResult.Yes)
        Assert.Equal({3, 0}, {Cuenta(""), Cuenta("TPVStandar2..")})
    End Sub

    ' Cambiar el Nº de la factura 5 al hueco 4 (entre la 3, de hace 10 días, y la 5, de hoy) no admite una fecha de hace 15
    ' días: el límite es la 3, no la 1 (de hace 20 días) que queda antes del primer hueco.
    <Fact>
    Public Sub ElNumeroDeUnHuecoNoAdmiteUnaFechaAnteriorASuVecina()
        ' The "96" after the year keeps these numbers apart from the other invoice tests. Invoice
        ' 4 is deleted at the end too, in case the renumbering does happen.
        Dim Prefijo As String = "A" & Format(Now, "yy") & "96"
        Limpieza.Add("DELETE FROM Facturas WHERE Codigo='" & Prefijo & "00004'")
        For Each n As Integer In {1, 3, 5}
            ' The date is today − 20 + 10·((n − 1) \ 2): n=1 gives −20 days, n=3 gives −10 and n=5
            ' gives 0. This leaves gaps at numbers 2 and 4.
            Ejecutar("INSERT INTO Facturas (Codigo, Cliente, Fecha, BaseImponible, Total, Cobrada, FacRectificativa, Contabilizado) VALUES (@c, '99999', @f, 20, 24.2, 'No', '', 0)", "@c", Prefijo & Format(n, "00000"), "@f", Today.AddDays(-20 + 10 * ((n - 1) \ 2)))
            Limpieza.Add("DELETE FROM Facturas WHERE Codigo='" & Prefijo & Format(n, "00000") & "'")
        Next
        Abrir(3)
        Dim v As TPV.frmFacturar = Hija(Of TPV.frmFacturar)("Ventas", "Facturación")
        Elegir(v, "Tabla", Prefijo & "00005", 1)
        ' The handler asks for number 00004 dated 15 days ago and presses Aceptar. If the dialog
        ' is still visible afterwards, the change was refused, and the handler closes it so that
        ' the button's click can return.
        Respuestas.Responder(Of TPV.dlgNumFactura)(Sub(d)
                                                      d.txtNumero.Text = "00004"
                                                      d.dpFecha.Value = Today.AddDays(-15)
                                                      d.btnAceptar.PerformClick()
                                                      If d.Visible Then d.Close()
                                                  End Sub)
        ' Button 6 opens the renumbering dialog for the selected invoice 5.
        Pulsar(v, "BarraFacturar", 6)
        Assert.Empty(Respuestas)
        ' Invoice 5 still exists under its own number. The date 15 days ago is earlier than
        ' invoice 3's date of 10 days ago, so the change was refused.
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Facturas WHERE Codigo=@c", "@c", Prefijo & "00005")))
    End Sub

    ' Un albarán nuevo de traspaso a otro almacén se guarda con sus líneas y pasa el stock de un almacén al otro.
    <Fact>
    Public Sub UnAlbaranDeTraspasoGuardaSusLineasYPasaElStock()
        ' The destination warehouse 98 and 10 units in warehouse 01 are set up, so a transfer of 3
        ' should leave 7 and 3.
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99999', 'CLIENTE DE PRUEBA')")
        Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('98', 'ALMACEN DE DESTINO')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999905', '01', 10)")
        For Each t As String In {"Clientes WHERE NCliente='99999'", "Almacenes WHERE Codigo='98'", "Stock WHERE CodArticulo='999905'", "AlbaranesLineasS WHERE CodArticulo='999905'", "AlbaranesS WHERE Cliente='99999'"}
            Limpieza.Add("DELETE FROM " & t)
        Next
        Abrir(3)
        ' Button 3 of the delivery-note list opens a new dlgAlbaran as an MDI child, and the next
        ' line takes it as the active child.
        Pulsar(Hija(Of TPV.frmAlbaranes)("Ventas", "Albaranes"), "BarraFacturar", 3)
        Dim v As TPV.dlgAlbaran = CType(Gestion.ActiveMdiChild, TPV.dlgAlbaran)
        Assert.Equal("Nuevo Albarán Emitido", v.Text)
        ' Button 3 of the note's own toolbar starts the new note before the fields are filled.
        Pulsar(v, "Barra", 3)
        Textos(v, "txtNCliente", "99999")
        CType(Ctl(v, "ckTranspaso"), CheckBox).Checked = True
        Dim Almacen As ComboBox = CType(Ctl(v, "cmbAlmacen"), ComboBox)
        ' FindString returns the first item whose text starts with "98"; -1, when there is none,
        ' leaves the combo without a selection.
        Almacen.SelectedIndex = Almacen.FindString("98")
        Contestar(Of TPV.dlgAñadirConceptoAl)(Sub(d) Textos(d, "lblArticulo", "999905", "txtConcepto", "ARTICULO DE PRUEBA", "txtCantidad", "3", "txtPrecio", "2"))
        Pulsar(v, "btnAñadir")
        ' The first dialog that opens is a file dialog, cancelled so no transfer file is written.
        ' The print question after it is answered No.
        Respuestas.Responder("DialogForm", Sub(f) CarpetaLeida(f).DialogResult = DialogResult.Cancel) ' sin fichero del traspaso
        Respuestas.Responder(DialogResult.No) ' sin imprimir
        Pulsar(v, "Barra", 5)
        ' Only a saved transfer note of this client with warehouse 98 can match this query, so
        ' finding it shows that the note was stored that way.
        Dim Codigo As String = CStr(Valor("SELECT Codigo FROM AlbaranesS WHERE Cliente='99999' AND Transpaso=1 AND AlmTerm='98'"))
        Assert.Equal("Albarán Emitido '" & Codigo & "'", v.Text)
        ' One line, number 1, with 3 units taken from warehouse 01.
        Assert.Equal(New Object() {1, 3.0, "01"}, Leer("SELECT CdLinea, Cantidad, CodAlmacen FROM AlbaranesLineasS WHERE CodAlbaran=@c AND CodArticulo='999905'", "@c", Codigo).Rows(0).ItemArray)
        ' Stock moved: 10 − 3 = 7 left in 01 and 3 arrive in 98.
        Assert.Equal({7.0, 3.0}, {CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999905' AND CodAlmacen='01'")), CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999905' AND CodAlmacen='98'"))})
    End Sub

    ' Cobrar del todo el único vencimiento de una factura lo marca cobrado y la factura queda cobrada.
    <Fact>
    Public Sub CobrarElVencimientoDeUnaFacturaLaDejaCobrada()
        Dim Codigo As String = "A" & Format(Now, "yy") & "9900003"
        Factura(Codigo)
        Abrir(3)
        Dialogo(Of TPV.dlgVencimientos)("Ventas", "Vencimientos", Sub(v)
                                                                      ' The due-date grid row is chosen by its first cell,
                                                                      ' which holds the invoice code. Button 10 opens the
                                                                      ' payment dialog, answered with a checked payment
                                                                      ' date and full payment.
                                                                      ElegirCelda(v, "dgVencimientos", Codigo)
                                                                      Contestar(Of TPV.dlgCobrarVencimiento)(Sub(d)
                                                                                                                CType(Ctl(d, "dtFechaCobro"), DateTimePicker).Checked = True
                                                                                                                CType(Ctl(d, "opCobroTotal"), RadioButton).Checked = True
                                                                                                            End Sub)
                                                                      Pulsar(v, "Barra", 10)
                                                                  End Sub)
        ' The single due date of 24.2 is marked paid with today's date, and the invoice becomes
        ' "Si".
        Assert.Equal(New Object() {True, 24.2, Today}, Leer("SELECT Cobrado, Total, FechaCobro FROM Vencimientos WHERE NFactura=@c", "@c", Codigo).Rows(0).ItemArray)
        Assert.Equal("Si", Valor("SELECT Cobrada FROM Facturas WHERE Codigo=@c", "@c", Codigo))
    End Sub

    ' Anular un ticket de venta borra cabecera, líneas y movimientos, y devuelve el stock.
    <Fact>
    Public Sub AnularUnTicketDevuelveSuStock()
        Dim Ticket As String = "T" & Format(Now, "yy") & "0199901"
        ' Ticket, one line of 2 units of 999906 in 01, and its movement with operation '4', next
        ' to 5 units in stock.
        Ejecutar("INSERT INTO CabTicket (NTicket, Total, Fecha_Hora, Cobrado) VALUES (@t, 9, @f, 9)", "@t", Ticket, "@f", Now)
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, CodArticulo, CodAlmacen) VALUES (@t, '1', 2, '999906', '01')", "@t", Ticket)
        Ejecutar("INSERT INTO Movimientos (Operacion, Ticket, Fecha, Saldo) VALUES ('4', @t, @f, 9)", "@t", Ticket, "@f", Now)
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999906', '01', 5)")
        For Each t As String In {"CabTicket WHERE NTicket", "Tickets WHERE NTicket", "Movimientos WHERE Ticket"}
            Limpieza.Add("DELETE FROM " & t & "='" & Ticket & "'")
        Next
        Limpieza.Add("DELETE FROM Stock WHERE CodArticulo='999906'")
        Abrir(3)
        Dim v As TPV.frmTicketsControl = Hija(Of TPV.frmTicketsControl)("Ventas", "Control de Tickets y Cierres de Caja")
        Elegir(v, "Tabla", Ticket, 1)
        ' Button 4 of the ticket list cancels the selected ticket after a Yes.
        Pulsar(v, "BarraTipo", 4, DialogResult.Yes)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CabTicket WHERE NTicket=@t", "@t", Ticket)) + CInt(Valor("SELECT COUNT(*) FROM Tickets WHERE NTicket=@t", "@t", Ticket)) + CInt(Valor("SELECT COUNT(*) FROM Movimientos WHERE Ticket=@t", "@t", Ticket)))
        ' The 2 units sold go back: 5 + 2 = 7.
        Assert.Equal(7.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999906'")))
    End Sub

    ' Anular un ticket con un artículo compuesto y, tras él, uno que ya no existe devuelve a cada línea lo suyo.
    <Fact>
    Public Sub AnularUnTicketConUnCompuestoDevuelveElStockDeCadaLinea()
        Dim Ticket As String = "T" & Format(Now, "yy") & "0199902"
        Ejecutar("INSERT INTO CabTicket (NTicket, Total, Fecha_Hora, Cobrado) VALUES (@t, 9, @f, 9)", "@t", Ticket, "@f", Now)
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, CodArticulo, CodAlmacen) VALUES (@t, '1', 1, '999909', '01'), (@t, '2', 2, '999905', '01')", "@t", Ticket)
        ' Article 999909 is compound; the asserts show that one unit of it returns 3 units of
        ' 999906. Article 999905 has no Articulos row, so its ticket line returns only itself.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Compuesto, LstCompuesto) VALUES ('999909', 'LOTE DE PRUEBA', 1, '999906$3|')")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999906', '01', 5), ('999905', '01', 5)")
        For Each t As String In {"CabTicket WHERE NTicket='" & Ticket & "'", "Tickets WHERE NTicket='" & Ticket & "'", "Articulos WHERE CodArticulo='999909'", "Stock WHERE CodArticulo IN ('999905', '999906')"}
            Limpieza.Add("DELETE FROM " & t)
        Next
        Abrir(3)
        Dim v As TPV.frmTicketsControl = Hija(Of TPV.frmTicketsControl)("Ventas", "Control de Tickets y Cierres de Caja")
        Elegir(v, "Tabla", Ticket, 1)
        Pulsar(v, "BarraTipo", 4, DialogResult.Yes)
        ' 999906 goes from 5 to 8 (1 unit of the compound × 3) and 999905 from 5 to 7 (its own 2
        ' units), so each line is handled on its own.
        Assert.Equal({8.0, 7.0}, {CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999906'")), CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999905'"))})
    End Sub

    ' Un cierre de caja sale en su pestaña con el saldo de sus ventas menos devoluciones, y Ver abre su control de caja.
    <Fact>
    Public Sub UnCierreSaleConSuSaldoYSeVeSuControlDeCaja()
        ' The terminal and drawer codes are shared settings. They are saved here and put back in
        ' the Finally, even if the test fails.
        Dim Terminal As String() = {Comun.CodigoTerminal, Comun.CodigoCajon}
        Comun.CodigoTerminal = "97"
        Comun.CodigoCajon = "01" ' como lo deja Form1 al arrancar
        Limpieza.Add("DELETE FROM Movimientos WHERE CodTerminal='97'")
        ' Operation 4 with 350, operation 5 with 120 and operation 3 with 0, all for terminal 97.
        ' Column 8 of the closing must then show 350 − 120 = 230.
        For Each m As String() In {New String() {"4", "350"}, New String() {"5", "120"}, New String() {"3", "0"}}
            Ejecutar("INSERT INTO Movimientos (Operacion, Ticket, Fecha, Saldo, CodTerminal, CodCajon, Caja) VALUES (@o, 'T9799001', @f, @s, '97', '01', 'T')", "@o", m(0), "@f", Now, "@s", CDbl(m(1)))
        Next
        Dim Caja As String = ""
        Try
            Abrir(3)
            Dim v As TPV.frmTicketsControl = Hija(Of TPV.frmTicketsControl)("Ventas", "Control de Tickets y Cierres de Caja")
            ' The closings are on the second tab, index 1, which is selected before reading
            ' lstCierres.
            CType(Ctl(v, "TabControl1"), TabControl).SelectedIndex = 1
            ' Column 3 holds the terminal, and exactly one closing for 97 is expected.
            Dim Cierre As ListViewItem = Assert.Single(CType(Ctl(v, "lstCierres"), ListView).Items.Cast(Of ListViewItem).Where(Function(f) f.SubItems(3).Text = "97"))
            Assert.Equal("230,00", Cierre.SubItems(8).Text)
            Cierre.Selected = True
            ' The cash-control dialog opened by button 3 is read and closed: its sales and returns
            ' totals must be the 350 and 120 inserted.
            AlAbrirse(Function(f) TypeOf f Is TPV.dlgControlCaja AndAlso Mostrada(f), Sub(f)
                                                                                           Caja = Ctl(f, "lbSumTickets").Text & " " & Ctl(f, "lbSumDevoluciones").Text
                                                                                           f.Close()
                                                                                       End Sub)
            Pulsar(v, "BarraTipo", 3)
        Finally
            Comun.CodigoTerminal = Terminal(0)
            Comun.CodigoCajon = Terminal(1)
        End Try
        ' Checked after the Finally, once the terminal settings are back, using the texts captured
        ' inside the dialog.
        Assert.Equal("350,00 120,00", Caja)
    End Sub

    ' El mailing saca las etiquetas de los clientes que compraron en las fechas y nacieron en las suyas, y
    ' las imprime en la hoja de la impresora de etiquetas que se fija en Configurar Impresoras (la impresora PDF).
    ' Con las casillas de ventas vacías, como vienen, ninguna: SQL Server lee '' como 0. El ticket de dos líneas cuenta
    ' su total una vez.
    <Theory>
    <InlineData("10", "100", "CLIENTE DE PRUEBA CALLE MAYOR 1")>
    <InlineData("10", "50", "CLIENTE DE PRUEBA CALLE MAYOR 1")>
    <InlineData("", "", "")>
    Public Sub ElMailingSacaLasEtiquetasDeLosClientesQueCompraron(ByVal Desde As String, ByVal Hasta As String, ByVal Impreso As String)
        ' The customer is born in 1980, inside the birth dates set below, and bought today for 30.
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, Direccion, FechaNacimiento) VALUES ('99998', 'CLIENTE DE PRUEBA', 'CALLE MAYOR 1', '15/06/1980')")
        Ejecutar("INSERT INTO CabTicket (NTicket, Cliente, Fecha_Hora, Total) VALUES ('T9999999', '99998', @f, 30)", "@f", Now) ' el total, como lo guardan los TPV
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, CodArticulo) VALUES ('T9999999', '1', 1, '999907')")
        ' A second line on the same ticket. If the total were counted once per line it would be
        ' 60, outside the 10 to 50 range of the second data row.
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, CodArticulo) VALUES ('T9999999', '2', 1, '999908')")
        ' Una hoja de 8 x 3 con el nombre y, debajo, la dirección (campos que el editor de formatos no ofrece).
        Ejecutar("INSERT INTO Etiquetas (Codigo, Nombre, Papel, MargenY, MargenX, EtiquetaY, EtiquetaX, Filas, Columnas, SeparacionY, SeparacionX) VALUES ('99', 'ETIQUETA MAILING', 'A4', 10, 5, 30, 60, 8, 3, 0, 0)")
        ' Label format 99 has the name at row 0 and the address at row 6, which gives "CLIENTE DE
        ' PRUEBA CALLE MAYOR 1" once the printed text is joined.
        Ejecutar("INSERT INTO DetalleEtiquetas (Codigo, Indice, Nombre, PosX, PosY, Fuente) VALUES ('99', 1, 'Razon social', 0, 0, 'Arial;10'), ('99', 2, 'Direccion', 0, 6, 'Arial;10')")
        For Each t As String In {"Clientes WHERE NCliente='99998'", "CabTicket WHERE NTicket='T9999999'", "Tickets WHERE NTicket='T9999999'", "Etiquetas WHERE Codigo='99'", "DetalleEtiquetas WHERE Codigo='99'"}
            Limpieza.Add("DELETE FROM " & t)
        Next
        ' The printer and sheet settings this test saves are restored in Dispose by the actions
        ' registered here.
        Claves.Add(ClaveComoEsta("DiscoTPV\Impresoras"))
        Claves.Add(ClaveComoEsta("DiscoTPVTC\EtiquetaDevolucionHoja"))
        Abrir(1) ' la impresora de etiquetas no se ofrece en la versión 3
        ' In Configurar Impresoras, opImpresora is checked and the PDF printer chosen for labels,
        ' then accepted, so the mailing prints there.
        Dialogo(Of TPV.dlgConfigImpresoras)("Configuración", "Configurar Impresoras", Sub(v)
                                                                                         CType(Ctl(v, "opImpresora"), RadioButton).Checked = True
                                                                                         CType(Ctl(v, "cmbImpresoraEtiq"), ComboBox).SelectedItem = "PDF"
                                                                                         Pulsar(v, "btnAceptar")
                                                                                     End Sub)
        ' One second earlier than now, so only printed output from this test is read back.
        Dim Antes As Date = Now.AddSeconds(-1)
        Dialogo(Of TPV.dlgFiltroMailingClientes)("Ventas", "Mailing Clientes", Sub(v)
                                                                                   CType(Ctl(v, "dtInicio"), DateTimePicker).Value = Today.AddDays(-1)
                                                                                   CType(Ctl(v, "dtInicioNacim"), DateTimePicker).Value = #1/1/1980#
                                                                                   CType(Ctl(v, "dtFinNacim"), DateTimePicker).Value = #12/31/1980#
                                                                                   ' Sales from Desde to Hasta. Both "10–100" and
                                                                                   ' "10–50" include the 30 bought; the empty pair
                                                                                   ' gives no customers.
                                                                                   Textos(v, "txtVentasDesde", Desde, "txtVentasHasta", Hasta)
                                                                                   ' The sheet dialog is given format 99 and prints. It
                                                                                   ' is then closed so that btnAceptar of the filter
                                                                                   ' can return.
                                                                                   Respuestas.Responder(Of TPV.dlgImprimirEtiquetaDevolucionHoja)(Sub(d)
                                                                                                                                                      Textos(d, "lbNEtiqueta", "99") ' como lo deja Examinar
                                                                                                                                                      Pulsar(d, "btnImprimir")
                                                                                                                                                      d.Close()
                                                                                                                                                  End Sub)
                                                                                   Pulsar(v, "btnAceptar")
                                                                               End Sub)
        ' The printed text is split on spaces and line breaks and joined with single spaces, so
        ' line layout does not affect the comparison. No output gives "".
        Assert.Equal(Impreso, String.Join(" ", ImpresoEnPdf(Antes).Split((" " & vbCrLf).ToCharArray, StringSplitOptions.RemoveEmptyEntries)))
    End Sub

    ' Con la etiqueta de comienzo vacía, la hoja del mailing avisa en vez de fallar.
    <Fact>
    Public Sub ElMailingSinEtiquetaDeComienzoAvisa()
        Claves.Add(ClaveComoEsta("DiscoTPV\Impresoras"))
        Claves.Add(ClaveComoEsta("DiscoTPVTC\EtiquetaDevolucionHoja"))
        ' The sheet dialog is created directly, without GESTIÓN. Using disposes it at the end.
        Using d As New TPV.dlgImprimirEtiquetaDevolucionHoja
            d.Show()
            Textos(d, "lbNEtiqueta", "99", "txtEtiquetaInicio", "")
            ' OK answers the warning. Assert.Empty checks that the warning appeared, since the
            ' click returned without an exception.
            Pulsar(d, "btnPrevisualizar", , DialogResult.OK)
            Assert.Empty(Respuestas)
        End Using
    End Sub
#End Region

#Region "Compras"
    ' El proveedor 99901 y el artículo 999908 con 5 en stock, para una factura de proveedor; se borran al acabar.
    Private Sub DatosDeFacturaDeProveedor()
        Ejecutar("INSERT INTO Proveedores (NProveedor, Nombre, FPago) VALUES ('99901', 'PROVEEDOR DE PRUEBA', 0)")
        ' Cost 2, margin 50 and PVP 3.63 are given. The barcode is the one
        ' GuardarFacturaDeProveedor types to load the article.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoBarras, CosteR, Beneficio, PVP) VALUES ('999908', 'ARTICULO DE PRUEBA', '8499999999908', 2, 50, 3.63)")
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999908', '01', 5)")
        ' The due dates are deleted before FacturasPro because their subquery finds the invoices
        ' by supplier.
        For Each t As String In {"Proveedores WHERE NProveedor='99901'", "Articulos WHERE CodArticulo='999908'", "Stock WHERE CodArticulo='999908'", "ProveedoresArt WHERE NProveedor='99901'",
                                 "VencimCompra WHERE NFactura IN (SELECT Codigo FROM FacturasPro WHERE Proveedor='99901')", "DetalleFacturasPro WHERE CodArticulo='999908'", "FacturasPro WHERE Proveedor='99901'"}
            Limpieza.Add("DELETE FROM " & t)
        Next
    End Sub

    ' En la factura de proveedor v, nueva, la factura FP-1 del 99901 con 4 unidades del 999908 a 2,5, y Guardar.
    Private Sub GuardarFacturaDeProveedor(ByVal v As Form)
        Textos(v, "txtProveedor", "99901", "txtFactura", "FP-1", "txtCodArticulo", "8499999999908")
        ' Enter in the article box loads the article from the barcode before quantity and price
        ' are typed.
        Intro(v, "txtCodArticulo")
        Textos(v, "txtCantidad", "4", "txtPrecio", "2,5")
        Pulsar(v, "btnAñadir")
        ' The first VAT type and an importe of 10 are set by hand; Barra button 5 then saves.
        CType(Ctl(v, "cmbTipoIVA"), ComboBox).SelectedIndex = 0
        Textos(v, "txtImporte", "10")
        Pulsar(v, "Barra", 5)
    End Sub

    ' Una factura de proveedor (IVA único) guarda cabecera, línea y vencimiento y entra el stock; al eliminarla desde la lista sale.
    ' Desde ella, las etiquetas de sus líneas.
    <Fact>
    Public Sub UnaFacturaDeProveedorEntraElStockYAlEliminarlaSale()
        ' The setting is saved and put back in the Finally, since the test switches on single VAT.
        Dim IvaUnico As Boolean = Comun.ConfigTPV.IvaUnico
        DatosDeFacturaDeProveedor()
        Try
            Comun.ConfigTPV.IvaUnico = True
            Abrir(3)
            Dim Lista As TPV.frmFacturacionPro = Hija(Of TPV.frmFacturacionPro)("Compras", "Facturas de Proveedores")
            Pulsar(Lista, "BarraFacturar", 3)
            ' Button 3 of the list opens the invoice window as the active MDI child.
            Dim v As TPV.dlgFacturaPro2 = CType(Gestion.ActiveMdiChild, TPV.dlgFacturaPro2)
            Assert.Equal("Nueva Factura de Proveedor", v.Text)
            GuardarFacturaDeProveedor(v)
            Dim Factura As DataRow = Leer("SELECT Serie, Codigo, Importe, Total FROM FacturasPro WHERE Proveedor='99901'").Rows(0)
            ' After saving, the title shows the series and code read from the stored row.
            Assert.Equal("Factura de Proveedor '" & CStr(Factura(0)) & CStr(Factura(1)) & "'", v.Text)
            ' Importe 10 and total 11.6.
            Assert.Equal({10.0, 11.6}, {CDbl(Factura(2)), CDbl(Factura(3))})
            Assert.Equal(New Object() {4.0, 2.5, "01"}, Leer("SELECT Cantidad, PrecioUNI, CodAlmacen FROM DetalleFacturasPro WHERE Codigo=@c", "@c", Factura(1)).Rows(0).ItemArray)
            Assert.Equal(11.6, CDbl(Valor("SELECT SUM(Total) FROM VencimCompra WHERE NFactura=@c", "@c", Factura(1))))
            ' 4 units come in: 5 + 4 = 9.
            Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999908'")))
            ' Etiquetas saca una por unidad de cada línea, con su precio, a la hoja de etiquetas.
            Dim Etiquetas As New List(Of String)
            ' Collects, from the label sheet dialog opened by Barra button 9, the code and price
            ' columns of each row, then closes it.
            AlAbrirse(Function(f) TypeOf f Is TPV.dlgImprimirEtiquetasHoja AndAlso Mostrada(f), Sub(f)
                                                                                                     For Each e As ListViewItem In CType(Ctl(f, "Tabla"), ListView).Items
                                                                                                         Etiquetas.Add(e.SubItems(1).Text & " " & e.SubItems(4).Text)
                                                                                                     Next
                                                                                                     f.Close()
                                                                                                 End Sub)
            Pulsar(v, "Barra", 9)
            ' Four identical labels, one per unit, with the article's PVP 3,63.
            Assert.Equal(Enumerable.Repeat("999908 3,63", 4), Etiquetas)
            v.Close()
            Lista.Close() ' la lista se rehace al activarse, y sin gestor de ventanas no se activa: se vuelve a abrir
            ' The list is opened again so that it is rebuilt with the saved invoice, then the
            ' invoice is found by series plus code.
            Lista = Hija(Of TPV.frmFacturacionPro)("Compras", "Facturas de Proveedores")
            Elegir(Lista, "Tabla", CStr(Factura(0)) & CStr(Factura(1)), 1)
            ' Button 5 deletes with a Yes. The 4 units leave stock again: 9 − 4 = 5.
            Pulsar(Lista, "BarraFacturar", 5, DialogResult.Yes)
            Assert.Equal(5.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999908'")))
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM FacturasPro WHERE Proveedor='99901'")) + CInt(Valor("SELECT COUNT(*) FROM DetalleFacturasPro WHERE CodArticulo='999908'")))
        Finally
            Comun.ConfigTPV.IvaUnico = IvaUnico
        End Try
    End Sub

    ' Eliminar una factura de proveedor de 1,5 unidades saca del stock las 1,5: de 5 quedan 3,5.
    <Fact>
    Public Sub EliminarUnaFacturaDeProveedorSacaDelStockSusDecimales()
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad) VALUES ('999908', '01', 5)")
        Ejecutar("INSERT INTO DetalleFacturasPro (Serie, Codigo, Indice, Cantidad, CodArticulo, CodAlmacen) VALUES ('X', '9990001', 1, 1.5, '999908', '01')")
        Limpieza.Add("DELETE FROM Stock WHERE CodArticulo='999908'")
        Limpieza.Add("DELETE FROM DetalleFacturasPro WHERE CodArticulo='999908'")
        Using Lista As New TPV.frmFacturacionPro
            ' AñadirStock is called directly on an unshown list, with series "X" and code 9990001
            ' joined into one string.
            Lista.AñadirStock("X9990001")
        End Using
        ' 1.5 units taken out: 5 − 1.5 = 3.5, so the fraction is kept.
        Assert.Equal(3.5, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999908'")))
    End Sub

    ' Modificar una factura de proveedor y volver a guardarla deja en su línea los tipos de IVA y recargo que tenía.
    <Fact>
    Public Sub ModificarUnaFacturaDeProveedorGuardaElIvaDeSusLineas()
        Dim IvaUnico As Boolean = Comun.ConfigTPV.IvaUnico
        DatosDeFacturaDeProveedor()
        Try
            Comun.ConfigTPV.IvaUnico = True
            Abrir(3)
            Dim Lista As TPV.frmFacturacionPro = Hija(Of TPV.frmFacturacionPro)("Compras", "Facturas de Proveedores")
            Pulsar(Lista, "BarraFacturar", 3)
            Dim v As TPV.dlgFacturaPro2 = CType(Gestion.ActiveMdiChild, TPV.dlgFacturaPro2)
            GuardarFacturaDeProveedor(v)
            Dim Tipos As String = "SELECT TipoIVA, TipoRecargo FROM DetalleFacturasPro WHERE CodArticulo='999908'"
            ' The VAT and surcharge types stored on the line after the first save. Neither may be
            ' NULL.
            Dim Antes As Object() = Leer(Tipos).Rows(0).ItemArray
            Assert.DoesNotContain(DBNull.Value, Antes)
            v.Close()
            Lista.Close() ' se vuelve a abrir para verla, como en la prueba anterior
            Lista = Hija(Of TPV.frmFacturacionPro)("Compras", "Facturas de Proveedores")
            Elegir(Lista, "Tabla", CStr(Valor("SELECT Serie + Codigo FROM FacturasPro WHERE Proveedor='99901'")), 1)
            ' With the invoice selected, button 3 opens it again. Barra 4 edits and 5 saves
            ' without changing anything.
            Pulsar(Lista, "BarraFacturar", 3)
            v = CType(Gestion.ActiveMdiChild, TPV.dlgFacturaPro2)
            Pulsar(v, "Barra", 4)
            Pulsar(v, "Barra", 5)
            ' The re-saved line must keep the same two values.
            Assert.Equal(Antes, Leer(Tipos).Rows(0).ItemArray)
        Finally
            Comun.ConfigTPV.IvaUnico = IvaUnico
        End Try
    End Sub

    ' Si al modificar una factura de proveedor falla una sentencia de su transacción (aquí la base no admite el nuevo
    ' número de factura del proveedor), el stock que entró con ella queda como estaba.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ModificarUnaFacturaDeProveedorQueNoSeGuardaDejaElStockComoEstaba(ByVal Unico As Boolean)
        Dim IvaUnico As Boolean = Comun.ConfigTPV.IvaUnico
        DatosDeFacturaDeProveedor()
        Try
            Comun.ConfigTPV.IvaUnico = Unico
            Abrir(3)
            Dim Lista As TPV.frmFacturacionPro = Hija(Of TPV.frmFacturacionPro)("Compras", "Facturas de Proveedores")
            Pulsar(Lista, "BarraFacturar", 3)
            Dim v As Form = Gestion.ActiveMdiChild
            GuardarFacturaDeProveedor(v)
            Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999908'")))
            v.Close()
            ' GeneraTabla is called directly so the list shows the saved invoice without reopening
            ' the window.
            Lista.GeneraTabla() ' como al activarse, que sin gestor de ventanas no pasa (reabierta avisaría de su vencimiento)
            Elegir(Lista, "Tabla", CStr(Valor("SELECT Serie + Codigo FROM FacturasPro WHERE Proveedor='99901'")), 1)
            Pulsar(Lista, "BarraFacturar", 3)
            v = Gestion.ActiveMdiChild
            Pulsar(v, "Barra", 4)
            ' A CHECK constraint makes the database refuse invoice number FP-2. The drop is put
            ' first in the cleanup so it runs before the deletes.
            Ejecutar("ALTER TABLE FacturasPro ADD CONSTRAINT PruebaFacturaPro CHECK (Factura <> 'FP-2')")
            Limpieza.Insert(0, "ALTER TABLE FacturasPro DROP CONSTRAINT PruebaFacturaPro")
            Textos(v, "txtFactura", "FP-2")
            ' OK answers the error message. Assert.Empty then checks that the message appeared.
            Pulsar(v, "Barra", 5, DialogResult.OK)
            Assert.Empty(Respuestas)
            Assert.Equal("FP-1", Valor("SELECT Factura FROM FacturasPro WHERE Proveedor='99901'"))
            ' The invoice keeps FP-1 and stock stays at 9, so the stock changes of the failed save
            ' were not left in place.
            Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo='999908'")))
        Finally
            Comun.ConfigTPV.IvaUnico = IvaUnico
        End Try
    End Sub

    ' Pagar en parte un vencimiento de compra deja pagado lo pagado y un vencimiento nuevo con el resto.
    <Fact>
    Public Sub PagarEnParteUnVencimientoDeCompraDejaOtroConElResto()
        ' An invoice of 100 with a single unpaid due date, both for today.
        Ejecutar("INSERT INTO FacturasPro (Serie, Codigo, Fecha, Proveedor, Total, Cobrada) VALUES ('A', '99000001', @f, '99901', 100, 'No')", "@f", Today)
        Ejecutar("INSERT INTO VencimCompra (Serie, NFactura, Indice, Fecha, Total, Cobrado) VALUES ('A', '99000001', 1, @f, 100, 0)", "@f", Today)
        Limpieza.Add("DELETE FROM FacturasPro WHERE Codigo='99000001'")
        Limpieza.Add("DELETE FROM VencimCompra WHERE NFactura='99000001'")
        Abrir(3)
        Dialogo(Of TPV.dlgVencimCompra)("Compras", "Vencimientos en Facturas de Compra", Sub(v)
                                                                                             ElegirCelda(v, "dgVencimientos", "A99000001")
                                                                                             Contestar(Of TPV.dlgPagarVencimiento)(Sub(d)
                                                                                                                                      CType(Ctl(d, "dtFechaCobro"), DateTimePicker).Checked = True
                                                                                                                                      CType(Ctl(d, "opCobroParcial"), RadioButton).Checked = True
                                                                                                                                      Textos(d, "txtCantidad", "40")
                                                                                                                                  End Sub)
                                                                                             ' Barra 9 opens the payment dialog: a partial
                                                                                             ' payment of 40 with a checked date.
                                                                                             Pulsar(v, "Barra", 9)
                                                                                             ' The No is queued now for the save question that
                                                                                             ' appears when Dialogo closes the window.
                                                                                             Respuestas.Responder(DialogResult.No) ' la rejilla muestra lo pagado: al cerrar pregunta si se guarda
                                                                                             ' The labels show 40,00 paid and 100 − 40 = 60,00
                                                                                             ' outstanding.
                                                                                             Assert.Equal({"40,00", "60,00"}, {Ctl(v, "lblTotalCobrado").Text, Ctl(v, "lblTotalNoCobrado").Text})
                                                                                         End Sub)
        Dim Plazos As DataTable = Leer("SELECT Indice, Total, Cobrado, FechaCobro FROM VencimCompra WHERE NFactura='99000001' ORDER BY Indice")
        ' Row 1 becomes 40 paid today, and a new row 2 holds the 60 still unpaid with no date, so
        ' the invoice stays "No".
        Assert.Equal(New Object() {1, 40.0, True, Today}, Plazos.Rows(0).ItemArray)
        Assert.Equal(New Object() {2, 60.0, False, DBNull.Value}, Plazos.Rows(1).ItemArray)
        Assert.Equal("No", Valor("SELECT Cobrada FROM FacturasPro WHERE Codigo='99000001'"))
    End Sub
#End Region

#Region "Utilidades"
    ' Utilidades > Traspaso a Contabilidad de las facturas emitidas, con sus ficheros en una carpeta temporal y la respuesta a
    ' dlgSubCuentas ya puesta por quien llama: devuelve la ruta del fichero de asientos.
    Private Function Traspaso() As String
        ' Both output files go into a new temporary folder. Only the journal file's path is
        ' returned.
        Dim Ruta As String = Carpeta(), Asientos As String = IO.Path.Combine(Ruta, "Contab.txt")
        Abrir(3)
        Dim v As TPV.dlgContabilidad = Hija(Of TPV.dlgContabilidad)("Utilidades", "Traspaso a Contabilidad")
        ' The issued-invoices tab is selected before its paths are filled in.
        CType(Ctl(v, "TabControl1"), TabControl).SelectedTab = CType(Ctl(v, "tpIngresos"), TabPage)
        Textos(v, "lblRuta", Asientos, "lblRuta2", IO.Path.Combine(Ruta, "Subcuentas.txt"))
        ' Yes answers the confirmation and OK the end notice. The dlgSubCuentas answer must
        ' already be registered by the caller, since it opens during btnAceptar.
        Respuestas.Responder(DialogResult.Yes, DialogResult.OK)
        Pulsar(v, "btnAceptar")
        Return Asientos
    End Function

    ' Traspasa las facturas emitidas (subcuenta de ventas 7000000) y devuelve las líneas del fichero de asientos.
    Private Function Traspasar() As String()
        ' The sales account 7000000 is entered in the dialog that the transfer opens.
        Contestar(Of TPV.dlgSubCuentas)(Sub(d) Textos(d, "txtSubEmitidas", "7000000"))
        Return IO.File.ReadAllLines(Traspaso())
    End Function

    ' El traspaso de las facturas emitidas escribe su asiento (cobro, IVA e ingreso) y las deja contabilizadas.
    <Fact>
    Public Sub ElTraspasoAContabilidadEscribeElAsientoDeUnaFactura()
        Dim Codigo As String = "A" & Format(Now, "yy") & "9900004"
        Factura(Codigo)
        ' Keeps the journal lines whose last field is this invoice's code.
        Dim Lineas As String() = Array.FindAll(Traspasar(), Function(l) l.EndsWith(";" & Codigo))
        ' Fields 4 and 5 of each line hold debit and credit: 24,20 for the payment, 4,20 VAT and
        ' 20,00 income (20 + 21 % = 24,20).
        Assert.Equal({"24,20;0,00", "0,00;4,20", "0,00;20,00"}, Array.ConvertAll(Lineas, Function(l) String.Join(";", l.Split(";"c), 4, 2)))
        ' Splitting into at most 3 parts leaves the rest of the line in part 2, which must start
        ' with the sales account.
        Assert.StartsWith("7000000;", Lineas(2).Split(New Char() {";"c}, 3)(2))
        Assert.True(CBool(Valor("SELECT Contabilizado FROM Facturas WHERE Codigo=@c", "@c", Codigo)))
    End Sub

    ' Una subcuenta de longitud errónea no deja dlgSubCuentas aceptado: cerrado luego con la X, no se traspasa nada.
    <Fact>
    Public Sub UnaSubcuentaRechazadaNoTraspasaAlCerrarElDialogo()
        Dim Codigo As String = "A" & Format(Now, "yy") & "9900005"
        Factura(Codigo)
        ' The wrong-length account is entered and Aceptar is pressed. Close then shuts the dialog
        ' as the window's X button would.
        AlAbrirse(Function(f) TypeOf f Is TPV.dlgSubCuentas AndAlso Mostrada(f), Sub(d)
                                                                                     Textos(d, "txtSubEmitidas", "700")
                                                                                     CType(Ctl(d, "btnAceptar"), Button).PerformClick()
                                                                                     d.Close()
                                                                                 End Sub)
        Traspaso()
        ' Nothing was transferred, so the invoice stays not posted.
        Assert.False(CBool(Valor("SELECT Contabilizado FROM Facturas WHERE Codigo=@c", "@c", Codigo)))
    End Sub

    ' Una fichada nueva del usuario 01 queda con su entrada y salida, y la lista suma sus horas.
    <Fact>
    Public Sub UnaFichadaNuevaQuedaYSumaSusHoras()
        ' Yesterday, so that the list starting on that day shows the clock-in.
        Dim Dia As Date = Today.AddDays(-1)
        Limpieza.Add("DELETE FROM Fichajes WHERE Usuario='01'")
        Abrir(3)
        Dialogo(Of TPV.dlgControlFichador)("Utilidades", "Control del Fichador", Sub(v)
                                                                                     CType(Ctl(v, "dpDesde"), DateTimePicker).Value = Dia
                                                                                     Contestar(Of TPV.dlgAñadirFichaje)(Sub(d)
                                                                                                                           Textos(d, "txtUsuario", "01")
                                                                                                                           ' 8:00 to 10:30.
                                                                                                                           CType(Ctl(d, "dpInicio"), DateTimePicker).Value = Dia.AddHours(8)
                                                                                                                           CType(Ctl(d, "dpFin"), DateTimePicker).Value = Dia.AddHours(10.5)
                                                                                                                       End Sub)
                                                                                     Pulsar(v, "BarraTipo", 3)
                                                                                     ' The list adds up 10.5 − 8 = 2,50 hours.
                                                                                     Assert.Equal("2,50", Ctl(v, "lblHoras").Text)
                                                                                 End Sub)
        Assert.Equal(New Object() {Dia.AddHours(8), Dia.AddHours(10.5)}, Leer("SELECT FechaIni, FechaFin FROM Fichajes WHERE Usuario='01'").Rows(0).ItemArray)
    End Sub

    ' El listado de fichadas da el día de cada una (la consulta lo rehace como texto día/mes/año).
    <Fact>
    Public Sub ElListadoDeFichadasDaElDiaDeCadaUna()
        Dim Dia As Date = Today.AddDays(-1)
        Dim Fecha As Object = Nothing
        Ejecutar("INSERT INTO Fichajes (Usuario, FechaIni, FechaFin) VALUES ('01', @i, @f)", "@i", Dia.AddHours(8), "@f", Dia.AddHours(10))
        Limpieza.Add("DELETE FROM Fichajes WHERE Usuario='01'")
        Abrir(3)
        Dialogo(Of TPV.dlgControlFichador)("Utilidades", "Control del Fichador", Sub(v)
                                                                                     CType(Ctl(v, "dpDesde"), DateTimePicker).Value = Dia
                                                                                     Respuestas.Responder(Of TPV.dlgListadoFichadas)(Sub(l)
                                                                                                                                        ' Any exception from Aceptar is caught and its
                                                                                                                                        ' message stored in Fecha, so the assert below
                                                                                                                                        ' reports it.
                                                                                                                                        Try ' el error, a la prueba (y no a la ventana de error de Mono)
                                                                                                                                            l.btnAceptar.PerformClick()
                                                                                                                                        Catch ex As Exception
                                                                                                                                            Fecha = ex.Message
                                                                                                                                        End Try
                                                                                                                                        l.Close()
                                                                                                                                    End Sub)
                                                                                     ' The print dialog that follows is answered by
                                                                                     ' reading the Fecha of the first data row and
                                                                                     ' closing.
                                                                                     Respuestas.Responder(Of TPV.dlgImprimir)(Sub(i)
                                                                                                                                 Fecha = Ctl(i, "Fichajes").Controls(0).DataSource.Rows(0)("Fecha")
                                                                                                                                 i.Close()
                                                                                                                             End Sub)
                                                                                     Pulsar(v, "BarraTipo", 7)
                                                                                 End Sub)
        Assert.Equal(Of Object)(Dia, Fecha)
    End Sub

    ' Pulsa Aceptar en la ventana de exportar y guarda, en el diálogo de guardar que abre, en una carpeta temporal; lee el fichero.
    Private Function Exportar(ByVal v As Form, ByVal Guardar As FileDialog) As String()
        ' A new temporary folder; the file name is typed into the save dialog.
        Dim Fichero As String = IO.Path.Combine(Carpeta, "Exportado.txt")
        ' Reads a private field of the FileDialog by name through reflection; this works only if
        ' the dialog has such fields.
        Dim Campo As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Guardar)
        Guardar.InitialDirectory = IO.Path.GetDirectoryName(Fichero) ' la de Mono parte de ~/Desktop, que puede no existir
        ' When the save dialog opens, the path is typed into its file-name box and its save button
        ' is pressed.
        Respuestas.Responder("DialogForm", Sub(f)
                                               CarpetaLeida(f)
                                               CType(Campo("fileNameComboBox"), ComboBox).Text = Fichero
                                               CType(Campo("openSaveButton"), Button).PerformClick()
                                           End Sub)
        Pulsar(v, "btnAceptar")
        ' The file is read after Aceptar has returned, that is, after the export has been written.
        Return IO.File.ReadAllLines(Fichero)
    End Function

    ' La exportación de tickets escribe una línea por línea de ticket, con la devolución en negativo.
    <Fact>
    Public Sub LaExportacionDeTicketsEscribeSusLineas()
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, RefFab, PVP) VALUES ('999909', 'ARTICULO DE PRUEBA', 'REF-9', 6)")
        ' A sale "T" and a return "D" of the same article, with PVP 6 and discounted price 5.
        Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora, Vendedor, Estado) VALUES ('T9999998', @f, '01', 'C'), ('D9999998', @f, '01', 'C')", "@f", Now)
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, CodArticulo, PVPDescuento, Talla) VALUES ('T9999998', '1', 3, '999909', 5, 'M'), ('D9999998', '1', 1, '999909', 5, 'M')")
        For Each t As String In {"Articulos WHERE CodArticulo='999909'", "CabTicket WHERE NTicket LIKE '_9999998'", "Tickets WHERE NTicket LIKE '_9999998'"}
            Limpieza.Add("DELETE FROM " & t)
        Next
        Dim Lineas As String() = Nothing
        Abrir(3)
        Dialogo(Of TPV.dlgExportacionTickets)("Utilidades", "Exportación de Tickets", Sub(v) Lineas = Exportar(v, v.SaveFileDialog1))
        Assert.StartsWith("FECHA;HORA;Nº TICKET;", Lineas(0))
        ' Only the lines for article REF-9, split into fields. Field 2 is the ticket number.
        Dim Campos = Array.ConvertAll(Array.FindAll(Lineas, Function(l) l.Contains(";REF-9;")), Function(l) l.Split(";"c))
        Assert.Equal({"T9999998", "D9999998"}, Array.ConvertAll(Campos, Function(c) c(2)))
        ' Fields 22 to 24: the sale gives 3 units, 6,00 and 3 × 5 = 15,00; the return gives −1,
        ' 6,00 and −5,00.
        Assert.Equal({"3,00;6,00;15,00", "-1,00;6,00;-5,00"}, Array.ConvertAll(Campos, Function(c) String.Join(";", c, 22, 3)))
    End Sub

    ' La exportación de artículos da por artículo, talla y color lo pedido, recibido, vendido y pendiente.
    <Fact>
    Public Sub LaExportacionDeArticulosCuentaPedidosEntradasYVentas()
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre) VALUES ('999910', 'ARTICULO DE PRUEBA')")
        Ejecutar("INSERT INTO Temporadas (Codigo, Temporada) VALUES ('99', 'TEMPORADA DE PRUEBA')")
        ' Pedido of 10 units for 40, delivery note of 6 for 24, and a ticket of 2 at 7.5, all in
        ' size M and colour AZUL.
        Ejecutar("INSERT INTO Pedidos (Serie, CodPedido, Fecha, NTemporada) VALUES ('A', '99000001', @f, '99')", "@f", Today)
        Ejecutar("INSERT INTO PedidosLineas (Serie, CodPedido, CdLinea, CodArticulo, Cantidad, Importe, Talla, Color) VALUES ('A', '99000001', 1, '999910', 10, 40, 'M', 'AZUL')")
        Ejecutar("INSERT INTO Albaranes (Serie, CodAlbaran, Fecha, NTemporada, SinPedido) VALUES ('A', '99000001', @f, '99', 0)", "@f", Today)
        Ejecutar("INSERT INTO AlbaranesLineas (Serie, CodAlbaran, CdLinea, CodArticulo, Cantidad, Importe, Talla, Color) VALUES ('A', '99000001', 1, '999910', 6, 24, 'M', 'AZUL')")
        Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora) VALUES ('T9999997', @f)", "@f", Now)
        Ejecutar("INSERT INTO Tickets (NTicket, Indice, Cantidad, CodArticulo, PVPDescuento, Talla, Color) VALUES ('T9999997', '1', 2, '999910', 7.5, 'M', 'AZUL')")
        For Each t As String In {"Articulos WHERE CodArticulo='999910'", "Temporadas WHERE Codigo='99'", "Pedidos WHERE CodPedido='99000001'", "PedidosLineas WHERE CodPedido='99000001'",
                                 "Albaranes WHERE CodAlbaran='99000001'", "AlbaranesLineas WHERE CodAlbaran='99000001'", "CabTicket WHERE NTicket='T9999997'", "Tickets WHERE NTicket='T9999997'"}
            Limpieza.Add("DELETE FROM " & t)
        Next
        ' 6 received for 24,00, 2 sold for 15,00, then 6 − 2 = 4, 10 ordered for 40,00, and 10 − 6
        ' = 4 pending.
        Assert.EndsWith(";M;AZUL;6;24,00;2;15,00;4;10;40,00;4", LineaExportada("999910"))
    End Sub

    ' Exporta los artículos desde ayer (Utilidades > Exportación de Artículos) y devuelve la única línea del artículo.
    Private Function LineaExportada(ByVal CodArticulo As String) As String
        Dim Lineas As String() = Nothing
        Abrir(3)
        Dialogo(Of TPV.dlgExportacionVentas)("Utilidades", "Exportación de Artículos", Sub(v)
                                                                                           CType(Ctl(v, "dtInicio"), DateTimePicker).Value = Today.AddDays(-1)
                                                                                           Lineas = Exportar(v, v.SaveFileDialog1)
                                                                                       End Sub)
        ' Exactly one exported line must hold this article's code as a field.
        Return Assert.Single(Array.FindAll(Lineas, Function(l) l.Contains(";" & CodArticulo & ";")))
    End Function

    ' El TPV (frmTPV) guarda la línea del ticket sin Color; la exportación, que busca Color='', cuenta lo vendido.
    <Fact>
    Public Sub LaExportacionDeArticulosCuentaLoVendidoEnElTPVSinColor()
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre) VALUES ('999914', 'ARTICULO DE PRUEBA')")
        Ejecutar("INSERT INTO CabTicket (NTicket, Fecha_Hora) VALUES ('T9999995', @f)", "@f", Now)
        ' The row is written as the TPV writes it, without a Color column, and sold 3 at 5.
        Ejecutar("INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,PrecioOriginal,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodPrecio) " &
                 "VALUES('T9999995','00','3','ARTICULO DE PRUEBA','5','5','5','4.13','0.87','21','0','999914','01','1','','','')")
        For Each t As String In {"Articulos WHERE CodArticulo='999914'", "CabTicket WHERE NTicket='T9999995'", "Tickets WHERE NTicket='T9999995'"}
            Limpieza.Add("DELETE FROM " & t)
        Next
        ' Nothing received, 3 sold for 15,00, 0 − 3 = −3, nothing ordered and 0 pending.
        Assert.EndsWith(";;;0;0,00;3;15,00;-3;0;0,00;0", LineaExportada("999914"))
    End Sub

    ' Un descuento del 15 % sobre el PVP 20, redondeado a 95 céntimos, queda en el PVP1, que pasa a ser el activo.
    <Fact>
    Public Sub UnDescuentoRedondeadoQuedaEnElPrecioElegidoYLoActiva()
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, PVP, PVP1, PrecioActual) VALUES ('999911', 'ARTICULO DE PRUEBA', 20, 0, 0)")
        Limpieza.Add("DELETE FROM Articulos WHERE CodArticulo='999911'")
        Abrir(3)
        Dialogo(Of TPV.dlgAplicarDescuentos)("Utilidades", "Aplicar Descuentos a Artículos", Sub(v)
                                                                                                 ' The article list is loaded with btnFiltrar before
                                                                                                 ' the article can be selected.
                                                                                                 Pulsar(v, "btnFiltrar")
                                                                                                 Elegir(v, "Tabla", "999911")
                                                                                                 ' Ctl returns the control; Checked is set late-bound
                                                                                                 ' on each option box.
                                                                                                 For Each c As String In {"ckActualizarPVP", "opDto", "chRedondeo", "chActivar"}
                                                                                                     Ctl(v, c).Checked = True
                                                                                                 Next
                                                                                                 Textos(v, "txtDescuento", "15", "txtRedondeo", "95")
                                                                                                 ' Index 1 of both lists picks PVP1 as the source and
                                                                                                 ' target price.
                                                                                                 CType(Ctl(v, "cbTipoPVP"), ComboBox).SelectedIndex = 1
                                                                                                 CType(Ctl(v, "cbTipoPVP2"), ComboBox).SelectedIndex = 1
                                                                                                 Pulsar(v, "btnAceptar", , DialogResult.Yes)
                                                                                             End Sub)
        ' 20 less 15 % is 17, rounded to ,95 gives 17.95 in PVP1. PrecioActual becomes 1, and PVP
        ' stays 20.
        Assert.Equal(New Object() {20.0, 17.95, 1}, Leer("SELECT PVP, PVP1, PrecioActual FROM Articulos WHERE CodArticulo='999911'").Rows(0).ItemArray)
    End Sub

    ' Un gasto de envío de la web queda con sus tramos de importe.
    <Fact>
    Public Sub UnGastoDeEnvioDeLaWebQuedaConSuTramo()
        ' The price bands are deleted first because their subquery finds the shipping cost by
        ' name.
        Limpieza.Add("DELETE FROM BaremosGastosWeb WHERE CodGasto IN (SELECT Codigo FROM GastosEnvioWeb WHERE Nombre='ENVIO DE PRUEBA')")
        Limpieza.Add("DELETE FROM GastosEnvioWeb WHERE Nombre='ENVIO DE PRUEBA'")
        Abrir(3)
        Dialogo(Of TPV.dlgGenerarWEB)("Utilidades", "Generar WEB", Sub(v)
                                                                       Contestar(Of TPV.dlgAñadirGastoWeb)(Sub(d)
                                                                                                              Textos(d, "txtNombre", "ENVIO DE PRUEBA")
                                                                                                              ' Registered before btnAñadir in the cost dialog,
                                                                                                              ' which opens the band dialog.
                                                                                                              Contestar(Of TPV.dlgAñadirBaremoWeb)(Sub(b) Textos(b, "txtDesde", "0", "txtHasta", "50", "txtPrecio", "4,5"))
                                                                                                              Pulsar(d, "btnAñadir")
                                                                                                          End Sub)
                                                                       Pulsar(v, "btnAñadir")
                                                                   End Sub)
        ' The saved band is 0 to 50 at 4.5.
        Assert.Equal(New Object() {0.0, 50.0, 4.5}, Leer("SELECT b.Desde, b.Hasta, b.Precio FROM BaremosGastosWeb b JOIN GastosEnvioWeb g ON b.CodGasto=g.Codigo WHERE g.Nombre='ENVIO DE PRUEBA'").Rows(0).ItemArray)
    End Sub

    ' Generar WEB: el Datos\Datos.mdb de la carpeta lleva los artículos de la familia marcada, la familia y el título.
    <Fact>
    Public Sub LaWebLlevaLosArticulosDeLaFamiliaMarcada()
        Dim Ruta As String = Carpeta()
        Ejecutar("INSERT INTO Familias (Codigo, Familia) VALUES ('9801', 'FAMILIA WEB'), ('9802', 'OTRA FAMILIA WEB')")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoFam) VALUES ('999915', 'CAMISA WEB', '9801'), ('999916', 'PANTALON WEB', '9801'), ('999917', 'JERSEY WEB', '9802')")
        Limpieza.Add("DELETE FROM Articulos WHERE CodArticulo IN ('999915', '999916', '999917')")
        Limpieza.Add("DELETE FROM Familias WHERE Codigo IN ('9801', '9802')")
        Abrir(3)
        Dialogo(Of TPV.dlgGenerarWEB)("Utilidades", "Generar WEB", Sub(v)
                                                                       ' The brand list is cleared before only family 9801
                                                                       ' is checked.
                                                                       Pulsar(v, "btnDeSelMarcas")
                                                                       For Each fila As ListViewItem In CType(Ctl(v, "lstFamilias"), ListView).Items
                                                                           fila.Checked = (fila.Text = "9801")
                                                                       Next
                                                                       Textos(v, "txtTitulo", "TIENDA DE PRUEBA", "txtRutaWeb", Ruta, "txtEmail", "tienda@prueba.es")
                                                                       Pulsar(v, "btnAceptar")
                                                                   End Sub)
        Dim Web As New DataSet
        ' The file is read as XML with its schema.
        Web.ReadXml(IO.Path.Combine(Ruta, "Datos", "Datos.mdb"), XmlReadMode.ReadSchema)
        ' Both articles of family 9801, sorted by code; the article of 9802 is left out.
        Assert.Equal({"999915", "999916"}, Array.ConvertAll(Web.Tables("Articulos").Select("", "CodArticulo"), Function(f) CStr(f("CodArticulo"))))
        Assert.Equal(New Object() {"9801", "FAMILIA WEB"}, Assert.Single(Web.Tables("Familias").Rows).ItemArray)
        Assert.Equal("TIENDA DE PRUEBA", Assert.Single(Web.Tables("Configuracion").Rows)("Titulo"))
    End Sub

    ' Copias de seguridad: la copia guarda las dos bases en la carpeta, y al restaurarla vuelven los datos de entonces.
    <Fact>
    Public Sub UnaCopiaDeSeguridadSeRestauraConSusDatos()
        Dim Ruta As String = Carpeta()
        Ejecutar("INSERT INTO Almacenes (Codigo, Nombre) VALUES ('97', 'ALMACEN DE LA COPIA')")
        Limpieza.Add("DELETE FROM Almacenes WHERE Codigo='97'")
        Abrir(3)
        Dialogo(Of TPV.dlgCopiasSeguridad)("Utilidades", "Copias de Seguridad", Sub(v)
                                                                                    Textos(v, "txtRuta", Ruta)
                                                                                    ' The copy ends with a notice answered OK, after
                                                                                    ' which both copy files must exist in the folder.
                                                                                    Pulsar(v, "btnCrearCopia", , DialogResult.OK)
                                                                                    Assert.True(IO.File.Exists(IO.Path.Combine(Ruta, "QuavoriaTPVCopia.dat")) And IO.File.Exists(IO.Path.Combine(Ruta, "QuavoriaTPVCopia2.dat")))
                                                                                    ' The row is deleted after the copy, so only the
                                                                                    ' restore can bring it back.
                                                                                    Ejecutar("DELETE FROM Almacenes WHERE Codigo='97'")
                                                                                    ' Yes answers the restore question and OK the end
                                                                                    ' notice.
                                                                                    Respuestas.Responder(DialogResult.Yes, DialogResult.OK)
                                                                                    Pulsar(v, "btnRestaurar")
                                                                                End Sub)
        Assert.Equal("ALMACEN DE LA COPIA", Valor("SELECT Nombre FROM Almacenes WHERE Codigo='97'"))
    End Sub

    ' El cobro va a la subcuenta propia del cliente y, si no la tiene (el 99999), a 430 y su número en 7 dígitos.
    <Fact>
    Public Sub ElTraspasoAContabilidadUsaLaSubcuentaDelClienteEnSusDigitos()
        Dim Codigos As String() = {"A" & Format(Now, "yy") & "9900005", "A" & Format(Now, "yy") & "9900006"}
        Factura(Codigos(0))
        Factura(Codigos(1))
        ' The second invoice is moved to customer 99996, who has account 4301234.
        Ejecutar("UPDATE Facturas SET Cliente='99996' WHERE Codigo=@c", "@c", Codigos(1))
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre, Codigo) VALUES ('99996', 'CLIENTE CON SUBCUENTA', '4301234')")
        Limpieza.Add("DELETE FROM Clientes WHERE NCliente='99996'")
        Dim Lineas As String() = Traspasar()
        ' For 99999, with no account, field 2 is 4309999; for 99996, its own 4301234.
        Assert.Equal({"4309999", "4301234"}, Array.ConvertAll(Codigos, Function(c) Array.Find(Lineas, Function(l) l.EndsWith(";" & c)).Split(";"c)(2)))
    End Sub
#End Region
End Class
