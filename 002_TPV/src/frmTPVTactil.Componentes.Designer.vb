<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPVTactil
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPVTactil))
        Me.Impresoras = New System.Windows.Forms.PrintDialog
        Me.btnDesAparcar = New System.Windows.Forms.Button
        Me.tEsperaVisor = New System.Windows.Forms.Timer(Me.components)
        Me.lbNTicket = New System.Windows.Forms.Label
        Me.tEsperaTabla = New System.Windows.Forms.Timer(Me.components)
        Me.lbFechaHora = New System.Windows.Forms.Label
        Me.btnAparcar = New System.Windows.Forms.Button
        Me.ImgFamilias = New System.Windows.Forms.ImageList(Me.components)
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.lstCantidad = New System.Windows.Forms.ColumnHeader
        Me.lstConcepto = New System.Windows.Forms.ColumnHeader
        Me.lstPrecio = New System.Windows.Forms.ColumnHeader
        Me.lstImporte = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cCodAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cCodPrecio = New System.Windows.Forms.ColumnHeader
        Me.cValorIva = New System.Windows.Forms.ColumnHeader
        Me.ActCambios = New System.Windows.Forms.Timer(Me.components)
        Me.btnVenta = New System.Windows.Forms.Button
        Me.btnVendedor = New System.Windows.Forms.Button
        Me.btnProdDetras = New System.Windows.Forms.Button
        Me.btnProdDelante = New System.Windows.Forms.Button
        Me.btnFamDetras = New System.Windows.Forms.Button
        Me.btnFamDelante = New System.Windows.Forms.Button
        Me.lblProducto = New System.Windows.Forms.Label
        Me.PanelArticulos = New System.Windows.Forms.Panel
        Me.btnArt01 = New System.Windows.Forms.Button
        Me.btnArt02 = New System.Windows.Forms.Button
        Me.btnArt03 = New System.Windows.Forms.Button
        Me.btnArt04 = New System.Windows.Forms.Button
        Me.btnArt05 = New System.Windows.Forms.Button
        Me.btnArt06 = New System.Windows.Forms.Button
        Me.btnArt07 = New System.Windows.Forms.Button
        Me.btnArt08 = New System.Windows.Forms.Button
        Me.btnArt09 = New System.Windows.Forms.Button
        Me.btnArt10 = New System.Windows.Forms.Button
        Me.btnArt11 = New System.Windows.Forms.Button
        Me.btnArt12 = New System.Windows.Forms.Button
        Me.btnArt13 = New System.Windows.Forms.Button
        Me.btnArt14 = New System.Windows.Forms.Button
        Me.btnArt15 = New System.Windows.Forms.Button
        Me.btnArt16 = New System.Windows.Forms.Button
        Me.btnArt17 = New System.Windows.Forms.Button
        Me.btnArt18 = New System.Windows.Forms.Button
        Me.btnArt19 = New System.Windows.Forms.Button
        Me.btnArt20 = New System.Windows.Forms.Button
        Me.btnArt21 = New System.Windows.Forms.Button
        Me.btnArt22 = New System.Windows.Forms.Button
        Me.btnArt23 = New System.Windows.Forms.Button
        Me.btnArt24 = New System.Windows.Forms.Button
        Me.btnArt25 = New System.Windows.Forms.Button
        Me.btnArt26 = New System.Windows.Forms.Button
        Me.btnArt27 = New System.Windows.Forms.Button
        Me.btnArt28 = New System.Windows.Forms.Button
        Me.gbFamilias = New System.Windows.Forms.GroupBox
        Me.PanelFamMarc = New System.Windows.Forms.Panel
        Me.btnMarcFam01 = New System.Windows.Forms.Button
        Me.btnMarcFam02 = New System.Windows.Forms.Button
        Me.btnMarcFam03 = New System.Windows.Forms.Button
        Me.btnMarcFam04 = New System.Windows.Forms.Button
        Me.btnMarcFam05 = New System.Windows.Forms.Button
        Me.btnMarcFam06 = New System.Windows.Forms.Button
        Me.btnMarcFam07 = New System.Windows.Forms.Button
        Me.btnMarcFam08 = New System.Windows.Forms.Button
        Me.btnMarcFam09 = New System.Windows.Forms.Button
        Me.btnMarcFam10 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCantidad = New System.Windows.Forms.Label
        Me.btn1 = New System.Windows.Forms.Button
        Me.btnSup = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn0 = New System.Windows.Forms.Button
        Me.btnSigno = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.grOperaciones = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnNoCobrar = New System.Windows.Forms.Button
        Me.btnCanVenta = New System.Windows.Forms.Button
        Me.btnConManual = New System.Windows.Forms.Button
        Me.btnAcciones = New System.Windows.Forms.Button
        Me.btnHistorial = New System.Windows.Forms.Button
        Me.btnAgenda = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.lbProductos = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBuscarCodigo = New System.Windows.Forms.TextBox
        Me.btnPropiedades = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnMarcFam = New System.Windows.Forms.Button
        Me.btnBusqueda = New System.Windows.Forms.Button
        Me.btnBuscarFac = New System.Windows.Forms.Button
        Me.btnFactura = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCliente = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ComVisor = New AxMSCommLib.AxMSComm
        Me.pFactura = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnComa = New System.Windows.Forms.Button
        Me.PanelArticulos.SuspendLayout()
        Me.gbFamilias.SuspendLayout()
        Me.PanelFamMarc.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grOperaciones.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.ComVisor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pFactura.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btnDesAparcar.Location = New System.Drawing.Point(371, 0)
        Me.btnDesAparcar.Name = "btnDesAparcar"
        Me.btnDesAparcar.Size = New System.Drawing.Size(128, 54)
        Me.btnDesAparcar.TabIndex = 107
        Me.btnDesAparcar.Text = "&RECUPERAR (Alt+R)"
        Me.btnDesAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDesAparcar.UseVisualStyleBackColor = False
        '
        'tEsperaVisor
        '
        Me.tEsperaVisor.Enabled = True
        Me.tEsperaVisor.Interval = 10000
        '
        'lbNTicket
        '
        Me.lbNTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbNTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbNTicket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbNTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNTicket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbNTicket.Location = New System.Drawing.Point(0, 0)
        Me.lbNTicket.Name = "lbNTicket"
        Me.lbNTicket.Size = New System.Drawing.Size(265, 54)
        Me.lbNTicket.TabIndex = 94
        Me.lbNTicket.Text = "VENTA Nº:"
        '
        'tEsperaTabla
        '
        Me.tEsperaTabla.Enabled = True
        Me.tEsperaTabla.Interval = 250
        '
        'lbFechaHora
        '
        Me.lbFechaHora.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbFechaHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaHora.ForeColor = System.Drawing.Color.White
        Me.lbFechaHora.Location = New System.Drawing.Point(0, 0)
        Me.lbFechaHora.Name = "lbFechaHora"
        Me.lbFechaHora.Size = New System.Drawing.Size(501, 25)
        Me.lbFechaHora.TabIndex = 95
        Me.lbFechaHora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnAparcar.Location = New System.Drawing.Point(265, 0)
        Me.btnAparcar.Name = "btnAparcar"
        Me.btnAparcar.Size = New System.Drawing.Size(106, 54)
        Me.btnAparcar.TabIndex = 106
        Me.btnAparcar.Text = "&APARCAR (Alt+A)"
        Me.btnAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAparcar.UseVisualStyleBackColor = False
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
        'lstTicket
        '
        Me.lstTicket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstCantidad, Me.lstConcepto, Me.lstPrecio, Me.lstImporte, Me.cCodArticulo, Me.cCodAlmacen, Me.cGrupoTallas, Me.cTalla, Me.cCodPrecio, Me.cValorIva})
        Me.lstTicket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTicket.ForeColor = System.Drawing.Color.Navy
        Me.lstTicket.FullRowSelect = True
        Me.lstTicket.GridLines = True
        Me.lstTicket.Location = New System.Drawing.Point(0, 86)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.ShowItemToolTips = True
        Me.lstTicket.Size = New System.Drawing.Size(499, 224)
        Me.lstTicket.TabIndex = 87
        Me.lstTicket.UseCompatibleStateImageBehavior = False
        Me.lstTicket.View = System.Windows.Forms.View.Details
        '
        'lstCantidad
        '
        Me.lstCantidad.Text = "Cant."
        Me.lstCantidad.Width = 50
        '
        'lstConcepto
        '
        Me.lstConcepto.Text = "Concepto"
        Me.lstConcepto.Width = 224
        '
        'lstPrecio
        '
        Me.lstPrecio.Text = "Precio"
        Me.lstPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstPrecio.Width = 59
        '
        'lstImporte
        '
        Me.lstImporte.Text = "Importe"
        Me.lstImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstImporte.Width = 67
        '
        'cCodArticulo
        '
        Me.cCodArticulo.Text = "0"
        Me.cCodArticulo.Width = 0
        '
        'cCodAlmacen
        '
        Me.cCodAlmacen.Text = "0"
        Me.cCodAlmacen.Width = 0
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "0"
        Me.cGrupoTallas.Width = 0
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'cCodPrecio
        '
        Me.cCodPrecio.Text = "CodPrecio"
        Me.cCodPrecio.Width = 0
        '
        'cValorIva
        '
        Me.cValorIva.Text = "ValorIva"
        Me.cValorIva.Width = 0
        '
        'ActCambios
        '
        Me.ActCambios.Enabled = True
        Me.ActCambios.Interval = 5000
        '
        'btnVenta
        '
        Me.btnVenta.BackColor = System.Drawing.Color.Maroon
        Me.btnVenta.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnVenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVenta.ForeColor = System.Drawing.Color.White
        Me.btnVenta.Image = CType(resources.GetObject("btnVenta.Image"), System.Drawing.Image)
        Me.btnVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVenta.Location = New System.Drawing.Point(0, 310)
        Me.btnVenta.Name = "btnVenta"
        Me.btnVenta.Size = New System.Drawing.Size(499, 38)
        Me.btnVenta.TabIndex = 89
        Me.btnVenta.Text = "    HACER VENTA (F5)      TOTAL: 00,00 "
        Me.btnVenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVenta.UseVisualStyleBackColor = False
        '
        'btnVendedor
        '
        Me.btnVendedor.BackColor = System.Drawing.Color.White
        Me.btnVendedor.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVendedor.ForeColor = System.Drawing.Color.Navy
        Me.btnVendedor.Image = CType(resources.GetObject("btnVendedor.Image"), System.Drawing.Image)
        Me.btnVendedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.Location = New System.Drawing.Point(0, 0)
        Me.btnVendedor.Name = "btnVendedor"
        Me.btnVendedor.Size = New System.Drawing.Size(499, 32)
        Me.btnVendedor.TabIndex = 88
        Me.btnVendedor.Text = "   VENDEDOR(F1): 01-Vendedor"
        Me.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.UseVisualStyleBackColor = False
        '
        'btnProdDetras
        '
        Me.btnProdDetras.BackColor = System.Drawing.Color.White
        Me.btnProdDetras.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnProdDetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProdDetras.ForeColor = System.Drawing.Color.White
        Me.btnProdDetras.Image = CType(resources.GetObject("btnProdDetras.Image"), System.Drawing.Image)
        Me.btnProdDetras.Location = New System.Drawing.Point(501, 0)
        Me.btnProdDetras.Name = "btnProdDetras"
        Me.btnProdDetras.Size = New System.Drawing.Size(57, 61)
        Me.btnProdDetras.TabIndex = 120
        Me.btnProdDetras.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdDetras.UseVisualStyleBackColor = False
        '
        'btnProdDelante
        '
        Me.btnProdDelante.BackColor = System.Drawing.Color.White
        Me.btnProdDelante.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnProdDelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProdDelante.ForeColor = System.Drawing.Color.White
        Me.btnProdDelante.Image = CType(resources.GetObject("btnProdDelante.Image"), System.Drawing.Image)
        Me.btnProdDelante.Location = New System.Drawing.Point(558, 0)
        Me.btnProdDelante.Name = "btnProdDelante"
        Me.btnProdDelante.Size = New System.Drawing.Size(57, 61)
        Me.btnProdDelante.TabIndex = 119
        Me.btnProdDelante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdDelante.UseVisualStyleBackColor = False
        '
        'btnFamDetras
        '
        Me.btnFamDetras.BackColor = System.Drawing.Color.White
        Me.btnFamDetras.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFamDetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamDetras.ForeColor = System.Drawing.Color.White
        Me.btnFamDetras.Image = CType(resources.GetObject("btnFamDetras.Image"), System.Drawing.Image)
        Me.btnFamDetras.Location = New System.Drawing.Point(321, 0)
        Me.btnFamDetras.Name = "btnFamDetras"
        Me.btnFamDetras.Size = New System.Drawing.Size(57, 31)
        Me.btnFamDetras.TabIndex = 118
        Me.btnFamDetras.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFamDetras.UseVisualStyleBackColor = False
        '
        'btnFamDelante
        '
        Me.btnFamDelante.BackColor = System.Drawing.Color.White
        Me.btnFamDelante.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFamDelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamDelante.ForeColor = System.Drawing.Color.White
        Me.btnFamDelante.Image = CType(resources.GetObject("btnFamDelante.Image"), System.Drawing.Image)
        Me.btnFamDelante.Location = New System.Drawing.Point(378, 0)
        Me.btnFamDelante.Name = "btnFamDelante"
        Me.btnFamDelante.Size = New System.Drawing.Size(57, 31)
        Me.btnFamDelante.TabIndex = 117
        Me.btnFamDelante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFamDelante.UseVisualStyleBackColor = False
        '
        'lblProducto
        '
        Me.lblProducto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.ForeColor = System.Drawing.Color.White
        Me.lblProducto.Location = New System.Drawing.Point(0, 0)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(321, 31)
        Me.lblProducto.TabIndex = 116
        '
        'PanelArticulos
        '
        Me.PanelArticulos.BackColor = System.Drawing.Color.White
        Me.PanelArticulos.Controls.Add(Me.btnArt01)
        Me.PanelArticulos.Controls.Add(Me.btnArt02)
        Me.PanelArticulos.Controls.Add(Me.btnArt03)
        Me.PanelArticulos.Controls.Add(Me.btnArt04)
        Me.PanelArticulos.Controls.Add(Me.btnArt05)
        Me.PanelArticulos.Controls.Add(Me.btnArt06)
        Me.PanelArticulos.Controls.Add(Me.btnArt07)
        Me.PanelArticulos.Controls.Add(Me.btnArt08)
        Me.PanelArticulos.Controls.Add(Me.btnArt09)
        Me.PanelArticulos.Controls.Add(Me.btnArt10)
        Me.PanelArticulos.Controls.Add(Me.btnArt11)
        Me.PanelArticulos.Controls.Add(Me.btnArt12)
        Me.PanelArticulos.Controls.Add(Me.btnArt13)
        Me.PanelArticulos.Controls.Add(Me.btnArt14)
        Me.PanelArticulos.Controls.Add(Me.btnArt15)
        Me.PanelArticulos.Controls.Add(Me.btnArt16)
        Me.PanelArticulos.Controls.Add(Me.btnArt17)
        Me.PanelArticulos.Controls.Add(Me.btnArt18)
        Me.PanelArticulos.Controls.Add(Me.btnArt19)
        Me.PanelArticulos.Controls.Add(Me.btnArt20)
        Me.PanelArticulos.Controls.Add(Me.btnArt21)
        Me.PanelArticulos.Controls.Add(Me.btnArt22)
        Me.PanelArticulos.Controls.Add(Me.btnArt23)
        Me.PanelArticulos.Controls.Add(Me.btnArt24)
        Me.PanelArticulos.Controls.Add(Me.btnArt25)
        Me.PanelArticulos.Controls.Add(Me.btnArt26)
        Me.PanelArticulos.Controls.Add(Me.btnArt27)
        Me.PanelArticulos.Controls.Add(Me.btnArt28)
        Me.PanelArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelArticulos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelArticulos.Location = New System.Drawing.Point(0, 61)
        Me.PanelArticulos.Name = "PanelArticulos"
        Me.PanelArticulos.Size = New System.Drawing.Size(615, 402)
        Me.PanelArticulos.TabIndex = 115
        '
        'btnArt01
        '
        Me.btnArt01.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt01.Location = New System.Drawing.Point(3, 2)
        Me.btnArt01.Name = "btnArt01"
        Me.btnArt01.Size = New System.Drawing.Size(87, 98)
        Me.btnArt01.TabIndex = 0
        Me.btnArt01.Text = "Button1"
        '
        'btnArt02
        '
        Me.btnArt02.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt02.Location = New System.Drawing.Point(90, 2)
        Me.btnArt02.Name = "btnArt02"
        Me.btnArt02.Size = New System.Drawing.Size(87, 98)
        Me.btnArt02.TabIndex = 1
        Me.btnArt02.Text = "Button2"
        '
        'btnArt03
        '
        Me.btnArt03.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt03.Location = New System.Drawing.Point(177, 2)
        Me.btnArt03.Name = "btnArt03"
        Me.btnArt03.Size = New System.Drawing.Size(87, 98)
        Me.btnArt03.TabIndex = 2
        Me.btnArt03.Text = "Button3"
        '
        'btnArt04
        '
        Me.btnArt04.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt04.Location = New System.Drawing.Point(264, 2)
        Me.btnArt04.Name = "btnArt04"
        Me.btnArt04.Size = New System.Drawing.Size(87, 98)
        Me.btnArt04.TabIndex = 3
        Me.btnArt04.Text = "Button4"
        '
        'btnArt05
        '
        Me.btnArt05.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt05.Location = New System.Drawing.Point(351, 2)
        Me.btnArt05.Name = "btnArt05"
        Me.btnArt05.Size = New System.Drawing.Size(87, 98)
        Me.btnArt05.TabIndex = 4
        Me.btnArt05.Text = "Button5"
        '
        'btnArt06
        '
        Me.btnArt06.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt06.Location = New System.Drawing.Point(438, 2)
        Me.btnArt06.Name = "btnArt06"
        Me.btnArt06.Size = New System.Drawing.Size(87, 98)
        Me.btnArt06.TabIndex = 5
        Me.btnArt06.Text = "Button6"
        '
        'btnArt07
        '
        Me.btnArt07.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt07.Location = New System.Drawing.Point(525, 2)
        Me.btnArt07.Name = "btnArt07"
        Me.btnArt07.Size = New System.Drawing.Size(87, 98)
        Me.btnArt07.TabIndex = 6
        Me.btnArt07.Text = "Button7"
        '
        'btnArt08
        '
        Me.btnArt08.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt08.Location = New System.Drawing.Point(3, 101)
        Me.btnArt08.Name = "btnArt08"
        Me.btnArt08.Size = New System.Drawing.Size(87, 98)
        Me.btnArt08.TabIndex = 7
        Me.btnArt08.Text = "Button8"
        '
        'btnArt09
        '
        Me.btnArt09.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt09.Location = New System.Drawing.Point(90, 101)
        Me.btnArt09.Name = "btnArt09"
        Me.btnArt09.Size = New System.Drawing.Size(87, 98)
        Me.btnArt09.TabIndex = 8
        Me.btnArt09.Text = "Button9"
        '
        'btnArt10
        '
        Me.btnArt10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt10.Location = New System.Drawing.Point(177, 101)
        Me.btnArt10.Name = "btnArt10"
        Me.btnArt10.Size = New System.Drawing.Size(87, 98)
        Me.btnArt10.TabIndex = 9
        Me.btnArt10.Text = "Button10"
        '
        'btnArt11
        '
        Me.btnArt11.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt11.Location = New System.Drawing.Point(264, 101)
        Me.btnArt11.Name = "btnArt11"
        Me.btnArt11.Size = New System.Drawing.Size(87, 98)
        Me.btnArt11.TabIndex = 10
        Me.btnArt11.Text = "Button11"
        '
        'btnArt12
        '
        Me.btnArt12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt12.Location = New System.Drawing.Point(351, 101)
        Me.btnArt12.Name = "btnArt12"
        Me.btnArt12.Size = New System.Drawing.Size(87, 98)
        Me.btnArt12.TabIndex = 11
        Me.btnArt12.Text = "Button12"
        '
        'btnArt13
        '
        Me.btnArt13.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt13.Location = New System.Drawing.Point(438, 101)
        Me.btnArt13.Name = "btnArt13"
        Me.btnArt13.Size = New System.Drawing.Size(87, 98)
        Me.btnArt13.TabIndex = 12
        Me.btnArt13.Text = "Button13"
        '
        'btnArt14
        '
        Me.btnArt14.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt14.Location = New System.Drawing.Point(525, 101)
        Me.btnArt14.Name = "btnArt14"
        Me.btnArt14.Size = New System.Drawing.Size(87, 98)
        Me.btnArt14.TabIndex = 13
        Me.btnArt14.Text = "Button14"
        '
        'btnArt15
        '
        Me.btnArt15.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt15.Location = New System.Drawing.Point(3, 200)
        Me.btnArt15.Name = "btnArt15"
        Me.btnArt15.Size = New System.Drawing.Size(87, 98)
        Me.btnArt15.TabIndex = 14
        Me.btnArt15.Text = "Button15"
        '
        'btnArt16
        '
        Me.btnArt16.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt16.Location = New System.Drawing.Point(90, 200)
        Me.btnArt16.Name = "btnArt16"
        Me.btnArt16.Size = New System.Drawing.Size(87, 98)
        Me.btnArt16.TabIndex = 15
        Me.btnArt16.Text = "Button16"
        '
        'btnArt17
        '
        Me.btnArt17.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt17.Location = New System.Drawing.Point(177, 200)
        Me.btnArt17.Name = "btnArt17"
        Me.btnArt17.Size = New System.Drawing.Size(87, 98)
        Me.btnArt17.TabIndex = 16
        Me.btnArt17.Text = "Button17"
        '
        'btnArt18
        '
        Me.btnArt18.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt18.Location = New System.Drawing.Point(264, 200)
        Me.btnArt18.Name = "btnArt18"
        Me.btnArt18.Size = New System.Drawing.Size(87, 98)
        Me.btnArt18.TabIndex = 17
        Me.btnArt18.Text = "Button18"
        '
        'btnArt19
        '
        Me.btnArt19.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt19.Location = New System.Drawing.Point(351, 200)
        Me.btnArt19.Name = "btnArt19"
        Me.btnArt19.Size = New System.Drawing.Size(87, 98)
        Me.btnArt19.TabIndex = 18
        Me.btnArt19.Text = "Button19"
        '
        'btnArt20
        '
        Me.btnArt20.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt20.Location = New System.Drawing.Point(438, 200)
        Me.btnArt20.Name = "btnArt20"
        Me.btnArt20.Size = New System.Drawing.Size(87, 98)
        Me.btnArt20.TabIndex = 19
        Me.btnArt20.Text = "Button20"
        '
        'btnArt21
        '
        Me.btnArt21.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt21.Location = New System.Drawing.Point(525, 200)
        Me.btnArt21.Name = "btnArt21"
        Me.btnArt21.Size = New System.Drawing.Size(87, 98)
        Me.btnArt21.TabIndex = 20
        Me.btnArt21.Text = "Button21"
        '
        'btnArt22
        '
        Me.btnArt22.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt22.Location = New System.Drawing.Point(3, 299)
        Me.btnArt22.Name = "btnArt22"
        Me.btnArt22.Size = New System.Drawing.Size(87, 98)
        Me.btnArt22.TabIndex = 21
        Me.btnArt22.Text = "Button22"
        '
        'btnArt23
        '
        Me.btnArt23.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt23.Location = New System.Drawing.Point(90, 299)
        Me.btnArt23.Name = "btnArt23"
        Me.btnArt23.Size = New System.Drawing.Size(87, 98)
        Me.btnArt23.TabIndex = 22
        Me.btnArt23.Text = "Button23"
        '
        'btnArt24
        '
        Me.btnArt24.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt24.Location = New System.Drawing.Point(177, 299)
        Me.btnArt24.Name = "btnArt24"
        Me.btnArt24.Size = New System.Drawing.Size(87, 98)
        Me.btnArt24.TabIndex = 23
        Me.btnArt24.Text = "Button24"
        '
        'btnArt25
        '
        Me.btnArt25.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt25.Location = New System.Drawing.Point(264, 299)
        Me.btnArt25.Name = "btnArt25"
        Me.btnArt25.Size = New System.Drawing.Size(87, 98)
        Me.btnArt25.TabIndex = 24
        Me.btnArt25.Text = "Button25"
        '
        'btnArt26
        '
        Me.btnArt26.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt26.Location = New System.Drawing.Point(351, 299)
        Me.btnArt26.Name = "btnArt26"
        Me.btnArt26.Size = New System.Drawing.Size(87, 98)
        Me.btnArt26.TabIndex = 25
        Me.btnArt26.Text = "Button26"
        '
        'btnArt27
        '
        Me.btnArt27.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt27.Location = New System.Drawing.Point(438, 299)
        Me.btnArt27.Name = "btnArt27"
        Me.btnArt27.Size = New System.Drawing.Size(87, 98)
        Me.btnArt27.TabIndex = 26
        Me.btnArt27.Text = "Button27"
        '
        'btnArt28
        '
        Me.btnArt28.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt28.Location = New System.Drawing.Point(525, 299)
        Me.btnArt28.Name = "btnArt28"
        Me.btnArt28.Size = New System.Drawing.Size(87, 98)
        Me.btnArt28.TabIndex = 27
        Me.btnArt28.Text = "Button28"
        '
        'gbFamilias
        '
        Me.gbFamilias.Controls.Add(Me.PanelFamMarc)
        Me.gbFamilias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbFamilias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFamilias.ForeColor = System.Drawing.Color.White
        Me.gbFamilias.Location = New System.Drawing.Point(0, 31)
        Me.gbFamilias.Name = "gbFamilias"
        Me.gbFamilias.Size = New System.Drawing.Size(435, 239)
        Me.gbFamilias.TabIndex = 114
        Me.gbFamilias.TabStop = False
        Me.gbFamilias.Text = "FAMILIAS"
        '
        'PanelFamMarc
        '
        Me.PanelFamMarc.BackColor = System.Drawing.Color.White
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam01)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam02)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam03)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam04)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam05)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam06)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam07)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam08)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam09)
        Me.PanelFamMarc.Controls.Add(Me.btnMarcFam10)
        Me.PanelFamMarc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelFamMarc.ForeColor = System.Drawing.Color.Black
        Me.PanelFamMarc.Location = New System.Drawing.Point(6, 24)
        Me.PanelFamMarc.Name = "PanelFamMarc"
        Me.PanelFamMarc.Size = New System.Drawing.Size(414, 201)
        Me.PanelFamMarc.TabIndex = 1
        '
        'btnMarcFam01
        '
        Me.btnMarcFam01.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam01.Location = New System.Drawing.Point(3, 3)
        Me.btnMarcFam01.Name = "btnMarcFam01"
        Me.btnMarcFam01.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam01.TabIndex = 0
        Me.btnMarcFam01.Text = "Button1"
        '
        'btnMarcFam02
        '
        Me.btnMarcFam02.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam02.Location = New System.Drawing.Point(85, 3)
        Me.btnMarcFam02.Name = "btnMarcFam02"
        Me.btnMarcFam02.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam02.TabIndex = 1
        Me.btnMarcFam02.Text = "Button2"
        '
        'btnMarcFam03
        '
        Me.btnMarcFam03.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam03.Location = New System.Drawing.Point(167, 3)
        Me.btnMarcFam03.Name = "btnMarcFam03"
        Me.btnMarcFam03.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam03.TabIndex = 2
        Me.btnMarcFam03.Text = "Button3"
        '
        'btnMarcFam04
        '
        Me.btnMarcFam04.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam04.Location = New System.Drawing.Point(249, 3)
        Me.btnMarcFam04.Name = "btnMarcFam04"
        Me.btnMarcFam04.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam04.TabIndex = 3
        Me.btnMarcFam04.Text = "Button4"
        '
        'btnMarcFam05
        '
        Me.btnMarcFam05.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam05.Location = New System.Drawing.Point(331, 3)
        Me.btnMarcFam05.Name = "btnMarcFam05"
        Me.btnMarcFam05.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam05.TabIndex = 4
        Me.btnMarcFam05.Text = "Button5"
        '
        'btnMarcFam06
        '
        Me.btnMarcFam06.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam06.Location = New System.Drawing.Point(3, 102)
        Me.btnMarcFam06.Name = "btnMarcFam06"
        Me.btnMarcFam06.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam06.TabIndex = 5
        Me.btnMarcFam06.Text = "Button6"
        '
        'btnMarcFam07
        '
        Me.btnMarcFam07.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam07.Location = New System.Drawing.Point(85, 102)
        Me.btnMarcFam07.Name = "btnMarcFam07"
        Me.btnMarcFam07.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam07.TabIndex = 6
        Me.btnMarcFam07.Text = "Button7"
        '
        'btnMarcFam08
        '
        Me.btnMarcFam08.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam08.Location = New System.Drawing.Point(167, 102)
        Me.btnMarcFam08.Name = "btnMarcFam08"
        Me.btnMarcFam08.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam08.TabIndex = 7
        Me.btnMarcFam08.Text = "Button8"
        '
        'btnMarcFam09
        '
        Me.btnMarcFam09.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam09.Location = New System.Drawing.Point(249, 102)
        Me.btnMarcFam09.Name = "btnMarcFam09"
        Me.btnMarcFam09.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam09.TabIndex = 8
        Me.btnMarcFam09.Text = "Button9"
        '
        'btnMarcFam10
        '
        Me.btnMarcFam10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam10.Location = New System.Drawing.Point(331, 102)
        Me.btnMarcFam10.Name = "btnMarcFam10"
        Me.btnMarcFam10.Size = New System.Drawing.Size(81, 98)
        Me.btnMarcFam10.TabIndex = 9
        Me.btnMarcFam10.Text = "Button10"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Silver
        Me.GroupBox1.Controls.Add(Me.btnComa)
        Me.GroupBox1.Controls.Add(Me.txtCantidad)
        Me.GroupBox1.Controls.Add(Me.btn1)
        Me.GroupBox1.Controls.Add(Me.btnSup)
        Me.GroupBox1.Controls.Add(Me.btn5)
        Me.GroupBox1.Controls.Add(Me.btn0)
        Me.GroupBox1.Controls.Add(Me.btnSigno)
        Me.GroupBox1.Controls.Add(Me.btn7)
        Me.GroupBox1.Controls.Add(Me.btn8)
        Me.GroupBox1.Controls.Add(Me.btn9)
        Me.GroupBox1.Controls.Add(Me.btn2)
        Me.GroupBox1.Controls.Add(Me.btn3)
        Me.GroupBox1.Controls.Add(Me.btn6)
        Me.GroupBox1.Controls.Add(Me.btn4)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(180, 270)
        Me.GroupBox1.TabIndex = 112
        Me.GroupBox1.TabStop = False
        '
        'txtCantidad
        '
        Me.txtCantidad.BackColor = System.Drawing.Color.Black
        Me.txtCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.ForeColor = System.Drawing.Color.White
        Me.txtCantidad.Location = New System.Drawing.Point(6, 12)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(159, 30)
        Me.txtCantidad.TabIndex = 13
        Me.txtCantidad.Text = "1"
        Me.txtCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.White
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(6, 133)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(54, 45)
        Me.btn1.TabIndex = 11
        Me.btn1.Text = "&1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'btnSup
        '
        Me.btnSup.BackColor = System.Drawing.Color.White
        Me.btnSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSup.Location = New System.Drawing.Point(6, 177)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(54, 45)
        Me.btnSup.TabIndex = 10
        Me.btnSup.Text = "&Sup"
        Me.btnSup.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(63, 89)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(54, 45)
        Me.btn5.TabIndex = 9
        Me.btn5.Text = "&5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.White
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(63, 177)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(54, 45)
        Me.btn0.TabIndex = 8
        Me.btn0.Text = "&0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btnSigno
        '
        Me.btnSigno.BackColor = System.Drawing.Color.White
        Me.btnSigno.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSigno.Location = New System.Drawing.Point(120, 177)
        Me.btnSigno.Name = "btnSigno"
        Me.btnSigno.Size = New System.Drawing.Size(54, 45)
        Me.btnSigno.TabIndex = 7
        Me.btnSigno.Text = "-"
        Me.btnSigno.UseVisualStyleBackColor = False
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.White
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(6, 45)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(54, 45)
        Me.btn7.TabIndex = 6
        Me.btn7.Text = "&7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.White
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(63, 45)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(54, 45)
        Me.btn8.TabIndex = 5
        Me.btn8.Text = "&8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.White
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(120, 45)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(54, 45)
        Me.btn9.TabIndex = 4
        Me.btn9.Text = "&9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.White
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(63, 133)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(54, 45)
        Me.btn2.TabIndex = 3
        Me.btn2.Text = "&2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.White
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(120, 133)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(54, 45)
        Me.btn3.TabIndex = 2
        Me.btn3.Text = "&3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.White
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(120, 89)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(54, 45)
        Me.btn6.TabIndex = 1
        Me.btn6.Text = "&6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.White
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(6, 89)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(54, 45)
        Me.btn4.TabIndex = 0
        Me.btn4.Text = "&4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'grOperaciones
        '
        Me.grOperaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grOperaciones.Controls.Add(Me.FlowLayoutPanel1)
        Me.grOperaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grOperaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grOperaciones.Location = New System.Drawing.Point(0, 0)
        Me.grOperaciones.Name = "grOperaciones"
        Me.grOperaciones.Size = New System.Drawing.Size(301, 300)
        Me.grOperaciones.TabIndex = 110
        Me.grOperaciones.TabStop = False
        Me.grOperaciones.Text = "OPERACIONES TICKET"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnQuitar)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnNoCobrar)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCanVenta)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnConManual)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAcciones)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnHistorial)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAgenda)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSalir)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 18)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(295, 279)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'btnQuitar
        '
        Me.btnQuitar.BackColor = System.Drawing.Color.Navy
        Me.btnQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitar.ForeColor = System.Drawing.Color.White
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
        Me.btnQuitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnQuitar.Location = New System.Drawing.Point(3, 3)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(90, 64)
        Me.btnQuitar.TabIndex = 4
        Me.btnQuitar.Text = "QUITAR LINEA (May+F2)"
        Me.btnQuitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuitar.UseVisualStyleBackColor = False
        '
        'btnNoCobrar
        '
        Me.btnNoCobrar.BackColor = System.Drawing.Color.Navy
        Me.btnNoCobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoCobrar.ForeColor = System.Drawing.Color.White
        Me.btnNoCobrar.Image = CType(resources.GetObject("btnNoCobrar.Image"), System.Drawing.Image)
        Me.btnNoCobrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNoCobrar.Location = New System.Drawing.Point(99, 3)
        Me.btnNoCobrar.Name = "btnNoCobrar"
        Me.btnNoCobrar.Size = New System.Drawing.Size(90, 64)
        Me.btnNoCobrar.TabIndex = 10
        Me.btnNoCobrar.Text = "NO COBRAR (May+F8)"
        Me.btnNoCobrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNoCobrar.UseVisualStyleBackColor = False
        '
        'btnCanVenta
        '
        Me.btnCanVenta.BackColor = System.Drawing.Color.Navy
        Me.btnCanVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanVenta.ForeColor = System.Drawing.Color.White
        Me.btnCanVenta.Image = CType(resources.GetObject("btnCanVenta.Image"), System.Drawing.Image)
        Me.btnCanVenta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCanVenta.Location = New System.Drawing.Point(195, 3)
        Me.btnCanVenta.Name = "btnCanVenta"
        Me.btnCanVenta.Size = New System.Drawing.Size(90, 64)
        Me.btnCanVenta.TabIndex = 5
        Me.btnCanVenta.Text = "CANC. VENTA (May+F1)"
        Me.btnCanVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCanVenta.UseVisualStyleBackColor = False
        '
        'btnConManual
        '
        Me.btnConManual.BackColor = System.Drawing.Color.Navy
        Me.btnConManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConManual.ForeColor = System.Drawing.Color.White
        Me.btnConManual.Image = CType(resources.GetObject("btnConManual.Image"), System.Drawing.Image)
        Me.btnConManual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConManual.Location = New System.Drawing.Point(3, 73)
        Me.btnConManual.Name = "btnConManual"
        Me.btnConManual.Size = New System.Drawing.Size(90, 64)
        Me.btnConManual.TabIndex = 3
        Me.btnConManual.Text = "C. MANUAL (May+F3)"
        Me.btnConManual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConManual.UseVisualStyleBackColor = False
        '
        'btnAcciones
        '
        Me.btnAcciones.BackColor = System.Drawing.Color.Navy
        Me.btnAcciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcciones.ForeColor = System.Drawing.Color.White
        Me.btnAcciones.Image = CType(resources.GetObject("btnAcciones.Image"), System.Drawing.Image)
        Me.btnAcciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAcciones.Location = New System.Drawing.Point(99, 73)
        Me.btnAcciones.Name = "btnAcciones"
        Me.btnAcciones.Size = New System.Drawing.Size(90, 64)
        Me.btnAcciones.TabIndex = 9
        Me.btnAcciones.Text = "ACCIONES (May+F7)"
        Me.btnAcciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAcciones.UseVisualStyleBackColor = False
        '
        'btnHistorial
        '
        Me.btnHistorial.BackColor = System.Drawing.Color.Navy
        Me.btnHistorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHistorial.ForeColor = System.Drawing.Color.White
        Me.btnHistorial.Image = CType(resources.GetObject("btnHistorial.Image"), System.Drawing.Image)
        Me.btnHistorial.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHistorial.Location = New System.Drawing.Point(195, 73)
        Me.btnHistorial.Name = "btnHistorial"
        Me.btnHistorial.Size = New System.Drawing.Size(90, 64)
        Me.btnHistorial.TabIndex = 67
        Me.btnHistorial.Text = "&HISTORIAL (ALT+H)"
        Me.btnHistorial.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHistorial.UseVisualStyleBackColor = False
        '
        'btnAgenda
        '
        Me.btnAgenda.BackColor = System.Drawing.Color.Navy
        Me.btnAgenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgenda.ForeColor = System.Drawing.Color.White
        Me.btnAgenda.Image = CType(resources.GetObject("btnAgenda.Image"), System.Drawing.Image)
        Me.btnAgenda.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAgenda.Location = New System.Drawing.Point(3, 143)
        Me.btnAgenda.Name = "btnAgenda"
        Me.btnAgenda.Size = New System.Drawing.Size(90, 64)
        Me.btnAgenda.TabIndex = 66
        Me.btnAgenda.Text = "A&GENDA (ALT+G)"
        Me.btnAgenda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgenda.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Navy
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.White
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(99, 143)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(90, 64)
        Me.btnSalir.TabIndex = 57
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'lbProductos
        '
        Me.lbProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductos.ForeColor = System.Drawing.Color.White
        Me.lbProductos.Location = New System.Drawing.Point(0, 25)
        Me.lbProductos.Name = "lbProductos"
        Me.lbProductos.Size = New System.Drawing.Size(501, 36)
        Me.lbProductos.TabIndex = 111
        Me.lbProductos.Text = "PRODUCTOS"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.GroupBox3.Controls.Add(Me.btnAñadir)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtBuscarCodigo)
        Me.GroupBox3.Controls.Add(Me.btnPropiedades)
        Me.GroupBox3.Controls.Add(Me.btnModificar)
        Me.GroupBox3.Controls.Add(Me.btnMarcFam)
        Me.GroupBox3.Controls.Add(Me.btnBusqueda)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(186, 300)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "AÑADIR ARTICULO"
        '
        'btnAñadir
        '
        Me.btnAñadir.BackColor = System.Drawing.Color.Navy
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.Location = New System.Drawing.Point(151, 44)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(30, 30)
        Me.btnAñadir.TabIndex = 60
        Me.btnAñadir.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 16)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "CODIGO (Bar. Prop.) (F6):"
        '
        'txtBuscarCodigo
        '
        Me.txtBuscarCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscarCodigo.Location = New System.Drawing.Point(7, 48)
        Me.txtBuscarCodigo.Name = "txtBuscarCodigo"
        Me.txtBuscarCodigo.Size = New System.Drawing.Size(144, 22)
        Me.txtBuscarCodigo.TabIndex = 0
        '
        'btnPropiedades
        '
        Me.btnPropiedades.BackColor = System.Drawing.Color.Navy
        Me.btnPropiedades.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPropiedades.ForeColor = System.Drawing.Color.White
        Me.btnPropiedades.Image = CType(resources.GetObject("btnPropiedades.Image"), System.Drawing.Image)
        Me.btnPropiedades.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPropiedades.Location = New System.Drawing.Point(93, 147)
        Me.btnPropiedades.Name = "btnPropiedades"
        Me.btnPropiedades.Size = New System.Drawing.Size(88, 57)
        Me.btnPropiedades.TabIndex = 54
        Me.btnPropiedades.Text = "DETALLE ARTIC. (F4)"
        Me.btnPropiedades.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPropiedades.UseVisualStyleBackColor = False
        '
        'btnModificar
        '
        Me.btnModificar.BackColor = System.Drawing.Color.Navy
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.ForeColor = System.Drawing.Color.White
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificar.Location = New System.Drawing.Point(5, 84)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(87, 57)
        Me.btnModificar.TabIndex = 2
        Me.btnModificar.Text = "MOD. PVP (F11)"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnMarcFam
        '
        Me.btnMarcFam.BackColor = System.Drawing.Color.Navy
        Me.btnMarcFam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarcFam.ForeColor = System.Drawing.Color.White
        Me.btnMarcFam.Image = CType(resources.GetObject("btnMarcFam.Image"), System.Drawing.Image)
        Me.btnMarcFam.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam.Location = New System.Drawing.Point(93, 84)
        Me.btnMarcFam.Name = "btnMarcFam"
        Me.btnMarcFam.Size = New System.Drawing.Size(88, 57)
        Me.btnMarcFam.TabIndex = 46
        Me.btnMarcFam.Text = "MARCAS (F2)"
        Me.btnMarcFam.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMarcFam.UseVisualStyleBackColor = False
        '
        'btnBusqueda
        '
        Me.btnBusqueda.BackColor = System.Drawing.Color.Navy
        Me.btnBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBusqueda.ForeColor = System.Drawing.Color.White
        Me.btnBusqueda.Image = CType(resources.GetObject("btnBusqueda.Image"), System.Drawing.Image)
        Me.btnBusqueda.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBusqueda.Location = New System.Drawing.Point(5, 147)
        Me.btnBusqueda.Name = "btnBusqueda"
        Me.btnBusqueda.Size = New System.Drawing.Size(87, 57)
        Me.btnBusqueda.TabIndex = 53
        Me.btnBusqueda.Text = "BUSCAR  (F9)"
        Me.btnBusqueda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBusqueda.UseVisualStyleBackColor = False
        '
        'btnBuscarFac
        '
        Me.btnBuscarFac.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBuscarFac.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnBuscarFac.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarFac.ForeColor = System.Drawing.Color.Black
        Me.btnBuscarFac.Image = CType(resources.GetObject("btnBuscarFac.Image"), System.Drawing.Image)
        Me.btnBuscarFac.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarFac.Location = New System.Drawing.Point(301, 0)
        Me.btnBuscarFac.Name = "btnBuscarFac"
        Me.btnBuscarFac.Size = New System.Drawing.Size(198, 45)
        Me.btnBuscarFac.TabIndex = 122
        Me.btnBuscarFac.Text = "BUSCAR FACTURA (May+F4)"
        Me.btnBuscarFac.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscarFac.UseVisualStyleBackColor = False
        '
        'btnFactura
        '
        Me.btnFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFactura.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFactura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactura.ForeColor = System.Drawing.Color.Black
        Me.btnFactura.Image = CType(resources.GetObject("btnFactura.Image"), System.Drawing.Image)
        Me.btnFactura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFactura.Location = New System.Drawing.Point(0, 0)
        Me.btnFactura.Name = "btnFactura"
        Me.btnFactura.Size = New System.Drawing.Size(301, 45)
        Me.btnFactura.TabIndex = 121
        Me.btnFactura.Text = "HACER FACTURA (May+F6)"
        Me.btnFactura.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 621.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1126, 739)
        Me.TableLayoutPanel1.TabIndex = 123
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PanelArticulos)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(508, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(615, 733)
        Me.Panel2.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.GroupBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 463)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(615, 270)
        Me.Panel7.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.gbFamilias)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(180, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(435, 270)
        Me.Panel8.TabIndex = 113
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lblProducto)
        Me.Panel9.Controls.Add(Me.btnFamDetras)
        Me.Panel9.Controls.Add(Me.btnFamDelante)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(435, 31)
        Me.Panel9.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel10)
        Me.Panel6.Controls.Add(Me.btnProdDetras)
        Me.Panel6.Controls.Add(Me.btnProdDelante)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(615, 61)
        Me.Panel6.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lbProductos)
        Me.Panel10.Controls.Add(Me.lbFechaHora)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(501, 61)
        Me.Panel10.TabIndex = 121
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstTicket)
        Me.Panel1.Controls.Add(Me.btnVenta)
        Me.Panel1.Controls.Add(Me.btnCliente)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.pFactura)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.btnVendedor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(499, 733)
        Me.Panel1.TabIndex = 0
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Thistle
        Me.btnCliente.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCliente.ForeColor = System.Drawing.Color.Black
        Me.btnCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.Location = New System.Drawing.Point(0, 348)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(499, 34)
        Me.btnCliente.TabIndex = 129
        Me.btnCliente.Text = "CLIENTE:"
        Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ComVisor)
        Me.Panel5.Controls.Add(Me.lbNTicket)
        Me.Panel5.Controls.Add(Me.btnAparcar)
        Me.Panel5.Controls.Add(Me.btnDesAparcar)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 32)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(499, 54)
        Me.Panel5.TabIndex = 90
        '
        'ComVisor
        '
        Me.ComVisor.Enabled = True
        Me.ComVisor.Location = New System.Drawing.Point(136, 6)
        Me.ComVisor.Name = "ComVisor"
        Me.ComVisor.OcxState = CType(resources.GetObject("ComVisor.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ComVisor.Size = New System.Drawing.Size(38, 38)
        Me.ComVisor.TabIndex = 108
        '
        'pFactura
        '
        Me.pFactura.Controls.Add(Me.btnFactura)
        Me.pFactura.Controls.Add(Me.btnBuscarFac)
        Me.pFactura.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pFactura.Location = New System.Drawing.Point(0, 382)
        Me.pFactura.Name = "pFactura"
        Me.pFactura.Size = New System.Drawing.Size(499, 45)
        Me.pFactura.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 192.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 427)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(499, 306)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(310, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(186, 300)
        Me.Panel4.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.grOperaciones)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(301, 300)
        Me.Panel3.TabIndex = 2
        '
        'btnComa
        '
        Me.btnComa.BackColor = System.Drawing.Color.White
        Me.btnComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComa.Location = New System.Drawing.Point(6, 222)
        Me.btnComa.Name = "btnComa"
        Me.btnComa.Size = New System.Drawing.Size(168, 33)
        Me.btnComa.TabIndex = 14
        Me.btnComa.Text = "."
        Me.btnComa.UseVisualStyleBackColor = False
        '
        'frmTPVTactil
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1126, 739)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTPVTactil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TERMINAL DE TPV"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelArticulos.ResumeLayout(False)
        Me.gbFamilias.ResumeLayout(False)
        Me.PanelFamMarc.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grOperaciones.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.ComVisor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pFactura.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnDesAparcar As System.Windows.Forms.Button
    Friend WithEvents tEsperaTabla As System.Windows.Forms.Timer
    Friend WithEvents btnAparcar As System.Windows.Forms.Button
    Friend WithEvents ImgFamilias As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btnSup As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnSigno As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents grOperaciones As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents btnNoCobrar As System.Windows.Forms.Button
    Friend WithEvents btnCanVenta As System.Windows.Forms.Button
    Friend WithEvents btnConManual As System.Windows.Forms.Button
    Friend WithEvents btnAcciones As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnBusqueda As System.Windows.Forms.Button
    Friend WithEvents btnBuscarFac As System.Windows.Forms.Button
    Friend WithEvents btnFactura As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnComa As System.Windows.Forms.Button
End Class
