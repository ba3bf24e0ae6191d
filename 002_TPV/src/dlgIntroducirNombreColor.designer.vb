<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgIntroducirNombreColor
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  Friend WithEvents btnCancelar As System.Windows.Forms.Button
  Friend WithEvents btnAceptar As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.btnCancelar = New System.Windows.Forms.Button
    Me.btnAceptar = New System.Windows.Forms.Button
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.txtNombre = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.lbNColor = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnCancelar
    '
    Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnCancelar.Location = New System.Drawing.Point(120, 96)
    Me.btnCancelar.Name = "btnCancelar"
    Me.btnCancelar.Size = New System.Drawing.Size(92, 30)
    Me.btnCancelar.TabIndex = 2
    Me.btnCancelar.Text = "Cancelar"
    '
    'btnAceptar
    '
    Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnAceptar.Location = New System.Drawing.Point(24, 96)
    Me.btnAceptar.Name = "btnAceptar"
    Me.btnAceptar.Size = New System.Drawing.Size(92, 30)
    Me.btnAceptar.TabIndex = 1
    Me.btnAceptar.Text = "Aceptar"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.txtNombre)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.lbNColor)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(215, 75)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    '
    'txtNombre
    '
    Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNombre.Location = New System.Drawing.Point(60, 45)
    Me.txtNombre.MaxLength = 10
    Me.txtNombre.Name = "txtNombre"
    Me.txtNombre.Size = New System.Drawing.Size(147, 20)
    Me.txtNombre.TabIndex = 0
    Me.txtNombre.Text = ""
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(6, 45)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(51, 20)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Nombre:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lbNColor
    '
    Me.lbNColor.BackColor = System.Drawing.SystemColors.Info
    Me.lbNColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lbNColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbNColor.Location = New System.Drawing.Point(60, 21)
    Me.lbNColor.Name = "lbNColor"
    Me.lbNColor.Size = New System.Drawing.Size(60, 20)
    Me.lbNColor.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(15, 21)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(40, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Color:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'dlgIntroducirNombreColor
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(232, 137)
    Me.ControlBox = False
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.btnCancelar)
    Me.Controls.Add(Me.btnAceptar)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.KeyPreview = True
    Me.Name = "dlgIntroducirNombreColor"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Introducir nombre de color"
    Me.GroupBox1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtNombre As System.Windows.Forms.TextBox
  Friend WithEvents lbNColor As System.Windows.Forms.Label
End Class
