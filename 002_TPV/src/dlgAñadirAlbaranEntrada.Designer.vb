<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAñadirAlbaranEntrada
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgAñadirAlbaranEntrada))
        Me.DirEntrega = New System.Windows.Forms.GroupBox
        Me.OpcionFiltrar = New System.Windows.Forms.RadioButton
        Me.OpcionNinguno = New System.Windows.Forms.RadioButton
        Me.pFiltro = New System.Windows.Forms.Panel
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnFiltrar = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.txtAlbaran = New System.Windows.Forms.TextBox
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Total = New System.Windows.Forms.ColumnHeader
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.BarraFacturar = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnAñadir = New System.Windows.Forms.ToolBarButton
        Me.NumProveedor = New System.Windows.Forms.ColumnHeader
        Me.NumAlb = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.NomProveedor = New System.Windows.Forms.ColumnHeader
        Me.Indice = New System.Windows.Forms.ColumnHeader
        Me.Tabla1 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cSerie = New System.Windows.Forms.ColumnHeader
        Me.NumAlbPro = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbOrdenar = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DirEntrega.SuspendLayout()
        Me.pFiltro.SuspendLayout()
        Me.Tabla1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirEntrega
        '
        Me.DirEntrega.Controls.Add(Me.OpcionFiltrar)
        Me.DirEntrega.Controls.Add(Me.OpcionNinguno)
        Me.DirEntrega.Controls.Add(Me.pFiltro)
        Me.DirEntrega.Location = New System.Drawing.Point(6, 33)
        Me.DirEntrega.Name = "DirEntrega"
        Me.DirEntrega.Size = New System.Drawing.Size(897, 69)
        Me.DirEntrega.TabIndex = 10
        Me.DirEntrega.TabStop = False
        Me.DirEntrega.Text = "Filtros"
        '
        'OpcionFiltrar
        '
        Me.OpcionFiltrar.Location = New System.Drawing.Point(9, 39)
        Me.OpcionFiltrar.Name = "OpcionFiltrar"
        Me.OpcionFiltrar.Size = New System.Drawing.Size(78, 18)
        Me.OpcionFiltrar.TabIndex = 3
        Me.OpcionFiltrar.Text = "Filtrar Por"
        '
        'OpcionNinguno
        '
        Me.OpcionNinguno.Checked = True
        Me.OpcionNinguno.Location = New System.Drawing.Point(9, 18)
        Me.OpcionNinguno.Name = "OpcionNinguno"
        Me.OpcionNinguno.Size = New System.Drawing.Size(72, 18)
        Me.OpcionNinguno.TabIndex = 2
        Me.OpcionNinguno.TabStop = True
        Me.OpcionNinguno.Text = "Ninguno"
        '
        'pFiltro
        '
        Me.pFiltro.Controls.Add(Me.cmbSerie)
        Me.pFiltro.Controls.Add(Me.Label1)
        Me.pFiltro.Controls.Add(Me.btnFiltrar)
        Me.pFiltro.Controls.Add(Me.Label4)
        Me.pFiltro.Controls.Add(Me.Label3)
        Me.pFiltro.Controls.Add(Me.dpHasta)
        Me.pFiltro.Controls.Add(Me.dpDesde)
        Me.pFiltro.Controls.Add(Me.txtAlbaran)
        Me.pFiltro.Location = New System.Drawing.Point(93, 18)
        Me.pFiltro.Name = "pFiltro"
        Me.pFiltro.Size = New System.Drawing.Size(798, 48)
        Me.pFiltro.TabIndex = 4
        Me.pFiltro.Visible = False
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.ItemHeight = 13
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(120, 18)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(42, 21)
        Me.cmbSerie.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 15)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Nº Albarán:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(741, 3)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrar.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnFiltrar, "Buscar (F8)")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(519, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(300, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Desde:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(588, 18)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(93, 21)
        Me.dpHasta.TabIndex = 4
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(369, 18)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(93, 21)
        Me.dpDesde.TabIndex = 3
        '
        'txtAlbaran
        '
        Me.txtAlbaran.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlbaran.Location = New System.Drawing.Point(165, 18)
        Me.txtAlbaran.MaxLength = 8
        Me.txtAlbaran.Name = "txtAlbaran"
        Me.txtAlbaran.Size = New System.Drawing.Size(99, 21)
        Me.txtAlbaran.TabIndex = 0
        Me.txtAlbaran.Text = ""
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 82
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Facturación (ESC)"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BarraFacturar
        '
        Me.BarraFacturar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton2, Me.btnAñadir})
        Me.BarraFacturar.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraFacturar.DropDownArrows = True
        Me.BarraFacturar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarraFacturar.ImageList = Me.Imagenes
        Me.BarraFacturar.Location = New System.Drawing.Point(0, 0)
        Me.BarraFacturar.Name = "BarraFacturar"
        Me.BarraFacturar.ShowToolTips = True
        Me.BarraFacturar.Size = New System.Drawing.Size(909, 30)
        Me.BarraFacturar.TabIndex = 9
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAñadir
        '
        Me.btnAñadir.ImageIndex = 21
        Me.btnAñadir.ToolTipText = "Añadir Albaranes seleccionados a la factura (F3)"
        '
        'NumProveedor
        '
        Me.NumProveedor.Text = "Nº Proveedor"
        Me.NumProveedor.Width = 91
        '
        'NumAlb
        '
        Me.NumAlb.Text = "Nº Albarán"
        Me.NumAlb.Width = 87
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 78
        '
        'NomProveedor
        '
        Me.NomProveedor.Text = "Nombre Proveedor"
        Me.NomProveedor.Width = 287
        '
        'Indice
        '
        Me.Indice.Text = ">"
        Me.Indice.Width = 52
        '
        'Tabla1
        '
        Me.Tabla1.Controls.Add(Me.Tabla)
        Me.Tabla1.Controls.Add(Me.Label2)
        Me.Tabla1.Controls.Add(Me.cmbOrdenar)
        Me.Tabla1.Location = New System.Drawing.Point(6, 105)
        Me.Tabla1.Name = "Tabla1"
        Me.Tabla1.Size = New System.Drawing.Size(897, 513)
        Me.Tabla1.TabIndex = 11
        Me.Tabla1.TabStop = False
        Me.Tabla1.Text = "Tabla de Albaranes"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.cSerie, Me.NumAlb, Me.NumProveedor, Me.NomProveedor, Me.NumAlbPro, Me.Fecha, Me.Total})
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(6, 39)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(885, 468)
        Me.Tabla.TabIndex = 2
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cSerie
        '
        Me.cSerie.Text = "Serie"
        Me.cSerie.Width = 50
        '
        'NumAlbPro
        '
        Me.NumAlbPro.Text = "Albarán Proveedor"
        Me.NumAlbPro.Width = 129
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(642, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 18)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "Ordenar Por:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOrdenar
        '
        Me.cmbOrdenar.Items.AddRange(New Object() {"Nº Albarán", "Albarán del Proveedor", "Fecha de Albarán"})
        Me.cmbOrdenar.Location = New System.Drawing.Point(732, 15)
        Me.cmbOrdenar.Name = "cmbOrdenar"
        Me.cmbOrdenar.Size = New System.Drawing.Size(159, 21)
        Me.cmbOrdenar.TabIndex = 1
        '
        'dlgAñadirAlbaranEntrada
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(909, 622)
        Me.ControlBox = False
        Me.Controls.Add(Me.BarraFacturar)
        Me.Controls.Add(Me.Tabla1)
        Me.Controls.Add(Me.DirEntrega)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAñadirAlbaranEntrada"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Añadir Albaranes del Proveedor"
        Me.DirEntrega.ResumeLayout(False)
        Me.pFiltro.ResumeLayout(False)
        Me.Tabla1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents OpcionFiltrar As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionNinguno As System.Windows.Forms.RadioButton
    Friend WithEvents pFiltro As System.Windows.Forms.Panel
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAlbaran As System.Windows.Forms.TextBox
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraFacturar As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAñadir As System.Windows.Forms.ToolBarButton
    Friend WithEvents NumAlb As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdenar As System.Windows.Forms.ComboBox
    Friend WithEvents NumProveedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents NomProveedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumAlbPro As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cSerie As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
End Class
