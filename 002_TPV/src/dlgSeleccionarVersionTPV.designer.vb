<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSeleccionarVersionTPV
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.opEstandar = New System.Windows.Forms.RadioButton()
        Me.opRestaurantes = New System.Windows.Forms.RadioButton()
        Me.opJoyerias = New System.Windows.Forms.RadioButton()
        Me.opBelleza = New System.Windows.Forms.RadioButton()
        Me.opEstandarTactil = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.opGestionComercial = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cbTipoVersion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'opEstandar
        '
        Me.opEstandar.AutoSize = True
        Me.opEstandar.Checked = True
        Me.opEstandar.Location = New System.Drawing.Point(21, 43)
        Me.opEstandar.Name = "opEstandar"
        Me.opEstandar.Size = New System.Drawing.Size(67, 17)
        Me.opEstandar.TabIndex = 0
        Me.opEstandar.TabStop = True
        Me.opEstandar.Text = "Estandar"
        Me.opEstandar.UseVisualStyleBackColor = True
        '
        'opRestaurantes
        '
        Me.opRestaurantes.AutoSize = True
        Me.opRestaurantes.Location = New System.Drawing.Point(21, 66)
        Me.opRestaurantes.Name = "opRestaurantes"
        Me.opRestaurantes.Size = New System.Drawing.Size(178, 17)
        Me.opRestaurantes.TabIndex = 1
        Me.opRestaurantes.TabStop = True
        Me.opRestaurantes.Text = "Restaurantes, Pubs y Cafeterías"
        Me.opRestaurantes.UseVisualStyleBackColor = True
        '
        'opJoyerias
        '
        Me.opJoyerias.AutoSize = True
        Me.opJoyerias.Location = New System.Drawing.Point(21, 89)
        Me.opJoyerias.Name = "opJoyerias"
        Me.opJoyerias.Size = New System.Drawing.Size(118, 17)
        Me.opJoyerias.TabIndex = 2
        Me.opJoyerias.TabStop = True
        Me.opJoyerias.Text = "Joyerías y Platerías"
        Me.opJoyerias.UseVisualStyleBackColor = True
        '
        'opBelleza
        '
        Me.opBelleza.AutoSize = True
        Me.opBelleza.Location = New System.Drawing.Point(21, 112)
        Me.opBelleza.Name = "opBelleza"
        Me.opBelleza.Size = New System.Drawing.Size(162, 17)
        Me.opBelleza.TabIndex = 3
        Me.opBelleza.TabStop = True
        Me.opBelleza.Text = "Centros de Belleza y Estética"
        Me.opBelleza.UseVisualStyleBackColor = True
        '
        'opEstandarTactil
        '
        Me.opEstandarTactil.AutoSize = True
        Me.opEstandarTactil.Location = New System.Drawing.Point(21, 135)
        Me.opEstandarTactil.Name = "opEstandarTactil"
        Me.opEstandarTactil.Size = New System.Drawing.Size(96, 17)
        Me.opEstandarTactil.TabIndex = 4
        Me.opEstandarTactil.TabStop = True
        Me.opEstandarTactil.Text = "Estandar Táctil"
        Me.opEstandarTactil.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.opGestionComercial)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.opEstandar)
        Me.GroupBox1.Controls.Add(Me.opEstandarTactil)
        Me.GroupBox1.Controls.Add(Me.opRestaurantes)
        Me.GroupBox1.Controls.Add(Me.opBelleza)
        Me.GroupBox1.Controls.Add(Me.opJoyerias)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 211)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Versiones Disponibles"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Versión Gestión Comercial"
        '
        'opGestionComercial
        '
        Me.opGestionComercial.AutoSize = True
        Me.opGestionComercial.Location = New System.Drawing.Point(21, 183)
        Me.opGestionComercial.Name = "opGestionComercial"
        Me.opGestionComercial.Size = New System.Drawing.Size(110, 17)
        Me.opGestionComercial.TabIndex = 5
        Me.opGestionComercial.TabStop = True
        Me.opGestionComercial.Text = "Gestión Comercial"
        Me.opGestionComercial.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Versiones de TPV"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(128, 277)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 30)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnAceptar
        '
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(38, 277)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(84, 30)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        '
        'cbTipoVersion
        '
        Me.cbTipoVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoVersion.FormattingEnabled = True
        Me.cbTipoVersion.Items.AddRange(New Object() {"Básica", "Avanzada"})
        Me.cbTipoVersion.Location = New System.Drawing.Point(20, 245)
        Me.cbTipoVersion.Name = "cbTipoVersion"
        Me.cbTipoVersion.Size = New System.Drawing.Size(189, 21)
        Me.cbTipoVersion.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 229)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Tipo Versión TPV"
        '
        'dlgSeleccionarVersionTPV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(242, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbTipoVersion)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSeleccionarVersionTPV"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Versión de la Aplicación"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents opEstandar As System.Windows.Forms.RadioButton
    Friend WithEvents opRestaurantes As System.Windows.Forms.RadioButton
    Friend WithEvents opJoyerias As System.Windows.Forms.RadioButton
    Friend WithEvents opBelleza As System.Windows.Forms.RadioButton
    Friend WithEvents opEstandarTactil As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents opGestionComercial As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbTipoVersion As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
