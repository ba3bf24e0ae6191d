Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTicketsControl))
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.cNTicket = New System.Windows.Forms.ColumnHeader
        Me.cContabilizado = New System.Windows.Forms.ColumnHeader
        Me.cCodCliente = New System.Windows.Forms.ColumnHeader
        Me.cNomCliente = New System.Windows.Forms.ColumnHeader
        Me.cFecha = New System.Windows.Forms.ColumnHeader
        Me.Total = New System.Windows.Forms.ColumnHeader
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cCodVendedor = New System.Windows.Forms.ColumnHeader
        Me.cNomVendedor = New System.Windows.Forms.ColumnHeader
        Me.cDescuento = New System.Windows.Forms.ColumnHeader
        Me.cCobrado = New System.Windows.Forms.ColumnHeader
        Me.cPendiente = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTotalNeto = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmbTerminales = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbVendedores = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.btnFiltrar = New System.Windows.Forms.Button
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.OpcionFiltrar = New System.Windows.Forms.RadioButton
        Me.OpcionNinguno = New System.Windows.Forms.RadioButton
        Me.pFiltro = New System.Windows.Forms.Panel
        Me.cmbFiltro = New System.Windows.Forms.ComboBox
        Me.pTickets = New System.Windows.Forms.Panel
        Me.txtTicket = New System.Windows.Forms.TextBox
        Me.pClientes = New System.Windows.Forms.Panel
        Me.btnBuscarCliente = New System.Windows.Forms.Button
        Me.lblCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.BarraTipo = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnVer = New System.Windows.Forms.ToolBarButton
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnContabilizar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpTickets = New System.Windows.Forms.TabPage
        Me.tpCierres = New System.Windows.Forms.TabPage
        Me.lstCierres = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cMovimiento = New System.Windows.Forms.ColumnHeader
        Me.cFechaCierre = New System.Windows.Forms.ColumnHeader
        Me.cTerminalCierre = New System.Windows.Forms.ColumnHeader
        Me.cCajonCierre = New System.Windows.Forms.ColumnHeader
        Me.cSerieCierre = New System.Windows.Forms.ColumnHeader
        Me.cVendedorCierre = New System.Windows.Forms.ColumnHeader
        Me.cNumCierre = New System.Windows.Forms.ColumnHeader
        Me.cTotalCierre = New System.Windows.Forms.ColumnHeader
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbCajon = New System.Windows.Forms.ComboBox
        Me.btnFiltrarCierres = New System.Windows.Forms.Button
        Me.cmbTermCierres = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbSeriesCierres = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dpDesdeCierres = New System.Windows.Forms.DateTimePicker
        Me.dpHastaCierres = New System.Windows.Forms.DateTimePicker
        Me.tpEntSal = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lbSaldo = New System.Windows.Forms.Label
        Me.lbTotSal = New System.Windows.Forms.Label
        Me.lbTotEnt = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstEntSal = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.c3Tipo = New System.Windows.Forms.ColumnHeader
        Me.c3Concepto = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.cCodCajon = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtConcepto = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.btnFiltrarMovimientos = New System.Windows.Forms.Button
        Me.cmbTermEntSal = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbVendEntSal = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbSerieEntSal = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.dpDesdeEntSal = New System.Windows.Forms.DateTimePicker
        Me.dpHastaEntSal = New System.Windows.Forms.DateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lbTotalCob = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lbTotalPend = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lbTotalDesc = New System.Windows.Forms.Label
        Me.cTotalDesc = New System.Windows.Forms.ColumnHeader
        Me.Tabla1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.pFiltro.SuspendLayout()
        Me.pTickets.SuspendLayout()
        Me.pClientes.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpTickets.SuspendLayout()
        Me.tpCierres.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tpEntSal.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        'cNTicket
        '
        Me.cNTicket.Text = "Nº Ticket"
        Me.cNTicket.Width = 110
        '
        'cContabilizado
        '
        Me.cContabilizado.Text = "Contab."
        Me.cContabilizado.Width = 62
        '
        'cCodCliente
        '
        Me.cCodCliente.Text = "Nº Cliente"
        Me.cCodCliente.Width = 74
        '
        'cNomCliente
        '
        Me.cNomCliente.Text = "Nombre Cliente"
        Me.cNomCliente.Width = 131
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 129
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 80
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Controls.Add(Me.Panel2)
        Me.Tabla1.Controls.Add(Me.Panel1)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 66)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1112, 616)
        Me.Tabla1.TabIndex = 1
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Tickets"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cContabilizado, Me.cNTicket, Me.cCodVendedor, Me.cNomVendedor, Me.cCodCliente, Me.cNomCliente, Me.cFecha, Me.cDescuento, Me.Total, Me.cTotalDesc, Me.cCobrado, Me.cPendiente})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 63)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(1106, 520)
        Me.Tabla.SmallImageList = Me.Imagenes
        Me.Tabla.TabIndex = 1
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cCodVendedor
        '
        Me.cCodVendedor.Text = "Nº Vend."
        Me.cCodVendedor.Width = 66
        '
        'cNomVendedor
        '
        Me.cNomVendedor.Text = "Nombre Vendedor"
        Me.cNomVendedor.Width = 137
        '
        'cDescuento
        '
        Me.cDescuento.Text = "Desc."
        Me.cDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDescuento.Width = 50
        '
        'cCobrado
        '
        Me.cCobrado.Text = "Cobrado"
        Me.cCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCobrado.Width = 71
        '
        'cPendiente
        '
        Me.cPendiente.Text = "Pendiente"
        Me.cPendiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPendiente.Width = 72
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 583)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1106, 30)
        Me.Panel2.TabIndex = 128
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.lbTotalDesc)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.lbTotalPend)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.lbTotalCob)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lblTotalNeto)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(231, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(875, 30)
        Me.Panel4.TabIndex = 127
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 18)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Total Tickets:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(201, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 15)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "€"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalNeto
        '
        Me.lblTotalNeto.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalNeto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalNeto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNeto.Location = New System.Drawing.Point(102, 6)
        Me.lblTotalNeto.Name = "lblTotalNeto"
        Me.lblTotalNeto.Size = New System.Drawing.Size(99, 21)
        Me.lblTotalNeto.TabIndex = 121
        Me.lblTotalNeto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1106, 46)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbTerminales)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cmbVendedores)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.cmbSerie)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.dpHasta)
        Me.Panel3.Controls.Add(Me.dpDesde)
        Me.Panel3.Controls.Add(Me.btnFiltrar)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(216, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(890, 46)
        Me.Panel3.TabIndex = 0
        '
        'cmbTerminales
        '
        Me.cmbTerminales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminales.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbTerminales.Location = New System.Drawing.Point(210, 19)
        Me.cmbTerminales.Name = "cmbTerminales"
        Me.cmbTerminales.Size = New System.Drawing.Size(231, 21)
        Me.cmbTerminales.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(210, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 18)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Terminal:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbVendedores
        '
        Me.cmbVendedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendedores.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbVendedores.Location = New System.Drawing.Point(447, 18)
        Me.cmbVendedores.Name = "cmbVendedores"
        Me.cmbVendedores.Size = New System.Drawing.Size(228, 21)
        Me.cmbVendedores.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(450, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 18)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "Vendedor:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"<Todos>", "Serie T", "Devoluciones", "Serie R"})
        Me.cmbSerie.Location = New System.Drawing.Point(681, 18)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(63, 21)
        Me.cmbSerie.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(681, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 18)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Serie:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(111, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Desde:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(111, 18)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(93, 21)
        Me.dpHasta.TabIndex = 1
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(12, 18)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(93, 21)
        Me.dpDesde.TabIndex = 0
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(798, 3)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrar.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnFiltrar, "Refrescar Tabla")
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.OpcionFiltrar)
        Me.DirEntrega.Controls.Add(Me.OpcionNinguno)
        Me.DirEntrega.Controls.Add(Me.pFiltro)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 0)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1112, 66)
        Me.DirEntrega.TabIndex = 0
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtros Tickets"
        '
        'OpcionFiltrar
        '
        Me.OpcionFiltrar.Location = New System.Drawing.Point(105, 36)
        Me.OpcionFiltrar.Name = "OpcionFiltrar"
        Me.OpcionFiltrar.Size = New System.Drawing.Size(78, 18)
        Me.OpcionFiltrar.TabIndex = 3
        Me.OpcionFiltrar.Text = "Filtrar Por"
        '
        'OpcionNinguno
        '
        Me.OpcionNinguno.Checked = True
        Me.OpcionNinguno.Location = New System.Drawing.Point(9, 36)
        Me.OpcionNinguno.Name = "OpcionNinguno"
        Me.OpcionNinguno.Size = New System.Drawing.Size(72, 18)
        Me.OpcionNinguno.TabIndex = 2
        Me.OpcionNinguno.TabStop = True
        Me.OpcionNinguno.Text = "Ninguno"
        '
        'pFiltro
        '
        Me.pFiltro.Controls.Add(Me.cmbFiltro)
        Me.pFiltro.Controls.Add(Me.pTickets)
        Me.pFiltro.Controls.Add(Me.pClientes)
        Me.pFiltro.Location = New System.Drawing.Point(183, 18)
        Me.pFiltro.Name = "pFiltro"
        Me.pFiltro.Size = New System.Drawing.Size(819, 45)
        Me.pFiltro.TabIndex = 4
        Me.pFiltro.Visible = False
        '
        'cmbFiltro
        '
        Me.cmbFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFiltro.Items.AddRange(New Object() {"Cliente", "Nº Ticket"})
        Me.cmbFiltro.Location = New System.Drawing.Point(9, 15)
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(129, 21)
        Me.cmbFiltro.TabIndex = 0
        '
        'pTickets
        '
        Me.pTickets.Controls.Add(Me.txtTicket)
        Me.pTickets.Location = New System.Drawing.Point(135, 6)
        Me.pTickets.Name = "pTickets"
        Me.pTickets.Size = New System.Drawing.Size(407, 36)
        Me.pTickets.TabIndex = 2
        '
        'txtTicket
        '
        Me.txtTicket.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTicket.Location = New System.Drawing.Point(3, 8)
        Me.txtTicket.MaxLength = 13
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(153, 21)
        Me.txtTicket.TabIndex = 0
        '
        'pClientes
        '
        Me.pClientes.Controls.Add(Me.btnBuscarCliente)
        Me.pClientes.Controls.Add(Me.lblCliente)
        Me.pClientes.Controls.Add(Me.txtCliente)
        Me.pClientes.Location = New System.Drawing.Point(135, 6)
        Me.pClientes.Name = "pClientes"
        Me.pClientes.Size = New System.Drawing.Size(410, 36)
        Me.pClientes.TabIndex = 1
        Me.pClientes.Visible = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.ImageIndex = 3
        Me.btnBuscarCliente.ImageList = Me.Imagenes
        Me.btnBuscarCliente.Location = New System.Drawing.Point(84, 9)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscarCliente.TabIndex = 1
        '
        'lblCliente
        '
        Me.lblCliente.BackColor = System.Drawing.SystemColors.Info
        Me.lblCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Location = New System.Drawing.Point(114, 9)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(291, 21)
        Me.lblCliente.TabIndex = 120
        Me.lblCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCliente
        '
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(3, 8)
        Me.txtCliente.MaxLength = 5
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(78, 21)
        Me.txtCliente.TabIndex = 0
        '
        'BarraTipo
        '
        Me.BarraTipo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnVer, Me.btnEliminar, Me.ToolBarButton2, Me.btnContabilizar, Me.ToolBarButton3, Me.btnImprimir})
        Me.BarraTipo.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraTipo.DropDownArrows = True
        Me.BarraTipo.ImageList = Me.Imagenes
        Me.BarraTipo.Location = New System.Drawing.Point(0, 0)
        Me.BarraTipo.Name = "BarraTipo"
        Me.BarraTipo.ShowToolTips = True
        Me.BarraTipo.Size = New System.Drawing.Size(1120, 28)
        Me.BarraTipo.TabIndex = 0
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
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Tickets y Cierres (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnVer
        '
        Me.btnVer.ImageIndex = 15
        Me.btnVer.Name = "btnVer"
        Me.btnVer.ToolTipText = "Ver Ticket (F2)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.ToolTipText = "Eliminar (F4)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnContabilizar
        '
        Me.btnContabilizar.ImageIndex = 23
        Me.btnContabilizar.Name = "btnContabilizar"
        Me.btnContabilizar.ToolTipText = "Marcar o Desmarcar Como Contabilizado (F10)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 12
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.ToolTipText = "Imprimirl Lista (F11)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpTickets)
        Me.TabControl1.Controls.Add(Me.tpCierres)
        Me.TabControl1.Controls.Add(Me.tpEntSal)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1120, 708)
        Me.TabControl1.TabIndex = 1
        '
        'tpTickets
        '
        Me.tpTickets.Controls.Add(Me.Tabla1)
        Me.tpTickets.Controls.Add(Me.DirEntrega)
        Me.tpTickets.Location = New System.Drawing.Point(4, 22)
        Me.tpTickets.Name = "tpTickets"
        Me.tpTickets.Size = New System.Drawing.Size(1112, 682)
        Me.tpTickets.TabIndex = 0
        Me.tpTickets.Text = "Tabla de Tickets"
        '
        'tpCierres
        '
        Me.tpCierres.Controls.Add(Me.lstCierres)
        Me.tpCierres.Controls.Add(Me.GroupBox2)
        Me.tpCierres.Location = New System.Drawing.Point(4, 22)
        Me.tpCierres.Name = "tpCierres"
        Me.tpCierres.Size = New System.Drawing.Size(1022, 682)
        Me.tpCierres.TabIndex = 1
        Me.tpCierres.Text = "Tabla de Cierres de Caja"
        '
        'lstCierres
        '
        Me.lstCierres.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.cMovimiento, Me.cFechaCierre, Me.cTerminalCierre, Me.cCajonCierre, Me.cSerieCierre, Me.cVendedorCierre, Me.cNumCierre, Me.cTotalCierre})
        Me.lstCierres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCierres.FullRowSelect = True
        Me.lstCierres.GridLines = True
        Me.lstCierres.Location = New System.Drawing.Point(0, 66)
        Me.lstCierres.Name = "lstCierres"
        Me.lstCierres.Size = New System.Drawing.Size(1022, 616)
        Me.lstCierres.SmallImageList = Me.Imagenes
        Me.lstCierres.TabIndex = 1
        Me.lstCierres.UseCompatibleStateImageBehavior = False
        Me.lstCierres.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Contabilizado"
        Me.ColumnHeader1.Width = 97
        '
        'cMovimiento
        '
        Me.cMovimiento.Text = "Nº Movimiento"
        Me.cMovimiento.Width = 109
        '
        'cFechaCierre
        '
        Me.cFechaCierre.Text = "Fecha"
        Me.cFechaCierre.Width = 159
        '
        'cTerminalCierre
        '
        Me.cTerminalCierre.Text = "Terminal"
        Me.cTerminalCierre.Width = 64
        '
        'cCajonCierre
        '
        Me.cCajonCierre.Text = "Cajón"
        '
        'cSerieCierre
        '
        Me.cSerieCierre.Text = "Serie"
        Me.cSerieCierre.Width = 46
        '
        'cVendedorCierre
        '
        Me.cVendedorCierre.Text = "Vendedor"
        Me.cVendedorCierre.Width = 285
        '
        'cNumCierre
        '
        Me.cNumCierre.Text = "Nº Cierre"
        Me.cNumCierre.Width = 77
        '
        'cTotalCierre
        '
        Me.cTotalCierre.Text = "Total"
        Me.cTotalCierre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalCierre.Width = 99
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbCajon)
        Me.GroupBox2.Controls.Add(Me.btnFiltrarCierres)
        Me.GroupBox2.Controls.Add(Me.cmbTermCierres)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbSeriesCierres)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.dpDesdeCierres)
        Me.GroupBox2.Controls.Add(Me.dpHastaCierres)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1022, 66)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tabla de Cierres de Caja"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(600, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 15)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Cierre del Cajón:"
        '
        'cmbCajon
        '
        Me.cmbCajon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCajon.Items.AddRange(New Object() {"T", "R"})
        Me.cmbCajon.Location = New System.Drawing.Point(600, 36)
        Me.cmbCajon.Name = "cmbCajon"
        Me.cmbCajon.Size = New System.Drawing.Size(45, 21)
        Me.cmbCajon.TabIndex = 137
        '
        'btnFiltrarCierres
        '
        Me.btnFiltrarCierres.Image = CType(resources.GetObject("btnFiltrarCierres.Image"), System.Drawing.Image)
        Me.btnFiltrarCierres.Location = New System.Drawing.Point(942, 18)
        Me.btnFiltrarCierres.Name = "btnFiltrarCierres"
        Me.btnFiltrarCierres.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrarCierres.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.btnFiltrarCierres, "Refrescar Tabla")
        '
        'cmbTermCierres
        '
        Me.cmbTermCierres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTermCierres.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbTermCierres.Location = New System.Drawing.Point(225, 36)
        Me.cmbTermCierres.Name = "cmbTermCierres"
        Me.cmbTermCierres.Size = New System.Drawing.Size(324, 21)
        Me.cmbTermCierres.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(225, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 18)
        Me.Label9.TabIndex = 135
        Me.Label9.Text = "Terminal:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(552, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 15)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Serie:"
        '
        'cmbSeriesCierres
        '
        Me.cmbSeriesCierres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeriesCierres.Items.AddRange(New Object() {"T", "R"})
        Me.cmbSeriesCierres.Location = New System.Drawing.Point(552, 36)
        Me.cmbSeriesCierres.Name = "cmbSeriesCierres"
        Me.cmbSeriesCierres.Size = New System.Drawing.Size(45, 21)
        Me.cmbSeriesCierres.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 15)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "Desde:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(117, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "Hasta:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpDesdeCierres
        '
        Me.dpDesdeCierres.Checked = False
        Me.dpDesdeCierres.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesdeCierres.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpDesdeCierres.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpDesdeCierres.Location = New System.Drawing.Point(15, 36)
        Me.dpDesdeCierres.Name = "dpDesdeCierres"
        Me.dpDesdeCierres.Size = New System.Drawing.Size(96, 21)
        Me.dpDesdeCierres.TabIndex = 0
        '
        'dpHastaCierres
        '
        Me.dpHastaCierres.Checked = False
        Me.dpHastaCierres.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHastaCierres.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpHastaCierres.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpHastaCierres.Location = New System.Drawing.Point(120, 36)
        Me.dpHastaCierres.Name = "dpHastaCierres"
        Me.dpHastaCierres.Size = New System.Drawing.Size(96, 21)
        Me.dpHastaCierres.TabIndex = 1
        '
        'tpEntSal
        '
        Me.tpEntSal.Controls.Add(Me.Panel5)
        Me.tpEntSal.Controls.Add(Me.lstEntSal)
        Me.tpEntSal.Controls.Add(Me.GroupBox1)
        Me.tpEntSal.Location = New System.Drawing.Point(4, 22)
        Me.tpEntSal.Name = "tpEntSal"
        Me.tpEntSal.Size = New System.Drawing.Size(1022, 682)
        Me.tpEntSal.TabIndex = 2
        Me.tpEntSal.Text = "Entradas y Salidas de Caja"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lbSaldo)
        Me.Panel5.Controls.Add(Me.lbTotSal)
        Me.Panel5.Controls.Add(Me.lbTotEnt)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 598)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1022, 84)
        Me.Panel5.TabIndex = 4
        '
        'lbSaldo
        '
        Me.lbSaldo.BackColor = System.Drawing.SystemColors.Info
        Me.lbSaldo.Location = New System.Drawing.Point(780, 57)
        Me.lbSaldo.Name = "lbSaldo"
        Me.lbSaldo.Size = New System.Drawing.Size(93, 18)
        Me.lbSaldo.TabIndex = 5
        Me.lbSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTotSal
        '
        Me.lbTotSal.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotSal.Location = New System.Drawing.Point(780, 30)
        Me.lbTotSal.Name = "lbTotSal"
        Me.lbTotSal.Size = New System.Drawing.Size(93, 18)
        Me.lbTotSal.TabIndex = 4
        Me.lbTotSal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTotEnt
        '
        Me.lbTotEnt.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotEnt.Location = New System.Drawing.Point(780, 9)
        Me.lbTotEnt.Name = "lbTotEnt"
        Me.lbTotEnt.Size = New System.Drawing.Size(93, 18)
        Me.lbTotEnt.TabIndex = 3
        Me.lbTotEnt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(684, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 18)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Saldo Total:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(684, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(93, 18)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Total Salidas:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(684, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 18)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Total Entradas:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstEntSal
        '
        Me.lstEntSal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.c3Tipo, Me.c3Concepto, Me.ColumnHeader4, Me.ColumnHeader5, Me.cCodCajon, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstEntSal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstEntSal.FullRowSelect = True
        Me.lstEntSal.GridLines = True
        Me.lstEntSal.Location = New System.Drawing.Point(0, 66)
        Me.lstEntSal.Name = "lstEntSal"
        Me.lstEntSal.Size = New System.Drawing.Size(1022, 616)
        Me.lstEntSal.SmallImageList = Me.Imagenes
        Me.lstEntSal.TabIndex = 3
        Me.lstEntSal.UseCompatibleStateImageBehavior = False
        Me.lstEntSal.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ">"
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Nº Movim."
        Me.ColumnHeader3.Width = 80
        '
        'c3Tipo
        '
        Me.c3Tipo.Text = "Tipo"
        Me.c3Tipo.Width = 68
        '
        'c3Concepto
        '
        Me.c3Concepto.Text = "Concepto"
        Me.c3Concepto.Width = 235
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Fecha"
        Me.ColumnHeader4.Width = 134
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Terminal"
        Me.ColumnHeader5.Width = 70
        '
        'cCodCajon
        '
        Me.cCodCajon.Text = "Cajón"
        Me.cCodCajon.Width = 54
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Serie"
        Me.ColumnHeader6.Width = 48
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Vendedor"
        Me.ColumnHeader7.Width = 172
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Total"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 76
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtConcepto)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.btnFiltrarMovimientos)
        Me.GroupBox1.Controls.Add(Me.cmbTermEntSal)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cmbVendEntSal)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.cmbSerieEntSal)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.dpDesdeEntSal)
        Me.GroupBox1.Controls.Add(Me.dpHastaEntSal)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1022, 66)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tabla de Entradas y salidas de Caja"
        '
        'txtConcepto
        '
        Me.txtConcepto.Location = New System.Drawing.Point(675, 36)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(201, 21)
        Me.txtConcepto.TabIndex = 140
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(675, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 18)
        Me.Label21.TabIndex = 139
        Me.Label21.Text = "Concepto:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFiltrarMovimientos
        '
        Me.btnFiltrarMovimientos.Image = CType(resources.GetObject("btnFiltrarMovimientos.Image"), System.Drawing.Image)
        Me.btnFiltrarMovimientos.Location = New System.Drawing.Point(963, 18)
        Me.btnFiltrarMovimientos.Name = "btnFiltrarMovimientos"
        Me.btnFiltrarMovimientos.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrarMovimientos.TabIndex = 137
        Me.ToolTip1.SetToolTip(Me.btnFiltrarMovimientos, "Refrescar Tabla")
        '
        'cmbTermEntSal
        '
        Me.cmbTermEntSal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTermEntSal.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbTermEntSal.Location = New System.Drawing.Point(219, 36)
        Me.cmbTermEntSal.Name = "cmbTermEntSal"
        Me.cmbTermEntSal.Size = New System.Drawing.Size(210, 21)
        Me.cmbTermEntSal.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(219, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 18)
        Me.Label14.TabIndex = 135
        Me.Label14.Text = "Terminal:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbVendEntSal
        '
        Me.cmbVendEntSal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendEntSal.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbVendEntSal.Location = New System.Drawing.Point(432, 36)
        Me.cmbVendEntSal.Name = "cmbVendEntSal"
        Me.cmbVendEntSal.Size = New System.Drawing.Size(237, 21)
        Me.cmbVendEntSal.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(435, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 18)
        Me.Label15.TabIndex = 134
        Me.Label15.Text = "Vendedor:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(888, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 15)
        Me.Label16.TabIndex = 106
        Me.Label16.Text = "Serie:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSerieEntSal
        '
        Me.cmbSerieEntSal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerieEntSal.Items.AddRange(New Object() {"T", "R"})
        Me.cmbSerieEntSal.Location = New System.Drawing.Point(885, 36)
        Me.cmbSerieEntSal.Name = "cmbSerieEntSal"
        Me.cmbSerieEntSal.Size = New System.Drawing.Size(72, 21)
        Me.cmbSerieEntSal.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 15)
        Me.Label17.TabIndex = 102
        Me.Label17.Text = "Desde:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(117, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 15)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Hasta:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpDesdeEntSal
        '
        Me.dpDesdeEntSal.Checked = False
        Me.dpDesdeEntSal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesdeEntSal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpDesdeEntSal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpDesdeEntSal.Location = New System.Drawing.Point(15, 36)
        Me.dpDesdeEntSal.Name = "dpDesdeEntSal"
        Me.dpDesdeEntSal.Size = New System.Drawing.Size(96, 21)
        Me.dpDesdeEntSal.TabIndex = 0
        '
        'dpHastaEntSal
        '
        Me.dpHastaEntSal.Checked = False
        Me.dpHastaEntSal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHastaEntSal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpHastaEntSal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dpHastaEntSal.Location = New System.Drawing.Point(120, 36)
        Me.dpHastaEntSal.Name = "dpHastaEntSal"
        Me.dpHastaEntSal.Size = New System.Drawing.Size(96, 21)
        Me.dpHastaEntSal.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(440, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 18)
        Me.Label22.TabIndex = 128
        Me.Label22.Text = "Total Cobrado:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(638, 7)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(12, 15)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "€"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalCob
        '
        Me.lbTotalCob.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotalCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalCob.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalCob.Location = New System.Drawing.Point(539, 5)
        Me.lbTotalCob.Name = "lbTotalCob"
        Me.lbTotalCob.Size = New System.Drawing.Size(99, 21)
        Me.lbTotalCob.TabIndex = 127
        Me.lbTotalCob.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(656, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 18)
        Me.Label25.TabIndex = 131
        Me.Label25.Text = "Total Pendiente:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(861, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(12, 15)
        Me.Label26.TabIndex = 132
        Me.Label26.Text = "€"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalPend
        '
        Me.lbTotalPend.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotalPend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalPend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalPend.Location = New System.Drawing.Point(762, 5)
        Me.lbTotalPend.Name = "lbTotalPend"
        Me.lbTotalPend.Size = New System.Drawing.Size(99, 21)
        Me.lbTotalPend.TabIndex = 130
        Me.lbTotalPend.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(213, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(105, 18)
        Me.Label28.TabIndex = 134
        Me.Label28.Text = "Con descuento:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(423, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(12, 15)
        Me.Label29.TabIndex = 135
        Me.Label29.Text = "€"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalDesc
        '
        Me.lbTotalDesc.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotalDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalDesc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalDesc.Location = New System.Drawing.Point(324, 6)
        Me.lbTotalDesc.Name = "lbTotalDesc"
        Me.lbTotalDesc.Size = New System.Drawing.Size(99, 21)
        Me.lbTotalDesc.TabIndex = 133
        Me.lbTotalDesc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cTotalDesc
        '
        Me.cTotalDesc.Text = "T. Desc."
        Me.cTotalDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalDesc.Width = 80
        '
        'frmTicketsControl
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1120, 736)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BarraTipo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTicketsControl"
        Me.ShowInTaskbar = False
        Me.Text = "Control de Tickets y Cierres de Caja"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tabla1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.pFiltro.ResumeLayout(False)
        Me.pTickets.ResumeLayout(False)
        Me.pTickets.PerformLayout()
        Me.pClientes.ResumeLayout(False)
        Me.pClientes.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpTickets.ResumeLayout(False)
        Me.tpCierres.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tpEntSal.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
