Partial Class frmTicketsControl2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents cContabilizado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTotalNeto As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbOrdenar As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents OpcionFiltrar As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionNinguno As System.Windows.Forms.RadioButton
    Friend WithEvents pFiltro As System.Windows.Forms.Panel
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents pClientes As System.Windows.Forms.Panel
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents pTickets As System.Windows.Forms.Panel
    Friend WithEvents txtTicket As System.Windows.Forms.TextBox
    Friend WithEvents cNTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodVendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNomVendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbVendedores As System.Windows.Forms.ComboBox
    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnVer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnContabilizar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTerminales As System.Windows.Forms.ComboBox
    Friend WithEvents cDto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCobrado As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPendiente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotalB As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPorcentaje As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbTotalCobrado As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbTotalPendiente As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbTotalB As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTicketsControl))
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.cNTicket = New System.Windows.Forms.ColumnHeader()
        Me.cContabilizado = New System.Windows.Forms.ColumnHeader()
        Me.cCodCliente = New System.Windows.Forms.ColumnHeader()
        Me.cNomCliente = New System.Windows.Forms.ColumnHeader()
        Me.cFecha = New System.Windows.Forms.ColumnHeader()
        Me.Total = New System.Windows.Forms.ColumnHeader()
        Me.Tabla1 = New System.Windows.Forms.GroupBox()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.cCodVendedor = New System.Windows.Forms.ColumnHeader()
        Me.cNomVendedor = New System.Windows.Forms.ColumnHeader()
        Me.cDto = New System.Windows.Forms.ColumnHeader()
        Me.cCobrado = New System.Windows.Forms.ColumnHeader()
        Me.cPendiente = New System.Windows.Forms.ColumnHeader()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTotalNeto = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbTerminales = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbVendedores = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbOrdenar = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSerie = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dpDesde = New System.Windows.Forms.DateTimePicker()
        Me.DirEntrega = New System.Windows.Forms.GroupBox()
        Me.OpcionFiltrar = New System.Windows.Forms.RadioButton()
        Me.OpcionNinguno = New System.Windows.Forms.RadioButton()
        Me.pFiltro = New System.Windows.Forms.Panel()
        Me.btnFiltrar = New System.Windows.Forms.Button()
        Me.cmbFiltro = New System.Windows.Forms.ComboBox()
        Me.pTickets = New System.Windows.Forms.Panel()
        Me.txtTicket = New System.Windows.Forms.TextBox()
        Me.pClientes = New System.Windows.Forms.Panel()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.BarraTipo = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnVer = New System.Windows.Forms.ToolBarButton()
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.btnContabilizar = New System.Windows.Forms.ToolBarButton()
        Me.cTotalB = New System.Windows.Forms.ColumnHeader()
        Me.btnPorcentaje = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbTotalCobrado = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbTotalPendiente = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbTotalB = New System.Windows.Forms.Label()
        Me.Tabla1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.pFiltro.SuspendLayout()
        Me.pTickets.SuspendLayout()
        Me.pClientes.SuspendLayout()
        Me.SuspendLayout()
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'cNTicket
        '
        Me.cNTicket.Text = "Nº Ticket"
        Me.cNTicket.Width = 94
        '
        'cContabilizado
        '
        Me.cContabilizado.Text = "Contabiliz."
        '
        'cCodCliente
        '
        Me.cCodCliente.Text = "Nº Cliente"
        Me.cCodCliente.Width = 62
        '
        'cNomCliente
        '
        Me.cNomCliente.Text = "Nombre Cliente"
        Me.cNomCliente.Width = 171
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 89
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 88
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Controls.Add(Me.Panel2)
        Me.Tabla1.Controls.Add(Me.Panel1)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 99)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1002, 637)
        Me.Tabla1.TabIndex = 5
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Tickets"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cContabilizado, Me.cNTicket, Me.cCodVendedor, Me.cNomVendedor, Me.cCodCliente, Me.cNomCliente, Me.cFecha, Me.cDto, Me.Total, Me.cCobrado, Me.cPendiente, Me.cTotalB})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(3, 57)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(996, 547)
        Me.Tabla.SmallImageList = Me.Imagenes
        Me.Tabla.TabIndex = 1
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cCodVendedor
        '
        Me.cCodVendedor.Text = "Nº Vend."
        Me.cCodVendedor.Width = 57
        '
        'cNomVendedor
        '
        Me.cNomVendedor.Text = "Nombre Vendedor"
        Me.cNomVendedor.Width = 140
        '
        'cDto
        '
        Me.cDto.Text = "Dto."
        Me.cDto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDto.Width = 52
        '
        'cCobrado
        '
        Me.cCobrado.Text = "Cobrado"
        Me.cCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCobrado.Width = 88
        '
        'cPendiente
        '
        Me.cPendiente.Text = "Pendiente"
        Me.cPendiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPendiente.Width = 88
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 604)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 30)
        Me.Panel2.TabIndex = 128
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.lbTotalB)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.lbTotalPendiente)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lbTotalCobrado)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.lblTotalNeto)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(378, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(618, 30)
        Me.Panel4.TabIndex = 127
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(27, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 18)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Total Tickets:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalNeto
        '
        Me.lblTotalNeto.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalNeto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalNeto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNeto.Location = New System.Drawing.Point(105, 3)
        Me.lblTotalNeto.Name = "lblTotalNeto"
        Me.lblTotalNeto.Size = New System.Drawing.Size(78, 21)
        Me.lblTotalNeto.TabIndex = 121
        Me.lblTotalNeto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPorcentaje)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 41)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbTerminales)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cmbVendedores)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.cmbOrdenar)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.cmbSerie)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.dpHasta)
        Me.Panel3.Controls.Add(Me.dpDesde)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(96, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(900, 41)
        Me.Panel3.TabIndex = 0
        '
        'cmbTerminales
        '
        Me.cmbTerminales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminales.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbTerminales.Location = New System.Drawing.Point(204, 19)
        Me.cmbTerminales.Name = "cmbTerminales"
        Me.cmbTerminales.Size = New System.Drawing.Size(231, 21)
        Me.cmbTerminales.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(204, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Terminal:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbVendedores
        '
        Me.cmbVendedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendedores.Items.AddRange(New Object() {"<Todo>", "Tickets", "Devoluciones"})
        Me.cmbVendedores.Location = New System.Drawing.Point(441, 18)
        Me.cmbVendedores.Name = "cmbVendedores"
        Me.cmbVendedores.Size = New System.Drawing.Size(228, 21)
        Me.cmbVendedores.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(441, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 18)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "Vendedor:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbOrdenar
        '
        Me.cmbOrdenar.Items.AddRange(New Object() {"Nº Ticket", "Vendedor", "Cliente", "Fecha Ticket", "Total Ticket"})
        Me.cmbOrdenar.Location = New System.Drawing.Point(771, 18)
        Me.cmbOrdenar.Name = "cmbOrdenar"
        Me.cmbOrdenar.Size = New System.Drawing.Size(117, 21)
        Me.cmbOrdenar.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(771, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 18)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "Ordenar Por:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"<Todos>", "Tickets", "Devoluciones"})
        Me.cmbSerie.Location = New System.Drawing.Point(675, 18)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(90, 21)
        Me.cmbSerie.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(675, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 18)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Ver:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(105, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 3)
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
        Me.dpHasta.Location = New System.Drawing.Point(105, 18)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(93, 21)
        Me.dpHasta.TabIndex = 1
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(6, 18)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(93, 21)
        Me.dpDesde.TabIndex = 0
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.OpcionFiltrar)
        Me.DirEntrega.Controls.Add(Me.OpcionNinguno)
        Me.DirEntrega.Controls.Add(Me.pFiltro)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 30)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1002, 69)
        Me.DirEntrega.TabIndex = 4
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtros"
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
        Me.pFiltro.Controls.Add(Me.btnFiltrar)
        Me.pFiltro.Controls.Add(Me.cmbFiltro)
        Me.pFiltro.Controls.Add(Me.pTickets)
        Me.pFiltro.Controls.Add(Me.pClientes)
        Me.pFiltro.Location = New System.Drawing.Point(183, 18)
        Me.pFiltro.Name = "pFiltro"
        Me.pFiltro.Size = New System.Drawing.Size(819, 48)
        Me.pFiltro.TabIndex = 4
        Me.pFiltro.Visible = False
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(759, 3)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrar.TabIndex = 5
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
        Me.txtTicket.MaxLength = 8
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(153, 21)
        Me.txtTicket.TabIndex = 0
        Me.txtTicket.Text = ""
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
        Me.txtCliente.Text = ""
        '
        'BarraTipo
        '
        Me.BarraTipo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnVer, Me.btnEliminar, Me.ToolBarButton2, Me.btnContabilizar})
        Me.BarraTipo.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraTipo.DropDownArrows = True
        Me.BarraTipo.ImageList = Me.Imagenes
        Me.BarraTipo.Location = New System.Drawing.Point(0, 0)
        Me.BarraTipo.Name = "BarraTipo"
        Me.BarraTipo.ShowToolTips = True
        Me.BarraTipo.Size = New System.Drawing.Size(1002, 30)
        Me.BarraTipo.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Tickets (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnVer
        '
        Me.btnVer.ImageIndex = 15
        Me.btnVer.ToolTipText = "Ver Ticket (F2)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.ToolTipText = "Eliminar Ticket (F4)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnContabilizar
        '
        Me.btnContabilizar.ImageIndex = 23
        Me.btnContabilizar.ToolTipText = "Marcar o Desmarcar Ticket Como Contabilizado (F10)"
        '
        'cTotalB
        '
        Me.cTotalB.Text = "Total B"
        Me.cTotalB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotalB.Width = 0
        '
        'btnPorcentaje
        '
        Me.btnPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPorcentaje.Location = New System.Drawing.Point(9, 15)
        Me.btnPorcentaje.Name = "btnPorcentaje"
        Me.btnPorcentaje.Size = New System.Drawing.Size(36, 21)
        Me.btnPorcentaje.TabIndex = 1
        Me.btnPorcentaje.Text = "%B"
        Me.btnPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnPorcentaje, "Elegir porcentaje para B")
        Me.btnPorcentaje.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(189, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 18)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Total Cobr.:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalCobrado
        '
        Me.lbTotalCobrado.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotalCobrado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalCobrado.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalCobrado.Location = New System.Drawing.Point(255, 3)
        Me.lbTotalCobrado.Name = "lbTotalCobrado"
        Me.lbTotalCobrado.Size = New System.Drawing.Size(78, 21)
        Me.lbTotalCobrado.TabIndex = 125
        Me.lbTotalCobrado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(339, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 18)
        Me.Label10.TabIndex = 128
        Me.Label10.Text = "Total Pte.:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalPendiente
        '
        Me.lbTotalPendiente.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotalPendiente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalPendiente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalPendiente.Location = New System.Drawing.Point(399, 3)
        Me.lbTotalPendiente.Name = "lbTotalPendiente"
        Me.lbTotalPendiente.Size = New System.Drawing.Size(78, 21)
        Me.lbTotalPendiente.TabIndex = 127
        Me.lbTotalPendiente.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(483, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 18)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "Total B:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'lbTotalB
        '
        Me.lbTotalB.BackColor = System.Drawing.SystemColors.Info
        Me.lbTotalB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotalB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalB.Location = New System.Drawing.Point(534, 3)
        Me.lbTotalB.Name = "lbTotalB"
        Me.lbTotalB.Size = New System.Drawing.Size(78, 21)
        Me.lbTotalB.TabIndex = 129
        Me.lbTotalB.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbTotalB.Visible = False
        '
        'frmTicketsControl2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1002, 736)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.BarraTipo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTicketsControl"
        Me.ShowInTaskbar = False
        Me.Text = "Control de Tickets"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tabla1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.pFiltro.ResumeLayout(False)
        Me.pTickets.ResumeLayout(False)
        Me.pClientes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
