<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgContabilidad
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgContabilidad))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnExaminar2 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblRuta2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblFecha = New System.Windows.Forms.Label
        Me.btnExaminar = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblRuta = New System.Windows.Forms.Label
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpIngresos = New System.Windows.Forms.TabPage
        Me.TablaIngresos = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cCodigo = New System.Windows.Forms.ColumnHeader
        Me.cFecha = New System.Windows.Forms.ColumnHeader
        Me.cCliente = New System.Windows.Forms.ColumnHeader
        Me.cBaseImp = New System.Windows.Forms.ColumnHeader
        Me.cTotal = New System.Windows.Forms.ColumnHeader
        Me.gbIngresos = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbSeries = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dpDesdeIngresos = New System.Windows.Forms.DateTimePicker
        Me.dpHastaIngresos = New System.Windows.Forms.DateTimePicker
        Me.tpTickets = New System.Windows.Forms.TabPage
        Me.TablaTickets = New System.Windows.Forms.ListView
        Me.cIndiceTicket = New System.Windows.Forms.ColumnHeader
        Me.cTicket = New System.Windows.Forms.ColumnHeader
        Me.cFechaTicket = New System.Windows.Forms.ColumnHeader
        Me.cTerminal = New System.Windows.Forms.ColumnHeader
        Me.cVendedorTicket = New System.Windows.Forms.ColumnHeader
        Me.cTotalTicket = New System.Windows.Forms.ColumnHeader
        Me.gbTickets = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dpDesdeTicket = New System.Windows.Forms.DateTimePicker
        Me.dpHastaTicket = New System.Windows.Forms.DateTimePicker
        Me.tpCierres = New System.Windows.Forms.TabPage
        Me.lstCierres = New System.Windows.Forms.ListView
        Me.cContabilizado = New System.Windows.Forms.ColumnHeader
        Me.cMovimiento = New System.Windows.Forms.ColumnHeader
        Me.cFechaCierre = New System.Windows.Forms.ColumnHeader
        Me.cTerminalCierre = New System.Windows.Forms.ColumnHeader
        Me.cSerieCierre = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cVendedorCierre = New System.Windows.Forms.ColumnHeader
        Me.cTotalCierre = New System.Windows.Forms.ColumnHeader
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbTermCierres = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbCajon = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbTipoIvaCierre = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbSeriesCierres = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dpDesdeCierres = New System.Windows.Forms.DateTimePicker
        Me.dpHastaCierres = New System.Windows.Forms.DateTimePicker
        Me.tpGastos = New System.Windows.Forms.TabPage
        Me.TablaGastos = New System.Windows.Forms.ListView
        Me.cGastos = New System.Windows.Forms.ColumnHeader
        Me.cCodGasto = New System.Windows.Forms.ColumnHeader
        Me.cFechaGasto = New System.Windows.Forms.ColumnHeader
        Me.cProveedorGasto = New System.Windows.Forms.ColumnHeader
        Me.cBaseImpGasto = New System.Windows.Forms.ColumnHeader
        Me.cTotalGasto = New System.Windows.Forms.ColumnHeader
        Me.gbGastos = New System.Windows.Forms.GroupBox
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dpDesdeGastos = New System.Windows.Forms.DateTimePicker
        Me.dpHastaGastos = New System.Windows.Forms.DateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sdGuardarFichero = New System.Windows.Forms.SaveFileDialog
        Me.sdGuardarFichero2 = New System.Windows.Forms.SaveFileDialog
        Me.TimerCierre = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTickets = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpIngresos.SuspendLayout()
        Me.gbIngresos.SuspendLayout()
        Me.tpTickets.SuspendLayout()
        Me.gbTickets.SuspendLayout()
        Me.tpCierres.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tpGastos.SuspendLayout()
        Me.gbGastos.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnExaminar2)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblRuta2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblFecha)
        Me.GroupBox1.Controls.Add(Me.btnExaminar)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblRuta)
        Me.GroupBox1.Controls.Add(Me.btnCerrar)
        Me.GroupBox1.Controls.Add(Me.btnAceptar)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(889, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Condiciones de Transpaso"
        '
        'btnExaminar2
        '
        Me.btnExaminar2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExaminar2.Image = CType(resources.GetObject("btnExaminar2.Image"), System.Drawing.Image)
        Me.btnExaminar2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExaminar2.Location = New System.Drawing.Point(612, 68)
        Me.btnExaminar2.Name = "btnExaminar2"
        Me.btnExaminar2.Size = New System.Drawing.Size(24, 21)
        Me.btnExaminar2.TabIndex = 149
        Me.btnExaminar2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(11, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(174, 15)
        Me.Label14.TabIndex = 151
        Me.Label14.Text = "Ruta Archivo de Subcuentas:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRuta2
        '
        Me.lblRuta2.BackColor = System.Drawing.SystemColors.Info
        Me.lblRuta2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRuta2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuta2.Location = New System.Drawing.Point(188, 68)
        Me.lblRuta2.Name = "lblRuta2"
        Me.lblRuta2.Size = New System.Drawing.Size(423, 21)
        Me.lblRuta2.TabIndex = 150
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(32, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(153, 15)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "Fecha del Último Fichero:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFecha
        '
        Me.lblFecha.BackColor = System.Drawing.SystemColors.Info
        Me.lblFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(188, 44)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(423, 21)
        Me.lblFecha.TabIndex = 106
        '
        'btnExaminar
        '
        Me.btnExaminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExaminar.Location = New System.Drawing.Point(612, 20)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(24, 21)
        Me.btnExaminar.TabIndex = 105
        Me.btnExaminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 13)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Ruta Archivo de Asientos:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRuta
        '
        Me.lblRuta.BackColor = System.Drawing.SystemColors.Info
        Me.lblRuta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRuta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuta.Location = New System.Drawing.Point(188, 20)
        Me.lblRuta.Name = "lblRuta"
        Me.lblRuta.Size = New System.Drawing.Size(423, 21)
        Me.lblRuta.TabIndex = 103
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.Location = New System.Drawing.Point(799, 20)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(83, 51)
        Me.btnCerrar.TabIndex = 27
        Me.btnCerrar.Text = "&Cerrar"
        Me.btnCerrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(652, 20)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(141, 51)
        Me.btnAceptar.TabIndex = 26
        Me.btnAceptar.Text = "&Generar Fichero de Asientos"
        Me.btnAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpIngresos)
        Me.TabControl1.Controls.Add(Me.tpTickets)
        Me.TabControl1.Controls.Add(Me.tpCierres)
        Me.TabControl1.Controls.Add(Me.tpGastos)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 100)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(889, 508)
        Me.TabControl1.TabIndex = 1
        '
        'tpIngresos
        '
        Me.tpIngresos.Controls.Add(Me.TablaIngresos)
        Me.tpIngresos.Controls.Add(Me.gbIngresos)
        Me.tpIngresos.Location = New System.Drawing.Point(4, 22)
        Me.tpIngresos.Name = "tpIngresos"
        Me.tpIngresos.Size = New System.Drawing.Size(881, 482)
        Me.tpIngresos.TabIndex = 1
        Me.tpIngresos.Text = "Facturas Emitidas No Contabilizadas"
        '
        'TablaIngresos
        '
        Me.TablaIngresos.CheckBoxes = True
        Me.TablaIngresos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.cCodigo, Me.cFecha, Me.cCliente, Me.cBaseImp, Me.cTotal})
        Me.TablaIngresos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablaIngresos.FullRowSelect = True
        Me.TablaIngresos.GridLines = True
        Me.TablaIngresos.Location = New System.Drawing.Point(0, 48)
        Me.TablaIngresos.MultiSelect = False
        Me.TablaIngresos.Name = "TablaIngresos"
        Me.TablaIngresos.Size = New System.Drawing.Size(881, 434)
        Me.TablaIngresos.TabIndex = 143
        Me.TablaIngresos.UseCompatibleStateImageBehavior = False
        Me.TablaIngresos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ">"
        Me.ColumnHeader1.Width = 63
        '
        'cCodigo
        '
        Me.cCodigo.Text = "Nº Factura"
        Me.cCodigo.Width = 94
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 82
        '
        'cCliente
        '
        Me.cCliente.Text = "Cliente"
        Me.cCliente.Width = 408
        '
        'cBaseImp
        '
        Me.cBaseImp.Text = "Base Imp."
        Me.cBaseImp.Width = 110
        '
        'cTotal
        '
        Me.cTotal.Text = "Total"
        Me.cTotal.Width = 99
        '
        'gbIngresos
        '
        Me.gbIngresos.Controls.Add(Me.Label9)
        Me.gbIngresos.Controls.Add(Me.cmbSeries)
        Me.gbIngresos.Controls.Add(Me.Label4)
        Me.gbIngresos.Controls.Add(Me.Label5)
        Me.gbIngresos.Controls.Add(Me.dpDesdeIngresos)
        Me.gbIngresos.Controls.Add(Me.dpHastaIngresos)
        Me.gbIngresos.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbIngresos.Location = New System.Drawing.Point(0, 0)
        Me.gbIngresos.Name = "gbIngresos"
        Me.gbIngresos.Size = New System.Drawing.Size(881, 48)
        Me.gbIngresos.TabIndex = 144
        Me.gbIngresos.TabStop = False
        Me.gbIngresos.Text = "Condiciones en Cierres de Caja"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(393, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(193, 15)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "Mostrar Facturas de la serie:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbSeries
        '
        Me.cmbSeries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeries.Location = New System.Drawing.Point(588, 21)
        Me.cmbSeries.Name = "cmbSeries"
        Me.cmbSeries.Size = New System.Drawing.Size(87, 21)
        Me.cmbSeries.TabIndex = 103
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 15)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "Mostrar Periodo del"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(240, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 15)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "al"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpDesdeIngresos
        '
        Me.dpDesdeIngresos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesdeIngresos.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpDesdeIngresos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpDesdeIngresos.Location = New System.Drawing.Point(138, 21)
        Me.dpDesdeIngresos.Name = "dpDesdeIngresos"
        Me.dpDesdeIngresos.Size = New System.Drawing.Size(96, 21)
        Me.dpDesdeIngresos.TabIndex = 99
        '
        'dpHastaIngresos
        '
        Me.dpHastaIngresos.Checked = False
        Me.dpHastaIngresos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHastaIngresos.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpHastaIngresos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpHastaIngresos.Location = New System.Drawing.Point(264, 21)
        Me.dpHastaIngresos.Name = "dpHastaIngresos"
        Me.dpHastaIngresos.Size = New System.Drawing.Size(96, 21)
        Me.dpHastaIngresos.TabIndex = 100
        '
        'tpTickets
        '
        Me.tpTickets.Controls.Add(Me.TablaTickets)
        Me.tpTickets.Controls.Add(Me.gbTickets)
        Me.tpTickets.Location = New System.Drawing.Point(4, 22)
        Me.tpTickets.Name = "tpTickets"
        Me.tpTickets.Size = New System.Drawing.Size(881, 482)
        Me.tpTickets.TabIndex = 2
        Me.tpTickets.Text = "Tickets No Contabilizados"
        '
        'TablaTickets
        '
        Me.TablaTickets.CheckBoxes = True
        Me.TablaTickets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIndiceTicket, Me.cTicket, Me.cFechaTicket, Me.cTerminal, Me.cVendedorTicket, Me.cTotalTicket})
        Me.TablaTickets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablaTickets.FullRowSelect = True
        Me.TablaTickets.GridLines = True
        Me.TablaTickets.Location = New System.Drawing.Point(0, 51)
        Me.TablaTickets.MultiSelect = False
        Me.TablaTickets.Name = "TablaTickets"
        Me.TablaTickets.Size = New System.Drawing.Size(881, 431)
        Me.TablaTickets.TabIndex = 145
        Me.TablaTickets.UseCompatibleStateImageBehavior = False
        Me.TablaTickets.View = System.Windows.Forms.View.Details
        '
        'cIndiceTicket
        '
        Me.cIndiceTicket.Text = ">"
        Me.cIndiceTicket.Width = 63
        '
        'cTicket
        '
        Me.cTicket.Text = "Nº Ticket"
        Me.cTicket.Width = 123
        '
        'cFechaTicket
        '
        Me.cFechaTicket.Text = "Fecha"
        Me.cFechaTicket.Width = 132
        '
        'cTerminal
        '
        Me.cTerminal.Text = "Terminal"
        Me.cTerminal.Width = 64
        '
        'cVendedorTicket
        '
        Me.cVendedorTicket.Text = "Vendedor"
        Me.cVendedorTicket.Width = 378
        '
        'cTotalTicket
        '
        Me.cTotalTicket.Text = "Total"
        Me.cTotalTicket.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalTicket.Width = 93
        '
        'gbTickets
        '
        Me.gbTickets.Controls.Add(Me.Label7)
        Me.gbTickets.Controls.Add(Me.Label8)
        Me.gbTickets.Controls.Add(Me.dpDesdeTicket)
        Me.gbTickets.Controls.Add(Me.dpHastaTicket)
        Me.gbTickets.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbTickets.Location = New System.Drawing.Point(0, 0)
        Me.gbTickets.Name = "gbTickets"
        Me.gbTickets.Size = New System.Drawing.Size(881, 51)
        Me.gbTickets.TabIndex = 146
        Me.gbTickets.TabStop = False
        Me.gbTickets.Text = "Condiciones en Facturas Emitidas"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(9, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 15)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Mostrar Periodo del"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(240, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 15)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "al"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpDesdeTicket
        '
        Me.dpDesdeTicket.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesdeTicket.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpDesdeTicket.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpDesdeTicket.Location = New System.Drawing.Point(138, 21)
        Me.dpDesdeTicket.Name = "dpDesdeTicket"
        Me.dpDesdeTicket.Size = New System.Drawing.Size(96, 21)
        Me.dpDesdeTicket.TabIndex = 99
        '
        'dpHastaTicket
        '
        Me.dpHastaTicket.Checked = False
        Me.dpHastaTicket.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHastaTicket.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpHastaTicket.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpHastaTicket.Location = New System.Drawing.Point(264, 21)
        Me.dpHastaTicket.Name = "dpHastaTicket"
        Me.dpHastaTicket.Size = New System.Drawing.Size(96, 21)
        Me.dpHastaTicket.TabIndex = 100
        '
        'tpCierres
        '
        Me.tpCierres.Controls.Add(Me.lstCierres)
        Me.tpCierres.Controls.Add(Me.GroupBox2)
        Me.tpCierres.Location = New System.Drawing.Point(4, 22)
        Me.tpCierres.Name = "tpCierres"
        Me.tpCierres.Size = New System.Drawing.Size(881, 482)
        Me.tpCierres.TabIndex = 3
        Me.tpCierres.Text = "Cierres de Caja"
        '
        'lstCierres
        '
        Me.lstCierres.CheckBoxes = True
        Me.lstCierres.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cContabilizado, Me.cMovimiento, Me.cFechaCierre, Me.cTerminalCierre, Me.cSerieCierre, Me.ColumnHeader2, Me.cVendedorCierre, Me.cTotalCierre})
        Me.lstCierres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCierres.FullRowSelect = True
        Me.lstCierres.GridLines = True
        Me.lstCierres.Location = New System.Drawing.Point(0, 75)
        Me.lstCierres.MultiSelect = False
        Me.lstCierres.Name = "lstCierres"
        Me.lstCierres.Size = New System.Drawing.Size(881, 407)
        Me.lstCierres.SmallImageList = Me.Imagenes
        Me.lstCierres.TabIndex = 1
        Me.lstCierres.UseCompatibleStateImageBehavior = False
        Me.lstCierres.View = System.Windows.Forms.View.Details
        '
        'cContabilizado
        '
        Me.cContabilizado.Text = "Contabilizado"
        Me.cContabilizado.Width = 97
        '
        'cMovimiento
        '
        Me.cMovimiento.Text = "Nº Movimiento"
        Me.cMovimiento.Width = 109
        '
        'cFechaCierre
        '
        Me.cFechaCierre.Text = "Fecha"
        Me.cFechaCierre.Width = 138
        '
        'cTerminalCierre
        '
        Me.cTerminalCierre.Text = "Terminal"
        Me.cTerminalCierre.Width = 64
        '
        'cSerieCierre
        '
        Me.cSerieCierre.Text = "Serie"
        Me.cSerieCierre.Width = 46
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Cajon"
        Me.ColumnHeader2.Width = 50
        '
        'cVendedorCierre
        '
        Me.cVendedorCierre.Text = "Vendedor"
        Me.cVendedorCierre.Width = 250
        '
        'cTotalCierre
        '
        Me.cTotalCierre.Text = "Total"
        Me.cTotalCierre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalCierre.Width = 99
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
        Me.Imagenes.Images.SetKeyName(18, "")
        Me.Imagenes.Images.SetKeyName(19, "")
        Me.Imagenes.Images.SetKeyName(20, "")
        Me.Imagenes.Images.SetKeyName(21, "")
        Me.Imagenes.Images.SetKeyName(22, "")
        Me.Imagenes.Images.SetKeyName(23, "")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbTermCierres)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.cmbCajon)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.cmbTipoIvaCierre)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbSeriesCierres)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.dpDesdeCierres)
        Me.GroupBox2.Controls.Add(Me.dpHastaCierres)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(881, 75)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Condiciones en Cierres de Caja"
        '
        'cmbTermCierres
        '
        Me.cmbTermCierres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTermCierres.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbTermCierres.Location = New System.Drawing.Point(138, 48)
        Me.cmbTermCierres.Name = "cmbTermCierres"
        Me.cmbTermCierres.Size = New System.Drawing.Size(318, 21)
        Me.cmbTermCierres.TabIndex = 136
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(73, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 18)
        Me.Label18.TabIndex = 137
        Me.Label18.Text = "Terminal:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(597, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(141, 15)
        Me.Label17.TabIndex = 113
        Me.Label17.Text = "Cierre del Cajón:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCajon
        '
        Me.cmbCajon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCajon.Items.AddRange(New Object() {"T", "R"})
        Me.cmbCajon.Location = New System.Drawing.Point(741, 21)
        Me.cmbCajon.Name = "cmbCajon"
        Me.cmbCajon.Size = New System.Drawing.Size(45, 21)
        Me.cmbCajon.TabIndex = 112
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(501, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 15)
        Me.Label15.TabIndex = 110
        Me.Label15.Text = "Tipo de Iva:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbTipoIvaCierre
        '
        Me.cmbTipoIvaCierre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoIvaCierre.Items.AddRange(New Object() {"No Contabilizados", "Contabilizados", "<Todos>"})
        Me.cmbTipoIvaCierre.Location = New System.Drawing.Point(582, 48)
        Me.cmbTipoIvaCierre.Name = "cmbTipoIvaCierre"
        Me.cmbTipoIvaCierre.Size = New System.Drawing.Size(204, 21)
        Me.cmbTipoIvaCierre.TabIndex = 109
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(366, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 15)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Ver Cierres de la serie:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbSeriesCierres
        '
        Me.cmbSeriesCierres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeriesCierres.Items.AddRange(New Object() {"T", "R"})
        Me.cmbSeriesCierres.Location = New System.Drawing.Point(519, 21)
        Me.cmbSeriesCierres.Name = "cmbSeriesCierres"
        Me.cmbSeriesCierres.Size = New System.Drawing.Size(39, 21)
        Me.cmbSeriesCierres.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(9, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 15)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "Mostrar Periodo del"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(240, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 15)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "al"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpDesdeCierres
        '
        Me.dpDesdeCierres.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesdeCierres.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpDesdeCierres.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpDesdeCierres.Location = New System.Drawing.Point(138, 21)
        Me.dpDesdeCierres.Name = "dpDesdeCierres"
        Me.dpDesdeCierres.Size = New System.Drawing.Size(96, 21)
        Me.dpDesdeCierres.TabIndex = 0
        '
        'dpHastaCierres
        '
        Me.dpHastaCierres.Checked = False
        Me.dpHastaCierres.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHastaCierres.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpHastaCierres.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpHastaCierres.Location = New System.Drawing.Point(264, 21)
        Me.dpHastaCierres.Name = "dpHastaCierres"
        Me.dpHastaCierres.Size = New System.Drawing.Size(96, 21)
        Me.dpHastaCierres.TabIndex = 1
        '
        'tpGastos
        '
        Me.tpGastos.Controls.Add(Me.TablaGastos)
        Me.tpGastos.Controls.Add(Me.gbGastos)
        Me.tpGastos.Location = New System.Drawing.Point(4, 22)
        Me.tpGastos.Name = "tpGastos"
        Me.tpGastos.Size = New System.Drawing.Size(881, 482)
        Me.tpGastos.TabIndex = 0
        Me.tpGastos.Text = "Facturas de Proveedor No Contabilizadas"
        '
        'TablaGastos
        '
        Me.TablaGastos.CheckBoxes = True
        Me.TablaGastos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cGastos, Me.cCodGasto, Me.cFechaGasto, Me.cProveedorGasto, Me.cBaseImpGasto, Me.cTotalGasto})
        Me.TablaGastos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablaGastos.FullRowSelect = True
        Me.TablaGastos.GridLines = True
        Me.TablaGastos.Location = New System.Drawing.Point(0, 51)
        Me.TablaGastos.MultiSelect = False
        Me.TablaGastos.Name = "TablaGastos"
        Me.TablaGastos.Size = New System.Drawing.Size(881, 431)
        Me.TablaGastos.TabIndex = 144
        Me.TablaGastos.UseCompatibleStateImageBehavior = False
        Me.TablaGastos.View = System.Windows.Forms.View.Details
        '
        'cGastos
        '
        Me.cGastos.Text = ">"
        Me.cGastos.Width = 45
        '
        'cCodGasto
        '
        Me.cCodGasto.Text = "Codigo"
        Me.cCodGasto.Width = 85
        '
        'cFechaGasto
        '
        Me.cFechaGasto.Text = "Fecha Gasto"
        Me.cFechaGasto.Width = 85
        '
        'cProveedorGasto
        '
        Me.cProveedorGasto.Text = "Proveedor"
        Me.cProveedorGasto.Width = 463
        '
        'cBaseImpGasto
        '
        Me.cBaseImpGasto.Text = "Base Imp."
        Me.cBaseImpGasto.Width = 93
        '
        'cTotalGasto
        '
        Me.cTotalGasto.Text = "Total"
        Me.cTotalGasto.Width = 85
        '
        'gbGastos
        '
        Me.gbGastos.Controls.Add(Me.cmbSerie)
        Me.gbGastos.Controls.Add(Me.Label16)
        Me.gbGastos.Controls.Add(Me.Label2)
        Me.gbGastos.Controls.Add(Me.Label1)
        Me.gbGastos.Controls.Add(Me.dpDesdeGastos)
        Me.gbGastos.Controls.Add(Me.dpHastaGastos)
        Me.gbGastos.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbGastos.Location = New System.Drawing.Point(0, 0)
        Me.gbGastos.Name = "gbGastos"
        Me.gbGastos.Size = New System.Drawing.Size(881, 51)
        Me.gbGastos.TabIndex = 145
        Me.gbGastos.TabStop = False
        Me.gbGastos.Text = "Condiciones en Facturas de Proveedores"
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.ItemHeight = 13
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(498, 21)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(48, 21)
        Me.cmbSerie.TabIndex = 131
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(447, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 15)
        Me.Label16.TabIndex = 132
        Me.Label16.Text = "Serie:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 15)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Mostrar Periodo del"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 15)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "al"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpDesdeGastos
        '
        Me.dpDesdeGastos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesdeGastos.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpDesdeGastos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpDesdeGastos.Location = New System.Drawing.Point(138, 21)
        Me.dpDesdeGastos.Name = "dpDesdeGastos"
        Me.dpDesdeGastos.Size = New System.Drawing.Size(96, 21)
        Me.dpDesdeGastos.TabIndex = 95
        '
        'dpHastaGastos
        '
        Me.dpHastaGastos.Checked = False
        Me.dpHastaGastos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHastaGastos.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dpHastaGastos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpHastaGastos.Location = New System.Drawing.Point(264, 21)
        Me.dpHastaGastos.Name = "dpHastaGastos"
        Me.dpHastaGastos.Size = New System.Drawing.Size(96, 21)
        Me.dpHastaGastos.TabIndex = 96
        '
        'sdGuardarFichero
        '
        Me.sdGuardarFichero.DefaultExt = "txt"
        Me.sdGuardarFichero.FileName = "Contab.txt"
        Me.sdGuardarFichero.Filter = "Archivos de Texto|*.txt"
        Me.sdGuardarFichero.Title = "Indicar la Ruta del Fichero a Generar"
        '
        'sdGuardarFichero2
        '
        Me.sdGuardarFichero2.DefaultExt = "txt"
        Me.sdGuardarFichero2.FileName = "Cuentas.txt"
        Me.sdGuardarFichero2.Filter = "Archivos de Texto|*.txt"
        Me.sdGuardarFichero2.Title = "Indicar la Ruta del Fichero a Generar"
        '
        'TimerCierre
        '
        Me.TimerCierre.Interval = 300
        '
        'TimerTickets
        '
        Me.TimerTickets.Interval = 300
        '
        'dlgContabilidad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(889, 608)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgContabilidad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transpasos a Contabilidad"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpIngresos.ResumeLayout(False)
        Me.gbIngresos.ResumeLayout(False)
        Me.tpTickets.ResumeLayout(False)
        Me.gbTickets.ResumeLayout(False)
        Me.tpCierres.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tpGastos.ResumeLayout(False)
        Me.gbGastos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpGastos As System.Windows.Forms.TabPage
    Friend WithEvents tpIngresos As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBaseImp As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TablaGastos As System.Windows.Forms.ListView
    Friend WithEvents cGastos As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodGasto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBaseImpGasto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotalGasto As System.Windows.Forms.ColumnHeader
    Friend WithEvents TablaIngresos As System.Windows.Forms.ListView
    Friend WithEvents dpDesdeGastos As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHastaGastos As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesdeIngresos As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHastaIngresos As System.Windows.Forms.DateTimePicker
    Friend WithEvents cFechaGasto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cProveedorGasto As System.Windows.Forms.ColumnHeader
    Friend WithEvents gbGastos As System.Windows.Forms.GroupBox
    Friend WithEvents gbIngresos As System.Windows.Forms.GroupBox
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblRuta As System.Windows.Forms.Label
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tpTickets As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dpDesdeTicket As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHastaTicket As System.Windows.Forms.DateTimePicker
    Friend WithEvents cIndiceTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFechaTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cVendedorTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotalTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTerminal As System.Windows.Forms.ColumnHeader
    Friend WithEvents TablaTickets As System.Windows.Forms.ListView
    Friend WithEvents gbTickets As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbSeries As System.Windows.Forms.ComboBox
    Friend WithEvents tpCierres As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbSeriesCierres As System.Windows.Forms.ComboBox
    Friend WithEvents dpDesdeCierres As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHastaCierres As System.Windows.Forms.DateTimePicker
    Friend WithEvents lstCierres As System.Windows.Forms.ListView
    Friend WithEvents cContabilizado As System.Windows.Forms.ColumnHeader
    Friend WithEvents cMovimiento As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFechaCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTerminalCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cVendedorCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotalCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cSerieCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoIvaCierre As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents sdGuardarFichero As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnExaminar2 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblRuta2 As System.Windows.Forms.Label
    Friend WithEvents sdGuardarFichero2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbCajon As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTermCierres As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TimerCierre As System.Windows.Forms.Timer
    Friend WithEvents TimerTickets As System.Windows.Forms.Timer
End Class
