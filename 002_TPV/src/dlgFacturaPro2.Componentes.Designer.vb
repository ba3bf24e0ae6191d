Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms. Se recomienda no
    'modificarlo con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFacturaPro2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DatosProveedor = New System.Windows.Forms.GroupBox
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.lblProveedor = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DatosFactura = New System.Windows.Forms.GroupBox
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.txtCodigo = New System.Windows.Forms.Label
        Me.dpFecha = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.btnMod = New System.Windows.Forms.ToolBarButton
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton
        Me.btnCancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Barra = New System.Windows.Forms.ToolBar
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.btnImprimirEtiquetas = New System.Windows.Forms.ToolBarButton
        Me.CodigoArticulo = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTotal = New System.Windows.Forms.TextBox
        Me.cmbTipoIVA = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtImporte = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblIVA = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblRecargo = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblTotalVencim = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnElimVencim = New System.Windows.Forms.Button
        Me.btnAñadirVencim = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.PanelTallas = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblGrupoTallas = New System.Windows.Forms.Label
        Me.lblNomGrupoTallas = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblDiferencia = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblMinimo = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblCantidad = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblTalla = New System.Windows.Forms.Label
        Me.lblCodAlmacen = New System.Windows.Forms.Label
        Me.lblAlmacen = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnStockTallas = New System.Windows.Forms.Button
        Me.tbAlmacenes = New AxMSFlexGridLib.AxMSFlexGrid
        Me.PanelEnvases = New System.Windows.Forms.Panel
        Me.lblDescEnvase = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblCantEnvase = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblCodEnvase = New System.Windows.Forms.Label
        Me.lblCodAlmEnvase = New System.Windows.Forms.Label
        Me.lblMinEnvase = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblDifEnvase = New System.Windows.Forms.Label
        Me.lblNomAlmEnvase = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.cAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cIndice = New System.Windows.Forms.ColumnHeader
        Me.cCodigoBarras = New System.Windows.Forms.ColumnHeader
        Me.cCantidad = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cPrecioUni = New System.Windows.Forms.ColumnHeader
        Me.cDescuento1 = New System.Windows.Forms.ColumnHeader
        Me.cDescuento2 = New System.Windows.Forms.ColumnHeader
        Me.cTotal2 = New System.Windows.Forms.ColumnHeader
        Me.CodigoAlmacen = New System.Windows.Forms.ColumnHeader
        Me.CodigoAlbaran = New System.Windows.Forms.ColumnHeader
        Me.cCodEnvase = New System.Windows.Forms.ColumnHeader
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cUsarPrecios = New System.Windows.Forms.ColumnHeader
        Me.cIndicePrecios = New System.Windows.Forms.ColumnHeader
        Me.cCodPrecio = New System.Windows.Forms.ColumnHeader
        Me.cBeneficio = New System.Windows.Forms.ColumnHeader
        Me.cPVP = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnAlbaran = New System.Windows.Forms.Button
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblCodArticulo = New System.Windows.Forms.TextBox
        Me.txtPVP = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtBeneficio = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblTotalConcepto = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDto2 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtDto1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCodArticulo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.txtCantidad = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnBuscarArticulo = New System.Windows.Forms.Button
        Me.cbAlmacen = New System.Windows.Forms.ComboBox
        Me.lblCdArticulo = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.PanelEnvase = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbEnvase = New System.Windows.Forms.ComboBox
        Me.PanelTalla = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbTalla = New System.Windows.Forms.ComboBox
        Me.FormasPago = New System.Windows.Forms.GroupBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btnCambiarFP = New System.Windows.Forms.Button
        Me.cmbFPago = New System.Windows.Forms.ComboBox
        Me.lblDescripcion = New System.Windows.Forms.Label
        Me.lblFPago = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.ttConceptos = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.dgVencimientos2 = New System.Windows.Forms.DataGridView
        Me.cVencimNumero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cVencimFecha = New TPV.DataGridDatePickerColumna
        Me.cVencimTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatosProveedor.SuspendLayout()
        Me.DatosFactura.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.PanelTallas.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.tbAlmacenes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEnvases.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelEnvase.SuspendLayout()
        Me.PanelTalla.SuspendLayout()
        Me.FormasPago.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dgVencimientos2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DatosProveedor
        '
        Me.DatosProveedor.Controls.Add(Me.btnBuscar)
        Me.DatosProveedor.Controls.Add(Me.txtProveedor)
        Me.DatosProveedor.Controls.Add(Me.lblProveedor)
        Me.DatosProveedor.Controls.Add(Me.Label6)
        Me.DatosProveedor.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosProveedor.Location = New System.Drawing.Point(0, 79)
        Me.DatosProveedor.Name = "DatosProveedor"
        Me.DatosProveedor.Size = New System.Drawing.Size(1028, 48)
        Me.DatosProveedor.TabIndex = 9
        Me.DatosProveedor.TabStop = False
        Me.DatosProveedor.Text = "Datos del Proveedor"
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageIndex = 3
        Me.btnBuscar.ImageList = Me.Imagenes
        Me.btnBuscar.Location = New System.Drawing.Point(177, 18)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscar.TabIndex = 1
        '
        'Imagenes
        '
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.Imagenes.Images.SetKeyName(0, "")
        Me.Imagenes.Images.SetKeyName(1, "")
        Me.Imagenes.Images.SetKeyName(2, "")
        Me.Imagenes.Images.SetKeyName(3, "")
        Me.Imagenes.Images.SetKeyName(4, "")
        Me.Imagenes.Images.SetKeyName(5, "")
        Me.Imagenes.Images.SetKeyName(6, "")
        Me.Imagenes.Images.SetKeyName(7, "")
        Me.Imagenes.Images.SetKeyName(8, "")
        Me.Imagenes.Images.SetKeyName(9, "")
        Me.Imagenes.Images.SetKeyName(10, "")
        Me.Imagenes.Images.SetKeyName(11, "")
        Me.Imagenes.Images.SetKeyName(12, "")
        Me.Imagenes.Images.SetKeyName(13, "")
        Me.Imagenes.Images.SetKeyName(14, "")
        Me.Imagenes.Images.SetKeyName(15, "")
        Me.Imagenes.Images.SetKeyName(16, "")
        Me.Imagenes.Images.SetKeyName(17, "")
        '
        'txtProveedor
        '
        Me.txtProveedor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProveedor.Location = New System.Drawing.Point(102, 18)
        Me.txtProveedor.MaxLength = 5
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(72, 21)
        Me.txtProveedor.TabIndex = 0
        '
        'lblProveedor
        '
        Me.lblProveedor.BackColor = System.Drawing.SystemColors.Info
        Me.lblProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProveedor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProveedor.Location = New System.Drawing.Point(207, 18)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(792, 21)
        Me.lblProveedor.TabIndex = 109
        Me.lblProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 15)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Nº Proveedor:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DatosFactura
        '
        Me.DatosFactura.Controls.Add(Me.cmbSerie)
        Me.DatosFactura.Controls.Add(Me.Label16)
        Me.DatosFactura.Controls.Add(Me.txtFactura)
        Me.DatosFactura.Controls.Add(Me.txtCodigo)
        Me.DatosFactura.Controls.Add(Me.dpFecha)
        Me.DatosFactura.Controls.Add(Me.Label1)
        Me.DatosFactura.Controls.Add(Me.Label3)
        Me.DatosFactura.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosFactura.Location = New System.Drawing.Point(0, 28)
        Me.DatosFactura.Name = "DatosFactura"
        Me.DatosFactura.Size = New System.Drawing.Size(1028, 51)
        Me.DatosFactura.TabIndex = 8
        Me.DatosFactura.TabStop = False
        Me.DatosFactura.Text = "Datos de la Factura de Proveedor"
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.ItemHeight = 13
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(102, 21)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(42, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(288, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(159, 15)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = "Nº Factura del Proveedor:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFactura
        '
        Me.txtFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(450, 21)
        Me.txtFactura.MaxLength = 20
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(144, 21)
        Me.txtFactura.TabIndex = 0
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Info
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(147, 21)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(96, 21)
        Me.txtCodigo.TabIndex = 122
        Me.txtCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dpFecha
        '
        Me.dpFecha.CustomFormat = "dd/MM/yy"
        Me.dpFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpFecha.Location = New System.Drawing.Point(735, 21)
        Me.dpFecha.Name = "dpFecha"
        Me.dpFecha.Size = New System.Drawing.Size(99, 21)
        Me.dpFecha.TabIndex = 1
        Me.dpFecha.Value = New Date(2004, 7, 27, 15, 55, 42, 379)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Código:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(684, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 15)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Fecha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.ToolTipText = "Cerrar la ventana (ESC)"
        '
        'btnMod
        '
        Me.btnMod.ImageIndex = 5
        Me.btnMod.Name = "btnMod"
        Me.btnMod.ToolTipText = "Modificar Factura (F3)"
        '
        'btnNuevo
        '
        Me.btnNuevo.ImageIndex = 4
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.ToolTipText = "Nueva Factura (F2)"
        '
        'btnCancelar
        '
        Me.btnCancelar.ImageIndex = 6
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.ToolTipText = "Cancela los cambios realizados y vuelve al estado inicial (ESC)"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Barra
        '
        Me.Barra.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnMod, Me.btnGuardar, Me.btnCancelar, Me.ToolBarButton3, Me.btnImprimir, Me.btnImprimirEtiquetas})
        Me.Barra.ButtonSize = New System.Drawing.Size(24, 24)
        Me.Barra.DropDownArrows = True
        Me.Barra.ImageList = Me.Imagenes
        Me.Barra.Location = New System.Drawing.Point(0, 0)
        Me.Barra.Name = "Barra"
        Me.Barra.ShowToolTips = True
        Me.Barra.Size = New System.Drawing.Size(1028, 28)
        Me.Barra.TabIndex = 7
        '
        'btnGuardar
        '
        Me.btnGuardar.ImageIndex = 7
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.ToolTipText = "Guardar Factura (F4)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 13
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.ToolTipText = "Imprimir Factura (F6)"
        '
        'btnImprimirEtiquetas
        '
        Me.btnImprimirEtiquetas.ImageIndex = 17
        Me.btnImprimirEtiquetas.Name = "btnImprimirEtiquetas"
        Me.btnImprimirEtiquetas.ToolTipText = "Imprimir Etiquetas"
        '
        'CodigoArticulo
        '
        Me.CodigoArticulo.Text = ""
        Me.CodigoArticulo.Width = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.lblTotal)
        Me.Panel1.Controls.Add(Me.cmbTipoIVA)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtImporte)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lblIVA)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblRecargo)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.PanelTallas)
        Me.Panel1.Controls.Add(Me.tbAlmacenes)
        Me.Panel1.Controls.Add(Me.PanelEnvases)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 617)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 129)
        Me.Panel1.TabIndex = 11
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(921, 102)
        Me.lblTotal.MaxLength = 12
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(78, 21)
        Me.lblTotal.TabIndex = 200
        Me.lblTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbTipoIVA
        '
        Me.cmbTipoIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoIVA.DropDownWidth = 150
        Me.cmbTipoIVA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoIVA.Location = New System.Drawing.Point(848, 30)
        Me.cmbTipoIVA.MaxLength = 7
        Me.cmbTipoIVA.Name = "cmbTipoIVA"
        Me.cmbTipoIVA.Size = New System.Drawing.Size(172, 21)
        Me.cmbTipoIVA.TabIndex = 198
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(781, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 13)
        Me.Label17.TabIndex = 199
        Me.Label17.Text = "Tipo IVA:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1005, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 15)
        Me.Label8.TabIndex = 178
        Me.Label8.Text = "€"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImporte
        '
        Me.txtImporte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte.Location = New System.Drawing.Point(924, 6)
        Me.txtImporte.MaxLength = 12
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(78, 21)
        Me.txtImporte.TabIndex = 4
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(1005, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 15)
        Me.Label9.TabIndex = 184
        Me.Label9.Text = "€"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIVA
        '
        Me.lblIVA.BackColor = System.Drawing.SystemColors.Info
        Me.lblIVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIVA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIVA.Location = New System.Drawing.Point(924, 54)
        Me.lblIVA.Name = "lblIVA"
        Me.lblIVA.Size = New System.Drawing.Size(78, 21)
        Me.lblIVA.TabIndex = 183
        Me.lblIVA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(849, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 15)
        Me.Label7.TabIndex = 182
        Me.Label7.Text = "Cuota IVA:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1005, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 189
        Me.Label2.Text = "€"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRecargo
        '
        Me.lblRecargo.BackColor = System.Drawing.SystemColors.Info
        Me.lblRecargo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRecargo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecargo.Location = New System.Drawing.Point(924, 78)
        Me.lblRecargo.Name = "lblRecargo"
        Me.lblRecargo.Size = New System.Drawing.Size(78, 21)
        Me.lblRecargo.TabIndex = 188
        Me.lblRecargo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(123, 15)
        Me.Label22.TabIndex = 193
        Me.Label22.Text = "Control de Stock:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1005, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 15)
        Me.Label13.TabIndex = 170
        Me.Label13.Text = "€"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(825, 81)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 15)
        Me.Label19.TabIndex = 187
        Me.Label19.Text = "Cuota Rec.:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(828, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 15)
        Me.Label4.TabIndex = 179
        Me.Label4.Text = "Total Factura:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(834, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 15)
        Me.Label5.TabIndex = 177
        Me.Label5.Text = "Base Impon.:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgVencimientos2)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Location = New System.Drawing.Point(405, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(414, 120)
        Me.Panel5.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnElimVencim)
        Me.Panel7.Controls.Add(Me.btnAñadirVencim)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.lblTotalVencim)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(317, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(97, 120)
        Me.Panel7.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 75)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(86, 13)
        Me.Label33.TabIndex = 143
        Me.Label33.Text = "Total Vencim:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalVencim
        '
        Me.lblTotalVencim.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalVencim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalVencim.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVencim.Location = New System.Drawing.Point(9, 92)
        Me.lblTotalVencim.Name = "lblTotalVencim"
        Me.lblTotalVencim.Size = New System.Drawing.Size(74, 21)
        Me.lblTotalVencim.TabIndex = 142
        Me.lblTotalVencim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(83, 95)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(12, 15)
        Me.Label50.TabIndex = 144
        Me.Label50.Text = "€"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label34)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(317, 18)
        Me.Panel6.TabIndex = 0
        '
        'btnElimVencim
        '
        Me.btnElimVencim.Image = CType(resources.GetObject("btnElimVencim.Image"), System.Drawing.Image)
        Me.btnElimVencim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnElimVencim.Location = New System.Drawing.Point(6, 36)
        Me.btnElimVencim.Name = "btnElimVencim"
        Me.btnElimVencim.Size = New System.Drawing.Size(27, 27)
        Me.btnElimVencim.TabIndex = 133
        Me.btnElimVencim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnElimVencim, "Eliminar Vencimiento")
        '
        'btnAñadirVencim
        '
        Me.btnAñadirVencim.Image = CType(resources.GetObject("btnAñadirVencim.Image"), System.Drawing.Image)
        Me.btnAñadirVencim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadirVencim.Location = New System.Drawing.Point(6, 3)
        Me.btnAñadirVencim.Name = "btnAñadirVencim"
        Me.btnAñadirVencim.Size = New System.Drawing.Size(27, 27)
        Me.btnAñadirVencim.TabIndex = 132
        Me.btnAñadirVencim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnAñadirVencim, "Añadir Vencimiento")
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(3, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(166, 13)
        Me.Label34.TabIndex = 131
        Me.Label34.Text = "Vencimientos de la Factura:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelTallas
        '
        Me.PanelTallas.Controls.Add(Me.Panel4)
        Me.PanelTallas.Controls.Add(Me.btnStockTallas)
        Me.PanelTallas.Location = New System.Drawing.Point(3, 24)
        Me.PanelTallas.Name = "PanelTallas"
        Me.PanelTallas.Size = New System.Drawing.Size(399, 85)
        Me.PanelTallas.TabIndex = 196
        Me.PanelTallas.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblGrupoTallas)
        Me.Panel4.Controls.Add(Me.lblNomGrupoTallas)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.lblDiferencia)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.lblMinimo)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.lblCantidad)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.lblTalla)
        Me.Panel4.Controls.Add(Me.lblCodAlmacen)
        Me.Panel4.Controls.Add(Me.lblAlmacen)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Location = New System.Drawing.Point(0, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(303, 80)
        Me.Panel4.TabIndex = 36
        '
        'lblGrupoTallas
        '
        Me.lblGrupoTallas.BackColor = System.Drawing.SystemColors.Info
        Me.lblGrupoTallas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGrupoTallas.ForeColor = System.Drawing.Color.Black
        Me.lblGrupoTallas.Location = New System.Drawing.Point(75, 20)
        Me.lblGrupoTallas.Name = "lblGrupoTallas"
        Me.lblGrupoTallas.Size = New System.Drawing.Size(30, 16)
        Me.lblGrupoTallas.TabIndex = 48
        '
        'lblNomGrupoTallas
        '
        Me.lblNomGrupoTallas.BackColor = System.Drawing.SystemColors.Info
        Me.lblNomGrupoTallas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNomGrupoTallas.ForeColor = System.Drawing.Color.Black
        Me.lblNomGrupoTallas.Location = New System.Drawing.Point(105, 20)
        Me.lblNomGrupoTallas.Name = "lblNomGrupoTallas"
        Me.lblNomGrupoTallas.Size = New System.Drawing.Size(195, 16)
        Me.lblNomGrupoTallas.TabIndex = 46
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(10, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "G. Tallas:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDiferencia
        '
        Me.lblDiferencia.BackColor = System.Drawing.SystemColors.Info
        Me.lblDiferencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDiferencia.ForeColor = System.Drawing.Color.Black
        Me.lblDiferencia.Location = New System.Drawing.Point(234, 55)
        Me.lblDiferencia.Name = "lblDiferencia"
        Me.lblDiferencia.Size = New System.Drawing.Size(66, 16)
        Me.lblDiferencia.TabIndex = 44
        Me.lblDiferencia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(234, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 16)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Diferencia"
        '
        'lblMinimo
        '
        Me.lblMinimo.BackColor = System.Drawing.SystemColors.Info
        Me.lblMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinimo.ForeColor = System.Drawing.Color.Black
        Me.lblMinimo.Location = New System.Drawing.Point(159, 55)
        Me.lblMinimo.Name = "lblMinimo"
        Me.lblMinimo.Size = New System.Drawing.Size(70, 16)
        Me.lblMinimo.TabIndex = 42
        Me.lblMinimo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(159, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 16)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Mínimo"
        '
        'lblCantidad
        '
        Me.lblCantidad.BackColor = System.Drawing.SystemColors.Info
        Me.lblCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCantidad.ForeColor = System.Drawing.Color.Black
        Me.lblCantidad.Location = New System.Drawing.Point(85, 55)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.Size = New System.Drawing.Size(71, 16)
        Me.lblCantidad.TabIndex = 40
        Me.lblCantidad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(85, 40)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 16)
        Me.Label28.TabIndex = 41
        Me.Label28.Text = "Cantidad"
        '
        'lblTalla
        '
        Me.lblTalla.BackColor = System.Drawing.SystemColors.Info
        Me.lblTalla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTalla.ForeColor = System.Drawing.Color.Black
        Me.lblTalla.Location = New System.Drawing.Point(10, 55)
        Me.lblTalla.Name = "lblTalla"
        Me.lblTalla.Size = New System.Drawing.Size(70, 16)
        Me.lblTalla.TabIndex = 38
        '
        'lblCodAlmacen
        '
        Me.lblCodAlmacen.BackColor = System.Drawing.SystemColors.Info
        Me.lblCodAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodAlmacen.ForeColor = System.Drawing.Color.Black
        Me.lblCodAlmacen.Location = New System.Drawing.Point(75, 0)
        Me.lblCodAlmacen.Name = "lblCodAlmacen"
        Me.lblCodAlmacen.Size = New System.Drawing.Size(30, 16)
        Me.lblCodAlmacen.TabIndex = 37
        '
        'lblAlmacen
        '
        Me.lblAlmacen.BackColor = System.Drawing.SystemColors.Info
        Me.lblAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlmacen.ForeColor = System.Drawing.Color.Black
        Me.lblAlmacen.Location = New System.Drawing.Point(105, 0)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(195, 16)
        Me.lblAlmacen.TabIndex = 35
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 16)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "Almacen:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(10, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(64, 16)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Talla"
        '
        'btnStockTallas
        '
        Me.btnStockTallas.BackColor = System.Drawing.SystemColors.Control
        Me.btnStockTallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockTallas.ForeColor = System.Drawing.Color.Black
        Me.btnStockTallas.Image = CType(resources.GetObject("btnStockTallas.Image"), System.Drawing.Image)
        Me.btnStockTallas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStockTallas.Location = New System.Drawing.Point(306, 15)
        Me.btnStockTallas.Name = "btnStockTallas"
        Me.btnStockTallas.Size = New System.Drawing.Size(90, 55)
        Me.btnStockTallas.TabIndex = 34
        Me.btnStockTallas.Text = "VER &STOCK (Alt + S)"
        Me.btnStockTallas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStockTallas.UseVisualStyleBackColor = False
        '
        'tbAlmacenes
        '
        Me.tbAlmacenes.Location = New System.Drawing.Point(3, 24)
        Me.tbAlmacenes.Name = "tbAlmacenes"
        Me.tbAlmacenes.OcxState = CType(resources.GetObject("tbAlmacenes.OcxState"), System.Windows.Forms.AxHost.State)
        Me.tbAlmacenes.Size = New System.Drawing.Size(399, 87)
        Me.tbAlmacenes.TabIndex = 190
        '
        'PanelEnvases
        '
        Me.PanelEnvases.Controls.Add(Me.lblDescEnvase)
        Me.PanelEnvases.Controls.Add(Me.Label45)
        Me.PanelEnvases.Controls.Add(Me.Label38)
        Me.PanelEnvases.Controls.Add(Me.lblCantEnvase)
        Me.PanelEnvases.Controls.Add(Me.Label40)
        Me.PanelEnvases.Controls.Add(Me.lblCodEnvase)
        Me.PanelEnvases.Controls.Add(Me.lblCodAlmEnvase)
        Me.PanelEnvases.Controls.Add(Me.lblMinEnvase)
        Me.PanelEnvases.Controls.Add(Me.Label36)
        Me.PanelEnvases.Controls.Add(Me.lblDifEnvase)
        Me.PanelEnvases.Controls.Add(Me.lblNomAlmEnvase)
        Me.PanelEnvases.Controls.Add(Me.Label44)
        Me.PanelEnvases.Location = New System.Drawing.Point(3, 24)
        Me.PanelEnvases.Name = "PanelEnvases"
        Me.PanelEnvases.Size = New System.Drawing.Size(399, 84)
        Me.PanelEnvases.TabIndex = 197
        Me.PanelEnvases.Visible = False
        '
        'lblDescEnvase
        '
        Me.lblDescEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblDescEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblDescEnvase.Location = New System.Drawing.Point(144, 24)
        Me.lblDescEnvase.Name = "lblDescEnvase"
        Me.lblDescEnvase.Size = New System.Drawing.Size(246, 16)
        Me.lblDescEnvase.TabIndex = 46
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(12, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(57, 16)
        Me.Label45.TabIndex = 39
        Me.Label45.Text = "Envase:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(165, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 16)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "Mínimo"
        '
        'lblCantEnvase
        '
        Me.lblCantEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblCantEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCantEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblCantEnvase.Location = New System.Drawing.Point(69, 60)
        Me.lblCantEnvase.Name = "lblCantEnvase"
        Me.lblCantEnvase.Size = New System.Drawing.Size(90, 16)
        Me.lblCantEnvase.TabIndex = 40
        Me.lblCantEnvase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(69, 42)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(70, 16)
        Me.Label40.TabIndex = 41
        Me.Label40.Text = "Cantidad"
        '
        'lblCodEnvase
        '
        Me.lblCodEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblCodEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblCodEnvase.Location = New System.Drawing.Point(72, 24)
        Me.lblCodEnvase.Name = "lblCodEnvase"
        Me.lblCodEnvase.Size = New System.Drawing.Size(72, 16)
        Me.lblCodEnvase.TabIndex = 38
        '
        'lblCodAlmEnvase
        '
        Me.lblCodAlmEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblCodAlmEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodAlmEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblCodAlmEnvase.Location = New System.Drawing.Point(72, 3)
        Me.lblCodAlmEnvase.Name = "lblCodAlmEnvase"
        Me.lblCodAlmEnvase.Size = New System.Drawing.Size(30, 16)
        Me.lblCodAlmEnvase.TabIndex = 37
        '
        'lblMinEnvase
        '
        Me.lblMinEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblMinEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblMinEnvase.Location = New System.Drawing.Point(165, 60)
        Me.lblMinEnvase.Name = "lblMinEnvase"
        Me.lblMinEnvase.Size = New System.Drawing.Size(90, 16)
        Me.lblMinEnvase.TabIndex = 42
        Me.lblMinEnvase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(261, 42)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(72, 16)
        Me.Label36.TabIndex = 45
        Me.Label36.Text = "Diferencia"
        '
        'lblDifEnvase
        '
        Me.lblDifEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblDifEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDifEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblDifEnvase.Location = New System.Drawing.Point(261, 60)
        Me.lblDifEnvase.Name = "lblDifEnvase"
        Me.lblDifEnvase.Size = New System.Drawing.Size(90, 16)
        Me.lblDifEnvase.TabIndex = 44
        Me.lblDifEnvase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNomAlmEnvase
        '
        Me.lblNomAlmEnvase.BackColor = System.Drawing.SystemColors.Info
        Me.lblNomAlmEnvase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNomAlmEnvase.ForeColor = System.Drawing.Color.Black
        Me.lblNomAlmEnvase.Location = New System.Drawing.Point(102, 3)
        Me.lblNomAlmEnvase.Name = "lblNomAlmEnvase"
        Me.lblNomAlmEnvase.Size = New System.Drawing.Size(288, 16)
        Me.lblNomAlmEnvase.TabIndex = 35
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(57, 16)
        Me.Label44.TabIndex = 36
        Me.Label44.Text = "Almacen:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cAlmacen
        '
        Me.cAlmacen.Text = "Almacen"
        Me.cAlmacen.Width = 0
        '
        'cIndice
        '
        Me.cIndice.Text = "Actu."
        Me.cIndice.Width = 53
        '
        'cCodigoBarras
        '
        Me.cCodigoBarras.Text = "Codigo"
        Me.cCodigoBarras.Width = 86
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cant."
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 43
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 300
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "G. Tallas"
        Me.cGrupoTallas.Width = 0
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'cPrecioUni
        '
        Me.cPrecioUni.Text = "Precio U."
        Me.cPrecioUni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPrecioUni.Width = 69
        '
        'cDescuento1
        '
        Me.cDescuento1.Text = "dto1(%)"
        Me.cDescuento1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDescuento1.Width = 56
        '
        'cDescuento2
        '
        Me.cDescuento2.Text = "dto2(%)"
        Me.cDescuento2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDescuento2.Width = 56
        '
        'cTotal2
        '
        Me.cTotal2.Text = "Total"
        Me.cTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotal2.Width = 72
        '
        'CodigoAlmacen
        '
        Me.CodigoAlmacen.Text = "Alm."
        Me.CodigoAlmacen.Width = 35
        '
        'CodigoAlbaran
        '
        Me.CodigoAlbaran.Text = "Nº Albarán"
        Me.CodigoAlbaran.Width = 77
        '
        'cCodEnvase
        '
        Me.cCodEnvase.Text = "CodEnvase"
        Me.cCodEnvase.Width = 0
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Controls.Add(Me.Panel2)
        Me.Tabla1.Controls.Add(Me.Panel3)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 127)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1028, 433)
        Me.Tabla1.TabIndex = 10
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Conceptos de la factura "
        '
        'Tabla
        '
        Me.Tabla.CheckBoxes = True
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIndice, Me.cCodigoBarras, Me.cCantidad, Me.cConcepto, Me.cGrupoTallas, Me.cTalla, Me.cPrecioUni, Me.cDescuento1, Me.cDescuento2, Me.cTotal2, Me.cAlmacen, Me.CodigoArticulo, Me.CodigoAlmacen, Me.CodigoAlbaran, Me.cCodEnvase, Me.cUsarPrecios, Me.cIndicePrecios, Me.cCodPrecio, Me.cBeneficio, Me.cPVP})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 104)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(983, 326)
        Me.Tabla.TabIndex = 2
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cUsarPrecios
        '
        Me.cUsarPrecios.Text = "Usar Precios"
        Me.cUsarPrecios.Width = 0
        '
        'cIndicePrecios
        '
        Me.cIndicePrecios.Text = "Indice Precios"
        Me.cIndicePrecios.Width = 0
        '
        'cCodPrecio
        '
        Me.cCodPrecio.Text = "Cod Precio"
        Me.cCodPrecio.Width = 0
        '
        'cBeneficio
        '
        Me.cBeneficio.Text = "Ben. (%)"
        Me.cBeneficio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cBeneficio.Width = 63
        '
        'cPVP
        '
        Me.cPVP.Text = "PVP"
        Me.cPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPVP.Width = 61
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnModificar)
        Me.Panel2.Controls.Add(Me.btnAlbaran)
        Me.Panel2.Controls.Add(Me.btnQuitar)
        Me.Panel2.Controls.Add(Me.btnAñadir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(986, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(39, 326)
        Me.Panel2.TabIndex = 1
        '
        'btnModificar
        '
        Me.btnModificar.ImageIndex = 5
        Me.btnModificar.ImageList = Me.Imagenes
        Me.btnModificar.Location = New System.Drawing.Point(6, 72)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(30, 30)
        Me.btnModificar.TabIndex = 2
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnModificar, "Modificar Concepto")
        '
        'btnAlbaran
        '
        Me.btnAlbaran.Image = CType(resources.GetObject("btnAlbaran.Image"), System.Drawing.Image)
        Me.btnAlbaran.Location = New System.Drawing.Point(6, 105)
        Me.btnAlbaran.Name = "btnAlbaran"
        Me.btnAlbaran.Size = New System.Drawing.Size(30, 30)
        Me.btnAlbaran.TabIndex = 3
        Me.btnAlbaran.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnAlbaran, "Añadir Albarán")
        '
        'btnQuitar
        '
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
        Me.btnQuitar.Location = New System.Drawing.Point(6, 39)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(30, 30)
        Me.btnQuitar.TabIndex = 1
        Me.btnQuitar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnQuitar, "Eliminar Concepto")
        '
        'btnAñadir
        '
        Me.btnAñadir.ImageIndex = 14
        Me.btnAñadir.ImageList = Me.Imagenes
        Me.btnAñadir.Location = New System.Drawing.Point(6, 6)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(30, 30)
        Me.btnAñadir.TabIndex = 0
        Me.btnAñadir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnAñadir, "Añadir Concepto")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblCodArticulo)
        Me.Panel3.Controls.Add(Me.txtPVP)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.txtBeneficio)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.lblTotalConcepto)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.txtDto2)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.txtDto1)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtCodArticulo)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.txtPrecio)
        Me.Panel3.Controls.Add(Me.txtCantidad)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.btnBuscarArticulo)
        Me.Panel3.Controls.Add(Me.cbAlmacen)
        Me.Panel3.Controls.Add(Me.lblCdArticulo)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.PanelEnvase)
        Me.Panel3.Controls.Add(Me.PanelTalla)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1022, 88)
        Me.Panel3.TabIndex = 0
        '
        'lblCodArticulo
        '
        Me.lblCodArticulo.Location = New System.Drawing.Point(252, 18)
        Me.lblCodArticulo.MaxLength = 6
        Me.lblCodArticulo.Name = "lblCodArticulo"
        Me.lblCodArticulo.Size = New System.Drawing.Size(72, 20)
        Me.lblCodArticulo.TabIndex = 2
        Me.lblCodArticulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPVP
        '
        Me.txtPVP.Location = New System.Drawing.Point(825, 63)
        Me.txtPVP.MaxLength = 10
        Me.txtPVP.Name = "txtPVP"
        Me.txtPVP.Size = New System.Drawing.Size(81, 20)
        Me.txtPVP.TabIndex = 10
        Me.txtPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(825, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(81, 15)
        Me.Label35.TabIndex = 186
        Me.Label35.Text = "PVP Iva Inc."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeneficio
        '
        Me.txtBeneficio.Location = New System.Drawing.Point(741, 63)
        Me.txtBeneficio.MaxLength = 10
        Me.txtBeneficio.Name = "txtBeneficio"
        Me.txtBeneficio.Size = New System.Drawing.Size(81, 20)
        Me.txtBeneficio.TabIndex = 9
        Me.txtBeneficio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(741, 48)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(81, 15)
        Me.Label37.TabIndex = 185
        Me.Label37.Text = "Beneficio (%)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(354, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 15)
        Me.Label31.TabIndex = 182
        Me.Label31.Text = "Descripción"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalConcepto
        '
        Me.lblTotalConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalConcepto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalConcepto.ForeColor = System.Drawing.Color.Black
        Me.lblTotalConcepto.Location = New System.Drawing.Point(651, 63)
        Me.lblTotalConcepto.Name = "lblTotalConcepto"
        Me.lblTotalConcepto.Size = New System.Drawing.Size(87, 20)
        Me.lblTotalConcepto.TabIndex = 128
        Me.lblTotalConcepto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(651, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 15)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "Total"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDto2
        '
        Me.txtDto2.Location = New System.Drawing.Point(594, 63)
        Me.txtDto2.MaxLength = 8
        Me.txtDto2.Name = "txtDto2"
        Me.txtDto2.Size = New System.Drawing.Size(54, 20)
        Me.txtDto2.TabIndex = 8
        Me.txtDto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(597, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 15)
        Me.Label21.TabIndex = 126
        Me.Label21.Text = "Dto2%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDto1
        '
        Me.txtDto1.Location = New System.Drawing.Point(537, 63)
        Me.txtDto1.MaxLength = 8
        Me.txtDto1.Name = "txtDto1"
        Me.txtDto1.Size = New System.Drawing.Size(54, 20)
        Me.txtDto1.TabIndex = 7
        Me.txtDto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(540, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 124
        Me.Label18.Text = "Dto1%"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodArticulo
        '
        Me.txtCodArticulo.Location = New System.Drawing.Point(6, 18)
        Me.txtCodArticulo.MaxLength = 20
        Me.txtCodArticulo.Name = "txtCodArticulo"
        Me.txtCodArticulo.Size = New System.Drawing.Size(147, 20)
        Me.txtCodArticulo.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(456, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 15)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "Precio"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 15)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "Almacen"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(453, 63)
        Me.txtPrecio.MaxLength = 10
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(81, 20)
        Me.txtPrecio.TabIndex = 6
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(156, 18)
        Me.txtCantidad.MaxLength = 10
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(93, 20)
        Me.txtCantidad.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(159, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 15)
        Me.Label14.TabIndex = 120
        Me.Label14.Text = "Cant."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 15)
        Me.Label15.TabIndex = 119
        Me.Label15.Text = "Codigo (Bar o Prop)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarArticulo.ImageIndex = 3
        Me.btnBuscarArticulo.ImageList = Me.Imagenes
        Me.btnBuscarArticulo.Location = New System.Drawing.Point(327, 18)
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Size = New System.Drawing.Size(24, 20)
        Me.btnBuscarArticulo.TabIndex = 115
        '
        'cbAlmacen
        '
        Me.cbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAlmacen.DropDownWidth = 200
        Me.cbAlmacen.Location = New System.Drawing.Point(6, 63)
        Me.cbAlmacen.Name = "cbAlmacen"
        Me.cbAlmacen.Size = New System.Drawing.Size(444, 21)
        Me.cbAlmacen.TabIndex = 5
        '
        'lblCdArticulo
        '
        Me.lblCdArticulo.Location = New System.Drawing.Point(354, 18)
        Me.lblCdArticulo.MaxLength = 100
        Me.lblCdArticulo.Name = "lblCdArticulo"
        Me.lblCdArticulo.Size = New System.Drawing.Size(516, 20)
        Me.lblCdArticulo.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(258, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 118
        Me.Label12.Text = "Artículo"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelEnvase
        '
        Me.PanelEnvase.Controls.Add(Me.Label32)
        Me.PanelEnvase.Controls.Add(Me.cmbEnvase)
        Me.PanelEnvase.Location = New System.Drawing.Point(873, 0)
        Me.PanelEnvase.Name = "PanelEnvase"
        Me.PanelEnvase.Size = New System.Drawing.Size(135, 42)
        Me.PanelEnvase.TabIndex = 4
        Me.PanelEnvase.Visible = False
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(3, 3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(57, 15)
        Me.Label32.TabIndex = 119
        Me.Label32.Text = "Envase"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbEnvase
        '
        Me.cmbEnvase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnvase.DropDownWidth = 200
        Me.cmbEnvase.Location = New System.Drawing.Point(3, 18)
        Me.cmbEnvase.Name = "cmbEnvase"
        Me.cmbEnvase.Size = New System.Drawing.Size(126, 21)
        Me.cmbEnvase.TabIndex = 0
        '
        'PanelTalla
        '
        Me.PanelTalla.Controls.Add(Me.Label24)
        Me.PanelTalla.Controls.Add(Me.cmbTalla)
        Me.PanelTalla.Location = New System.Drawing.Point(873, 0)
        Me.PanelTalla.Name = "PanelTalla"
        Me.PanelTalla.Size = New System.Drawing.Size(135, 42)
        Me.PanelTalla.TabIndex = 4
        Me.PanelTalla.Visible = False
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 15)
        Me.Label24.TabIndex = 119
        Me.Label24.Text = "Talla"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTalla
        '
        Me.cmbTalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTalla.DropDownWidth = 200
        Me.cmbTalla.Location = New System.Drawing.Point(3, 18)
        Me.cmbTalla.Name = "cmbTalla"
        Me.cmbTalla.Size = New System.Drawing.Size(126, 21)
        Me.cmbTalla.TabIndex = 0
        '
        'FormasPago
        '
        Me.FormasPago.Controls.Add(Me.Panel8)
        Me.FormasPago.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FormasPago.Location = New System.Drawing.Point(0, 560)
        Me.FormasPago.Name = "FormasPago"
        Me.FormasPago.Size = New System.Drawing.Size(1028, 57)
        Me.FormasPago.TabIndex = 12
        Me.FormasPago.TabStop = False
        Me.FormasPago.Text = "Forma de Pago"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnCambiarFP)
        Me.Panel8.Controls.Add(Me.cmbFPago)
        Me.Panel8.Controls.Add(Me.lblDescripcion)
        Me.Panel8.Controls.Add(Me.lblFPago)
        Me.Panel8.Controls.Add(Me.Label42)
        Me.Panel8.Controls.Add(Me.Label20)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(3, 16)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(894, 38)
        Me.Panel8.TabIndex = 0
        '
        'btnCambiarFP
        '
        Me.btnCambiarFP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambiarFP.Location = New System.Drawing.Point(750, 6)
        Me.btnCambiarFP.Name = "btnCambiarFP"
        Me.btnCambiarFP.Size = New System.Drawing.Size(114, 21)
        Me.btnCambiarFP.TabIndex = 1
        Me.btnCambiarFP.Text = "&Cambiar F. Pago"
        '
        'cmbFPago
        '
        Me.cmbFPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFPago.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFPago.Items.AddRange(New Object() {"Contado", "Forma de Pago"})
        Me.cmbFPago.Location = New System.Drawing.Point(117, 6)
        Me.cmbFPago.Name = "cmbFPago"
        Me.cmbFPago.Size = New System.Drawing.Size(111, 21)
        Me.cmbFPago.TabIndex = 0
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.lblDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.Location = New System.Drawing.Point(273, 6)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(474, 21)
        Me.lblDescripcion.TabIndex = 108
        '
        'lblFPago
        '
        Me.lblFPago.BackColor = System.Drawing.SystemColors.Window
        Me.lblFPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFPago.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFPago.Location = New System.Drawing.Point(231, 6)
        Me.lblFPago.Name = "lblFPago"
        Me.lblFPago.Size = New System.Drawing.Size(33, 21)
        Me.lblFPago.TabIndex = 107
        Me.lblFPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(13, 10)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(98, 13)
        Me.Label42.TabIndex = 106
        Me.Label42.Text = "Forma de Pago:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(261, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 18)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "_____"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(270, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "TextBox1"
        '
        'dgVencimientos2
        '
        Me.dgVencimientos2.AllowUserToAddRows = False
        Me.dgVencimientos2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVencimientos2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cVencimNumero, Me.cVencimFecha, Me.cVencimTotal})
        Me.dgVencimientos2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgVencimientos2.Location = New System.Drawing.Point(0, 18)
        Me.dgVencimientos2.Name = "dgVencimientos2"
        Me.dgVencimientos2.Size = New System.Drawing.Size(317, 102)
        Me.dgVencimientos2.TabIndex = 152
        '
        'cVencimNumero
        '
        Me.cVencimNumero.HeaderText = "Nº"
        Me.cVencimNumero.Name = "cVencimNumero"
        Me.cVencimNumero.ReadOnly = True
        Me.cVencimNumero.Width = 30
        '
        'cVencimFecha
        '
        Me.cVencimFecha.HeaderText = "Fecha"
        Me.cVencimFecha.Name = "cVencimFecha"
        Me.cVencimFecha.Width = 120
        '
        'cVencimTotal
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "0.00"
        Me.cVencimTotal.DefaultCellStyle = DataGridViewCellStyle1
        Me.cVencimTotal.HeaderText = "Total"
        Me.cVencimTotal.MaxInputLength = 12
        Me.cVencimTotal.Name = "cVencimTotal"
        '
        'dlgFacturaPro2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.FormasPago)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DatosProveedor)
        Me.Controls.Add(Me.DatosFactura)
        Me.Controls.Add(Me.Barra)
        Me.Controls.Add(Me.TextBox1)
        Me.KeyPreview = True
        Me.Name = "dlgFacturaPro2"
        Me.Text = "Factura de Proveedor"
        Me.DatosProveedor.ResumeLayout(False)
        Me.DatosProveedor.PerformLayout()
        Me.DatosFactura.ResumeLayout(False)
        Me.DatosFactura.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.PanelTallas.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.tbAlmacenes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEnvases.ResumeLayout(False)
        Me.Tabla1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelEnvase.ResumeLayout(False)
        Me.PanelTalla.ResumeLayout(False)
        Me.FormasPago.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dgVencimientos2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
