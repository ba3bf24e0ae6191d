Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPV))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.btnVendedor = New System.Windows.Forms.Button()
		Me.btnVenta = New System.Windows.Forms.Button()
		Me.grOperaciones = New System.Windows.Forms.GroupBox()
		Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
		Me.btnNoCobrar = New System.Windows.Forms.Button()
		Me.btnConManual = New System.Windows.Forms.Button()
		Me.btnQuitar = New System.Windows.Forms.Button()
		Me.btnCierre = New System.Windows.Forms.Button()
		Me.btnCanVenta = New System.Windows.Forms.Button()
		Me.btnMovimientos = New System.Windows.Forms.Button()
		Me.btnTickets = New System.Windows.Forms.Button()
		Me.btnDevolucion = New System.Windows.Forms.Button()
		Me.btnAbrirCajon = New System.Windows.Forms.Button()
		Me.ImgFamilias = New System.Windows.Forms.ImageList(Me.components)
		Me.btnSerie = New System.Windows.Forms.Button()
		Me.btnCredito = New System.Windows.Forms.Button()
		Me.gbArticulo = New System.Windows.Forms.GroupBox()
		Me.btnImagenArticulo = New System.Windows.Forms.Button()
		Me.lbCodBarras = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.lbRefFab = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.lblCdArticulo = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtObservaciones = New System.Windows.Forms.TextBox()
		Me.lbDescripcion = New System.Windows.Forms.Label()
		Me.lbArticulo = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.lbPrecio = New System.Windows.Forms.TextBox()
		Me.Tabla = New AxMSFlexGridLib.AxMSFlexGrid()
		Me.PanelTallas = New System.Windows.Forms.Panel()
		Me.PanelTalla = New System.Windows.Forms.Panel()
		Me.lblGrupoTallas = New System.Windows.Forms.Label()
		Me.lblNomGrupoTallas = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.lblDiferencia = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.lblMinimo = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.lblCantidad = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.lblTalla = New System.Windows.Forms.Label()
		Me.lblCodAlmacen = New System.Windows.Forms.Label()
		Me.lblAlmacen = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.btnStockTallas = New System.Windows.Forms.Button()
		Me.gbUltimaVenta = New System.Windows.Forms.GroupBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.lbEntregaTarjeta = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.lbEntregaEfectivo = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.lblTotalUltima = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.lblDevolucion = New System.Windows.Forms.Label()
		Me.lbNTicket = New System.Windows.Forms.Label()
		Me.ActCambios = New System.Windows.Forms.Timer(Me.components)
		Me.lbFechaHora = New System.Windows.Forms.Label()
		Me.btnFactura = New System.Windows.Forms.Button()
		Me.btnBuscarFac = New System.Windows.Forms.Button()
		Me.btnBusqueda = New System.Windows.Forms.Button()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.btnAñadir = New System.Windows.Forms.Button()
		Me.btnAlmacen = New System.Windows.Forms.Button()
		Me.btnDescripcion = New System.Windows.Forms.Button()
		Me.btnCancelar = New System.Windows.Forms.Button()
		Me.btnModificar = New System.Windows.Forms.Button()
		Me.btnCantidad = New System.Windows.Forms.Button()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.txtBuscarCodigo = New System.Windows.Forms.TextBox()
		Me.btnSalir = New System.Windows.Forms.Button()
		Me.btnAparcar = New System.Windows.Forms.Button()
		Me.btnDesAparcar = New System.Windows.Forms.Button()
		Me.Impresoras = New System.Windows.Forms.PrintDialog()
		Me.tEsperaVisor = New System.Windows.Forms.Timer(Me.components)
		Me.tEsperaTabla = New System.Windows.Forms.Timer(Me.components)
		Me.ComPDA = New AxMSCommLib.AxMSComm()
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me.lstTicket1 = New System.Windows.Forms.DataGridView()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.lbTotalFinal = New System.Windows.Forms.Label()
		Me.txtDto = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lbTotalImporte = New System.Windows.Forms.Label()
		Me.btnCliente = New System.Windows.Forms.Button()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
		Me.Panel7 = New System.Windows.Forms.Panel()
		Me.Panel6 = New System.Windows.Forms.Panel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.Panel8 = New System.Windows.Forms.Panel()
		Me.tmrLimpiarA0 = New System.Windows.Forms.Timer(Me.components)
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cCantidad1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cConcepto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cPrecio1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cDto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cPVP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cImporte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cCodArticulo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cCodAlmacen1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cGrupoTallas1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cTalla1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cCodPrecio1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cValorIVA1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cValorRecargo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ComVisor = New AxMSCommLib.AxMSComm()
		Me.grOperaciones.SuspendLayout()
		Me.FlowLayoutPanel1.SuspendLayout()
		Me.gbArticulo.SuspendLayout()
		CType(Me.Tabla, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelTallas.SuspendLayout()
		Me.PanelTalla.SuspendLayout()
		Me.gbUltimaVenta.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		CType(Me.ComPDA, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lstTicket1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.Panel4.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.TableLayoutPanel2.SuspendLayout()
		Me.Panel7.SuspendLayout()
		Me.Panel6.SuspendLayout()
		Me.Panel5.SuspendLayout()
		Me.Panel8.SuspendLayout()
		CType(Me.ComVisor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'btnVendedor
		'
		Me.btnVendedor.BackColor = System.Drawing.Color.White
		Me.btnVendedor.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnVendedor.ForeColor = System.Drawing.Color.Navy
		Me.btnVendedor.Image = CType(resources.GetObject("btnVendedor.Image"), System.Drawing.Image)
		Me.btnVendedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnVendedor.Location = New System.Drawing.Point(0, 0)
		Me.btnVendedor.Name = "btnVendedor"
		Me.btnVendedor.Size = New System.Drawing.Size(346, 33)
		Me.btnVendedor.TabIndex = 1
		Me.btnVendedor.Text = "   VENDEDOR(F1): 01-Vendedor"
		Me.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnVendedor.UseVisualStyleBackColor = False
		'
		'btnVenta
		'
		Me.btnVenta.BackColor = System.Drawing.Color.Maroon
		Me.btnVenta.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnVenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnVenta.ForeColor = System.Drawing.Color.White
		Me.btnVenta.Image = CType(resources.GetObject("btnVenta.Image"), System.Drawing.Image)
		Me.btnVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnVenta.Location = New System.Drawing.Point(0, 50)
		Me.btnVenta.Name = "btnVenta"
		Me.btnVenta.Size = New System.Drawing.Size(414, 44)
		Me.btnVenta.TabIndex = 2
		Me.btnVenta.Text = "    HACER VENTA (F5)      TOTAL: 00,00 "
		Me.btnVenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnVenta.UseVisualStyleBackColor = False
		'
		'grOperaciones
		'
		Me.grOperaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.grOperaciones.Controls.Add(Me.FlowLayoutPanel1)
		Me.grOperaciones.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.grOperaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grOperaciones.Location = New System.Drawing.Point(0, 50)
		Me.grOperaciones.Name = "grOperaciones"
		Me.grOperaciones.Size = New System.Drawing.Size(413, 256)
		Me.grOperaciones.TabIndex = 3
		Me.grOperaciones.TabStop = False
		Me.grOperaciones.Text = "OPERACIONES"
		'
		'FlowLayoutPanel1
		'
		Me.FlowLayoutPanel1.Controls.Add(Me.btnNoCobrar)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnConManual)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnQuitar)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnCierre)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnCanVenta)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnMovimientos)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnTickets)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnDevolucion)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnAbrirCajon)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnSerie)
		Me.FlowLayoutPanel1.Controls.Add(Me.btnCredito)
		Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 18)
		Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
		Me.FlowLayoutPanel1.Size = New System.Drawing.Size(407, 235)
		Me.FlowLayoutPanel1.TabIndex = 14
		'
		'btnNoCobrar
		'
		Me.btnNoCobrar.BackColor = System.Drawing.Color.Navy
		Me.btnNoCobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnNoCobrar.ForeColor = System.Drawing.Color.White
		Me.btnNoCobrar.Image = CType(resources.GetObject("btnNoCobrar.Image"), System.Drawing.Image)
		Me.btnNoCobrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnNoCobrar.Location = New System.Drawing.Point(3, 3)
		Me.btnNoCobrar.Name = "btnNoCobrar"
		Me.btnNoCobrar.Size = New System.Drawing.Size(94, 65)
		Me.btnNoCobrar.TabIndex = 10
		Me.btnNoCobrar.Text = "NO COBRAR (May+F8)"
		Me.btnNoCobrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnNoCobrar.UseVisualStyleBackColor = False
		'
		'btnConManual
		'
		Me.btnConManual.BackColor = System.Drawing.Color.Navy
		Me.btnConManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnConManual.ForeColor = System.Drawing.Color.White
		Me.btnConManual.Image = CType(resources.GetObject("btnConManual.Image"), System.Drawing.Image)
		Me.btnConManual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnConManual.Location = New System.Drawing.Point(103, 3)
		Me.btnConManual.Name = "btnConManual"
		Me.btnConManual.Size = New System.Drawing.Size(94, 65)
		Me.btnConManual.TabIndex = 3
		Me.btnConManual.Text = "C. MANUAL (May+F3)"
		Me.btnConManual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnConManual.UseVisualStyleBackColor = False
		'
		'btnQuitar
		'
		Me.btnQuitar.BackColor = System.Drawing.Color.Navy
		Me.btnQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnQuitar.ForeColor = System.Drawing.Color.White
		Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
		Me.btnQuitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnQuitar.Location = New System.Drawing.Point(203, 3)
		Me.btnQuitar.Name = "btnQuitar"
		Me.btnQuitar.Size = New System.Drawing.Size(94, 65)
		Me.btnQuitar.TabIndex = 4
		Me.btnQuitar.Text = "QUITAR LIN. (May+F2)"
		Me.btnQuitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnQuitar.UseVisualStyleBackColor = False
		'
		'btnCierre
		'
		Me.btnCierre.BackColor = System.Drawing.Color.Navy
		Me.btnCierre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCierre.ForeColor = System.Drawing.Color.White
		Me.btnCierre.Image = CType(resources.GetObject("btnCierre.Image"), System.Drawing.Image)
		Me.btnCierre.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnCierre.Location = New System.Drawing.Point(303, 3)
		Me.btnCierre.Name = "btnCierre"
		Me.btnCierre.Size = New System.Drawing.Size(94, 65)
		Me.btnCierre.TabIndex = 7
		Me.btnCierre.Text = "CI&ERRE (ALT+E)"
		Me.btnCierre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnCierre.UseVisualStyleBackColor = False
		'
		'btnCanVenta
		'
		Me.btnCanVenta.BackColor = System.Drawing.Color.Navy
		Me.btnCanVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCanVenta.ForeColor = System.Drawing.Color.White
		Me.btnCanVenta.Image = CType(resources.GetObject("btnCanVenta.Image"), System.Drawing.Image)
		Me.btnCanVenta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnCanVenta.Location = New System.Drawing.Point(3, 74)
		Me.btnCanVenta.Name = "btnCanVenta"
		Me.btnCanVenta.Size = New System.Drawing.Size(94, 65)
		Me.btnCanVenta.TabIndex = 5
		Me.btnCanVenta.Text = "CANC. VENTA (May+F1)"
		Me.btnCanVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnCanVenta.UseVisualStyleBackColor = False
		'
		'btnMovimientos
		'
		Me.btnMovimientos.BackColor = System.Drawing.Color.Navy
		Me.btnMovimientos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnMovimientos.ForeColor = System.Drawing.Color.White
		Me.btnMovimientos.Image = CType(resources.GetObject("btnMovimientos.Image"), System.Drawing.Image)
		Me.btnMovimientos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnMovimientos.Location = New System.Drawing.Point(103, 74)
		Me.btnMovimientos.Name = "btnMovimientos"
		Me.btnMovimientos.Size = New System.Drawing.Size(94, 65)
		Me.btnMovimientos.TabIndex = 8
		Me.btnMovimientos.Text = "MOVIMIENTOS (May+F9)"
		Me.btnMovimientos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnMovimientos.UseVisualStyleBackColor = False
		'
		'btnTickets
		'
		Me.btnTickets.BackColor = System.Drawing.Color.Navy
		Me.btnTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTickets.ForeColor = System.Drawing.Color.White
		Me.btnTickets.Image = CType(resources.GetObject("btnTickets.Image"), System.Drawing.Image)
		Me.btnTickets.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnTickets.Location = New System.Drawing.Point(203, 74)
		Me.btnTickets.Name = "btnTickets"
		Me.btnTickets.Size = New System.Drawing.Size(94, 65)
		Me.btnTickets.TabIndex = 9
		Me.btnTickets.Text = "TICKETS (May+F7)"
		Me.btnTickets.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnTickets.UseVisualStyleBackColor = False
		'
		'btnDevolucion
		'
		Me.btnDevolucion.BackColor = System.Drawing.Color.Navy
		Me.btnDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDevolucion.ForeColor = System.Drawing.Color.White
		Me.btnDevolucion.Image = CType(resources.GetObject("btnDevolucion.Image"), System.Drawing.Image)
		Me.btnDevolucion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnDevolucion.Location = New System.Drawing.Point(303, 74)
		Me.btnDevolucion.Name = "btnDevolucion"
		Me.btnDevolucion.Size = New System.Drawing.Size(94, 65)
		Me.btnDevolucion.TabIndex = 2
		Me.btnDevolucion.Text = "DEVOLUC. (May+F11)"
		Me.btnDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnDevolucion.UseVisualStyleBackColor = False
		'
		'btnAbrirCajon
		'
		Me.btnAbrirCajon.BackColor = System.Drawing.Color.Navy
		Me.btnAbrirCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAbrirCajon.ForeColor = System.Drawing.Color.White
		Me.btnAbrirCajon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnAbrirCajon.ImageIndex = 3
		Me.btnAbrirCajon.ImageList = Me.ImgFamilias
		Me.btnAbrirCajon.Location = New System.Drawing.Point(3, 145)
		Me.btnAbrirCajon.Name = "btnAbrirCajon"
		Me.btnAbrirCajon.Size = New System.Drawing.Size(94, 65)
		Me.btnAbrirCajon.TabIndex = 12
		Me.btnAbrirCajon.Text = "A&BR. CAJON (Alt+B)"
		Me.btnAbrirCajon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnAbrirCajon.UseVisualStyleBackColor = False
		'
		'ImgFamilias
		'
		Me.ImgFamilias.ImageStream = CType(resources.GetObject("ImgFamilias.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgFamilias.TransparentColor = System.Drawing.Color.Transparent
		Me.ImgFamilias.Images.SetKeyName(0, "")
		Me.ImgFamilias.Images.SetKeyName(1, "")
		Me.ImgFamilias.Images.SetKeyName(2, "")
		Me.ImgFamilias.Images.SetKeyName(3, "")
		Me.ImgFamilias.Images.SetKeyName(4, "")
		Me.ImgFamilias.Images.SetKeyName(5, "")
		'
		'btnSerie
		'
		Me.btnSerie.BackColor = System.Drawing.Color.Navy
		Me.btnSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSerie.ForeColor = System.Drawing.Color.White
		Me.btnSerie.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSerie.ImageIndex = 2
		Me.btnSerie.ImageList = Me.ImgFamilias
		Me.btnSerie.Location = New System.Drawing.Point(103, 145)
		Me.btnSerie.Name = "btnSerie"
		Me.btnSerie.Size = New System.Drawing.Size(94, 65)
		Me.btnSerie.TabIndex = 13
		Me.btnSerie.Text = "&SERIE CAJA (Alt+S)"
		Me.btnSerie.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSerie.UseVisualStyleBackColor = False
		'
		'btnCredito
		'
		Me.btnCredito.BackColor = System.Drawing.Color.Navy
		Me.btnCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCredito.ForeColor = System.Drawing.Color.White
		Me.btnCredito.Image = CType(resources.GetObject("btnCredito.Image"), System.Drawing.Image)
		Me.btnCredito.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnCredito.Location = New System.Drawing.Point(203, 145)
		Me.btnCredito.Name = "btnCredito"
		Me.btnCredito.Size = New System.Drawing.Size(94, 65)
		Me.btnCredito.TabIndex = 11
		Me.btnCredito.Text = "&CREDITO (Alt+C)"
		Me.btnCredito.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnCredito.UseVisualStyleBackColor = False
		'
		'gbArticulo
		'
		Me.gbArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.gbArticulo.Controls.Add(Me.btnImagenArticulo)
		Me.gbArticulo.Controls.Add(Me.lbCodBarras)
		Me.gbArticulo.Controls.Add(Me.Label13)
		Me.gbArticulo.Controls.Add(Me.lbRefFab)
		Me.gbArticulo.Controls.Add(Me.Label11)
		Me.gbArticulo.Controls.Add(Me.lblCdArticulo)
		Me.gbArticulo.Controls.Add(Me.Label10)
		Me.gbArticulo.Controls.Add(Me.txtObservaciones)
		Me.gbArticulo.Controls.Add(Me.lbDescripcion)
		Me.gbArticulo.Controls.Add(Me.lbArticulo)
		Me.gbArticulo.Controls.Add(Me.Label5)
		Me.gbArticulo.Controls.Add(Me.Label4)
		Me.gbArticulo.Controls.Add(Me.Label3)
		Me.gbArticulo.Controls.Add(Me.Label2)
		Me.gbArticulo.Controls.Add(Me.Label8)
		Me.gbArticulo.Controls.Add(Me.lbPrecio)
		Me.gbArticulo.Controls.Add(Me.Tabla)
		Me.gbArticulo.Controls.Add(Me.PanelTallas)
		Me.gbArticulo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gbArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbArticulo.Location = New System.Drawing.Point(0, 94)
		Me.gbArticulo.Name = "gbArticulo"
		Me.gbArticulo.Size = New System.Drawing.Size(414, 0)
		Me.gbArticulo.TabIndex = 12
		Me.gbArticulo.TabStop = False
		Me.gbArticulo.Text = "CARACTERISTICAS DEL ARTICULO"
		'
		'btnImagenArticulo
		'
		Me.btnImagenArticulo.BackColor = System.Drawing.Color.Navy
		Me.btnImagenArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnImagenArticulo.ForeColor = System.Drawing.Color.White
		Me.btnImagenArticulo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnImagenArticulo.ImageIndex = 5
		Me.btnImagenArticulo.ImageList = Me.ImgFamilias
		Me.btnImagenArticulo.Location = New System.Drawing.Point(325, 80)
		Me.btnImagenArticulo.Name = "btnImagenArticulo"
		Me.btnImagenArticulo.Size = New System.Drawing.Size(67, 41)
		Me.btnImagenArticulo.TabIndex = 36
		Me.btnImagenArticulo.Text = "IMAGEN"
		Me.btnImagenArticulo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnImagenArticulo.UseVisualStyleBackColor = False
		'
		'lbCodBarras
		'
		Me.lbCodBarras.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbCodBarras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbCodBarras.ForeColor = System.Drawing.Color.White
		Me.lbCodBarras.Location = New System.Drawing.Point(196, 20)
		Me.lbCodBarras.Name = "lbCodBarras"
		Me.lbCodBarras.Size = New System.Drawing.Size(196, 16)
		Me.lbCodBarras.TabIndex = 33
		'
		'Label13
		'
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(139, 20)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(64, 16)
		Me.Label13.TabIndex = 32
		Me.Label13.Text = "C Barras:"
		'
		'lbRefFab
		'
		Me.lbRefFab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbRefFab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbRefFab.ForeColor = System.Drawing.Color.White
		Me.lbRefFab.Location = New System.Drawing.Point(336, 40)
		Me.lbRefFab.Name = "lbRefFab"
		Me.lbRefFab.Size = New System.Drawing.Size(56, 16)
		Me.lbRefFab.TabIndex = 31
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(281, 40)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(57, 14)
		Me.Label11.TabIndex = 30
		Me.Label11.Text = "Ref Fab:"
		'
		'lblCdArticulo
		'
		Me.lblCdArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCdArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCdArticulo.ForeColor = System.Drawing.Color.Black
		Me.lblCdArticulo.Location = New System.Drawing.Point(51, 20)
		Me.lblCdArticulo.Name = "lblCdArticulo"
		Me.lblCdArticulo.Size = New System.Drawing.Size(80, 16)
		Me.lblCdArticulo.TabIndex = 29
		'
		'Label10
		'
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(5, 20)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(40, 16)
		Me.Label10.TabIndex = 28
		Me.Label10.Text = "Cod.:"
		'
		'txtObservaciones
		'
		Me.txtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtObservaciones.Location = New System.Drawing.Point(105, 80)
		Me.txtObservaciones.Multiline = True
		Me.txtObservaciones.Name = "txtObservaciones"
		Me.txtObservaciones.Size = New System.Drawing.Size(220, 40)
		Me.txtObservaciones.TabIndex = 7
		'
		'lbDescripcion
		'
		Me.lbDescripcion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbDescripcion.ForeColor = System.Drawing.Color.White
		Me.lbDescripcion.Location = New System.Drawing.Point(51, 60)
		Me.lbDescripcion.Name = "lbDescripcion"
		Me.lbDescripcion.Size = New System.Drawing.Size(341, 16)
		Me.lbDescripcion.TabIndex = 5
		'
		'lbArticulo
		'
		Me.lbArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbArticulo.ForeColor = System.Drawing.Color.White
		Me.lbArticulo.Location = New System.Drawing.Point(51, 40)
		Me.lbArticulo.Name = "lbArticulo"
		Me.lbArticulo.Size = New System.Drawing.Size(225, 16)
		Me.lbArticulo.TabIndex = 4
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(130, 95)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(50, 15)
		Me.Label5.TabIndex = 3
		Me.Label5.Text = "Precio: (May+F6)"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(5, 80)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(104, 16)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Observaciones:"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(5, 60)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(40, 16)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Des.:"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(5, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(40, 16)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Art.:"
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(5, 110)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(112, 16)
		Me.Label8.TabIndex = 26
		Me.Label8.Text = "Almacén Actual:"
		'
		'lbPrecio
		'
		Me.lbPrecio.Location = New System.Drawing.Point(185, 90)
		Me.lbPrecio.MaxLength = 12
		Me.lbPrecio.Name = "lbPrecio"
		Me.lbPrecio.Size = New System.Drawing.Size(80, 22)
		Me.lbPrecio.TabIndex = 8
		Me.lbPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.lbPrecio.Visible = False
		'
		'Tabla
		'
		Me.Tabla.Location = New System.Drawing.Point(5, 125)
		Me.Tabla.Name = "Tabla"
		Me.Tabla.OcxState = CType(resources.GetObject("Tabla.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Tabla.Size = New System.Drawing.Size(409, 85)
		Me.Tabla.TabIndex = 25
		'
		'PanelTallas
		'
		Me.PanelTallas.Controls.Add(Me.PanelTalla)
		Me.PanelTallas.Controls.Add(Me.btnStockTallas)
		Me.PanelTallas.Location = New System.Drawing.Point(5, 125)
		Me.PanelTallas.Name = "PanelTallas"
		Me.PanelTallas.Size = New System.Drawing.Size(430, 85)
		Me.PanelTallas.TabIndex = 35
		Me.PanelTallas.Visible = False
		'
		'PanelTalla
		'
		Me.PanelTalla.Controls.Add(Me.lblGrupoTallas)
		Me.PanelTalla.Controls.Add(Me.lblNomGrupoTallas)
		Me.PanelTalla.Controls.Add(Me.Label21)
		Me.PanelTalla.Controls.Add(Me.lblDiferencia)
		Me.PanelTalla.Controls.Add(Me.Label24)
		Me.PanelTalla.Controls.Add(Me.lblMinimo)
		Me.PanelTalla.Controls.Add(Me.Label22)
		Me.PanelTalla.Controls.Add(Me.lblCantidad)
		Me.PanelTalla.Controls.Add(Me.Label20)
		Me.PanelTalla.Controls.Add(Me.lblTalla)
		Me.PanelTalla.Controls.Add(Me.lblCodAlmacen)
		Me.PanelTalla.Controls.Add(Me.lblAlmacen)
		Me.PanelTalla.Controls.Add(Me.Label17)
		Me.PanelTalla.Controls.Add(Me.Label18)
		Me.PanelTalla.Location = New System.Drawing.Point(0, 5)
		Me.PanelTalla.Name = "PanelTalla"
		Me.PanelTalla.Size = New System.Drawing.Size(335, 80)
		Me.PanelTalla.TabIndex = 36
		'
		'lblGrupoTallas
		'
		Me.lblGrupoTallas.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblGrupoTallas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblGrupoTallas.ForeColor = System.Drawing.Color.White
		Me.lblGrupoTallas.Location = New System.Drawing.Point(70, 20)
		Me.lblGrupoTallas.Name = "lblGrupoTallas"
		Me.lblGrupoTallas.Size = New System.Drawing.Size(30, 16)
		Me.lblGrupoTallas.TabIndex = 48
		'
		'lblNomGrupoTallas
		'
		Me.lblNomGrupoTallas.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblNomGrupoTallas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblNomGrupoTallas.ForeColor = System.Drawing.Color.White
		Me.lblNomGrupoTallas.Location = New System.Drawing.Point(100, 20)
		Me.lblNomGrupoTallas.Name = "lblNomGrupoTallas"
		Me.lblNomGrupoTallas.Size = New System.Drawing.Size(230, 16)
		Me.lblNomGrupoTallas.TabIndex = 46
		'
		'Label21
		'
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.Location = New System.Drawing.Point(5, 20)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(64, 16)
		Me.Label21.TabIndex = 47
		Me.Label21.Text = "G. Tallas:"
		'
		'lblDiferencia
		'
		Me.lblDiferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblDiferencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDiferencia.ForeColor = System.Drawing.Color.White
		Me.lblDiferencia.Location = New System.Drawing.Point(250, 55)
		Me.lblDiferencia.Name = "lblDiferencia"
		Me.lblDiferencia.Size = New System.Drawing.Size(80, 16)
		Me.lblDiferencia.TabIndex = 44
		Me.lblDiferencia.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label24
		'
		Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.Location = New System.Drawing.Point(250, 40)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(70, 16)
		Me.Label24.TabIndex = 45
		Me.Label24.Text = "Diferencia"
		'
		'lblMinimo
		'
		Me.lblMinimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblMinimo.ForeColor = System.Drawing.Color.White
		Me.lblMinimo.Location = New System.Drawing.Point(165, 55)
		Me.lblMinimo.Name = "lblMinimo"
		Me.lblMinimo.Size = New System.Drawing.Size(80, 16)
		Me.lblMinimo.TabIndex = 42
		Me.lblMinimo.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label22
		'
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.Location = New System.Drawing.Point(165, 40)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(70, 16)
		Me.Label22.TabIndex = 43
		Me.Label22.Text = "Mínimo"
		'
		'lblCantidad
		'
		Me.lblCantidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCantidad.ForeColor = System.Drawing.Color.White
		Me.lblCantidad.Location = New System.Drawing.Point(80, 55)
		Me.lblCantidad.Name = "lblCantidad"
		Me.lblCantidad.Size = New System.Drawing.Size(80, 16)
		Me.lblCantidad.TabIndex = 40
		Me.lblCantidad.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label20
		'
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.Location = New System.Drawing.Point(80, 40)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(70, 16)
		Me.Label20.TabIndex = 41
		Me.Label20.Text = "Cantidad"
		'
		'lblTalla
		'
		Me.lblTalla.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblTalla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTalla.ForeColor = System.Drawing.Color.White
		Me.lblTalla.Location = New System.Drawing.Point(5, 55)
		Me.lblTalla.Name = "lblTalla"
		Me.lblTalla.Size = New System.Drawing.Size(70, 16)
		Me.lblTalla.TabIndex = 38
		'
		'lblCodAlmacen
		'
		Me.lblCodAlmacen.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCodAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCodAlmacen.ForeColor = System.Drawing.Color.White
		Me.lblCodAlmacen.Location = New System.Drawing.Point(70, 0)
		Me.lblCodAlmacen.Name = "lblCodAlmacen"
		Me.lblCodAlmacen.Size = New System.Drawing.Size(30, 16)
		Me.lblCodAlmacen.TabIndex = 37
		'
		'lblAlmacen
		'
		Me.lblAlmacen.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblAlmacen.ForeColor = System.Drawing.Color.White
		Me.lblAlmacen.Location = New System.Drawing.Point(100, 0)
		Me.lblAlmacen.Name = "lblAlmacen"
		Me.lblAlmacen.Size = New System.Drawing.Size(230, 16)
		Me.lblAlmacen.TabIndex = 35
		'
		'Label17
		'
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(5, 0)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(64, 16)
		Me.Label17.TabIndex = 36
		Me.Label17.Text = "Almacen:"
		'
		'Label18
		'
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.Location = New System.Drawing.Point(5, 40)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(64, 16)
		Me.Label18.TabIndex = 39
		Me.Label18.Text = "Talla"
		'
		'btnStockTallas
		'
		Me.btnStockTallas.BackColor = System.Drawing.Color.Navy
		Me.btnStockTallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnStockTallas.ForeColor = System.Drawing.Color.White
		Me.btnStockTallas.Image = CType(resources.GetObject("btnStockTallas.Image"), System.Drawing.Image)
		Me.btnStockTallas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnStockTallas.Location = New System.Drawing.Point(340, 15)
		Me.btnStockTallas.Name = "btnStockTallas"
		Me.btnStockTallas.Size = New System.Drawing.Size(85, 55)
		Me.btnStockTallas.TabIndex = 34
		Me.btnStockTallas.Text = "VER &STOCK (Alt + S)"
		Me.btnStockTallas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnStockTallas.UseVisualStyleBackColor = False
		'
		'gbUltimaVenta
		'
		Me.gbUltimaVenta.BackColor = System.Drawing.Color.LightSkyBlue
		Me.gbUltimaVenta.Controls.Add(Me.Label14)
		Me.gbUltimaVenta.Controls.Add(Me.lbEntregaTarjeta)
		Me.gbUltimaVenta.Controls.Add(Me.Label15)
		Me.gbUltimaVenta.Controls.Add(Me.lbEntregaEfectivo)
		Me.gbUltimaVenta.Controls.Add(Me.Label16)
		Me.gbUltimaVenta.Controls.Add(Me.lblTotalUltima)
		Me.gbUltimaVenta.Controls.Add(Me.Label12)
		Me.gbUltimaVenta.Controls.Add(Me.lblDevolucion)
		Me.gbUltimaVenta.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.gbUltimaVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbUltimaVenta.ForeColor = System.Drawing.Color.Black
		Me.gbUltimaVenta.Location = New System.Drawing.Point(0, 94)
		Me.gbUltimaVenta.Name = "gbUltimaVenta"
		Me.gbUltimaVenta.Size = New System.Drawing.Size(414, 212)
		Me.gbUltimaVenta.TabIndex = 36
		Me.gbUltimaVenta.TabStop = False
		Me.gbUltimaVenta.Text = "ULTIMA VENTA"
		Me.gbUltimaVenta.Visible = False
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(8, 126)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(182, 20)
		Me.Label14.TabIndex = 126
		Me.Label14.Text = "ENTREGA TARJETA:"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbEntregaTarjeta
		'
		Me.lbEntregaTarjeta.BackColor = System.Drawing.Color.White
		Me.lbEntregaTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbEntregaTarjeta.ForeColor = System.Drawing.Color.Navy
		Me.lbEntregaTarjeta.Location = New System.Drawing.Point(192, 115)
		Me.lbEntregaTarjeta.Name = "lbEntregaTarjeta"
		Me.lbEntregaTarjeta.Size = New System.Drawing.Size(215, 40)
		Me.lbEntregaTarjeta.TabIndex = 125
		Me.lbEntregaTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label15
		'
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(-5, 80)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(195, 24)
		Me.Label15.TabIndex = 124
		Me.Label15.Text = "ENTREGA EFECTIVO:"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbEntregaEfectivo
		'
		Me.lbEntregaEfectivo.BackColor = System.Drawing.Color.White
		Me.lbEntregaEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbEntregaEfectivo.ForeColor = System.Drawing.Color.Navy
		Me.lbEntregaEfectivo.Location = New System.Drawing.Point(192, 70)
		Me.lbEntregaEfectivo.Name = "lbEntregaEfectivo"
		Me.lbEntregaEfectivo.Size = New System.Drawing.Size(215, 40)
		Me.lbEntregaEfectivo.TabIndex = 123
		Me.lbEntregaEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label16
		'
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.Location = New System.Drawing.Point(54, 35)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(136, 24)
		Me.Label16.TabIndex = 120
		Me.Label16.Text = "TOTAL TICKET:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblTotalUltima
		'
		Me.lblTotalUltima.BackColor = System.Drawing.Color.White
		Me.lblTotalUltima.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalUltima.ForeColor = System.Drawing.Color.Navy
		Me.lblTotalUltima.Location = New System.Drawing.Point(192, 25)
		Me.lblTotalUltima.Name = "lblTotalUltima"
		Me.lblTotalUltima.Size = New System.Drawing.Size(215, 40)
		Me.lblTotalUltima.TabIndex = 119
		Me.lblTotalUltima.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label12
		'
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(54, 170)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(136, 24)
		Me.Label12.TabIndex = 116
		Me.Label12.Text = "CAMBIO:"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblDevolucion
		'
		Me.lblDevolucion.BackColor = System.Drawing.Color.White
		Me.lblDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDevolucion.ForeColor = System.Drawing.Color.Navy
		Me.lblDevolucion.Location = New System.Drawing.Point(192, 160)
		Me.lblDevolucion.Name = "lblDevolucion"
		Me.lblDevolucion.Size = New System.Drawing.Size(215, 40)
		Me.lblDevolucion.TabIndex = 115
		Me.lblDevolucion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbNTicket
		'
		Me.lbNTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lbNTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbNTicket.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbNTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbNTicket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lbNTicket.Location = New System.Drawing.Point(0, 0)
		Me.lbNTicket.Name = "lbNTicket"
		Me.lbNTicket.Size = New System.Drawing.Size(119, 54)
		Me.lbNTicket.TabIndex = 13
		Me.lbNTicket.Text = "VENTA Nº:"
		'
		'ActCambios
		'
		Me.ActCambios.Enabled = True
		Me.ActCambios.Interval = 5000
		'
		'lbFechaHora
		'
		Me.lbFechaHora.BackColor = System.Drawing.Color.RoyalBlue
		Me.lbFechaHora.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbFechaHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
		Me.lbFechaHora.ForeColor = System.Drawing.Color.White
		Me.lbFechaHora.Location = New System.Drawing.Point(0, 0)
		Me.lbFechaHora.Name = "lbFechaHora"
		Me.lbFechaHora.Size = New System.Drawing.Size(416, 87)
		Me.lbFechaHora.TabIndex = 15
		Me.lbFechaHora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btnFactura
		'
		Me.btnFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnFactura.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnFactura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnFactura.ForeColor = System.Drawing.Color.Black
		Me.btnFactura.Image = CType(resources.GetObject("btnFactura.Image"), System.Drawing.Image)
		Me.btnFactura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnFactura.Location = New System.Drawing.Point(0, 0)
		Me.btnFactura.Name = "btnFactura"
		Me.btnFactura.Size = New System.Drawing.Size(167, 50)
		Me.btnFactura.TabIndex = 16
		Me.btnFactura.Text = "HACER FACTURA (May+F6)"
		Me.btnFactura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnFactura.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnFactura.UseVisualStyleBackColor = False
		'
		'btnBuscarFac
		'
		Me.btnBuscarFac.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnBuscarFac.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnBuscarFac.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnBuscarFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBuscarFac.ForeColor = System.Drawing.Color.Black
		Me.btnBuscarFac.Image = CType(resources.GetObject("btnBuscarFac.Image"), System.Drawing.Image)
		Me.btnBuscarFac.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnBuscarFac.Location = New System.Drawing.Point(0, 50)
		Me.btnBuscarFac.Name = "btnBuscarFac"
		Me.btnBuscarFac.Size = New System.Drawing.Size(167, 46)
		Me.btnBuscarFac.TabIndex = 28
		Me.btnBuscarFac.Text = "BUSCAR FACTURA (May+F4)"
		Me.btnBuscarFac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnBuscarFac.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnBuscarFac.UseVisualStyleBackColor = False
		'
		'btnBusqueda
		'
		Me.btnBusqueda.BackColor = System.Drawing.Color.White
		Me.btnBusqueda.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnBusqueda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBusqueda.ForeColor = System.Drawing.Color.Navy
		Me.btnBusqueda.Image = CType(resources.GetObject("btnBusqueda.Image"), System.Drawing.Image)
		Me.btnBusqueda.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnBusqueda.Location = New System.Drawing.Point(0, 0)
		Me.btnBusqueda.Name = "btnBusqueda"
		Me.btnBusqueda.Size = New System.Drawing.Size(113, 87)
		Me.btnBusqueda.TabIndex = 29
		Me.btnBusqueda.Text = "BUSCAR  (F9)"
		Me.btnBusqueda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.btnBusqueda.UseVisualStyleBackColor = False
		'
		'GroupBox3
		'
		Me.GroupBox3.BackColor = System.Drawing.Color.DeepSkyBlue
		Me.GroupBox3.Controls.Add(Me.btnAñadir)
		Me.GroupBox3.Controls.Add(Me.btnAlmacen)
		Me.GroupBox3.Controls.Add(Me.btnDescripcion)
		Me.GroupBox3.Controls.Add(Me.btnCancelar)
		Me.GroupBox3.Controls.Add(Me.btnModificar)
		Me.GroupBox3.Controls.Add(Me.btnCantidad)
		Me.GroupBox3.Controls.Add(Me.Label6)
		Me.GroupBox3.Controls.Add(Me.txtBuscarCodigo)
		Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.Location = New System.Drawing.Point(0, 96)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(167, 210)
		Me.GroupBox3.TabIndex = 0
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "AÑADIR ARTICULO"
		'
		'btnAñadir
		'
		Me.btnAñadir.BackColor = System.Drawing.Color.Navy
		Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
		Me.btnAñadir.Location = New System.Drawing.Point(133, 31)
		Me.btnAñadir.Name = "btnAñadir"
		Me.btnAñadir.Size = New System.Drawing.Size(30, 30)
		Me.btnAñadir.TabIndex = 57
		Me.btnAñadir.UseVisualStyleBackColor = False
		'
		'btnAlmacen
		'
		Me.btnAlmacen.BackColor = System.Drawing.Color.Navy
		Me.btnAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAlmacen.ForeColor = System.Drawing.Color.White
		Me.btnAlmacen.Image = CType(resources.GetObject("btnAlmacen.Image"), System.Drawing.Image)
		Me.btnAlmacen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnAlmacen.Location = New System.Drawing.Point(5, 120)
		Me.btnAlmacen.Name = "btnAlmacen"
		Me.btnAlmacen.Size = New System.Drawing.Size(75, 53)
		Me.btnAlmacen.TabIndex = 3
		Me.btnAlmacen.Text = "ALMACEN (F10)"
		Me.btnAlmacen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnAlmacen.UseVisualStyleBackColor = False
		'
		'btnDescripcion
		'
		Me.btnDescripcion.BackColor = System.Drawing.Color.Navy
		Me.btnDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDescripcion.ForeColor = System.Drawing.Color.White
		Me.btnDescripcion.Image = CType(resources.GetObject("btnDescripcion.Image"), System.Drawing.Image)
		Me.btnDescripcion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnDescripcion.Location = New System.Drawing.Point(82, 120)
		Me.btnDescripcion.Name = "btnDescripcion"
		Me.btnDescripcion.Size = New System.Drawing.Size(75, 53)
		Me.btnDescripcion.TabIndex = 4
		Me.btnDescripcion.Text = "DESCRIP. (May+F12)"
		Me.btnDescripcion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnDescripcion.UseVisualStyleBackColor = False
		'
		'btnCancelar
		'
		Me.btnCancelar.BackColor = System.Drawing.Color.Navy
		Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCancelar.ForeColor = System.Drawing.Color.White
		Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
		Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnCancelar.Location = New System.Drawing.Point(5, 180)
		Me.btnCancelar.Name = "btnCancelar"
		Me.btnCancelar.Size = New System.Drawing.Size(152, 25)
		Me.btnCancelar.TabIndex = 5
		Me.btnCancelar.Text = "CANCELAR (F12)"
		Me.btnCancelar.UseVisualStyleBackColor = False
		'
		'btnModificar
		'
		Me.btnModificar.BackColor = System.Drawing.Color.Navy
		Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnModificar.ForeColor = System.Drawing.Color.White
		Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
		Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnModificar.Location = New System.Drawing.Point(82, 60)
		Me.btnModificar.Name = "btnModificar"
		Me.btnModificar.Size = New System.Drawing.Size(75, 53)
		Me.btnModificar.TabIndex = 2
		Me.btnModificar.Text = "MOD. PVP (F11)"
		Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnModificar.UseVisualStyleBackColor = False
		'
		'btnCantidad
		'
		Me.btnCantidad.BackColor = System.Drawing.Color.Navy
		Me.btnCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCantidad.ForeColor = System.Drawing.Color.White
		Me.btnCantidad.Image = CType(resources.GetObject("btnCantidad.Image"), System.Drawing.Image)
		Me.btnCantidad.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnCantidad.Location = New System.Drawing.Point(5, 60)
		Me.btnCantidad.Name = "btnCantidad"
		Me.btnCantidad.Size = New System.Drawing.Size(75, 55)
		Me.btnCantidad.TabIndex = 1
		Me.btnCantidad.Text = "CANT. (F7)"
		Me.btnCantidad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnCantidad.UseVisualStyleBackColor = False
		'
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(5, 17)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(170, 16)
		Me.Label6.TabIndex = 29
		Me.Label6.Text = "CODIGO (Bar. Prop.) (F6):"
		'
		'txtBuscarCodigo
		'
		Me.txtBuscarCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBuscarCodigo.Location = New System.Drawing.Point(5, 35)
		Me.txtBuscarCodigo.Name = "txtBuscarCodigo"
		Me.txtBuscarCodigo.Size = New System.Drawing.Size(128, 22)
		Me.txtBuscarCodigo.TabIndex = 0
		'
		'btnSalir
		'
		Me.btnSalir.BackColor = System.Drawing.Color.White
		Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSalir.ForeColor = System.Drawing.Color.Navy
		Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
		Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSalir.Location = New System.Drawing.Point(119, 0)
		Me.btnSalir.Name = "btnSalir"
		Me.btnSalir.Size = New System.Drawing.Size(113, 87)
		Me.btnSalir.TabIndex = 33
		Me.btnSalir.Text = "SALIR (ESC)"
		Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.btnSalir.UseVisualStyleBackColor = False
		'
		'btnAparcar
		'
		Me.btnAparcar.BackColor = System.Drawing.Color.LightCoral
		Me.btnAparcar.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnAparcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnAparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAparcar.ForeColor = System.Drawing.Color.Black
		Me.btnAparcar.Image = CType(resources.GetObject("btnAparcar.Image"), System.Drawing.Image)
		Me.btnAparcar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnAparcar.Location = New System.Drawing.Point(119, 0)
		Me.btnAparcar.Name = "btnAparcar"
		Me.btnAparcar.Size = New System.Drawing.Size(107, 54)
		Me.btnAparcar.TabIndex = 34
		Me.btnAparcar.Text = "&APARCAR (Alt+A)"
		Me.btnAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnAparcar.UseVisualStyleBackColor = False
		'
		'btnDesAparcar
		'
		Me.btnDesAparcar.BackColor = System.Drawing.Color.Aquamarine
		Me.btnDesAparcar.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDesAparcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnDesAparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDesAparcar.ForeColor = System.Drawing.Color.Black
		Me.btnDesAparcar.Image = CType(resources.GetObject("btnDesAparcar.Image"), System.Drawing.Image)
		Me.btnDesAparcar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnDesAparcar.Location = New System.Drawing.Point(226, 0)
		Me.btnDesAparcar.Name = "btnDesAparcar"
		Me.btnDesAparcar.Size = New System.Drawing.Size(120, 54)
		Me.btnDesAparcar.TabIndex = 35
		Me.btnDesAparcar.Text = "&RECUPERAR (Alt+R)"
		Me.btnDesAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnDesAparcar.UseVisualStyleBackColor = False
		'
		'tEsperaVisor
		'
		Me.tEsperaVisor.Enabled = True
		Me.tEsperaVisor.Interval = 10000
		'
		'tEsperaTabla
		'
		Me.tEsperaTabla.Enabled = True
		Me.tEsperaTabla.Interval = 250
		'
		'ComPDA
		'
		Me.ComPDA.Enabled = True
		Me.ComPDA.Location = New System.Drawing.Point(300, 5)
		Me.ComPDA.Name = "ComPDA"
		Me.ComPDA.OcxState = CType(resources.GetObject("ComPDA.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ComPDA.Size = New System.Drawing.Size(38, 38)
		Me.ComPDA.TabIndex = 85
		'
		'Timer2
		'
		Me.Timer2.Interval = 2000
		'
		'lstTicket1
		'
		Me.lstTicket1.BackgroundColor = System.Drawing.Color.White
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.lstTicket1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.lstTicket1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.lstTicket1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCantidad1, Me.cConcepto1, Me.cPrecio1, Me.cDto1, Me.cPVP1, Me.cImporte1, Me.cCodArticulo1, Me.cCodAlmacen1, Me.cGrupoTallas1, Me.cTalla1, Me.cCodPrecio1, Me.cValorIVA1, Me.cValorRecargo1})
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.lstTicket1.DefaultCellStyle = DataGridViewCellStyle2
		Me.lstTicket1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstTicket1.Location = New System.Drawing.Point(0, 93)
		Me.lstTicket1.Name = "lstTicket1"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.lstTicket1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
		Me.lstTicket1.RowHeadersVisible = False
		Me.lstTicket1.Size = New System.Drawing.Size(1012, 311)
		Me.lstTicket1.TabIndex = 126
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.NavajoWhite
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.Label7)
		Me.Panel1.Controls.Add(Me.lbTotalFinal)
		Me.Panel1.Controls.Add(Me.txtDto)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Controls.Add(Me.lbTotalImporte)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(414, 50)
		Me.Panel1.TabIndex = 127
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
		Me.Label7.Location = New System.Drawing.Point(171, 13)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(50, 20)
		Me.Label7.TabIndex = 7
		Me.Label7.Text = "DTO:"
		'
		'lbTotalFinal
		'
		Me.lbTotalFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
		Me.lbTotalFinal.Location = New System.Drawing.Point(327, 13)
		Me.lbTotalFinal.Name = "lbTotalFinal"
		Me.lbTotalFinal.Size = New System.Drawing.Size(79, 20)
		Me.lbTotalFinal.TabIndex = 6
		Me.lbTotalFinal.Text = "00,00"
		Me.lbTotalFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtDto
		'
		Me.txtDto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDto.Location = New System.Drawing.Point(221, 10)
		Me.txtDto.Name = "txtDto"
		Me.txtDto.Size = New System.Drawing.Size(100, 26)
		Me.txtDto.TabIndex = 5
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
		Me.Label1.Location = New System.Drawing.Point(3, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(69, 20)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "TOTAL:"
		'
		'lbTotalImporte
		'
		Me.lbTotalImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
		Me.lbTotalImporte.Location = New System.Drawing.Point(71, 12)
		Me.lbTotalImporte.Name = "lbTotalImporte"
		Me.lbTotalImporte.Size = New System.Drawing.Size(80, 20)
		Me.lbTotalImporte.TabIndex = 3
		Me.lbTotalImporte.Text = "00,00"
		Me.lbTotalImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnCliente
		'
		Me.btnCliente.BackColor = System.Drawing.Color.Thistle
		Me.btnCliente.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCliente.ForeColor = System.Drawing.Color.Black
		Me.btnCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnCliente.Location = New System.Drawing.Point(0, 0)
		Me.btnCliente.Name = "btnCliente"
		Me.btnCliente.Size = New System.Drawing.Size(413, 50)
		Me.btnCliente.TabIndex = 128
		Me.btnCliente.Text = "CLIENTE:"
		Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnCliente.UseVisualStyleBackColor = False
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 3
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 0)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 404)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 1
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(1012, 312)
		Me.TableLayoutPanel1.TabIndex = 129
		'
		'Panel4
		'
		Me.Panel4.Controls.Add(Me.gbArticulo)
		Me.Panel4.Controls.Add(Me.gbUltimaVenta)
		Me.Panel4.Controls.Add(Me.btnVenta)
		Me.Panel4.Controls.Add(Me.Panel1)
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel4.Location = New System.Drawing.Point(595, 3)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(414, 306)
		Me.Panel4.TabIndex = 2
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.grOperaciones)
		Me.Panel2.Controls.Add(Me.btnCliente)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Location = New System.Drawing.Point(3, 3)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(413, 306)
		Me.Panel2.TabIndex = 0
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.GroupBox3)
		Me.Panel3.Controls.Add(Me.btnBuscarFac)
		Me.Panel3.Controls.Add(Me.btnFactura)
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel3.Location = New System.Drawing.Point(422, 3)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(167, 306)
		Me.Panel3.TabIndex = 1
		'
		'TableLayoutPanel2
		'
		Me.TableLayoutPanel2.ColumnCount = 3
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 352.0!))
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 238.0!))
		Me.TableLayoutPanel2.Controls.Add(Me.Panel7, 2, 0)
		Me.TableLayoutPanel2.Controls.Add(Me.Panel6, 1, 0)
		Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 0, 0)
		Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
		Me.TableLayoutPanel2.RowCount = 1
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel2.Size = New System.Drawing.Size(1012, 93)
		Me.TableLayoutPanel2.TabIndex = 130
		'
		'Panel7
		'
		Me.Panel7.Controls.Add(Me.btnBusqueda)
		Me.Panel7.Controls.Add(Me.btnSalir)
		Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel7.Location = New System.Drawing.Point(777, 3)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(232, 87)
		Me.Panel7.TabIndex = 2
		'
		'Panel6
		'
		Me.Panel6.Controls.Add(Me.ComVisor)
		Me.Panel6.Controls.Add(Me.lbFechaHora)
		Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel6.Location = New System.Drawing.Point(355, 3)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Size = New System.Drawing.Size(416, 87)
		Me.Panel6.TabIndex = 1
		'
		'Panel5
		'
		Me.Panel5.Controls.Add(Me.btnVendedor)
		Me.Panel5.Controls.Add(Me.Panel8)
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel5.Location = New System.Drawing.Point(3, 3)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(346, 87)
		Me.Panel5.TabIndex = 0
		'
		'Panel8
		'
		Me.Panel8.Controls.Add(Me.lbNTicket)
		Me.Panel8.Controls.Add(Me.btnAparcar)
		Me.Panel8.Controls.Add(Me.btnDesAparcar)
		Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel8.Location = New System.Drawing.Point(0, 33)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Size = New System.Drawing.Size(346, 54)
		Me.Panel8.TabIndex = 0
		'
		'tmrLimpiarA0
		'
		Me.tmrLimpiarA0.Interval = 1
		'
		'DataGridViewTextBoxColumn1
		'
		Me.DataGridViewTextBoxColumn1.HeaderText = "Cant."
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		'
		'DataGridViewTextBoxColumn2
		'
		Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.DataGridViewTextBoxColumn2.HeaderText = "Concepto"
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		'
		'DataGridViewTextBoxColumn3
		'
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
		Me.DataGridViewTextBoxColumn3.HeaderText = "Precio"
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.ReadOnly = True
		'
		'DataGridViewTextBoxColumn4
		'
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
		Me.DataGridViewTextBoxColumn4.HeaderText = "Dto."
		Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
		'
		'DataGridViewTextBoxColumn5
		'
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
		Me.DataGridViewTextBoxColumn5.HeaderText = "PVP"
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		'
		'DataGridViewTextBoxColumn6
		'
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
		Me.DataGridViewTextBoxColumn6.HeaderText = "Importe"
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		Me.DataGridViewTextBoxColumn6.ReadOnly = True
		'
		'DataGridViewTextBoxColumn7
		'
		Me.DataGridViewTextBoxColumn7.HeaderText = "CodArt"
		Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
		Me.DataGridViewTextBoxColumn7.ReadOnly = True
		Me.DataGridViewTextBoxColumn7.Visible = False
		'
		'DataGridViewTextBoxColumn8
		'
		Me.DataGridViewTextBoxColumn8.HeaderText = "CodAlm"
		Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
		Me.DataGridViewTextBoxColumn8.ReadOnly = True
		Me.DataGridViewTextBoxColumn8.Visible = False
		'
		'DataGridViewTextBoxColumn9
		'
		Me.DataGridViewTextBoxColumn9.HeaderText = "GrupoTalla"
		Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
		Me.DataGridViewTextBoxColumn9.Visible = False
		'
		'DataGridViewTextBoxColumn10
		'
		Me.DataGridViewTextBoxColumn10.HeaderText = "Talla"
		Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
		Me.DataGridViewTextBoxColumn10.Visible = False
		'
		'DataGridViewTextBoxColumn11
		'
		Me.DataGridViewTextBoxColumn11.HeaderText = "CodPrecio"
		Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
		Me.DataGridViewTextBoxColumn11.Visible = False
		'
		'DataGridViewTextBoxColumn12
		'
		Me.DataGridViewTextBoxColumn12.HeaderText = "ValorIVA"
		Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
		Me.DataGridViewTextBoxColumn12.Visible = False
		'
		'DataGridViewTextBoxColumn13
		'
		Me.DataGridViewTextBoxColumn13.HeaderText = "ValorRecargo"
		Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
		Me.DataGridViewTextBoxColumn13.Visible = False
		'
		'cCantidad1
		'
		Me.cCantidad1.HeaderText = "Cant."
		Me.cCantidad1.Name = "cCantidad1"
		'
		'cConcepto1
		'
		Me.cConcepto1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.cConcepto1.HeaderText = "Concepto"
		Me.cConcepto1.Name = "cConcepto1"
		'
		'cPrecio1
		'
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.cPrecio1.DefaultCellStyle = DataGridViewCellStyle8
		Me.cPrecio1.HeaderText = "Precio"
		Me.cPrecio1.Name = "cPrecio1"
		Me.cPrecio1.ReadOnly = True
		'
		'cDto1
		'
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.cDto1.DefaultCellStyle = DataGridViewCellStyle9
		Me.cDto1.HeaderText = "Dto."
		Me.cDto1.Name = "cDto1"
		'
		'cPVP1
		'
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.cPVP1.DefaultCellStyle = DataGridViewCellStyle10
		Me.cPVP1.HeaderText = "PVP"
		Me.cPVP1.Name = "cPVP1"
		'
		'cImporte1
		'
		DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.cImporte1.DefaultCellStyle = DataGridViewCellStyle11
		Me.cImporte1.HeaderText = "Importe"
		Me.cImporte1.Name = "cImporte1"
		Me.cImporte1.ReadOnly = True
		'
		'cCodArticulo1
		'
		Me.cCodArticulo1.HeaderText = "CodArt"
		Me.cCodArticulo1.Name = "cCodArticulo1"
		Me.cCodArticulo1.ReadOnly = True
		Me.cCodArticulo1.Visible = False
		'
		'cCodAlmacen1
		'
		Me.cCodAlmacen1.HeaderText = "CodAlm"
		Me.cCodAlmacen1.Name = "cCodAlmacen1"
		Me.cCodAlmacen1.ReadOnly = True
		Me.cCodAlmacen1.Visible = False
		'
		'cGrupoTallas1
		'
		Me.cGrupoTallas1.HeaderText = "GrupoTalla"
		Me.cGrupoTallas1.Name = "cGrupoTallas1"
		Me.cGrupoTallas1.Visible = False
		'
		'cTalla1
		'
		Me.cTalla1.HeaderText = "Talla"
		Me.cTalla1.Name = "cTalla1"
		Me.cTalla1.Visible = False
		'
		'cCodPrecio1
		'
		Me.cCodPrecio1.HeaderText = "CodPrecio"
		Me.cCodPrecio1.Name = "cCodPrecio1"
		Me.cCodPrecio1.Visible = False
		'
		'cValorIVA1
		'
		Me.cValorIVA1.HeaderText = "ValorIVA"
		Me.cValorIVA1.Name = "cValorIVA1"
		Me.cValorIVA1.Visible = False
		'
		'cValorRecargo1
		'
		Me.cValorRecargo1.HeaderText = "ValorRecargo"
		Me.cValorRecargo1.Name = "cValorRecargo1"
		Me.cValorRecargo1.Visible = False
		'
		'ComVisor
		'
		Me.ComVisor.Enabled = True
		Me.ComVisor.Location = New System.Drawing.Point(10, 9)
		Me.ComVisor.Name = "ComVisor"
		Me.ComVisor.OcxState = CType(resources.GetObject("ComVisor.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ComVisor.Size = New System.Drawing.Size(38, 38)
		Me.ComVisor.TabIndex = 39
		'
		'frmTPV
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.Navy
		Me.ClientSize = New System.Drawing.Size(1012, 716)
		Me.Controls.Add(Me.lstTicket1)
		Me.Controls.Add(Me.TableLayoutPanel2)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.Controls.Add(Me.ComPDA)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Name = "frmTPV"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "TERMINAL DE TPV"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.grOperaciones.ResumeLayout(False)
		Me.FlowLayoutPanel1.ResumeLayout(False)
		Me.gbArticulo.ResumeLayout(False)
		Me.gbArticulo.PerformLayout()
		CType(Me.Tabla, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelTallas.ResumeLayout(False)
		Me.PanelTalla.ResumeLayout(False)
		Me.gbUltimaVenta.ResumeLayout(False)
		Me.gbUltimaVenta.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.ComPDA, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lstTicket1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.Panel4.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.TableLayoutPanel2.ResumeLayout(False)
		Me.Panel7.ResumeLayout(False)
		Me.Panel6.ResumeLayout(False)
		Me.Panel5.ResumeLayout(False)
		Me.Panel8.ResumeLayout(False)
		CType(Me.ComVisor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
