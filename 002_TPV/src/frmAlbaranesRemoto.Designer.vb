Partial Class frmAlbaranesRemoto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents NomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnVer As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraFacturar As System.Windows.Forms.ToolBar
    Friend WithEvents Facturado As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumAlb As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents clFactura As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pAlbaranes As System.Windows.Forms.Panel
    Friend WithEvents txtAlbaran As System.Windows.Forms.TextBox
    Friend WithEvents ckAlbaran As System.Windows.Forms.CheckBox

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlbaranesRemoto))
        Me.Tabla1 = New System.Windows.Forms.GroupBox()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.Indice = New System.Windows.Forms.ColumnHeader()
        Me.NumAlb = New System.Windows.Forms.ColumnHeader()
        Me.NumCliente = New System.Windows.Forms.ColumnHeader()
        Me.NomCliente = New System.Windows.Forms.ColumnHeader()
        Me.Fecha = New System.Windows.Forms.ColumnHeader()
        Me.Facturado = New System.Windows.Forms.ColumnHeader()
        Me.clFactura = New System.Windows.Forms.ColumnHeader()
        Me.Total = New System.Windows.Forms.ColumnHeader()
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.DirEntrega = New System.Windows.Forms.GroupBox()
        Me.ckAlbaran = New System.Windows.Forms.CheckBox()
        Me.pAlbaranes = New System.Windows.Forms.Panel()
        Me.txtAlbaran = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dpDesde = New System.Windows.Forms.DateTimePicker()
        Me.btnVer = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.BarraFacturar = New System.Windows.Forms.ToolBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.Tabla1.SuspendLayout()
        Me.DirEntrega.SuspendLayout()
        Me.pAlbaranes.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 133)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(940, 386)
        Me.Tabla1.TabIndex = 5
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Albaranes"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.NumAlb, Me.NumCliente, Me.NomCliente, Me.Fecha, Me.Facturado, Me.clFactura, Me.Total})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 16)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(934, 367)
        Me.Tabla.TabIndex = 2
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Indice
        '
        Me.Indice.Text = ">"
        Me.Indice.Width = 63
        '
        'NumAlb
        '
        Me.NumAlb.Text = "Nº Albaran"
        Me.NumAlb.Width = 87
        '
        'NumCliente
        '
        Me.NumCliente.Text = "Nº Cliente"
        Me.NumCliente.Width = 75
        '
        'NomCliente
        '
        Me.NomCliente.Text = "Nombre Cliente"
        Me.NomCliente.Width = 414
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 78
        '
        'Facturado
        '
        Me.Facturado.Text = "Facturado"
        Me.Facturado.Width = 72
        '
        'clFactura
        '
        Me.clFactura.Text = "Factura"
        Me.clFactura.Width = 97
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 84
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
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.ckAlbaran)
        Me.DirEntrega.Controls.Add(Me.pAlbaranes)
        Me.DirEntrega.Controls.Add(Me.Label4)
        Me.DirEntrega.Controls.Add(Me.Label3)
        Me.DirEntrega.Controls.Add(Me.dpHasta)
        Me.DirEntrega.Controls.Add(Me.dpDesde)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 28)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(940, 105)
        Me.DirEntrega.TabIndex = 4
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtros"
        '
        'ckAlbaran
        '
        Me.ckAlbaran.Location = New System.Drawing.Point(33, 36)
        Me.ckAlbaran.Name = "ckAlbaran"
        Me.ckAlbaran.Size = New System.Drawing.Size(108, 18)
        Me.ckAlbaran.TabIndex = 2
        Me.ckAlbaran.Text = "Filtrar &Albarán"
        '
        'pAlbaranes
        '
        Me.pAlbaranes.Controls.Add(Me.txtAlbaran)
        Me.pAlbaranes.Location = New System.Drawing.Point(142, 27)
        Me.pAlbaranes.Name = "pAlbaranes"
        Me.pAlbaranes.Size = New System.Drawing.Size(114, 30)
        Me.pAlbaranes.TabIndex = 3
        Me.pAlbaranes.Visible = False
        '
        'txtAlbaran
        '
        Me.txtAlbaran.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlbaran.Location = New System.Drawing.Point(6, 6)
        Me.txtAlbaran.MaxLength = 8
        Me.txtAlbaran.Name = "txtAlbaran"
        Me.txtAlbaran.Size = New System.Drawing.Size(105, 21)
        Me.txtAlbaran.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(273, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Ver Albaranes Desde:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(321, 69)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(99, 21)
        Me.dpHasta.TabIndex = 4
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(162, 69)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(99, 21)
        Me.dpDesde.TabIndex = 3
        '
        'btnVer
        '
        Me.btnVer.ImageIndex = 15
        Me.btnVer.Name = "btnVer"
        Me.btnVer.ToolTipText = "Ver o modificar albarán (F2)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Facturación (ESC)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.ToolTipText = "Eliminar Albarán (F4)"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BarraFacturar
        '
        Me.BarraFacturar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnVer, Me.btnEliminar, Me.ToolBarButton2})
        Me.BarraFacturar.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraFacturar.DropDownArrows = True
        Me.BarraFacturar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarraFacturar.ImageList = Me.Imagenes
        Me.BarraFacturar.Location = New System.Drawing.Point(0, 0)
        Me.BarraFacturar.Name = "BarraFacturar"
        Me.BarraFacturar.ShowToolTips = True
        Me.BarraFacturar.Size = New System.Drawing.Size(940, 28)
        Me.BarraFacturar.TabIndex = 3
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 21
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.ToolTipText = "Importar Pedido"
        '
        'frmAlbaranesRemoto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(940, 519)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.BarraFacturar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlbaranesRemoto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Albaranes Pendiente de Importar"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tabla1.ResumeLayout(False)
        Me.DirEntrega.ResumeLayout(False)
        Me.pAlbaranes.ResumeLayout(False)
        Me.pAlbaranes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
