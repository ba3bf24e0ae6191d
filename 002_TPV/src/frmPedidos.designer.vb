Partial Class frmPedidos
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblBeneficioPor As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblIvaCompra As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblCosteIvaInc As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblCodArtPrecios As System.Windows.Forms.Label
    Friend WithEvents lblNomArtPrecios As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCosteSinIva As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Documento As System.Drawing.Printing.PrintDocument
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CabEntrada As System.Windows.Forms.GroupBox
    Friend WithEvents ScrollableControl1 As System.Windows.Forms.ScrollableControl
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTipoIVA As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ckAutomatico As System.Windows.Forms.CheckBox
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents dtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbNEntrada As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBuscaProveedor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Documento = New System.Drawing.Printing.PrintDocument
        Me.pdImpresora = New System.Windows.Forms.PrintDialog
        Me.BarraEnt = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton
        Me.btnModificar = New System.Windows.Forms.ToolBarButton
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton
        Me.btnDeshacer = New System.Windows.Forms.ToolBarButton
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnAbrir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnFicha = New System.Windows.Forms.ToolBarButton
        Me.btnImpEti = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.btnCrearArticulos = New System.Windows.Forms.ToolBarButton
        Me.CabEntrada = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.gbDetalleAlbaran = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.lbNEntrada = New System.Windows.Forms.Label
        Me.ScrollableControl1 = New System.Windows.Forms.ScrollableControl
        Me.ckAutomatico = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtFecha = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbTipoIVA = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.btnBuscaProveedor = New System.Windows.Forms.Button
        Me.lblProveedor = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lstEntradas = New System.Windows.Forms.ListView
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCodArticulo = New System.Windows.Forms.TextBox
        Me.btnBuscarArticulo = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblCodArticulo = New System.Windows.Forms.TextBox
        Me.lblCdArticulo = New System.Windows.Forms.TextBox
        Me.PanelTalla = New System.Windows.Forms.Panel
        Me.PanelEnvase = New System.Windows.Forms.Panel
        Me.PanelAlmacen = New System.Windows.Forms.Panel
        Me.lblTalla = New System.Windows.Forms.Label
        Me.cmbTalla = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbEnvase = New System.Windows.Forms.ComboBox
        Me.lblAlmacen1 = New System.Windows.Forms.Label
        Me.cbAlmacen = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCantidad = New System.Windows.Forms.TextBox
        Me.PanelPeso = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPeso = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPrecioGramo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDescuento = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtBeneficio = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtPVP = New System.Windows.Forms.TextBox
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnModConcepto = New System.Windows.Forms.Button
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbTotal = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblCodArtPrecios = New System.Windows.Forms.Label
        Me.lblNomArtPrecios = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCosteSinIva = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblIvaCompra = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblCosteIvaInc = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblBeneficioPor = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblBeneficio = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblPVPSinIva = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblIvaVenta = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblPVPIvaInc = New System.Windows.Forms.Label
        Me.btnModPrecios = New System.Windows.Forms.Button
        Me.cCodigo = New System.Windows.Forms.ColumnHeader
        Me.cCantidad = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cArticulo = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cCodAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cUsarPeso = New System.Windows.Forms.ColumnHeader
        Me.cPeso = New System.Windows.Forms.ColumnHeader
        Me.cPrecioPeso = New System.Windows.Forms.ColumnHeader
        Me.cPrecio = New System.Windows.Forms.ColumnHeader
        Me.cDescuento = New System.Windows.Forms.ColumnHeader
        Me.cImporte = New System.Windows.Forms.ColumnHeader
        Me.cCodEnvase = New System.Windows.Forms.ColumnHeader
        Me.cUsarPrecios = New System.Windows.Forms.ColumnHeader
        Me.cIndicePrecios = New System.Windows.Forms.ColumnHeader
        Me.cCodPrecio = New System.Windows.Forms.ColumnHeader
        Me.cBeneficio = New System.Windows.Forms.ColumnHeader
        Me.cPVP = New System.Windows.Forms.ColumnHeader
        Me.CabEntrada.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbDetalleAlbaran.SuspendLayout()
        Me.ScrollableControl1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelTalla.SuspendLayout()
        Me.PanelEnvase.SuspendLayout()
        Me.PanelAlmacen.SuspendLayout()
        Me.PanelPeso.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'BarraEnt
        '
        Me.BarraEnt.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.BarraEnt.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnModificar, Me.btnGuardar, Me.btnDeshacer, Me.btnEliminar, Me.ToolBarButton2, Me.btnAbrir, Me.ToolBarButton3, Me.btnFicha, Me.btnImpEti, Me.ToolBarButton5, Me.btnCrearArticulos})
        Me.BarraEnt.DropDownArrows = True
        Me.BarraEnt.Location = New System.Drawing.Point(0, 0)
        Me.BarraEnt.Name = "BarraEnt"
        Me.BarraEnt.ShowToolTips = True
        Me.BarraEnt.Size = New System.Drawing.Size(1016, 28)
        Me.BarraEnt.TabIndex = 0
        Me.BarraEnt.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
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
        Me.btnNuevo.ToolTipText = "Nuevo pedido (F2)"
        '
        'btnModificar
        '
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.ToolTipText = "Modificar pedido (F3)"
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.ToolTipText = "Guardar pedido (F4)"
        '
        'btnDeshacer
        '
        Me.btnDeshacer.Name = "btnDeshacer"
        Me.btnDeshacer.Text = "Cancelar"
        Me.btnDeshacer.ToolTipText = "Cancela los cambios realizados (ESC)"
        '
        'btnEliminar
        '
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.ToolTipText = "Eliminar pedido (F5)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAbrir
        '
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Text = "Abrir"
        Me.btnAbrir.ToolTipText = "Abrir pedido (F6)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnFicha
        '
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Text = "Imprimir"
        Me.btnFicha.ToolTipText = "Imprimir pedido (F7)"
        '
        'btnImpEti
        '
        Me.btnImpEti.Name = "btnImpEti"
        Me.btnImpEti.Text = "Etiquetas"
        Me.btnImpEti.ToolTipText = "Imprimir etiquetas"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCrearArticulos
        '
        Me.btnCrearArticulos.Name = "btnCrearArticulos"
        Me.btnCrearArticulos.Text = "Nuevo artículo"
        Me.btnCrearArticulos.ToolTipText = "Crear un artículo nuevo"
        '
        'CabEntrada
        '
        Me.CabEntrada.Controls.Add(Me.ckAutomatico)
        Me.CabEntrada.Controls.Add(Me.ScrollableControl1)
        Me.CabEntrada.Controls.Add(Me.lbNEntrada)
        Me.CabEntrada.Controls.Add(Me.cmbSerie)
        Me.CabEntrada.Controls.Add(Me.Label3)
        Me.CabEntrada.Dock = System.Windows.Forms.DockStyle.Top
        Me.CabEntrada.Location = New System.Drawing.Point(0, 28)
        Me.CabEntrada.Name = "CabEntrada"
        Me.CabEntrada.Size = New System.Drawing.Size(1016, 80)
        Me.CabEntrada.TabIndex = 1
        Me.CabEntrada.TabStop = False
        Me.CabEntrada.Text = "Datos del pedido"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbTotal)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 700)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 34)
        Me.Panel1.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(766, 108)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(250, 566)
        Me.Panel3.TabIndex = 3
        '
        'gbDetalleAlbaran
        '
        Me.gbDetalleAlbaran.Controls.Add(Me.lstEntradas)
        Me.gbDetalleAlbaran.Controls.Add(Me.Panel2)
        Me.gbDetalleAlbaran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbDetalleAlbaran.Name = "gbDetalleAlbaran"
        Me.gbDetalleAlbaran.Size = New System.Drawing.Size(766, 566)
        Me.gbDetalleAlbaran.TabIndex = 4
        Me.gbDetalleAlbaran.TabStop = False
        Me.gbDetalleAlbaran.Text = "Detalle del pedido"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 21)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Serie y número:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Location = New System.Drawing.Point(108, 20)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(70, 21)
        Me.cmbSerie.TabIndex = 1
        '
        'lbNEntrada
        '
        Me.lbNEntrada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbNEntrada.Location = New System.Drawing.Point(182, 20)
        Me.lbNEntrada.Name = "lbNEntrada"
        Me.lbNEntrada.Size = New System.Drawing.Size(90, 21)
        Me.lbNEntrada.TabIndex = 2
        Me.lbNEntrada.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScrollableControl1
        '
        Me.ScrollableControl1.Controls.Add(Me.lblProveedor)
        Me.ScrollableControl1.Controls.Add(Me.btnBuscaProveedor)
        Me.ScrollableControl1.Controls.Add(Me.txtProveedor)
        Me.ScrollableControl1.Controls.Add(Me.Label1)
        Me.ScrollableControl1.Controls.Add(Me.cmbTipoIVA)
        Me.ScrollableControl1.Controls.Add(Me.Label19)
        Me.ScrollableControl1.Controls.Add(Me.dtFecha)
        Me.ScrollableControl1.Controls.Add(Me.Label5)
        Me.ScrollableControl1.Location = New System.Drawing.Point(290, 12)
        Me.ScrollableControl1.Name = "ScrollableControl1"
        Me.ScrollableControl1.Size = New System.Drawing.Size(715, 64)
        Me.ScrollableControl1.TabIndex = 3
        '
        'ckAutomatico
        '
        Me.ckAutomatico.Location = New System.Drawing.Point(10, 48)
        Me.ckAutomatico.Name = "ckAutomatico"
        Me.ckAutomatico.Size = New System.Drawing.Size(200, 21)
        Me.ckAutomatico.TabIndex = 4
        Me.ckAutomatico.Text = "Etiquetas automáticas"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 21)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Fecha:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtFecha
        '
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtFecha.Location = New System.Drawing.Point(85, 8)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.Size = New System.Drawing.Size(100, 21)
        Me.dtFecha.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(200, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 21)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Tipo IVA:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTipoIVA
        '
        Me.cmbTipoIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoIVA.Location = New System.Drawing.Point(300, 8)
        Me.cmbTipoIVA.Name = "cmbTipoIVA"
        Me.cmbTipoIVA.Size = New System.Drawing.Size(215, 21)
        Me.cmbTipoIVA.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Proveedor:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProveedor
        '
        Me.txtProveedor.Location = New System.Drawing.Point(85, 36)
        Me.txtProveedor.MaxLength = 5
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(60, 21)
        Me.txtProveedor.TabIndex = 5
        '
        'btnBuscaProveedor
        '
        Me.btnBuscaProveedor.Location = New System.Drawing.Point(148, 35)
        Me.btnBuscaProveedor.Name = "btnBuscaProveedor"
        Me.btnBuscaProveedor.Size = New System.Drawing.Size(28, 23)
        Me.btnBuscaProveedor.TabIndex = 6
        Me.btnBuscaProveedor.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnBuscaProveedor, "Buscar proveedor")
        '
        'lblProveedor
        '
        Me.lblProveedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProveedor.Location = New System.Drawing.Point(180, 36)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(335, 21)
        Me.lblProveedor.TabIndex = 7
        Me.lblProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnQuitar)
        Me.Panel2.Controls.Add(Me.btnModConcepto)
        Me.Panel2.Controls.Add(Me.btnAñadir)
        Me.Panel2.Controls.Add(Me.txtPVP)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.txtBeneficio)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtDescuento)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtPrecio)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.PanelPeso)
        Me.Panel2.Controls.Add(Me.txtCantidad)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.PanelAlmacen)
        Me.Panel2.Controls.Add(Me.PanelEnvase)
        Me.Panel2.Controls.Add(Me.PanelTalla)
        Me.Panel2.Controls.Add(Me.lblCdArticulo)
        Me.Panel2.Controls.Add(Me.lblCodArticulo)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.btnBuscarArticulo)
        Me.Panel2.Controls.Add(Me.txtCodArticulo)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(760, 92)
        Me.Panel2.TabIndex = 0
        '
        'lstEntradas
        '
        Me.lstEntradas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigo, Me.cCantidad, Me.cCodArticulo, Me.cArticulo, Me.cGrupoTallas, Me.cTalla, Me.cCodAlmacen, Me.cAlmacen, Me.cUsarPeso, Me.cPeso, Me.cPrecioPeso, Me.cPrecio, Me.cDescuento, Me.cImporte, Me.cCodEnvase, Me.cUsarPrecios, Me.cIndicePrecios, Me.cCodPrecio, Me.cBeneficio, Me.cPVP})
        Me.lstEntradas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstEntradas.FullRowSelect = True
        Me.lstEntradas.GridLines = True
        Me.lstEntradas.HideSelection = False
        Me.lstEntradas.Name = "lstEntradas"
        Me.lstEntradas.Size = New System.Drawing.Size(760, 455)
        Me.lstEntradas.TabIndex = 1
        Me.lstEntradas.View = System.Windows.Forms.View.Details
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Código:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodArticulo
        '
        Me.txtCodArticulo.Location = New System.Drawing.Point(6, 18)
        Me.txtCodArticulo.MaxLength = 50
        Me.txtCodArticulo.Name = "txtCodArticulo"
        Me.txtCodArticulo.Size = New System.Drawing.Size(110, 21)
        Me.txtCodArticulo.TabIndex = 1
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.Location = New System.Drawing.Point(118, 17)
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Size = New System.Drawing.Size(28, 23)
        Me.btnBuscarArticulo.TabIndex = 2
        Me.btnBuscarArticulo.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnBuscarArticulo, "Buscar artículo (F9)")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(150, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 16)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Artículo:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCodArticulo
        '
        Me.lblCodArticulo.Location = New System.Drawing.Point(150, 18)
        Me.lblCodArticulo.MaxLength = 6
        Me.lblCodArticulo.Name = "lblCodArticulo"
        Me.lblCodArticulo.Size = New System.Drawing.Size(55, 21)
        Me.lblCodArticulo.TabIndex = 4
        '
        'lblCdArticulo
        '
        Me.lblCdArticulo.Location = New System.Drawing.Point(208, 18)
        Me.lblCdArticulo.MaxLength = 100
        Me.lblCdArticulo.Name = "lblCdArticulo"
        Me.lblCdArticulo.Size = New System.Drawing.Size(250, 21)
        Me.lblCdArticulo.TabIndex = 5
        '
        'PanelTalla
        '
        Me.PanelTalla.Controls.Add(Me.cmbTalla)
        Me.PanelTalla.Controls.Add(Me.lblTalla)
        Me.PanelTalla.Location = New System.Drawing.Point(462, 2)
        Me.PanelTalla.Name = "PanelTalla"
        Me.PanelTalla.Size = New System.Drawing.Size(115, 40)
        Me.PanelTalla.TabIndex = 6
        Me.PanelTalla.Visible = False
        '
        'PanelEnvase
        '
        Me.PanelEnvase.Controls.Add(Me.cmbEnvase)
        Me.PanelEnvase.Controls.Add(Me.Label14)
        Me.PanelEnvase.Location = New System.Drawing.Point(462, 2)
        Me.PanelEnvase.Name = "PanelEnvase"
        Me.PanelEnvase.Size = New System.Drawing.Size(115, 40)
        Me.PanelEnvase.TabIndex = 7
        Me.PanelEnvase.Visible = False
        '
        'PanelAlmacen
        '
        Me.PanelAlmacen.Controls.Add(Me.cbAlmacen)
        Me.PanelAlmacen.Controls.Add(Me.lblAlmacen1)
        Me.PanelAlmacen.Location = New System.Drawing.Point(581, 2)
        Me.PanelAlmacen.Name = "PanelAlmacen"
        Me.PanelAlmacen.Size = New System.Drawing.Size(150, 40)
        Me.PanelAlmacen.TabIndex = 8
        '
        'lblTalla
        '
        Me.lblTalla.Location = New System.Drawing.Point(0, 0)
        Me.lblTalla.Name = "lblTalla"
        Me.lblTalla.Size = New System.Drawing.Size(110, 16)
        Me.lblTalla.TabIndex = 0
        Me.lblTalla.Text = "Talla:"
        Me.lblTalla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTalla
        '
        Me.cmbTalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTalla.Location = New System.Drawing.Point(0, 16)
        Me.cmbTalla.Name = "cmbTalla"
        Me.cmbTalla.Size = New System.Drawing.Size(110, 21)
        Me.cmbTalla.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Envase:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbEnvase
        '
        Me.cmbEnvase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnvase.Location = New System.Drawing.Point(0, 16)
        Me.cmbEnvase.Name = "cmbEnvase"
        Me.cmbEnvase.Size = New System.Drawing.Size(110, 21)
        Me.cmbEnvase.TabIndex = 1
        '
        'lblAlmacen1
        '
        Me.lblAlmacen1.Location = New System.Drawing.Point(0, 0)
        Me.lblAlmacen1.Name = "lblAlmacen1"
        Me.lblAlmacen1.Size = New System.Drawing.Size(145, 16)
        Me.lblAlmacen1.TabIndex = 0
        Me.lblAlmacen1.Text = "Almacén:"
        Me.lblAlmacen1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbAlmacen
        '
        Me.cbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAlmacen.Location = New System.Drawing.Point(0, 16)
        Me.cbAlmacen.Name = "cbAlmacen"
        Me.cbAlmacen.Size = New System.Drawing.Size(145, 21)
        Me.cbAlmacen.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Cantidad:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(6, 62)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(55, 21)
        Me.txtCantidad.TabIndex = 10
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelPeso
        '
        Me.PanelPeso.Controls.Add(Me.txtPrecioGramo)
        Me.PanelPeso.Controls.Add(Me.Label8)
        Me.PanelPeso.Controls.Add(Me.txtPeso)
        Me.PanelPeso.Controls.Add(Me.Label2)
        Me.PanelPeso.Location = New System.Drawing.Point(64, 44)
        Me.PanelPeso.Name = "PanelPeso"
        Me.PanelPeso.Size = New System.Drawing.Size(150, 40)
        Me.PanelPeso.TabIndex = 11
        Me.PanelPeso.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Peso:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPeso
        '
        Me.txtPeso.Location = New System.Drawing.Point(0, 18)
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Size = New System.Drawing.Size(70, 21)
        Me.txtPeso.TabIndex = 1
        Me.txtPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(75, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Precio/g:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrecioGramo
        '
        Me.txtPrecioGramo.Location = New System.Drawing.Point(75, 18)
        Me.txtPrecioGramo.Name = "txtPrecioGramo"
        Me.txtPrecioGramo.Size = New System.Drawing.Size(70, 21)
        Me.txtPrecioGramo.TabIndex = 3
        Me.txtPrecioGramo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(218, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Precio:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(218, 62)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(70, 21)
        Me.txtPrecio.TabIndex = 13
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(292, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 16)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "% Dto.:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescuento
        '
        Me.txtDescuento.Location = New System.Drawing.Point(292, 62)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(45, 21)
        Me.txtDescuento.TabIndex = 15
        Me.txtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(341, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 16)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "% Benef.:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeneficio
        '
        Me.txtBeneficio.Location = New System.Drawing.Point(341, 62)
        Me.txtBeneficio.Name = "txtBeneficio"
        Me.txtBeneficio.Size = New System.Drawing.Size(55, 21)
        Me.txtBeneficio.TabIndex = 17
        Me.txtBeneficio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(400, 46)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 16)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "PVP:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPVP
        '
        Me.txtPVP.Location = New System.Drawing.Point(400, 62)
        Me.txtPVP.Name = "txtPVP"
        Me.txtPVP.Size = New System.Drawing.Size(65, 21)
        Me.txtPVP.TabIndex = 19
        Me.txtPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAñadir
        '
        Me.btnAñadir.Location = New System.Drawing.Point(472, 60)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(70, 25)
        Me.btnAñadir.TabIndex = 20
        Me.btnAñadir.Text = "Añadir"
        Me.ToolTip1.SetToolTip(Me.btnAñadir, "Añadir concepto")
        '
        'btnModConcepto
        '
        Me.btnModConcepto.Enabled = False
        Me.btnModConcepto.Location = New System.Drawing.Point(546, 60)
        Me.btnModConcepto.Name = "btnModConcepto"
        Me.btnModConcepto.Size = New System.Drawing.Size(70, 25)
        Me.btnModConcepto.TabIndex = 21
        Me.btnModConcepto.Text = "Modificar"
        Me.ToolTip1.SetToolTip(Me.btnModConcepto, "Modificar concepto")
        '
        'btnQuitar
        '
        Me.btnQuitar.Enabled = False
        Me.btnQuitar.Location = New System.Drawing.Point(620, 60)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(65, 25)
        Me.btnQuitar.TabIndex = 22
        Me.btnQuitar.Text = "Quitar"
        Me.ToolTip1.SetToolTip(Me.btnQuitar, "Eliminar concepto")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 21)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTotal
        '
        Me.lbTotal.Location = New System.Drawing.Point(60, 6)
        Me.lbTotal.MaxLength = 12
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(90, 21)
        Me.lbTotal.TabIndex = 1
        Me.lbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnModPrecios)
        Me.GroupBox2.Controls.Add(Me.lblPVPIvaInc)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.lblIvaVenta)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.lblPVPSinIva)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.lblBeneficio)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.lblBeneficioPor)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.lblCosteIvaInc)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.lblIvaCompra)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.lblCosteSinIva)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblNomArtPrecios)
        Me.GroupBox2.Controls.Add(Me.lblCodArtPrecios)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 300)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Precios del artículo"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtObservaciones)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 266)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Observaciones"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservaciones.MaxLength = 2000
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(244, 247)
        Me.txtObservaciones.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 21)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Artículo:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCodArtPrecios
        '
        Me.lblCodArtPrecios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCodArtPrecios.Location = New System.Drawing.Point(70, 18)
        Me.lblCodArtPrecios.Name = "lblCodArtPrecios"
        Me.lblCodArtPrecios.Size = New System.Drawing.Size(70, 21)
        Me.lblCodArtPrecios.TabIndex = 1
        Me.lblCodArtPrecios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNomArtPrecios
        '
        Me.lblNomArtPrecios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomArtPrecios.Location = New System.Drawing.Point(8, 42)
        Me.lblNomArtPrecios.Name = "lblNomArtPrecios"
        Me.lblNomArtPrecios.Size = New System.Drawing.Size(234, 21)
        Me.lblNomArtPrecios.TabIndex = 2
        Me.lblNomArtPrecios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 21)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Coste sin IVA:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCosteSinIva
        '
        Me.lblCosteSinIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCosteSinIva.Location = New System.Drawing.Point(130, 70)
        Me.lblCosteSinIva.Name = "lblCosteSinIva"
        Me.lblCosteSinIva.Size = New System.Drawing.Size(112, 21)
        Me.lblCosteSinIva.TabIndex = 4
        Me.lblCosteSinIva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 94)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 21)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "IVA compra:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIvaCompra
        '
        Me.lblIvaCompra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIvaCompra.Location = New System.Drawing.Point(130, 94)
        Me.lblIvaCompra.Name = "lblIvaCompra"
        Me.lblIvaCompra.Size = New System.Drawing.Size(112, 21)
        Me.lblIvaCompra.TabIndex = 6
        Me.lblIvaCompra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 118)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 21)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Coste con IVA:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCosteIvaInc
        '
        Me.lblCosteIvaInc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCosteIvaInc.Location = New System.Drawing.Point(130, 118)
        Me.lblCosteIvaInc.Name = "lblCosteIvaInc"
        Me.lblCosteIvaInc.Size = New System.Drawing.Size(112, 21)
        Me.lblCosteIvaInc.TabIndex = 8
        Me.lblCosteIvaInc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 142)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 21)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "% Beneficio:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBeneficioPor
        '
        Me.lblBeneficioPor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBeneficioPor.Location = New System.Drawing.Point(130, 142)
        Me.lblBeneficioPor.Name = "lblBeneficioPor"
        Me.lblBeneficioPor.Size = New System.Drawing.Size(112, 21)
        Me.lblBeneficioPor.TabIndex = 10
        Me.lblBeneficioPor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 166)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 21)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Beneficio:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBeneficio
        '
        Me.lblBeneficio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBeneficio.Location = New System.Drawing.Point(130, 166)
        Me.lblBeneficio.Name = "lblBeneficio"
        Me.lblBeneficio.Size = New System.Drawing.Size(112, 21)
        Me.lblBeneficio.TabIndex = 12
        Me.lblBeneficio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 190)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 21)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "PVP sin IVA:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPVPSinIva
        '
        Me.lblPVPSinIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPVPSinIva.Location = New System.Drawing.Point(130, 190)
        Me.lblPVPSinIva.Name = "lblPVPSinIva"
        Me.lblPVPSinIva.Size = New System.Drawing.Size(112, 21)
        Me.lblPVPSinIva.TabIndex = 14
        Me.lblPVPSinIva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 214)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 21)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "IVA venta:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIvaVenta
        '
        Me.lblIvaVenta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIvaVenta.Location = New System.Drawing.Point(130, 214)
        Me.lblIvaVenta.Name = "lblIvaVenta"
        Me.lblIvaVenta.Size = New System.Drawing.Size(112, 21)
        Me.lblIvaVenta.TabIndex = 16
        Me.lblIvaVenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 238)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 21)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "PVP con IVA:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPVPIvaInc
        '
        Me.lblPVPIvaInc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPVPIvaInc.Location = New System.Drawing.Point(130, 238)
        Me.lblPVPIvaInc.Name = "lblPVPIvaInc"
        Me.lblPVPIvaInc.Size = New System.Drawing.Size(112, 21)
        Me.lblPVPIvaInc.TabIndex = 18
        Me.lblPVPIvaInc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnModPrecios
        '
        Me.btnModPrecios.Location = New System.Drawing.Point(8, 266)
        Me.btnModPrecios.Name = "btnModPrecios"
        Me.btnModPrecios.Size = New System.Drawing.Size(234, 26)
        Me.btnModPrecios.TabIndex = 19
        Me.btnModPrecios.Text = "Modificar precios (F10)"
        '
        'cCodigo
        '
        Me.cCodigo.Text = "Código"
        Me.cCodigo.Width = 90
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cantidad"
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 60
        '
        'cCodArticulo
        '
        Me.cCodArticulo.Text = "Cód. Art."
        Me.cCodArticulo.Width = 60
        '
        'cArticulo
        '
        Me.cArticulo.Text = "Descripción"
        Me.cArticulo.Width = 430
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "Grupo Tallas"
        Me.cGrupoTallas.Width = 0
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'cCodAlmacen
        '
        Me.cCodAlmacen.Text = "Cód. Almacén"
        Me.cCodAlmacen.Width = 0
        '
        'cAlmacen
        '
        Me.cAlmacen.Text = "Almacén"
        Me.cAlmacen.Width = 100
        '
        'cUsarPeso
        '
        Me.cUsarPeso.Text = "Tipo"
        Me.cUsarPeso.Width = 0
        '
        'cPeso
        '
        Me.cPeso.Text = "Peso"
        Me.cPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPeso.Width = 0
        '
        'cPrecioPeso
        '
        Me.cPrecioPeso.Text = "Precio/g"
        Me.cPrecioPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPrecioPeso.Width = 0
        '
        'cPrecio
        '
        Me.cPrecio.Text = "Precio"
        Me.cPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPrecio.Width = 70
        '
        'cDescuento
        '
        Me.cDescuento.Text = "% Dto."
        Me.cDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDescuento.Width = 50
        '
        'cImporte
        '
        Me.cImporte.Text = "Importe"
        Me.cImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cImporte.Width = 75
        '
        'cCodEnvase
        '
        Me.cCodEnvase.Text = "Envase"
        Me.cCodEnvase.Width = 60
        '
        'cUsarPrecios
        '
        Me.cUsarPrecios.Text = "Varios precios"
        Me.cUsarPrecios.Width = 0
        '
        'cIndicePrecios
        '
        Me.cIndicePrecios.Text = "Índice precio"
        Me.cIndicePrecios.Width = 0
        '
        'cCodPrecio
        '
        Me.cCodPrecio.Text = "Cód. precio"
        Me.cCodPrecio.Width = 0
        '
        'cBeneficio
        '
        Me.cBeneficio.Text = "% Benef."
        Me.cBeneficio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cBeneficio.Width = 60
        '
        'cPVP
        '
        Me.cPVP.Text = "PVP"
        Me.cPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPVP.Width = 70
        '
        'Documento
        '
        Me.Documento.DocumentName = "Etiquetas"
        '
        'pdImpresora
        '
        Me.pdImpresora.Document = Me.Documento
        '
        'frmPedidos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.gbDetalleAlbaran)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CabEntrada)
        Me.Controls.Add(Me.BarraEnt)
        Me.KeyPreview = True
        Me.Name = "frmPedidos"
        Me.Text = "Pedido de Material:"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.CabEntrada.ResumeLayout(False)
        Me.CabEntrada.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.gbDetalleAlbaran.ResumeLayout(False)
        Me.ScrollableControl1.ResumeLayout(False)
        Me.ScrollableControl1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelTalla.ResumeLayout(False)
        Me.PanelTalla.PerformLayout()
        Me.PanelEnvase.ResumeLayout(False)
        Me.PanelEnvase.PerformLayout()
        Me.PanelAlmacen.ResumeLayout(False)
        Me.PanelAlmacen.PerformLayout()
        Me.PanelPeso.ResumeLayout(False)
        Me.PanelPeso.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
