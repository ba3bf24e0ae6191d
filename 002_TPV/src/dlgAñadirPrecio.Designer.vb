<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAñadirPrecio
    Inherits dlgPreciosArticulos

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.btnBuscarProveedor = New System.Windows.Forms.Button
        Me.lblProveedor = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblCodPropio = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtPVP1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPVP2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtPVP3 = New System.Windows.Forms.TextBox
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtProveedor)
        Me.GroupBox3.Controls.Add(Me.btnBuscarProveedor)
        Me.GroupBox3.Controls.Add(Me.lblProveedor)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.lblCodPropio)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtPVP1)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtPVP2)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtPVP3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 187)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(606, 72)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Proveedor y otros precios"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(0, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 15)
        Me.Label13.Text = "Proveedor:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProveedor
        '
        Me.txtProveedor.Location = New System.Drawing.Point(103, 18)
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(50, 20)
        Me.txtProveedor.TabIndex = 0
        Me.txtProveedor.MaxLength = 5
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(156, 17)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(30, 22)
        Me.btnBuscarProveedor.TabIndex = 1
        Me.btnBuscarProveedor.Text = "..."
        '
        'lblProveedor
        '
        Me.lblProveedor.Location = New System.Drawing.Point(190, 18)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(230, 20)
        Me.lblProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(425, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 15)
        Me.Label14.Text = "Código:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCodPropio
        '
        Me.lblCodPropio.Location = New System.Drawing.Point(488, 18)
        Me.lblCodPropio.Name = "lblCodPropio"
        Me.lblCodPropio.Size = New System.Drawing.Size(70, 20)
        Me.lblCodPropio.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
        Me.lblCodPropio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodPropio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 15)
        Me.Label15.Text = "P.V.P. 1:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPVP1
        '
        Me.txtPVP1.Location = New System.Drawing.Point(103, 42)
        Me.txtPVP1.Name = "txtPVP1"
        Me.txtPVP1.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP1.TabIndex = 2
        Me.txtPVP1.MaxLength = 12
        Me.txtPVP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(190, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 15)
        Me.Label16.Text = "P.V.P. 2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPVP2
        '
        Me.txtPVP2.Location = New System.Drawing.Point(253, 42)
        Me.txtPVP2.Name = "txtPVP2"
        Me.txtPVP2.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP2.TabIndex = 3
        Me.txtPVP2.MaxLength = 12
        Me.txtPVP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(340, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 15)
        Me.Label17.Text = "P.V.P. 3:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPVP3
        '
        Me.txtPVP3.Location = New System.Drawing.Point(403, 42)
        Me.txtPVP3.Name = "txtPVP3"
        Me.txtPVP3.Size = New System.Drawing.Size(80, 20)
        Me.txtPVP3.TabIndex = 4
        Me.txtPVP3.MaxLength = 12
        Me.txtPVP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(203, 265)
        Me.btnAceptar.TabIndex = 3
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(314, 265)
        Me.btnCancelar.TabIndex = 4
        '
        'dlgAñadirPrecio
        '
        Me.ClientSize = New System.Drawing.Size(618, 303)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "dlgAñadirPrecio"
        Me.Text = "Precio"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblCodPropio As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPVP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPVP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPVP3 As System.Windows.Forms.TextBox
End Class
