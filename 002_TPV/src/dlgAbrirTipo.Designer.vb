<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAbrirTipo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Validar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Datos As System.Windows.Forms.GroupBox
    Friend WithEvents OpcionNom As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionNum As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraBuscarCli As System.Windows.Forms.ToolBar

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgAbrirTipo))
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.Validar = New System.Windows.Forms.ToolBarButton()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.Datos = New System.Windows.Forms.GroupBox()
        Me.OpcionNom = New System.Windows.Forms.RadioButton()
        Me.OpcionNum = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Tabla1 = New System.Windows.Forms.GroupBox()
        Me.Tabla = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.BarraBuscarCli = New System.Windows.Forms.ToolBar()
        Me.Datos.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Validar
        '
        Me.Validar.ImageIndex = 14
        Me.Validar.ToolTipText = "Abre el Tipo seleccionado y cierra la ventana (F4)"
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana actual (ESC)"
        '
        'Datos
        '
        Me.Datos.Controls.Add(Me.OpcionNom)
        Me.Datos.Controls.Add(Me.OpcionNum)
        Me.Datos.Controls.Add(Me.Label19)
        Me.Datos.Controls.Add(Me.txtNombre)
        Me.Datos.Controls.Add(Me.Label18)
        Me.Datos.Controls.Add(Me.txtCodigo)
        Me.Datos.Dock = System.Windows.Forms.DockStyle.Top
        Me.Datos.Location = New System.Drawing.Point(0, 30)
        Me.Datos.Name = "Datos"
        Me.Datos.Size = New System.Drawing.Size(700, 72)
        Me.Datos.TabIndex = 1
        Me.Datos.TabStop = False
        '
        'OpcionNom
        '
        Me.OpcionNom.Location = New System.Drawing.Point(513, 48)
        Me.OpcionNom.Name = "OpcionNom"
        Me.OpcionNom.Size = New System.Drawing.Size(183, 18)
        Me.OpcionNom.TabIndex = 5
        Me.OpcionNom.Text = "Ordenar por Nombre (F3)"
        '
        'OpcionNum
        '
        Me.OpcionNum.Location = New System.Drawing.Point(513, 24)
        Me.OpcionNum.Name = "OpcionNum"
        Me.OpcionNum.Size = New System.Drawing.Size(183, 18)
        Me.OpcionNum.TabIndex = 2
        Me.OpcionNum.TabStop = True
        Me.OpcionNum.Text = "Ordenar por Código (F2)"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 15)
        Me.Label19.TabIndex = 98
        Me.Label19.Text = "Nombre Tipo:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(93, 21)
        Me.txtNombre.MaxLength = 100
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(399, 21)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.Text = ""
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 15)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Código Tipo:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(93, 45)
        Me.txtCodigo.MaxLength = 6
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(90, 21)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.Text = ""
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 102)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(700, 320)
        Me.Tabla1.TabIndex = 2
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Tipos de Etiquetas"
        '
        'Tabla
        '
        Me.Tabla.ContainingControl = Me
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Location = New System.Drawing.Point(3, 16)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.OcxState = CType(resources.GetObject("Tabla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Tabla.Size = New System.Drawing.Size(694, 301)
        Me.Tabla.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BarraBuscarCli
        '
        Me.BarraBuscarCli.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.Validar})
        Me.BarraBuscarCli.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraBuscarCli.DropDownArrows = True
        Me.BarraBuscarCli.ImageList = Me.Imagenes
        Me.BarraBuscarCli.Location = New System.Drawing.Point(0, 0)
        Me.BarraBuscarCli.Name = "BarraBuscarCli"
        Me.BarraBuscarCli.ShowToolTips = True
        Me.BarraBuscarCli.Size = New System.Drawing.Size(700, 30)
        Me.BarraBuscarCli.TabIndex = 0
        '
        'dlgAbrirTipo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(700, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Datos)
        Me.Controls.Add(Me.BarraBuscarCli)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAbrirTipo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Abrir tipo de etiqueta"
        Me.Datos.ResumeLayout(False)
        Me.Tabla1.ResumeLayout(False)
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
