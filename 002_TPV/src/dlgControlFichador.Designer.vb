<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgControlFichador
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

    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAñadir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cOperario As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFechaIni As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHoraFin As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHoras As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnBuscarUsuario As System.Windows.Forms.Button
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents ckUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents pUsuario As System.Windows.Forms.Panel
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHoras As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgControlFichador))
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton
        Me.btnModificar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnAñadir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.BarraTipo = New System.Windows.Forms.ToolBar
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.cOperario = New System.Windows.Forms.ColumnHeader
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cNombre = New System.Windows.Forms.ColumnHeader
        Me.cFechaIni = New System.Windows.Forms.ColumnHeader
        Me.cHoraFin = New System.Windows.Forms.ColumnHeader
        Me.cHoras = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.ckUsuario = New System.Windows.Forms.CheckBox
        Me.pUsuario = New System.Windows.Forms.Panel
        Me.btnBuscarUsuario = New System.Windows.Forms.Button
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblHoras = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.pUsuario.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 15
        Me.btnEliminar.ToolTipText = "Elimina la fichada seleccionada (F3)"
        '
        'btnModificar
        '
        Me.btnModificar.ImageIndex = 5
        Me.btnModificar.ToolTipText = "Modificar Fichada (F4)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAñadir
        '
        Me.btnAñadir.ImageIndex = 14
        Me.btnAñadir.ToolTipText = "Añade Una Nueva Fichada (F2)"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Tipos de Vehículos (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 12
        Me.btnImprimir.ToolTipText = "Imprimir Lista (F6)"
        '
        'BarraTipo
        '
        Me.BarraTipo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnAñadir, Me.btnEliminar, Me.btnModificar, Me.ToolBarButton2, Me.btnImprimir})
        Me.BarraTipo.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraTipo.DropDownArrows = True
        Me.BarraTipo.ImageList = Me.Imagenes
        Me.BarraTipo.Location = New System.Drawing.Point(0, 0)
        Me.BarraTipo.Name = "BarraTipo"
        Me.BarraTipo.ShowToolTips = True
        Me.BarraTipo.Size = New System.Drawing.Size(844, 30)
        Me.BarraTipo.TabIndex = 108
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'cOperario
        '
        Me.cOperario.Text = "Usuario"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cOperario, Me.cNombre, Me.cFechaIni, Me.cHoraFin, Me.cHoras})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(0, 114)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(844, 484)
        Me.Tabla.TabIndex = 1
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cNombre
        '
        Me.cNombre.Text = "Nombre"
        Me.cNombre.Width = 384
        '
        'cFechaIni
        '
        Me.cFechaIni.Text = "Hora Inicio"
        Me.cFechaIni.Width = 152
        '
        'cHoraFin
        '
        Me.cHoraFin.Text = "Hora Fin"
        Me.cHoraFin.Width = 138
        '
        'cHoras
        '
        Me.cHoras.Text = "Horas"
        Me.cHoras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cHoras.Width = 82
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dpHasta)
        Me.GroupBox1.Controls.Add(Me.dpDesde)
        Me.GroupBox1.Controls.Add(Me.ckUsuario)
        Me.GroupBox1.Controls.Add(Me.pUsuario)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(844, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtrar Fichadas"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(243, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 15)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "Ver Fichadas Desde:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(291, 54)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(99, 21)
        Me.dpHasta.TabIndex = 3
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(135, 54)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(99, 21)
        Me.dpDesde.TabIndex = 2
        '
        'ckUsuario
        '
        Me.ckUsuario.Location = New System.Drawing.Point(30, 24)
        Me.ckUsuario.Name = "ckUsuario"
        Me.ckUsuario.Size = New System.Drawing.Size(96, 18)
        Me.ckUsuario.TabIndex = 0
        Me.ckUsuario.Text = "Filtrar &Usuario"
        '
        'pUsuario
        '
        Me.pUsuario.Controls.Add(Me.btnBuscarUsuario)
        Me.pUsuario.Controls.Add(Me.lblUsuario)
        Me.pUsuario.Controls.Add(Me.txtUsuario)
        Me.pUsuario.Location = New System.Drawing.Point(129, 18)
        Me.pUsuario.Name = "pUsuario"
        Me.pUsuario.Size = New System.Drawing.Size(552, 27)
        Me.pUsuario.TabIndex = 1
        Me.pUsuario.Visible = False
        '
        'btnBuscarUsuario
        '
        Me.btnBuscarUsuario.ImageIndex = 3
        Me.btnBuscarUsuario.ImageList = Me.Imagenes
        Me.btnBuscarUsuario.Location = New System.Drawing.Point(45, 3)
        Me.btnBuscarUsuario.Name = "btnBuscarUsuario"
        Me.btnBuscarUsuario.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscarUsuario.TabIndex = 1
        '
        'lblUsuario
        '
        Me.lblUsuario.BackColor = System.Drawing.SystemColors.Info
        Me.lblUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUsuario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.Location = New System.Drawing.Point(75, 3)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(471, 21)
        Me.lblUsuario.TabIndex = 120
        Me.lblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUsuario
        '
        Me.txtUsuario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(6, 3)
        Me.txtUsuario.MaxLength = 5
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(36, 21)
        Me.txtUsuario.TabIndex = 0
        Me.txtUsuario.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblHoras)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 598)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(844, 36)
        Me.Panel1.TabIndex = 109
        '
        'lblHoras
        '
        Me.lblHoras.BackColor = System.Drawing.SystemColors.Info
        Me.lblHoras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHoras.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoras.Location = New System.Drawing.Point(735, 6)
        Me.lblHoras.Name = "lblHoras"
        Me.lblHoras.Size = New System.Drawing.Size(89, 21)
        Me.lblHoras.TabIndex = 121
        Me.lblHoras.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(660, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "Total Horas:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dlgControlFichador
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(844, 634)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BarraTipo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgControlFichador"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Control del Fichador"
        Me.GroupBox1.ResumeLayout(False)
        Me.pUsuario.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
