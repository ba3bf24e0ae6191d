Imports Microsoft.Win32

' La configuración general del TPV (frmConfiguracion) contra el sustituto de SQL Server. Las claves del
' registro que Aceptar escribe, y el texto de publicidad del visor que copia de Ticket, los pone Form1 al
' arrancar; aquí igual.
Public Class ConfiguracionTests
    Implements IDisposable

    Private ReadOnly Ventanas As New List(Of TPV.frmConfiguracion)

    Public Sub New()
        Preparar()
        Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Ticket").Close()
        Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\precioAuto").Close()
        If TPV.Comun.Ticket.PubliVisor Is Nothing Then TPV.Comun.Ticket.PubliVisor = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each v As TPV.frmConfiguracion In Ventanas
            v.Dispose()
        Next
    End Sub

    ' Abre la ventana como el menú: su Load la llena con lo guardado.
    Private Function Abrir() As TPV.frmConfiguracion
        Dim v As New TPV.frmConfiguracion
        Ventanas.Add(v)
        v.Show()
        Return v
    End Function

    ' Lo que se marca en varias pestañas lo guarda Aceptar en Configuracion y Subcuentas y en
    ' ConfigTPV, y la ventana, al abrirse de nuevo, lo muestra con sus grupos dependientes.
    <Fact>
    Public Sub AceptarGuardaLaConfiguracionYLaVentanaLaVuelveAMostrar()
        Dim Antes As TPV.frmConfiguracion = Abrir()
        Dim v As TPV.frmConfiguracion = Abrir()
        v.ckIAE.Checked = True
        v.opIvaUnico.Checked = True
        v.ckFicharCambio.Checked = True
        v.txtBloqFichador.Text = "45"
        v.opRemoto.Checked = True
        v.txtServidor.Text = "192.168.1.9"
        v.txtDigitos.Text = "7"
        v.opCierres.Checked = True
        v.txtSubCierres.Text = "5700001"
        v.btnAceptar.PerformClick()

        Dim Data As DataSet = Nothing
        TPV.ConsultaSQL("SELECT IAE, FacPro1Iva, BloqTPVFichador, ActuTermRemoto, Servidor FROM Configuracion", Data)
        Dim Fila As DataRow = Data.Tables(0).Rows(0)
        Assert.True(CBool(Fila("IAE")))
        Assert.True(CBool(Fila("FacPro1Iva")))
        Assert.Equal(45, CInt(Fila("BloqTPVFichador")))
        Assert.True(CBool(Fila("ActuTermRemoto")))
        Assert.Equal("192.168.1.9", Fila("Servidor"))
        TPV.ConsultaSQL("SELECT TipoContabilidad, SubCierres FROM Subcuentas", Data)
        Assert.Equal("C", Data.Tables(0).Rows(0)("TipoContabilidad"))
        Assert.Equal("5700001", Data.Tables(0).Rows(0)("SubCierres"))
        Assert.True(TPV.Comun.ConfigTPV.IvaUnico)
        Assert.Equal(45, TPV.Comun.ConfigTPV.BloqTPVFichador)

        Dim Otra As TPV.frmConfiguracion = Abrir()
        Assert.True(Otra.ckIAE.Checked)
        Assert.True(Otra.opIvaUnico.Checked)
        Assert.True(Otra.PanelBloqueoFichador.Enabled)
        Assert.Equal("45", Otra.txtBloqFichador.Text)
        ' Un control sólo está a la vista en la pestaña elegida.
        Otra.TabControl1.SelectedTab = Otra.tbTActuTerminal
        Assert.True(Otra.gbMySQL.Visible)
        Otra.TabControl1.SelectedTab = Otra.tbContabilidad
        Assert.True(Otra.gbCierres.Visible)
        Assert.False(Otra.gbSubTickets.Visible)

        ' La primera ventana aún tiene lo de antes: su Aceptar lo deja como estaba.
        Antes.btnAceptar.PerformClick()
    End Sub
End Class
