<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturasArchivadas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents BarraFacturar As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnVer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDevolver As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumFact As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents NomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents BaseImp As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents Rectific As System.Windows.Forms.ColumnHeader
    Friend WithEvents Rectificada As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckFactura As System.Windows.Forms.CheckBox
    Friend WithEvents ckCliente As System.Windows.Forms.CheckBox
    Friend WithEvents pFacturas As System.Windows.Forms.Panel
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents pClientes As System.Windows.Forms.Panel
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFacturasArchivadas))
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.BarraFacturar = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnVer = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnDevolver = New System.Windows.Forms.ToolBarButton
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.Indice = New System.Windows.Forms.ColumnHeader
        Me.NumFact = New System.Windows.Forms.ColumnHeader
        Me.NumCliente = New System.Windows.Forms.ColumnHeader
        Me.NomCliente = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.BaseImp = New System.Windows.Forms.ColumnHeader
        Me.Total = New System.Windows.Forms.ColumnHeader
        Me.Rectific = New System.Windows.Forms.ColumnHeader
        Me.Rectificada = New System.Windows.Forms.ColumnHeader
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.ckFactura = New System.Windows.Forms.CheckBox
        Me.ckCliente = New System.Windows.Forms.CheckBox
        Me.pFacturas = New System.Windows.Forms.Panel
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.pClientes = New System.Windows.Forms.Panel
        Me.btnBuscarCliente = New System.Windows.Forms.Button
        Me.lblCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.btnFiltrar = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Tabla1.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.pFacturas.SuspendLayout()
        Me.pClientes.SuspendLayout()
        Me.SuspendLayout()
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'BarraFacturar
        '
        Me.BarraFacturar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnVer, Me.ToolBarButton2, Me.btnDevolver})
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
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Facturas Archivadas (ESC)"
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
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnDevolver
        '
        Me.btnDevolver.ImageIndex = 21
        Me.btnDevolver.ToolTipText = "Devolver Factura a la Pantalla de facturación (F3)"
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 114)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1016, 620)
        Me.Tabla1.TabIndex = 2
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Facturas"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.NumFact, Me.NumCliente, Me.NomCliente, Me.Fecha, Me.BaseImp, Me.Total, Me.Rectific, Me.Rectificada})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 17)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(1010, 600)
        Me.Tabla.TabIndex = 2
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Indice
        '
        Me.Indice.Text = ">"
        Me.Indice.Width = 50
        '
        'NumFact
        '
        Me.NumFact.Text = "Nº Factura"
        Me.NumFact.Width = 87
        '
        'NumCliente
        '
        Me.NumCliente.Text = "Nº Cliente"
        Me.NumCliente.Width = 75
        '
        'NomCliente
        '
        Me.NomCliente.Text = "Nombre Cliente"
        Me.NomCliente.Width = 297
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 75
        '
        'BaseImp
        '
        Me.BaseImp.Text = "Base Imponible"
        Me.BaseImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseImp.Width = 112
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 104
        '
        'Rectific
        '
        Me.Rectific.Text = "Rectificativa"
        Me.Rectific.Width = 83
        '
        'Rectificada
        '
        Me.Rectificada.Text = "Rectificada"
        Me.Rectificada.Width = 84
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"Nº Factura", "Cliente", "Fecha Factura"})
        Me.cmbSerie.Location = New System.Drawing.Point(843, 54)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(99, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(693, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 18)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Ver Facturas de la serie:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.ckFactura)
        Me.DirEntrega.Controls.Add(Me.ckCliente)
        Me.DirEntrega.Controls.Add(Me.pFacturas)
        Me.DirEntrega.Controls.Add(Me.pClientes)
        Me.DirEntrega.Controls.Add(Me.btnFiltrar)
        Me.DirEntrega.Controls.Add(Me.Label4)
        Me.DirEntrega.Controls.Add(Me.Label3)
        Me.DirEntrega.Controls.Add(Me.dpHasta)
        Me.DirEntrega.Controls.Add(Me.dpDesde)
        Me.DirEntrega.Controls.Add(Me.cmbSerie)
        Me.DirEntrega.Controls.Add(Me.Label6)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 30)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1016, 84)
        Me.DirEntrega.TabIndex = 1
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtrar Facturas"
        '
        'ckFactura
        '
        Me.ckFactura.Location = New System.Drawing.Point(15, 57)
        Me.ckFactura.Name = "ckFactura"
        Me.ckFactura.Size = New System.Drawing.Size(108, 18)
        Me.ckFactura.TabIndex = 132
        Me.ckFactura.Text = "Filtrar &Factura"
        '
        'ckCliente
        '
        Me.ckCliente.Location = New System.Drawing.Point(15, 27)
        Me.ckCliente.Name = "ckCliente"
        Me.ckCliente.Size = New System.Drawing.Size(108, 18)
        Me.ckCliente.TabIndex = 130
        Me.ckCliente.Text = "Filtrar &Cliente"
        '
        'pFacturas
        '
        Me.pFacturas.Controls.Add(Me.txtFactura)
        Me.pFacturas.Location = New System.Drawing.Point(120, 48)
        Me.pFacturas.Name = "pFacturas"
        Me.pFacturas.Size = New System.Drawing.Size(222, 30)
        Me.pFacturas.TabIndex = 133
        Me.pFacturas.Visible = False
        '
        'txtFactura
        '
        Me.txtFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(6, 6)
        Me.txtFactura.MaxLength = 10
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(138, 21)
        Me.txtFactura.TabIndex = 0
        Me.txtFactura.Text = ""
        '
        'pClientes
        '
        Me.pClientes.Controls.Add(Me.btnBuscarCliente)
        Me.pClientes.Controls.Add(Me.lblCliente)
        Me.pClientes.Controls.Add(Me.txtCliente)
        Me.pClientes.Location = New System.Drawing.Point(120, 21)
        Me.pClientes.Name = "pClientes"
        Me.pClientes.Size = New System.Drawing.Size(597, 27)
        Me.pClientes.TabIndex = 131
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
        Me.lblCliente.Size = New System.Drawing.Size(471, 21)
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
        'btnFiltrar
        '
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(948, 21)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrar.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnFiltrar, "Filtrar Facturas")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(843, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(741, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Desde:"
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(843, 27)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(99, 21)
        Me.dpHasta.TabIndex = 3
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(741, 27)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(99, 21)
        Me.dpDesde.TabIndex = 2
        '
        'frmFacturasArchivadas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.BarraFacturar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmFacturasArchivadas"
        Me.Text = "Facturas Archivadas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tabla1.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.pFacturas.ResumeLayout(False)
        Me.pClientes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
