Option Strict Off
Option Explicit On

Partial Class dlgBuscarFactura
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
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Validar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Datos As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents txtNFactura As System.Windows.Forms.TextBox
    Friend WithEvents BarraBuscarFac As System.Windows.Forms.ToolBar
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cIndice As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNFactura As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgBuscarFactura))
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cIndice = New System.Windows.Forms.ColumnHeader
        Me.cNFactura = New System.Windows.Forms.ColumnHeader
        Me.cFecha = New System.Windows.Forms.ColumnHeader
        Me.cCliente = New System.Windows.Forms.ColumnHeader
        Me.BarraBuscarFac = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Validar = New System.Windows.Forms.ToolBarButton
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Datos = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtNFactura = New System.Windows.Forms.TextBox
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Tabla1.SuspendLayout()
        Me.Datos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla1.Location = New System.Drawing.Point(0, 102)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(708, 328)
        Me.Tabla1.TabIndex = 107
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Facturas Coincidentes"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIndice, Me.cNFactura, Me.cFecha, Me.cCliente})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 16)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(702, 309)
        Me.Tabla.TabIndex = 27
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cIndice
        '
        Me.cIndice.Text = ">"
        Me.cIndice.Width = 49
        '
        'cNFactura
        '
        Me.cNFactura.Text = "Nº Factura"
        Me.cNFactura.Width = 110
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 86
        '
        'cCliente
        '
        Me.cCliente.Text = "Cliente"
        Me.cCliente.Width = 434
        '
        'BarraBuscarFac
        '
        Me.BarraBuscarFac.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.Validar})
        Me.BarraBuscarFac.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraBuscarFac.DropDownArrows = True
        Me.BarraBuscarFac.ImageList = Me.Imagenes
        Me.BarraBuscarFac.Location = New System.Drawing.Point(0, 0)
        Me.BarraBuscarFac.Name = "BarraBuscarFac"
        Me.BarraBuscarFac.ShowToolTips = True
        Me.BarraBuscarFac.Size = New System.Drawing.Size(708, 30)
        Me.BarraBuscarFac.TabIndex = 105
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Busqueda (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Validar
        '
        Me.Validar.ImageIndex = 14
        Me.Validar.ToolTipText = "Valida la Factura seleccionado y cierra la ventana (F4)"
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'Datos
        '
        Me.Datos.Controls.Add(Me.cmbSerie)
        Me.Datos.Controls.Add(Me.Label19)
        Me.Datos.Controls.Add(Me.txtNombre)
        Me.Datos.Controls.Add(Me.Label18)
        Me.Datos.Controls.Add(Me.txtNFactura)
        Me.Datos.Dock = System.Windows.Forms.DockStyle.Top
        Me.Datos.Location = New System.Drawing.Point(0, 30)
        Me.Datos.Name = "Datos"
        Me.Datos.Size = New System.Drawing.Size(708, 72)
        Me.Datos.TabIndex = 106
        Me.Datos.TabStop = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 15)
        Me.Label19.TabIndex = 98
        Me.Label19.Text = "Nombre Cliente:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(111, 21)
        Me.txtNombre.MaxLength = 100
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(573, 21)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.Text = ""
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(36, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 15)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Nº Factura:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNFactura
        '
        Me.txtNFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNFactura.Location = New System.Drawing.Point(156, 45)
        Me.txtNFactura.MaxLength = 9
        Me.txtNFactura.Name = "txtNFactura"
        Me.txtNFactura.Size = New System.Drawing.Size(90, 21)
        Me.txtNFactura.TabIndex = 2
        Me.txtNFactura.Text = ""
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(111, 45)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(42, 21)
        Me.cmbSerie.TabIndex = 1
        '
        'dlgBuscarFactura
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(708, 430)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.Datos)
        Me.Controls.Add(Me.BarraBuscarFac)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "dlgBuscarFactura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar Factura"
        Me.Tabla1.ResumeLayout(False)
        Me.Datos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
