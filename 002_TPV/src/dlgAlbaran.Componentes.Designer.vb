Partial Class dlgAlbaran
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAlbaran))
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.ttConceptos = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnModificar = New System.Windows.Forms.Button
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.dpFecha = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DatosFactura = New System.Windows.Forms.GroupBox
        Me.lblAlmacen = New System.Windows.Forms.Label
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox
        Me.ckTranspaso = New System.Windows.Forms.CheckBox
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton
        Me.btnCancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir2 = New System.Windows.Forms.ToolBarButton
        Me.Barra = New System.Windows.Forms.ToolBar
        Me.btnMod = New System.Windows.Forms.ToolBarButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.Observaciones = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cCodigoRef = New System.Windows.Forms.ColumnHeader
        Me.cCantidad = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cPrecioUni = New System.Windows.Forms.ColumnHeader
        Me.cTotal = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cCodEnvase = New System.Windows.Forms.ColumnHeader
        Me.cCodPrecio = New System.Windows.Forms.ColumnHeader
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.txtNCliente = New System.Windows.Forms.TextBox
        Me.lblPais = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblCP = New System.Windows.Forms.Label
        Me.lblProvincia = New System.Windows.Forms.Label
        Me.lblPoblacion = New System.Windows.Forms.Label
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.lblNombre = New System.Windows.Forms.Label
        Me.lblCIF = New System.Windows.Forms.Label
        Me.lblCContabilidad = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DatosCliente = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Impresora = New System.Windows.Forms.PrintDialog
        Me.sdGuardarFichero = New System.Windows.Forms.SaveFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmbTerminales = New System.Windows.Forms.ComboBox
        Me.lblterminal = New System.Windows.Forms.Label
        Me.btnTermConectado = New System.Windows.Forms.Button
        Me.pbTranspaso = New System.Windows.Forms.ProgressBar
        Me.lblTranspaso = New System.Windows.Forms.Label
        Me.cPrecio = New System.Windows.Forms.ColumnHeader
        Me.cPVP = New System.Windows.Forms.ColumnHeader
        Me.DatosFactura.SuspendLayout()
        Me.Observaciones.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.DatosCliente.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(935, 608)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 161
        Me.Label12.Text = "€"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(108, 6)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(135, 21)
        Me.lblTotal.TabIndex = 155
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnModificar
        '
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.ImageIndex = 5
        Me.btnModificar.ImageList = Me.Imagenes
        Me.btnModificar.Location = New System.Drawing.Point(4, 63)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(27, 27)
        Me.btnModificar.TabIndex = 3
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnModificar, "Modificar Concepto (F9)")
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
        'btnEliminar
        '
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(4, 33)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(27, 27)
        Me.btnEliminar.TabIndex = 2
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnEliminar, "Eliminar Concepto/s (F8)")
        '
        'btnAñadir
        '
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadir.Location = New System.Drawing.Point(4, 3)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(27, 27)
        Me.btnAñadir.TabIndex = 1
        Me.btnAñadir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnAñadir, "Añadir Concepto (F7)")
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(935, 632)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 15)
        Me.Label16.TabIndex = 158
        Me.Label16.Text = "€"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.ItemHeight = 13
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(93, 21)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(42, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'dpFecha
        '
        Me.dpFecha.CustomFormat = "dd/MM/yy"
        Me.dpFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpFecha.Location = New System.Drawing.Point(309, 21)
        Me.dpFecha.Name = "dpFecha"
        Me.dpFecha.Size = New System.Drawing.Size(99, 21)
        Me.dpFecha.TabIndex = 2
        Me.dpFecha.Value = New Date(2004, 7, 27, 15, 55, 42, 379)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Nº Albarán:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(258, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Fecha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DatosFactura
        '
        Me.DatosFactura.Controls.Add(Me.btnTermConectado)
        Me.DatosFactura.Controls.Add(Me.lblterminal)
        Me.DatosFactura.Controls.Add(Me.cmbTerminales)
        Me.DatosFactura.Controls.Add(Me.lblAlmacen)
        Me.DatosFactura.Controls.Add(Me.cmbAlmacen)
        Me.DatosFactura.Controls.Add(Me.ckTranspaso)
        Me.DatosFactura.Controls.Add(Me.lblCodigo)
        Me.DatosFactura.Controls.Add(Me.cmbSerie)
        Me.DatosFactura.Controls.Add(Me.dpFecha)
        Me.DatosFactura.Controls.Add(Me.Label1)
        Me.DatosFactura.Controls.Add(Me.Label3)
        Me.DatosFactura.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosFactura.Location = New System.Drawing.Point(0, 28)
        Me.DatosFactura.Name = "DatosFactura"
        Me.DatosFactura.Size = New System.Drawing.Size(1004, 51)
        Me.DatosFactura.TabIndex = 1
        Me.DatosFactura.TabStop = False
        Me.DatosFactura.Text = "Datos del Albarán"
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(556, 25)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(74, 13)
        Me.lblAlmacen.TabIndex = 125
        Me.lblAlmacen.Text = "al almacén:"
        Me.lblAlmacen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAlmacen.Visible = False
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.Location = New System.Drawing.Point(636, 21)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(243, 21)
        Me.cmbAlmacen.TabIndex = 4
        Me.cmbAlmacen.Visible = False
        '
        'ckTranspaso
        '
        Me.ckTranspaso.Location = New System.Drawing.Point(429, 25)
        Me.ckTranspaso.Name = "ckTranspaso"
        Me.ckTranspaso.Size = New System.Drawing.Size(135, 18)
        Me.ckTranspaso.TabIndex = 3
        Me.ckTranspaso.Text = "Alb. de Transpaso"
        '
        'lblCodigo
        '
        Me.lblCodigo.BackColor = System.Drawing.SystemColors.Info
        Me.lblCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodigo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigo.Location = New System.Drawing.Point(138, 21)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(88, 21)
        Me.lblCodigo.TabIndex = 122
        Me.lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.ToolTipText = "Cerrar la ventana (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnNuevo
        '
        Me.btnNuevo.ImageIndex = 4
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.ToolTipText = "Nuevo Albarán (F2)"
        '
        'btnGuardar
        '
        Me.btnGuardar.ImageIndex = 7
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.ToolTipText = "Guardar Albarán (F4)"
        '
        'btnCancelar
        '
        Me.btnCancelar.ImageIndex = 6
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.ToolTipText = "Cancela los cambios realizados y vuelve al estado inicial (ESC)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 17
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.ToolTipText = "Previsualizar Albarán (F6)"
        '
        'btnImprimir2
        '
        Me.btnImprimir2.ImageIndex = 13
        Me.btnImprimir2.Name = "btnImprimir2"
        '
        'Barra
        '
        Me.Barra.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnMod, Me.btnGuardar, Me.btnCancelar, Me.ToolBarButton3, Me.btnImprimir, Me.btnImprimir2})
        Me.Barra.ButtonSize = New System.Drawing.Size(24, 24)
        Me.Barra.DropDownArrows = True
        Me.Barra.ImageList = Me.Imagenes
        Me.Barra.Location = New System.Drawing.Point(0, 0)
        Me.Barra.Name = "Barra"
        Me.Barra.ShowToolTips = True
        Me.Barra.Size = New System.Drawing.Size(1004, 28)
        Me.Barra.TabIndex = 0
        '
        'btnMod
        '
        Me.btnMod.ImageIndex = 5
        Me.btnMod.Name = "btnMod"
        Me.btnMod.ToolTipText = "Modificar Albarán (F3)"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(935, 560)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 15)
        Me.Label13.TabIndex = 157
        Me.Label13.Text = "€"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservaciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(3, 17)
        Me.txtObservaciones.MaxLength = 30000
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(998, 61)
        Me.txtObservaciones.TabIndex = 0
        '
        'Observaciones
        '
        Me.Observaciones.Controls.Add(Me.txtObservaciones)
        Me.Observaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.Observaciones.Location = New System.Drawing.Point(0, 196)
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.Size = New System.Drawing.Size(1004, 81)
        Me.Observaciones.TabIndex = 3
        Me.Observaciones.TabStop = False
        Me.Observaciones.Text = "Observaciones"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(14, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 13)
        Me.Label18.TabIndex = 156
        Me.Label18.Text = "Total Albarán:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.pbTranspaso)
        Me.Tabla1.Controls.Add(Me.lblTranspaso)
        Me.Tabla1.Controls.Add(Me.Panel2)
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 277)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1004, 316)
        Me.Tabla1.TabIndex = 4
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Conceptos del Albarán"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnAñadir)
        Me.Panel2.Controls.Add(Me.btnEliminar)
        Me.Panel2.Controls.Add(Me.btnModificar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(966, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(35, 296)
        Me.Panel2.TabIndex = 0
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigoRef, Me.cCantidad, Me.cConcepto, Me.cTalla, Me.cPrecioUni, Me.cTotal, Me.cCodArticulo, Me.cGrupoTallas, Me.cAlmacen, Me.cCodEnvase, Me.cCodPrecio, Me.cPrecio, Me.cPVP})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 17)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(998, 296)
        Me.Tabla.TabIndex = 0
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cCodigoRef
        '
        Me.cCodigoRef.Text = "Código"
        Me.cCodigoRef.Width = 106
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cantidad"
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 65
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 492
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'cPrecioUni
        '
        Me.cPrecioUni.Text = "Precio"
        Me.cPrecioUni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPrecioUni.Width = 87
        '
        'cTotal
        '
        Me.cTotal.Text = "Total"
        Me.cTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotal.Width = 88
        '
        'cCodArticulo
        '
        Me.cCodArticulo.Text = "CodArticulo"
        Me.cCodArticulo.Width = 0
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "G. Tallas"
        Me.cGrupoTallas.Width = 0
        '
        'cAlmacen
        '
        Me.cAlmacen.Text = "Almacen"
        Me.cAlmacen.Width = 0
        '
        'cCodEnvase
        '
        Me.cCodEnvase.Text = "CodEnvase"
        Me.cCodEnvase.Width = 0
        '
        'cCodPrecio
        '
        Me.cCodPrecio.Text = "CodPrecio"
        Me.cCodPrecio.Width = 0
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
        'txtNCliente
        '
        Me.txtNCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNCliente.Location = New System.Drawing.Point(78, 18)
        Me.txtNCliente.MaxLength = 5
        Me.txtNCliente.Name = "txtNCliente"
        Me.txtNCliente.Size = New System.Drawing.Size(96, 21)
        Me.txtNCliente.TabIndex = 0
        '
        'lblPais
        '
        Me.lblPais.BackColor = System.Drawing.SystemColors.Info
        Me.lblPais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPais.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais.Location = New System.Drawing.Point(690, 90)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(285, 21)
        Me.lblPais.TabIndex = 115
        Me.lblPais.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(645, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 15)
        Me.Label19.TabIndex = 114
        Me.Label19.Text = "Pais:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCP
        '
        Me.lblCP.BackColor = System.Drawing.SystemColors.Info
        Me.lblCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCP.Location = New System.Drawing.Point(885, 66)
        Me.lblCP.Name = "lblCP"
        Me.lblCP.Size = New System.Drawing.Size(90, 21)
        Me.lblCP.TabIndex = 113
        Me.lblCP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProvincia
        '
        Me.lblProvincia.BackColor = System.Drawing.SystemColors.Info
        Me.lblProvincia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProvincia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvincia.Location = New System.Drawing.Point(399, 90)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(222, 21)
        Me.lblProvincia.TabIndex = 112
        Me.lblProvincia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPoblacion
        '
        Me.lblPoblacion.BackColor = System.Drawing.SystemColors.Info
        Me.lblPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPoblacion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoblacion.Location = New System.Drawing.Point(78, 90)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(234, 21)
        Me.lblPoblacion.TabIndex = 111
        Me.lblPoblacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDireccion
        '
        Me.lblDireccion.BackColor = System.Drawing.SystemColors.Info
        Me.lblDireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDireccion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDireccion.Location = New System.Drawing.Point(78, 66)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(657, 21)
        Me.lblDireccion.TabIndex = 110
        Me.lblDireccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNombre
        '
        Me.lblNombre.BackColor = System.Drawing.SystemColors.Info
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.Location = New System.Drawing.Point(78, 42)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(897, 21)
        Me.lblNombre.TabIndex = 109
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCIF
        '
        Me.lblCIF.BackColor = System.Drawing.SystemColors.Info
        Me.lblCIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCIF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCIF.Location = New System.Drawing.Point(633, 18)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(153, 21)
        Me.lblCIF.TabIndex = 108
        Me.lblCIF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCContabilidad
        '
        Me.lblCContabilidad.BackColor = System.Drawing.SystemColors.Info
        Me.lblCContabilidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCContabilidad.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCContabilidad.Location = New System.Drawing.Point(411, 18)
        Me.lblCContabilidad.Name = "lblCContabilidad"
        Me.lblCContabilidad.Size = New System.Drawing.Size(150, 21)
        Me.lblCContabilidad.TabIndex = 107
        Me.lblCContabilidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(843, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 90
        Me.Label10.Text = "C.P.:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(324, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 15)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Provincia:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 15)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "Población:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(279, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 15)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Código Contabilidad:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Dirección:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "Nombre:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(585, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "C.I.F:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Nº Cliente:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DatosCliente
        '
        Me.DatosCliente.Controls.Add(Me.btnBuscar)
        Me.DatosCliente.Controls.Add(Me.txtNCliente)
        Me.DatosCliente.Controls.Add(Me.lblPais)
        Me.DatosCliente.Controls.Add(Me.Label19)
        Me.DatosCliente.Controls.Add(Me.lblCP)
        Me.DatosCliente.Controls.Add(Me.lblProvincia)
        Me.DatosCliente.Controls.Add(Me.lblPoblacion)
        Me.DatosCliente.Controls.Add(Me.lblDireccion)
        Me.DatosCliente.Controls.Add(Me.lblNombre)
        Me.DatosCliente.Controls.Add(Me.lblCIF)
        Me.DatosCliente.Controls.Add(Me.lblCContabilidad)
        Me.DatosCliente.Controls.Add(Me.Label10)
        Me.DatosCliente.Controls.Add(Me.Label7)
        Me.DatosCliente.Controls.Add(Me.Label9)
        Me.DatosCliente.Controls.Add(Me.Label8)
        Me.DatosCliente.Controls.Add(Me.Label4)
        Me.DatosCliente.Controls.Add(Me.Label2)
        Me.DatosCliente.Controls.Add(Me.Label5)
        Me.DatosCliente.Controls.Add(Me.Label6)
        Me.DatosCliente.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosCliente.Location = New System.Drawing.Point(0, 79)
        Me.DatosCliente.Name = "DatosCliente"
        Me.DatosCliente.Size = New System.Drawing.Size(1004, 117)
        Me.DatosCliente.TabIndex = 2
        Me.DatosCliente.TabStop = False
        Me.DatosCliente.Text = "Datos del Cliente"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(246, 9)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(12, 15)
        Me.Label29.TabIndex = 162
        Me.Label29.Text = "€"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sdGuardarFichero
        '
        Me.sdGuardarFichero.DefaultExt = "tpv"
        Me.sdGuardarFichero.FileName = "Albaran.tpv"
        Me.sdGuardarFichero.Filter = "Archivos de Transpaso (*.tpv)|*.tpv"
        Me.sdGuardarFichero.Title = "Guardar Archivo de Transpaso"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 593)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1004, 36)
        Me.Panel1.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblTotal)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(682, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(322, 36)
        Me.Panel3.TabIndex = 0
        '
        'cmbTerminales
        '
        Me.cmbTerminales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminales.Location = New System.Drawing.Point(636, 21)
        Me.cmbTerminales.Name = "cmbTerminales"
        Me.cmbTerminales.Size = New System.Drawing.Size(243, 21)
        Me.cmbTerminales.TabIndex = 126
        Me.cmbTerminales.Visible = False
        '
        'lblterminal
        '
        Me.lblterminal.AutoSize = True
        Me.lblterminal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblterminal.Location = New System.Drawing.Point(557, 24)
        Me.lblterminal.Name = "lblterminal"
        Me.lblterminal.Size = New System.Drawing.Size(73, 13)
        Me.lblterminal.TabIndex = 167
        Me.lblterminal.Text = "al terminal:"
        Me.lblterminal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblterminal.Visible = False
        '
        'btnTermConectado
        '
        Me.btnTermConectado.Image = CType(resources.GetObject("btnTermConectado.Image"), System.Drawing.Image)
        Me.btnTermConectado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTermConectado.Location = New System.Drawing.Point(885, 19)
        Me.btnTermConectado.Name = "btnTermConectado"
        Me.btnTermConectado.Size = New System.Drawing.Size(26, 26)
        Me.btnTermConectado.TabIndex = 168
        Me.btnTermConectado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttConceptos.SetToolTip(Me.btnTermConectado, "Verificar si el terminal seleccionado está conectado")
        Me.btnTermConectado.Visible = False
        '
        'pbTranspaso
        '
        Me.pbTranspaso.Location = New System.Drawing.Point(327, 131)
        Me.pbTranspaso.Name = "pbTranspaso"
        Me.pbTranspaso.Size = New System.Drawing.Size(348, 30)
        Me.pbTranspaso.TabIndex = 167
        Me.pbTranspaso.Visible = False
        '
        'lblTranspaso
        '
        Me.lblTranspaso.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblTranspaso.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTranspaso.Location = New System.Drawing.Point(327, 66)
        Me.lblTranspaso.Name = "lblTranspaso"
        Me.lblTranspaso.Size = New System.Drawing.Size(348, 51)
        Me.lblTranspaso.TabIndex = 166
        Me.lblTranspaso.Visible = False
        '
        'cPrecio
        '
        Me.cPrecio.Width = 0
        '
        'cPVP
        '
        Me.cPVP.Width = 0
        '
        'dlgAlbaran
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1004, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Observaciones)
        Me.Controls.Add(Me.DatosCliente)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DatosFactura)
        Me.Controls.Add(Me.Barra)
        Me.Controls.Add(Me.Label16)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "dlgAlbaran"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Albarán"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.DatosFactura.ResumeLayout(False)
        Me.DatosFactura.PerformLayout()
        Me.Observaciones.ResumeLayout(False)
        Me.Observaciones.PerformLayout()
        Me.Tabla1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.DatosCliente.ResumeLayout(False)
        Me.DatosCliente.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
