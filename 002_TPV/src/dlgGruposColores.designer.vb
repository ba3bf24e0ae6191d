<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGruposColores
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents cNombre As System.Windows.Forms.ColumnHeader
  Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
  Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
  Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
  Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
  Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
  Friend WithEvents btnAñadir As System.Windows.Forms.ToolBarButton
  Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
  Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
  Friend WithEvents Imagenes As System.Windows.Forms.ImageList

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgGruposColores))
    Me.cNombre = New System.Windows.Forms.ColumnHeader
    Me.cCodigo = New System.Windows.Forms.ColumnHeader
    Me.BarraTipo = New System.Windows.Forms.ToolBar
    Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
    Me.btnCerrar = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
    Me.btnAñadir = New System.Windows.Forms.ToolBarButton
    Me.btnEliminar = New System.Windows.Forms.ToolBarButton
    Me.btnModificar = New System.Windows.Forms.ToolBarButton
    Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Tabla = New System.Windows.Forms.ListView
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'cNombre
    '
    Me.cNombre.Text = "Nombre"
    Me.cNombre.Width = 415
    '
    'cCodigo
    '
    Me.cCodigo.Text = "Código"
    Me.cCodigo.Width = 54
    '
    'BarraTipo
    '
    Me.BarraTipo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnAñadir, Me.btnEliminar, Me.btnModificar})
    Me.BarraTipo.ButtonSize = New System.Drawing.Size(24, 24)
    Me.BarraTipo.DropDownArrows = True
    Me.BarraTipo.ImageList = Me.Imagenes
    Me.BarraTipo.Location = New System.Drawing.Point(0, 0)
    Me.BarraTipo.Name = "BarraTipo"
    Me.BarraTipo.ShowToolTips = True
    Me.BarraTipo.Size = New System.Drawing.Size(499, 30)
    Me.BarraTipo.TabIndex = 110
    '
    'ToolBarButton4
    '
    Me.ToolBarButton4.ImageIndex = 0
    Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'btnCerrar
    '
    Me.btnCerrar.ImageIndex = 0
    Me.btnCerrar.ToolTipText = "Cierra la ventana actual (ESC)"
    '
    'ToolBarButton1
    '
    Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'btnAñadir
    '
    Me.btnAñadir.ImageIndex = 14
    Me.btnAñadir.ToolTipText = "Añadir Grupo de Colores (F2)"
    '
    'btnEliminar
    '
    Me.btnEliminar.ImageIndex = 15
    Me.btnEliminar.ToolTipText = "Eliminar Grupo de Colores  (F3)"
    '
    'btnModificar
    '
    Me.btnModificar.ImageIndex = 5
    Me.btnModificar.ToolTipText = "Modificar Grupo de Colores (F4)"
    '
    'Imagenes
    '
    Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
    Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Tabla)
    Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBox1.Location = New System.Drawing.Point(0, 30)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(499, 311)
    Me.GroupBox1.TabIndex = 111
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Grupos de Colores"
    '
    'Tabla
    '
    Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigo, Me.cNombre})
    Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Tabla.FullRowSelect = True
    Me.Tabla.Location = New System.Drawing.Point(3, 16)
    Me.Tabla.MultiSelect = False
    Me.Tabla.Name = "Tabla"
    Me.Tabla.Size = New System.Drawing.Size(493, 292)
    Me.Tabla.TabIndex = 105
    Me.Tabla.View = System.Windows.Forms.View.Details
    '
    'dlgGruposColores
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(499, 341)
    Me.ControlBox = False
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.BarraTipo)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "dlgGruposColores"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Grupos de Colores"
    Me.GroupBox1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Tabla As System.Windows.Forms.ListView
End Class
