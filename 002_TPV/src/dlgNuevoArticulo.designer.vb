Public Partial Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstPrecios As System.Windows.Forms.ListView
    Friend WithEvents cCodigoPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNProveedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents cProveedorPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodPopioPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCosteGramo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCosteSinIva As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIvaCompra As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCosteIvaInc As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBeneficio1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBeneficio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioSinIva As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIvaVenta As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP3 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ckPreciosArticulo As System.Windows.Forms.CheckBox
    Friend WithEvents PanelEtiq As System.Windows.Forms.Panel
    Friend WithEvents btnEtiqArchivo As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblRutaEtiqueta As System.Windows.Forms.Label

    Friend WithEvents PanelEtiqHoja As System.Windows.Forms.Panel
    Friend WithEvents btnEtiqHoja As System.Windows.Forms.Button
    Friend WithEvents lbEtiqueta As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lbNEtiqueta As System.Windows.Forms.Label
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog

    Friend WithEvents txtRecargoVenta As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Barra = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton()
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton()
        Me.btnCancelar = New System.Windows.Forms.ToolBarButton()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.tpPrecios = New System.Windows.Forms.TabPage()
        Me.tpImagen = New System.Windows.Forms.TabPage()
        Me.opCaracteristicas = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbCodigo = New System.Windows.Forms.Label()
        Me.lblIAE = New System.Windows.Forms.Label()
        Me.txtIAE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbFamilia = New System.Windows.Forms.ComboBox()
        Me.btnFamilia = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbMarca = New System.Windows.Forms.ComboBox()
        Me.btnMarca = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRefFab = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCodBarras = New System.Windows.Forms.TextBox()
        Me.PanelEtiq = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblRutaEtiqueta = New System.Windows.Forms.Label()
        Me.btnEtiqArchivo = New System.Windows.Forms.Button()
        Me.PanelEtiqHoja = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbNEtiqueta = New System.Windows.Forms.Label()
        Me.lbEtiqueta = New System.Windows.Forms.Label()
        Me.btnEtiqHoja = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbCodBarras = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.btnAñadirCodigo = New System.Windows.Forms.Button()
        Me.btnEliminarCodigo = New System.Windows.Forms.Button()
        Me.PanelPrecios = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCosteCompras = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbTipoIVACompras = New System.Windows.Forms.ComboBox()
        Me.txtImpuestosCompras = New System.Windows.Forms.TextBox()
        Me.txtRecargoCompras = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCompra = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbTipoIVA = New System.Windows.Forms.ComboBox()
        Me.txtImpuestos = New System.Windows.Forms.TextBox()
        Me.txtRecargoVenta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBeneficio1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBeneficio = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.txtPVP = New System.Windows.Forms.TextBox()
        Me.txtPVP1 = New System.Windows.Forms.TextBox()
        Me.txtPVP2 = New System.Windows.Forms.TextBox()
        Me.txtPVP3 = New System.Windows.Forms.TextBox()
        Me.PanelPeso = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtPeso = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtCosteGramos = New System.Windows.Forms.TextBox()
        Me.opPVPOF = New System.Windows.Forms.RadioButton()
        Me.opPVP1 = New System.Windows.Forms.RadioButton()
        Me.opPVP2 = New System.Windows.Forms.RadioButton()
        Me.opPVP3 = New System.Windows.Forms.RadioButton()
        Me.ckPeso = New System.Windows.Forms.CheckBox()
        Me.ckPreciosArticulo = New System.Windows.Forms.CheckBox()
        Me.PanelPreciosArt = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lstPrecios = New System.Windows.Forms.ListView()
        Me.cCodigoPrecio = New System.Windows.Forms.ColumnHeader()
        Me.cNProveedor = New System.Windows.Forms.ColumnHeader()
        Me.cProveedorPrecio = New System.Windows.Forms.ColumnHeader()
        Me.cCodPopioPrecio = New System.Windows.Forms.ColumnHeader()
        Me.cPeso = New System.Windows.Forms.ColumnHeader()
        Me.cCosteGramo = New System.Windows.Forms.ColumnHeader()
        Me.cCosteSinIva = New System.Windows.Forms.ColumnHeader()
        Me.cIvaCompra = New System.Windows.Forms.ColumnHeader()
        Me.cCosteIvaInc = New System.Windows.Forms.ColumnHeader()
        Me.cBeneficio1 = New System.Windows.Forms.ColumnHeader()
        Me.cBeneficio = New System.Windows.Forms.ColumnHeader()
        Me.cPrecioSinIva = New System.Windows.Forms.ColumnHeader()
        Me.cIvaVenta = New System.Windows.Forms.ColumnHeader()
        Me.cPVP = New System.Windows.Forms.ColumnHeader()
        Me.cPVP1 = New System.Windows.Forms.ColumnHeader()
        Me.cPVP2 = New System.Windows.Forms.ColumnHeader()
        Me.cPVP3 = New System.Windows.Forms.ColumnHeader()
        Me.btnAñadirPrecio = New System.Windows.Forms.Button()
        Me.btnModificarPrecio = New System.Windows.Forms.Button()
        Me.btnEliminarPrecio = New System.Windows.Forms.Button()
        Me.gbImagen = New System.Windows.Forms.GroupBox()
        Me.Imagen = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnExaminar = New System.Windows.Forms.Button()
        Me.btnCapturar = New System.Windows.Forms.Button()
        Me.btnBorrarImagen = New System.Windows.Forms.Button()
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AbrirImagen = New System.Windows.Forms.OpenFileDialog()
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpPrecios.SuspendLayout()
        Me.tpImagen.SuspendLayout()
        Me.opCaracteristicas.SuspendLayout()
        Me.PanelEtiq.SuspendLayout()
        Me.PanelEtiqHoja.SuspendLayout()
        Me.PanelPrecios.SuspendLayout()
        Me.PanelPeso.SuspendLayout()
        Me.PanelPreciosArt.SuspendLayout()
        Me.gbImagen.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.tbCodBarras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpGeneral)
        Me.TabControl1.Controls.Add(Me.tpPrecios)
        Me.TabControl1.Controls.Add(Me.tpImagen)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 1
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.opCaracteristicas)
        Me.tpGeneral.Controls.Add(Me.PanelPrecios)
        Me.tpGeneral.Controls.Add(Me.opPVPOF)
        Me.tpGeneral.Controls.Add(Me.opPVP1)
        Me.tpGeneral.Controls.Add(Me.opPVP2)
        Me.tpGeneral.Controls.Add(Me.opPVP3)
        Me.tpGeneral.Controls.Add(Me.ckPeso)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Text = "General"
        '
        'opCaracteristicas
        '
        Me.opCaracteristicas.Controls.Add(Me.Label1)
        Me.opCaracteristicas.Controls.Add(Me.lbCodigo)
        Me.opCaracteristicas.Controls.Add(Me.lblIAE)
        Me.opCaracteristicas.Controls.Add(Me.txtIAE)
        Me.opCaracteristicas.Controls.Add(Me.Label2)
        Me.opCaracteristicas.Controls.Add(Me.txtNombre)
        Me.opCaracteristicas.Controls.Add(Me.Label3)
        Me.opCaracteristicas.Controls.Add(Me.txtDescripcion)
        Me.opCaracteristicas.Controls.Add(Me.Label12)
        Me.opCaracteristicas.Controls.Add(Me.cbFamilia)
        Me.opCaracteristicas.Controls.Add(Me.btnFamilia)
        Me.opCaracteristicas.Controls.Add(Me.Label16)
        Me.opCaracteristicas.Controls.Add(Me.cbMarca)
        Me.opCaracteristicas.Controls.Add(Me.btnMarca)
        Me.opCaracteristicas.Controls.Add(Me.Label4)
        Me.opCaracteristicas.Controls.Add(Me.txtRefFab)
        Me.opCaracteristicas.Controls.Add(Me.Label11)
        Me.opCaracteristicas.Controls.Add(Me.txtCodBarras)
        Me.opCaracteristicas.Controls.Add(Me.PanelEtiq)
        Me.opCaracteristicas.Controls.Add(Me.PanelEtiqHoja)
        Me.opCaracteristicas.Controls.Add(Me.Label29)
        Me.opCaracteristicas.Controls.Add(Me.tbCodBarras)
        Me.opCaracteristicas.Controls.Add(Me.btnAñadirCodigo)
        Me.opCaracteristicas.Controls.Add(Me.btnEliminarCodigo)
        Me.opCaracteristicas.Location = New System.Drawing.Point(6, 6)
        Me.opCaracteristicas.Name = "opCaracteristicas"
        Me.opCaracteristicas.Size = New System.Drawing.Size(740, 245)
        Me.opCaracteristicas.TabIndex = 0
        Me.opCaracteristicas.Text = "Características"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCodigo
        '
        Me.lbCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.lbCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCodigo.Location = New System.Drawing.Point(105, 22)
        Me.lbCodigo.Name = "lbCodigo"
        Me.lbCodigo.Size = New System.Drawing.Size(80, 20)
        Me.lbCodigo.TabIndex = 1
        Me.lbCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIAE
        '
        Me.lblIAE.Location = New System.Drawing.Point(200, 25)
        Me.lblIAE.Name = "lblIAE"
        Me.lblIAE.Size = New System.Drawing.Size(40, 15)
        Me.lblIAE.TabIndex = 2
        Me.lblIAE.Text = "IAE:"
        Me.lblIAE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIAE
        '
        Me.txtIAE.Location = New System.Drawing.Point(245, 22)
        Me.txtIAE.MaxLength = 12
        Me.txtIAE.Name = "txtIAE"
        Me.txtIAE.Size = New System.Drawing.Size(100, 20)
        Me.txtIAE.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nombre:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(105, 48)
        Me.txtNombre.MaxLength = 255
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(330, 20)
        Me.txtNombre.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Descripción:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(105, 74)
        Me.txtDescripcion.MaxLength = 255
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(330, 20)
        Me.txtDescripcion.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 15)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Familia:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbFamilia
        '
        Me.cbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFamilia.Location = New System.Drawing.Point(105, 100)
        Me.cbFamilia.Name = "cbFamilia"
        Me.cbFamilia.Size = New System.Drawing.Size(295, 21)
        Me.cbFamilia.TabIndex = 9
        '
        'btnFamilia
        '
        Me.btnFamilia.Location = New System.Drawing.Point(405, 99)
        Me.btnFamilia.Name = "btnFamilia"
        Me.btnFamilia.Size = New System.Drawing.Size(30, 23)
        Me.btnFamilia.TabIndex = 10
        Me.btnFamilia.Text = "..."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 129)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(95, 15)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Marca:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbMarca
        '
        Me.cbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMarca.Location = New System.Drawing.Point(105, 126)
        Me.cbMarca.Name = "cbMarca"
        Me.cbMarca.Size = New System.Drawing.Size(295, 21)
        Me.cbMarca.TabIndex = 12
        '
        'btnMarca
        '
        Me.btnMarca.Location = New System.Drawing.Point(405, 125)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(30, 23)
        Me.btnMarca.TabIndex = 13
        Me.btnMarca.Text = "..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Ref. Fabricante:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRefFab
        '
        Me.txtRefFab.Location = New System.Drawing.Point(105, 152)
        Me.txtRefFab.MaxLength = 50
        Me.txtRefFab.Name = "txtRefFab"
        Me.txtRefFab.Size = New System.Drawing.Size(330, 20)
        Me.txtRefFab.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 181)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 15)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Código Propio:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodBarras
        '
        Me.txtCodBarras.Location = New System.Drawing.Point(105, 178)
        Me.txtCodBarras.MaxLength = 50
        Me.txtCodBarras.Name = "txtCodBarras"
        Me.txtCodBarras.Size = New System.Drawing.Size(330, 20)
        Me.txtCodBarras.TabIndex = 17
        '
        'PanelEtiq
        '
        Me.PanelEtiq.Controls.Add(Me.Label32)
        Me.PanelEtiq.Controls.Add(Me.lblRutaEtiqueta)
        Me.PanelEtiq.Controls.Add(Me.btnEtiqArchivo)
        Me.PanelEtiq.Location = New System.Drawing.Point(6, 205)
        Me.PanelEtiq.Name = "PanelEtiq"
        Me.PanelEtiq.Size = New System.Drawing.Size(430, 30)
        Me.PanelEtiq.TabIndex = 18
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(0, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(95, 15)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Formato etiqueta:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRutaEtiqueta
        '
        Me.lblRutaEtiqueta.BackColor = System.Drawing.SystemColors.Window
        Me.lblRutaEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRutaEtiqueta.Location = New System.Drawing.Point(99, 5)
        Me.lblRutaEtiqueta.Name = "lblRutaEtiqueta"
        Me.lblRutaEtiqueta.Size = New System.Drawing.Size(295, 21)
        Me.lblRutaEtiqueta.TabIndex = 1
        Me.lblRutaEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEtiqArchivo
        '
        Me.btnEtiqArchivo.Location = New System.Drawing.Point(399, 4)
        Me.btnEtiqArchivo.Name = "btnEtiqArchivo"
        Me.btnEtiqArchivo.Size = New System.Drawing.Size(30, 23)
        Me.btnEtiqArchivo.TabIndex = 2
        Me.btnEtiqArchivo.Text = "..."
        '
        'PanelEtiqHoja
        '
        Me.PanelEtiqHoja.Controls.Add(Me.Label33)
        Me.PanelEtiqHoja.Controls.Add(Me.lbNEtiqueta)
        Me.PanelEtiqHoja.Controls.Add(Me.lbEtiqueta)
        Me.PanelEtiqHoja.Controls.Add(Me.btnEtiqHoja)
        Me.PanelEtiqHoja.Location = New System.Drawing.Point(6, 205)
        Me.PanelEtiqHoja.Name = "PanelEtiqHoja"
        Me.PanelEtiqHoja.Size = New System.Drawing.Size(430, 30)
        Me.PanelEtiqHoja.TabIndex = 19
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(0, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(95, 15)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Etiqueta:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbNEtiqueta
        '
        Me.lbNEtiqueta.BackColor = System.Drawing.SystemColors.Window
        Me.lbNEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbNEtiqueta.Location = New System.Drawing.Point(99, 5)
        Me.lbNEtiqueta.Name = "lbNEtiqueta"
        Me.lbNEtiqueta.Size = New System.Drawing.Size(60, 21)
        Me.lbNEtiqueta.TabIndex = 1
        Me.lbNEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbEtiqueta
        '
        Me.lbEtiqueta.BackColor = System.Drawing.SystemColors.Window
        Me.lbEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbEtiqueta.Location = New System.Drawing.Point(164, 5)
        Me.lbEtiqueta.Name = "lbEtiqueta"
        Me.lbEtiqueta.Size = New System.Drawing.Size(230, 21)
        Me.lbEtiqueta.TabIndex = 2
        Me.lbEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEtiqHoja
        '
        Me.btnEtiqHoja.Location = New System.Drawing.Point(399, 4)
        Me.btnEtiqHoja.Name = "btnEtiqHoja"
        Me.btnEtiqHoja.Size = New System.Drawing.Size(30, 23)
        Me.btnEtiqHoja.TabIndex = 3
        Me.btnEtiqHoja.Text = "..."
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(450, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(200, 15)
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "Códigos de Barras:"
        '
        'tbCodBarras
        '
        Me.tbCodBarras.ContainingControl = Me
        Me.tbCodBarras.Location = New System.Drawing.Point(450, 40)
        Me.tbCodBarras.Name = "tbCodBarras"
        Me.tbCodBarras.Size = New System.Drawing.Size(280, 150)
        Me.tbCodBarras.TabIndex = 21
        '
        'btnAñadirCodigo
        '
        Me.btnAñadirCodigo.Location = New System.Drawing.Point(450, 198)
        Me.btnAñadirCodigo.Name = "btnAñadirCodigo"
        Me.btnAñadirCodigo.Size = New System.Drawing.Size(135, 25)
        Me.btnAñadirCodigo.TabIndex = 22
        Me.btnAñadirCodigo.Text = "Añadir (F6)"
        '
        'btnEliminarCodigo
        '
        Me.btnEliminarCodigo.Location = New System.Drawing.Point(595, 198)
        Me.btnEliminarCodigo.Name = "btnEliminarCodigo"
        Me.btnEliminarCodigo.Size = New System.Drawing.Size(135, 25)
        Me.btnEliminarCodigo.TabIndex = 23
        Me.btnEliminarCodigo.Text = "Eliminar (F7)"
        '
        'PanelPrecios
        '
        Me.PanelPrecios.Controls.Add(Me.Label6)
        Me.PanelPrecios.Controls.Add(Me.txtCosteCompras)
        Me.PanelPrecios.Controls.Add(Me.Label17)
        Me.PanelPrecios.Controls.Add(Me.cmbTipoIVACompras)
        Me.PanelPrecios.Controls.Add(Me.txtImpuestosCompras)
        Me.PanelPrecios.Controls.Add(Me.txtRecargoCompras)
        Me.PanelPrecios.Controls.Add(Me.Label5)
        Me.PanelPrecios.Controls.Add(Me.txtCompra)
        Me.PanelPrecios.Controls.Add(Me.Label20)
        Me.PanelPrecios.Controls.Add(Me.cmbTipoIVA)
        Me.PanelPrecios.Controls.Add(Me.txtImpuestos)
        Me.PanelPrecios.Controls.Add(Me.txtRecargoVenta)
        Me.PanelPrecios.Controls.Add(Me.Label7)
        Me.PanelPrecios.Controls.Add(Me.txtBeneficio1)
        Me.PanelPrecios.Controls.Add(Me.Label8)
        Me.PanelPrecios.Controls.Add(Me.txtBeneficio)
        Me.PanelPrecios.Controls.Add(Me.Label9)
        Me.PanelPrecios.Controls.Add(Me.txtPrecio)
        Me.PanelPrecios.Controls.Add(Me.txtPVP)
        Me.PanelPrecios.Controls.Add(Me.txtPVP1)
        Me.PanelPrecios.Controls.Add(Me.txtPVP2)
        Me.PanelPrecios.Controls.Add(Me.txtPVP3)
        Me.PanelPrecios.Controls.Add(Me.PanelPeso)
        Me.PanelPrecios.Location = New System.Drawing.Point(6, 256)
        Me.PanelPrecios.Name = "PanelPrecios"
        Me.PanelPrecios.Size = New System.Drawing.Size(595, 132)
        Me.PanelPrecios.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Coste sin IVA:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCosteCompras
        '
        Me.txtCosteCompras.Location = New System.Drawing.Point(98, 3)
        Me.txtCosteCompras.MaxLength = 12
        Me.txtCosteCompras.Name = "txtCosteCompras"
        Me.txtCosteCompras.Size = New System.Drawing.Size(80, 20)
        Me.txtCosteCompras.TabIndex = 1
        Me.txtCosteCompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(0, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 15)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "IVA compra:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoIVACompras
        '
        Me.cmbTipoIVACompras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoIVACompras.Location = New System.Drawing.Point(98, 29)
        Me.cmbTipoIVACompras.Name = "cmbTipoIVACompras"
        Me.cmbTipoIVACompras.Size = New System.Drawing.Size(130, 21)
        Me.cmbTipoIVACompras.TabIndex = 3
        '
        'txtImpuestosCompras
        '
        Me.txtImpuestosCompras.Location = New System.Drawing.Point(232, 29)
        Me.txtImpuestosCompras.MaxLength = 12
        Me.txtImpuestosCompras.Name = "txtImpuestosCompras"
        Me.txtImpuestosCompras.Size = New System.Drawing.Size(40, 20)
        Me.txtImpuestosCompras.TabIndex = 4
        Me.txtImpuestosCompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRecargoCompras
        '
        Me.txtRecargoCompras.Location = New System.Drawing.Point(276, 29)
        Me.txtRecargoCompras.MaxLength = 12
        Me.txtRecargoCompras.Name = "txtRecargoCompras"
        Me.txtRecargoCompras.Size = New System.Drawing.Size(40, 20)
        Me.txtRecargoCompras.TabIndex = 5
        Me.txtRecargoCompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Coste IVA inc.:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompra
        '
        Me.txtCompra.Location = New System.Drawing.Point(98, 55)
        Me.txtCompra.MaxLength = 12
        Me.txtCompra.Name = "txtCompra"
        Me.txtCompra.Size = New System.Drawing.Size(80, 20)
        Me.txtCompra.TabIndex = 7
        Me.txtCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(0, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 15)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "IVA venta:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoIVA
        '
        Me.cmbTipoIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoIVA.Location = New System.Drawing.Point(98, 81)
        Me.cmbTipoIVA.Name = "cmbTipoIVA"
        Me.cmbTipoIVA.Size = New System.Drawing.Size(130, 21)
        Me.cmbTipoIVA.TabIndex = 9
        '
        'txtImpuestos
        '
        Me.txtImpuestos.Location = New System.Drawing.Point(232, 81)
        Me.txtImpuestos.MaxLength = 12
        Me.txtImpuestos.Name = "txtImpuestos"
        Me.txtImpuestos.Size = New System.Drawing.Size(40, 20)
        Me.txtImpuestos.TabIndex = 10
        Me.txtImpuestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRecargoVenta
        '
        Me.txtRecargoVenta.Location = New System.Drawing.Point(276, 81)
        Me.txtRecargoVenta.MaxLength = 12
        Me.txtRecargoVenta.Name = "txtRecargoVenta"
        Me.txtRecargoVenta.Size = New System.Drawing.Size(40, 20)
        Me.txtRecargoVenta.TabIndex = 11
        Me.txtRecargoVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(325, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Beneficio %:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBeneficio1
        '
        Me.txtBeneficio1.Location = New System.Drawing.Point(418, 3)
        Me.txtBeneficio1.MaxLength = 12
        Me.txtBeneficio1.Name = "txtBeneficio1"
        Me.txtBeneficio1.Size = New System.Drawing.Size(80, 20)
        Me.txtBeneficio1.TabIndex = 13
        Me.txtBeneficio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(325, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 15)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Beneficio:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBeneficio
        '
        Me.txtBeneficio.Location = New System.Drawing.Point(418, 29)
        Me.txtBeneficio.MaxLength = 12
        Me.txtBeneficio.Name = "txtBeneficio"
        Me.txtBeneficio.Size = New System.Drawing.Size(80, 20)
        Me.txtBeneficio.TabIndex = 15
        Me.txtBeneficio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(325, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Precio sin IVA:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(418, 55)
        Me.txtPrecio.MaxLength = 12
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(80, 20)
        Me.txtPrecio.TabIndex = 17
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPVP
        '
        Me.txtPVP.Location = New System.Drawing.Point(510, 3)
        Me.txtPVP.MaxLength = 12
        Me.txtPVP.Name = "txtPVP"
        Me.txtPVP.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP.TabIndex = 18
        Me.txtPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPVP1
        '
        Me.txtPVP1.Location = New System.Drawing.Point(510, 29)
        Me.txtPVP1.MaxLength = 12
        Me.txtPVP1.Name = "txtPVP1"
        Me.txtPVP1.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP1.TabIndex = 19
        Me.txtPVP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPVP2
        '
        Me.txtPVP2.Location = New System.Drawing.Point(510, 55)
        Me.txtPVP2.MaxLength = 12
        Me.txtPVP2.Name = "txtPVP2"
        Me.txtPVP2.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP2.TabIndex = 20
        Me.txtPVP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPVP3
        '
        Me.txtPVP3.Location = New System.Drawing.Point(510, 81)
        Me.txtPVP3.MaxLength = 12
        Me.txtPVP3.Name = "txtPVP3"
        Me.txtPVP3.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP3.TabIndex = 21
        Me.txtPVP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelPeso
        '
        Me.PanelPeso.Controls.Add(Me.Label35)
        Me.PanelPeso.Controls.Add(Me.txtPeso)
        Me.PanelPeso.Controls.Add(Me.Label34)
        Me.PanelPeso.Controls.Add(Me.txtCosteGramos)
        Me.PanelPeso.Location = New System.Drawing.Point(0, 107)
        Me.PanelPeso.Name = "PanelPeso"
        Me.PanelPeso.Size = New System.Drawing.Size(400, 24)
        Me.PanelPeso.TabIndex = 22
        Me.PanelPeso.Visible = False
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(0, 3)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 15)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Peso (gr.):"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPeso
        '
        Me.txtPeso.Location = New System.Drawing.Point(98, 0)
        Me.txtPeso.MaxLength = 12
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Size = New System.Drawing.Size(80, 20)
        Me.txtPeso.TabIndex = 1
        Me.txtPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(190, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 15)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Coste gr.:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCosteGramos
        '
        Me.txtCosteGramos.Location = New System.Drawing.Point(283, 0)
        Me.txtCosteGramos.MaxLength = 12
        Me.txtCosteGramos.Name = "txtCosteGramos"
        Me.txtCosteGramos.Size = New System.Drawing.Size(80, 20)
        Me.txtCosteGramos.TabIndex = 3
        Me.txtCosteGramos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'opPVPOF
        '
        Me.opPVPOF.Location = New System.Drawing.Point(607, 258)
        Me.opPVPOF.Name = "opPVPOF"
        Me.opPVPOF.Size = New System.Drawing.Size(130, 22)
        Me.opPVPOF.TabIndex = 2
        Me.opPVPOF.Text = "P.V.P. Oficial"
        '
        'opPVP1
        '
        Me.opPVP1.Location = New System.Drawing.Point(607, 284)
        Me.opPVP1.Name = "opPVP1"
        Me.opPVP1.Size = New System.Drawing.Size(130, 22)
        Me.opPVP1.TabIndex = 3
        Me.opPVP1.Text = "P.V.P. 1"
        '
        'opPVP2
        '
        Me.opPVP2.Location = New System.Drawing.Point(607, 310)
        Me.opPVP2.Name = "opPVP2"
        Me.opPVP2.Size = New System.Drawing.Size(130, 22)
        Me.opPVP2.TabIndex = 4
        Me.opPVP2.Text = "P.V.P. 2"
        '
        'opPVP3
        '
        Me.opPVP3.Location = New System.Drawing.Point(607, 336)
        Me.opPVP3.Name = "opPVP3"
        Me.opPVP3.Size = New System.Drawing.Size(130, 22)
        Me.opPVP3.TabIndex = 5
        Me.opPVP3.Text = "P.V.P. 3"
        '
        'ckPeso
        '
        Me.ckPeso.Location = New System.Drawing.Point(6, 395)
        Me.ckPeso.Name = "ckPeso"
        Me.ckPeso.Size = New System.Drawing.Size(200, 20)
        Me.ckPeso.TabIndex = 6
        Me.ckPeso.Text = "Venta por peso"
        '
        'tpPrecios
        '
        Me.tpPrecios.Controls.Add(Me.ckPreciosArticulo)
        Me.tpPrecios.Controls.Add(Me.PanelPreciosArt)
        Me.tpPrecios.Name = "tpPrecios"
        Me.tpPrecios.Text = "Precios"
        '
        'ckPreciosArticulo
        '
        Me.ckPreciosArticulo.Location = New System.Drawing.Point(6, 6)
        Me.ckPreciosArticulo.Name = "ckPreciosArticulo"
        Me.ckPreciosArticulo.Size = New System.Drawing.Size(300, 20)
        Me.ckPreciosArticulo.TabIndex = 0
        Me.ckPreciosArticulo.Text = "Varios precios por artículo"
        '
        'PanelPreciosArt
        '
        Me.PanelPreciosArt.Controls.Add(Me.Label37)
        Me.PanelPreciosArt.Controls.Add(Me.lstPrecios)
        Me.PanelPreciosArt.Controls.Add(Me.btnAñadirPrecio)
        Me.PanelPreciosArt.Controls.Add(Me.btnModificarPrecio)
        Me.PanelPreciosArt.Controls.Add(Me.btnEliminarPrecio)
        Me.PanelPreciosArt.Location = New System.Drawing.Point(6, 30)
        Me.PanelPreciosArt.Name = "PanelPreciosArt"
        Me.PanelPreciosArt.Size = New System.Drawing.Size(740, 385)
        Me.PanelPreciosArt.TabIndex = 1
        Me.PanelPreciosArt.Visible = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(300, 15)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Precios del artículo:"
        '
        'lstPrecios
        '
        Me.lstPrecios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigoPrecio, Me.cNProveedor, Me.cProveedorPrecio, Me.cCodPopioPrecio, Me.cPeso, Me.cCosteGramo, Me.cCosteSinIva, Me.cIvaCompra, Me.cCosteIvaInc, Me.cBeneficio1, Me.cBeneficio, Me.cPrecioSinIva, Me.cIvaVenta, Me.cPVP, Me.cPVP1, Me.cPVP2, Me.cPVP3})
        Me.lstPrecios.FullRowSelect = True
        Me.lstPrecios.GridLines = True
        Me.lstPrecios.HideSelection = False
        Me.lstPrecios.Location = New System.Drawing.Point(0, 18)
        Me.lstPrecios.Name = "lstPrecios"
        Me.lstPrecios.Size = New System.Drawing.Size(620, 365)
        Me.lstPrecios.TabIndex = 1
        Me.lstPrecios.View = System.Windows.Forms.View.Details
        '
        'cCodigoPrecio
        '
        Me.cCodigoPrecio.Text = "Nº"
        Me.cCodigoPrecio.Width = 40
        '
        'cNProveedor
        '
        Me.cNProveedor.Text = "Nº Prov."
        Me.cNProveedor.Width = 60
        '
        'cProveedorPrecio
        '
        Me.cProveedorPrecio.Text = "Proveedor"
        Me.cProveedorPrecio.Width = 150
        '
        'cCodPopioPrecio
        '
        Me.cCodPopioPrecio.Text = "Cód. Propio"
        Me.cCodPopioPrecio.Width = 80
        '
        'cPeso
        '
        Me.cPeso.Text = "Peso"
        Me.cPeso.Width = 60
        '
        'cCosteGramo
        '
        Me.cCosteGramo.Text = "Coste gr."
        Me.cCosteGramo.Width = 70
        '
        'cCosteSinIva
        '
        Me.cCosteSinIva.Text = "Coste sin IVA"
        Me.cCosteSinIva.Width = 80
        '
        'cIvaCompra
        '
        Me.cIvaCompra.Text = "IVA compra"
        Me.cIvaCompra.Width = 90
        '
        'cCosteIvaInc
        '
        Me.cCosteIvaInc.Text = "Coste IVA inc."
        Me.cCosteIvaInc.Width = 80
        '
        'cBeneficio1
        '
        Me.cBeneficio1.Text = "Beneficio %"
        Me.cBeneficio1.Width = 70
        '
        'cBeneficio
        '
        Me.cBeneficio.Text = "Beneficio"
        Me.cBeneficio.Width = 70
        '
        'cPrecioSinIva
        '
        Me.cPrecioSinIva.Text = "Precio sin IVA"
        Me.cPrecioSinIva.Width = 80
        '
        'cIvaVenta
        '
        Me.cIvaVenta.Text = "IVA venta"
        Me.cIvaVenta.Width = 90
        '
        'cPVP
        '
        Me.cPVP.Text = "P.V.P."
        Me.cPVP.Width = 70
        '
        'cPVP1
        '
        Me.cPVP1.Text = "P.V.P. 1"
        Me.cPVP1.Width = 70
        '
        'cPVP2
        '
        Me.cPVP2.Text = "P.V.P. 2"
        Me.cPVP2.Width = 70
        '
        'cPVP3
        '
        Me.cPVP3.Text = "P.V.P. 3"
        Me.cPVP3.Width = 70
        '
        'btnAñadirPrecio
        '
        Me.btnAñadirPrecio.Location = New System.Drawing.Point(626, 18)
        Me.btnAñadirPrecio.Name = "btnAñadirPrecio"
        Me.btnAñadirPrecio.Size = New System.Drawing.Size(110, 28)
        Me.btnAñadirPrecio.TabIndex = 2
        Me.btnAñadirPrecio.Text = "Añadir"
        '
        'btnModificarPrecio
        '
        Me.btnModificarPrecio.Enabled = False
        Me.btnModificarPrecio.Location = New System.Drawing.Point(626, 52)
        Me.btnModificarPrecio.Name = "btnModificarPrecio"
        Me.btnModificarPrecio.Size = New System.Drawing.Size(110, 28)
        Me.btnModificarPrecio.TabIndex = 3
        Me.btnModificarPrecio.Text = "Modificar"
        '
        'btnEliminarPrecio
        '
        Me.btnEliminarPrecio.Enabled = False
        Me.btnEliminarPrecio.Location = New System.Drawing.Point(626, 86)
        Me.btnEliminarPrecio.Name = "btnEliminarPrecio"
        Me.btnEliminarPrecio.Size = New System.Drawing.Size(110, 28)
        Me.btnEliminarPrecio.TabIndex = 4
        Me.btnEliminarPrecio.Text = "Eliminar"
        '
        'tpImagen
        '
        Me.tpImagen.Controls.Add(Me.gbImagen)
        Me.tpImagen.Controls.Add(Me.Panel5)
        Me.tpImagen.Name = "tpImagen"
        Me.tpImagen.Text = "Imagen"
        '
        'gbImagen
        '
        Me.gbImagen.Controls.Add(Me.Imagen)
        Me.gbImagen.Location = New System.Drawing.Point(6, 6)
        Me.gbImagen.Name = "gbImagen"
        Me.gbImagen.Size = New System.Drawing.Size(740, 375)
        Me.gbImagen.TabIndex = 0
        Me.gbImagen.Text = "Imagen del Artículo"
        '
        'Imagen
        '
        Me.Imagen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Imagen.Name = "Imagen"
        Me.Imagen.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnExaminar)
        Me.Panel5.Controls.Add(Me.btnCapturar)
        Me.Panel5.Controls.Add(Me.btnBorrarImagen)
        Me.Panel5.Location = New System.Drawing.Point(6, 385)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(740, 34)
        Me.Panel5.TabIndex = 1
        '
        'btnExaminar
        '
        Me.btnExaminar.Location = New System.Drawing.Point(0, 3)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(110, 28)
        Me.btnExaminar.TabIndex = 0
        Me.btnExaminar.Text = "Examinar..."
        '
        'btnCapturar
        '
        Me.btnCapturar.Location = New System.Drawing.Point(116, 3)
        Me.btnCapturar.Name = "btnCapturar"
        Me.btnCapturar.Size = New System.Drawing.Size(110, 28)
        Me.btnCapturar.TabIndex = 1
        Me.btnCapturar.Text = "Capturar"
        '
        'btnBorrarImagen
        '
        Me.btnBorrarImagen.Location = New System.Drawing.Point(232, 3)
        Me.btnBorrarImagen.Name = "btnBorrarImagen"
        Me.btnBorrarImagen.Size = New System.Drawing.Size(110, 28)
        Me.btnBorrarImagen.TabIndex = 2
        Me.btnBorrarImagen.Text = "Borrar"
        '
        'Barra
        '
        Me.Barra.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnGuardar, Me.btnCancelar})
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Top
        Me.Barra.DropDownArrows = True
        Me.Barra.Location = New System.Drawing.Point(0, 0)
        Me.Barra.Name = "Barra"
        Me.Barra.ShowToolTips = True
        Me.Barra.Size = New System.Drawing.Size(760, 42)
        Me.Barra.TabIndex = 0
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
        Me.btnCerrar.ToolTipText = "Cerrar la ventana (ESC)"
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
        Me.btnNuevo.ToolTipText = "Nuevo Artículo (F2)"
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.ToolTipText = "Guardar (F4)"
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.ToolTipText = "Cancelar (ESC)"
        '
        'Imagenes
        '
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        '
        'AbrirImagen
        '
        Me.AbrirImagen.Filter = "Imágenes|*.bmp;*.jpg;*.jpeg;*.gif;*.png|Todos los archivos|*.*"
        Me.AbrirImagen.Title = "Seleccione la imagen"
        '
        'AbrirArchivo
        '
        Me.AbrirArchivo.Title = "Seleccione el formato de etiqueta"
        '
        'dlgNuevoArticulo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Barra)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgNuevoArticulo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuevo Artículo"
        Me.Panel5.ResumeLayout(False)
        Me.gbImagen.ResumeLayout(False)
        Me.PanelPreciosArt.ResumeLayout(False)
        Me.PanelPeso.ResumeLayout(False)
        Me.PanelPeso.PerformLayout()
        Me.PanelPrecios.ResumeLayout(False)
        Me.PanelPrecios.PerformLayout()
        Me.PanelEtiqHoja.ResumeLayout(False)
        Me.PanelEtiq.ResumeLayout(False)
        Me.opCaracteristicas.ResumeLayout(False)
        Me.opCaracteristicas.PerformLayout()
        Me.tpImagen.ResumeLayout(False)
        Me.tpPrecios.ResumeLayout(False)
        Me.tpPrecios.PerformLayout()
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        CType(Me.tbCodBarras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
