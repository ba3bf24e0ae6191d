Partial Class frmAlbaranesArchivados
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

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
    Friend WithEvents NomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnDevolver As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents btnVer As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraFacturar As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents NumAlbaran As System.Windows.Forms.ColumnHeader
    Friend WithEvents Facturado As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckCliente As System.Windows.Forms.CheckBox
    Friend WithEvents pClientes As System.Windows.Forms.Panel
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ckAlbaran As System.Windows.Forms.CheckBox
    Friend WithEvents pAlbaranes As System.Windows.Forms.Panel
    Friend WithEvents txtAlbaran As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlbaranesArchivados))
        Me.NomCliente = New System.Windows.Forms.ColumnHeader
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.ckAlbaran = New System.Windows.Forms.CheckBox
        Me.ckCliente = New System.Windows.Forms.CheckBox
        Me.pAlbaranes = New System.Windows.Forms.Panel
        Me.txtAlbaran = New System.Windows.Forms.TextBox
        Me.pClientes = New System.Windows.Forms.Panel
        Me.btnBuscarCliente = New System.Windows.Forms.Button
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.btnFiltrar = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnDevolver = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Indice = New System.Windows.Forms.ColumnHeader
        Me.NumAlbaran = New System.Windows.Forms.ColumnHeader
        Me.NumCliente = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.Total = New System.Windows.Forms.ColumnHeader
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.Facturado = New System.Windows.Forms.ColumnHeader
        Me.btnVer = New System.Windows.Forms.ToolBarButton
        Me.BarraFacturar = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DirEntrega.SuspendLayout()
        Me.pAlbaranes.SuspendLayout()
        Me.pClientes.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NomCliente
        '
        Me.NomCliente.Text = "Nombre Cliente"
        Me.NomCliente.Width = 478
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.ckAlbaran)
        Me.DirEntrega.Controls.Add(Me.ckCliente)
        Me.DirEntrega.Controls.Add(Me.pAlbaranes)
        Me.DirEntrega.Controls.Add(Me.pClientes)
        Me.DirEntrega.Controls.Add(Me.btnFiltrar)
        Me.DirEntrega.Controls.Add(Me.Label4)
        Me.DirEntrega.Controls.Add(Me.Label3)
        Me.DirEntrega.Controls.Add(Me.dpHasta)
        Me.DirEntrega.Controls.Add(Me.dpDesde)
        Me.DirEntrega.Controls.Add(Me.Label6)
        Me.DirEntrega.Controls.Add(Me.cmbSerie)
        Me.DirEntrega.Dock = System.Windows.Forms.DockStyle.Top
        Me.DirEntrega.Location = New System.Drawing.Point(0, 28)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(1018, 84)
        Me.DirEntrega.TabIndex = 4
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtrar Albaranes"
        '
        'ckAlbaran
        '
        Me.ckAlbaran.Location = New System.Drawing.Point(18, 57)
        Me.ckAlbaran.Name = "ckAlbaran"
        Me.ckAlbaran.Size = New System.Drawing.Size(108, 18)
        Me.ckAlbaran.TabIndex = 136
        Me.ckAlbaran.Text = "Filtrar &Albarán"
        '
        'ckCliente
        '
        Me.ckCliente.Location = New System.Drawing.Point(18, 27)
        Me.ckCliente.Name = "ckCliente"
        Me.ckCliente.Size = New System.Drawing.Size(108, 18)
        Me.ckCliente.TabIndex = 134
        Me.ckCliente.Text = "Filtrar &Cliente"
        '
        'pAlbaranes
        '
        Me.pAlbaranes.Controls.Add(Me.txtAlbaran)
        Me.pAlbaranes.Location = New System.Drawing.Point(126, 48)
        Me.pAlbaranes.Name = "pAlbaranes"
        Me.pAlbaranes.Size = New System.Drawing.Size(168, 30)
        Me.pAlbaranes.TabIndex = 137
        Me.pAlbaranes.Visible = False
        '
        'txtAlbaran
        '
        Me.txtAlbaran.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlbaran.Location = New System.Drawing.Point(6, 6)
        Me.txtAlbaran.MaxLength = 10
        Me.txtAlbaran.Name = "txtAlbaran"
        Me.txtAlbaran.Size = New System.Drawing.Size(138, 21)
        Me.txtAlbaran.TabIndex = 0
        '
        'pClientes
        '
        Me.pClientes.Controls.Add(Me.btnBuscarCliente)
        Me.pClientes.Controls.Add(Me.lblCliente)
        Me.pClientes.Controls.Add(Me.txtCliente)
        Me.pClientes.Location = New System.Drawing.Point(126, 21)
        Me.pClientes.Name = "pClientes"
        Me.pClientes.Size = New System.Drawing.Size(597, 27)
        Me.pClientes.TabIndex = 135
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
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(954, 27)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrar.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnFiltrar, "Filtrar Albaranes")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(840, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(738, 12)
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
        Me.dpHasta.Location = New System.Drawing.Point(840, 27)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(99, 21)
        Me.dpHasta.TabIndex = 3
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(738, 27)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(99, 21)
        Me.dpDesde.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(675, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 18)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Ver albaranes de la serie:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"Nº Factura", "Cliente", "Fecha Factura"})
        Me.cmbSerie.Location = New System.Drawing.Point(840, 54)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(99, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Facturas Archivadas (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnDevolver
        '
        Me.btnDevolver.ImageIndex = 21
        Me.btnDevolver.Name = "btnDevolver"
        Me.btnDevolver.ToolTipText = "Devolver Factura a la Pantalla de facturación (F3)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Indice
        '
        Me.Indice.Text = ">"
        Me.Indice.Width = 59
        '
        'NumAlbaran
        '
        Me.NumAlbaran.Text = "Nº Albarán"
        Me.NumAlbaran.Width = 87
        '
        'NumCliente
        '
        Me.NumCliente.Text = "Nº Cliente"
        Me.NumCliente.Width = 75
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 75
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 104
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tabla1.Location = New System.Drawing.Point(0, 112)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(1018, 627)
        Me.Tabla1.TabIndex = 5
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Albaranes Archivados"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.NumAlbaran, Me.NumCliente, Me.NomCliente, Me.Fecha, Me.Facturado, Me.Total})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 16)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(1012, 608)
        Me.Tabla.TabIndex = 2
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Facturado
        '
        Me.Facturado.Text = "Facturado"
        Me.Facturado.Width = 86
        '
        'btnVer
        '
        Me.btnVer.ImageIndex = 15
        Me.btnVer.Name = "btnVer"
        Me.btnVer.ToolTipText = "Ver Factura (F2)"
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
        Me.BarraFacturar.Size = New System.Drawing.Size(1018, 28)
        Me.BarraFacturar.TabIndex = 3
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'frmAlbaranesArchivados
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1018, 736)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Controls.Add(Me.BarraFacturar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlbaranesArchivados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Albaranes Archivados"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.DirEntrega.ResumeLayout(False)
        Me.pAlbaranes.ResumeLayout(False)
        Me.pAlbaranes.PerformLayout()
        Me.pClientes.ResumeLayout(False)
        Me.pClientes.PerformLayout()
        Me.Tabla1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
