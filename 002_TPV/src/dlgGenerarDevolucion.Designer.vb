<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGenerarDevolucion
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
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPendiente = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.grTarjetas = New System.Windows.Forms.GroupBox()
        Me.opOtras = New System.Windows.Forms.RadioButton()
        Me.opAmex = New System.Windows.Forms.RadioButton()
        Me.opServRed = New System.Windows.Forms.RadioButton()
        Me.op4B = New System.Windows.Forms.RadioButton()
        Me.op6000 = New System.Windows.Forms.RadioButton()
        Me.opMaster = New System.Windows.Forms.RadioButton()
        Me.opVisa = New System.Windows.Forms.RadioButton()
        Me.OpTarjeta = New System.Windows.Forms.RadioButton()
        Me.OpEfectivo = New System.Windows.Forms.RadioButton()
        Me.ckImprimir = New System.Windows.Forms.CheckBox()
        Me.grTarjetas.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtEntrega
        '
        Me.txtEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrega.ForeColor = System.Drawing.Color.Navy
        Me.txtEntrega.Location = New System.Drawing.Point(231, 57)
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.Size = New System.Drawing.Size(132, 26)
        Me.txtEntrega.TabIndex = 0
        Me.txtEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 24)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "IMPORTE A DEVOLVER:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 24)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "TOTAL DEVOLUCIÓN:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Location = New System.Drawing.Point(231, 18)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(132, 24)
        Me.lblTotal.TabIndex = 116
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 24)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "IMPORTE PENDIENTE:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPendiente
        '
        Me.lblPendiente.BackColor = System.Drawing.SystemColors.Info
        Me.lblPendiente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPendiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendiente.ForeColor = System.Drawing.Color.Black
        Me.lblPendiente.Location = New System.Drawing.Point(231, 99)
        Me.lblPendiente.Name = "lblPendiente"
        Me.lblPendiente.Size = New System.Drawing.Size(132, 24)
        Me.lblPendiente.TabIndex = 118
        Me.lblPendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Location = New System.Drawing.Point(285, 240)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(112, 72)
        Me.btnCancelar.TabIndex = 121
        Me.btnCancelar.Text = "CANCELAR"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Location = New System.Drawing.Point(165, 240)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(112, 72)
        Me.btnAceptar.TabIndex = 120
        Me.btnAceptar.Text = "ACEPTAR"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'grTarjetas
        '
        Me.grTarjetas.Controls.Add(Me.opOtras)
        Me.grTarjetas.Controls.Add(Me.opAmex)
        Me.grTarjetas.Controls.Add(Me.opServRed)
        Me.grTarjetas.Controls.Add(Me.op4B)
        Me.grTarjetas.Controls.Add(Me.op6000)
        Me.grTarjetas.Controls.Add(Me.opMaster)
        Me.grTarjetas.Controls.Add(Me.opVisa)
        Me.grTarjetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grTarjetas.ForeColor = System.Drawing.Color.White
        Me.grTarjetas.Location = New System.Drawing.Point(15, 135)
        Me.grTarjetas.Name = "grTarjetas"
        Me.grTarjetas.Size = New System.Drawing.Size(536, 96)
        Me.grTarjetas.TabIndex = 127
        Me.grTarjetas.TabStop = False
        Me.grTarjetas.Text = "TARJETAS"
        Me.grTarjetas.Visible = False
        '
        'opOtras
        '
        Me.opOtras.Appearance = System.Windows.Forms.Appearance.Button
        Me.opOtras.BackColor = System.Drawing.Color.White
        Me.opOtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOtras.ForeColor = System.Drawing.Color.Black
        Me.opOtras.Location = New System.Drawing.Point(448, 32)
        Me.opOtras.Name = "opOtras"
        Me.opOtras.Size = New System.Drawing.Size(72, 56)
        Me.opOtras.TabIndex = 6
        Me.opOtras.Text = "OTRAS (F10)"
        Me.opOtras.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opOtras.UseVisualStyleBackColor = False
        '
        'opAmex
        '
        Me.opAmex.Appearance = System.Windows.Forms.Appearance.Button
        Me.opAmex.BackColor = System.Drawing.Color.White
        Me.opAmex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAmex.ForeColor = System.Drawing.Color.Black
        Me.opAmex.Location = New System.Drawing.Point(376, 32)
        Me.opAmex.Name = "opAmex"
        Me.opAmex.Size = New System.Drawing.Size(72, 56)
        Me.opAmex.TabIndex = 5
        Me.opAmex.Text = "AMERICAN EXPRESS (F9)"
        Me.opAmex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opAmex.UseVisualStyleBackColor = False
        '
        'opServRed
        '
        Me.opServRed.Appearance = System.Windows.Forms.Appearance.Button
        Me.opServRed.BackColor = System.Drawing.Color.White
        Me.opServRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opServRed.ForeColor = System.Drawing.Color.Black
        Me.opServRed.Location = New System.Drawing.Point(304, 32)
        Me.opServRed.Name = "opServRed"
        Me.opServRed.Size = New System.Drawing.Size(72, 56)
        Me.opServRed.TabIndex = 4
        Me.opServRed.Text = "SERVI RED    (F8)"
        Me.opServRed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opServRed.UseVisualStyleBackColor = False
        '
        'op4B
        '
        Me.op4B.Appearance = System.Windows.Forms.Appearance.Button
        Me.op4B.BackColor = System.Drawing.Color.White
        Me.op4B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.op4B.ForeColor = System.Drawing.Color.Black
        Me.op4B.Location = New System.Drawing.Point(232, 32)
        Me.op4B.Name = "op4B"
        Me.op4B.Size = New System.Drawing.Size(72, 56)
        Me.op4B.TabIndex = 3
        Me.op4B.Text = "4B      (F7)"
        Me.op4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.op4B.UseVisualStyleBackColor = False
        '
        'op6000
        '
        Me.op6000.Appearance = System.Windows.Forms.Appearance.Button
        Me.op6000.BackColor = System.Drawing.Color.White
        Me.op6000.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.op6000.ForeColor = System.Drawing.Color.Black
        Me.op6000.Location = New System.Drawing.Point(160, 32)
        Me.op6000.Name = "op6000"
        Me.op6000.Size = New System.Drawing.Size(72, 56)
        Me.op6000.TabIndex = 2
        Me.op6000.Text = "RED 6000 (F6)"
        Me.op6000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.op6000.UseVisualStyleBackColor = False
        '
        'opMaster
        '
        Me.opMaster.Appearance = System.Windows.Forms.Appearance.Button
        Me.opMaster.BackColor = System.Drawing.Color.White
        Me.opMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opMaster.ForeColor = System.Drawing.Color.Black
        Me.opMaster.Location = New System.Drawing.Point(88, 32)
        Me.opMaster.Name = "opMaster"
        Me.opMaster.Size = New System.Drawing.Size(72, 56)
        Me.opMaster.TabIndex = 1
        Me.opMaster.Text = "MASTER CARD (F5)"
        Me.opMaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opMaster.UseVisualStyleBackColor = False
        '
        'opVisa
        '
        Me.opVisa.Appearance = System.Windows.Forms.Appearance.Button
        Me.opVisa.BackColor = System.Drawing.Color.White
        Me.opVisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVisa.ForeColor = System.Drawing.Color.Black
        Me.opVisa.Location = New System.Drawing.Point(16, 32)
        Me.opVisa.Name = "opVisa"
        Me.opVisa.Size = New System.Drawing.Size(72, 56)
        Me.opVisa.TabIndex = 0
        Me.opVisa.Text = "VISA (F4)"
        Me.opVisa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opVisa.UseVisualStyleBackColor = False
        '
        'OpTarjeta
        '
        Me.OpTarjeta.BackColor = System.Drawing.Color.White
        Me.OpTarjeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpTarjeta.ForeColor = System.Drawing.Color.Navy
        Me.OpTarjeta.Location = New System.Drawing.Point(381, 51)
        Me.OpTarjeta.Name = "OpTarjeta"
        Me.OpTarjeta.Size = New System.Drawing.Size(144, 24)
        Me.OpTarjeta.TabIndex = 126
        Me.OpTarjeta.Text = "TARJETA"
        Me.OpTarjeta.UseVisualStyleBackColor = False
        '
        'OpEfectivo
        '
        Me.OpEfectivo.BackColor = System.Drawing.Color.White
        Me.OpEfectivo.Checked = True
        Me.OpEfectivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpEfectivo.ForeColor = System.Drawing.Color.Navy
        Me.OpEfectivo.Location = New System.Drawing.Point(381, 21)
        Me.OpEfectivo.Name = "OpEfectivo"
        Me.OpEfectivo.Size = New System.Drawing.Size(144, 24)
        Me.OpEfectivo.TabIndex = 125
        Me.OpEfectivo.TabStop = True
        Me.OpEfectivo.Text = "EFECTIVO (F2)"
        Me.OpEfectivo.UseVisualStyleBackColor = False
        '
        'ckImprimir
        '
        Me.ckImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ckImprimir.Location = New System.Drawing.Point(381, 99)
        Me.ckImprimir.Name = "ckImprimir"
        Me.ckImprimir.Size = New System.Drawing.Size(152, 24)
        Me.ckImprimir.TabIndex = 128
        Me.ckImprimir.Text = "IMPRIMIR (F11)"
        '
        'dlgGenerarDevolucion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(561, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckImprimir)
        Me.Controls.Add(Me.grTarjetas)
        Me.Controls.Add(Me.OpTarjeta)
        Me.Controls.Add(Me.OpEfectivo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPendiente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtEntrega)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGenerarDevolucion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DEVOLUCIÓN"
        Me.grTarjetas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblPendiente As System.Windows.Forms.Label
    Friend WithEvents grTarjetas As System.Windows.Forms.GroupBox
    Friend WithEvents opOtras As System.Windows.Forms.RadioButton
    Friend WithEvents opAmex As System.Windows.Forms.RadioButton
    Friend WithEvents opServRed As System.Windows.Forms.RadioButton
    Friend WithEvents op4B As System.Windows.Forms.RadioButton
    Friend WithEvents op6000 As System.Windows.Forms.RadioButton
    Friend WithEvents opMaster As System.Windows.Forms.RadioButton
    Friend WithEvents opVisa As System.Windows.Forms.RadioButton
    Friend WithEvents OpTarjeta As System.Windows.Forms.RadioButton
    Friend WithEvents OpEfectivo As System.Windows.Forms.RadioButton
    Friend WithEvents ckImprimir As System.Windows.Forms.CheckBox
End Class
