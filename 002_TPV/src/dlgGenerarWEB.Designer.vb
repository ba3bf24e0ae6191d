<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGenerarWEB
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgGenerarWEB))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpConfiguracion = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnExaminar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRutaWeb = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtContacto = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.gbPVP = New System.Windows.Forms.GroupBox()
        Me.txtPVP3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPVP2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPVP1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPVP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.opSinIva = New System.Windows.Forms.RadioButton()
        Me.opIvaInc = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCondiciones = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.opMarcas = New System.Windows.Forms.RadioButton()
        Me.opFamilias = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.tpGastosEnvio = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.Codigo = New System.Windows.Forms.ColumnHeader()
        Me.Descripcion = New System.Windows.Forms.ColumnHeader()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnAñadir = New System.Windows.Forms.Button()
        Me.tpFormasPago = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lstFPago = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.btnModFPago = New System.Windows.Forms.Button()
        Me.btnElimFPago = New System.Windows.Forms.Button()
        Me.btnAñaFpago = New System.Windows.Forms.Button()
        Me.tpInicio = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lstArticulos = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.btnElimArticulo = New System.Windows.Forms.Button()
        Me.btnAñaArticulo = New System.Windows.Forms.Button()
        Me.tpFamMarc = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.btnDeSelMarcas = New System.Windows.Forms.Button()
        Me.btnSelMarcas = New System.Windows.Forms.Button()
        Me.lstMarcas = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.gbFamilias = New System.Windows.Forms.GroupBox()
        Me.btnDeSelFamilias = New System.Windows.Forms.Button()
        Me.btnSelFamilias = New System.Windows.Forms.Button()
        Me.lstFamilias = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.fdRuta = New System.Windows.Forms.FolderBrowserDialog()
        Me.PanelProgreso = New System.Windows.Forms.Panel()
        Me.lblProgreso = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.btnBuscarCodigo = New System.Windows.Forms.Button()
        Me.lblCodArticulo = New System.Windows.Forms.Label()
        Me.lblCdArticulo = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tpConfiguracion.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbPVP.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpGastosEnvio.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tpFormasPago.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tpInicio.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.tpFamMarc.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gbFamilias.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelProgreso.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpConfiguracion)
        Me.TabControl1.Controls.Add(Me.tpFormasPago)
        Me.TabControl1.Controls.Add(Me.tpGastosEnvio)
        Me.TabControl1.Controls.Add(Me.tpInicio)
        Me.TabControl1.Controls.Add(Me.tpFamMarc)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(655, 545)
        Me.TabControl1.TabIndex = 0
        '
        'tpConfiguracion
        '
        Me.tpConfiguracion.Controls.Add(Me.GroupBox10)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox7)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox6)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox4)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox3)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox2)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox1)
        Me.tpConfiguracion.Location = New System.Drawing.Point(4, 22)
        Me.tpConfiguracion.Name = "tpConfiguracion"
        Me.tpConfiguracion.Size = New System.Drawing.Size(647, 519)
        Me.tpConfiguracion.TabIndex = 0
        Me.tpConfiguracion.Text = "Configuración General de la WEB"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label7)
        Me.GroupBox10.Controls.Add(Me.txtEmail)
        Me.GroupBox10.Location = New System.Drawing.Point(18, 105)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(606, 48)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "E-Mail para recepción de pedidos"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(63, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 18)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "E-Mail:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(114, 21)
        Me.txtEmail.MaxLength = 150
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(471, 20)
        Me.txtEmail.TabIndex = 0
        Me.txtEmail.Text = ""
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnExaminar)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.txtRutaWeb)
        Me.GroupBox7.Location = New System.Drawing.Point(18, 57)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(606, 45)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Carpeta donde guardar la web generada"
        '
        'btnExaminar
        '
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.Location = New System.Drawing.Point(555, 15)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(30, 24)
        Me.btnExaminar.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnExaminar, "Cargar Nueva Imagen")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 18)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Carpeta de la WEB:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRutaWeb
        '
        Me.txtRutaWeb.Location = New System.Drawing.Point(114, 18)
        Me.txtRutaWeb.MaxLength = 50
        Me.txtRutaWeb.Name = "txtRutaWeb"
        Me.txtRutaWeb.Size = New System.Drawing.Size(438, 20)
        Me.txtRutaWeb.TabIndex = 0
        Me.txtRutaWeb.Text = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtContacto)
        Me.GroupBox6.Location = New System.Drawing.Point(18, 291)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(606, 87)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Texto en Contactos"
        '
        'txtContacto
        '
        Me.txtContacto.AcceptsReturn = True
        Me.txtContacto.Location = New System.Drawing.Point(18, 18)
        Me.txtContacto.Multiline = True
        Me.txtContacto.Name = "txtContacto"
        Me.txtContacto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContacto.Size = New System.Drawing.Size(567, 63)
        Me.txtContacto.TabIndex = 1
        Me.txtContacto.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.gbPVP)
        Me.GroupBox4.Controls.Add(Me.opSinIva)
        Me.GroupBox4.Controls.Add(Me.opIvaInc)
        Me.GroupBox4.Location = New System.Drawing.Point(18, 381)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(606, 132)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Configurar Precios"
        '
        'gbPVP
        '
        Me.gbPVP.Controls.Add(Me.txtPVP3)
        Me.gbPVP.Controls.Add(Me.Label5)
        Me.gbPVP.Controls.Add(Me.txtPVP2)
        Me.gbPVP.Controls.Add(Me.Label4)
        Me.gbPVP.Controls.Add(Me.txtPVP1)
        Me.gbPVP.Controls.Add(Me.Label3)
        Me.gbPVP.Controls.Add(Me.txtPVP)
        Me.gbPVP.Controls.Add(Me.Label2)
        Me.gbPVP.Location = New System.Drawing.Point(21, 48)
        Me.gbPVP.Name = "gbPVP"
        Me.gbPVP.Size = New System.Drawing.Size(567, 75)
        Me.gbPVP.TabIndex = 2
        Me.gbPVP.TabStop = False
        Me.gbPVP.Text = "Indicar Texto de los Precios a Destacar"
        '
        'txtPVP3
        '
        Me.txtPVP3.Location = New System.Drawing.Point(297, 48)
        Me.txtPVP3.MaxLength = 50
        Me.txtPVP3.Name = "txtPVP3"
        Me.txtPVP3.Size = New System.Drawing.Size(138, 20)
        Me.txtPVP3.TabIndex = 7
        Me.txtPVP3.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(255, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 18)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "PVP3:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPVP2
        '
        Me.txtPVP2.Location = New System.Drawing.Point(72, 48)
        Me.txtPVP2.MaxLength = 50
        Me.txtPVP2.Name = "txtPVP2"
        Me.txtPVP2.Size = New System.Drawing.Size(138, 20)
        Me.txtPVP2.TabIndex = 5
        Me.txtPVP2.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(30, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 18)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "PVP2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPVP1
        '
        Me.txtPVP1.Location = New System.Drawing.Point(297, 21)
        Me.txtPVP1.MaxLength = 50
        Me.txtPVP1.Name = "txtPVP1"
        Me.txtPVP1.Size = New System.Drawing.Size(138, 20)
        Me.txtPVP1.TabIndex = 3
        Me.txtPVP1.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(252, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "PVP1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPVP
        '
        Me.txtPVP.Location = New System.Drawing.Point(72, 21)
        Me.txtPVP.MaxLength = 50
        Me.txtPVP.Name = "txtPVP"
        Me.txtPVP.Size = New System.Drawing.Size(138, 20)
        Me.txtPVP.TabIndex = 1
        Me.txtPVP.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(36, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PVP:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'opSinIva
        '
        Me.opSinIva.Location = New System.Drawing.Point(342, 18)
        Me.opSinIva.Name = "opSinIva"
        Me.opSinIva.Size = New System.Drawing.Size(144, 24)
        Me.opSinIva.TabIndex = 1
        Me.opSinIva.Text = "Mostrar Precios sin IVA"
        '
        'opIvaInc
        '
        Me.opIvaInc.Checked = True
        Me.opIvaInc.Location = New System.Drawing.Point(114, 18)
        Me.opIvaInc.Name = "opIvaInc"
        Me.opIvaInc.Size = New System.Drawing.Size(147, 24)
        Me.opIvaInc.TabIndex = 0
        Me.opIvaInc.TabStop = True
        Me.opIvaInc.Text = "Mostrar Precios con IVA"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCondiciones)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 204)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(606, 84)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Texto en Condiciones Generales"
        '
        'txtCondiciones
        '
        Me.txtCondiciones.AcceptsReturn = True
        Me.txtCondiciones.Location = New System.Drawing.Point(18, 18)
        Me.txtCondiciones.Multiline = True
        Me.txtCondiciones.Name = "txtCondiciones"
        Me.txtCondiciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCondiciones.Size = New System.Drawing.Size(567, 57)
        Me.txtCondiciones.TabIndex = 1
        Me.txtCondiciones.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opMarcas)
        Me.GroupBox2.Controls.Add(Me.opFamilias)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 156)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(606, 45)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Familias y Marcas"
        '
        'opMarcas
        '
        Me.opMarcas.Location = New System.Drawing.Point(315, 18)
        Me.opMarcas.Name = "opMarcas"
        Me.opMarcas.Size = New System.Drawing.Size(108, 24)
        Me.opMarcas.TabIndex = 1
        Me.opMarcas.Text = "Mostrar Marcas"
        '
        'opFamilias
        '
        Me.opFamilias.Checked = True
        Me.opFamilias.Location = New System.Drawing.Point(81, 18)
        Me.opFamilias.Name = "opFamilias"
        Me.opFamilias.Size = New System.Drawing.Size(108, 24)
        Me.opFamilias.TabIndex = 0
        Me.opFamilias.TabStop = True
        Me.opFamilias.Text = "Mostrar Familias"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtTitulo)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(606, 45)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Titulo de la WEB"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Titulo de la WEB:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(114, 18)
        Me.txtTitulo.MaxLength = 50
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(471, 20)
        Me.txtTitulo.TabIndex = 0
        Me.txtTitulo.Text = ""
        '
        'tpGastosEnvio
        '
        Me.tpGastosEnvio.Controls.Add(Me.GroupBox5)
        Me.tpGastosEnvio.Location = New System.Drawing.Point(4, 22)
        Me.tpGastosEnvio.Name = "tpGastosEnvio"
        Me.tpGastosEnvio.Size = New System.Drawing.Size(647, 519)
        Me.tpGastosEnvio.TabIndex = 1
        Me.tpGastosEnvio.Text = "Gastos de Envio e Impuestos"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Tabla)
        Me.GroupBox5.Controls.Add(Me.btnModificar)
        Me.GroupBox5.Controls.Add(Me.btnEliminar)
        Me.GroupBox5.Controls.Add(Me.btnAñadir)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(504, 459)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tabla de Gastos de Envío e Impuestos"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Codigo, Me.Descripcion})
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(18, 54)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(468, 387)
        Me.Tabla.TabIndex = 8
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Codigo
        '
        Me.Codigo.Text = ">"
        Me.Codigo.Width = 53
        '
        'Descripcion
        '
        Me.Descripcion.Text = "Nombre"
        Me.Descripcion.Width = 383
        '
        'btnModificar
        '
        Me.btnModificar.Enabled = False
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.Location = New System.Drawing.Point(90, 24)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(30, 27)
        Me.btnModificar.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btnModificar, "Modificar Gasto de Envio o Impuesto")
        '
        'btnEliminar
        '
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.Location = New System.Drawing.Point(54, 24)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(30, 27)
        Me.btnEliminar.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnEliminar, "Eliminar Gasto de Envio o Impuesto")
        '
        'btnAñadir
        '
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.Location = New System.Drawing.Point(21, 24)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(27, 27)
        Me.btnAñadir.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnAñadir, "Añadir Gasto de Envio o Impuesto")
        '
        'tpFormasPago
        '
        Me.tpFormasPago.Controls.Add(Me.GroupBox8)
        Me.tpFormasPago.Location = New System.Drawing.Point(4, 22)
        Me.tpFormasPago.Name = "tpFormasPago"
        Me.tpFormasPago.Size = New System.Drawing.Size(647, 519)
        Me.tpFormasPago.TabIndex = 2
        Me.tpFormasPago.Text = "Formas de Pago"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lstFPago)
        Me.GroupBox8.Controls.Add(Me.btnModFPago)
        Me.GroupBox8.Controls.Add(Me.btnElimFPago)
        Me.GroupBox8.Controls.Add(Me.btnAñaFpago)
        Me.GroupBox8.Location = New System.Drawing.Point(20, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(504, 459)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Tabla de Formas de Pago"
        '
        'lstFPago
        '
        Me.lstFPago.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstFPago.FullRowSelect = True
        Me.lstFPago.Location = New System.Drawing.Point(18, 54)
        Me.lstFPago.MultiSelect = False
        Me.lstFPago.Name = "lstFPago"
        Me.lstFPago.Size = New System.Drawing.Size(468, 387)
        Me.lstFPago.TabIndex = 8
        Me.lstFPago.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ">"
        Me.ColumnHeader1.Width = 53
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nombre"
        Me.ColumnHeader2.Width = 383
        '
        'btnModFPago
        '
        Me.btnModFPago.Image = CType(resources.GetObject("btnModFPago.Image"), System.Drawing.Image)
        Me.btnModFPago.Location = New System.Drawing.Point(90, 24)
        Me.btnModFPago.Name = "btnModFPago"
        Me.btnModFPago.Size = New System.Drawing.Size(30, 27)
        Me.btnModFPago.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btnModFPago, "Modificar Forma de Pago")
        '
        'btnElimFPago
        '
        Me.btnElimFPago.Image = CType(resources.GetObject("btnElimFPago.Image"), System.Drawing.Image)
        Me.btnElimFPago.Location = New System.Drawing.Point(54, 24)
        Me.btnElimFPago.Name = "btnElimFPago"
        Me.btnElimFPago.Size = New System.Drawing.Size(30, 27)
        Me.btnElimFPago.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnElimFPago, "Eliminar Forma de Pago")
        '
        'btnAñaFpago
        '
        Me.btnAñaFpago.Image = CType(resources.GetObject("btnAñaFpago.Image"), System.Drawing.Image)
        Me.btnAñaFpago.Location = New System.Drawing.Point(21, 24)
        Me.btnAñaFpago.Name = "btnAñaFpago"
        Me.btnAñaFpago.Size = New System.Drawing.Size(27, 27)
        Me.btnAñaFpago.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnAñaFpago, "Añadir Forma de Pago")
        '
        'tpInicio
        '
        Me.tpInicio.Controls.Add(Me.GroupBox12)
        Me.tpInicio.Controls.Add(Me.GroupBox9)
        Me.tpInicio.Location = New System.Drawing.Point(4, 22)
        Me.tpInicio.Name = "tpInicio"
        Me.tpInicio.Size = New System.Drawing.Size(647, 519)
        Me.tpInicio.TabIndex = 3
        Me.tpInicio.Text = "Articulos al Inicio"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblCodArticulo)
        Me.GroupBox12.Controls.Add(Me.lblCdArticulo)
        Me.GroupBox12.Controls.Add(Me.btnBuscarCodigo)
        Me.GroupBox12.Location = New System.Drawing.Point(21, 9)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(513, 51)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Articulo Estrella"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lstArticulos)
        Me.GroupBox9.Controls.Add(Me.btnElimArticulo)
        Me.GroupBox9.Controls.Add(Me.btnAñaArticulo)
        Me.GroupBox9.Location = New System.Drawing.Point(21, 69)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(513, 428)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Tabla de Articulos Destacados"
        '
        'lstArticulos
        '
        Me.lstArticulos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstArticulos.FullRowSelect = True
        Me.lstArticulos.Location = New System.Drawing.Point(18, 54)
        Me.lstArticulos.MultiSelect = False
        Me.lstArticulos.Name = "lstArticulos"
        Me.lstArticulos.Size = New System.Drawing.Size(468, 363)
        Me.lstArticulos.TabIndex = 8
        Me.lstArticulos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Cod. Articulo"
        Me.ColumnHeader3.Width = 77
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Nombre"
        Me.ColumnHeader4.Width = 365
        '
        'btnElimArticulo
        '
        Me.btnElimArticulo.Enabled = False
        Me.btnElimArticulo.Image = CType(resources.GetObject("btnElimArticulo.Image"), System.Drawing.Image)
        Me.btnElimArticulo.Location = New System.Drawing.Point(54, 24)
        Me.btnElimArticulo.Name = "btnElimArticulo"
        Me.btnElimArticulo.Size = New System.Drawing.Size(30, 27)
        Me.btnElimArticulo.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnElimArticulo, "Eliminar Forma de Pago")
        '
        'btnAñaArticulo
        '
        Me.btnAñaArticulo.Image = CType(resources.GetObject("btnAñaArticulo.Image"), System.Drawing.Image)
        Me.btnAñaArticulo.Location = New System.Drawing.Point(21, 24)
        Me.btnAñaArticulo.Name = "btnAñaArticulo"
        Me.btnAñaArticulo.Size = New System.Drawing.Size(27, 27)
        Me.btnAñaArticulo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnAñaArticulo, "Añadir Forma de Pago")
        '
        'tpFamMarc
        '
        Me.tpFamMarc.Controls.Add(Me.GroupBox11)
        Me.tpFamMarc.Controls.Add(Me.gbFamilias)
        Me.tpFamMarc.Location = New System.Drawing.Point(4, 22)
        Me.tpFamMarc.Name = "tpFamMarc"
        Me.tpFamMarc.Size = New System.Drawing.Size(647, 519)
        Me.tpFamMarc.TabIndex = 4
        Me.tpFamMarc.Text = "Familias y Marcas"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.btnDeSelMarcas)
        Me.GroupBox11.Controls.Add(Me.btnSelMarcas)
        Me.GroupBox11.Controls.Add(Me.lstMarcas)
        Me.GroupBox11.Location = New System.Drawing.Point(18, 261)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(585, 246)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Marcas en Web"
        '
        'btnDeSelMarcas
        '
        Me.btnDeSelMarcas.Image = CType(resources.GetObject("btnDeSelMarcas.Image"), System.Drawing.Image)
        Me.btnDeSelMarcas.Location = New System.Drawing.Point(525, 75)
        Me.btnDeSelMarcas.Name = "btnDeSelMarcas"
        Me.btnDeSelMarcas.Size = New System.Drawing.Size(48, 45)
        Me.btnDeSelMarcas.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnDeSelMarcas, "Deseleccionar Todos")
        '
        'btnSelMarcas
        '
        Me.btnSelMarcas.Image = CType(resources.GetObject("btnSelMarcas.Image"), System.Drawing.Image)
        Me.btnSelMarcas.Location = New System.Drawing.Point(525, 27)
        Me.btnSelMarcas.Name = "btnSelMarcas"
        Me.btnSelMarcas.Size = New System.Drawing.Size(48, 42)
        Me.btnSelMarcas.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnSelMarcas, "Seleccionar Todos")
        '
        'lstMarcas
        '
        Me.lstMarcas.CheckBoxes = True
        Me.lstMarcas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstMarcas.FullRowSelect = True
        Me.lstMarcas.Location = New System.Drawing.Point(9, 24)
        Me.lstMarcas.MultiSelect = False
        Me.lstMarcas.Name = "lstMarcas"
        Me.lstMarcas.Size = New System.Drawing.Size(510, 210)
        Me.lstMarcas.TabIndex = 6
        Me.lstMarcas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Código"
        Me.ColumnHeader7.Width = 64
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Descripción"
        Me.ColumnHeader8.Width = 420
        '
        'gbFamilias
        '
        Me.gbFamilias.Controls.Add(Me.btnDeSelFamilias)
        Me.gbFamilias.Controls.Add(Me.btnSelFamilias)
        Me.gbFamilias.Controls.Add(Me.lstFamilias)
        Me.gbFamilias.Location = New System.Drawing.Point(18, 9)
        Me.gbFamilias.Name = "gbFamilias"
        Me.gbFamilias.Size = New System.Drawing.Size(585, 246)
        Me.gbFamilias.TabIndex = 0
        Me.gbFamilias.TabStop = False
        Me.gbFamilias.Text = "Familias en Web"
        '
        'btnDeSelFamilias
        '
        Me.btnDeSelFamilias.Image = CType(resources.GetObject("btnDeSelFamilias.Image"), System.Drawing.Image)
        Me.btnDeSelFamilias.Location = New System.Drawing.Point(525, 72)
        Me.btnDeSelFamilias.Name = "btnDeSelFamilias"
        Me.btnDeSelFamilias.Size = New System.Drawing.Size(48, 45)
        Me.btnDeSelFamilias.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btnDeSelFamilias, "Deseleccionar Todos")
        '
        'btnSelFamilias
        '
        Me.btnSelFamilias.Image = CType(resources.GetObject("btnSelFamilias.Image"), System.Drawing.Image)
        Me.btnSelFamilias.Location = New System.Drawing.Point(525, 24)
        Me.btnSelFamilias.Name = "btnSelFamilias"
        Me.btnSelFamilias.Size = New System.Drawing.Size(48, 42)
        Me.btnSelFamilias.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnSelFamilias, "Seleccionar Todos")
        '
        'lstFamilias
        '
        Me.lstFamilias.CheckBoxes = True
        Me.lstFamilias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstFamilias.FullRowSelect = True
        Me.lstFamilias.Location = New System.Drawing.Point(9, 24)
        Me.lstFamilias.MultiSelect = False
        Me.lstFamilias.Name = "lstFamilias"
        Me.lstFamilias.Size = New System.Drawing.Size(510, 210)
        Me.lstFamilias.TabIndex = 5
        Me.lstFamilias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Código"
        Me.ColumnHeader5.Width = 64
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Descripción"
        Me.ColumnHeader6.Width = 420
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCerrar)
        Me.Panel1.Controls.Add(Me.btnAceptar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 545)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(655, 51)
        Me.Panel1.TabIndex = 1
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(330, 12)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(105, 30)
        Me.btnCerrar.TabIndex = 7
        Me.btnCerrar.Text = "&Cerrar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(219, 12)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 30)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Generar"
        '
        'PanelProgreso
        '
        Me.PanelProgreso.Controls.Add(Me.lblProgreso)
        Me.PanelProgreso.Controls.Add(Me.Barra)
        Me.PanelProgreso.Location = New System.Drawing.Point(123, 234)
        Me.PanelProgreso.Name = "PanelProgreso"
        Me.PanelProgreso.Size = New System.Drawing.Size(400, 63)
        Me.PanelProgreso.TabIndex = 2
        Me.PanelProgreso.Visible = False
        '
        'lblProgreso
        '
        Me.lblProgreso.Location = New System.Drawing.Point(9, 15)
        Me.lblProgreso.Name = "lblProgreso"
        Me.lblProgreso.Size = New System.Drawing.Size(381, 18)
        Me.lblProgreso.TabIndex = 1
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(6, 36)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(387, 15)
        Me.Barra.TabIndex = 0
        '
        'btnBuscarCodigo
        '
        Me.btnBuscarCodigo.Image = CType(resources.GetObject("btnBuscarCodigo.Image"), System.Drawing.Image)
        Me.btnBuscarCodigo.Location = New System.Drawing.Point(459, 21)
        Me.btnBuscarCodigo.Name = "btnBuscarCodigo"
        Me.btnBuscarCodigo.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscarCodigo.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.btnBuscarCodigo, "Buscar Artículo (F10)")
        '
        'lblCodArticulo
        '
        Me.lblCodArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCodArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodArticulo.ForeColor = System.Drawing.Color.Black
        Me.lblCodArticulo.Location = New System.Drawing.Point(24, 23)
        Me.lblCodArticulo.Name = "lblCodArticulo"
        Me.lblCodArticulo.Size = New System.Drawing.Size(54, 20)
        Me.lblCodArticulo.TabIndex = 113
        '
        'lblCdArticulo
        '
        Me.lblCdArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCdArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCdArticulo.ForeColor = System.Drawing.Color.Black
        Me.lblCdArticulo.Location = New System.Drawing.Point(78, 23)
        Me.lblCdArticulo.Name = "lblCdArticulo"
        Me.lblCdArticulo.Size = New System.Drawing.Size(375, 20)
        Me.lblCdArticulo.TabIndex = 112
        '
        'dlgGenerarWEB
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(655, 596)
        Me.Controls.Add(Me.PanelProgreso)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlgGenerarWEB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generar WEB"
        Me.TabControl1.ResumeLayout(False)
        Me.tpConfiguracion.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gbPVP.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tpGastosEnvio.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.tpFormasPago.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.tpInicio.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.tpFamMarc.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.gbFamilias.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelProgreso.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpConfiguracion As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents opFamilias As System.Windows.Forms.RadioButton
    Friend WithEvents opMarcas As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPVP As System.Windows.Forms.TextBox
    Friend WithEvents txtPVP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPVP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPVP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tpGastosEnvio As System.Windows.Forms.TabPage
    Friend WithEvents gbPVP As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRutaWeb As System.Windows.Forms.TextBox
    Friend WithEvents opSinIva As System.Windows.Forms.RadioButton
    Friend WithEvents opIvaInc As System.Windows.Forms.RadioButton
    Friend WithEvents fdRuta As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgreso As System.Windows.Forms.Label
    Friend WithEvents PanelProgreso As System.Windows.Forms.Panel
    Friend WithEvents tpFormasPago As System.Windows.Forms.TabPage
    Friend WithEvents tpInicio As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstFPago As System.Windows.Forms.ListView
    Friend WithEvents btnModFPago As System.Windows.Forms.Button
    Friend WithEvents btnElimFPago As System.Windows.Forms.Button
    Friend WithEvents btnAñaFpago As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lstArticulos As System.Windows.Forms.ListView
    Friend WithEvents btnElimArticulo As System.Windows.Forms.Button
    Friend WithEvents btnAñaArticulo As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtCondiciones As System.Windows.Forms.TextBox
    Friend WithEvents txtContacto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents tpFamMarc As System.Windows.Forms.TabPage
    Friend WithEvents gbFamilias As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lstFamilias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstMarcas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSelFamilias As System.Windows.Forms.Button
    Friend WithEvents btnDeSelFamilias As System.Windows.Forms.Button
    Friend WithEvents btnDeSelMarcas As System.Windows.Forms.Button
    Friend WithEvents btnSelMarcas As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscarCodigo As System.Windows.Forms.Button
    Friend WithEvents lblCodArticulo As System.Windows.Forms.Label
    Friend WithEvents lblCdArticulo As System.Windows.Forms.Label
End Class
