<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBuscarProTermLocal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgBuscarProTermLocal))
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.Validar = New System.Windows.Forms.ToolBarButton
        Me.BarraBuscarPro = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Datos = New System.Windows.Forms.GroupBox
        Me.OpcionNom = New System.Windows.Forms.RadioButton
        Me.OpcionNum = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtNProveedor = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Tabla1.SuspendLayout()
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Datos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Busqueda (ESC)"
        '
        'Validar
        '
        Me.Validar.ImageIndex = 14
        Me.Validar.ToolTipText = "Valida el Cliente seleccionado y cierra la ventana (F4)"
        '
        'BarraBuscarPro
        '
        Me.BarraBuscarPro.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.Validar})
        Me.BarraBuscarPro.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraBuscarPro.DropDownArrows = True
        Me.BarraBuscarPro.ImageList = Me.Imagenes
        Me.BarraBuscarPro.Location = New System.Drawing.Point(0, 0)
        Me.BarraBuscarPro.Name = "BarraBuscarPro"
        Me.BarraBuscarPro.ShowToolTips = True
        Me.BarraBuscarPro.Size = New System.Drawing.Size(706, 30)
        Me.BarraBuscarPro.TabIndex = 108
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla1.Location = New System.Drawing.Point(3, 108)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(699, 321)
        Me.Tabla1.TabIndex = 110
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Proveedores Coincidentes"
        '
        'Tabla
        '
        Me.Tabla.ContainingControl = Me
        Me.Tabla.Location = New System.Drawing.Point(6, 21)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.OcxState = CType(resources.GetObject("Tabla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Tabla.Size = New System.Drawing.Size(687, 294)
        Me.Tabla.TabIndex = 3
        '
        'Datos
        '
        Me.Datos.Controls.Add(Me.OpcionNom)
        Me.Datos.Controls.Add(Me.OpcionNum)
        Me.Datos.Controls.Add(Me.Label19)
        Me.Datos.Controls.Add(Me.txtNombre)
        Me.Datos.Controls.Add(Me.Label18)
        Me.Datos.Controls.Add(Me.txtNProveedor)
        Me.Datos.Location = New System.Drawing.Point(3, 33)
        Me.Datos.Name = "Datos"
        Me.Datos.Size = New System.Drawing.Size(699, 72)
        Me.Datos.TabIndex = 109
        Me.Datos.TabStop = False
        '
        'OpcionNom
        '
        Me.OpcionNom.Location = New System.Drawing.Point(492, 48)
        Me.OpcionNom.Name = "OpcionNom"
        Me.OpcionNom.Size = New System.Drawing.Size(201, 18)
        Me.OpcionNom.TabIndex = 5
        Me.OpcionNom.Text = "Ordenar por Nombre (F3)"
        '
        'OpcionNum
        '
        Me.OpcionNum.Location = New System.Drawing.Point(492, 24)
        Me.OpcionNum.Name = "OpcionNum"
        Me.OpcionNum.Size = New System.Drawing.Size(201, 18)
        Me.OpcionNum.TabIndex = 4
        Me.OpcionNum.TabStop = True
        Me.OpcionNum.Text = "Ordenar por Nº Proveedor (F2)"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(24, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 15)
        Me.Label19.TabIndex = 98
        Me.Label19.Text = "Nombre:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(96, 21)
        Me.txtNombre.MaxLength = 100
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(390, 21)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.Text = ""
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 15)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Nº Proveedor:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNProveedor
        '
        Me.txtNProveedor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNProveedor.Location = New System.Drawing.Point(96, 45)
        Me.txtNProveedor.MaxLength = 5
        Me.txtNProveedor.Name = "txtNProveedor"
        Me.txtNProveedor.Size = New System.Drawing.Size(69, 21)
        Me.txtNProveedor.TabIndex = 2
        Me.txtNProveedor.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'dlgBuscarProTerm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(706, 431)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Datos)
        Me.Controls.Add(Me.BarraBuscarPro)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBuscarProTerm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar Proveedor en Teminal"
        Me.Tabla1.ResumeLayout(False)
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Datos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Validar As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraBuscarPro As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Datos As System.Windows.Forms.GroupBox
    Friend WithEvents OpcionNom As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionNum As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNProveedor As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
