<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTratamientos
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
    Friend WithEvents lstTratamientos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAñadirHistorial As System.Windows.Forms.Button
    Friend WithEvents btnEliminarHistorial As System.Windows.Forms.Button
    Friend WithEvents btnModificarHistorial As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgTratamientos))
        Me.lstTratamientos = New System.Windows.Forms.ListView
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.btnAñadirHistorial = New System.Windows.Forms.Button
        Me.btnEliminarHistorial = New System.Windows.Forms.Button
        Me.btnModificarHistorial = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstTratamientos
        '
        Me.lstTratamientos.BackColor = System.Drawing.Color.White
        Me.lstTratamientos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTratamientos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstTratamientos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTratamientos.FullRowSelect = True
        Me.lstTratamientos.GridLines = True
        Me.lstTratamientos.HideSelection = False
        Me.lstTratamientos.Location = New System.Drawing.Point(9, 6)
        Me.lstTratamientos.Name = "lstTratamientos"
        Me.lstTratamientos.Size = New System.Drawing.Size(378, 255)
        Me.lstTratamientos.TabIndex = 17
        Me.lstTratamientos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "NTratamiento"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Tratamiento"
        Me.ColumnHeader16.Width = 354
        '
        'btnAñadirHistorial
        '
        Me.btnAñadirHistorial.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirHistorial.ForeColor = System.Drawing.Color.Green
        Me.btnAñadirHistorial.Location = New System.Drawing.Point(393, 30)
        Me.btnAñadirHistorial.Name = "btnAñadirHistorial"
        Me.btnAñadirHistorial.Size = New System.Drawing.Size(27, 21)
        Me.btnAñadirHistorial.TabIndex = 21
        Me.btnAñadirHistorial.Text = "+"
        '
        'btnEliminarHistorial
        '
        Me.btnEliminarHistorial.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarHistorial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminarHistorial.Location = New System.Drawing.Point(393, 54)
        Me.btnEliminarHistorial.Name = "btnEliminarHistorial"
        Me.btnEliminarHistorial.Size = New System.Drawing.Size(27, 21)
        Me.btnEliminarHistorial.TabIndex = 22
        Me.btnEliminarHistorial.Text = "-"
        '
        'btnModificarHistorial
        '
        Me.btnModificarHistorial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarHistorial.Image = CType(resources.GetObject("btnModificarHistorial.Image"), System.Drawing.Image)
        Me.btnModificarHistorial.Location = New System.Drawing.Point(393, 6)
        Me.btnModificarHistorial.Name = "btnModificarHistorial"
        Me.btnModificarHistorial.Size = New System.Drawing.Size(27, 21)
        Me.btnModificarHistorial.TabIndex = 23
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(174, 270)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 27)
        Me.btnCancelar.TabIndex = 24
        Me.btnCancelar.Text = "Cerrar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgTratamientos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(427, 305)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAñadirHistorial)
        Me.Controls.Add(Me.btnEliminarHistorial)
        Me.Controls.Add(Me.btnModificarHistorial)
        Me.Controls.Add(Me.lstTratamientos)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTratamientos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tratamientos"
        Me.ResumeLayout(False)

    End Sub
End Class
