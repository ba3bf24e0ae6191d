<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MainMenu
    Friend WithEvents mnConfiguracion As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContraseña As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopia As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigSQL As System.Windows.Forms.MenuItem
    Friend WithEvents miAyuda As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents ImgPrincipal As System.Windows.Forms.PictureBox
    Friend WithEvents mnuExportarVentas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportarDatos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConfiguracion As System.Windows.Forms.ContextMenu
    Friend WithEvents miIdTerminales As System.Windows.Forms.MenuItem
    Friend WithEvents miEjercicioActual As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigTPV As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents miTiposIvaVenta As System.Windows.Forms.MenuItem
    Friend WithEvents miTiposIvaCompra As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents miFormasPago As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesFacProveedor As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesAlbEntrada As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesFacCliente As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesAlbSalida As System.Windows.Forms.MenuItem
    Friend WithEvents miAsignarSeries As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigCabeceras As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigImpresoras As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents miConfiguracion As System.Windows.Forms.MenuItem
    Friend WithEvents ImageButton1 As VbPowerPack.ImageButton
    Friend WithEvents lblDemostrativa As System.Windows.Forms.Label
    Friend WithEvents miAcercaDe As System.Windows.Forms.MenuItem
    Friend WithEvents miCambiarLicencia As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnGestion As System.Windows.Forms.Button
    Friend WithEvents btnTPV As System.Windows.Forms.Button
    Friend WithEvents btnNoche As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbInfoVersion As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbEstadoAlbaranes As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrComprobarAlbaranes As System.Windows.Forms.Timer
    Friend WithEvents IconoAlb As System.Windows.Forms.NotifyIcon
    Friend WithEvents btnTranspasos As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.mnuPrincipal = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnConfiguracion = New System.Windows.Forms.MenuItem
        Me.mnuContraseña = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuCopia = New System.Windows.Forms.MenuItem
        Me.miConfigSQL = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuExportarVentas = New System.Windows.Forms.MenuItem
        Me.mnuImportarDatos = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miAyuda = New System.Windows.Forms.MenuItem
        Me.miAcercaDe = New System.Windows.Forms.MenuItem
        Me.miCambiarLicencia = New System.Windows.Forms.MenuItem
        Me.miConfiguracion = New System.Windows.Forms.MenuItem
        Me.miIdTerminales = New System.Windows.Forms.MenuItem
        Me.miEjercicioActual = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.miConfigTPV = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.miTiposIvaVenta = New System.Windows.Forms.MenuItem
        Me.miTiposIvaCompra = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.miFormasPago = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.miSeriesFacProveedor = New System.Windows.Forms.MenuItem
        Me.miSeriesAlbEntrada = New System.Windows.Forms.MenuItem
        Me.miSeriesFacCliente = New System.Windows.Forms.MenuItem
        Me.miSeriesAlbSalida = New System.Windows.Forms.MenuItem
        Me.miAsignarSeries = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.miConfigCabeceras = New System.Windows.Forms.MenuItem
        Me.miConfigImpresoras = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.ImgPrincipal = New System.Windows.Forms.PictureBox
        Me.btnTranspasos = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lbInfoVersion = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnGestion = New System.Windows.Forms.Button
        Me.btnTPV = New System.Windows.Forms.Button
        Me.btnNoche = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ImageButton1 = New VbPowerPack.ImageButton
        Me.lblDemostrativa = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnSalir = New System.Windows.Forms.Button
        Me.mnuConfiguracion = New System.Windows.Forms.ContextMenu
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbEstadoAlbaranes = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrComprobarAlbaranes = New System.Windows.Forms.Timer(Me.components)
        Me.IconoAlb = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.ImgPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BlendPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.miAyuda, Me.miConfiguracion})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnConfiguracion, Me.mnuContraseña, Me.MenuItem4, Me.mnuCopia, Me.miConfigSQL, Me.MenuItem6, Me.mnuExportarVentas, Me.mnuImportarDatos, Me.MenuItem3, Me.MenuItem2})
        Me.MenuItem1.Text = "Ter&minal"
        '
        'mnConfiguracion
        '
        Me.mnConfiguracion.Index = 0
        Me.mnConfiguracion.Text = "&Identificación del Terminal"
        '
        'mnuContraseña
        '
        Me.mnuContraseña.Index = 1
        Me.mnuContraseña.Text = "Cambiar Contraseña de &Gestión"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'mnuCopia
        '
        Me.mnuCopia.Index = 3
        Me.mnuCopia.Text = "&Copias de Seguridad"
        '
        'miConfigSQL
        '
        Me.miConfigSQL.Index = 4
        Me.miConfigSQL.Text = "C&onfiguración SQL"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'mnuExportarVentas
        '
        Me.mnuExportarVentas.Index = 6
        Me.mnuExportarVentas.Text = "Exportar Ventas"
        '
        'mnuImportarDatos
        '
        Me.mnuImportarDatos.Index = 7
        Me.mnuImportarDatos.Text = "Importar Datos"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 8
        Me.MenuItem3.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 9
        Me.MenuItem2.Text = "&Salir"
        '
        'miAyuda
        '
        Me.miAyuda.Index = 1
        Me.miAyuda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAcercaDe, Me.miCambiarLicencia})
        Me.miAyuda.Text = "&Ayuda"
        '
        'miAcercaDe
        '
        Me.miAcercaDe.Index = 0
        Me.miAcercaDe.Text = "Acerca de.."
        '
        'miCambiarLicencia
        '
        Me.miCambiarLicencia.Index = 1
        Me.miCambiarLicencia.Text = "Cambiar Nº de Licencia"
        '
        'miConfiguracion
        '
        Me.miConfiguracion.Index = 2
        Me.miConfiguracion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miIdTerminales, Me.miEjercicioActual, Me.MenuItem12, Me.miConfigTPV, Me.MenuItem15, Me.miTiposIvaVenta, Me.miTiposIvaCompra, Me.MenuItem18, Me.miFormasPago, Me.MenuItem20, Me.miSeriesFacProveedor, Me.miSeriesAlbEntrada, Me.miSeriesFacCliente, Me.miSeriesAlbSalida, Me.miAsignarSeries, Me.MenuItem8, Me.miConfigCabeceras, Me.miConfigImpresoras, Me.MenuItem28})
        Me.miConfiguracion.Text = "Configuración"
        '
        'miIdTerminales
        '
        Me.miIdTerminales.Index = 0
        Me.miIdTerminales.Text = "Identificacion Terminales"
        '
        'miEjercicioActual
        '
        Me.miEjercicioActual.Index = 1
        Me.miEjercicioActual.Text = "Ejercicio Actual"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "-"
        '
        'miConfigTPV
        '
        Me.miConfigTPV.Index = 3
        Me.miConfigTPV.Text = "Configuracion General del TPV"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "-"
        '
        'miTiposIvaVenta
        '
        Me.miTiposIvaVenta.Index = 5
        Me.miTiposIvaVenta.Text = "Tipos de IVA (Ventas)"
        '
        'miTiposIvaCompra
        '
        Me.miTiposIvaCompra.Index = 6
        Me.miTiposIvaCompra.Text = "Tipos de IVA (Compras)"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 7
        Me.MenuItem18.Text = "-"
        '
        'miFormasPago
        '
        Me.miFormasPago.Index = 8
        Me.miFormasPago.Text = "Configurar Formas de Pago"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 9
        Me.MenuItem20.Text = "-"
        '
        'miSeriesFacProveedor
        '
        Me.miSeriesFacProveedor.Index = 10
        Me.miSeriesFacProveedor.Text = "Series de Facturación  de Proveedores"
        '
        'miSeriesAlbEntrada
        '
        Me.miSeriesAlbEntrada.Index = 11
        Me.miSeriesAlbEntrada.Text = "Series de Albaranes de Entrada"
        '
        'miSeriesFacCliente
        '
        Me.miSeriesFacCliente.Index = 12
        Me.miSeriesFacCliente.Text = "Series de Facturacion a Clientes"
        '
        'miSeriesAlbSalida
        '
        Me.miSeriesAlbSalida.Index = 13
        Me.miSeriesAlbSalida.Text = "Series de Albaranes de Salida"
        '
        'miAsignarSeries
        '
        Me.miAsignarSeries.Index = 14
        Me.miAsignarSeries.Text = "Asignar Series de Facturación"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 15
        Me.MenuItem8.Text = "-"
        '
        'miConfigCabeceras
        '
        Me.miConfigCabeceras.Index = 16
        Me.miConfigCabeceras.Text = "Configurar Cabecera en Documentos de Venta"
        '
        'miConfigImpresoras
        '
        Me.miConfigImpresoras.Index = 17
        Me.miConfigImpresoras.Text = "Configurar Impresoras"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 18
        Me.MenuItem28.Text = "-"
        '
        'ImgPrincipal
        '
        Me.ImgPrincipal.BackColor = System.Drawing.Color.Transparent
        Me.ImgPrincipal.Image = CType(resources.GetObject("ImgPrincipal.Image"), System.Drawing.Image)
        Me.ImgPrincipal.Location = New System.Drawing.Point(58, 3)
        Me.ImgPrincipal.Name = "ImgPrincipal"
        Me.ImgPrincipal.Size = New System.Drawing.Size(288, 216)
        Me.ImgPrincipal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPrincipal.TabIndex = 0
        Me.ImgPrincipal.TabStop = False
        '
        'btnTranspasos
        '
        Me.btnTranspasos.Location = New System.Drawing.Point(598, 3)
        Me.btnTranspasos.Name = "btnTranspasos"
        Me.btnTranspasos.Size = New System.Drawing.Size(136, 40)
        Me.btnTranspasos.TabIndex = 3
        Me.btnTranspasos.Text = "Button1"
        Me.btnTranspasos.Visible = False
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.Color.White, System.Drawing.Color.White)
        Me.BlendPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.BlendPanel1.Controls.Add(Me.Panel3)
        Me.BlendPanel1.Controls.Add(Me.Panel1)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(884, 621)
        Me.BlendPanel1.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 400.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 61)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 499)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel4.Controls.Add(Me.ImgPrincipal)
        Me.Panel4.Location = New System.Drawing.Point(245, 77)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(394, 344)
        Me.Panel4.TabIndex = 7
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lbInfoVersion, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 248)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(394, 96)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'lbInfoVersion
        '
        Me.lbInfoVersion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbInfoVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInfoVersion.ForeColor = System.Drawing.Color.Navy
        Me.lbInfoVersion.Location = New System.Drawing.Point(3, 76)
        Me.lbInfoVersion.Name = "lbInfoVersion"
        Me.lbInfoVersion.Size = New System.Drawing.Size(388, 20)
        Me.lbInfoVersion.TabIndex = 9
        Me.lbInfoVersion.Text = "VERSIÓN AVANZADA"
        Me.lbInfoVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.btnGestion)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnTPV)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnNoche)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(26, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(342, 62)
        Me.FlowLayoutPanel1.TabIndex = 8
        '
        'btnGestion
        '
        Me.btnGestion.BackColor = System.Drawing.Color.Navy
        Me.btnGestion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGestion.ForeColor = System.Drawing.Color.White
        Me.btnGestion.Location = New System.Drawing.Point(3, 3)
        Me.btnGestion.Name = "btnGestion"
        Me.btnGestion.Size = New System.Drawing.Size(107, 56)
        Me.btnGestion.TabIndex = 3
        Me.btnGestion.Text = "&GESTIÓN"
        Me.btnGestion.UseVisualStyleBackColor = False
        '
        'btnTPV
        '
        Me.btnTPV.BackColor = System.Drawing.Color.Navy
        Me.btnTPV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTPV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTPV.ForeColor = System.Drawing.Color.White
        Me.btnTPV.Location = New System.Drawing.Point(116, 3)
        Me.btnTPV.Name = "btnTPV"
        Me.btnTPV.Size = New System.Drawing.Size(108, 56)
        Me.btnTPV.TabIndex = 4
        Me.btnTPV.Text = "&TPV"
        Me.btnTPV.UseVisualStyleBackColor = False
        Me.btnTPV.Visible = False
        '
        'btnNoche
        '
        Me.btnNoche.BackColor = System.Drawing.Color.Navy
        Me.btnNoche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoche.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoche.ForeColor = System.Drawing.Color.White
        Me.btnNoche.Location = New System.Drawing.Point(230, 3)
        Me.btnNoche.Name = "btnNoche"
        Me.btnNoche.Size = New System.Drawing.Size(109, 56)
        Me.btnNoche.TabIndex = 5
        Me.btnNoche.Text = "TPV &NOCHE"
        Me.btnNoche.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnTranspasos)
        Me.Panel3.Controls.Add(Me.ImageButton1)
        Me.Panel3.Controls.Add(Me.lblDemostrativa)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(884, 61)
        Me.Panel3.TabIndex = 6
        '
        'ImageButton1
        '
        Me.ImageButton1.BackColor = System.Drawing.Color.Transparent
        Me.ImageButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ImageButton1.HoverImage = CType(resources.GetObject("ImageButton1.HoverImage"), System.Drawing.Image)
        Me.ImageButton1.Location = New System.Drawing.Point(740, 3)
        Me.ImageButton1.Name = "ImageButton1"
        Me.ImageButton1.NormalImage = CType(resources.GetObject("ImageButton1.NormalImage"), System.Drawing.Image)
        Me.ImageButton1.PressedImage = CType(resources.GetObject("ImageButton1.PressedImage"), System.Drawing.Image)
        Me.ImageButton1.Size = New System.Drawing.Size(75, 75)
        Me.ImageButton1.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.ImageButton1.TabIndex = 3
        Me.ImageButton1.Text = "jfjhgjhg"
        Me.ImageButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImageButton1.Visible = False
        '
        'lblDemostrativa
        '
        Me.lblDemostrativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemostrativa.Location = New System.Drawing.Point(50, 35)
        Me.lblDemostrativa.Name = "lblDemostrativa"
        Me.lblDemostrativa.Size = New System.Drawing.Size(288, 23)
        Me.lblDemostrativa.TabIndex = 4
        Me.lblDemostrativa.Text = "VERSION DEMOSTRATIVA"
        Me.lblDemostrativa.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 560)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 61)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(781, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(103, 61)
        Me.Panel2.TabIndex = 6
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Navy
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.White
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(3, 4)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(88, 54)
        Me.btnSalir.TabIndex = 34
        Me.btnSalir.Text = "SALIR"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbEstadoAlbaranes})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 621)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 35
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbEstadoAlbaranes
        '
        Me.lbEstadoAlbaranes.Name = "lbEstadoAlbaranes"
        Me.lbEstadoAlbaranes.Size = New System.Drawing.Size(0, 17)
        '
        'tmrComprobarAlbaranes
        '
        Me.tmrComprobarAlbaranes.Interval = 60000
        '
        'IconoAlb
        '
        Me.IconoAlb.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.IconoAlb.BalloonTipText = "Nuevos Albaranes Recibidos"
        Me.IconoAlb.BalloonTipTitle = "TPV"
        Me.IconoAlb.Icon = CType(resources.GetObject("IconoAlb.Icon"), System.Drawing.Icon)
        Me.IconoAlb.Text = "Nuevos Albaranes"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(884, 643)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mnuPrincipal
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aplicacion"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ImgPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BlendPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
