<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturar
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

    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents pFacturas As System.Windows.Forms.Panel
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents pClientes As System.Windows.Forms.Panel
    Friend WithEvents BarraFacturar As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNueva As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumFact As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents NomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents BaseImp As System.Windows.Forms.ColumnHeader
    Friend WithEvents Rectific As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Rectificada As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSeries As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnArchivadas As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnArchivar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnVencimientos As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCambioNum As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnVer As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTotalNeto As System.Windows.Forms.Label
    Friend WithEvents lblTotalBruto As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cContabilizado As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnContabilizar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ckCliente As System.Windows.Forms.CheckBox
    Friend WithEvents ckFactura As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cCobrada As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCobrado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPendiente As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents miVerFactura As System.Windows.Forms.MenuItem
    Friend WithEvents miVerVencimientos As System.Windows.Forms.MenuItem
    Friend WithEvents miEliminarFactura As System.Windows.Forms.MenuItem
    Friend WithEvents miContabilizar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFactura As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents miNumFactura As System.Windows.Forms.MenuItem
    Friend WithEvents NotificationWindow1 As VbPowerPack.NotificationWindow
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFacturar))
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cContabilizado = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.NumFact = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.NumCliente = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.NomCliente = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Fecha = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.BaseImp = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Total = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Rectific = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Rectificada = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cCobrada = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cCobrado = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblPendiente = New System.Windows.Forms.Label
        Me.lblTotalBruto = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTotalNeto = New System.Windows.Forms.Label
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.ckFactura = New System.Windows.Forms.CheckBox
        Me.ckCliente = New System.Windows.Forms.CheckBox
        Me.pFacturas = New System.Windows.Forms.Panel
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.pClientes = New System.Windows.Forms.Panel
        Me.btnBuscarCliente = New System.Windows.Forms.Button
        Me.lblCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.BarraFacturar = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnVer = New System.Windows.Forms.ToolBarButton
        Me.btnNueva = New System.Windows.Forms.ToolBarButton
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton
        Me.btnCambioNum = New System.Windows.Forms.ToolBarButton
        Me.btnVencimientos = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnArchivar = New System.Windows.Forms.ToolBarButton
        Me.btnArchivadas = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnSeries = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.btnContabilizar = New System.Windows.Forms.ToolBarButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuFactura = New System.Windows.Forms.ContextMenu
        Me.miVerFactura = New System.Windows.Forms.MenuItem
        Me.miVerVencimientos = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.miEliminarFactura = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.miContabilizar = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.miNumFactura = New System.Windows.Forms.MenuItem
        Me.NotificationWindow1 = New VbPowerPack.NotificationWindow(Me.components)
        Me.Tabla1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.pFacturas.SuspendLayout()
        Me.pClientes.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Controls.Add(Me.Panel2)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 135)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1016, 599)
        Me.Tabla1.TabIndex = 2
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Facturas"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cContabilizado, Me.NumFact, Me.NumCliente, Me.NomCliente, Me.Fecha, Me.BaseImp, Me.Total, Me.Rectific, Me.Rectificada, Me.cCobrada, Me.cCobrado})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 17)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(1010, 549)
        Me.Tabla.SmallImageList = Me.Imagenes
        Me.Tabla.TabIndex = 1
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cContabilizado
        '
        Me.cContabilizado.Text = "Contab."
        Me.cContabilizado.Width = 64
        '
        'NumFact
        '
        Me.NumFact.Text = "Nº Factura"
        Me.NumFact.Width = 87
        '
        'NumCliente
        '
        Me.NumCliente.Text = "Nº Cliente"
        Me.NumCliente.Width = 77
        '
        'NomCliente
        '
        Me.NomCliente.Text = "Nombre Cliente"
        Me.NomCliente.Width = 221
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 72
        '
        'BaseImp
        '
        Me.BaseImp.Text = "Base Imp."
        Me.BaseImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseImp.Width = 79
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 79
        '
        'Rectific
        '
        Me.Rectific.Text = "Rectificativa"
        Me.Rectific.Width = 85
        '
        'Rectificada
        '
        Me.Rectificada.Text = "Rectificada"
        Me.Rectificada.Width = 87
        '
        'cCobrada
        '
        Me.cCobrada.Text = "Cobrada"
        Me.cCobrada.Width = 66
        '
        'cCobrado
        '
        Me.cCobrado.Text = "Cobrado"
        Me.cCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCobrado.Width = 67
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 566)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1010, 30)
        Me.Panel2.TabIndex = 128
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.lblPendiente)
        Me.Panel4.Controls.Add(Me.lblTotalBruto)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lblTotalNeto)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(317, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(693, 30)
        Me.Panel4.TabIndex = 127
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(468, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 18)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Pend. de Cobro:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(672, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 15)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "€"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPendiente
        '
        Me.lblPendiente.BackColor = System.Drawing.SystemColors.Info
        Me.lblPendiente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPendiente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendiente.Location = New System.Drawing.Point(576, 3)
        Me.lblPendiente.Name = "lblPendiente"
        Me.lblPendiente.Size = New System.Drawing.Size(96, 21)
        Me.lblPendiente.TabIndex = 127
        Me.lblPendiente.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalBruto
        '
        Me.lblTotalBruto.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalBruto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalBruto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBruto.Location = New System.Drawing.Point(135, 3)
        Me.lblTotalBruto.Name = "lblTotalBruto"
        Me.lblTotalBruto.Size = New System.Drawing.Size(99, 21)
        Me.lblTotalBruto.TabIndex = 122
        Me.lblTotalBruto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Total Base Imp.:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(252, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 18)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Total IVA Inc.:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(234, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 125
        Me.Label12.Text = "€"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(447, 6)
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
        Me.lblTotalNeto.Location = New System.Drawing.Point(348, 3)
        Me.lblTotalNeto.Name = "lblTotalNeto"
        Me.lblTotalNeto.Size = New System.Drawing.Size(99, 21)
        Me.lblTotalNeto.TabIndex = 121
        Me.lblTotalNeto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"Nº Factura", "Cliente", "Fecha Factura"})
        Me.cmbSerie.Location = New System.Drawing.Point(600, 78)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(90, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(447, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 15)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Ver Facturas de la serie:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.ckFactura)
        Me.DirEntrega.Controls.Add(Me.ckCliente)
        Me.DirEntrega.Controls.Add(Me.pFacturas)
        Me.DirEntrega.Controls.Add(Me.Label4)
        Me.DirEntrega.Controls.Add(Me.Label3)
        Me.DirEntrega.Controls.Add(Me.dpHasta)
        Me.DirEntrega.Controls.Add(Me.dpDesde)
        Me.DirEntrega.Controls.Add(Me.pClientes)
        Me.DirEntrega.Controls.Add(Me.cmbSerie)
        Me.DirEntrega.Controls.Add(Me.Label5)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 30)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1016, 105)
        Me.DirEntrega.TabIndex = 1
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtros"
        '
        'ckFactura
        '
        Me.ckFactura.Location = New System.Drawing.Point(36, 54)
        Me.ckFactura.Name = "ckFactura"
        Me.ckFactura.Size = New System.Drawing.Size(108, 18)
        Me.ckFactura.TabIndex = 2
        Me.ckFactura.Text = "Filtrar &Factura"
        '
        'ckCliente
        '
        Me.ckCliente.Location = New System.Drawing.Point(36, 24)
        Me.ckCliente.Name = "ckCliente"
        Me.ckCliente.Size = New System.Drawing.Size(108, 18)
        Me.ckCliente.TabIndex = 0
        Me.ckCliente.Text = "Filtrar &Cliente"
        '
        'pFacturas
        '
        Me.pFacturas.Controls.Add(Me.txtFactura)
        Me.pFacturas.Location = New System.Drawing.Point(147, 45)
        Me.pFacturas.Name = "pFacturas"
        Me.pFacturas.Size = New System.Drawing.Size(186, 30)
        Me.pFacturas.TabIndex = 3
        Me.pFacturas.Visible = False
        '
        'txtFactura
        '
        Me.txtFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(6, 6)
        Me.txtFactura.MaxLength = 10
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(114, 21)
        Me.txtFactura.TabIndex = 0
        Me.txtFactura.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(261, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Ver Facturas Desde:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(309, 78)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(99, 21)
        Me.dpHasta.TabIndex = 5
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(153, 78)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(99, 21)
        Me.dpDesde.TabIndex = 4
        '
        'pClientes
        '
        Me.pClientes.Controls.Add(Me.btnBuscarCliente)
        Me.pClientes.Controls.Add(Me.lblCliente)
        Me.pClientes.Controls.Add(Me.txtCliente)
        Me.pClientes.Location = New System.Drawing.Point(147, 18)
        Me.pClientes.Name = "pClientes"
        Me.pClientes.Size = New System.Drawing.Size(552, 27)
        Me.pClientes.TabIndex = 1
        Me.pClientes.Visible = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.ImageIndex = 3
        Me.btnBuscarCliente.ImageList = Me.Imagenes
        Me.btnBuscarCliente.Location = New System.Drawing.Point(87, 3)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscarCliente.TabIndex = 1
        '
        'lblCliente
        '
        Me.lblCliente.BackColor = System.Drawing.SystemColors.Info
        Me.lblCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Location = New System.Drawing.Point(117, 3)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(432, 21)
        Me.lblCliente.TabIndex = 120
        Me.lblCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCliente
        '
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(6, 3)
        Me.txtCliente.MaxLength = 5
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(78, 21)
        Me.txtCliente.TabIndex = 0
        Me.txtCliente.Text = ""
        '
        'BarraFacturar
        '
        Me.BarraFacturar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnVer, Me.btnNueva, Me.btnEliminar, Me.btnCambioNum, Me.btnVencimientos, Me.ToolBarButton2, Me.btnArchivar, Me.btnArchivadas, Me.ToolBarButton3, Me.btnSeries, Me.ToolBarButton5, Me.btnContabilizar})
        Me.BarraFacturar.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraFacturar.DropDownArrows = True
        Me.BarraFacturar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarraFacturar.ImageList = Me.Imagenes
        Me.BarraFacturar.Location = New System.Drawing.Point(0, 0)
        Me.BarraFacturar.Name = "BarraFacturar"
        Me.BarraFacturar.ShowToolTips = True
        Me.BarraFacturar.Size = New System.Drawing.Size(1016, 30)
        Me.BarraFacturar.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Facturación (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnVer
        '
        Me.btnVer.ImageIndex = 15
        Me.btnVer.ToolTipText = "Ver Factura (F2)"
        '
        'btnNueva
        '
        Me.btnNueva.ImageIndex = 4
        Me.btnNueva.ToolTipText = "Nueva Factura (F3)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.ToolTipText = "Eliminar Factura (F4)"
        '
        'btnCambioNum
        '
        Me.btnCambioNum.ImageIndex = 16
        Me.btnCambioNum.ToolTipText = "Cambio Nº de factura y de fecha (F6)"
        '
        'btnVencimientos
        '
        Me.btnVencimientos.ImageIndex = 19
        Me.btnVencimientos.ToolTipText = "Vencimentos de Facturas (F10)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnArchivar
        '
        Me.btnArchivar.ImageIndex = 17
        Me.btnArchivar.ToolTipText = "Archiva la factura seleccionada (F7)"
        '
        'btnArchivadas
        '
        Me.btnArchivadas.ImageIndex = 18
        Me.btnArchivadas.ToolTipText = "Abre la ventana de facturas archivadas (F8)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnSeries
        '
        Me.btnSeries.ImageIndex = 20
        Me.btnSeries.ToolTipText = "Abre el dialogo de configuración de las Series de facturación (F9)"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnContabilizar
        '
        Me.btnContabilizar.ImageIndex = 23
        Me.btnContabilizar.ToolTipText = "Marcar o Desmarcar la Factura Como Contabilizada (F11)"
        '
        'MenuFactura
        '
        Me.MenuFactura.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miVerFactura, Me.miVerVencimientos, Me.MenuItem5, Me.miEliminarFactura, Me.MenuItem6, Me.miContabilizar, Me.MenuItem1, Me.miNumFactura})
        '
        'miVerFactura
        '
        Me.miVerFactura.DefaultItem = True
        Me.miVerFactura.Index = 0
        Me.miVerFactura.Text = "Ver Factura"
        '
        'miVerVencimientos
        '
        Me.miVerVencimientos.Index = 1
        Me.miVerVencimientos.Text = "Ver Vencimientos"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "-"
        '
        'miEliminarFactura
        '
        Me.miEliminarFactura.Index = 3
        Me.miEliminarFactura.Text = "Eliminar Factura"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "-"
        '
        'miContabilizar
        '
        Me.miContabilizar.Index = 5
        Me.miContabilizar.Text = "Marcar/Desmarcar Contabilizada"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 6
        Me.MenuItem1.Text = "-"
        '
        'miNumFactura
        '
        Me.miNumFactura.Index = 7
        Me.miNumFactura.Text = "Cambio Número y Fecha de Factura"
        '
        'NotificationWindow1
        '
        Me.NotificationWindow1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.trnsparent_background, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.NotificationWindow1.CloseButton = True
        Me.NotificationWindow1.DefaultText = Nothing
        Me.NotificationWindow1.DefaultTimeout = 5000
        Me.NotificationWindow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotificationWindow1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NotificationWindow1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NotificationWindow1.ShowStyle = VbPowerPack.NotificationShowStyle.AllAtOnce
        Me.NotificationWindow1.TextIsHyperLink = True
        '
        'frmFacturar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.BarraFacturar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmFacturar"
        Me.ShowInTaskbar = False
        Me.Text = "Facturación"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tabla1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.pFacturas.ResumeLayout(False)
        Me.pClientes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
