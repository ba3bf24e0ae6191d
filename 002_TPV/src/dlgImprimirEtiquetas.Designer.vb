<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgImprimirEtiquetas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgImprimirEtiquetas))
        Me.cColor = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnExaminar = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblRutaEtiqueta = New System.Windows.Forms.Label
        Me.btnBorrarBuffer = New System.Windows.Forms.Button
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cCodigo = New System.Windows.Forms.ColumnHeader
        Me.cArticulo = New System.Windows.Forms.ColumnHeader
        Me.cNomArticulo = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cCalidad = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtColumnas = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cColor
        '
        Me.cColor.Text = "Color"
        Me.cColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cColor.Width = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtColumnas)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnExaminar)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.lblRutaEtiqueta)
        Me.GroupBox1.Controls.Add(Me.btnBorrarBuffer)
        Me.GroupBox1.Controls.Add(Me.btnQuitar)
        Me.GroupBox1.Controls.Add(Me.Tabla)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(672, 473)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tabla de Impresión de Etiquetas"
        '
        'btnExaminar
        '
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.Location = New System.Drawing.Point(639, 423)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(27, 24)
        Me.btnExaminar.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.btnExaminar, "Cargar Formato de Etiqueta")
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 426)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(132, 18)
        Me.Label28.TabIndex = 88
        Me.Label28.Text = "Formato de Etiqueta Def:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRutaEtiqueta
        '
        Me.lblRutaEtiqueta.BackColor = System.Drawing.Color.White
        Me.lblRutaEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRutaEtiqueta.Location = New System.Drawing.Point(138, 426)
        Me.lblRutaEtiqueta.Name = "lblRutaEtiqueta"
        Me.lblRutaEtiqueta.Size = New System.Drawing.Size(495, 18)
        Me.lblRutaEtiqueta.TabIndex = 87
        '
        'btnBorrarBuffer
        '
        Me.btnBorrarBuffer.Image = CType(resources.GetObject("btnBorrarBuffer.Image"), System.Drawing.Image)
        Me.btnBorrarBuffer.Location = New System.Drawing.Point(639, 45)
        Me.btnBorrarBuffer.Name = "btnBorrarBuffer"
        Me.btnBorrarBuffer.Size = New System.Drawing.Size(27, 24)
        Me.btnBorrarBuffer.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnBorrarBuffer, "Borrar Todas las Etiquetas (F3)")
        '
        'btnQuitar
        '
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
        Me.btnQuitar.Location = New System.Drawing.Point(639, 18)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(27, 24)
        Me.btnQuitar.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnQuitar, "Eliminar Etiqueta (F3)")
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigo, Me.cArticulo, Me.cNomArticulo, Me.cTalla, Me.cColor, Me.cCalidad})
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(6, 18)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(627, 399)
        Me.Tabla.TabIndex = 1
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cCodigo
        '
        Me.cCodigo.Text = ">"
        Me.cCodigo.Width = 42
        '
        'cArticulo
        '
        Me.cArticulo.Text = "Articulo"
        Me.cArticulo.Width = 68
        '
        'cNomArticulo
        '
        Me.cNomArticulo.Text = "Nombre"
        Me.cNomArticulo.Width = 490
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'cCalidad
        '
        Me.cCalidad.Text = "Calidad"
        Me.cCalidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCalidad.Width = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCerrar)
        Me.Panel1.Controls.Add(Me.btnImprimir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 473)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 50)
        Me.Panel1.TabIndex = 3
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(339, 9)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(105, 30)
        Me.btnCerrar.TabIndex = 1
        Me.btnCerrar.Text = "&Cerrar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(228, 9)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(105, 30)
        Me.btnImprimir.TabIndex = 0
        Me.btnImprimir.Text = "&Imprimir"
        '
        'AbrirArchivo
        '
        Me.AbrirArchivo.Filter = "Archivos de Formato de Etiquetas (*.cmd)|*.cmd"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 450)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 18)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Columnas de Etiquetas:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColumnas
        '
        Me.txtColumnas.Location = New System.Drawing.Point(138, 447)
        Me.txtColumnas.Name = "txtColumnas"
        Me.txtColumnas.Size = New System.Drawing.Size(33, 20)
        Me.txtColumnas.TabIndex = 92
        Me.txtColumnas.Text = "1"
        Me.txtColumnas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dlgImprimirEtiquetas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(672, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgImprimirEtiquetas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir Etiquetas"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cColor As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCalidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cNomArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnBorrarBuffer As System.Windows.Forms.Button
    Friend WithEvents lblRutaEtiqueta As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtColumnas As System.Windows.Forms.TextBox
End Class
