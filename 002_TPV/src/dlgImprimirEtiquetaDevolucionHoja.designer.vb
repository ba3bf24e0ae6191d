<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgImprimirEtiquetaDevolucionHoja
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

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Documento As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdImpresora As System.Windows.Forms.PrintDialog
    Friend WithEvents ppdImpresion As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnPrevisualizar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEtiquetaInicio As System.Windows.Forms.TextBox
    Friend WithEvents lbEtiqueta As System.Windows.Forms.Label
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lbNEtiqueta As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgImprimirEtiquetaDevolucionHoja))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnPrevisualizar = New System.Windows.Forms.Button
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog
        Me.Documento = New System.Drawing.Printing.PrintDocument
        Me.pdImpresora = New System.Windows.Forms.PrintDialog
        Me.ppdImpresion = New System.Windows.Forms.PrintPreviewDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEtiquetaInicio = New System.Windows.Forms.TextBox
        Me.lbEtiqueta = New System.Windows.Forms.Label
        Me.btnExaminar = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.lbNEtiqueta = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrevisualizar)
        Me.Panel1.Controls.Add(Me.btnCerrar)
        Me.Panel1.Controls.Add(Me.btnImprimir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 79)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(673, 48)
        Me.Panel1.TabIndex = 5
        '
        'btnPrevisualizar
        '
        Me.btnPrevisualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevisualizar.Location = New System.Drawing.Point(156, 9)
        Me.btnPrevisualizar.Name = "btnPrevisualizar"
        Me.btnPrevisualizar.Size = New System.Drawing.Size(105, 30)
        Me.btnPrevisualizar.TabIndex = 2
        Me.btnPrevisualizar.Text = "&Previsualizar"
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(378, 9)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(105, 30)
        Me.btnCerrar.TabIndex = 1
        Me.btnCerrar.Text = "&Cerrar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(267, 9)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(105, 30)
        Me.btnImprimir.TabIndex = 0
        Me.btnImprimir.Text = "&Imprimir"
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
        Me.ppdImpresion.Enabled = True
        Me.ppdImpresion.Icon = CType(resources.GetObject("ppdImpresion.Icon"), System.Drawing.Icon)
        Me.ppdImpresion.Location = New System.Drawing.Point(446, 17)
        Me.ppdImpresion.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdImpresion.Name = "ppdImpresion"
        Me.ppdImpresion.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdImpresion.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 18)
        Me.Label1.TabIndex = 92
        Me.Label1.Text = "Nº Etiqueta de inicio:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtiquetaInicio
        '
        Me.txtEtiquetaInicio.Location = New System.Drawing.Point(117, 48)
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
        Me.lbEtiqueta.Location = New System.Drawing.Point(174, 24)
        Me.lbEtiqueta.Name = "lbEtiqueta"
        Me.lbEtiqueta.Size = New System.Drawing.Size(459, 18)
        Me.lbEtiqueta.TabIndex = 90
        '
        'btnExaminar
        '
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.Location = New System.Drawing.Point(639, 21)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(27, 24)
        Me.btnExaminar.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.btnExaminar, "Cargar Formato de Etiqueta")
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 24)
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
        Me.lbNEtiqueta.Location = New System.Drawing.Point(117, 24)
        Me.lbNEtiqueta.Name = "lbNEtiqueta"
        Me.lbNEtiqueta.Size = New System.Drawing.Size(51, 18)
        Me.lbNEtiqueta.TabIndex = 87
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtEtiquetaInicio)
        Me.GroupBox1.Controls.Add(Me.lbEtiqueta)
        Me.GroupBox1.Controls.Add(Me.btnExaminar)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.lbNEtiqueta)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(673, 127)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'dlgImprimirEtiquetaDevolucionHoja
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(673, 127)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgImprimirEtiquetaDevolucionHoja"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir Etiqueta Devolución"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
