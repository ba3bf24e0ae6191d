<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFichador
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents btnFichador As System.Windows.Forms.Button
    Friend WithEvents lblAccion As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNUsuario As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFichador))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtTarjeta = New System.Windows.Forms.TextBox
        Me.btnFichador = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.lblAccion = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblNUsuario = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTarjeta)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(149, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 54)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PASAR TARJETA"
        '
        'txtTarjeta
        '
        Me.txtTarjeta.Location = New System.Drawing.Point(76, 24)
        Me.txtTarjeta.Name = "txtTarjeta"
        Me.txtTarjeta.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtTarjeta.Size = New System.Drawing.Size(114, 22)
        Me.txtTarjeta.TabIndex = 0
        Me.txtTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnFichador
        '
        Me.btnFichador.BackColor = System.Drawing.Color.Navy
        Me.btnFichador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFichador.ForeColor = System.Drawing.Color.White
        Me.btnFichador.Image = CType(resources.GetObject("btnFichador.Image"), System.Drawing.Image)
        Me.btnFichador.Location = New System.Drawing.Point(147, 159)
        Me.btnFichador.Name = "btnFichador"
        Me.btnFichador.Size = New System.Drawing.Size(86, 73)
        Me.btnFichador.TabIndex = 64
        Me.btnFichador.Text = "&FICHAR"
        Me.btnFichador.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFichador.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Navy
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.White
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.Location = New System.Drawing.Point(332, 159)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(84, 73)
        Me.btnSalir.TabIndex = 65
        Me.btnSalir.Text = "&SALIR"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'lblAccion
        '
        Me.lblAccion.BackColor = System.Drawing.Color.LightGreen
        Me.lblAccion.ForeColor = System.Drawing.Color.Black
        Me.lblAccion.Location = New System.Drawing.Point(17, 102)
        Me.lblAccion.Name = "lblAccion"
        Me.lblAccion.Size = New System.Drawing.Size(532, 42)
        Me.lblAccion.TabIndex = 66
        Me.lblAccion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAccion.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 400
        '
        'lblNUsuario
        '
        Me.lblNUsuario.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNUsuario.ForeColor = System.Drawing.Color.Black
        Me.lblNUsuario.Location = New System.Drawing.Point(99, 69)
        Me.lblNUsuario.Name = "lblNUsuario"
        Me.lblNUsuario.Size = New System.Drawing.Size(42, 23)
        Me.lblNUsuario.TabIndex = 67
        '
        'lblUsuario
        '
        Me.lblUsuario.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblUsuario.ForeColor = System.Drawing.Color.Black
        Me.lblUsuario.Location = New System.Drawing.Point(144, 69)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(405, 23)
        Me.lblUsuario.TabIndex = 68
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 23)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "USUARIO:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgFichador
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(564, 240)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.lblNUsuario)
        Me.Controls.Add(Me.lblAccion)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnFichador)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFichador"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FICHADOR"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
