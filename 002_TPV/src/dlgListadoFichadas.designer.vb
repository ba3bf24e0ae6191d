<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgListadoFichadas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ckDetalleOper As System.Windows.Forms.CheckBox
    Friend WithEvents opNoAgrupar As System.Windows.Forms.RadioButton
    Friend WithEvents OpUsuarios As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgListadoFichadas))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ckDetalleOper = New System.Windows.Forms.CheckBox
        Me.opNoAgrupar = New System.Windows.Forms.RadioButton
        Me.OpUsuarios = New System.Windows.Forms.RadioButton
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.ckDetalleOper)
        Me.GroupBox3.Controls.Add(Me.opNoAgrupar)
        Me.GroupBox3.Controls.Add(Me.OpUsuarios)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(192, 68)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Agrupar Por"
        '
        'ckDetalleOper
        '
        Me.ckDetalleOper.Checked = True
        Me.ckDetalleOper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDetalleOper.Location = New System.Drawing.Point(105, 39)
        Me.ckDetalleOper.Name = "ckDetalleOper"
        Me.ckDetalleOper.Size = New System.Drawing.Size(79, 21)
        Me.ckDetalleOper.TabIndex = 7
        Me.ckDetalleOper.Text = "&Detallado"
        '
        'opNoAgrupar
        '
        Me.opNoAgrupar.BackColor = System.Drawing.SystemColors.Control
        Me.opNoAgrupar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNoAgrupar.Location = New System.Drawing.Point(15, 21)
        Me.opNoAgrupar.Name = "opNoAgrupar"
        Me.opNoAgrupar.Size = New System.Drawing.Size(162, 18)
        Me.opNoAgrupar.TabIndex = 0
        Me.opNoAgrupar.Text = "&No Agrupar"
        '
        'OpUsuarios
        '
        Me.OpUsuarios.BackColor = System.Drawing.SystemColors.Control
        Me.OpUsuarios.Checked = True
        Me.OpUsuarios.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpUsuarios.Location = New System.Drawing.Point(15, 42)
        Me.OpUsuarios.Name = "OpUsuarios"
        Me.OpUsuarios.Size = New System.Drawing.Size(81, 18)
        Me.OpUsuarios.TabIndex = 1
        Me.OpUsuarios.TabStop = True
        Me.OpUsuarios.Text = "&Usuarios"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(113, 87)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(66, 30)
        Me.btnCancelar.TabIndex = 14
        Me.btnCancelar.Text = "&Salir"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(32, 87)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(66, 30)
        Me.btnAceptar.TabIndex = 13
        Me.btnAceptar.Text = "&Listar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgListadoFichadas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(210, 127)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgListadoFichadas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Listado Fichadas"
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
