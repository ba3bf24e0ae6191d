Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblTotalVencim As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnElimVencim As System.Windows.Forms.Button
    Friend WithEvents btnAñadirVencim As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtCuenta As System.Windows.Forms.TextBox
    Friend WithEvents txtDC As System.Windows.Forms.TextBox
    Friend WithEvents txtOficina As System.Windows.Forms.TextBox
    Friend WithEvents txtEntidad As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnCambiarFP As System.Windows.Forms.Button
    Friend WithEvents cmbFPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblFPago As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblTotalFactura As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblBaseImponible As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCuota As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PanelDescuento As System.Windows.Forms.Panel
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents btnAñadirAlbaran As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioUni As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPrevisualizar As System.Windows.Forms.ToolBarButton
    Friend WithEvents DatosFactura As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PanelRectificativa As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscarFac As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblTotalRec As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Barra = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton
        Me.btnModFactura = New System.Windows.Forms.ToolBarButton
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton
        Me.btnCancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnPrevisualizar = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.DatosFactura = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.PanelRectificativa = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbSerieRec = New System.Windows.Forms.ComboBox
        Me.txtFacturaRec = New System.Windows.Forms.TextBox
        Me.btnBuscarFac = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblBaseRec = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblCuotaRec = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblTotalRec = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.PanelRectificativa2 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblFacturaRec2 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblFechaRec2 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblBaseRec2 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblTipoIVARec2 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblCuotaIVARec2 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblTotalRec2 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpFecha = New System.Windows.Forms.DateTimePicker
        Me.btnUtilizarHueco = New System.Windows.Forms.Button
        Me.DatosCliente = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNCliente = New System.Windows.Forms.TextBox
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.ckDescuento = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblCContabilidad = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCIF = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNombre = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblCP = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblPoblacion = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblProvincia = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblPais = New System.Windows.Forms.Label
        Me.Observaciones = New System.Windows.Forms.GroupBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cCodigoRef = New System.Windows.Forms.ColumnHeader
        Me.cCantidad = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cPrecioUni = New System.Windows.Forms.ColumnHeader
        Me.cDto = New System.Windows.Forms.ColumnHeader
        Me.cBaseImp = New System.Windows.Forms.ColumnHeader
        Me.cTipoIva = New System.Windows.Forms.ColumnHeader
        Me.cTotal = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cCodEnvase = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.btnAñadirAlbaran = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.FormasPago = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbFPago = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblFPago = New System.Windows.Forms.Label
        Me.lblDescripcion = New System.Windows.Forms.Label
        Me.btnCambiarFP = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtEntidad = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtOficina = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtDC = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtCuenta = New System.Windows.Forms.TextBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.dgVencimientos2 = New System.Windows.Forms.DataGridView
        Me.cVencimNumero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cVencimFecha = New TPV.DataGridDatePickerColumna
        Me.cVencimTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnAñadirVencim = New System.Windows.Forms.Button
        Me.btnElimVencim = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblTotalVencim = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PanelDescuento = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDescuento = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblDescuentoEur = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblBaseImponible = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblCuota = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lbCuotaRecargo = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblTotalFactura = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lstTotal = New System.Windows.Forms.ListView
        Me.CBase = New System.Windows.Forms.ColumnHeader
        Me.CIva = New System.Windows.Forms.ColumnHeader
        Me.CCuotaIVA = New System.Windows.Forms.ColumnHeader
        Me.cCuotaRecargo = New System.Windows.Forms.ColumnHeader
        Me.cTotalIVA = New System.Windows.Forms.ColumnHeader
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.ttConceptos = New System.Windows.Forms.ToolTip(Me.components)
        Me.Impresora = New System.Windows.Forms.PrintDialog
        Me.DatosFactura.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelRectificativa.SuspendLayout()
        Me.PanelRectificativa2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.DatosCliente.SuspendLayout()
        Me.Observaciones.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.FormasPago.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelDescuento.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgVencimientos2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Barra
        '
        Me.Barra.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnModFactura, Me.btnGuardar, Me.btnCancelar, Me.ToolBarButton3, Me.btnPrevisualizar, Me.btnImprimir})
        Me.Barra.DropDownArrows = True
        Me.Barra.Location = New System.Drawing.Point(0, 0)
        Me.Barra.Name = "Barra"
        Me.Barra.ShowToolTips = True
        Me.Barra.Size = New System.Drawing.Size(1018, 28)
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
        Me.btnCerrar.Text = "Cerrar"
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
        Me.btnNuevo.Text = "Nueva"
        Me.btnNuevo.ToolTipText = "Nueva Factura (F2)"
        '
        'btnModFactura
        '
        Me.btnModFactura.Name = "btnModFactura"
        Me.btnModFactura.Text = "Modificar"
        Me.btnModFactura.ToolTipText = "Modificar la Factura (F3)"
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.ToolTipText = "Guardar la Factura (F4)"
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.ToolTipText = "Cancelar los cambios (ESC)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnPrevisualizar
        '
        Me.btnPrevisualizar.Name = "btnPrevisualizar"
        Me.btnPrevisualizar.Text = "Vista Previa"
        Me.btnPrevisualizar.ToolTipText = "Vista previa de la Factura (F12)"
        '
        'btnImprimir
        '
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.ToolTipText = "Imprimir la Factura (F6)"
        '
        'DatosFactura
        '
        Me.DatosFactura.Controls.Add(Me.Panel4)
        Me.DatosFactura.Controls.Add(Me.Panel1)
        Me.DatosFactura.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosFactura.Location = New System.Drawing.Point(0, 28)
        Me.DatosFactura.Name = "DatosFactura"
        Me.DatosFactura.Size = New System.Drawing.Size(1018, 80)
        Me.DatosFactura.TabIndex = 1
        Me.DatosFactura.TabStop = False
        Me.DatosFactura.Text = "Datos de la Factura"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.PanelRectificativa)
        Me.Panel4.Controls.Add(Me.PanelRectificativa2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(403, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(612, 60)
        Me.Panel4.TabIndex = 1
        '
        'PanelRectificativa
        '
        Me.PanelRectificativa.Controls.Add(Me.Label36)
        Me.PanelRectificativa.Controls.Add(Me.lblTotalRec)
        Me.PanelRectificativa.Controls.Add(Me.Label38)
        Me.PanelRectificativa.Controls.Add(Me.Label33)
        Me.PanelRectificativa.Controls.Add(Me.lblCuotaRec)
        Me.PanelRectificativa.Controls.Add(Me.Label35)
        Me.PanelRectificativa.Controls.Add(Me.Label27)
        Me.PanelRectificativa.Controls.Add(Me.lblBaseRec)
        Me.PanelRectificativa.Controls.Add(Me.Label29)
        Me.PanelRectificativa.Controls.Add(Me.btnBuscarFac)
        Me.PanelRectificativa.Controls.Add(Me.txtFacturaRec)
        Me.PanelRectificativa.Controls.Add(Me.cmbSerieRec)
        Me.PanelRectificativa.Controls.Add(Me.Label25)
        Me.PanelRectificativa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelRectificativa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRectificativa.Location = New System.Drawing.Point(0, 0)
        Me.PanelRectificativa.Name = "PanelRectificativa"
        Me.PanelRectificativa.Size = New System.Drawing.Size(612, 60)
        Me.PanelRectificativa.TabIndex = 0
        Me.PanelRectificativa.TabStop = False
        Me.PanelRectificativa.Text = "Factura Rectificada"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(6, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 15)
        Me.Label25.Text = "Nº Factura:"
        '
        'cmbSerieRec
        '
        Me.cmbSerieRec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerieRec.Location = New System.Drawing.Point(6, 33)
        Me.cmbSerieRec.Name = "cmbSerieRec"
        Me.cmbSerieRec.Size = New System.Drawing.Size(40, 21)
        Me.cmbSerieRec.TabIndex = 0
        '
        'txtFacturaRec
        '
        Me.txtFacturaRec.Location = New System.Drawing.Point(49, 33)
        Me.txtFacturaRec.MaxLength = 9
        Me.txtFacturaRec.Name = "txtFacturaRec"
        Me.txtFacturaRec.Size = New System.Drawing.Size(80, 21)
        Me.txtFacturaRec.TabIndex = 1
        '
        'btnBuscarFac
        '
        Me.btnBuscarFac.Location = New System.Drawing.Point(132, 32)
        Me.btnBuscarFac.Name = "btnBuscarFac"
        Me.btnBuscarFac.Size = New System.Drawing.Size(27, 23)
        Me.btnBuscarFac.TabIndex = 2
        Me.btnBuscarFac.Text = "..."
        Me.ttConceptos.SetToolTip(Me.btnBuscarFac, "Buscar la factura que se rectifica")
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(165, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(105, 15)
        Me.Label29.Text = "Base Imponible:"
        '
        'lblBaseRec
        '
        Me.lblBaseRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblBaseRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseRec.Location = New System.Drawing.Point(165, 33)
        Me.lblBaseRec.Name = "lblBaseRec"
        Me.lblBaseRec.Size = New System.Drawing.Size(90, 21)
        Me.lblBaseRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(257, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(12, 15)
        Me.Label27.Text = "€"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(275, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 15)
        Me.Label35.Text = "Cuota IVA:"
        '
        'lblCuotaRec
        '
        Me.lblCuotaRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuotaRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuotaRec.Location = New System.Drawing.Point(275, 33)
        Me.lblCuotaRec.Name = "lblCuotaRec"
        Me.lblCuotaRec.Size = New System.Drawing.Size(90, 21)
        Me.lblCuotaRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(367, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(12, 15)
        Me.Label33.Text = "€"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(385, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 15)
        Me.Label38.Text = "Total Factura:"
        '
        'lblTotalRec
        '
        Me.lblTotalRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalRec.Location = New System.Drawing.Point(385, 33)
        Me.lblTotalRec.Name = "lblTotalRec"
        Me.lblTotalRec.Size = New System.Drawing.Size(90, 21)
        Me.lblTotalRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(477, 36)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(12, 15)
        Me.Label36.Text = "€"
        '
        'PanelRectificativa2
        '
        Me.PanelRectificativa2.Controls.Add(Me.Label41)
        Me.PanelRectificativa2.Controls.Add(Me.lblTotalRec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label39)
        Me.PanelRectificativa2.Controls.Add(Me.Label40)
        Me.PanelRectificativa2.Controls.Add(Me.lblCuotaIVARec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label42)
        Me.PanelRectificativa2.Controls.Add(Me.Label43)
        Me.PanelRectificativa2.Controls.Add(Me.lblTipoIVARec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label45)
        Me.PanelRectificativa2.Controls.Add(Me.Label46)
        Me.PanelRectificativa2.Controls.Add(Me.lblBaseRec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label48)
        Me.PanelRectificativa2.Controls.Add(Me.lblFechaRec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label37)
        Me.PanelRectificativa2.Controls.Add(Me.lblFacturaRec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label49)
        Me.PanelRectificativa2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelRectificativa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRectificativa2.Location = New System.Drawing.Point(0, 0)
        Me.PanelRectificativa2.Name = "PanelRectificativa2"
        Me.PanelRectificativa2.Size = New System.Drawing.Size(612, 60)
        Me.PanelRectificativa2.TabIndex = 1
        Me.PanelRectificativa2.TabStop = False
        Me.PanelRectificativa2.Text = "Factura Rectificativa"
        Me.PanelRectificativa2.Visible = False
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(6, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 15)
        Me.Label49.Text = "Nº Factura:"
        '
        'lblFacturaRec2
        '
        Me.lblFacturaRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblFacturaRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFacturaRec2.Location = New System.Drawing.Point(6, 33)
        Me.lblFacturaRec2.Name = "lblFacturaRec2"
        Me.lblFacturaRec2.Size = New System.Drawing.Size(87, 21)
        Me.lblFacturaRec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(99, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(60, 15)
        Me.Label37.Text = "Fecha:"
        '
        'lblFechaRec2
        '
        Me.lblFechaRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblFechaRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFechaRec2.Location = New System.Drawing.Point(99, 33)
        Me.lblFechaRec2.Name = "lblFechaRec2"
        Me.lblFechaRec2.Size = New System.Drawing.Size(60, 21)
        Me.lblFechaRec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(165, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(105, 15)
        Me.Label48.Text = "Base Imponible:"
        '
        'lblBaseRec2
        '
        Me.lblBaseRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblBaseRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseRec2.Location = New System.Drawing.Point(165, 33)
        Me.lblBaseRec2.Name = "lblBaseRec2"
        Me.lblBaseRec2.Size = New System.Drawing.Size(90, 21)
        Me.lblBaseRec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(257, 36)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(12, 15)
        Me.Label46.Text = "€"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(275, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 15)
        Me.Label45.Text = "Tipo IVA:"
        '
        'lblTipoIVARec2
        '
        Me.lblTipoIVARec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblTipoIVARec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTipoIVARec2.Location = New System.Drawing.Point(275, 33)
        Me.lblTipoIVARec2.Name = "lblTipoIVARec2"
        Me.lblTipoIVARec2.Size = New System.Drawing.Size(50, 21)
        Me.lblTipoIVARec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(327, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(15, 15)
        Me.Label43.Text = "%"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(345, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(90, 15)
        Me.Label42.Text = "Cuota IVA:"
        '
        'lblCuotaIVARec2
        '
        Me.lblCuotaIVARec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuotaIVARec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuotaIVARec2.Location = New System.Drawing.Point(345, 33)
        Me.lblCuotaIVARec2.Name = "lblCuotaIVARec2"
        Me.lblCuotaIVARec2.Size = New System.Drawing.Size(90, 21)
        Me.lblCuotaIVARec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(437, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(12, 15)
        Me.Label40.Text = "€"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(455, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 15)
        Me.Label39.Text = "Total Factura:"
        '
        'lblTotalRec2
        '
        Me.lblTotalRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalRec2.Location = New System.Drawing.Point(455, 33)
        Me.lblTotalRec2.Name = "lblTotalRec2"
        Me.lblTotalRec2.Size = New System.Drawing.Size(90, 21)
        Me.lblTotalRec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(547, 36)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(12, 15)
        Me.Label41.Text = "€"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnUtilizarHueco)
        Me.Panel1.Controls.Add(Me.dpFecha)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtNumero)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbSerie)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 60)
        Me.Panel1.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(6, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 15)
        Me.Label23.Text = "Serie:"
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Location = New System.Drawing.Point(6, 21)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(60, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(72, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.Text = "Nº Factura:"
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.SystemColors.Info
        Me.txtNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumero.Location = New System.Drawing.Point(72, 21)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(105, 21)
        Me.txtNumero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(183, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.Text = "Fecha:"
        '
        'dpFecha
        '
        Me.dpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpFecha.Location = New System.Drawing.Point(183, 21)
        Me.dpFecha.Name = "dpFecha"
        Me.dpFecha.Size = New System.Drawing.Size(100, 21)
        Me.dpFecha.TabIndex = 1
        '
        'btnUtilizarHueco
        '
        Me.btnUtilizarHueco.Location = New System.Drawing.Point(289, 19)
        Me.btnUtilizarHueco.Name = "btnUtilizarHueco"
        Me.btnUtilizarHueco.Size = New System.Drawing.Size(105, 25)
        Me.btnUtilizarHueco.TabIndex = 2
        Me.btnUtilizarHueco.Text = "&Utilizar hueco"
        Me.btnUtilizarHueco.Visible = False
        '
        'DatosCliente
        '
        Me.DatosCliente.Controls.Add(Me.lblPais)
        Me.DatosCliente.Controls.Add(Me.Label19)
        Me.DatosCliente.Controls.Add(Me.lblProvincia)
        Me.DatosCliente.Controls.Add(Me.Label7)
        Me.DatosCliente.Controls.Add(Me.lblPoblacion)
        Me.DatosCliente.Controls.Add(Me.Label9)
        Me.DatosCliente.Controls.Add(Me.lblCP)
        Me.DatosCliente.Controls.Add(Me.Label10)
        Me.DatosCliente.Controls.Add(Me.lblDireccion)
        Me.DatosCliente.Controls.Add(Me.Label4)
        Me.DatosCliente.Controls.Add(Me.lblNombre)
        Me.DatosCliente.Controls.Add(Me.Label2)
        Me.DatosCliente.Controls.Add(Me.lblCIF)
        Me.DatosCliente.Controls.Add(Me.Label5)
        Me.DatosCliente.Controls.Add(Me.lblCContabilidad)
        Me.DatosCliente.Controls.Add(Me.Label8)
        Me.DatosCliente.Controls.Add(Me.ckDescuento)
        Me.DatosCliente.Controls.Add(Me.btnBuscar)
        Me.DatosCliente.Controls.Add(Me.txtNCliente)
        Me.DatosCliente.Controls.Add(Me.Label6)
        Me.DatosCliente.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosCliente.Location = New System.Drawing.Point(0, 108)
        Me.DatosCliente.Name = "DatosCliente"
        Me.DatosCliente.Size = New System.Drawing.Size(1018, 117)
        Me.DatosCliente.TabIndex = 2
        Me.DatosCliente.TabStop = False
        Me.DatosCliente.Text = "Datos del Cliente"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(9, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 15)
        Me.Label6.Text = "Nº Cliente:"
        '
        'txtNCliente
        '
        Me.txtNCliente.Location = New System.Drawing.Point(81, 18)
        Me.txtNCliente.MaxLength = 5
        Me.txtNCliente.Name = "txtNCliente"
        Me.txtNCliente.Size = New System.Drawing.Size(69, 21)
        Me.txtNCliente.TabIndex = 0
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(153, 17)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(51, 23)
        Me.btnBuscar.TabIndex = 1
        Me.btnBuscar.Text = "..."
        Me.ttConceptos.SetToolTip(Me.btnBuscar, "Buscar Cliente")
        '
        'ckDescuento
        '
        Me.ckDescuento.Location = New System.Drawing.Point(210, 21)
        Me.ckDescuento.Name = "ckDescuento"
        Me.ckDescuento.Size = New System.Drawing.Size(150, 17)
        Me.ckDescuento.TabIndex = 2
        Me.ckDescuento.Text = "Aplicar Descuentos"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(400, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 15)
        Me.Label8.Text = "Código Contabilidad:"
        '
        'lblCContabilidad
        '
        Me.lblCContabilidad.BackColor = System.Drawing.SystemColors.Info
        Me.lblCContabilidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCContabilidad.Location = New System.Drawing.Point(552, 18)
        Me.lblCContabilidad.Name = "lblCContabilidad"
        Me.lblCContabilidad.Size = New System.Drawing.Size(150, 21)
        Me.lblCContabilidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(788, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 15)
        Me.Label5.Text = "C.I.F:"
        '
        'lblCIF
        '
        Me.lblCIF.BackColor = System.Drawing.SystemColors.Info
        Me.lblCIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCIF.Location = New System.Drawing.Point(846, 18)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(150, 21)
        Me.lblCIF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.Text = "Nombre:"
        '
        'lblNombre
        '
        Me.lblNombre.BackColor = System.Drawing.SystemColors.Info
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombre.Location = New System.Drawing.Point(81, 42)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(915, 21)
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.Text = "Dirección:"
        '
        'lblDireccion
        '
        Me.lblDireccion.BackColor = System.Drawing.SystemColors.Info
        Me.lblDireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDireccion.Location = New System.Drawing.Point(81, 66)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(768, 21)
        Me.lblDireccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(855, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 15)
        Me.Label10.Text = "C.P.:"
        '
        'lblCP
        '
        Me.lblCP.BackColor = System.Drawing.SystemColors.Info
        Me.lblCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCP.Location = New System.Drawing.Point(900, 66)
        Me.lblCP.Name = "lblCP"
        Me.lblCP.Size = New System.Drawing.Size(96, 21)
        Me.lblCP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(9, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 15)
        Me.Label9.Text = "Población:"
        '
        'lblPoblacion
        '
        Me.lblPoblacion.BackColor = System.Drawing.SystemColors.Info
        Me.lblPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPoblacion.Location = New System.Drawing.Point(81, 90)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(252, 21)
        Me.lblPoblacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(341, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.Text = "Provincia:"
        '
        'lblProvincia
        '
        Me.lblProvincia.BackColor = System.Drawing.SystemColors.Info
        Me.lblProvincia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProvincia.Location = New System.Drawing.Point(426, 90)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(252, 21)
        Me.lblProvincia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(690, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 15)
        Me.Label19.Text = "Pais:"
        '
        'lblPais
        '
        Me.lblPais.BackColor = System.Drawing.SystemColors.Info
        Me.lblPais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPais.Location = New System.Drawing.Point(744, 90)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(252, 21)
        Me.lblPais.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Observaciones
        '
        Me.Observaciones.Controls.Add(Me.txtObservaciones)
        Me.Observaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.Observaciones.Location = New System.Drawing.Point(0, 225)
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.Size = New System.Drawing.Size(1018, 62)
        Me.Observaciones.TabIndex = 3
        Me.Observaciones.TabStop = False
        Me.Observaciones.Text = "Observaciones"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservaciones.Location = New System.Drawing.Point(3, 17)
        Me.txtObservaciones.MaxLength = 2000
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(1012, 42)
        Me.txtObservaciones.TabIndex = 0
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Controls.Add(Me.Panel2)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 287)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1018, 289)
        Me.Tabla1.TabIndex = 4
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Conceptos de la Factura"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigoRef, Me.cCantidad, Me.cConcepto, Me.cTalla, Me.cPrecioUni, Me.cDto, Me.cBaseImp, Me.cTipoIva, Me.cTotal, Me.cCodArticulo, Me.cGrupoTallas, Me.cAlmacen, Me.cCodEnvase})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HideSelection = False
        Me.Tabla.Location = New System.Drawing.Point(3, 17)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(882, 269)
        Me.Tabla.TabIndex = 0
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cCodigoRef
        '
        Me.cCodigoRef.Text = "Código"
        Me.cCodigoRef.Width = 70
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cantidad"
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 62
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 410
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
        Me.cPrecioUni.Width = 75
        '
        'cDto
        '
        Me.cDto.Text = "Dto. (%)"
        Me.cDto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDto.Width = 0
        '
        'cBaseImp
        '
        Me.cBaseImp.Text = "Base Imp."
        Me.cBaseImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cBaseImp.Width = 80
        '
        'cTipoIva
        '
        Me.cTipoIva.Text = "Tipo IVA"
        Me.cTipoIva.Width = 90
        '
        'cTotal
        '
        Me.cTotal.Text = "Total"
        Me.cTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotal.Width = 77
        '
        'cCodArticulo
        '
        Me.cCodArticulo.Text = "Artículo"
        Me.cCodArticulo.Width = 0
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "Grupo Tallas"
        Me.cGrupoTallas.Width = 0
        '
        'cAlmacen
        '
        Me.cAlmacen.Text = "Almacén"
        Me.cAlmacen.Width = 0
        '
        'cCodEnvase
        '
        Me.cCodEnvase.Text = "Envase"
        Me.cCodEnvase.Width = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnAñadirAlbaran)
        Me.Panel2.Controls.Add(Me.btnEliminar)
        Me.Panel2.Controls.Add(Me.btnModificar)
        Me.Panel2.Controls.Add(Me.btnAñadir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(885, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(130, 269)
        Me.Panel2.TabIndex = 1
        '
        'btnAñadir
        '
        Me.btnAñadir.Location = New System.Drawing.Point(6, 3)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(118, 27)
        Me.btnAñadir.TabIndex = 0
        Me.btnAñadir.Text = "&Añadir (F7)"
        Me.ttConceptos.SetToolTip(Me.btnAñadir, "Añadir Concepto")
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(6, 33)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(118, 27)
        Me.btnModificar.TabIndex = 1
        Me.btnModificar.Text = "&Modificar (F9)"
        Me.ttConceptos.SetToolTip(Me.btnModificar, "Modificar Concepto")
        '
        'btnEliminar
        '
        Me.btnEliminar.Location = New System.Drawing.Point(6, 63)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(118, 27)
        Me.btnEliminar.TabIndex = 2
        Me.btnEliminar.Text = "&Eliminar (F8)"
        Me.ttConceptos.SetToolTip(Me.btnEliminar, "Eliminar Conceptos")
        '
        'btnAñadirAlbaran
        '
        Me.btnAñadirAlbaran.Location = New System.Drawing.Point(6, 93)
        Me.btnAñadirAlbaran.Name = "btnAñadirAlbaran"
        Me.btnAñadirAlbaran.Size = New System.Drawing.Size(118, 27)
        Me.btnAñadirAlbaran.TabIndex = 3
        Me.btnAñadirAlbaran.Text = "A&lbaranes (F10)"
        Me.ttConceptos.SetToolTip(Me.btnAñadirAlbaran, "Facturar Albaranes del Cliente")
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.FormasPago)
        Me.Panel7.Controls.Add(Me.GroupBox2)
        Me.Panel7.Controls.Add(Me.GroupBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 576)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1018, 160)
        Me.Panel7.TabIndex = 5
        '
        'FormasPago
        '
        Me.FormasPago.Controls.Add(Me.Panel5)
        Me.FormasPago.Controls.Add(Me.Panel3)
        Me.FormasPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormasPago.Location = New System.Drawing.Point(0, 0)
        Me.FormasPago.Name = "FormasPago"
        Me.FormasPago.Size = New System.Drawing.Size(488, 160)
        Me.FormasPago.TabIndex = 0
        Me.FormasPago.TabStop = False
        Me.FormasPago.Text = "Forma de Pago"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtCuenta)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtDC)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.txtOficina)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.txtEntidad)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.btnCambiarFP)
        Me.Panel3.Controls.Add(Me.lblDescripcion)
        Me.Panel3.Controls.Add(Me.lblFPago)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.cmbFPago)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 140)
        Me.Panel3.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 15)
        Me.Label11.Text = "Forma de Pago:"
        '
        'cmbFPago
        '
        Me.cmbFPago.Items.AddRange(New Object() {"Contado", "Forma de Pago"})
        Me.cmbFPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFPago.Location = New System.Drawing.Point(104, 3)
        Me.cmbFPago.Name = "cmbFPago"
        Me.cmbFPago.Size = New System.Drawing.Size(130, 21)
        Me.cmbFPago.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 15)
        Me.Label20.Text = "F. Pago:"
        '
        'lblFPago
        '
        Me.lblFPago.BackColor = System.Drawing.SystemColors.Info
        Me.lblFPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFPago.Location = New System.Drawing.Point(66, 30)
        Me.lblFPago.Name = "lblFPago"
        Me.lblFPago.Size = New System.Drawing.Size(38, 21)
        Me.lblFPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BackColor = System.Drawing.SystemColors.Info
        Me.lblDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcion.Location = New System.Drawing.Point(107, 30)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(127, 21)
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCambiarFP
        '
        Me.btnCambiarFP.Location = New System.Drawing.Point(104, 55)
        Me.btnCambiarFP.Name = "btnCambiarFP"
        Me.btnCambiarFP.Size = New System.Drawing.Size(130, 23)
        Me.btnCambiarFP.TabIndex = 1
        Me.btnCambiarFP.Text = "&Cambiar F. Pago"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 15)
        Me.Label15.Text = "Nº Cuenta:"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(75, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(162, 15)
        Me.Label14.Text = "(Entidad-Oficina-DC-Cuenta)"
        '
        'txtEntidad
        '
        Me.txtEntidad.Location = New System.Drawing.Point(3, 104)
        Me.txtEntidad.MaxLength = 4
        Me.txtEntidad.Name = "txtEntidad"
        Me.txtEntidad.Size = New System.Drawing.Size(40, 21)
        Me.txtEntidad.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(44, 107)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(10, 15)
        Me.Label22.Text = "-"
        '
        'txtOficina
        '
        Me.txtOficina.Location = New System.Drawing.Point(55, 104)
        Me.txtOficina.MaxLength = 4
        Me.txtOficina.Name = "txtOficina"
        Me.txtOficina.Size = New System.Drawing.Size(40, 21)
        Me.txtOficina.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(96, 107)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(10, 15)
        Me.Label24.Text = "-"
        '
        'txtDC
        '
        Me.txtDC.Location = New System.Drawing.Point(107, 104)
        Me.txtDC.MaxLength = 2
        Me.txtDC.Name = "txtDC"
        Me.txtDC.Size = New System.Drawing.Size(26, 21)
        Me.txtDC.TabIndex = 4
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(134, 107)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(10, 15)
        Me.Label26.Text = "-"
        '
        'txtCuenta
        '
        Me.txtCuenta.Location = New System.Drawing.Point(145, 104)
        Me.txtCuenta.MaxLength = 10
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(89, 21)
        Me.txtCuenta.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgVencimientos2)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(243, 17)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(242, 140)
        Me.Panel5.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label34.Location = New System.Drawing.Point(0, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(242, 18)
        Me.Label34.Text = "Vencimientos de la Factura:"
        '
        'dgVencimientos2
        '
        Me.dgVencimientos2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cVencimNumero, Me.cVencimFecha, Me.cVencimTotal})
        Me.dgVencimientos2.AllowUserToAddRows = False
        Me.dgVencimientos2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgVencimientos2.Location = New System.Drawing.Point(0, 18)
        Me.dgVencimientos2.Name = "dgVencimientos2"
        Me.dgVencimientos2.RowHeadersWidth = 20
        Me.dgVencimientos2.Size = New System.Drawing.Size(172, 122)
        Me.dgVencimientos2.TabIndex = 0
        '
        'cVencimNumero
        '
        Me.cVencimNumero.HeaderText = "Nº"
        Me.cVencimNumero.Name = "cVencimNumero"
        Me.cVencimNumero.ReadOnly = True
        Me.cVencimNumero.Width = 25
        '
        'cVencimFecha
        '
        Me.cVencimFecha.HeaderText = "Fecha"
        Me.cVencimFecha.Name = "cVencimFecha"
        Me.cVencimFecha.Width = 72
        '
        'cVencimTotal
        '
        Me.cVencimTotal.HeaderText = "Total"
        Me.cVencimTotal.Name = "cVencimTotal"
        Me.cVencimTotal.Width = 55
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label50)
        Me.Panel6.Controls.Add(Me.lblTotalVencim)
        Me.Panel6.Controls.Add(Me.Label44)
        Me.Panel6.Controls.Add(Me.btnElimVencim)
        Me.Panel6.Controls.Add(Me.btnAñadirVencim)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(172, 18)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(70, 122)
        Me.Panel6.TabIndex = 1
        '
        'btnAñadirVencim
        '
        Me.btnAñadirVencim.Location = New System.Drawing.Point(3, 3)
        Me.btnAñadirVencim.Name = "btnAñadirVencim"
        Me.btnAñadirVencim.Size = New System.Drawing.Size(64, 23)
        Me.btnAñadirVencim.TabIndex = 0
        Me.btnAñadirVencim.Text = "Añadir"
        Me.ttConceptos.SetToolTip(Me.btnAñadirVencim, "Añadir Vencimiento")
        '
        'btnElimVencim
        '
        Me.btnElimVencim.Location = New System.Drawing.Point(3, 29)
        Me.btnElimVencim.Name = "btnElimVencim"
        Me.btnElimVencim.Size = New System.Drawing.Size(64, 23)
        Me.btnElimVencim.TabIndex = 1
        Me.btnElimVencim.Text = "Quitar"
        Me.ttConceptos.SetToolTip(Me.btnElimVencim, "Eliminar Vencimiento")
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(3, 58)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(64, 15)
        Me.Label44.Text = "Total:"
        '
        'lblTotalVencim
        '
        Me.lblTotalVencim.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalVencim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalVencim.Location = New System.Drawing.Point(3, 75)
        Me.lblTotalVencim.Name = "lblTotalVencim"
        Me.lblTotalVencim.Size = New System.Drawing.Size(52, 21)
        Me.lblTotalVencim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(56, 78)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(12, 15)
        Me.Label50.Text = "€"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.lblTotalFactura)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.lbCuotaRecargo)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblCuota)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblBaseImponible)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.PanelDescuento)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Location = New System.Drawing.Point(788, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 160)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Totales de la Factura"
        '
        'PanelDescuento
        '
        Me.PanelDescuento.Controls.Add(Me.Label30)
        Me.PanelDescuento.Controls.Add(Me.lblDescuentoEur)
        Me.PanelDescuento.Controls.Add(Me.Label32)
        Me.PanelDescuento.Controls.Add(Me.Label31)
        Me.PanelDescuento.Controls.Add(Me.txtDescuento)
        Me.PanelDescuento.Controls.Add(Me.Label28)
        Me.PanelDescuento.Location = New System.Drawing.Point(3, 14)
        Me.PanelDescuento.Name = "PanelDescuento"
        Me.PanelDescuento.Size = New System.Drawing.Size(224, 48)
        Me.PanelDescuento.TabIndex = 0
        Me.PanelDescuento.Visible = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 15)
        Me.Label28.Text = "Descuento (%):"
        '
        'txtDescuento
        '
        Me.txtDescuento.Location = New System.Drawing.Point(110, 3)
        Me.txtDescuento.MaxLength = 6
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(60, 21)
        Me.txtDescuento.TabIndex = 0
        Me.txtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(173, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 15)
        Me.Label31.Text = "%"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(3, 30)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 15)
        Me.Label32.Text = "Descuento (€):"
        '
        'lblDescuentoEur
        '
        Me.lblDescuentoEur.BackColor = System.Drawing.SystemColors.Info
        Me.lblDescuentoEur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescuentoEur.Location = New System.Drawing.Point(110, 27)
        Me.lblDescuentoEur.Name = "lblDescuentoEur"
        Me.lblDescuentoEur.Size = New System.Drawing.Size(90, 21)
        Me.lblDescuentoEur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(203, 30)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(12, 15)
        Me.Label30.Text = "€"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 15)
        Me.Label17.Text = "Base Imponible:"
        '
        'lblBaseImponible
        '
        Me.lblBaseImponible.BackColor = System.Drawing.SystemColors.Info
        Me.lblBaseImponible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseImponible.Location = New System.Drawing.Point(113, 64)
        Me.lblBaseImponible.Name = "lblBaseImponible"
        Me.lblBaseImponible.Size = New System.Drawing.Size(90, 21)
        Me.lblBaseImponible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(205, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.Text = "€"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 93)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 15)
        Me.Label21.Text = "Cuota IVA:"
        '
        'lblCuota
        '
        Me.lblCuota.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuota.Location = New System.Drawing.Point(113, 90)
        Me.lblCuota.Name = "lblCuota"
        Me.lblCuota.Size = New System.Drawing.Size(90, 21)
        Me.lblCuota.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(205, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 15)
        Me.Label13.Text = "€"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(6, 117)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(105, 15)
        Me.Label47.Text = "Cuota Recargo:"
        '
        'lbCuotaRecargo
        '
        Me.lbCuotaRecargo.BackColor = System.Drawing.SystemColors.Info
        Me.lbCuotaRecargo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCuotaRecargo.Location = New System.Drawing.Point(113, 114)
        Me.lbCuotaRecargo.Name = "lbCuotaRecargo"
        Me.lbCuotaRecargo.Size = New System.Drawing.Size(90, 21)
        Me.lbCuotaRecargo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(205, 117)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(12, 15)
        Me.Label52.Text = "€"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 141)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 15)
        Me.Label18.Text = "Total Factura:"
        '
        'lblTotalFactura
        '
        Me.lblTotalFactura.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalFactura.Location = New System.Drawing.Point(113, 138)
        Me.lblTotalFactura.Name = "lblTotalFactura"
        Me.lblTotalFactura.Size = New System.Drawing.Size(90, 21)
        Me.lblTotalFactura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(205, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 15)
        Me.Label16.Text = "€"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstTotal)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(488, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 160)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Desglose de IVA"
        '
        'lstTotal
        '
        Me.lstTotal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CBase, Me.CIva, Me.CCuotaIVA, Me.cCuotaRecargo, Me.cTotalIVA})
        Me.lstTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTotal.FullRowSelect = True
        Me.lstTotal.GridLines = True
        Me.lstTotal.Location = New System.Drawing.Point(3, 17)
        Me.lstTotal.MultiSelect = False
        Me.lstTotal.Name = "lstTotal"
        Me.lstTotal.Size = New System.Drawing.Size(294, 140)
        Me.lstTotal.TabIndex = 0
        Me.lstTotal.UseCompatibleStateImageBehavior = False
        Me.lstTotal.View = System.Windows.Forms.View.Details
        '
        'CBase
        '
        Me.CBase.Text = "Base Imp."
        Me.CBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CBase.Width = 60
        '
        'CIva
        '
        Me.CIva.Text = "Tipo IVA"
        Me.CIva.Width = 75
        '
        'CCuotaIVA
        '
        Me.CCuotaIVA.Text = "Cuota"
        Me.CCuotaIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CCuotaIVA.Width = 52
        '
        'cCuotaRecargo
        '
        Me.cCuotaRecargo.Text = "Rec."
        Me.cCuotaRecargo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCuotaRecargo.Width = 50
        '
        'cTotalIVA
        '
        Me.cTotalIVA.Text = "Total"
        Me.cTotalIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalIVA.Width = 52
        '
        'dlgNuevaFacturaDesgloseIVA
        '
        Me.ClientSize = New System.Drawing.Size(1018, 736)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Observaciones)
        Me.Controls.Add(Me.DatosCliente)
        Me.Controls.Add(Me.DatosFactura)
        Me.Controls.Add(Me.Barra)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgNuevaFacturaDesgloseIVA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Factura Emitida"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgVencimientos2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatosFactura.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.PanelRectificativa.ResumeLayout(False)
        Me.PanelRectificativa.PerformLayout()
        Me.PanelRectificativa2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.DatosCliente.ResumeLayout(False)
        Me.DatosCliente.PerformLayout()
        Me.Observaciones.ResumeLayout(False)
        Me.Observaciones.PerformLayout()
        Me.Tabla1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.FormasPago.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelDescuento.ResumeLayout(False)
        Me.PanelDescuento.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
