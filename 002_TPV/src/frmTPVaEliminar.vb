Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPVaEliminar))
        Me.btnDesAparcar = New System.Windows.Forms.Button
        Me.btnVendedor = New System.Windows.Forms.Button
        Me.btnListas = New System.Windows.Forms.Button
        Me.btnAparcar = New System.Windows.Forms.Button
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.btnDescripcion = New System.Windows.Forms.Button
        Me.Impresoras = New System.Windows.Forms.PrintDialog
        Me.btnImagenArticulo = New System.Windows.Forms.Button
        Me.ImgFamilias = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbRefFab = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnAlmacen = New System.Windows.Forms.Button
        Me.lblCdArticulo = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btn0 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnCantidad = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBuscarCodigo = New System.Windows.Forms.TextBox
        Me.btnComa = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btnBusqueda = New System.Windows.Forms.Button
        Me.lbCodBarras = New System.Windows.Forms.Label
        Me.btnBuscarFac = New System.Windows.Forms.Button
        Me.cmbTemporada = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbDepto = New System.Windows.Forms.ComboBox
        Me.txtCodigoArt = New System.Windows.Forms.TextBox
        Me.txtCodBarras = New System.Windows.Forms.TextBox
        Me.txtCodPropio = New System.Windows.Forms.TextBox
        Me.txtArticulo = New System.Windows.Forms.TextBox
        Me.txtRefFab = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbMarca = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbFamilia = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tEsperaTabla = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbProductos = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Tabla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Label15 = New System.Windows.Forms.Label
        Me.tEsperaVisor = New System.Windows.Forms.Timer(Me.components)
        Me.ComVisor = New AxMSCommLib.AxMSComm
        Me.lbArticulo = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lbEntregaTarjeta = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lbDescripcion = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btn5 = New System.Windows.Forms.Button
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblTotalUltima = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbEntregaEfectivo = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.gbUltimaVenta = New System.Windows.Forms.GroupBox
        Me.lblDevolucion = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbPrecio = New System.Windows.Forms.TextBox
        Me.PanelTallas = New System.Windows.Forms.Panel
        Me.btnStockTallas = New System.Windows.Forms.Button
        Me.PanelTalla = New System.Windows.Forms.Panel
        Me.lblColor = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblDiferencia = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblMinimo = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblCantidad = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblTalla = New System.Windows.Forms.Label
        Me.lblCodAlmacen = New System.Windows.Forms.Label
        Me.lblAlmacen = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblGrupoColores = New System.Windows.Forms.Label
        Me.lblGrupoTallas = New System.Windows.Forms.Label
        Me.lblNomGrupoTallas = New System.Windows.Forms.Label
        Me.btnSup = New System.Windows.Forms.Button
        Me.cColor = New System.Windows.Forms.ColumnHeader
        Me.btn1 = New System.Windows.Forms.Button
        Me.grOperaciones = New System.Windows.Forms.GroupBox
        Me.btnAbrirCajon = New System.Windows.Forms.Button
        Me.btnCrearAlb = New System.Windows.Forms.Button
        Me.btnAcciones = New System.Windows.Forms.Button
        Me.btnCredito = New System.Windows.Forms.Button
        Me.btnNoCobrar = New System.Windows.Forms.Button
        Me.btnTickets = New System.Windows.Forms.Button
        Me.btnMovimientos = New System.Windows.Forms.Button
        Me.btnCierre = New System.Windows.Forms.Button
        Me.btnCanVenta = New System.Windows.Forms.Button
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnConManual = New System.Windows.Forms.Button
        Me.btnDevolucion = New System.Windows.Forms.Button
        Me.cGrupoColores = New System.Windows.Forms.ColumnHeader
        Me.lstProductos = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.btnVenta = New System.Windows.Forms.Button
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.lstCantidad = New System.Windows.Forms.ColumnHeader
        Me.lstConcepto = New System.Windows.Forms.ColumnHeader
        Me.lstPrecio = New System.Windows.Forms.ColumnHeader
        Me.lstImporte = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cCodAlmacen = New System.Windows.Forms.ColumnHeader
        Me.btnFactura = New System.Windows.Forms.Button
        Me.lbFechaHora = New System.Windows.Forms.Label
        Me.ActCambios = New System.Windows.Forms.Timer(Me.components)
        Me.lbNTicket = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtCantidad = New System.Windows.Forms.Label
        Me.btnEnter = New System.Windows.Forms.Button
        Me.btnPasar = New System.Windows.Forms.Button
        Me.gbArticulo = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cPrecioOriginal = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3.SuspendLayout()
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComVisor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbUltimaVenta.SuspendLayout()
        Me.PanelTallas.SuspendLayout()
        Me.PanelTalla.SuspendLayout()
        Me.grOperaciones.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbArticulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDesAparcar
        '
        Me.btnDesAparcar.BackColor = System.Drawing.Color.Aquamarine
        Me.btnDesAparcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDesAparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesAparcar.ForeColor = System.Drawing.Color.Black
        Me.btnDesAparcar.Image = CType(resources.GetObject("btnDesAparcar.Image"), System.Drawing.Image)
        Me.btnDesAparcar.Location = New System.Drawing.Point(280, 38)
        Me.btnDesAparcar.Name = "btnDesAparcar"
        Me.btnDesAparcar.Size = New System.Drawing.Size(113, 40)
        Me.btnDesAparcar.TabIndex = 119
        Me.btnDesAparcar.Text = "&RECUPERAR (Alt+R)"
        Me.btnDesAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDesAparcar.UseVisualStyleBackColor = False
        '
        'btnVendedor
        '
        Me.btnVendedor.BackColor = System.Drawing.Color.White
        Me.btnVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVendedor.ForeColor = System.Drawing.Color.Navy
        Me.btnVendedor.Image = CType(resources.GetObject("btnVendedor.Image"), System.Drawing.Image)
        Me.btnVendedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.Location = New System.Drawing.Point(3, 3)
        Me.btnVendedor.Name = "btnVendedor"
        Me.btnVendedor.Size = New System.Drawing.Size(390, 32)
        Me.btnVendedor.TabIndex = 104
        Me.btnVendedor.Text = "   VENDEDOR(F1): 01-Carlos Ruiz"
        Me.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.UseVisualStyleBackColor = False
        '
        'btnListas
        '
        Me.btnListas.BackColor = System.Drawing.Color.Navy
        Me.btnListas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListas.ForeColor = System.Drawing.Color.White
        Me.btnListas.Image = CType(resources.GetObject("btnListas.Image"), System.Drawing.Image)
        Me.btnListas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnListas.Location = New System.Drawing.Point(85, 120)
        Me.btnListas.Name = "btnListas"
        Me.btnListas.Size = New System.Drawing.Size(75, 55)
        Me.btnListas.TabIndex = 58
        Me.btnListas.Text = "LISTAS (May+F12)"
        Me.btnListas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnListas.UseVisualStyleBackColor = False
        '
        'btnAparcar
        '
        Me.btnAparcar.BackColor = System.Drawing.Color.LightCoral
        Me.btnAparcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAparcar.ForeColor = System.Drawing.Color.Black
        Me.btnAparcar.Image = CType(resources.GetObject("btnAparcar.Image"), System.Drawing.Image)
        Me.btnAparcar.Location = New System.Drawing.Point(163, 38)
        Me.btnAparcar.Name = "btnAparcar"
        Me.btnAparcar.Size = New System.Drawing.Size(111, 40)
        Me.btnAparcar.TabIndex = 118
        Me.btnAparcar.Text = "&APARCAR (Alt+A)"
        Me.btnAparcar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAparcar.UseVisualStyleBackColor = False
        '
        'btnAñadir
        '
        Me.btnAñadir.BackColor = System.Drawing.Color.Navy
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.Location = New System.Drawing.Point(175, 35)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(25, 20)
        Me.btnAñadir.TabIndex = 57
        Me.btnAñadir.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Navy
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(899, 3)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(119, 45)
        Me.btnSalir.TabIndex = 117
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnDescripcion
        '
        Me.btnDescripcion.BackColor = System.Drawing.Color.Navy
        Me.btnDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescripcion.ForeColor = System.Drawing.Color.White
        Me.btnDescripcion.Image = CType(resources.GetObject("btnDescripcion.Image"), System.Drawing.Image)
        Me.btnDescripcion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDescripcion.Location = New System.Drawing.Point(85, 120)
        Me.btnDescripcion.Name = "btnDescripcion"
        Me.btnDescripcion.Size = New System.Drawing.Size(75, 55)
        Me.btnDescripcion.TabIndex = 4
        Me.btnDescripcion.Text = "DESCRIP. (May+F12)"
        Me.btnDescripcion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDescripcion.UseVisualStyleBackColor = False
        Me.btnDescripcion.Visible = False
        '
        'btnImagenArticulo
        '
        Me.btnImagenArticulo.BackColor = System.Drawing.Color.Navy
        Me.btnImagenArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImagenArticulo.ForeColor = System.Drawing.Color.White
        Me.btnImagenArticulo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImagenArticulo.ImageIndex = 5
        Me.btnImagenArticulo.ImageList = Me.ImgFamilias
        Me.btnImagenArticulo.Location = New System.Drawing.Point(350, 80)
        Me.btnImagenArticulo.Name = "btnImagenArticulo"
        Me.btnImagenArticulo.Size = New System.Drawing.Size(90, 40)
        Me.btnImagenArticulo.TabIndex = 36
        Me.btnImagenArticulo.Text = "IMAGEN"
        Me.btnImagenArticulo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImagenArticulo.UseVisualStyleBackColor = False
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
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(180, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Cod Barras:"
        '
        'lbRefFab
        '
        Me.lbRefFab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbRefFab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbRefFab.ForeColor = System.Drawing.Color.White
        Me.lbRefFab.Location = New System.Drawing.Point(370, 40)
        Me.lbRefFab.Name = "lbRefFab"
        Me.lbRefFab.Size = New System.Drawing.Size(75, 16)
        Me.lbRefFab.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(308, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 16)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Ref Fab:"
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
        Me.btnAlmacen.Size = New System.Drawing.Size(80, 55)
        Me.btnAlmacen.TabIndex = 3
        Me.btnAlmacen.Text = "ALMACEN (F10)"
        Me.btnAlmacen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAlmacen.UseVisualStyleBackColor = False
        '
        'lblCdArticulo
        '
        Me.lblCdArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCdArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCdArticulo.ForeColor = System.Drawing.Color.Black
        Me.lblCdArticulo.Location = New System.Drawing.Point(85, 20)
        Me.lblCdArticulo.Name = "lblCdArticulo"
        Me.lblCdArticulo.Size = New System.Drawing.Size(80, 16)
        Me.lblCdArticulo.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Cod Art:"
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.White
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(50, 150)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(40, 35)
        Me.btn0.TabIndex = 8
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.GroupBox3.Controls.Add(Me.btnListas)
        Me.GroupBox3.Controls.Add(Me.btnAñadir)
        Me.GroupBox3.Controls.Add(Me.btnAlmacen)
        Me.GroupBox3.Controls.Add(Me.btnDescripcion)
        Me.GroupBox3.Controls.Add(Me.btnCancelar)
        Me.GroupBox3.Controls.Add(Me.btnModificar)
        Me.GroupBox3.Controls.Add(Me.btnCantidad)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtBuscarCodigo)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(398, 503)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(165, 235)
        Me.GroupBox3.TabIndex = 116
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "AÑADIR ARTICULO"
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
        Me.btnCancelar.Size = New System.Drawing.Size(155, 25)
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
        Me.btnModificar.Location = New System.Drawing.Point(85, 60)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(75, 55)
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
        Me.btnCantidad.Size = New System.Drawing.Size(80, 55)
        Me.btnCantidad.TabIndex = 1
        Me.btnCantidad.Text = "CANTIDAD (F7)"
        Me.btnCantidad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCantidad.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(157, 16)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "CODIGO (Bar. Prop.) (F6):"
        '
        'txtBuscarCodigo
        '
        Me.txtBuscarCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscarCodigo.Location = New System.Drawing.Point(5, 35)
        Me.txtBuscarCodigo.Name = "txtBuscarCodigo"
        Me.txtBuscarCodigo.Size = New System.Drawing.Size(155, 22)
        Me.txtBuscarCodigo.TabIndex = 0
        '
        'btnComa
        '
        Me.btnComa.BackColor = System.Drawing.Color.White
        Me.btnComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComa.Location = New System.Drawing.Point(90, 150)
        Me.btnComa.Name = "btnComa"
        Me.btnComa.Size = New System.Drawing.Size(40, 35)
        Me.btnComa.TabIndex = 7
        Me.btnComa.Text = ","
        Me.btnComa.UseVisualStyleBackColor = False
        Me.btnComa.Visible = False
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.White
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(10, 45)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(40, 35)
        Me.btn7.TabIndex = 6
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.White
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(50, 45)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(40, 35)
        Me.btn8.TabIndex = 5
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.White
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(90, 45)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(40, 35)
        Me.btn9.TabIndex = 4
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.White
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(50, 115)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(40, 35)
        Me.btn2.TabIndex = 3
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.White
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(90, 115)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(40, 35)
        Me.btn3.TabIndex = 2
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.White
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(90, 80)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(40, 35)
        Me.btn6.TabIndex = 1
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.White
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(10, 80)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(40, 35)
        Me.btn4.TabIndex = 0
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'btnBusqueda
        '
        Me.btnBusqueda.BackColor = System.Drawing.Color.White
        Me.btnBusqueda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBusqueda.ForeColor = System.Drawing.Color.Navy
        Me.btnBusqueda.Image = CType(resources.GetObject("btnBusqueda.Image"), System.Drawing.Image)
        Me.btnBusqueda.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBusqueda.Location = New System.Drawing.Point(773, 3)
        Me.btnBusqueda.Name = "btnBusqueda"
        Me.btnBusqueda.Size = New System.Drawing.Size(120, 45)
        Me.btnBusqueda.TabIndex = 115
        Me.btnBusqueda.Text = "BUSCAR  (F9)    "
        Me.btnBusqueda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBusqueda.UseVisualStyleBackColor = False
        '
        'lbCodBarras
        '
        Me.lbCodBarras.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCodBarras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCodBarras.ForeColor = System.Drawing.Color.White
        Me.lbCodBarras.Location = New System.Drawing.Point(260, 20)
        Me.lbCodBarras.Name = "lbCodBarras"
        Me.lbCodBarras.Size = New System.Drawing.Size(185, 16)
        Me.lbCodBarras.TabIndex = 33
        '
        'btnBuscarFac
        '
        Me.btnBuscarFac.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBuscarFac.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarFac.ForeColor = System.Drawing.Color.Black
        Me.btnBuscarFac.Image = CType(resources.GetObject("btnBuscarFac.Image"), System.Drawing.Image)
        Me.btnBuscarFac.Location = New System.Drawing.Point(206, 458)
        Me.btnBuscarFac.Name = "btnBuscarFac"
        Me.btnBuscarFac.Size = New System.Drawing.Size(187, 40)
        Me.btnBuscarFac.TabIndex = 114
        Me.btnBuscarFac.Text = "BUSCAR FACT. (May+F4)"
        Me.btnBuscarFac.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscarFac.UseVisualStyleBackColor = False
        '
        'cmbTemporada
        '
        Me.cmbTemporada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemporada.DropDownWidth = 280
        Me.cmbTemporada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTemporada.Location = New System.Drawing.Point(733, 143)
        Me.cmbTemporada.Name = "cmbTemporada"
        Me.cmbTemporada.Size = New System.Drawing.Size(285, 24)
        Me.cmbTemporada.TabIndex = 141
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.Window
        Me.Label28.Location = New System.Drawing.Point(629, 148)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 16)
        Me.Label28.TabIndex = 140
        Me.Label28.Text = "Temporada:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbDepto
        '
        Me.cmbDepto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepto.DropDownWidth = 280
        Me.cmbDepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepto.Location = New System.Drawing.Point(493, 143)
        Me.cmbDepto.Name = "cmbDepto"
        Me.cmbDepto.Size = New System.Drawing.Size(130, 24)
        Me.cmbDepto.TabIndex = 139
        '
        'txtCodigoArt
        '
        Me.txtCodigoArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoArt.Location = New System.Drawing.Point(953, 113)
        Me.txtCodigoArt.MaxLength = 6
        Me.txtCodigoArt.Name = "txtCodigoArt"
        Me.txtCodigoArt.Size = New System.Drawing.Size(65, 22)
        Me.txtCodigoArt.TabIndex = 136
        '
        'txtCodBarras
        '
        Me.txtCodBarras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodBarras.Location = New System.Drawing.Point(493, 113)
        Me.txtCodBarras.MaxLength = 20
        Me.txtCodBarras.Name = "txtCodBarras"
        Me.txtCodBarras.Size = New System.Drawing.Size(130, 22)
        Me.txtCodBarras.TabIndex = 132
        '
        'txtCodPropio
        '
        Me.txtCodPropio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodPropio.Location = New System.Drawing.Point(733, 113)
        Me.txtCodPropio.MaxLength = 20
        Me.txtCodPropio.Name = "txtCodPropio"
        Me.txtCodPropio.Size = New System.Drawing.Size(130, 22)
        Me.txtCodPropio.TabIndex = 133
        '
        'txtArticulo
        '
        Me.txtArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticulo.Location = New System.Drawing.Point(493, 53)
        Me.txtArticulo.MaxLength = 25
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(264, 22)
        Me.txtArticulo.TabIndex = 125
        '
        'txtRefFab
        '
        Me.txtRefFab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefFab.Location = New System.Drawing.Point(873, 53)
        Me.txtRefFab.MaxLength = 100
        Me.txtRefFab.Name = "txtRefFab"
        Me.txtRefFab.Size = New System.Drawing.Size(145, 22)
        Me.txtRefFab.TabIndex = 126
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.Window
        Me.Label26.Location = New System.Drawing.Point(873, 118)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 16)
        Me.Label26.TabIndex = 137
        Me.Label26.Text = "Cod. Art.:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.Window
        Me.Label25.Location = New System.Drawing.Point(633, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(95, 16)
        Me.Label25.TabIndex = 135
        Me.Label25.Text = "Cod. &Propio:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMarca
        '
        Me.cmbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarca.DropDownWidth = 260
        Me.cmbMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarca.Location = New System.Drawing.Point(793, 83)
        Me.cmbMarca.Name = "cmbMarca"
        Me.cmbMarca.Size = New System.Drawing.Size(225, 24)
        Me.cmbMarca.TabIndex = 128
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(738, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "&Marca:"
        '
        'cmbFamilia
        '
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.DropDownWidth = 280
        Me.cmbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.Location = New System.Drawing.Point(493, 83)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(235, 24)
        Me.cmbFamilia.TabIndex = 127
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(396, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 25)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "Nombre (F3):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tEsperaTabla
        '
        Me.tEsperaTabla.Enabled = True
        Me.tEsperaTabla.Interval = 250
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(769, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 25)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Ref. Fab (F8):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbProductos
        '
        Me.lbProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductos.ForeColor = System.Drawing.Color.White
        Me.lbProductos.Location = New System.Drawing.Point(403, 28)
        Me.lbProductos.Name = "lbProductos"
        Me.lbProductos.Size = New System.Drawing.Size(315, 20)
        Me.lbProductos.TabIndex = 123
        Me.lbProductos.Text = "BÚSQUEDA DE ARTÍCULOS"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(428, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 16)
        Me.Label27.TabIndex = 130
        Me.Label27.Text = "&Familia:"
        '
        'Tabla
        '
        Me.Tabla.Location = New System.Drawing.Point(5, 125)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.OcxState = CType(resources.GetObject("Tabla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Tabla.Size = New System.Drawing.Size(440, 85)
        Me.Tabla.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(3, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(385, 25)
        Me.Label15.TabIndex = 122
        Me.Label15.Text = "(ALT + T) TICKET ACTUAL"
        '
        'tEsperaVisor
        '
        Me.tEsperaVisor.Enabled = True
        Me.tEsperaVisor.Interval = 10000
        '
        'ComVisor
        '
        Me.ComVisor.Enabled = True
        Me.ComVisor.Location = New System.Drawing.Point(353, 3)
        Me.ComVisor.Name = "ComVisor"
        Me.ComVisor.OcxState = CType(resources.GetObject("ComVisor.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ComVisor.Size = New System.Drawing.Size(38, 38)
        Me.ComVisor.TabIndex = 121
        '
        'lbArticulo
        '
        Me.lbArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbArticulo.ForeColor = System.Drawing.Color.White
        Me.lbArticulo.Location = New System.Drawing.Point(85, 40)
        Me.lbArticulo.Name = "lbArticulo"
        Me.lbArticulo.Size = New System.Drawing.Size(217, 16)
        Me.lbArticulo.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(35, 125)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(175, 24)
        Me.Label21.TabIndex = 122
        Me.Label21.Text = "ENTREGA TARJETA:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbEntregaTarjeta
        '
        Me.lbEntregaTarjeta.BackColor = System.Drawing.Color.White
        Me.lbEntregaTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEntregaTarjeta.ForeColor = System.Drawing.Color.Navy
        Me.lbEntregaTarjeta.Location = New System.Drawing.Point(215, 120)
        Me.lbEntregaTarjeta.Name = "lbEntregaTarjeta"
        Me.lbEntregaTarjeta.Size = New System.Drawing.Size(215, 40)
        Me.lbEntregaTarjeta.TabIndex = 121
        Me.lbEntregaTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(70, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(136, 24)
        Me.Label16.TabIndex = 120
        Me.Label16.Text = "TOTAL TICKET:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbDescripcion
        '
        Me.lbDescripcion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDescripcion.ForeColor = System.Drawing.Color.White
        Me.lbDescripcion.Location = New System.Drawing.Point(85, 60)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(360, 16)
        Me.lbDescripcion.TabIndex = 5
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
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(50, 80)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(40, 35)
        Me.btn5.TabIndex = 9
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(125, 80)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(220, 40)
        Me.txtObservaciones.TabIndex = 7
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
        'lblTotalUltima
        '
        Me.lblTotalUltima.BackColor = System.Drawing.Color.White
        Me.lblTotalUltima.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalUltima.ForeColor = System.Drawing.Color.Navy
        Me.lblTotalUltima.Location = New System.Drawing.Point(215, 30)
        Me.lblTotalUltima.Name = "lblTotalUltima"
        Me.lblTotalUltima.Size = New System.Drawing.Size(215, 40)
        Me.lblTotalUltima.TabIndex = 119
        Me.lblTotalUltima.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 24)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "ENTREGA EFECTIVO:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbEntregaEfectivo
        '
        Me.lbEntregaEfectivo.BackColor = System.Drawing.Color.White
        Me.lbEntregaEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEntregaEfectivo.ForeColor = System.Drawing.Color.Navy
        Me.lbEntregaEfectivo.Location = New System.Drawing.Point(215, 75)
        Me.lbEntregaEfectivo.Name = "lbEntregaEfectivo"
        Me.lbEntregaEfectivo.Size = New System.Drawing.Size(215, 40)
        Me.lbEntregaEfectivo.TabIndex = 117
        Me.lbEntregaEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(70, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 24)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "CAMBIO:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbUltimaVenta
        '
        Me.gbUltimaVenta.BackColor = System.Drawing.Color.LightSkyBlue
        Me.gbUltimaVenta.Controls.Add(Me.Label21)
        Me.gbUltimaVenta.Controls.Add(Me.lbEntregaTarjeta)
        Me.gbUltimaVenta.Controls.Add(Me.Label16)
        Me.gbUltimaVenta.Controls.Add(Me.lblTotalUltima)
        Me.gbUltimaVenta.Controls.Add(Me.Label14)
        Me.gbUltimaVenta.Controls.Add(Me.lbEntregaEfectivo)
        Me.gbUltimaVenta.Controls.Add(Me.Label12)
        Me.gbUltimaVenta.Controls.Add(Me.lblDevolucion)
        Me.gbUltimaVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUltimaVenta.ForeColor = System.Drawing.Color.Black
        Me.gbUltimaVenta.Location = New System.Drawing.Point(568, 503)
        Me.gbUltimaVenta.Name = "gbUltimaVenta"
        Me.gbUltimaVenta.Size = New System.Drawing.Size(450, 235)
        Me.gbUltimaVenta.TabIndex = 120
        Me.gbUltimaVenta.TabStop = False
        Me.gbUltimaVenta.Text = "ULTIMA VENTA"
        Me.gbUltimaVenta.Visible = False
        '
        'lblDevolucion
        '
        Me.lblDevolucion.BackColor = System.Drawing.Color.White
        Me.lblDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevolucion.ForeColor = System.Drawing.Color.Navy
        Me.lblDevolucion.Location = New System.Drawing.Point(215, 165)
        Me.lblDevolucion.Name = "lblDevolucion"
        Me.lblDevolucion.Size = New System.Drawing.Size(215, 40)
        Me.lblDevolucion.TabIndex = 115
        Me.lblDevolucion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Descripción:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Artículo:"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.Window
        Me.Label23.Location = New System.Drawing.Point(389, 118)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(99, 16)
        Me.Label23.TabIndex = 134
        Me.Label23.Text = "C&od. Barras:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(5, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 16)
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
        'PanelTallas
        '
        Me.PanelTallas.Controls.Add(Me.btnStockTallas)
        Me.PanelTallas.Controls.Add(Me.PanelTalla)
        Me.PanelTallas.Location = New System.Drawing.Point(5, 125)
        Me.PanelTallas.Name = "PanelTallas"
        Me.PanelTallas.Size = New System.Drawing.Size(440, 85)
        Me.PanelTallas.TabIndex = 35
        Me.PanelTallas.Visible = False
        '
        'btnStockTallas
        '
        Me.btnStockTallas.BackColor = System.Drawing.Color.Navy
        Me.btnStockTallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockTallas.ForeColor = System.Drawing.Color.White
        Me.btnStockTallas.Image = CType(resources.GetObject("btnStockTallas.Image"), System.Drawing.Image)
        Me.btnStockTallas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStockTallas.Location = New System.Drawing.Point(345, 15)
        Me.btnStockTallas.Name = "btnStockTallas"
        Me.btnStockTallas.Size = New System.Drawing.Size(90, 55)
        Me.btnStockTallas.TabIndex = 34
        Me.btnStockTallas.Text = "VER &STOCK (Alt + S)"
        Me.btnStockTallas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStockTallas.UseVisualStyleBackColor = False
        '
        'PanelTalla
        '
        Me.PanelTalla.Controls.Add(Me.lblColor)
        Me.PanelTalla.Controls.Add(Me.Label19)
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
        Me.PanelTalla.Controls.Add(Me.lblGrupoColores)
        Me.PanelTalla.Controls.Add(Me.lblGrupoTallas)
        Me.PanelTalla.Controls.Add(Me.lblNomGrupoTallas)
        Me.PanelTalla.Location = New System.Drawing.Point(0, 5)
        Me.PanelTalla.Name = "PanelTalla"
        Me.PanelTalla.Size = New System.Drawing.Size(340, 80)
        Me.PanelTalla.TabIndex = 36
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.ForeColor = System.Drawing.Color.White
        Me.lblColor.Location = New System.Drawing.Point(70, 55)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(60, 16)
        Me.lblColor.TabIndex = 51
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(70, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 16)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Color"
        '
        'lblDiferencia
        '
        Me.lblDiferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiferencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDiferencia.ForeColor = System.Drawing.Color.White
        Me.lblDiferencia.Location = New System.Drawing.Point(280, 55)
        Me.lblDiferencia.Name = "lblDiferencia"
        Me.lblDiferencia.Size = New System.Drawing.Size(55, 16)
        Me.lblDiferencia.TabIndex = 44
        Me.lblDiferencia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(280, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 16)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Dif."
        '
        'lblMinimo
        '
        Me.lblMinimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinimo.ForeColor = System.Drawing.Color.White
        Me.lblMinimo.Location = New System.Drawing.Point(220, 55)
        Me.lblMinimo.Name = "lblMinimo"
        Me.lblMinimo.Size = New System.Drawing.Size(55, 16)
        Me.lblMinimo.TabIndex = 42
        Me.lblMinimo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(220, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 16)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Mín."
        '
        'lblCantidad
        '
        Me.lblCantidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCantidad.ForeColor = System.Drawing.Color.White
        Me.lblCantidad.Location = New System.Drawing.Point(150, 55)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.Size = New System.Drawing.Size(65, 16)
        Me.lblCantidad.TabIndex = 40
        Me.lblCantidad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(150, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 16)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Cant."
        '
        'lblTalla
        '
        Me.lblTalla.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTalla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTalla.ForeColor = System.Drawing.Color.White
        Me.lblTalla.Location = New System.Drawing.Point(5, 55)
        Me.lblTalla.Name = "lblTalla"
        Me.lblTalla.Size = New System.Drawing.Size(60, 16)
        Me.lblTalla.TabIndex = 38
        '
        'lblCodAlmacen
        '
        Me.lblCodAlmacen.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCodAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodAlmacen.ForeColor = System.Drawing.Color.White
        Me.lblCodAlmacen.Location = New System.Drawing.Point(75, 10)
        Me.lblCodAlmacen.Name = "lblCodAlmacen"
        Me.lblCodAlmacen.Size = New System.Drawing.Size(30, 16)
        Me.lblCodAlmacen.TabIndex = 37
        '
        'lblAlmacen
        '
        Me.lblAlmacen.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlmacen.ForeColor = System.Drawing.Color.White
        Me.lblAlmacen.Location = New System.Drawing.Point(105, 10)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(230, 16)
        Me.lblAlmacen.TabIndex = 35
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 10)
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
        Me.Label18.Size = New System.Drawing.Size(35, 16)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Talla"
        '
        'lblGrupoColores
        '
        Me.lblGrupoColores.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGrupoColores.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGrupoColores.ForeColor = System.Drawing.Color.White
        Me.lblGrupoColores.Location = New System.Drawing.Point(120, 35)
        Me.lblGrupoColores.Name = "lblGrupoColores"
        Me.lblGrupoColores.Size = New System.Drawing.Size(30, 16)
        Me.lblGrupoColores.TabIndex = 49
        Me.lblGrupoColores.Visible = False
        '
        'lblGrupoTallas
        '
        Me.lblGrupoTallas.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGrupoTallas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGrupoTallas.ForeColor = System.Drawing.Color.White
        Me.lblGrupoTallas.Location = New System.Drawing.Point(60, 35)
        Me.lblGrupoTallas.Name = "lblGrupoTallas"
        Me.lblGrupoTallas.Size = New System.Drawing.Size(30, 16)
        Me.lblGrupoTallas.TabIndex = 48
        Me.lblGrupoTallas.Visible = False
        '
        'lblNomGrupoTallas
        '
        Me.lblNomGrupoTallas.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNomGrupoTallas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNomGrupoTallas.ForeColor = System.Drawing.Color.White
        Me.lblNomGrupoTallas.Location = New System.Drawing.Point(90, 35)
        Me.lblNomGrupoTallas.Name = "lblNomGrupoTallas"
        Me.lblNomGrupoTallas.Size = New System.Drawing.Size(230, 16)
        Me.lblNomGrupoTallas.TabIndex = 46
        Me.lblNomGrupoTallas.Visible = False
        '
        'btnSup
        '
        Me.btnSup.BackColor = System.Drawing.Color.White
        Me.btnSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSup.Location = New System.Drawing.Point(10, 150)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(40, 35)
        Me.btnSup.TabIndex = 10
        Me.btnSup.Text = "Sup"
        Me.btnSup.UseVisualStyleBackColor = False
        '
        'cColor
        '
        Me.cColor.Text = "Color"
        Me.cColor.Width = 0
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.White
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(10, 115)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(40, 35)
        Me.btn1.TabIndex = 11
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'grOperaciones
        '
        Me.grOperaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grOperaciones.Controls.Add(Me.btnAbrirCajon)
        Me.grOperaciones.Controls.Add(Me.btnCrearAlb)
        Me.grOperaciones.Controls.Add(Me.btnAcciones)
        Me.grOperaciones.Controls.Add(Me.btnCredito)
        Me.grOperaciones.Controls.Add(Me.btnNoCobrar)
        Me.grOperaciones.Controls.Add(Me.btnTickets)
        Me.grOperaciones.Controls.Add(Me.btnMovimientos)
        Me.grOperaciones.Controls.Add(Me.btnCierre)
        Me.grOperaciones.Controls.Add(Me.btnCanVenta)
        Me.grOperaciones.Controls.Add(Me.btnQuitar)
        Me.grOperaciones.Controls.Add(Me.btnConManual)
        Me.grOperaciones.Controls.Add(Me.btnDevolucion)
        Me.grOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grOperaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grOperaciones.Location = New System.Drawing.Point(3, 503)
        Me.grOperaciones.Name = "grOperaciones"
        Me.grOperaciones.Size = New System.Drawing.Size(390, 235)
        Me.grOperaciones.TabIndex = 107
        Me.grOperaciones.TabStop = False
        Me.grOperaciones.Text = "OPERACIONES"
        '
        'btnAbrirCajon
        '
        Me.btnAbrirCajon.BackColor = System.Drawing.Color.Navy
        Me.btnAbrirCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirCajon.ForeColor = System.Drawing.Color.White
        Me.btnAbrirCajon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAbrirCajon.ImageIndex = 3
        Me.btnAbrirCajon.ImageList = Me.ImgFamilias
        Me.btnAbrirCajon.Location = New System.Drawing.Point(294, 150)
        Me.btnAbrirCajon.Name = "btnAbrirCajon"
        Me.btnAbrirCajon.Size = New System.Drawing.Size(90, 60)
        Me.btnAbrirCajon.TabIndex = 11
        Me.btnAbrirCajon.Text = "&ABR. CAJÓN (Alt+B)"
        Me.btnAbrirCajon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrirCajon.UseVisualStyleBackColor = False
        '
        'btnCrearAlb
        '
        Me.btnCrearAlb.BackColor = System.Drawing.Color.Navy
        Me.btnCrearAlb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCrearAlb.ForeColor = System.Drawing.Color.White
        Me.btnCrearAlb.Image = CType(resources.GetObject("btnCrearAlb.Image"), System.Drawing.Image)
        Me.btnCrearAlb.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCrearAlb.Location = New System.Drawing.Point(6, 150)
        Me.btnCrearAlb.Name = "btnCrearAlb"
        Me.btnCrearAlb.Size = New System.Drawing.Size(95, 60)
        Me.btnCrearAlb.TabIndex = 8
        Me.btnCrearAlb.Text = "ALB. ENT&R. (Alt+R)"
        Me.btnCrearAlb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCrearAlb.UseVisualStyleBackColor = False
        '
        'btnAcciones
        '
        Me.btnAcciones.BackColor = System.Drawing.Color.Navy
        Me.btnAcciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcciones.ForeColor = System.Drawing.Color.White
        Me.btnAcciones.Image = CType(resources.GetObject("btnAcciones.Image"), System.Drawing.Image)
        Me.btnAcciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAcciones.Location = New System.Drawing.Point(294, 18)
        Me.btnAcciones.Name = "btnAcciones"
        Me.btnAcciones.Size = New System.Drawing.Size(90, 60)
        Me.btnAcciones.TabIndex = 3
        Me.btnAcciones.Text = "ACCIO&NES (Alt+N)"
        Me.btnAcciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAcciones.UseVisualStyleBackColor = False
        '
        'btnCredito
        '
        Me.btnCredito.BackColor = System.Drawing.Color.Navy
        Me.btnCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCredito.ForeColor = System.Drawing.Color.White
        Me.btnCredito.Image = CType(resources.GetObject("btnCredito.Image"), System.Drawing.Image)
        Me.btnCredito.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCredito.Location = New System.Drawing.Point(198, 150)
        Me.btnCredito.Name = "btnCredito"
        Me.btnCredito.Size = New System.Drawing.Size(95, 60)
        Me.btnCredito.TabIndex = 10
        Me.btnCredito.Text = "&CREDITO (Alt+C)"
        Me.btnCredito.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCredito.UseVisualStyleBackColor = False
        '
        'btnNoCobrar
        '
        Me.btnNoCobrar.BackColor = System.Drawing.Color.Navy
        Me.btnNoCobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoCobrar.ForeColor = System.Drawing.Color.White
        Me.btnNoCobrar.Image = CType(resources.GetObject("btnNoCobrar.Image"), System.Drawing.Image)
        Me.btnNoCobrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNoCobrar.Location = New System.Drawing.Point(102, 84)
        Me.btnNoCobrar.Name = "btnNoCobrar"
        Me.btnNoCobrar.Size = New System.Drawing.Size(95, 60)
        Me.btnNoCobrar.TabIndex = 5
        Me.btnNoCobrar.Text = "NO COBRAR (May+F8)"
        Me.btnNoCobrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNoCobrar.UseVisualStyleBackColor = False
        '
        'btnTickets
        '
        Me.btnTickets.BackColor = System.Drawing.Color.Navy
        Me.btnTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTickets.ForeColor = System.Drawing.Color.White
        Me.btnTickets.Image = CType(resources.GetObject("btnTickets.Image"), System.Drawing.Image)
        Me.btnTickets.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTickets.Location = New System.Drawing.Point(6, 84)
        Me.btnTickets.Name = "btnTickets"
        Me.btnTickets.Size = New System.Drawing.Size(95, 60)
        Me.btnTickets.TabIndex = 4
        Me.btnTickets.Text = "TICKETS (May+F7)"
        Me.btnTickets.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTickets.UseVisualStyleBackColor = False
        '
        'btnMovimientos
        '
        Me.btnMovimientos.BackColor = System.Drawing.Color.Navy
        Me.btnMovimientos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovimientos.ForeColor = System.Drawing.Color.White
        Me.btnMovimientos.Image = CType(resources.GetObject("btnMovimientos.Image"), System.Drawing.Image)
        Me.btnMovimientos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMovimientos.Location = New System.Drawing.Point(198, 84)
        Me.btnMovimientos.Name = "btnMovimientos"
        Me.btnMovimientos.Size = New System.Drawing.Size(95, 60)
        Me.btnMovimientos.TabIndex = 6
        Me.btnMovimientos.Text = "MOVIM. (May+F9)"
        Me.btnMovimientos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMovimientos.UseVisualStyleBackColor = False
        '
        'btnCierre
        '
        Me.btnCierre.BackColor = System.Drawing.Color.Navy
        Me.btnCierre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCierre.ForeColor = System.Drawing.Color.White
        Me.btnCierre.Image = CType(resources.GetObject("btnCierre.Image"), System.Drawing.Image)
        Me.btnCierre.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCierre.Location = New System.Drawing.Point(294, 84)
        Me.btnCierre.Name = "btnCierre"
        Me.btnCierre.Size = New System.Drawing.Size(90, 60)
        Me.btnCierre.TabIndex = 7
        Me.btnCierre.Text = "CIERRE (May+F10)"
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
        Me.btnCanVenta.Location = New System.Drawing.Point(6, 18)
        Me.btnCanVenta.Name = "btnCanVenta"
        Me.btnCanVenta.Size = New System.Drawing.Size(95, 60)
        Me.btnCanVenta.TabIndex = 0
        Me.btnCanVenta.Text = "CANC. VTA. (May+F1)"
        Me.btnCanVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCanVenta.UseVisualStyleBackColor = False
        '
        'btnQuitar
        '
        Me.btnQuitar.BackColor = System.Drawing.Color.Navy
        Me.btnQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitar.ForeColor = System.Drawing.Color.White
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
        Me.btnQuitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnQuitar.Location = New System.Drawing.Point(102, 18)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(95, 60)
        Me.btnQuitar.TabIndex = 1
        Me.btnQuitar.Text = "QUITAR LIN. (May+F2)"
        Me.btnQuitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuitar.UseVisualStyleBackColor = False
        '
        'btnConManual
        '
        Me.btnConManual.BackColor = System.Drawing.Color.Navy
        Me.btnConManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConManual.ForeColor = System.Drawing.Color.White
        Me.btnConManual.Image = CType(resources.GetObject("btnConManual.Image"), System.Drawing.Image)
        Me.btnConManual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConManual.Location = New System.Drawing.Point(198, 18)
        Me.btnConManual.Name = "btnConManual"
        Me.btnConManual.Size = New System.Drawing.Size(95, 60)
        Me.btnConManual.TabIndex = 2
        Me.btnConManual.Text = "C. MANUAL (May+F3)"
        Me.btnConManual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConManual.UseVisualStyleBackColor = False
        '
        'btnDevolucion
        '
        Me.btnDevolucion.BackColor = System.Drawing.Color.Navy
        Me.btnDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDevolucion.ForeColor = System.Drawing.Color.White
        Me.btnDevolucion.Image = CType(resources.GetObject("btnDevolucion.Image"), System.Drawing.Image)
        Me.btnDevolucion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDevolucion.Location = New System.Drawing.Point(102, 150)
        Me.btnDevolucion.Name = "btnDevolucion"
        Me.btnDevolucion.Size = New System.Drawing.Size(95, 60)
        Me.btnDevolucion.TabIndex = 9
        Me.btnDevolucion.Text = "DEVOLUCION (May+F11)"
        Me.btnDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDevolucion.UseVisualStyleBackColor = False
        '
        'cGrupoColores
        '
        Me.cGrupoColores.Text = "0"
        Me.cGrupoColores.Width = 0
        '
        'lstProductos
        '
        Me.lstProductos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader4})
        Me.lstProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProductos.FullRowSelect = True
        Me.lstProductos.GridLines = True
        Me.lstProductos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstProductos.HideSelection = False
        Me.lstProductos.Location = New System.Drawing.Point(398, 173)
        Me.lstProductos.MultiSelect = False
        Me.lstProductos.Name = "lstProductos"
        Me.lstProductos.Size = New System.Drawing.Size(620, 325)
        Me.lstProductos.TabIndex = 108
        Me.lstProductos.UseCompatibleStateImageBehavior = False
        Me.lstProductos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Nombre"
        Me.ColumnHeader3.Width = 390
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Cod.Art."
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "PVP"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 100
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'btnVenta
        '
        Me.btnVenta.BackColor = System.Drawing.Color.Maroon
        Me.btnVenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVenta.ForeColor = System.Drawing.Color.White
        Me.btnVenta.Image = CType(resources.GetObject("btnVenta.Image"), System.Drawing.Image)
        Me.btnVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVenta.Location = New System.Drawing.Point(3, 413)
        Me.btnVenta.Name = "btnVenta"
        Me.btnVenta.Size = New System.Drawing.Size(390, 38)
        Me.btnVenta.TabIndex = 106
        Me.btnVenta.Text = "    HACER VENTA (F5)      TOTAL: 00,00 "
        Me.btnVenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVenta.UseVisualStyleBackColor = False
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "0"
        Me.cGrupoTallas.Width = 0
        '
        'lstTicket
        '
        Me.lstTicket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstCantidad, Me.lstConcepto, Me.lstPrecio, Me.lstImporte, Me.cCodArticulo, Me.cCodAlmacen, Me.cGrupoTallas, Me.cTalla, Me.cGrupoColores, Me.cColor, Me.cPrecioOriginal})
        Me.lstTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTicket.ForeColor = System.Drawing.Color.Navy
        Me.lstTicket.FullRowSelect = True
        Me.lstTicket.GridLines = True
        Me.lstTicket.Location = New System.Drawing.Point(3, 103)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.Size = New System.Drawing.Size(390, 305)
        Me.lstTicket.TabIndex = 105
        Me.lstTicket.UseCompatibleStateImageBehavior = False
        Me.lstTicket.View = System.Windows.Forms.View.Details
        '
        'lstCantidad
        '
        Me.lstCantidad.Text = "Cant."
        Me.lstCantidad.Width = 48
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
        Me.lstPrecio.Width = 59
        '
        'lstImporte
        '
        Me.lstImporte.Text = "Importe"
        Me.lstImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstImporte.Width = 64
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
        'btnFactura
        '
        Me.btnFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFactura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactura.ForeColor = System.Drawing.Color.Black
        Me.btnFactura.Image = CType(resources.GetObject("btnFactura.Image"), System.Drawing.Image)
        Me.btnFactura.Location = New System.Drawing.Point(3, 458)
        Me.btnFactura.Name = "btnFactura"
        Me.btnFactura.Size = New System.Drawing.Size(197, 40)
        Me.btnFactura.TabIndex = 112
        Me.btnFactura.Text = "HACER FACTURA (May+F6)"
        Me.btnFactura.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFactura.UseVisualStyleBackColor = False
        '
        'lbFechaHora
        '
        Me.lbFechaHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaHora.ForeColor = System.Drawing.Color.White
        Me.lbFechaHora.Location = New System.Drawing.Point(403, 3)
        Me.lbFechaHora.Name = "lbFechaHora"
        Me.lbFechaHora.Size = New System.Drawing.Size(395, 25)
        Me.lbFechaHora.TabIndex = 111
        Me.lbFechaHora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ActCambios
        '
        Me.ActCambios.Enabled = True
        Me.ActCambios.Interval = 1000
        '
        'lbNTicket
        '
        Me.lbNTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbNTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbNTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNTicket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbNTicket.Location = New System.Drawing.Point(3, 38)
        Me.lbNTicket.Name = "lbNTicket"
        Me.lbNTicket.Size = New System.Drawing.Size(157, 40)
        Me.lbNTicket.TabIndex = 110
        Me.lbNTicket.Text = "VENTA Nº:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Silver
        Me.GroupBox2.Controls.Add(Me.txtCantidad)
        Me.GroupBox2.Controls.Add(Me.btnEnter)
        Me.GroupBox2.Controls.Add(Me.btn1)
        Me.GroupBox2.Controls.Add(Me.btnSup)
        Me.GroupBox2.Controls.Add(Me.btn5)
        Me.GroupBox2.Controls.Add(Me.btn0)
        Me.GroupBox2.Controls.Add(Me.btnComa)
        Me.GroupBox2.Controls.Add(Me.btn7)
        Me.GroupBox2.Controls.Add(Me.btn8)
        Me.GroupBox2.Controls.Add(Me.btn9)
        Me.GroupBox2.Controls.Add(Me.btn2)
        Me.GroupBox2.Controls.Add(Me.btn3)
        Me.GroupBox2.Controls.Add(Me.btn6)
        Me.GroupBox2.Controls.Add(Me.btn4)
        Me.GroupBox2.Location = New System.Drawing.Point(1013, 518)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(5, 215)
        Me.GroupBox2.TabIndex = 113
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'txtCantidad
        '
        Me.txtCantidad.BackColor = System.Drawing.Color.Black
        Me.txtCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.ForeColor = System.Drawing.Color.White
        Me.txtCantidad.Location = New System.Drawing.Point(10, 15)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(160, 25)
        Me.txtCantidad.TabIndex = 13
        Me.txtCantidad.Text = "12"
        Me.txtCantidad.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'btnPasar
        '
        Me.btnPasar.BackColor = System.Drawing.Color.Navy
        Me.btnPasar.ForeColor = System.Drawing.Color.White
        Me.btnPasar.Image = CType(resources.GetObject("btnPasar.Image"), System.Drawing.Image)
        Me.btnPasar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPasar.Location = New System.Drawing.Point(5, 140)
        Me.btnPasar.Name = "btnPasar"
        Me.btnPasar.Size = New System.Drawing.Size(107, 70)
        Me.btnPasar.TabIndex = 27
        Me.btnPasar.Text = "AÑADIR ARTICULO"
        Me.btnPasar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPasar.UseVisualStyleBackColor = False
        Me.btnPasar.Visible = False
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
        Me.gbArticulo.Controls.Add(Me.btnPasar)
        Me.gbArticulo.Controls.Add(Me.PanelTallas)
        Me.gbArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbArticulo.Location = New System.Drawing.Point(568, 503)
        Me.gbArticulo.Name = "gbArticulo"
        Me.gbArticulo.Size = New System.Drawing.Size(450, 235)
        Me.gbArticulo.TabIndex = 109
        Me.gbArticulo.TabStop = False
        Me.gbArticulo.Text = "CARACTERISTICAS DEL ARTICULO"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.Window
        Me.Label29.Location = New System.Drawing.Point(398, 148)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 16)
        Me.Label29.TabIndex = 138
        Me.Label29.Text = "Depto:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cPrecioOriginal
        '
        Me.cPrecioOriginal.Text = "PrecioOriginal"
        '
        'frmTPVaEliminar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1023, 716)
        Me.Controls.Add(Me.btnDesAparcar)
        Me.Controls.Add(Me.btnAparcar)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnBusqueda)
        Me.Controls.Add(Me.btnBuscarFac)
        Me.Controls.Add(Me.cmbTemporada)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.cmbDepto)
        Me.Controls.Add(Me.txtCodigoArt)
        Me.Controls.Add(Me.txtCodBarras)
        Me.Controls.Add(Me.txtCodPropio)
        Me.Controls.Add(Me.txtArticulo)
        Me.Controls.Add(Me.txtRefFab)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cmbMarca)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbFamilia)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lbProductos)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ComVisor)
        Me.Controls.Add(Me.grOperaciones)
        Me.Controls.Add(Me.lstProductos)
        Me.Controls.Add(Me.btnVenta)
        Me.Controls.Add(Me.lstTicket)
        Me.Controls.Add(Me.btnFactura)
        Me.Controls.Add(Me.lbFechaHora)
        Me.Controls.Add(Me.lbNTicket)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gbArticulo)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.btnVendedor)
        Me.Controls.Add(Me.gbUltimaVenta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTPV"
        Me.Text = "TPV"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComVisor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUltimaVenta.ResumeLayout(False)
        Me.PanelTallas.ResumeLayout(False)
        Me.PanelTalla.ResumeLayout(False)
        Me.grOperaciones.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.gbArticulo.ResumeLayout(False)
        Me.gbArticulo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
