Partial Class dlgMesasGrafico
#Region "Código generado por el Diseñador de Windows Forms "
    Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HolaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
	Friend WithEvents Split As System.Windows.Forms.SplitContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgMesasGrafico))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Split = New System.Windows.Forms.SplitContainer
        Me.btnPredeterminar = New System.Windows.Forms.Button
        Me.btnDesasignar = New System.Windows.Forms.Button
        Me.btnAsignarCamarero = New System.Windows.Forms.Button
        Me.btnConfigMesas = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Split.Panel1.SuspendLayout()
        Me.Split.Panel2.SuspendLayout()
        Me.Split.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(860, 621)
        Me.Panel3.TabIndex = 10
        Me.Panel3.TabStop = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "images.gif")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HolaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(107, 26)
        '
        'HolaToolStripMenuItem
        '
        Me.HolaToolStripMenuItem.Name = "HolaToolStripMenuItem"
        Me.HolaToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.HolaToolStripMenuItem.Text = "Hola"
        '
        'Split
        '
        Me.Split.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split.Location = New System.Drawing.Point(0, 0)
        Me.Split.Name = "Split"
        '
        'Split.Panel1
        '
        Me.Split.Panel1.Controls.Add(Me.Panel3)
        '
        'Split.Panel2
        '
        Me.Split.Panel2.Controls.Add(Me.Button1)
        Me.Split.Panel2.Controls.Add(Me.btnPredeterminar)
        Me.Split.Panel2.Controls.Add(Me.btnDesasignar)
        Me.Split.Panel2.Controls.Add(Me.btnAsignarCamarero)
        Me.Split.Panel2.Controls.Add(Me.btnConfigMesas)
        Me.Split.Panel2.Controls.Add(Me.btnCancelar)
        Me.Split.Panel2.Controls.Add(Me.btnAceptar)
        Me.Split.Size = New System.Drawing.Size(991, 621)
        Me.Split.SplitterDistance = 860
        Me.Split.TabIndex = 39
        '
        'btnPredeterminar
        '
        Me.btnPredeterminar.BackColor = System.Drawing.Color.White
        Me.btnPredeterminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPredeterminar.ForeColor = System.Drawing.Color.Navy
        Me.btnPredeterminar.Location = New System.Drawing.Point(1, 382)
        Me.btnPredeterminar.Name = "btnPredeterminar"
        Me.btnPredeterminar.Size = New System.Drawing.Size(121, 72)
        Me.btnPredeterminar.TabIndex = 14
        Me.btnPredeterminar.Text = "MESA POR DEFECTO"
        Me.btnPredeterminar.UseVisualStyleBackColor = False
        '
        'btnDesasignar
        '
        Me.btnDesasignar.BackColor = System.Drawing.Color.White
        Me.btnDesasignar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesasignar.ForeColor = System.Drawing.Color.Navy
        Me.btnDesasignar.Location = New System.Drawing.Point(1, 306)
        Me.btnDesasignar.Name = "btnDesasignar"
        Me.btnDesasignar.Size = New System.Drawing.Size(121, 72)
        Me.btnDesasignar.TabIndex = 13
        Me.btnDesasignar.Text = "DESASIGNAR CAMARERO"
        Me.btnDesasignar.UseVisualStyleBackColor = False
        '
        'btnAsignarCamarero
        '
        Me.btnAsignarCamarero.BackColor = System.Drawing.Color.White
        Me.btnAsignarCamarero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsignarCamarero.ForeColor = System.Drawing.Color.Navy
        Me.btnAsignarCamarero.Location = New System.Drawing.Point(1, 230)
        Me.btnAsignarCamarero.Name = "btnAsignarCamarero"
        Me.btnAsignarCamarero.Size = New System.Drawing.Size(121, 72)
        Me.btnAsignarCamarero.TabIndex = 12
        Me.btnAsignarCamarero.Text = "ASIGNAR CAMARERO"
        Me.btnAsignarCamarero.UseVisualStyleBackColor = False
        '
        'btnConfigMesas
        '
        Me.btnConfigMesas.BackColor = System.Drawing.Color.White
        Me.btnConfigMesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfigMesas.ForeColor = System.Drawing.Color.Navy
        Me.btnConfigMesas.Location = New System.Drawing.Point(0, 154)
        Me.btnConfigMesas.Name = "btnConfigMesas"
        Me.btnConfigMesas.Size = New System.Drawing.Size(121, 72)
        Me.btnConfigMesas.TabIndex = 11
        Me.btnConfigMesas.Text = "CONFIGURAR MESAS"
        Me.btnConfigMesas.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Location = New System.Drawing.Point(0, 79)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(121, 72)
        Me.btnCancelar.TabIndex = 10
        Me.btnCancelar.Text = "CANCELAR"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Location = New System.Drawing.Point(0, 3)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(121, 72)
        Me.btnAceptar.TabIndex = 9
        Me.btnAceptar.Text = "ACEPTAR"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(1, 543)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 72)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "SELECCIONAR SALA"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'dlgMesasGrafico
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(991, 621)
        Me.ControlBox = False
        Me.Controls.Add(Me.Split)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(76, 120)
        Me.Name = "dlgMesasGrafico"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELECCIONAR MESA"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Split.Panel1.ResumeLayout(False)
        Me.Split.Panel2.ResumeLayout(False)
        Me.Split.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btnPredeterminar As System.Windows.Forms.Button
	Friend WithEvents btnDesasignar As System.Windows.Forms.Button
	Friend WithEvents btnAsignarCamarero As System.Windows.Forms.Button
	Friend WithEvents btnConfigMesas As System.Windows.Forms.Button
	Friend WithEvents btnCancelar As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents btnAceptar As System.Windows.Forms.Button
#End Region 
End Class
