<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPV_PUBS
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
        Me.TablaFamilias = New System.Windows.Forms.FlowLayoutPanel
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
        Me.TablaArticulos = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.GroupBox3.SuspendLayout()
        Me.grOperaciones.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbFamilias.SuspendLayout()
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
        Me.btnSalir.Location = New System.Drawing.Point(3, 133)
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
        Me.GroupBox3.Location = New System.Drawing.Point(306, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(140, 251)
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
        Me.grOperaciones.Size = New System.Drawing.Size(297, 251)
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
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(291, 260)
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
        Me.btnCanVenta.Location = New System.Drawing.Point(195, 3)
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
        Me.btnConManual.Location = New System.Drawing.Point(3, 68)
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
        Me.btnVentaParcial.Location = New System.Drawing.Point(99, 68)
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
        Me.btnAcciones.Location = New System.Drawing.Point(195, 68)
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
        Me.btnVenta.Size = New System.Drawing.Size(324, 49)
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
        Me.lbProductos.Size = New System.Drawing.Size(533, 29)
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
        Me.lstTicket.Size = New System.Drawing.Size(449, 282)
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
        Me.btnVendedor.Size = New System.Drawing.Size(449, 39)
        Me.btnVendedor.TabIndex = 37
        Me.btnVendedor.Text = "   CAMARERO(F1): 01-Ana López"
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
        Me.Label19.Size = New System.Drawing.Size(533, 21)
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
        Me.lbNTicket.Size = New System.Drawing.Size(449, 18)
        Me.lbNTicket.TabIndex = 45
        Me.lbNTicket.Text = "VENTA Nº:"
        Me.lbNTicket.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbFamilias
        '
        Me.gbFamilias.Controls.Add(Me.TablaFamilias)
        Me.gbFamilias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbFamilias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFamilias.ForeColor = System.Drawing.Color.White
        Me.gbFamilias.Location = New System.Drawing.Point(180, 0)
        Me.gbFamilias.Name = "gbFamilias"
        Me.gbFamilias.Size = New System.Drawing.Size(467, 248)
        Me.gbFamilias.TabIndex = 61
        Me.gbFamilias.TabStop = False
        Me.gbFamilias.Text = "FAMILIAS"
        '
        'TablaFamilias
        '
        Me.TablaFamilias.BackColor = System.Drawing.Color.White
        Me.TablaFamilias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablaFamilias.Location = New System.Drawing.Point(3, 18)
        Me.TablaFamilias.Margin = New System.Windows.Forms.Padding(0)
        Me.TablaFamilias.Name = "TablaFamilias"
        Me.TablaFamilias.Size = New System.Drawing.Size(461, 227)
        Me.TablaFamilias.TabIndex = 4
        '
        'lblProducto
        '
        Me.lblProducto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.ForeColor = System.Drawing.Color.White
        Me.lblProducto.Location = New System.Drawing.Point(0, 0)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(533, 45)
        Me.lblProducto.TabIndex = 64
        '
        'btnFamDelante
        '
        Me.btnFamDelante.BackColor = System.Drawing.Color.White
        Me.btnFamDelante.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFamDelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamDelante.ForeColor = System.Drawing.Color.White
        Me.btnFamDelante.Image = CType(resources.GetObject("btnFamDelante.Image"), System.Drawing.Image)
        Me.btnFamDelante.Location = New System.Drawing.Point(590, 0)
        Me.btnFamDelante.Name = "btnFamDelante"
        Me.btnFamDelante.Size = New System.Drawing.Size(57, 45)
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
        Me.btnFamDetras.Location = New System.Drawing.Point(533, 0)
        Me.btnFamDetras.Name = "btnFamDetras"
        Me.btnFamDetras.Size = New System.Drawing.Size(57, 45)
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
        Me.btnProdDetras.Location = New System.Drawing.Point(533, 0)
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
        Me.btnProdDelante.Location = New System.Drawing.Point(590, 0)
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
        Me.btnMesa.Size = New System.Drawing.Size(449, 39)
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
        Me.btnACocina.Size = New System.Drawing.Size(195, 41)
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
        Me.btnImprimir.Location = New System.Drawing.Point(324, 0)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(125, 49)
        Me.btnImprimir.TabIndex = 71
        Me.btnImprimir.Text = "I&MPRIMIR"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 455.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1108, 731)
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
        Me.Panel2.Size = New System.Drawing.Size(449, 725)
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
        Me.Panel4.Size = New System.Drawing.Size(449, 41)
        Me.Panel4.TabIndex = 70
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnVenta)
        Me.Panel3.Controls.Add(Me.btnImprimir)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 419)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(449, 49)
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 468)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(449, 257)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TablaArticulos)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(458, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(647, 725)
        Me.Panel1.TabIndex = 0
        '
        'TablaArticulos
        '
        Me.TablaArticulos.BackColor = System.Drawing.Color.White
        Me.TablaArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablaArticulos.Location = New System.Drawing.Point(0, 50)
        Me.TablaArticulos.Margin = New System.Windows.Forms.Padding(0)
        Me.TablaArticulos.Name = "TablaArticulos"
        Me.TablaArticulos.Size = New System.Drawing.Size(647, 382)
        Me.TablaArticulos.TabIndex = 3
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblProducto)
        Me.Panel8.Controls.Add(Me.btnFamDetras)
        Me.Panel8.Controls.Add(Me.btnFamDelante)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 432)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(647, 45)
        Me.Panel8.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.gbFamilias)
        Me.Panel7.Controls.Add(Me.GroupBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 477)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(647, 248)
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
        Me.Panel5.Size = New System.Drawing.Size(647, 50)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lbProductos)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(533, 50)
        Me.Panel6.TabIndex = 69
        '
        'frmTPV_PUBS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1108, 731)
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

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents btnDesAparcar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBusqueda As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents grOperaciones As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnNoCobrar As System.Windows.Forms.Button
    Friend WithEvents btnCanVenta As System.Windows.Forms.Button
    Friend WithEvents btnConManual As System.Windows.Forms.Button
    Friend WithEvents btnVentaParcial As System.Windows.Forms.Button
    Friend WithEvents btnAcciones As System.Windows.Forms.Button
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgFamilias As System.Windows.Forms.ImageList
    Friend WithEvents lstCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents cEnCocina As System.Windows.Forms.ColumnHeader
    Friend WithEvents ActCambios As System.Windows.Forms.Timer
    Friend WithEvents Label19 As System.Windows.Forms.Label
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
    Friend WithEvents btnFamDelante As System.Windows.Forms.Button
    Friend WithEvents btnFamDetras As System.Windows.Forms.Button
    Friend WithEvents btnProdDetras As System.Windows.Forms.Button
    Friend WithEvents btnProdDelante As System.Windows.Forms.Button
    Friend WithEvents btnACocina As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
End Class
