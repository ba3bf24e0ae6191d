Partial Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPV_PUBS))
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbFechaHora = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnEnter = New System.Windows.Forms.Button
        Me.btnDesAparcar = New System.Windows.Forms.Button
        Me.Impresoras = New System.Windows.Forms.PrintDialog
        Me.btnAparcar = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnPropiedades = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnMarcFam = New System.Windows.Forms.Button
        Me.btnBusqueda = New System.Windows.Forms.Button
        Me.btnDescripcion = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.grOperaciones = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnNoCobrar = New System.Windows.Forms.Button
        Me.btnCanVenta = New System.Windows.Forms.Button
        Me.btnConManual = New System.Windows.Forms.Button
        Me.btnVentaParcial = New System.Windows.Forms.Button
        Me.btnAcciones = New System.Windows.Forms.Button
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.btnVenta = New System.Windows.Forms.Button
        Me.ImgFamilias = New System.Windows.Forms.ImageList(Me.components)
        Me.lbProductos = New System.Windows.Forms.Label
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.lstCantidad = New System.Windows.Forms.ColumnHeader
        Me.lstConcepto = New System.Windows.Forms.ColumnHeader
        Me.lstPrecio = New System.Windows.Forms.ColumnHeader
        Me.lstImporte = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cCodAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cEnvase = New System.Windows.Forms.ColumnHeader
        Me.cEnCocina = New System.Windows.Forms.ColumnHeader
        Me.btnVendedor = New System.Windows.Forms.Button
        Me.ActCambios = New System.Windows.Forms.Timer(Me.components)
        Me.Label19 = New System.Windows.Forms.Label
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
        Me.lbNTicket = New System.Windows.Forms.Label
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
        Me.lblProducto = New System.Windows.Forms.Label
        Me.btnFamDelante = New System.Windows.Forms.Button
        Me.btnFamDetras = New System.Windows.Forms.Button
        Me.btnProdDetras = New System.Windows.Forms.Button
        Me.btnProdDelante = New System.Windows.Forms.Button
        Me.btnMesa = New System.Windows.Forms.Button
        Me.btnACocina = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.GroupBox3.SuspendLayout()
        Me.grOperaciones.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbFamilias.SuspendLayout()
        Me.PanelFamMarc.SuspendLayout()
        Me.PanelArticulos.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(720, -22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 16)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Código (F8):"
        '
        'lbFechaHora
        '
        Me.lbFechaHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaHora.ForeColor = System.Drawing.Color.White
        Me.lbFechaHora.Location = New System.Drawing.Point(425, -117)
        Me.lbFechaHora.Name = "lbFechaHora"
        Me.lbFechaHora.Size = New System.Drawing.Size(290, 16)
        Me.lbFechaHora.TabIndex = 47
        Me.lbFechaHora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Silver
        Me.GroupBox2.Location = New System.Drawing.Point(830, 398)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(10, 215)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        '
        'btnEnter
        '
        Me.btnEnter.BackColor = System.Drawing.Color.White
        Me.btnEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.Location = New System.Drawing.Point(130, 45)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(40, 140)
        Me.btnEnter.TabIndex = 12
        Me.btnEnter.Text = "ENTER"
        Me.btnEnter.UseVisualStyleBackColor = False
        '
        'btnDesAparcar
        '
        Me.btnDesAparcar.BackColor = System.Drawing.Color.Aquamarine
        Me.btnDesAparcar.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDesAparcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDesAparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesAparcar.ForeColor = System.Drawing.Color.Black
        Me.btnDesAparcar.Image = CType(resources.GetObject("btnDesAparcar.Image"), System.Drawing.Image)
        Me.btnDesAparcar.Location = New System.Drawing.Point(126, 0)
        Me.btnDesAparcar.Name = "btnDesAparcar"
        Me.btnDesAparcar.Size = New System.Drawing.Size(128, 41)
        Me.btnDesAparcar.TabIndex = 59
        Me.btnDesAparcar.Text = "&RECUPERAR (Alt+R)"
        Me.btnDesAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDesAparcar.UseVisualStyleBackColor = False
        '
        'btnAparcar
        '
        Me.btnAparcar.BackColor = System.Drawing.Color.LightCoral
        Me.btnAparcar.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnAparcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAparcar.ForeColor = System.Drawing.Color.Black
        Me.btnAparcar.Image = CType(resources.GetObject("btnAparcar.Image"), System.Drawing.Image)
        Me.btnAparcar.Location = New System.Drawing.Point(0, 0)
        Me.btnAparcar.Name = "btnAparcar"
        Me.btnAparcar.Size = New System.Drawing.Size(126, 41)
        Me.btnAparcar.TabIndex = 58
        Me.btnAparcar.Text = "&APARCAR (Alt+A)"
        Me.btnAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAparcar.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Navy
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.White
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(3, 198)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(90, 59)
        Me.btnSalir.TabIndex = 57
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.GroupBox3.Controls.Add(Me.btnPropiedades)
        Me.GroupBox3.Controls.Add(Me.btnModificar)
        Me.GroupBox3.Controls.Add(Me.btnMarcFam)
        Me.GroupBox3.Controls.Add(Me.btnBusqueda)
        Me.GroupBox3.Controls.Add(Me.btnDescripcion)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(251, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(140, 275)
        Me.GroupBox3.TabIndex = 56
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "OPER. ARTICULO"
        '
        'btnPropiedades
        '
        Me.btnPropiedades.BackColor = System.Drawing.Color.Navy
        Me.btnPropiedades.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPropiedades.ForeColor = System.Drawing.Color.White
        Me.btnPropiedades.Image = CType(resources.GetObject("btnPropiedades.Image"), System.Drawing.Image)
        Me.btnPropiedades.Location = New System.Drawing.Point(4, 189)
        Me.btnPropiedades.Name = "btnPropiedades"
        Me.btnPropiedades.Size = New System.Drawing.Size(129, 54)
        Me.btnPropiedades.TabIndex = 54
        Me.btnPropiedades.Text = "PROPIEDADES ARTICULO (F4) "
        Me.btnPropiedades.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPropiedades.UseVisualStyleBackColor = False
        '
        'btnModificar
        '
        Me.btnModificar.BackColor = System.Drawing.Color.Navy
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.ForeColor = System.Drawing.Color.White
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.Location = New System.Drawing.Point(4, 18)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(129, 54)
        Me.btnModificar.TabIndex = 2
        Me.btnModificar.Text = "MOD. PVP (F11)"
        Me.btnModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnMarcFam
        '
        Me.btnMarcFam.BackColor = System.Drawing.Color.Navy
        Me.btnMarcFam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarcFam.ForeColor = System.Drawing.Color.White
        Me.btnMarcFam.Image = CType(resources.GetObject("btnMarcFam.Image"), System.Drawing.Image)
        Me.btnMarcFam.Location = New System.Drawing.Point(4, 75)
        Me.btnMarcFam.Name = "btnMarcFam"
        Me.btnMarcFam.Size = New System.Drawing.Size(129, 54)
        Me.btnMarcFam.TabIndex = 46
        Me.btnMarcFam.Text = "MARCAS (F2)"
        Me.btnMarcFam.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMarcFam.UseVisualStyleBackColor = False
        '
        'btnBusqueda
        '
        Me.btnBusqueda.BackColor = System.Drawing.Color.Navy
        Me.btnBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBusqueda.ForeColor = System.Drawing.Color.White
        Me.btnBusqueda.Image = CType(resources.GetObject("btnBusqueda.Image"), System.Drawing.Image)
        Me.btnBusqueda.Location = New System.Drawing.Point(3, 132)
        Me.btnBusqueda.Name = "btnBusqueda"
        Me.btnBusqueda.Size = New System.Drawing.Size(130, 54)
        Me.btnBusqueda.TabIndex = 53
        Me.btnBusqueda.Text = "BUSCAR (F9)"
        Me.btnBusqueda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBusqueda.UseVisualStyleBackColor = False
        '
        'btnDescripcion
        '
        Me.btnDescripcion.BackColor = System.Drawing.Color.Navy
        Me.btnDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescripcion.ForeColor = System.Drawing.Color.White
        Me.btnDescripcion.Image = CType(resources.GetObject("btnDescripcion.Image"), System.Drawing.Image)
        Me.btnDescripcion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDescripcion.Location = New System.Drawing.Point(4, 189)
        Me.btnDescripcion.Name = "btnDescripcion"
        Me.btnDescripcion.Size = New System.Drawing.Size(128, 54)
        Me.btnDescripcion.TabIndex = 55
        Me.btnDescripcion.Text = "DESCRIP. (May+F12)"
        Me.btnDescripcion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDescripcion.UseVisualStyleBackColor = False
        '
        'grOperaciones
        '
        Me.grOperaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grOperaciones.Controls.Add(Me.FlowLayoutPanel1)
        Me.grOperaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grOperaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grOperaciones.Location = New System.Drawing.Point(3, 3)
        Me.grOperaciones.Name = "grOperaciones"
        Me.grOperaciones.Size = New System.Drawing.Size(242, 275)
        Me.grOperaciones.TabIndex = 40
        Me.grOperaciones.TabStop = False
        Me.grOperaciones.Text = "OPERACIONES TICKET"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnQuitar)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnNoCobrar)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCanVenta)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnConManual)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnVentaParcial)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAcciones)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSalir)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 18)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(236, 260)
        Me.FlowLayoutPanel1.TabIndex = 59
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
        Me.btnQuitar.Size = New System.Drawing.Size(90, 59)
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
        Me.btnNoCobrar.Size = New System.Drawing.Size(90, 59)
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
        Me.btnCanVenta.Location = New System.Drawing.Point(3, 68)
        Me.btnCanVenta.Name = "btnCanVenta"
        Me.btnCanVenta.Size = New System.Drawing.Size(90, 59)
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
        Me.btnConManual.Location = New System.Drawing.Point(99, 68)
        Me.btnConManual.Name = "btnConManual"
        Me.btnConManual.Size = New System.Drawing.Size(90, 59)
        Me.btnConManual.TabIndex = 3
        Me.btnConManual.Text = "C. MANUAL (May+F3)"
        Me.btnConManual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConManual.UseVisualStyleBackColor = False
        '
        'btnVentaParcial
        '
        Me.btnVentaParcial.BackColor = System.Drawing.Color.Navy
        Me.btnVentaParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVentaParcial.ForeColor = System.Drawing.Color.White
        Me.btnVentaParcial.Image = CType(resources.GetObject("btnVentaParcial.Image"), System.Drawing.Image)
        Me.btnVentaParcial.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVentaParcial.Location = New System.Drawing.Point(3, 133)
        Me.btnVentaParcial.Name = "btnVentaParcial"
        Me.btnVentaParcial.Size = New System.Drawing.Size(90, 59)
        Me.btnVentaParcial.TabIndex = 58
        Me.btnVentaParcial.Text = "&VENTA PARCIAL"
        Me.btnVentaParcial.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVentaParcial.UseVisualStyleBackColor = False
        '
        'btnAcciones
        '
        Me.btnAcciones.BackColor = System.Drawing.Color.Navy
        Me.btnAcciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcciones.ForeColor = System.Drawing.Color.White
        Me.btnAcciones.Image = CType(resources.GetObject("btnAcciones.Image"), System.Drawing.Image)
        Me.btnAcciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAcciones.Location = New System.Drawing.Point(99, 133)
        Me.btnAcciones.Name = "btnAcciones"
        Me.btnAcciones.Size = New System.Drawing.Size(90, 59)
        Me.btnAcciones.TabIndex = 9
        Me.btnAcciones.Text = "ACCIONES (May+F7)"
        Me.btnAcciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAcciones.UseVisualStyleBackColor = False
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'btnVenta
        '
        Me.btnVenta.BackColor = System.Drawing.Color.Maroon
        Me.btnVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVenta.ForeColor = System.Drawing.Color.White
        Me.btnVenta.Image = CType(resources.GetObject("btnVenta.Image"), System.Drawing.Image)
        Me.btnVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVenta.Location = New System.Drawing.Point(0, 0)
        Me.btnVenta.Name = "btnVenta"
        Me.btnVenta.Size = New System.Drawing.Size(269, 35)
        Me.btnVenta.TabIndex = 39
        Me.btnVenta.Text = "VENTA (F5)      TOTAL: 00,00 "
        Me.btnVenta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVenta.UseVisualStyleBackColor = False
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
        Me.ImgFamilias.Images.SetKeyName(6, "")
        Me.ImgFamilias.Images.SetKeyName(7, "")
        '
        'lbProductos
        '
        Me.lbProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductos.ForeColor = System.Drawing.Color.White
        Me.lbProductos.Location = New System.Drawing.Point(0, 21)
        Me.lbProductos.Name = "lbProductos"
        Me.lbProductos.Size = New System.Drawing.Size(491, 29)
        Me.lbProductos.TabIndex = 42
        Me.lbProductos.Text = "PRODUCTOS"
        '
        'lstTicket
        '
        Me.lstTicket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstCantidad, Me.lstConcepto, Me.lstPrecio, Me.lstImporte, Me.cCodArticulo, Me.cCodAlmacen, Me.cGrupoTallas, Me.cTalla, Me.cEnvase, Me.cEnCocina})
        Me.lstTicket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTicket.ForeColor = System.Drawing.Color.Navy
        Me.lstTicket.FullRowSelect = True
        Me.lstTicket.GridLines = True
        Me.lstTicket.Location = New System.Drawing.Point(0, 137)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.Size = New System.Drawing.Size(394, 258)
        Me.lstTicket.TabIndex = 38
        Me.lstTicket.UseCompatibleStateImageBehavior = False
        Me.lstTicket.View = System.Windows.Forms.View.Details
        '
        'lstCantidad
        '
        Me.lstCantidad.Text = "Cant."
        Me.lstCantidad.Width = 51
        '
        'lstConcepto
        '
        Me.lstConcepto.Text = "Concepto"
        Me.lstConcepto.Width = 187
        '
        'lstPrecio
        '
        Me.lstPrecio.Text = "Precio"
        Me.lstPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstPrecio.Width = 61
        '
        'lstImporte
        '
        Me.lstImporte.Text = "Importe"
        Me.lstImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstImporte.Width = 68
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
        'cEnvase
        '
        Me.cEnvase.Text = "Envase"
        Me.cEnvase.Width = 0
        '
        'cEnCocina
        '
        Me.cEnCocina.Text = "En Cocina"
        Me.cEnCocina.Width = 0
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
        Me.btnVendedor.Size = New System.Drawing.Size(394, 39)
        Me.btnVendedor.TabIndex = 37
        Me.btnVendedor.Text = "   CAMARERO(F1): 01-Luis Ramos"
        Me.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.UseVisualStyleBackColor = False
        '
        'ActCambios
        '
        Me.ActCambios.Enabled = True
        Me.ActCambios.Interval = 5000
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(491, 21)
        Me.Label19.TabIndex = 47
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Silver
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
        Me.GroupBox1.Size = New System.Drawing.Size(180, 248)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        '
        'txtCantidad
        '
        Me.txtCantidad.BackColor = System.Drawing.Color.Black
        Me.txtCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.ForeColor = System.Drawing.Color.White
        Me.txtCantidad.Location = New System.Drawing.Point(6, 21)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(168, 30)
        Me.txtCantidad.TabIndex = 13
        Me.txtCantidad.Text = "1"
        Me.txtCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.White
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(6, 150)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(54, 45)
        Me.btn1.TabIndex = 11
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'btnSup
        '
        Me.btnSup.BackColor = System.Drawing.Color.White
        Me.btnSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSup.Location = New System.Drawing.Point(6, 198)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(54, 45)
        Me.btnSup.TabIndex = 10
        Me.btnSup.Text = "Sup"
        Me.btnSup.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(63, 102)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(54, 45)
        Me.btn5.TabIndex = 9
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.White
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(63, 198)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(54, 45)
        Me.btn0.TabIndex = 8
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btnSigno
        '
        Me.btnSigno.BackColor = System.Drawing.Color.White
        Me.btnSigno.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSigno.Location = New System.Drawing.Point(120, 198)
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
        Me.btn7.Location = New System.Drawing.Point(6, 54)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(54, 45)
        Me.btn7.TabIndex = 6
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.White
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(63, 54)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(54, 45)
        Me.btn8.TabIndex = 5
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.White
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(120, 54)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(54, 45)
        Me.btn9.TabIndex = 4
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.White
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(63, 150)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(54, 45)
        Me.btn2.TabIndex = 3
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.White
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(120, 150)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(54, 45)
        Me.btn3.TabIndex = 2
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.White
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(120, 102)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(54, 45)
        Me.btn6.TabIndex = 1
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.White
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(6, 102)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(54, 45)
        Me.btn4.TabIndex = 0
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'lbNTicket
        '
        Me.lbNTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbNTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbNTicket.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbNTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNTicket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbNTicket.Location = New System.Drawing.Point(0, 78)
        Me.lbNTicket.Name = "lbNTicket"
        Me.lbNTicket.Size = New System.Drawing.Size(394, 18)
        Me.lbNTicket.TabIndex = 45
        Me.lbNTicket.Text = "VENTA Nº:"
        Me.lbNTicket.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbFamilias
        '
        Me.gbFamilias.Controls.Add(Me.PanelFamMarc)
        Me.gbFamilias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbFamilias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFamilias.ForeColor = System.Drawing.Color.White
        Me.gbFamilias.Location = New System.Drawing.Point(180, 0)
        Me.gbFamilias.Name = "gbFamilias"
        Me.gbFamilias.Size = New System.Drawing.Size(425, 248)
        Me.gbFamilias.TabIndex = 61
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
        Me.PanelFamMarc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFamMarc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelFamMarc.ForeColor = System.Drawing.Color.Black
        Me.PanelFamMarc.Location = New System.Drawing.Point(3, 18)
        Me.PanelFamMarc.Name = "PanelFamMarc"
        Me.PanelFamMarc.Size = New System.Drawing.Size(419, 227)
        Me.PanelFamMarc.TabIndex = 1
        '
        'btnMarcFam01
        '
        Me.btnMarcFam01.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam01.Location = New System.Drawing.Point(2, 3)
        Me.btnMarcFam01.Name = "btnMarcFam01"
        Me.btnMarcFam01.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam01.TabIndex = 0
        Me.btnMarcFam01.Text = "Button1"
        '
        'btnMarcFam02
        '
        Me.btnMarcFam02.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam02.Location = New System.Drawing.Point(86, 3)
        Me.btnMarcFam02.Name = "btnMarcFam02"
        Me.btnMarcFam02.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam02.TabIndex = 1
        Me.btnMarcFam02.Text = "Button2"
        '
        'btnMarcFam03
        '
        Me.btnMarcFam03.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam03.Location = New System.Drawing.Point(170, 3)
        Me.btnMarcFam03.Name = "btnMarcFam03"
        Me.btnMarcFam03.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam03.TabIndex = 2
        Me.btnMarcFam03.Text = "Button3"
        '
        'btnMarcFam04
        '
        Me.btnMarcFam04.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam04.Location = New System.Drawing.Point(255, 3)
        Me.btnMarcFam04.Name = "btnMarcFam04"
        Me.btnMarcFam04.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam04.TabIndex = 3
        Me.btnMarcFam04.Text = "Button4"
        '
        'btnMarcFam05
        '
        Me.btnMarcFam05.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam05.Location = New System.Drawing.Point(340, 3)
        Me.btnMarcFam05.Name = "btnMarcFam05"
        Me.btnMarcFam05.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam05.TabIndex = 4
        Me.btnMarcFam05.Text = "Button5"
        '
        'btnMarcFam06
        '
        Me.btnMarcFam06.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam06.Location = New System.Drawing.Point(2, 108)
        Me.btnMarcFam06.Name = "btnMarcFam06"
        Me.btnMarcFam06.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam06.TabIndex = 5
        Me.btnMarcFam06.Text = "Button6"
        '
        'btnMarcFam07
        '
        Me.btnMarcFam07.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam07.Location = New System.Drawing.Point(86, 108)
        Me.btnMarcFam07.Name = "btnMarcFam07"
        Me.btnMarcFam07.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam07.TabIndex = 6
        Me.btnMarcFam07.Text = "Button7"
        '
        'btnMarcFam08
        '
        Me.btnMarcFam08.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam08.Location = New System.Drawing.Point(170, 108)
        Me.btnMarcFam08.Name = "btnMarcFam08"
        Me.btnMarcFam08.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam08.TabIndex = 7
        Me.btnMarcFam08.Text = "Button8"
        '
        'btnMarcFam09
        '
        Me.btnMarcFam09.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam09.Location = New System.Drawing.Point(255, 108)
        Me.btnMarcFam09.Name = "btnMarcFam09"
        Me.btnMarcFam09.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam09.TabIndex = 8
        Me.btnMarcFam09.Text = "Button9"
        '
        'btnMarcFam10
        '
        Me.btnMarcFam10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcFam10.Location = New System.Drawing.Point(340, 108)
        Me.btnMarcFam10.Name = "btnMarcFam10"
        Me.btnMarcFam10.Size = New System.Drawing.Size(82, 101)
        Me.btnMarcFam10.TabIndex = 9
        Me.btnMarcFam10.Text = "Button10"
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
        Me.PanelArticulos.Location = New System.Drawing.Point(0, 50)
        Me.PanelArticulos.Name = "PanelArticulos"
        Me.PanelArticulos.Size = New System.Drawing.Size(605, 386)
        Me.PanelArticulos.TabIndex = 63
        '
        'btnArt01
        '
        Me.btnArt01.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt01.Location = New System.Drawing.Point(2, 3)
        Me.btnArt01.Name = "btnArt01"
        Me.btnArt01.Size = New System.Drawing.Size(87, 96)
        Me.btnArt01.TabIndex = 0
        Me.btnArt01.Text = "Button1"
        '
        'btnArt02
        '
        Me.btnArt02.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt02.Location = New System.Drawing.Point(88, 3)
        Me.btnArt02.Name = "btnArt02"
        Me.btnArt02.Size = New System.Drawing.Size(87, 96)
        Me.btnArt02.TabIndex = 1
        Me.btnArt02.Text = "Button2"
        '
        'btnArt03
        '
        Me.btnArt03.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt03.Location = New System.Drawing.Point(174, 3)
        Me.btnArt03.Name = "btnArt03"
        Me.btnArt03.Size = New System.Drawing.Size(87, 96)
        Me.btnArt03.TabIndex = 2
        Me.btnArt03.Text = "Button3"
        '
        'btnArt04
        '
        Me.btnArt04.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt04.Location = New System.Drawing.Point(260, 3)
        Me.btnArt04.Name = "btnArt04"
        Me.btnArt04.Size = New System.Drawing.Size(87, 96)
        Me.btnArt04.TabIndex = 3
        Me.btnArt04.Text = "Button4"
        '
        'btnArt05
        '
        Me.btnArt05.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt05.Location = New System.Drawing.Point(346, 3)
        Me.btnArt05.Name = "btnArt05"
        Me.btnArt05.Size = New System.Drawing.Size(87, 96)
        Me.btnArt05.TabIndex = 4
        Me.btnArt05.Text = "Button5"
        '
        'btnArt06
        '
        Me.btnArt06.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt06.Location = New System.Drawing.Point(432, 3)
        Me.btnArt06.Name = "btnArt06"
        Me.btnArt06.Size = New System.Drawing.Size(87, 96)
        Me.btnArt06.TabIndex = 5
        Me.btnArt06.Text = "Button6"
        '
        'btnArt07
        '
        Me.btnArt07.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt07.Location = New System.Drawing.Point(518, 3)
        Me.btnArt07.Name = "btnArt07"
        Me.btnArt07.Size = New System.Drawing.Size(87, 96)
        Me.btnArt07.TabIndex = 6
        Me.btnArt07.Text = "Button7"
        '
        'btnArt08
        '
        Me.btnArt08.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt08.Location = New System.Drawing.Point(2, 99)
        Me.btnArt08.Name = "btnArt08"
        Me.btnArt08.Size = New System.Drawing.Size(87, 96)
        Me.btnArt08.TabIndex = 7
        Me.btnArt08.Text = "Button8"
        '
        'btnArt09
        '
        Me.btnArt09.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt09.Location = New System.Drawing.Point(88, 99)
        Me.btnArt09.Name = "btnArt09"
        Me.btnArt09.Size = New System.Drawing.Size(87, 96)
        Me.btnArt09.TabIndex = 8
        Me.btnArt09.Text = "Button9"
        '
        'btnArt10
        '
        Me.btnArt10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt10.Location = New System.Drawing.Point(174, 99)
        Me.btnArt10.Name = "btnArt10"
        Me.btnArt10.Size = New System.Drawing.Size(87, 96)
        Me.btnArt10.TabIndex = 9
        Me.btnArt10.Text = "Button10"
        '
        'btnArt11
        '
        Me.btnArt11.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt11.Location = New System.Drawing.Point(260, 99)
        Me.btnArt11.Name = "btnArt11"
        Me.btnArt11.Size = New System.Drawing.Size(87, 96)
        Me.btnArt11.TabIndex = 10
        Me.btnArt11.Text = "Button11"
        '
        'btnArt12
        '
        Me.btnArt12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt12.Location = New System.Drawing.Point(346, 99)
        Me.btnArt12.Name = "btnArt12"
        Me.btnArt12.Size = New System.Drawing.Size(87, 96)
        Me.btnArt12.TabIndex = 11
        Me.btnArt12.Text = "Button12"
        '
        'btnArt13
        '
        Me.btnArt13.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt13.Location = New System.Drawing.Point(432, 99)
        Me.btnArt13.Name = "btnArt13"
        Me.btnArt13.Size = New System.Drawing.Size(87, 96)
        Me.btnArt13.TabIndex = 12
        Me.btnArt13.Text = "Button13"
        '
        'btnArt14
        '
        Me.btnArt14.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt14.Location = New System.Drawing.Point(518, 99)
        Me.btnArt14.Name = "btnArt14"
        Me.btnArt14.Size = New System.Drawing.Size(87, 96)
        Me.btnArt14.TabIndex = 13
        Me.btnArt14.Text = "Button14"
        '
        'btnArt15
        '
        Me.btnArt15.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt15.Location = New System.Drawing.Point(2, 195)
        Me.btnArt15.Name = "btnArt15"
        Me.btnArt15.Size = New System.Drawing.Size(87, 96)
        Me.btnArt15.TabIndex = 14
        Me.btnArt15.Text = "Button15"
        '
        'btnArt16
        '
        Me.btnArt16.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt16.Location = New System.Drawing.Point(88, 195)
        Me.btnArt16.Name = "btnArt16"
        Me.btnArt16.Size = New System.Drawing.Size(87, 96)
        Me.btnArt16.TabIndex = 15
        Me.btnArt16.Text = "Button16"
        '
        'btnArt17
        '
        Me.btnArt17.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt17.Location = New System.Drawing.Point(174, 195)
        Me.btnArt17.Name = "btnArt17"
        Me.btnArt17.Size = New System.Drawing.Size(87, 96)
        Me.btnArt17.TabIndex = 16
        Me.btnArt17.Text = "Button17"
        '
        'btnArt18
        '
        Me.btnArt18.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt18.Location = New System.Drawing.Point(260, 195)
        Me.btnArt18.Name = "btnArt18"
        Me.btnArt18.Size = New System.Drawing.Size(87, 96)
        Me.btnArt18.TabIndex = 17
        Me.btnArt18.Text = "Button18"
        '
        'btnArt19
        '
        Me.btnArt19.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt19.Location = New System.Drawing.Point(346, 195)
        Me.btnArt19.Name = "btnArt19"
        Me.btnArt19.Size = New System.Drawing.Size(87, 96)
        Me.btnArt19.TabIndex = 18
        Me.btnArt19.Text = "Button19"
        '
        'btnArt20
        '
        Me.btnArt20.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt20.Location = New System.Drawing.Point(432, 195)
        Me.btnArt20.Name = "btnArt20"
        Me.btnArt20.Size = New System.Drawing.Size(87, 96)
        Me.btnArt20.TabIndex = 19
        Me.btnArt20.Text = "Button20"
        '
        'btnArt21
        '
        Me.btnArt21.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt21.Location = New System.Drawing.Point(518, 195)
        Me.btnArt21.Name = "btnArt21"
        Me.btnArt21.Size = New System.Drawing.Size(87, 96)
        Me.btnArt21.TabIndex = 20
        Me.btnArt21.Text = "Button21"
        '
        'btnArt22
        '
        Me.btnArt22.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt22.Location = New System.Drawing.Point(2, 291)
        Me.btnArt22.Name = "btnArt22"
        Me.btnArt22.Size = New System.Drawing.Size(87, 96)
        Me.btnArt22.TabIndex = 21
        Me.btnArt22.Text = "Button22"
        '
        'btnArt23
        '
        Me.btnArt23.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt23.Location = New System.Drawing.Point(88, 291)
        Me.btnArt23.Name = "btnArt23"
        Me.btnArt23.Size = New System.Drawing.Size(87, 96)
        Me.btnArt23.TabIndex = 22
        Me.btnArt23.Text = "Button23"
        '
        'btnArt24
        '
        Me.btnArt24.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt24.Location = New System.Drawing.Point(174, 291)
        Me.btnArt24.Name = "btnArt24"
        Me.btnArt24.Size = New System.Drawing.Size(87, 96)
        Me.btnArt24.TabIndex = 23
        Me.btnArt24.Text = "Button24"
        '
        'btnArt25
        '
        Me.btnArt25.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt25.Location = New System.Drawing.Point(260, 291)
        Me.btnArt25.Name = "btnArt25"
        Me.btnArt25.Size = New System.Drawing.Size(87, 96)
        Me.btnArt25.TabIndex = 24
        Me.btnArt25.Text = "Button25"
        '
        'btnArt26
        '
        Me.btnArt26.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt26.Location = New System.Drawing.Point(346, 291)
        Me.btnArt26.Name = "btnArt26"
        Me.btnArt26.Size = New System.Drawing.Size(87, 96)
        Me.btnArt26.TabIndex = 25
        Me.btnArt26.Text = "Button26"
        '
        'btnArt27
        '
        Me.btnArt27.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt27.Location = New System.Drawing.Point(432, 291)
        Me.btnArt27.Name = "btnArt27"
        Me.btnArt27.Size = New System.Drawing.Size(87, 96)
        Me.btnArt27.TabIndex = 26
        Me.btnArt27.Text = "Button27"
        '
        'btnArt28
        '
        Me.btnArt28.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArt28.Location = New System.Drawing.Point(518, 291)
        Me.btnArt28.Name = "btnArt28"
        Me.btnArt28.Size = New System.Drawing.Size(87, 96)
        Me.btnArt28.TabIndex = 27
        Me.btnArt28.Text = "Button28"
        '
        'lblProducto
        '
        Me.lblProducto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.ForeColor = System.Drawing.Color.White
        Me.lblProducto.Location = New System.Drawing.Point(0, 0)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(491, 27)
        Me.lblProducto.TabIndex = 64
        '
        'btnFamDelante
        '
        Me.btnFamDelante.BackColor = System.Drawing.Color.White
        Me.btnFamDelante.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFamDelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamDelante.ForeColor = System.Drawing.Color.White
        Me.btnFamDelante.Image = CType(resources.GetObject("btnFamDelante.Image"), System.Drawing.Image)
        Me.btnFamDelante.Location = New System.Drawing.Point(548, 0)
        Me.btnFamDelante.Name = "btnFamDelante"
        Me.btnFamDelante.Size = New System.Drawing.Size(57, 27)
        Me.btnFamDelante.TabIndex = 65
        Me.btnFamDelante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFamDelante.UseVisualStyleBackColor = False
        '
        'btnFamDetras
        '
        Me.btnFamDetras.BackColor = System.Drawing.Color.White
        Me.btnFamDetras.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFamDetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamDetras.ForeColor = System.Drawing.Color.White
        Me.btnFamDetras.Image = CType(resources.GetObject("btnFamDetras.Image"), System.Drawing.Image)
        Me.btnFamDetras.Location = New System.Drawing.Point(491, 0)
        Me.btnFamDetras.Name = "btnFamDetras"
        Me.btnFamDetras.Size = New System.Drawing.Size(57, 27)
        Me.btnFamDetras.TabIndex = 66
        Me.btnFamDetras.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFamDetras.UseVisualStyleBackColor = False
        '
        'btnProdDetras
        '
        Me.btnProdDetras.BackColor = System.Drawing.Color.White
        Me.btnProdDetras.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnProdDetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProdDetras.ForeColor = System.Drawing.Color.White
        Me.btnProdDetras.Image = CType(resources.GetObject("btnProdDetras.Image"), System.Drawing.Image)
        Me.btnProdDetras.Location = New System.Drawing.Point(491, 0)
        Me.btnProdDetras.Name = "btnProdDetras"
        Me.btnProdDetras.Size = New System.Drawing.Size(57, 50)
        Me.btnProdDetras.TabIndex = 68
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
        Me.btnProdDelante.Location = New System.Drawing.Point(548, 0)
        Me.btnProdDelante.Name = "btnProdDelante"
        Me.btnProdDelante.Size = New System.Drawing.Size(57, 50)
        Me.btnProdDelante.TabIndex = 67
        Me.btnProdDelante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdDelante.UseVisualStyleBackColor = False
        '
        'btnMesa
        '
        Me.btnMesa.BackColor = System.Drawing.Color.White
        Me.btnMesa.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnMesa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMesa.ForeColor = System.Drawing.Color.Navy
        Me.btnMesa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMesa.ImageIndex = 6
        Me.btnMesa.ImageList = Me.ImgFamilias
        Me.btnMesa.Location = New System.Drawing.Point(0, 39)
        Me.btnMesa.Name = "btnMesa"
        Me.btnMesa.Size = New System.Drawing.Size(394, 39)
        Me.btnMesa.TabIndex = 69
        Me.btnMesa.Text = "    MESA(F3): 001 - MESA 1"
        Me.btnMesa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMesa.UseVisualStyleBackColor = False
        '
        'btnACocina
        '
        Me.btnACocina.BackColor = System.Drawing.Color.Orange
        Me.btnACocina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnACocina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnACocina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnACocina.ForeColor = System.Drawing.Color.Black
        Me.btnACocina.Image = CType(resources.GetObject("btnACocina.Image"), System.Drawing.Image)
        Me.btnACocina.Location = New System.Drawing.Point(254, 0)
        Me.btnACocina.Name = "btnACocina"
        Me.btnACocina.Size = New System.Drawing.Size(140, 41)
        Me.btnACocina.TabIndex = 70
        Me.btnACocina.Text = "PASAR A &COCINA (ALT + C)"
        Me.btnACocina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnACocina.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.btnImprimir.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.White
        Me.btnImprimir.Image = CType(resources.GetObject("btnImprimir.Image"), System.Drawing.Image)
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(269, 0)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(125, 35)
        Me.btnImprimir.TabIndex = 71
        Me.btnImprimir.Text = "I&MPRIMIR"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 611.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1011, 717)
        Me.TableLayoutPanel1.TabIndex = 72
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstTicket)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.lbNTicket)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.btnMesa)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.btnVendedor)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(394, 711)
        Me.Panel2.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnACocina)
        Me.Panel4.Controls.Add(Me.btnDesAparcar)
        Me.Panel4.Controls.Add(Me.btnAparcar)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 96)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(394, 41)
        Me.Panel4.TabIndex = 70
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnVenta)
        Me.Panel3.Controls.Add(Me.btnImprimir)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 395)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(394, 35)
        Me.Panel3.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.grOperaciones, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 430)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(394, 281)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelArticulos)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(403, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(605, 711)
        Me.Panel1.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblProducto)
        Me.Panel8.Controls.Add(Me.btnFamDetras)
        Me.Panel8.Controls.Add(Me.btnFamDelante)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 436)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(605, 27)
        Me.Panel8.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.gbFamilias)
        Me.Panel7.Controls.Add(Me.GroupBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 463)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(605, 248)
        Me.Panel7.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.btnProdDetras)
        Me.Panel5.Controls.Add(Me.btnProdDelante)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(605, 50)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lbProductos)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(491, 50)
        Me.Panel6.TabIndex = 69
        '
        'frmTPV_PUBS2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1011, 717)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTPV_PUBS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TERMINAL DE TPV"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox3.ResumeLayout(False)
        Me.grOperaciones.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbFamilias.ResumeLayout(False)
        Me.PanelFamMarc.ResumeLayout(False)
        Me.PanelArticulos.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
