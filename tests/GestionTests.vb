' La ventana de GESTIÓN (frmGestion): sus entradas abren las ventanas de gestión como hijas MDI, y
' éstas abren y retitulan en ella sus documentos (AbrirForm, CambiarNombreForm). Contra el sustituto
' de SQL Server.
Public Class GestionTests
    Implements IDisposable

    Private ReadOnly VersionTPV As Short = Comun.VersionTPV
    Private ReadOnly Albaran As String = "A" & Format(Now, "yy") & "00001"
    Private Gestion As TPV.frmGestion

    Public Sub New()
        Preparar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Gestion IsNot Nothing Then Gestion.Dispose()
        Comun.VersionTPV = VersionTPV
        Ejecutar("DELETE FROM AlbaranesS WHERE Codigo=@a", "@a", Albaran)
        Ejecutar("DELETE FROM Clientes WHERE NCliente='99999'")
    End Sub

    ' Como Form1.btnGestion_Click: la ventana queda en Comun.MDIGestion y se muestra.
    Private Sub Abrir(ByVal version As Short)
        Comun.VersionTPV = version
        Gestion = New TPV.frmGestion
        Comun.MDIGestion = Gestion
        Gestion.Show()
    End Sub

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

    ' Pulsa el botón n de la barra de herramientas de la ventana, como un clic.
    Private Shared Sub Pulsar(ByVal ventana As Form, ByVal barra As String, ByVal n As Integer)
        PulsarBoton(ventana.Controls.Find(barra, True)(0), n)
    End Sub

    ' frmTransportistas enfoca Me.MdiParent al cargarse: sólo funciona abierta como hija de GESTIÓN.
    <Fact>
    Public Sub UnaEntradaAbreSuVentanaComoHijaMDIConSuTitulo()
        Abrir(3)
        Entrada("Archivos", "Transportistas").PerformClick()
        Dim hija As Form = Assert.Single(Gestion.MdiChildren)
        Assert.IsType(Of TPV.frmTransportistas)(hija)
        Assert.Same(Gestion, hija.MdiParent)
        Assert.Equal("Transportistas", hija.Text)
    End Sub

    ' Ventas > Albaranes, Ver sobre un albarán: se abre en GESTIÓN con su número (AbrirForm), y
    ' Nuevo en el albarán lo retitula (CambiarNombreForm).
    <Fact>
    Public Sub UnAlbaranSeAbreYSeRetitulaEnGestion()
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99999', 'CLIENTE DE PRUEBA')")
        Ejecutar("INSERT INTO AlbaranesS (Codigo, Cliente, Fecha, Facturado, Transpaso) VALUES (@a, '99999', @f, 'No', 0)", "@a", Albaran, "@f", Today)
        Abrir(3)
        Entrada("Ventas", "Albaranes").PerformClick()
        Dim lista As Form = Assert.Single(Gestion.MdiChildren)
        For Each fila As ListViewItem In CType(lista.Controls.Find("Tabla", True)(0), ListView).Items
            fila.Selected = (fila.SubItems(1).Text = Albaran)
        Next
        Pulsar(lista, "BarraFacturar", 3)
        Dim documento As Form = Array.Find(Gestion.MdiChildren, Function(f) TypeOf f Is TPV.dlgAlbaran)
        Assert.Same(Gestion, documento.MdiParent)
        Assert.Equal("Albarán Emitido '" & Albaran & "'", documento.Text)
        Pulsar(documento, "Barra", 3)
        Assert.Equal("Nuevo Albarán Emitido", documento.Text)
    End Sub

    ' Los tratamientos son de la versión de belleza (VersionTPV 5), como en frmClientes.
    <Fact>
    Public Sub TratamientosSoloEnLaVersionDeBelleza()
        Abrir(3)
        Assert.False(Entrada("Archivos", "Tratamientos").Visible)
        Gestion.Dispose()
        Abrir(5)
        Assert.True(Entrada("Archivos", "Tratamientos").Visible)
    End Sub
End Class
