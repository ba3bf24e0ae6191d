<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerminales
#Region "Código generado por el Diseñador de Windows Forms "
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAñadir As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents dirIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTerminales))
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.BarraTipo = New System.Windows.Forms.ToolBar()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnAñadir = New System.Windows.Forms.ToolBarButton()
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton()
        Me.btnModificar = New System.Windows.Forms.ToolBarButton()
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.dirIP = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.Indice = New System.Windows.Forms.ColumnHeader()
        Me.Codigo = New System.Windows.Forms.ColumnHeader()
        Me.Nombre = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.BarraTipo.Size = New System.Drawing.Size(549, 30)
        Me.BarraTipo.TabIndex = 106
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Terminales (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAñadir
        '
        Me.btnAñadir.ImageIndex = 14
        Me.btnAñadir.ToolTipText = "Añade Un nuevo terminal (F2)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 15
        Me.btnEliminar.ToolTipText = "Elimina el terminal seleccionado (F3)"
        '
        'btnModificar
        '
        Me.btnModificar.ImageIndex = 5
        Me.btnModificar.ToolTipText = "Modificar terminal (F4)"
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'dirIP
        '
        Me.dirIP.Text = "Dirección IP\Instancia"
        Me.dirIP.Width = 175
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Listado de Terminales:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.Codigo, Me.Nombre, Me.dirIP})
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(8, 50)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(532, 400)
        Me.Tabla.TabIndex = 105
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Indice
        '
        Me.Indice.Text = ">"
        Me.Indice.Width = 35
        '
        'Codigo
        '
        Me.Codigo.Text = "Codigo"
        Me.Codigo.Width = 50
        '
        'Nombre
        '
        Me.Nombre.Text = "Nombre"
        Me.Nombre.Width = 245
        '
        'frmTerminales
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(549, 456)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Tabla)
        Me.Controls.Add(Me.BarraTipo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTerminales"
        Me.ShowInTaskbar = False
        Me.Text = "Terminales"
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
