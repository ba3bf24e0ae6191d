<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConfigMesasGrafico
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgConfigMesasGrafico))
        Me.btnAgrupar = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDesagrupar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnDesmarcar = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnPrecios = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.btnMuro = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAgrupar
        '
        Me.btnAgrupar.BackColor = System.Drawing.Color.White
        Me.btnAgrupar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgrupar.ForeColor = System.Drawing.Color.Navy
        Me.btnAgrupar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAgrupar.ImageIndex = 1
        Me.btnAgrupar.ImageList = Me.ImageList1
        Me.btnAgrupar.Location = New System.Drawing.Point(3, 3)
        Me.btnAgrupar.Name = "btnAgrupar"
        Me.btnAgrupar.Size = New System.Drawing.Size(111, 51)
        Me.btnAgrupar.TabIndex = 0
        Me.btnAgrupar.Text = "AGRUPAR"
        Me.btnAgrupar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgrupar.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "wall.jpg")
        '
        'btnDesagrupar
        '
        Me.btnDesagrupar.BackColor = System.Drawing.Color.White
        Me.btnDesagrupar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesagrupar.ForeColor = System.Drawing.Color.Navy
        Me.btnDesagrupar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDesagrupar.ImageIndex = 0
        Me.btnDesagrupar.ImageList = Me.ImageList1
        Me.btnDesagrupar.Location = New System.Drawing.Point(114, 3)
        Me.btnDesagrupar.Name = "btnDesagrupar"
        Me.btnDesagrupar.Size = New System.Drawing.Size(122, 51)
        Me.btnDesagrupar.TabIndex = 1
        Me.btnDesagrupar.Text = "DESAGRUPAR"
        Me.btnDesagrupar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDesagrupar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(852, 3)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(87, 51)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "SALIR"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAñadir
        '
        Me.btnAñadir.BackColor = System.Drawing.Color.White
        Me.btnAñadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadir.ForeColor = System.Drawing.Color.Navy
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAñadir.Location = New System.Drawing.Point(236, 3)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(87, 51)
        Me.btnAñadir.TabIndex = 2
        Me.btnAñadir.Text = "AÑADIR"
        Me.btnAñadir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAñadir.UseVisualStyleBackColor = False
        '
        'btnQuitar
        '
        Me.btnQuitar.BackColor = System.Drawing.Color.White
        Me.btnQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitar.ForeColor = System.Drawing.Color.Navy
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
        Me.btnQuitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnQuitar.Location = New System.Drawing.Point(323, 3)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(89, 51)
        Me.btnQuitar.TabIndex = 3
        Me.btnQuitar.Text = "QUITAR"
        Me.btnQuitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuitar.UseVisualStyleBackColor = False
        '
        'btnDesmarcar
        '
        Me.btnDesmarcar.BackColor = System.Drawing.Color.White
        Me.btnDesmarcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesmarcar.ForeColor = System.Drawing.Color.Navy
        Me.btnDesmarcar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDesmarcar.Location = New System.Drawing.Point(604, 3)
        Me.btnDesmarcar.Name = "btnDesmarcar"
        Me.btnDesmarcar.Size = New System.Drawing.Size(122, 51)
        Me.btnDesmarcar.TabIndex = 6
        Me.btnDesmarcar.Text = "DESMARCAR SELECCIONES"
        Me.btnDesmarcar.UseVisualStyleBackColor = False
        '
        'btnModificar
        '
        Me.btnModificar.BackColor = System.Drawing.Color.White
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.ForeColor = System.Drawing.Color.Navy
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificar.Location = New System.Drawing.Point(499, 3)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(105, 51)
        Me.btnModificar.TabIndex = 7
        Me.btnModificar.Text = "MODIFICAR"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnPrecios
        '
        Me.btnPrecios.BackColor = System.Drawing.Color.White
        Me.btnPrecios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrecios.ForeColor = System.Drawing.Color.Navy
        Me.btnPrecios.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrecios.Location = New System.Drawing.Point(726, 3)
        Me.btnPrecios.Name = "btnPrecios"
        Me.btnPrecios.Size = New System.Drawing.Size(105, 51)
        Me.btnPrecios.TabIndex = 8
        Me.btnPrecios.Text = "LISTAS DE PRECIOS"
        Me.btnPrecios.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnMuro)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnAgrupar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnPrecios)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnDesagrupar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnModificar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCancelar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnDesmarcar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnAñadir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnQuitar)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Size = New System.Drawing.Size(943, 567)
        Me.SplitContainer1.SplitterDistance = 56
        Me.SplitContainer1.TabIndex = 9
        '
        'btnMuro
        '
        Me.btnMuro.BackColor = System.Drawing.Color.White
        Me.btnMuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMuro.ForeColor = System.Drawing.Color.Navy
        Me.btnMuro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMuro.ImageIndex = 2
        Me.btnMuro.ImageList = Me.ImageList1
        Me.btnMuro.Location = New System.Drawing.Point(412, 3)
        Me.btnMuro.Name = "btnMuro"
        Me.btnMuro.Size = New System.Drawing.Size(87, 51)
        Me.btnMuro.TabIndex = 9
        Me.btnMuro.Text = "MURO"
        Me.btnMuro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMuro.UseVisualStyleBackColor = False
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
        Me.Panel3.Size = New System.Drawing.Size(943, 507)
        Me.Panel3.TabIndex = 11
        Me.Panel3.TabStop = True
        '
        'dlgConfigMesasGrafico
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(943, 567)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConfigMesasGrafico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion de Mesas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnMuro As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnAgrupar As System.Windows.Forms.Button
    Friend WithEvents btnDesagrupar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnDesmarcar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnPrecios As System.Windows.Forms.Button
End Class
