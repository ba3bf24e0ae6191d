<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgImprimirEtiquetasHoja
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgImprimirEtiquetasHoja))
        Me.cCodigo = New System.Windows.Forms.ColumnHeader()
        Me.cArticulo = New System.Windows.Forms.ColumnHeader()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExaminar = New System.Windows.Forms.Button()
        Me.btnBorrarBuffer = New System.Windows.Forms.Button()
        Me.btnQuitar = New System.Windows.Forms.Button()
        Me.cNomArticulo = New System.Windows.Forms.ColumnHeader()
        Me.cTalla = New System.Windows.Forms.ColumnHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPrevisualizar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEtiquetaInicio = New System.Windows.Forms.TextBox()
        Me.lbEtiqueta = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lbNEtiqueta = New System.Windows.Forms.Label()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.cPVP = New System.Windows.Forms.ColumnHeader()
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog()
        Me.Documento = New System.Drawing.Printing.PrintDocument()
        Me.pdImpresora = New System.Windows.Forms.PrintDialog()
        Me.ppdImpresion = New System.Windows.Forms.PrintPreviewDialog()
        Me.Panel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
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
        'btnExaminar
        '
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"),System.Drawing.Image)
        Me.btnExaminar.Location = New System.Drawing.Point(639, 408)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(27, 24)
        Me.btnExaminar.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.btnExaminar, "Cargar Formato de Etiqueta")
        '
        'btnBorrarBuffer
        '
        Me.btnBorrarBuffer.Image = CType(resources.GetObject("btnBorrarBuffer.Image"),System.Drawing.Image)
        Me.btnBorrarBuffer.Location = New System.Drawing.Point(639, 45)
        Me.btnBorrarBuffer.Name = "btnBorrarBuffer"
        Me.btnBorrarBuffer.Size = New System.Drawing.Size(27, 24)
        Me.btnBorrarBuffer.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnBorrarBuffer, "Borrar Todas las Etiquetas (F3)")
        '
        'btnQuitar
        '
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"),System.Drawing.Image)
        Me.btnQuitar.Location = New System.Drawing.Point(639, 18)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(27, 24)
        Me.btnQuitar.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnQuitar, "Eliminar Etiqueta (F3)")
        '
        'cNomArticulo
        '
        Me.cNomArticulo.Text = "Nombre"
        Me.cNomArticulo.Width = 318
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 66
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrevisualizar)
        Me.Panel1.Controls.Add(Me.btnCerrar)
        Me.Panel1.Controls.Add(Me.btnImprimir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 472)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(673, 45)
        Me.Panel1.TabIndex = 5
        '
        'btnPrevisualizar
        '
        Me.btnPrevisualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnPrevisualizar.Location = New System.Drawing.Point(173, 9)
        Me.btnPrevisualizar.Name = "btnPrevisualizar"
        Me.btnPrevisualizar.Size = New System.Drawing.Size(105, 30)
        Me.btnPrevisualizar.TabIndex = 2
        Me.btnPrevisualizar.Text = "&Previsualizar"
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(395, 9)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(105, 30)
        Me.btnCerrar.TabIndex = 1
        Me.btnCerrar.Text = "&Cerrar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(284, 9)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(105, 30)
        Me.btnImprimir.TabIndex = 0
        Me.btnImprimir.Text = "&Imprimir"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtEtiquetaInicio)
        Me.GroupBox1.Controls.Add(Me.lbEtiqueta)
        Me.GroupBox1.Controls.Add(Me.btnExaminar)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.lbNEtiqueta)
        Me.GroupBox1.Controls.Add(Me.btnBorrarBuffer)
        Me.GroupBox1.Controls.Add(Me.btnQuitar)
        Me.GroupBox1.Controls.Add(Me.Tabla)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(673, 472)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Tabla de Impresión de Etiquetas"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 435)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 18)
        Me.Label1.TabIndex = 92
        Me.Label1.Text = "Nº Etiqueta de inicio:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtiquetaInicio
        '
        Me.txtEtiquetaInicio.Location = New System.Drawing.Point(117, 435)
        Me.txtEtiquetaInicio.Name = "txtEtiquetaInicio"
        Me.txtEtiquetaInicio.Size = New System.Drawing.Size(33, 20)
        Me.txtEtiquetaInicio.TabIndex = 91
        Me.txtEtiquetaInicio.Text = "1"
        Me.txtEtiquetaInicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbEtiqueta
        '
        Me.lbEtiqueta.BackColor = System.Drawing.Color.White
        Me.lbEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbEtiqueta.Location = New System.Drawing.Point(168, 411)
        Me.lbEtiqueta.Name = "lbEtiqueta"
        Me.lbEtiqueta.Size = New System.Drawing.Size(465, 18)
        Me.lbEtiqueta.TabIndex = 90
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 411)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(111, 18)
        Me.Label28.TabIndex = 88
        Me.Label28.Text = "Formato de Etiqueta:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbNEtiqueta
        '
        Me.lbNEtiqueta.BackColor = System.Drawing.Color.White
        Me.lbNEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbNEtiqueta.Location = New System.Drawing.Point(117, 411)
        Me.lbNEtiqueta.Name = "lbNEtiqueta"
        Me.lbNEtiqueta.Size = New System.Drawing.Size(51, 18)
        Me.lbNEtiqueta.TabIndex = 87
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodigo, Me.cArticulo, Me.cNomArticulo, Me.cTalla, Me.cPVP})
        Me.Tabla.FullRowSelect = true
        Me.Tabla.Location = New System.Drawing.Point(6, 18)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(627, 387)
        Me.Tabla.TabIndex = 1
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cPVP
        '
        Me.cPVP.Text = "PVP"
        Me.cPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPVP.Width = 95
        '
        'AbrirArchivo
        '
        Me.AbrirArchivo.Filter = "Archivos de Formato de Etiquetas (*.cmd)|*.cmd"
        '
        'Documento
        '
        '
        'pdImpresora
        '
        '
        'ppdImpresion
        '
        Me.ppdImpresion.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdImpresion.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdImpresion.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdImpresion.Enabled = true
        Me.ppdImpresion.Icon = CType(resources.GetObject("ppdImpresion.Icon"),System.Drawing.Icon)
        Me.ppdImpresion.Location = New System.Drawing.Point(22, 29)
        Me.ppdImpresion.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdImpresion.Name = "ppdImpresion"
        Me.ppdImpresion.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdImpresion.Visible = false
        '
        'dlgImprimirEtiquetasHoja
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(673, 517)
        Me.ControlBox = false
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "dlgImprimirEtiquetasHoja"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir Etiquetas"
        Me.Panel1.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cNomArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnBorrarBuffer As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lbNEtiqueta As System.Windows.Forms.Label
    Friend WithEvents lbEtiqueta As System.Windows.Forms.Label
    Friend WithEvents Documento As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdImpresora As System.Windows.Forms.PrintDialog
    Friend WithEvents ppdImpresion As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnPrevisualizar As System.Windows.Forms.Button
    Friend WithEvents txtEtiquetaInicio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
End Class
