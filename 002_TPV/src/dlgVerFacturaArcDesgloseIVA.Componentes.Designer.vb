Option Strict Off
Option Explicit On

Partial Public Class dlgVerFacturaArcDesgloseIVA
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgVerFacturaArcDesgloseIVA))
        Me.cCobrado = New System.Windows.Forms.ColumnHeader
        Me.cTotalFac = New System.Windows.Forms.ColumnHeader
        Me.cFechaFac = New System.Windows.Forms.ColumnHeader
        Me.cCodigo = New System.Windows.Forms.ColumnHeader
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.cDto = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.FormaPago = New System.Windows.Forms.GroupBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lstVencimientos = New System.Windows.Forms.ListView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label37 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.PanelFPago = New System.Windows.Forms.Panel
        Me.lblDescripcion = New System.Windows.Forms.Label
        Me.lblFPago = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblCuenta = New System.Windows.Forms.Label
        Me.lblDC = New System.Windows.Forms.Label
        Me.lblOficina = New System.Windows.Forms.Label
        Me.lblEntidad = New System.Windows.Forms.Label
        Me.lblFormaPago = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lstTotal = New System.Windows.Forms.ListView
        Me.CBase = New System.Windows.Forms.ColumnHeader
        Me.CIva = New System.Windows.Forms.ColumnHeader
        Me.CCuotaIVA = New System.Windows.Forms.ColumnHeader
        Me.cTotalIVA = New System.Windows.Forms.ColumnHeader
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblDescuentoEur = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblBaseImponible = New System.Windows.Forms.Label
        Me.lblCuotaIVA = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PanelDescuento = New System.Windows.Forms.Panel
        Me.lblDescuento = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.cTotal = New System.Windows.Forms.ColumnHeader
        Me.Observaciones = New System.Windows.Forms.GroupBox
        Me.lblObservaciones = New System.Windows.Forms.Label
        Me.Barra = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cIndice = New System.Windows.Forms.ColumnHeader
        Me.cCantidad = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cPrecioUni = New System.Windows.Forms.ColumnHeader
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.ckDescuento = New System.Windows.Forms.CheckBox
        Me.lblPais = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblCP = New System.Windows.Forms.Label
        Me.lblProvincia = New System.Windows.Forms.Label
        Me.lblPoblacion = New System.Windows.Forms.Label
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.lblNombre = New System.Windows.Forms.Label
        Me.lblCIF = New System.Windows.Forms.Label
        Me.lblCContabilidad = New System.Windows.Forms.Label
        Me.lblNCliente = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelRectificativa = New System.Windows.Forms.GroupBox
        Me.lblFechaRec = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblFacturaRec = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblTotalRec = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblCuotaRec = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblTipoIVARec = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblBaseRec = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.PanelRectificativa2 = New System.Windows.Forms.GroupBox
        Me.lblFechaRec2 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblFacturaRec2 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblTotalRec2 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblCuotaIVARec2 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblTipoIVARec2 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblBaseRec2 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblFecha = New System.Windows.Forms.Label
        Me.lblFactura = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cBaseImp = New System.Windows.Forms.ColumnHeader
        Me.cTipoIva = New System.Windows.Forms.ColumnHeader
        Me.Panel2.SuspendLayout()
        Me.FormaPago.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelFPago.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelDescuento.SuspendLayout()
        Me.Observaciones.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelRectificativa.SuspendLayout()
        Me.PanelRectificativa2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cCobrado
        '
        Me.cCobrado.Text = "Cobrado"
        Me.cCobrado.Width = 62
        '
        'cTotalFac
        '
        Me.cTotalFac.Text = "Total"
        Me.cTotalFac.Width = 83
        '
        'cFechaFac
        '
        Me.cFechaFac.Text = "Fecha"
        Me.cFechaFac.Width = 72
        '
        'cCodigo
        '
        Me.cCodigo.Text = ">"
        Me.cCodigo.Width = 23
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'cDto
        '
        Me.cDto.Text = "Dto. (%)"
        Me.cDto.Width = 55
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FormaPago)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 599)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 135)
        Me.Panel2.TabIndex = 181
        '
        'FormaPago
        '
        Me.FormaPago.Controls.Add(Me.Panel6)
        Me.FormaPago.Controls.Add(Me.Panel4)
        Me.FormaPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormaPago.Location = New System.Drawing.Point(0, 0)
        Me.FormaPago.Name = "FormaPago"
        Me.FormaPago.Size = New System.Drawing.Size(482, 135)
        Me.FormaPago.TabIndex = 162
        Me.FormaPago.TabStop = False
        Me.FormaPago.Text = "Forma de Pago"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lstVencimientos)
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(234, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(245, 116)
        Me.Panel6.TabIndex = 126
        '
        'lstVencimientos
        '
        Me.lstVencimientos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigo, Me.cFechaFac, Me.cTotalFac, Me.cCobrado})
        Me.lstVencimientos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstVencimientos.FullRowSelect = True
        Me.lstVencimientos.Location = New System.Drawing.Point(0, 21)
        Me.lstVencimientos.MultiSelect = False
        Me.lstVencimientos.Name = "lstVencimientos"
        Me.lstVencimientos.Size = New System.Drawing.Size(245, 95)
        Me.lstVencimientos.TabIndex = 124
        Me.lstVencimientos.View = System.Windows.Forms.View.Details
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(245, 21)
        Me.Panel5.TabIndex = 125
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(3, 6)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(168, 15)
        Me.Label37.TabIndex = 123
        Me.Label37.Text = "Vencimientos de la Factura:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.PanelFPago)
        Me.Panel4.Controls.Add(Me.lblCuenta)
        Me.Panel4.Controls.Add(Me.lblDC)
        Me.Panel4.Controls.Add(Me.lblOficina)
        Me.Panel4.Controls.Add(Me.lblEntidad)
        Me.Panel4.Controls.Add(Me.lblFormaPago)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(3, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(231, 116)
        Me.Panel4.TabIndex = 123
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 15)
        Me.Label11.TabIndex = 106
        Me.Label11.Text = "Forma de Pago:"
        '
        'PanelFPago
        '
        Me.PanelFPago.Controls.Add(Me.lblDescripcion)
        Me.PanelFPago.Controls.Add(Me.lblFPago)
        Me.PanelFPago.Controls.Add(Me.Label20)
        Me.PanelFPago.Location = New System.Drawing.Point(0, 45)
        Me.PanelFPago.Name = "PanelFPago"
        Me.PanelFPago.Size = New System.Drawing.Size(231, 27)
        Me.PanelFPago.TabIndex = 122
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BackColor = System.Drawing.SystemColors.Info
        Me.lblDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.Location = New System.Drawing.Point(39, 3)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(189, 21)
        Me.lblDescripcion.TabIndex = 108
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFPago
        '
        Me.lblFPago.BackColor = System.Drawing.SystemColors.Info
        Me.lblFPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFPago.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFPago.Location = New System.Drawing.Point(3, 3)
        Me.lblFPago.Name = "lblFPago"
        Me.lblFPago.Size = New System.Drawing.Size(33, 21)
        Me.lblFPago.TabIndex = 107
        Me.lblFPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(27, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 18)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "_____"
        '
        'lblCuenta
        '
        Me.lblCuenta.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuenta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCuenta.Location = New System.Drawing.Point(111, 93)
        Me.lblCuenta.Name = "lblCuenta"
        Me.lblCuenta.Size = New System.Drawing.Size(117, 21)
        Me.lblCuenta.TabIndex = 121
        Me.lblCuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDC
        '
        Me.lblDC.BackColor = System.Drawing.SystemColors.Info
        Me.lblDC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDC.Location = New System.Drawing.Point(87, 93)
        Me.lblDC.Name = "lblDC"
        Me.lblDC.Size = New System.Drawing.Size(21, 21)
        Me.lblDC.TabIndex = 120
        Me.lblDC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOficina
        '
        Me.lblOficina.BackColor = System.Drawing.SystemColors.Info
        Me.lblOficina.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOficina.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOficina.Location = New System.Drawing.Point(45, 93)
        Me.lblOficina.Name = "lblOficina"
        Me.lblOficina.Size = New System.Drawing.Size(39, 21)
        Me.lblOficina.TabIndex = 119
        Me.lblOficina.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEntidad
        '
        Me.lblEntidad.BackColor = System.Drawing.SystemColors.Info
        Me.lblEntidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntidad.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntidad.Location = New System.Drawing.Point(3, 93)
        Me.lblEntidad.Name = "lblEntidad"
        Me.lblEntidad.Size = New System.Drawing.Size(39, 21)
        Me.lblEntidad.TabIndex = 118
        Me.lblEntidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFormaPago
        '
        Me.lblFormaPago.BackColor = System.Drawing.SystemColors.Info
        Me.lblFormaPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFormaPago.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormaPago.Location = New System.Drawing.Point(3, 21)
        Me.lblFormaPago.Name = "lblFormaPago"
        Me.lblFormaPago.Size = New System.Drawing.Size(99, 21)
        Me.lblFormaPago.TabIndex = 117
        Me.lblFormaPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 15)
        Me.Label15.TabIndex = 110
        Me.Label15.Text = "Nº Cuenta:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(66, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 18)
        Me.Label23.TabIndex = 116
        Me.Label23.Text = "___________"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(39, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 18)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "_____"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstTotal)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(482, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(303, 135)
        Me.GroupBox2.TabIndex = 176
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Desglose de IVA"
        '
        'lstTotal
        '
        Me.lstTotal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CBase, Me.CIva, Me.CCuotaIVA, Me.cTotalIVA})
        Me.lstTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTotal.FullRowSelect = True
        Me.lstTotal.Location = New System.Drawing.Point(3, 16)
        Me.lstTotal.MultiSelect = False
        Me.lstTotal.Name = "lstTotal"
        Me.lstTotal.Size = New System.Drawing.Size(297, 116)
        Me.lstTotal.TabIndex = 196
        Me.lstTotal.View = System.Windows.Forms.View.Details
        '
        'CBase
        '
        Me.CBase.Text = "Base Imp."
        Me.CBase.Width = 72
        '
        'CIva
        '
        Me.CIva.Text = "Tipo IVA"
        Me.CIva.Width = 77
        '
        'CCuotaIVA
        '
        Me.CCuotaIVA.Text = "Cuota IVA"
        Me.CCuotaIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CCuotaIVA.Width = 70
        '
        'cTotalIVA
        '
        Me.cTotalIVA.Text = "Total"
        Me.cTotalIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalIVA.Width = 72
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.lblDescuentoEur)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.lblTotal)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.lblBaseImponible)
        Me.Panel3.Controls.Add(Me.lblCuotaIVA)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.PanelDescuento)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(785, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(231, 135)
        Me.Panel3.TabIndex = 175
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(213, 33)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(12, 15)
        Me.Label41.TabIndex = 177
        Me.Label41.Text = "€"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(3, 33)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(99, 15)
        Me.Label44.TabIndex = 176
        Me.Label44.Text = "Descuento (€):"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescuentoEur
        '
        Me.lblDescuentoEur.BackColor = System.Drawing.SystemColors.Info
        Me.lblDescuentoEur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescuentoEur.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescuentoEur.Location = New System.Drawing.Point(105, 30)
        Me.lblDescuentoEur.Name = "lblDescuentoEur"
        Me.lblDescuentoEur.Size = New System.Drawing.Size(105, 21)
        Me.lblDescuentoEur.TabIndex = 175
        Me.lblDescuentoEur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(213, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 167
        Me.Label12.Text = "€"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 105)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 15)
        Me.Label18.TabIndex = 166
        Me.Label18.Text = "Total Factura:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(105, 102)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(105, 21)
        Me.lblTotal.TabIndex = 165
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 15)
        Me.Label17.TabIndex = 164
        Me.Label17.Text = "Base Imponible:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(213, 81)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(12, 15)
        Me.Label29.TabIndex = 170
        Me.Label29.Text = "€"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseImponible
        '
        Me.lblBaseImponible.BackColor = System.Drawing.SystemColors.Info
        Me.lblBaseImponible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseImponible.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseImponible.Location = New System.Drawing.Point(105, 54)
        Me.lblBaseImponible.Name = "lblBaseImponible"
        Me.lblBaseImponible.Size = New System.Drawing.Size(105, 21)
        Me.lblBaseImponible.TabIndex = 163
        Me.lblBaseImponible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCuotaIVA
        '
        Me.lblCuotaIVA.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuotaIVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuotaIVA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCuotaIVA.Location = New System.Drawing.Point(105, 78)
        Me.lblCuotaIVA.Name = "lblCuotaIVA"
        Me.lblCuotaIVA.Size = New System.Drawing.Size(105, 21)
        Me.lblCuotaIVA.TabIndex = 169
        Me.lblCuotaIVA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 81)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 15)
        Me.Label26.TabIndex = 171
        Me.Label26.Text = "Cuota IVA:  "
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(213, 105)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 15)
        Me.Label16.TabIndex = 168
        Me.Label16.Text = "€"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelDescuento
        '
        Me.PanelDescuento.Controls.Add(Me.lblDescuento)
        Me.PanelDescuento.Controls.Add(Me.Label22)
        Me.PanelDescuento.Controls.Add(Me.Label31)
        Me.PanelDescuento.Location = New System.Drawing.Point(45, 3)
        Me.PanelDescuento.Name = "PanelDescuento"
        Me.PanelDescuento.Size = New System.Drawing.Size(186, 24)
        Me.PanelDescuento.TabIndex = 174
        Me.PanelDescuento.Visible = False
        '
        'lblDescuento
        '
        Me.lblDescuento.BackColor = System.Drawing.SystemColors.Info
        Me.lblDescuento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescuento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescuento.Location = New System.Drawing.Point(102, 3)
        Me.lblDescuento.Name = "lblDescuento"
        Me.lblDescuento.Size = New System.Drawing.Size(63, 21)
        Me.lblDescuento.TabIndex = 166
        Me.lblDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 15)
        Me.Label22.TabIndex = 164
        Me.Label22.Text = "Descuento (%):"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(168, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 15)
        Me.Label31.TabIndex = 165
        Me.Label31.Text = "%"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cTotal
        '
        Me.cTotal.Text = "Total"
        Me.cTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotal.Width = 80
        '
        'Observaciones
        '
        Me.Observaciones.Controls.Add(Me.lblObservaciones)
        Me.Observaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.Observaciones.Location = New System.Drawing.Point(0, 225)
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.Size = New System.Drawing.Size(1016, 69)
        Me.Observaciones.TabIndex = 178
        Me.Observaciones.TabStop = False
        Me.Observaciones.Text = "Observaciones"
        '
        'lblObservaciones
        '
        Me.lblObservaciones.BackColor = System.Drawing.SystemColors.Info
        Me.lblObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblObservaciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservaciones.Location = New System.Drawing.Point(6, 18)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(990, 45)
        Me.lblObservaciones.TabIndex = 113
        '
        'Barra
        '
        Me.Barra.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnImprimir})
        Me.Barra.ButtonSize = New System.Drawing.Size(24, 24)
        Me.Barra.DropDownArrows = True
        Me.Barra.ImageList = Me.Imagenes
        Me.Barra.Location = New System.Drawing.Point(0, 0)
        Me.Barra.Name = "Barra"
        Me.Barra.ShowToolTips = True
        Me.Barra.Size = New System.Drawing.Size(1016, 30)
        Me.Barra.TabIndex = 176
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cerrar la ventana (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 13
        Me.btnImprimir.ToolTipText = "Imprimir la Factura (F6)"
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 294)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1016, 305)
        Me.Tabla1.TabIndex = 179
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Conceptos de la Factura"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIndice, Me.cCantidad, Me.cConcepto, Me.cTalla, Me.cPrecioUni, Me.cDto, Me.cBaseImp, Me.cTipoIva, Me.cTotal})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 16)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(1010, 286)
        Me.Tabla.TabIndex = 72
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cIndice
        '
        Me.cIndice.Text = ">"
        Me.cIndice.Width = 40
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cantidad"
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 75
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 430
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
        Me.cPrecioUni.Width = 80
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.ckDescuento)
        Me.DirEntrega.Controls.Add(Me.lblPais)
        Me.DirEntrega.Controls.Add(Me.Label19)
        Me.DirEntrega.Controls.Add(Me.lblCP)
        Me.DirEntrega.Controls.Add(Me.lblProvincia)
        Me.DirEntrega.Controls.Add(Me.lblPoblacion)
        Me.DirEntrega.Controls.Add(Me.lblDireccion)
        Me.DirEntrega.Controls.Add(Me.lblNombre)
        Me.DirEntrega.Controls.Add(Me.lblCIF)
        Me.DirEntrega.Controls.Add(Me.lblCContabilidad)
        Me.DirEntrega.Controls.Add(Me.lblNCliente)
        Me.DirEntrega.Controls.Add(Me.Label10)
        Me.DirEntrega.Controls.Add(Me.Label7)
        Me.DirEntrega.Controls.Add(Me.Label9)
        Me.DirEntrega.Controls.Add(Me.Label8)
        Me.DirEntrega.Controls.Add(Me.Label4)
        Me.DirEntrega.Controls.Add(Me.Label2)
        Me.DirEntrega.Controls.Add(Me.Label5)
        Me.DirEntrega.Controls.Add(Me.Label6)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 108)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1016, 117)
        Me.DirEntrega.TabIndex = 177
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Datos del Cliente"
        '
        'ckDescuento
        '
        Me.ckDescuento.Enabled = False
        Me.ckDescuento.Location = New System.Drawing.Point(210, 21)
        Me.ckDescuento.Name = "ckDescuento"
        Me.ckDescuento.Size = New System.Drawing.Size(138, 15)
        Me.ckDescuento.TabIndex = 117
        Me.ckDescuento.Text = "Aplicar Descuentos"
        '
        'lblPais
        '
        Me.lblPais.BackColor = System.Drawing.SystemColors.Info
        Me.lblPais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPais.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais.Location = New System.Drawing.Point(744, 90)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(252, 21)
        Me.lblPais.TabIndex = 115
        Me.lblPais.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(690, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 15)
        Me.Label19.TabIndex = 114
        Me.Label19.Text = "Pais:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCP
        '
        Me.lblCP.BackColor = System.Drawing.SystemColors.Info
        Me.lblCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCP.Location = New System.Drawing.Point(900, 66)
        Me.lblCP.Name = "lblCP"
        Me.lblCP.Size = New System.Drawing.Size(96, 21)
        Me.lblCP.TabIndex = 113
        Me.lblCP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProvincia
        '
        Me.lblProvincia.BackColor = System.Drawing.SystemColors.Info
        Me.lblProvincia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProvincia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvincia.Location = New System.Drawing.Point(426, 90)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(252, 21)
        Me.lblProvincia.TabIndex = 112
        Me.lblProvincia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPoblacion
        '
        Me.lblPoblacion.BackColor = System.Drawing.SystemColors.Info
        Me.lblPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPoblacion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoblacion.Location = New System.Drawing.Point(81, 90)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(252, 21)
        Me.lblPoblacion.TabIndex = 111
        Me.lblPoblacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDireccion
        '
        Me.lblDireccion.BackColor = System.Drawing.SystemColors.Info
        Me.lblDireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDireccion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDireccion.Location = New System.Drawing.Point(81, 66)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(768, 21)
        Me.lblDireccion.TabIndex = 110
        Me.lblDireccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNombre
        '
        Me.lblNombre.BackColor = System.Drawing.SystemColors.Info
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.Location = New System.Drawing.Point(81, 42)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(915, 21)
        Me.lblNombre.TabIndex = 109
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCIF
        '
        Me.lblCIF.BackColor = System.Drawing.SystemColors.Info
        Me.lblCIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCIF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCIF.Location = New System.Drawing.Point(846, 18)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(150, 21)
        Me.lblCIF.TabIndex = 108
        Me.lblCIF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCContabilidad
        '
        Me.lblCContabilidad.BackColor = System.Drawing.SystemColors.Info
        Me.lblCContabilidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCContabilidad.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCContabilidad.Location = New System.Drawing.Point(552, 18)
        Me.lblCContabilidad.Name = "lblCContabilidad"
        Me.lblCContabilidad.Size = New System.Drawing.Size(150, 21)
        Me.lblCContabilidad.TabIndex = 107
        Me.lblCContabilidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNCliente
        '
        Me.lblNCliente.BackColor = System.Drawing.SystemColors.Info
        Me.lblNCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCliente.Location = New System.Drawing.Point(81, 18)
        Me.lblNCliente.Name = "lblNCliente"
        Me.lblNCliente.Size = New System.Drawing.Size(69, 21)
        Me.lblNCliente.TabIndex = 106
        Me.lblNCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(861, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 90
        Me.Label10.Text = "C.P.:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(351, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 15)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Provincia:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 15)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "Población:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(420, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 15)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Código Contabilidad:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Dirección:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "Nombre:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(798, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "C.I.F:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 15)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Nº Cliente:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lblFecha)
        Me.GroupBox1.Controls.Add(Me.lblFactura)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1016, 78)
        Me.GroupBox1.TabIndex = 180
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de la Factura"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelRectificativa)
        Me.Panel1.Controls.Add(Me.PanelRectificativa2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(398, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(615, 59)
        Me.Panel1.TabIndex = 158
        '
        'PanelRectificativa
        '
        Me.PanelRectificativa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelRectificativa.Controls.Add(Me.lblFechaRec)
        Me.PanelRectificativa.Controls.Add(Me.Label24)
        Me.PanelRectificativa.Controls.Add(Me.lblFacturaRec)
        Me.PanelRectificativa.Controls.Add(Me.Label36)
        Me.PanelRectificativa.Controls.Add(Me.lblTotalRec)
        Me.PanelRectificativa.Controls.Add(Me.Label38)
        Me.PanelRectificativa.Controls.Add(Me.Label33)
        Me.PanelRectificativa.Controls.Add(Me.lblCuotaRec)
        Me.PanelRectificativa.Controls.Add(Me.Label35)
        Me.PanelRectificativa.Controls.Add(Me.Label30)
        Me.PanelRectificativa.Controls.Add(Me.lblTipoIVARec)
        Me.PanelRectificativa.Controls.Add(Me.Label32)
        Me.PanelRectificativa.Controls.Add(Me.Label27)
        Me.PanelRectificativa.Controls.Add(Me.lblBaseRec)
        Me.PanelRectificativa.Controls.Add(Me.Label13)
        Me.PanelRectificativa.Controls.Add(Me.Label14)
        Me.PanelRectificativa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRectificativa.Location = New System.Drawing.Point(0, 0)
        Me.PanelRectificativa.Name = "PanelRectificativa"
        Me.PanelRectificativa.Size = New System.Drawing.Size(615, 59)
        Me.PanelRectificativa.TabIndex = 121
        Me.PanelRectificativa.TabStop = False
        Me.PanelRectificativa.Text = "Factura Rectificada"
        Me.PanelRectificativa.Visible = False
        '
        'lblFechaRec
        '
        Me.lblFechaRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblFechaRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFechaRec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaRec.Location = New System.Drawing.Point(99, 33)
        Me.lblFechaRec.Name = "lblFechaRec"
        Me.lblFechaRec.Size = New System.Drawing.Size(69, 21)
        Me.lblFechaRec.TabIndex = 156
        Me.lblFechaRec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(99, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 15)
        Me.Label24.TabIndex = 155
        Me.Label24.Text = "Fecha:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFacturaRec
        '
        Me.lblFacturaRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblFacturaRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFacturaRec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFacturaRec.Location = New System.Drawing.Point(6, 33)
        Me.lblFacturaRec.Name = "lblFacturaRec"
        Me.lblFacturaRec.Size = New System.Drawing.Size(87, 21)
        Me.lblFacturaRec.TabIndex = 154
        Me.lblFacturaRec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(576, 36)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(12, 15)
        Me.Label36.TabIndex = 153
        Me.Label36.Text = "€"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalRec
        '
        Me.lblTotalRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalRec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRec.Location = New System.Drawing.Point(483, 33)
        Me.lblTotalRec.Name = "lblTotalRec"
        Me.lblTotalRec.Size = New System.Drawing.Size(90, 21)
        Me.lblTotalRec.TabIndex = 151
        Me.lblTotalRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(483, 18)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(102, 15)
        Me.Label38.TabIndex = 152
        Me.Label38.Text = "Total Factura:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(465, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(12, 15)
        Me.Label33.TabIndex = 150
        Me.Label33.Text = "€"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCuotaRec
        '
        Me.lblCuotaRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuotaRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuotaRec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCuotaRec.Location = New System.Drawing.Point(372, 33)
        Me.lblCuotaRec.Name = "lblCuotaRec"
        Me.lblCuotaRec.Size = New System.Drawing.Size(90, 21)
        Me.lblCuotaRec.TabIndex = 148
        Me.lblCuotaRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(372, 18)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(102, 15)
        Me.Label35.TabIndex = 149
        Me.Label35.Text = "Cuota IVA:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(354, 36)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(12, 15)
        Me.Label30.TabIndex = 147
        Me.Label30.Text = "€"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTipoIVARec
        '
        Me.lblTipoIVARec.BackColor = System.Drawing.SystemColors.Info
        Me.lblTipoIVARec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTipoIVARec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoIVARec.Location = New System.Drawing.Point(294, 33)
        Me.lblTipoIVARec.Name = "lblTipoIVARec"
        Me.lblTipoIVARec.Size = New System.Drawing.Size(57, 21)
        Me.lblTipoIVARec.TabIndex = 145
        Me.lblTipoIVARec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(294, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 15)
        Me.Label32.TabIndex = 146
        Me.Label32.Text = "Tipo IVA:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(276, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(12, 15)
        Me.Label27.TabIndex = 143
        Me.Label27.Text = "€"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseRec
        '
        Me.lblBaseRec.BackColor = System.Drawing.SystemColors.Info
        Me.lblBaseRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseRec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseRec.Location = New System.Drawing.Point(177, 33)
        Me.lblBaseRec.Name = "lblBaseRec"
        Me.lblBaseRec.Size = New System.Drawing.Size(96, 21)
        Me.lblBaseRec.TabIndex = 141
        Me.lblBaseRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(177, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 15)
        Me.Label13.TabIndex = 142
        Me.Label13.Text = "Base Imponible:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 15)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "Nº Factura:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelRectificativa2
        '
        Me.PanelRectificativa2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelRectificativa2.Controls.Add(Me.lblFechaRec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label25)
        Me.PanelRectificativa2.Controls.Add(Me.lblFacturaRec2)
        Me.PanelRectificativa2.Controls.Add(Me.Label34)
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
        Me.PanelRectificativa2.Controls.Add(Me.Label49)
        Me.PanelRectificativa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRectificativa2.Location = New System.Drawing.Point(0, 0)
        Me.PanelRectificativa2.Name = "PanelRectificativa2"
        Me.PanelRectificativa2.Size = New System.Drawing.Size(615, 59)
        Me.PanelRectificativa2.TabIndex = 157
        Me.PanelRectificativa2.TabStop = False
        Me.PanelRectificativa2.Text = "Factura Rectificativa"
        Me.PanelRectificativa2.Visible = False
        '
        'lblFechaRec2
        '
        Me.lblFechaRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblFechaRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFechaRec2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaRec2.Location = New System.Drawing.Point(99, 33)
        Me.lblFechaRec2.Name = "lblFechaRec2"
        Me.lblFechaRec2.Size = New System.Drawing.Size(69, 21)
        Me.lblFechaRec2.TabIndex = 156
        Me.lblFechaRec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(99, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 15)
        Me.Label25.TabIndex = 155
        Me.Label25.Text = "Fecha:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFacturaRec2
        '
        Me.lblFacturaRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblFacturaRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFacturaRec2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFacturaRec2.Location = New System.Drawing.Point(6, 33)
        Me.lblFacturaRec2.Name = "lblFacturaRec2"
        Me.lblFacturaRec2.Size = New System.Drawing.Size(87, 21)
        Me.lblFacturaRec2.TabIndex = 154
        Me.lblFacturaRec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(576, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(12, 15)
        Me.Label34.TabIndex = 153
        Me.Label34.Text = "€"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalRec2
        '
        Me.lblTotalRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalRec2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRec2.Location = New System.Drawing.Point(483, 33)
        Me.lblTotalRec2.Name = "lblTotalRec2"
        Me.lblTotalRec2.Size = New System.Drawing.Size(90, 21)
        Me.lblTotalRec2.TabIndex = 151
        Me.lblTotalRec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(483, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 15)
        Me.Label39.TabIndex = 152
        Me.Label39.Text = "Total Factura:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(465, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(12, 15)
        Me.Label40.TabIndex = 150
        Me.Label40.Text = "€"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCuotaIVARec2
        '
        Me.lblCuotaIVARec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCuotaIVARec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCuotaIVARec2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCuotaIVARec2.Location = New System.Drawing.Point(372, 33)
        Me.lblCuotaIVARec2.Name = "lblCuotaIVARec2"
        Me.lblCuotaIVARec2.Size = New System.Drawing.Size(90, 21)
        Me.lblCuotaIVARec2.TabIndex = 148
        Me.lblCuotaIVARec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(372, 18)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(90, 15)
        Me.Label42.TabIndex = 149
        Me.Label42.Text = "Cuota IVA:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(354, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(12, 15)
        Me.Label43.TabIndex = 147
        Me.Label43.Text = "€"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTipoIVARec2
        '
        Me.lblTipoIVARec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblTipoIVARec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTipoIVARec2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoIVARec2.Location = New System.Drawing.Point(294, 33)
        Me.lblTipoIVARec2.Name = "lblTipoIVARec2"
        Me.lblTipoIVARec2.Size = New System.Drawing.Size(57, 21)
        Me.lblTipoIVARec2.TabIndex = 145
        Me.lblTipoIVARec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(294, 18)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(66, 15)
        Me.Label45.TabIndex = 146
        Me.Label45.Text = "Tipo IVA:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(276, 36)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(12, 15)
        Me.Label46.TabIndex = 143
        Me.Label46.Text = "€"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseRec2
        '
        Me.lblBaseRec2.BackColor = System.Drawing.SystemColors.Info
        Me.lblBaseRec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseRec2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseRec2.Location = New System.Drawing.Point(177, 33)
        Me.lblBaseRec2.Name = "lblBaseRec2"
        Me.lblBaseRec2.Size = New System.Drawing.Size(96, 21)
        Me.lblBaseRec2.TabIndex = 141
        Me.lblBaseRec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(177, 18)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(102, 15)
        Me.Label48.TabIndex = 142
        Me.Label48.Text = "Base Imponible:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 18)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(72, 15)
        Me.Label49.TabIndex = 118
        Me.Label49.Text = "Nº Factura:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFecha
        '
        Me.lblFecha.BackColor = System.Drawing.SystemColors.Info
        Me.lblFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(132, 48)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(78, 21)
        Me.lblFecha.TabIndex = 109
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFactura
        '
        Me.lblFactura.BackColor = System.Drawing.SystemColors.Info
        Me.lblFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFactura.Location = New System.Drawing.Point(12, 48)
        Me.lblFactura.Name = "lblFactura"
        Me.lblFactura.Size = New System.Drawing.Size(96, 21)
        Me.lblFactura.TabIndex = 108
        Me.lblFactura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 15)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Nº Factura:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(132, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 18)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Fecha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cBaseImp
        '
        Me.cBaseImp.Text = "Base Imp."
        Me.cBaseImp.Width = 80
        '
        'cTipoIva
        '
        Me.cTipoIva.Text = "Tipo IVA"
        Me.cTipoIva.Width = 130
        '
        'dlgVerFacturaArcDesgloseIVA
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Observaciones)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Barra)
        Me.KeyPreview = True
        Me.Name = "dlgVerFacturaArc2"
        Me.Text = "Factura Archivada"
        Me.Panel2.ResumeLayout(False)
        Me.FormaPago.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.PanelFPago.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.PanelDescuento.ResumeLayout(False)
        Me.Observaciones.ResumeLayout(False)
        Me.Tabla1.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelRectificativa.ResumeLayout(False)
        Me.PanelRectificativa2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
