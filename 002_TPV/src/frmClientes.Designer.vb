Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Numero As String
    Private OrdenarFilas As ListViewColumnSorter
    Private CliActual As String
    Public NClienteIni As String
    Private strDocumento As System.IO.FileStream
    Private ExtensionDocumento As String
    Private NombreDocumento As String
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gbTratamientos As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbTratamientos As System.Windows.Forms.ComboBox
    Friend WithEvents cArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCant As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtComentarioTrat As System.Windows.Forms.TextBox
    Friend WithEvents btnTratamientos As System.Windows.Forms.ToolBarButton
    Friend WithEvents tpDocumentos As System.Windows.Forms.TabPage
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents TablaDocumentacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents btnVerDocumento As System.Windows.Forms.Button
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents gbDocumentos As System.Windows.Forms.GroupBox
    Friend WithEvents btnEliminarDocumento As System.Windows.Forms.Button
    Friend WithEvents btnAñadirDocumento As System.Windows.Forms.Button
    Friend WithEvents txtDescripcionDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarDocumento As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtPathDocumento As System.Windows.Forms.TextBox
    Friend WithEvents AbrirDocumento As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cbTarifaDefecto As System.Windows.Forms.ComboBox
    Private OrdenarTickets As ListViewColumnSorter
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BarraClientes As System.Windows.Forms.ToolBar
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLista As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents DatosCli As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCambiarFP As System.Windows.Forms.Button
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblFPago As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbFPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCIF As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPaisE As System.Windows.Forms.TextBox
    Friend WithEvents txtProvinciaE As System.Windows.Forms.TextBox
    Friend WithEvents txtPoblacionE As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccionE As System.Windows.Forms.TextBox
    Friend WithEvents Observaciones As System.Windows.Forms.GroupBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents txtCuenta As System.Windows.Forms.TextBox
    Friend WithEvents txtDC As System.Windows.Forms.TextBox
    Friend WithEvents txtOficina As System.Windows.Forms.TextBox
    Friend WithEvents txtEntidad As System.Windows.Forms.TextBox
    Friend WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnDeshacer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ckDescuento As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tpFotografias As System.Windows.Forms.TabPage
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEliminarContacto As System.Windows.Forms.Button
    Friend WithEvents btnAñadirContacto As System.Windows.Forms.Button
    Friend WithEvents btnModificarContacto As System.Windows.Forms.Button
    Friend WithEvents ListaContactos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cObservaciones As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelBotonesContactos As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAñadirFoto As System.Windows.Forms.Button
    Friend WithEvents btnEliminarFoto As System.Windows.Forms.Button
    Friend WithEvents btnModificarFoto As System.Windows.Forms.Button
    Friend WithEvents btnVerFoto As System.Windows.Forms.Button
    Friend WithEvents lstFotografias As System.Windows.Forms.ListView
    Friend WithEvents PanelBotonesFotografias As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tpHistorial As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstHistorial As System.Windows.Forms.ListView
    Friend WithEvents cTratamiento As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAñadirHistorial As System.Windows.Forms.Button
    Friend WithEvents btnEliminarHistorial As System.Windows.Forms.Button
    Friend WithEvents btnModificarHistorial As System.Windows.Forms.Button
    Friend WithEvents PanelBotonesHistorial As System.Windows.Forms.Panel
    Friend WithEvents tpTickets As System.Windows.Forms.TabPage
    Friend WithEvents grVentas As System.Windows.Forms.GroupBox
    Friend WithEvents btnVerTicket As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lbTarjeta As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lbTotalPendiente As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lbEfectivo As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblTotalNeto As System.Windows.Forms.Label
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents opcionFiltrar As System.Windows.Forms.CheckBox
    Friend WithEvents cNTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbImporteVenta As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVPDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVPTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodPropio As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNTicket As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.BarraClientes = New System.Windows.Forms.ToolBar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton()
        Me.btnModificar = New System.Windows.Forms.ToolBarButton()
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton()
        Me.btnDeshacer = New System.Windows.Forms.ToolBarButton()
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.btnLista = New System.Windows.Forms.ToolBarButton()
        Me.btnFicha = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.btnBuscar = New System.Windows.Forms.ToolBarButton()
        Me.btnTratamientos = New System.Windows.Forms.ToolBarButton()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tpHistorial = New System.Windows.Forms.TabPage()
        Me.tpFotografias = New System.Windows.Forms.TabPage()
        Me.tpTickets = New System.Windows.Forms.TabPage()
        Me.tpDocumentos = New System.Windows.Forms.TabPage()
        Me.Observaciones = New System.Windows.Forms.GroupBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.DirEntrega = New System.Windows.Forms.GroupBox()
        Me.DatosCli = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNCliente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCIF = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPoblacion = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtWeb = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbFPago = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblFPago = New System.Windows.Forms.Label()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.btnCambiarFP = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEntidad = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtOficina = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDC = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCuenta = New System.Windows.Forms.TextBox()
        Me.ckDescuento = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbTarifaDefecto = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDireccionE = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPoblacionE = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtProvinciaE = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPaisE = New System.Windows.Forms.TextBox()
        Me.Tabla1 = New System.Windows.Forms.GroupBox()
        Me.ListaContactos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.cObservaciones = New System.Windows.Forms.ColumnHeader()
        Me.PanelBotonesContactos = New System.Windows.Forms.Panel()
        Me.btnAñadirContacto = New System.Windows.Forms.Button()
        Me.btnModificarContacto = New System.Windows.Forms.Button()
        Me.btnEliminarContacto = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstHistorial = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.cTratamiento = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.cArt = New System.Windows.Forms.ColumnHeader()
        Me.cCant = New System.Windows.Forms.ColumnHeader()
        Me.PanelBotonesHistorial = New System.Windows.Forms.Panel()
        Me.btnAñadirHistorial = New System.Windows.Forms.Button()
        Me.btnModificarHistorial = New System.Windows.Forms.Button()
        Me.btnEliminarHistorial = New System.Windows.Forms.Button()
        Me.gbTratamientos = New System.Windows.Forms.GroupBox()
        Me.cbTratamientos = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtComentarioTrat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstFotografias = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.PanelBotonesFotografias = New System.Windows.Forms.Panel()
        Me.btnAñadirFoto = New System.Windows.Forms.Button()
        Me.btnModificarFoto = New System.Windows.Forms.Button()
        Me.btnEliminarFoto = New System.Windows.Forms.Button()
        Me.btnVerFoto = New System.Windows.Forms.Button()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.cNTicket = New System.Windows.Forms.ColumnHeader()
        Me.cFecha = New System.Windows.Forms.ColumnHeader()
        Me.cConcepto = New System.Windows.Forms.ColumnHeader()
        Me.cCantidad = New System.Windows.Forms.ColumnHeader()
        Me.cPVPDesc = New System.Windows.Forms.ColumnHeader()
        Me.cPVPTotal = New System.Windows.Forms.ColumnHeader()
        Me.cCodPropio = New System.Windows.Forms.ColumnHeader()
        Me.grVentas = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNTicket = New System.Windows.Forms.TextBox()
        Me.opcionFiltrar = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dpDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.dpHasta = New System.Windows.Forms.DateTimePicker()
        Me.btnVerTicket = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbImporteVenta = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbEfectivo = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbTarjeta = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lbTotalPendiente = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblTotalNeto = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.TablaDocumentacion = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.btnVerDocumento = New System.Windows.Forms.Button()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.gbDocumentos = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtPathDocumento = New System.Windows.Forms.TextBox()
        Me.btnBuscarDocumento = New System.Windows.Forms.Button()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtDescripcionDocumento = New System.Windows.Forms.TextBox()
        Me.btnAñadirDocumento = New System.Windows.Forms.Button()
        Me.btnEliminarDocumento = New System.Windows.Forms.Button()
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AbrirDocumento = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tpHistorial.SuspendLayout()
        Me.tpFotografias.SuspendLayout()
        Me.tpTickets.SuspendLayout()
        Me.tpDocumentos.SuspendLayout()
        Me.Observaciones.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.DatosCli.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.PanelBotonesContactos.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelBotonesHistorial.SuspendLayout()
        Me.gbTratamientos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelBotonesFotografias.SuspendLayout()
        Me.grVentas.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.gbDocumentos.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tpHistorial)
        Me.TabControl1.Controls.Add(Me.tpFotografias)
        Me.TabControl1.Controls.Add(Me.tpTickets)
        Me.TabControl1.Controls.Add(Me.tpDocumentos)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Observaciones)
        Me.TabPage1.Controls.Add(Me.DirEntrega)
        Me.TabPage1.Controls.Add(Me.DatosCli)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Datos del Cliente"
        '
        'Observaciones
        '
        Me.Observaciones.Controls.Add(Me.txtObservaciones)
        Me.Observaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.TabIndex = 2
        Me.Observaciones.Text = "Observaciones"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservaciones.MaxLength = 2000
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.TabIndex = 0
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.Label16)
        Me.DirEntrega.Controls.Add(Me.txtDireccionE)
        Me.DirEntrega.Controls.Add(Me.Label17)
        Me.DirEntrega.Controls.Add(Me.txtPoblacionE)
        Me.DirEntrega.Controls.Add(Me.Label18)
        Me.DirEntrega.Controls.Add(Me.txtProvinciaE)
        Me.DirEntrega.Controls.Add(Me.Label19)
        Me.DirEntrega.Controls.Add(Me.txtPaisE)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1000, 80)
        Me.DirEntrega.TabIndex = 1
        Me.DirEntrega.Text = "Dirección de Entrega"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 15)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Dirección:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDireccionE
        '
        Me.txtDireccionE.Location = New System.Drawing.Point(100, 20)
        Me.txtDireccionE.MaxLength = 100
        Me.txtDireccionE.Name = "txtDireccionE"
        Me.txtDireccionE.Size = New System.Drawing.Size(570, 20)
        Me.txtDireccionE.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 15)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Población:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoblacionE
        '
        Me.txtPoblacionE.Location = New System.Drawing.Point(100, 46)
        Me.txtPoblacionE.MaxLength = 20
        Me.txtPoblacionE.Name = "txtPoblacionE"
        Me.txtPoblacionE.Size = New System.Drawing.Size(250, 20)
        Me.txtPoblacionE.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(360, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 15)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Provincia:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProvinciaE
        '
        Me.txtProvinciaE.Location = New System.Drawing.Point(425, 46)
        Me.txtProvinciaE.MaxLength = 20
        Me.txtProvinciaE.Name = "txtProvinciaE"
        Me.txtProvinciaE.Size = New System.Drawing.Size(245, 20)
        Me.txtProvinciaE.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(680, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 15)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "País:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPaisE
        '
        Me.txtPaisE.Location = New System.Drawing.Point(725, 46)
        Me.txtPaisE.MaxLength = 20
        Me.txtPaisE.Name = "txtPaisE"
        Me.txtPaisE.Size = New System.Drawing.Size(221, 20)
        Me.txtPaisE.TabIndex = 7
        '
        'DatosCli
        '
        Me.DatosCli.Controls.Add(Me.Label1)
        Me.DatosCli.Controls.Add(Me.txtNCliente)
        Me.DatosCli.Controls.Add(Me.Label2)
        Me.DatosCli.Controls.Add(Me.txtCIF)
        Me.DatosCli.Controls.Add(Me.Label5)
        Me.DatosCli.Controls.Add(Me.txtCodigo)
        Me.DatosCli.Controls.Add(Me.Label3)
        Me.DatosCli.Controls.Add(Me.txtNombre)
        Me.DatosCli.Controls.Add(Me.Label4)
        Me.DatosCli.Controls.Add(Me.txtDireccion)
        Me.DatosCli.Controls.Add(Me.Label9)
        Me.DatosCli.Controls.Add(Me.txtPoblacion)
        Me.DatosCli.Controls.Add(Me.Label10)
        Me.DatosCli.Controls.Add(Me.txtCP)
        Me.DatosCli.Controls.Add(Me.Label6)
        Me.DatosCli.Controls.Add(Me.txtProvincia)
        Me.DatosCli.Controls.Add(Me.Label7)
        Me.DatosCli.Controls.Add(Me.txtPais)
        Me.DatosCli.Controls.Add(Me.Label11)
        Me.DatosCli.Controls.Add(Me.txtTelefono)
        Me.DatosCli.Controls.Add(Me.Label12)
        Me.DatosCli.Controls.Add(Me.txtFax)
        Me.DatosCli.Controls.Add(Me.Label13)
        Me.DatosCli.Controls.Add(Me.txtEMail)
        Me.DatosCli.Controls.Add(Me.Label14)
        Me.DatosCli.Controls.Add(Me.txtWeb)
        Me.DatosCli.Controls.Add(Me.Label8)
        Me.DatosCli.Controls.Add(Me.cmbFPago)
        Me.DatosCli.Controls.Add(Me.Label20)
        Me.DatosCli.Controls.Add(Me.lblFPago)
        Me.DatosCli.Controls.Add(Me.lblDescripcion)
        Me.DatosCli.Controls.Add(Me.btnCambiarFP)
        Me.DatosCli.Controls.Add(Me.Label15)
        Me.DatosCli.Controls.Add(Me.txtEntidad)
        Me.DatosCli.Controls.Add(Me.Label21)
        Me.DatosCli.Controls.Add(Me.txtOficina)
        Me.DatosCli.Controls.Add(Me.Label22)
        Me.DatosCli.Controls.Add(Me.txtDC)
        Me.DatosCli.Controls.Add(Me.Label23)
        Me.DatosCli.Controls.Add(Me.txtCuenta)
        Me.DatosCli.Controls.Add(Me.ckDescuento)
        Me.DatosCli.Controls.Add(Me.Label33)
        Me.DatosCli.Controls.Add(Me.cbTarifaDefecto)
        Me.DatosCli.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosCli.Name = "DatosCli"
        Me.DatosCli.Size = New System.Drawing.Size(1000, 265)
        Me.DatosCli.TabIndex = 0
        Me.DatosCli.Text = "Datos Básicos del Cliente"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nº Cliente:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNCliente
        '
        Me.txtNCliente.Location = New System.Drawing.Point(100, 22)
        Me.txtNCliente.MaxLength = 5
        Me.txtNCliente.Name = "txtNCliente"
        Me.txtNCliente.Size = New System.Drawing.Size(80, 20)
        Me.txtNCliente.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(190, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "C.I.F.:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCIF
        '
        Me.txtCIF.Location = New System.Drawing.Point(255, 22)
        Me.txtCIF.MaxLength = 25
        Me.txtCIF.Name = "txtCIF"
        Me.txtCIF.Size = New System.Drawing.Size(150, 20)
        Me.txtCIF.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(410, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Subcuenta Contable:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(545, 22)
        Me.txtCodigo.MaxLength = 12
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(125, 20)
        Me.txtCodigo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nombre:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(100, 48)
        Me.txtNombre.MaxLength = 150
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(570, 20)
        Me.txtNombre.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Dirección:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(100, 74)
        Me.txtDireccion.MaxLength = 100
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(570, 20)
        Me.txtDireccion.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Población:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoblacion
        '
        Me.txtPoblacion.Location = New System.Drawing.Point(100, 100)
        Me.txtPoblacion.MaxLength = 20
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(250, 20)
        Me.txtPoblacion.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(360, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 15)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "C.P.:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(425, 100)
        Me.txtCP.MaxLength = 10
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(80, 20)
        Me.txtCP.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Provincia:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProvincia
        '
        Me.txtProvincia.Location = New System.Drawing.Point(100, 126)
        Me.txtProvincia.MaxLength = 20
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(250, 20)
        Me.txtProvincia.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(360, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "País:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(425, 126)
        Me.txtPais.MaxLength = 20
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(245, 20)
        Me.txtPais.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 15)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Teléfono:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(100, 152)
        Me.txtTelefono.MaxLength = 30
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(250, 20)
        Me.txtTelefono.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(360, 155)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 15)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "FAX:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(425, 152)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(245, 20)
        Me.txtFax.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 181)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 15)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "E-Mail:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(100, 178)
        Me.txtEMail.MaxLength = 80
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(570, 20)
        Me.txtEMail.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 15)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Web:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWeb
        '
        Me.txtWeb.Location = New System.Drawing.Point(100, 204)
        Me.txtWeb.MaxLength = 150
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Size = New System.Drawing.Size(570, 20)
        Me.txtWeb.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 15)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Forma de Pago:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFPago
        '
        Me.cmbFPago.Items.AddRange(New Object() {"Contado", "Forma de Pago"})
        Me.cmbFPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFPago.Location = New System.Drawing.Point(100, 230)
        Me.cmbFPago.Name = "cmbFPago"
        Me.cmbFPago.Size = New System.Drawing.Size(150, 21)
        Me.cmbFPago.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(255, 233)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 15)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Código:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFPago
        '
        Me.lblFPago.BackColor = System.Drawing.SystemColors.Window
        Me.lblFPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFPago.Location = New System.Drawing.Point(308, 230)
        Me.lblFPago.Name = "lblFPago"
        Me.lblFPago.Size = New System.Drawing.Size(57, 21)
        Me.lblFPago.TabIndex = 29
        Me.lblFPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFPago.Visible = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.lblDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcion.Location = New System.Drawing.Point(370, 230)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(220, 21)
        Me.lblDescripcion.TabIndex = 30
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDescripcion.Visible = False
        '
        'btnCambiarFP
        '
        Me.btnCambiarFP.Location = New System.Drawing.Point(598, 229)
        Me.btnCambiarFP.Name = "btnCambiarFP"
        Me.btnCambiarFP.Size = New System.Drawing.Size(72, 23)
        Me.btnCambiarFP.TabIndex = 31
        Me.btnCambiarFP.Text = "&Cambiar"
        Me.btnCambiarFP.Visible = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(700, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 15)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Cuenta Bancaria:"
        '
        'txtEntidad
        '
        Me.txtEntidad.Location = New System.Drawing.Point(700, 48)
        Me.txtEntidad.MaxLength = 4
        Me.txtEntidad.Name = "txtEntidad"
        Me.txtEntidad.Size = New System.Drawing.Size(40, 20)
        Me.txtEntidad.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(741, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(12, 15)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "-"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOficina
        '
        Me.txtOficina.Location = New System.Drawing.Point(754, 48)
        Me.txtOficina.MaxLength = 4
        Me.txtOficina.Name = "txtOficina"
        Me.txtOficina.Size = New System.Drawing.Size(40, 20)
        Me.txtOficina.TabIndex = 35
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(795, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(12, 15)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "-"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDC
        '
        Me.txtDC.Location = New System.Drawing.Point(808, 48)
        Me.txtDC.MaxLength = 2
        Me.txtDC.Name = "txtDC"
        Me.txtDC.Size = New System.Drawing.Size(24, 20)
        Me.txtDC.TabIndex = 37
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(833, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(12, 15)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "-"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCuenta
        '
        Me.txtCuenta.Location = New System.Drawing.Point(846, 48)
        Me.txtCuenta.MaxLength = 10
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(100, 20)
        Me.txtCuenta.TabIndex = 39
        '
        'ckDescuento
        '
        Me.ckDescuento.Location = New System.Drawing.Point(700, 100)
        Me.ckDescuento.Name = "ckDescuento"
        Me.ckDescuento.Size = New System.Drawing.Size(246, 20)
        Me.ckDescuento.TabIndex = 40
        Me.ckDescuento.Text = "Facturas con descuento"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(700, 129)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(200, 15)
        Me.Label33.TabIndex = 41
        Me.Label33.Text = "Tarifa por defecto:"
        '
        'cbTarifaDefecto
        '
        Me.cbTarifaDefecto.Items.AddRange(New Object() {"P.V.P. Oficial", "P.V.P. 1", "P.V.P. 2", "P.V.P. 3"})
        Me.cbTarifaDefecto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTarifaDefecto.Location = New System.Drawing.Point(700, 152)
        Me.cbTarifaDefecto.Name = "cbTarifaDefecto"
        Me.cbTarifaDefecto.Size = New System.Drawing.Size(200, 21)
        Me.cbTarifaDefecto.TabIndex = 42
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Tabla1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Contactos"
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.ListaContactos)
        Me.Tabla1.Controls.Add(Me.PanelBotonesContactos)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.TabIndex = 0
        Me.Tabla1.Text = "Contactos del Cliente"
        '
        'ListaContactos
        '
        Me.ListaContactos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader24, Me.ColumnHeader26, Me.ColumnHeader34, Me.cObservaciones})
        Me.ListaContactos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListaContactos.FullRowSelect = True
        Me.ListaContactos.GridLines = True
        Me.ListaContactos.HideSelection = False
        Me.ListaContactos.Name = "ListaContactos"
        Me.ListaContactos.TabIndex = 0
        Me.ListaContactos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nº"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Contacto"
        Me.ColumnHeader2.Width = 200
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Cargo"
        Me.ColumnHeader24.Width = 150
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Teléfonos"
        Me.ColumnHeader26.Width = 120
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "E-Mail"
        Me.ColumnHeader34.Width = 180
        '
        'cObservaciones
        '
        Me.cObservaciones.Text = "Observaciones"
        Me.cObservaciones.Width = 250
        '
        'PanelBotonesContactos
        '
        Me.PanelBotonesContactos.Controls.Add(Me.btnAñadirContacto)
        Me.PanelBotonesContactos.Controls.Add(Me.btnModificarContacto)
        Me.PanelBotonesContactos.Controls.Add(Me.btnEliminarContacto)
        Me.PanelBotonesContactos.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelBotonesContactos.Name = "PanelBotonesContactos"
        Me.PanelBotonesContactos.Size = New System.Drawing.Size(110, 100)
        Me.PanelBotonesContactos.TabIndex = 1
        '
        'btnAñadirContacto
        '
        Me.btnAñadirContacto.Location = New System.Drawing.Point(6, 6)
        Me.btnAñadirContacto.Name = "btnAñadirContacto"
        Me.btnAñadirContacto.Size = New System.Drawing.Size(98, 28)
        Me.btnAñadirContacto.TabIndex = 0
        Me.btnAñadirContacto.Text = "Añadir"
        '
        'btnModificarContacto
        '
        Me.btnModificarContacto.Location = New System.Drawing.Point(6, 40)
        Me.btnModificarContacto.Name = "btnModificarContacto"
        Me.btnModificarContacto.Size = New System.Drawing.Size(98, 28)
        Me.btnModificarContacto.TabIndex = 1
        Me.btnModificarContacto.Text = "Modificar"
        '
        'btnEliminarContacto
        '
        Me.btnEliminarContacto.Location = New System.Drawing.Point(6, 74)
        Me.btnEliminarContacto.Name = "btnEliminarContacto"
        Me.btnEliminarContacto.Size = New System.Drawing.Size(98, 28)
        Me.btnEliminarContacto.TabIndex = 2
        Me.btnEliminarContacto.Text = "Eliminar"
        '
        'tpHistorial
        '
        Me.tpHistorial.Controls.Add(Me.Panel1)
        Me.tpHistorial.Controls.Add(Me.gbTratamientos)
        Me.tpHistorial.Name = "tpHistorial"
        Me.tpHistorial.Text = "Historial"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstHistorial)
        Me.Panel1.Controls.Add(Me.PanelBotonesHistorial)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 1
        '
        'lstHistorial
        '
        Me.lstHistorial.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.cTratamiento, Me.ColumnHeader10, Me.cArt, Me.cCant})
        Me.lstHistorial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstHistorial.FullRowSelect = True
        Me.lstHistorial.GridLines = True
        Me.lstHistorial.HideSelection = False
        Me.lstHistorial.Name = "lstHistorial"
        Me.lstHistorial.TabIndex = 0
        Me.lstHistorial.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Nº"
        Me.ColumnHeader6.Width = 40
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Fecha"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Concepto"
        Me.ColumnHeader8.Width = 200
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Comentario"
        Me.ColumnHeader9.Width = 250
        '
        'cTratamiento
        '
        Me.cTratamiento.Text = "Cód."
        Me.cTratamiento.Width = 50
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Tratamiento"
        Me.ColumnHeader10.Width = 150
        '
        'cArt
        '
        Me.cArt.Text = "Artículo"
        Me.cArt.Width = 80
        '
        'cCant
        '
        Me.cCant.Text = "Cantidad"
        Me.cCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCant.Width = 60
        '
        'PanelBotonesHistorial
        '
        Me.PanelBotonesHistorial.Controls.Add(Me.btnAñadirHistorial)
        Me.PanelBotonesHistorial.Controls.Add(Me.btnModificarHistorial)
        Me.PanelBotonesHistorial.Controls.Add(Me.btnEliminarHistorial)
        Me.PanelBotonesHistorial.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelBotonesHistorial.Name = "PanelBotonesHistorial"
        Me.PanelBotonesHistorial.Size = New System.Drawing.Size(110, 100)
        Me.PanelBotonesHistorial.TabIndex = 1
        '
        'btnAñadirHistorial
        '
        Me.btnAñadirHistorial.Location = New System.Drawing.Point(6, 6)
        Me.btnAñadirHistorial.Name = "btnAñadirHistorial"
        Me.btnAñadirHistorial.Size = New System.Drawing.Size(98, 28)
        Me.btnAñadirHistorial.TabIndex = 0
        Me.btnAñadirHistorial.Text = "Añadir"
        '
        'btnModificarHistorial
        '
        Me.btnModificarHistorial.Location = New System.Drawing.Point(6, 40)
        Me.btnModificarHistorial.Name = "btnModificarHistorial"
        Me.btnModificarHistorial.Size = New System.Drawing.Size(98, 28)
        Me.btnModificarHistorial.TabIndex = 1
        Me.btnModificarHistorial.Text = "Modificar"
        '
        'btnEliminarHistorial
        '
        Me.btnEliminarHistorial.Location = New System.Drawing.Point(6, 74)
        Me.btnEliminarHistorial.Name = "btnEliminarHistorial"
        Me.btnEliminarHistorial.Size = New System.Drawing.Size(98, 28)
        Me.btnEliminarHistorial.TabIndex = 2
        Me.btnEliminarHistorial.Text = "Eliminar"
        '
        'gbTratamientos
        '
        Me.gbTratamientos.Controls.Add(Me.cbTratamientos)
        Me.gbTratamientos.Controls.Add(Me.Button1)
        Me.gbTratamientos.Controls.Add(Me.Label26)
        Me.gbTratamientos.Controls.Add(Me.txtComentarioTrat)
        Me.gbTratamientos.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbTratamientos.Name = "gbTratamientos"
        Me.gbTratamientos.Size = New System.Drawing.Size(1000, 75)
        Me.gbTratamientos.TabIndex = 0
        Me.gbTratamientos.Text = "Tratamiento"
        '
        'cbTratamientos
        '
        Me.cbTratamientos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTratamientos.Location = New System.Drawing.Point(10, 20)
        Me.cbTratamientos.Name = "cbTratamientos"
        Me.cbTratamientos.Size = New System.Drawing.Size(300, 21)
        Me.cbTratamientos.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(315, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "..."
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(355, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 15)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Comentario:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComentarioTrat
        '
        Me.txtComentarioTrat.Location = New System.Drawing.Point(440, 20)
        Me.txtComentarioTrat.MaxLength = 2000
        Me.txtComentarioTrat.Multiline = True
        Me.txtComentarioTrat.Name = "txtComentarioTrat"
        Me.txtComentarioTrat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComentarioTrat.Size = New System.Drawing.Size(506, 45)
        Me.txtComentarioTrat.TabIndex = 3
        '
        'tpFotografias
        '
        Me.tpFotografias.Controls.Add(Me.GroupBox1)
        Me.tpFotografias.Name = "tpFotografias"
        Me.tpFotografias.Text = "Fotografías"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstFotografias)
        Me.GroupBox1.Controls.Add(Me.PanelBotonesFotografias)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Fotografías del Cliente"
        '
        'lstFotografias
        '
        Me.lstFotografias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lstFotografias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFotografias.FullRowSelect = True
        Me.lstFotografias.GridLines = True
        Me.lstFotografias.HideSelection = False
        Me.lstFotografias.Name = "lstFotografias"
        Me.lstFotografias.TabIndex = 0
        Me.lstFotografias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Nº"
        Me.ColumnHeader3.Width = 40
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Descripción"
        Me.ColumnHeader4.Width = 300
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Fecha"
        Me.ColumnHeader5.Width = 90
        '
        'PanelBotonesFotografias
        '
        Me.PanelBotonesFotografias.Controls.Add(Me.btnAñadirFoto)
        Me.PanelBotonesFotografias.Controls.Add(Me.btnModificarFoto)
        Me.PanelBotonesFotografias.Controls.Add(Me.btnEliminarFoto)
        Me.PanelBotonesFotografias.Controls.Add(Me.btnVerFoto)
        Me.PanelBotonesFotografias.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelBotonesFotografias.Name = "PanelBotonesFotografias"
        Me.PanelBotonesFotografias.Size = New System.Drawing.Size(110, 100)
        Me.PanelBotonesFotografias.TabIndex = 1
        '
        'btnAñadirFoto
        '
        Me.btnAñadirFoto.Location = New System.Drawing.Point(6, 6)
        Me.btnAñadirFoto.Name = "btnAñadirFoto"
        Me.btnAñadirFoto.Size = New System.Drawing.Size(98, 28)
        Me.btnAñadirFoto.TabIndex = 0
        Me.btnAñadirFoto.Text = "Añadir"
        '
        'btnModificarFoto
        '
        Me.btnModificarFoto.Location = New System.Drawing.Point(6, 40)
        Me.btnModificarFoto.Name = "btnModificarFoto"
        Me.btnModificarFoto.Size = New System.Drawing.Size(98, 28)
        Me.btnModificarFoto.TabIndex = 1
        Me.btnModificarFoto.Text = "Modificar"
        '
        'btnEliminarFoto
        '
        Me.btnEliminarFoto.Location = New System.Drawing.Point(6, 74)
        Me.btnEliminarFoto.Name = "btnEliminarFoto"
        Me.btnEliminarFoto.Size = New System.Drawing.Size(98, 28)
        Me.btnEliminarFoto.TabIndex = 2
        Me.btnEliminarFoto.Text = "Eliminar"
        '
        'btnVerFoto
        '
        Me.btnVerFoto.Location = New System.Drawing.Point(6, 108)
        Me.btnVerFoto.Name = "btnVerFoto"
        Me.btnVerFoto.Size = New System.Drawing.Size(98, 28)
        Me.btnVerFoto.TabIndex = 3
        Me.btnVerFoto.Text = "Ver"
        '
        'tpTickets
        '
        Me.tpTickets.Controls.Add(Me.Tabla)
        Me.tpTickets.Controls.Add(Me.grVentas)
        Me.tpTickets.Controls.Add(Me.Panel2)
        Me.tpTickets.Name = "tpTickets"
        Me.tpTickets.Text = "Tickets"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cNTicket, Me.cFecha, Me.cConcepto, Me.cCantidad, Me.cPVPDesc, Me.cPVPTotal, Me.cCodPropio})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HideSelection = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.TabIndex = 1
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cNTicket
        '
        Me.cNTicket.Text = "Nº Ticket"
        Me.cNTicket.Width = 80
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 120
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 300
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cantidad"
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 70
        '
        'cPVPDesc
        '
        Me.cPVPDesc.Text = "P.V.P."
        Me.cPVPDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPVPDesc.Width = 80
        '
        'cPVPTotal
        '
        Me.cPVPTotal.Text = "Total"
        Me.cPVPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPVPTotal.Width = 80
        '
        'cCodPropio
        '
        Me.cCodPropio.Text = "Código"
        Me.cCodPropio.Width = 120
        '
        'grVentas
        '
        Me.grVentas.Controls.Add(Me.Label25)
        Me.grVentas.Controls.Add(Me.txtNTicket)
        Me.grVentas.Controls.Add(Me.opcionFiltrar)
        Me.grVentas.Controls.Add(Me.Label27)
        Me.grVentas.Controls.Add(Me.dpDesde)
        Me.grVentas.Controls.Add(Me.Label28)
        Me.grVentas.Controls.Add(Me.dpHasta)
        Me.grVentas.Controls.Add(Me.btnVerTicket)
        Me.grVentas.Dock = System.Windows.Forms.DockStyle.Top
        Me.grVentas.Name = "grVentas"
        Me.grVentas.Size = New System.Drawing.Size(1000, 52)
        Me.grVentas.TabIndex = 0
        Me.grVentas.Text = "Ventas del Cliente"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(6, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 15)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Nº Ticket:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNTicket
        '
        Me.txtNTicket.Location = New System.Drawing.Point(80, 20)
        Me.txtNTicket.MaxLength = 50
        Me.txtNTicket.Name = "txtNTicket"
        Me.txtNTicket.Size = New System.Drawing.Size(100, 20)
        Me.txtNTicket.TabIndex = 1
        '
        'opcionFiltrar
        '
        Me.opcionFiltrar.Location = New System.Drawing.Point(200, 20)
        Me.opcionFiltrar.Name = "opcionFiltrar"
        Me.opcionFiltrar.Size = New System.Drawing.Size(130, 21)
        Me.opcionFiltrar.TabIndex = 2
        Me.opcionFiltrar.Text = "Filtrar por fechas"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(340, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 15)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Desde:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Visible = False
        '
        'dpDesde
        '
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpDesde.Location = New System.Drawing.Point(390, 20)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(100, 20)
        Me.dpDesde.TabIndex = 4
        Me.dpDesde.Visible = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(500, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 15)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Hasta:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Visible = False
        '
        'dpHasta
        '
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpHasta.Location = New System.Drawing.Point(550, 20)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(100, 20)
        Me.dpHasta.TabIndex = 6
        Me.dpHasta.Visible = False
        '
        'btnVerTicket
        '
        Me.btnVerTicket.Location = New System.Drawing.Point(880, 18)
        Me.btnVerTicket.Name = "btnVerTicket"
        Me.btnVerTicket.Size = New System.Drawing.Size(100, 24)
        Me.btnVerTicket.TabIndex = 7
        Me.btnVerTicket.Text = "Ver Ticket"
        Me.btnVerTicket.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.lbImporteVenta)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.lbEfectivo)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.lbTarjeta)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.lbTotalPendiente)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.lblTotalNeto)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 36)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Visible = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 15)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Importe Venta:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbImporteVenta
        '
        Me.lbImporteVenta.BackColor = System.Drawing.SystemColors.Window
        Me.lbImporteVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbImporteVenta.Location = New System.Drawing.Point(94, 7)
        Me.lbImporteVenta.Name = "lbImporteVenta"
        Me.lbImporteVenta.Size = New System.Drawing.Size(90, 21)
        Me.lbImporteVenta.TabIndex = 1
        Me.lbImporteVenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(201, 10)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(85, 15)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Efectivo:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbEfectivo
        '
        Me.lbEfectivo.BackColor = System.Drawing.SystemColors.Window
        Me.lbEfectivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbEfectivo.Location = New System.Drawing.Point(289, 7)
        Me.lbEfectivo.Name = "lbEfectivo"
        Me.lbEfectivo.Size = New System.Drawing.Size(90, 21)
        Me.lbEfectivo.TabIndex = 3
        Me.lbEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(396, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 15)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Tarjeta:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTarjeta
        '
        Me.lbTarjeta.BackColor = System.Drawing.SystemColors.Window
        Me.lbTarjeta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTarjeta.Location = New System.Drawing.Point(484, 7)
        Me.lbTarjeta.Name = "lbTarjeta"
        Me.lbTarjeta.Size = New System.Drawing.Size(90, 21)
        Me.lbTarjeta.TabIndex = 5
        Me.lbTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(591, 10)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(85, 15)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Pendiente:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalPendiente
        '
        Me.lbTotalPendiente.BackColor = System.Drawing.SystemColors.Window
        Me.lbTotalPendiente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalPendiente.Location = New System.Drawing.Point(679, 7)
        Me.lbTotalPendiente.Name = "lbTotalPendiente"
        Me.lbTotalPendiente.Size = New System.Drawing.Size(90, 21)
        Me.lbTotalPendiente.TabIndex = 7
        Me.lbTotalPendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(786, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(85, 15)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Total Neto:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalNeto
        '
        Me.lblTotalNeto.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalNeto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalNeto.Location = New System.Drawing.Point(874, 7)
        Me.lblTotalNeto.Name = "lblTotalNeto"
        Me.lblTotalNeto.Size = New System.Drawing.Size(90, 21)
        Me.lblTotalNeto.TabIndex = 9
        Me.lblTotalNeto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpDocumentos
        '
        Me.tpDocumentos.Controls.Add(Me.Panel32)
        Me.tpDocumentos.Controls.Add(Me.Panel29)
        Me.tpDocumentos.Controls.Add(Me.Panel27)
        Me.tpDocumentos.Controls.Add(Me.Panel28)
        Me.tpDocumentos.Controls.Add(Me.Panel30)
        Me.tpDocumentos.Controls.Add(Me.Panel31)
        Me.tpDocumentos.Controls.Add(Me.gbDocumentos)
        Me.tpDocumentos.Name = "tpDocumentos"
        Me.tpDocumentos.Text = "Documentación"
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.TablaDocumentacion)
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel32.Name = "Panel32"
        Me.Panel32.TabIndex = 2
        '
        'TablaDocumentacion
        '
        Me.TablaDocumentacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader22})
        Me.TablaDocumentacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablaDocumentacion.FullRowSelect = True
        Me.TablaDocumentacion.GridLines = True
        Me.TablaDocumentacion.HideSelection = False
        Me.TablaDocumentacion.Name = "TablaDocumentacion"
        Me.TablaDocumentacion.TabIndex = 0
        Me.TablaDocumentacion.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Nº"
        Me.ColumnHeader11.Width = 40
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Documento"
        Me.ColumnHeader12.Width = 250
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Descripción"
        Me.ColumnHeader22.Width = 400
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.btnVerDocumento)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(110, 100)
        Me.Panel29.TabIndex = 3
        '
        'btnVerDocumento
        '
        Me.btnVerDocumento.Location = New System.Drawing.Point(6, 0)
        Me.btnVerDocumento.Name = "btnVerDocumento"
        Me.btnVerDocumento.Size = New System.Drawing.Size(98, 28)
        Me.btnVerDocumento.TabIndex = 0
        Me.btnVerDocumento.Text = "Ver"
        '
        'Panel27
        '
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(1000, 6)
        Me.Panel27.TabIndex = 1
        '
        'Panel28
        '
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(1000, 6)
        Me.Panel28.TabIndex = 4
        '
        'Panel30
        '
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(6, 100)
        Me.Panel30.TabIndex = 5
        '
        'Panel31
        '
        Me.Panel31.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(6, 100)
        Me.Panel31.TabIndex = 6
        '
        'gbDocumentos
        '
        Me.gbDocumentos.Controls.Add(Me.Label80)
        Me.gbDocumentos.Controls.Add(Me.txtPathDocumento)
        Me.gbDocumentos.Controls.Add(Me.btnBuscarDocumento)
        Me.gbDocumentos.Controls.Add(Me.Label83)
        Me.gbDocumentos.Controls.Add(Me.txtDescripcionDocumento)
        Me.gbDocumentos.Controls.Add(Me.btnAñadirDocumento)
        Me.gbDocumentos.Controls.Add(Me.btnEliminarDocumento)
        Me.gbDocumentos.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbDocumentos.Name = "gbDocumentos"
        Me.gbDocumentos.Size = New System.Drawing.Size(1000, 80)
        Me.gbDocumentos.TabIndex = 0
        Me.gbDocumentos.Text = "Documentos"
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(6, 23)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(80, 15)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "Documento:"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPathDocumento
        '
        Me.txtPathDocumento.Location = New System.Drawing.Point(90, 20)
        Me.txtPathDocumento.Name = "txtPathDocumento"
        Me.txtPathDocumento.ReadOnly = True
        Me.txtPathDocumento.Size = New System.Drawing.Size(500, 20)
        Me.txtPathDocumento.TabIndex = 1
        '
        'btnBuscarDocumento
        '
        Me.btnBuscarDocumento.Location = New System.Drawing.Point(595, 19)
        Me.btnBuscarDocumento.Name = "btnBuscarDocumento"
        Me.btnBuscarDocumento.Size = New System.Drawing.Size(30, 22)
        Me.btnBuscarDocumento.TabIndex = 2
        Me.btnBuscarDocumento.Text = "..."
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(6, 49)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(80, 15)
        Me.Label83.TabIndex = 3
        Me.Label83.Text = "Descripción:"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescripcionDocumento
        '
        Me.txtDescripcionDocumento.Location = New System.Drawing.Point(90, 46)
        Me.txtDescripcionDocumento.MaxLength = 255
        Me.txtDescripcionDocumento.Name = "txtDescripcionDocumento"
        Me.txtDescripcionDocumento.Size = New System.Drawing.Size(500, 20)
        Me.txtDescripcionDocumento.TabIndex = 4
        '
        'btnAñadirDocumento
        '
        Me.btnAñadirDocumento.Location = New System.Drawing.Point(640, 19)
        Me.btnAñadirDocumento.Name = "btnAñadirDocumento"
        Me.btnAñadirDocumento.Size = New System.Drawing.Size(90, 23)
        Me.btnAñadirDocumento.TabIndex = 5
        Me.btnAñadirDocumento.Text = "Añadir"
        '
        'btnEliminarDocumento
        '
        Me.btnEliminarDocumento.Location = New System.Drawing.Point(640, 45)
        Me.btnEliminarDocumento.Name = "btnEliminarDocumento"
        Me.btnEliminarDocumento.Size = New System.Drawing.Size(90, 23)
        Me.btnEliminarDocumento.TabIndex = 6
        Me.btnEliminarDocumento.Text = "Eliminar"
        '
        'BarraClientes
        '
        Me.BarraClientes.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnModificar, Me.btnGuardar, Me.btnDeshacer, Me.btnEliminar, Me.ToolBarButton2, Me.btnLista, Me.btnFicha, Me.ToolBarButton3, Me.btnBuscar, Me.btnTratamientos})
        Me.BarraClientes.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarraClientes.DropDownArrows = True
        Me.BarraClientes.Location = New System.Drawing.Point(0, 0)
        Me.BarraClientes.Name = "BarraClientes"
        Me.BarraClientes.ShowToolTips = True
        Me.BarraClientes.Size = New System.Drawing.Size(1016, 42)
        Me.BarraClientes.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Text = "Salir"
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Clientes (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnNuevo
        '
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.ToolTipText = "Nuevo Cliente (F2)"
        '
        'btnModificar
        '
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.ToolTipText = "Modificar Cliente (F3)"
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.ToolTipText = "Guardar (F4)"
        '
        'btnDeshacer
        '
        Me.btnDeshacer.Name = "btnDeshacer"
        Me.btnDeshacer.Text = "Deshacer"
        Me.btnDeshacer.ToolTipText = "Cancelar edición (ESC)"
        '
        'btnEliminar
        '
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.ToolTipText = "Eliminar Cliente (F5)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnLista
        '
        Me.btnLista.Name = "btnLista"
        Me.btnLista.Text = "Lista"
        Me.btnLista.ToolTipText = "Imprimir Lista (F6)"
        '
        'btnFicha
        '
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Text = "Ficha"
        Me.btnFicha.ToolTipText = "Imprimir Ficha (F7)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBuscar
        '
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.ToolTipText = "Buscar Cliente (F8)"
        '
        'btnTratamientos
        '
        Me.btnTratamientos.Name = "btnTratamientos"
        Me.btnTratamientos.Text = "Tratamientos"
        Me.btnTratamientos.ToolTipText = "Tratamientos de los clientes"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(405, 255)
        Me.TextBox1.MaxLength = 25
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(183, 21)
        Me.TextBox1.TabIndex = 2
        '
        'Imagenes
        '
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        '
        'AbrirDocumento
        '
        Me.AbrirDocumento.Title = "Seleccione el documento"
        '
        'frmClientes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BarraClientes)
        Me.Controls.Add(Me.TextBox1)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmClientes"
        Me.ShowInTaskbar = False
        Me.Text = "Clientes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbDocumentos.ResumeLayout(False)
        Me.gbDocumentos.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.grVentas.ResumeLayout(False)
        Me.grVentas.PerformLayout()
        Me.PanelBotonesFotografias.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbTratamientos.ResumeLayout(False)
        Me.gbTratamientos.PerformLayout()
        Me.PanelBotonesHistorial.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelBotonesContactos.ResumeLayout(False)
        Me.Tabla1.ResumeLayout(False)
        Me.DatosCli.ResumeLayout(False)
        Me.DatosCli.PerformLayout()
        Me.DirEntrega.ResumeLayout(False)
        Me.DirEntrega.PerformLayout()
        Me.Observaciones.ResumeLayout(False)
        Me.Observaciones.PerformLayout()
        Me.tpDocumentos.ResumeLayout(False)
        Me.tpTickets.ResumeLayout(False)
        Me.tpFotografias.ResumeLayout(False)
        Me.tpHistorial.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
