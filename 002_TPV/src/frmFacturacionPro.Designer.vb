Partial Public Class frmFacturacionPro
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
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumFact As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents NomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents BaseImp As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents pFacturas As System.Windows.Forms.Panel
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents btnNueva As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraFacturar As System.Windows.Forms.ToolBar
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents pProveedores As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnContabilizar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ckFactura As System.Windows.Forms.CheckBox
    Friend WithEvents ckCliente As System.Windows.Forms.CheckBox
    Friend WithEvents cPagada As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPagado As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnVencimientos As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPendiente As System.Windows.Forms.Label
    Friend WithEvents lblTotalBruto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTotalNeto As System.Windows.Forms.Label
    Friend WithEvents MenuFactura As System.Windows.Forms.ContextMenu
    Friend WithEvents miVerFactura As System.Windows.Forms.MenuItem
    Friend WithEvents miVerVencimientos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents miEliminarFactura As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents miContabilizar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents NotificationWindow1 As VbPowerPack.NotificationWindow
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturacionPro))
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.Indice = New System.Windows.Forms.ColumnHeader
        Me.NumFact = New System.Windows.Forms.ColumnHeader
        Me.NumCliente = New System.Windows.Forms.ColumnHeader
        Me.NomCliente = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.BaseImp = New System.Windows.Forms.ColumnHeader
        Me.Total = New System.Windows.Forms.ColumnHeader
        Me.cPagada = New System.Windows.Forms.ColumnHeader
        Me.cPagado = New System.Windows.Forms.ColumnHeader
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.ckFactura = New System.Windows.Forms.CheckBox
        Me.ckCliente = New System.Windows.Forms.CheckBox
        Me.pProveedores = New System.Windows.Forms.Panel
        Me.btnBuscarProveedor = New System.Windows.Forms.Button
        Me.lblProveedor = New System.Windows.Forms.Label
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.pFacturas = New System.Windows.Forms.Panel
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.btnNueva = New System.Windows.Forms.ToolBarButton
        Me.BarraFacturar = New System.Windows.Forms.ToolBar
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnVencimientos = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.btnContabilizar = New System.Windows.Forms.ToolBarButton
        Me.Panel1 = New System.Windows.Forms.Panel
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
        Me.MenuFactura = New System.Windows.Forms.ContextMenu
        Me.miVerFactura = New System.Windows.Forms.MenuItem
        Me.miVerVencimientos = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.miEliminarFactura = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.miContabilizar = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.NotificationWindow1 = New VbPowerPack.NotificationWindow(Me.components)
        Me.Tabla1.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.pProveedores.SuspendLayout()
        Me.pFacturas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.ToolTipText = "Eliminar Factura (F5)"
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 142)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1016, 562)
        Me.Tabla1.TabIndex = 5
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Facturas de Proveedor"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.NumFact, Me.NumCliente, Me.NomCliente, Me.Fecha, Me.BaseImp, Me.Total, Me.cPagada, Me.cPagado})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(3, 17)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(1010, 542)
        Me.Tabla.SmallImageList = Me.Imagenes
        Me.Tabla.TabIndex = 2
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Indice
        '
        Me.Indice.Text = "Contabilizada"
        Me.Indice.Width = 96
        '
        'NumFact
        '
        Me.NumFact.Text = "Nº Factura"
        Me.NumFact.Width = 98
        '
        'NumCliente
        '
        Me.NumCliente.Text = "Nº Proveedor"
        Me.NumCliente.Width = 94
        '
        'NomCliente
        '
        Me.NomCliente.Text = "Nombre Proveedor"
        Me.NomCliente.Width = 287
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 82
        '
        'BaseImp
        '
        Me.BaseImp.Text = "Base Imp."
        Me.BaseImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseImp.Width = 98
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 85
        '
        'cPagada
        '
        Me.cPagada.Text = "Pagada"
        '
        'cPagado
        '
        Me.cPagado.Text = "Pagado"
        Me.cPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPagado.Width = 76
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
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(306, 84)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(87, 21)
        Me.dpHasta.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(258, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(147, 84)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(93, 21)
        Me.dpDesde.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(60, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Fecha Desde:"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.ckFactura)
        Me.DirEntrega.Controls.Add(Me.ckCliente)
        Me.DirEntrega.Controls.Add(Me.pProveedores)
        Me.DirEntrega.Controls.Add(Me.pFacturas)
        Me.DirEntrega.Controls.Add(Me.dpHasta)
        Me.DirEntrega.Controls.Add(Me.Label4)
        Me.DirEntrega.Controls.Add(Me.dpDesde)
        Me.DirEntrega.Controls.Add(Me.Label3)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 28)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1016, 114)
        Me.DirEntrega.TabIndex = 4
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtros"
        '
        'ckFactura
        '
        Me.ckFactura.Location = New System.Drawing.Point(15, 54)
        Me.ckFactura.Name = "ckFactura"
        Me.ckFactura.Size = New System.Drawing.Size(108, 18)
        Me.ckFactura.TabIndex = 4
        Me.ckFactura.Text = "Filtrar &Factura"
        '
        'ckCliente
        '
        Me.ckCliente.Location = New System.Drawing.Point(15, 24)
        Me.ckCliente.Name = "ckCliente"
        Me.ckCliente.Size = New System.Drawing.Size(123, 18)
        Me.ckCliente.TabIndex = 3
        Me.ckCliente.Text = "Filtrar &Proveedor"
        '
        'pProveedores
        '
        Me.pProveedores.Controls.Add(Me.btnBuscarProveedor)
        Me.pProveedores.Controls.Add(Me.lblProveedor)
        Me.pProveedores.Controls.Add(Me.txtProveedor)
        Me.pProveedores.Location = New System.Drawing.Point(144, 18)
        Me.pProveedores.Name = "pProveedores"
        Me.pProveedores.Size = New System.Drawing.Size(612, 27)
        Me.pProveedores.TabIndex = 1
        Me.pProveedores.Visible = False
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.ImageIndex = 3
        Me.btnBuscarProveedor.ImageList = Me.Imagenes
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(84, 3)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscarProveedor.TabIndex = 1
        '
        'lblProveedor
        '
        Me.lblProveedor.BackColor = System.Drawing.SystemColors.Info
        Me.lblProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProveedor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProveedor.Location = New System.Drawing.Point(114, 3)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(492, 21)
        Me.lblProveedor.TabIndex = 120
        Me.lblProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProveedor
        '
        Me.txtProveedor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProveedor.Location = New System.Drawing.Point(3, 3)
        Me.txtProveedor.MaxLength = 5
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(78, 21)
        Me.txtProveedor.TabIndex = 0
        '
        'pFacturas
        '
        Me.pFacturas.Controls.Add(Me.cmbSerie)
        Me.pFacturas.Controls.Add(Me.txtFactura)
        Me.pFacturas.Location = New System.Drawing.Point(144, 45)
        Me.pFacturas.Name = "pFacturas"
        Me.pFacturas.Size = New System.Drawing.Size(174, 33)
        Me.pFacturas.TabIndex = 2
        Me.pFacturas.Visible = False
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.ItemHeight = 13
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(3, 6)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(42, 21)
        Me.cmbSerie.TabIndex = 127
        '
        'txtFactura
        '
        Me.txtFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(48, 6)
        Me.txtFactura.MaxLength = 8
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(108, 21)
        Me.txtFactura.TabIndex = 0
        '
        'btnNueva
        '
        Me.btnNueva.ImageIndex = 4
        Me.btnNueva.Name = "btnNueva"
        Me.btnNueva.ToolTipText = "Nueva Factura (F2)"
        '
        'BarraFacturar
        '
        Me.BarraFacturar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNueva, Me.ToolBarButton2, Me.btnEliminar, Me.ToolBarButton3, Me.btnVencimientos, Me.ToolBarButton6, Me.btnContabilizar})
        Me.BarraFacturar.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraFacturar.DropDownArrows = True
        Me.BarraFacturar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarraFacturar.ImageList = Me.Imagenes
        Me.BarraFacturar.Location = New System.Drawing.Point(0, 0)
        Me.BarraFacturar.Name = "BarraFacturar"
        Me.BarraFacturar.ShowToolTips = True
        Me.BarraFacturar.Size = New System.Drawing.Size(1016, 28)
        Me.BarraFacturar.TabIndex = 3
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Facturación (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnVencimientos
        '
        Me.btnVencimientos.ImageIndex = 19
        Me.btnVencimientos.Name = "btnVencimientos"
        Me.btnVencimientos.ToolTipText = "Vencimientos de las Facturas (F7)"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnContabilizar
        '
        Me.btnContabilizar.ImageIndex = 23
        Me.btnContabilizar.Name = "btnContabilizar"
        Me.btnContabilizar.ToolTipText = "Marcar o Desmarcar la Factura Como Contabilizada (F6)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 704)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 30)
        Me.Panel1.TabIndex = 6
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
        Me.Panel4.Location = New System.Drawing.Point(323, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(693, 30)
        Me.Panel4.TabIndex = 128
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
        'MenuFactura
        '
        Me.MenuFactura.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miVerFactura, Me.miVerVencimientos, Me.MenuItem5, Me.miEliminarFactura, Me.MenuItem6, Me.miContabilizar, Me.MenuItem1})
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
        'NotificationWindow1
        '
        Me.NotificationWindow1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.NotificationWindow1.CloseButton = True
        Me.NotificationWindow1.DefaultText = Nothing
        Me.NotificationWindow1.DefaultTimeout = 5000
        Me.NotificationWindow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotificationWindow1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NotificationWindow1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NotificationWindow1.ShowStyle = VbPowerPack.NotificationShowStyle.DropDown
        Me.NotificationWindow1.TextIsHyperLink = True
        '
        'frmFacturacionPro
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.BarraFacturar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFacturacionPro"
        Me.ShowInTaskbar = False
        Me.Text = "Facturas de Proveedores"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tabla1.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.pProveedores.ResumeLayout(False)
        Me.pProveedores.PerformLayout()
        Me.pFacturas.ResumeLayout(False)
        Me.pFacturas.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
