<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConfigImpresoras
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

    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    Friend WithEvents cmbInformes As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cmbTickets As System.Windows.Forms.ComboBox
    Friend WithEvents opPuerto As System.Windows.Forms.RadioButton
    Friend WithEvents opImpresora As System.Windows.Forms.RadioButton
    Friend WithEvents cmbImpresoraEtiq As System.Windows.Forms.ComboBox
    Friend WithEvents PanelImpresora As System.Windows.Forms.Panel
    Friend WithEvents PanelPuerto As System.Windows.Forms.Panel
    Friend WithEvents cmbPuertoEtiq As System.Windows.Forms.ComboBox
    Friend WithEvents gbEtiquetas As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelCocina As System.Windows.Forms.Panel
    Friend WithEvents cmbCocina As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Impresoras = New System.Windows.Forms.PrintDialog
        Me.cmbInformes = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PanelCocina = New System.Windows.Forms.Panel
        Me.cmbCocina = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.gbEtiquetas = New System.Windows.Forms.GroupBox
        Me.PanelPuerto = New System.Windows.Forms.Panel
        Me.cmbPuertoEtiq = New System.Windows.Forms.ComboBox
        Me.PanelImpresora = New System.Windows.Forms.Panel
        Me.cmbImpresoraEtiq = New System.Windows.Forms.ComboBox
        Me.opPuerto = New System.Windows.Forms.RadioButton
        Me.opImpresora = New System.Windows.Forms.RadioButton
        Me.cmbTickets = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.PanelCocina.SuspendLayout()
        Me.gbEtiquetas.SuspendLayout()
        Me.PanelPuerto.SuspendLayout()
        Me.PanelImpresora.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbInformes
        '
        Me.cmbInformes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInformes.Location = New System.Drawing.Point(129, 18)
        Me.cmbInformes.Name = "cmbInformes"
        Me.cmbInformes.Size = New System.Drawing.Size(495, 21)
        Me.cmbInformes.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Impresora de Informes:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PanelCocina)
        Me.GroupBox1.Controls.Add(Me.gbEtiquetas)
        Me.GroupBox1.Controls.Add(Me.cmbTickets)
        Me.GroupBox1.Controls.Add(Me.cmbInformes)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(630, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Asignar Impresoras"
        '
        'PanelCocina
        '
        Me.PanelCocina.Controls.Add(Me.cmbCocina)
        Me.PanelCocina.Controls.Add(Me.Label3)
        Me.PanelCocina.Location = New System.Drawing.Point(3, 63)
        Me.PanelCocina.Name = "PanelCocina"
        Me.PanelCocina.Size = New System.Drawing.Size(624, 36)
        Me.PanelCocina.TabIndex = 4
        Me.PanelCocina.Visible = False
        '
        'cmbCocina
        '
        Me.cmbCocina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCocina.Location = New System.Drawing.Point(126, 3)
        Me.cmbCocina.Name = "cmbCocina"
        Me.cmbCocina.Size = New System.Drawing.Size(495, 21)
        Me.cmbCocina.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Impresora de Cocina:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'gbEtiquetas
        '
        Me.gbEtiquetas.Controls.Add(Me.PanelPuerto)
        Me.gbEtiquetas.Controls.Add(Me.PanelImpresora)
        Me.gbEtiquetas.Controls.Add(Me.opPuerto)
        Me.gbEtiquetas.Controls.Add(Me.opImpresora)
        Me.gbEtiquetas.Location = New System.Drawing.Point(6, 66)
        Me.gbEtiquetas.Name = "gbEtiquetas"
        Me.gbEtiquetas.Size = New System.Drawing.Size(618, 75)
        Me.gbEtiquetas.TabIndex = 2
        Me.gbEtiquetas.TabStop = False
        Me.gbEtiquetas.Text = "Impresora de Etiquetas"
        Me.gbEtiquetas.Visible = False
        '
        'PanelPuerto
        '
        Me.PanelPuerto.Controls.Add(Me.cmbPuertoEtiq)
        Me.PanelPuerto.Location = New System.Drawing.Point(111, 15)
        Me.PanelPuerto.Name = "PanelPuerto"
        Me.PanelPuerto.Size = New System.Drawing.Size(504, 27)
        Me.PanelPuerto.TabIndex = 2
        '
        'cmbPuertoEtiq
        '
        Me.cmbPuertoEtiq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPuertoEtiq.Items.AddRange(New Object() {"LPT1", "LPT2", "COM1", "COM2", "COM3", "COM4"})
        Me.cmbPuertoEtiq.Location = New System.Drawing.Point(6, 3)
        Me.cmbPuertoEtiq.Name = "cmbPuertoEtiq"
        Me.cmbPuertoEtiq.Size = New System.Drawing.Size(96, 21)
        Me.cmbPuertoEtiq.TabIndex = 0
        '
        'PanelImpresora
        '
        Me.PanelImpresora.Controls.Add(Me.cmbImpresoraEtiq)
        Me.PanelImpresora.Location = New System.Drawing.Point(111, 42)
        Me.PanelImpresora.Name = "PanelImpresora"
        Me.PanelImpresora.Size = New System.Drawing.Size(504, 27)
        Me.PanelImpresora.TabIndex = 3
        '
        'cmbImpresoraEtiq
        '
        Me.cmbImpresoraEtiq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpresoraEtiq.Location = New System.Drawing.Point(6, 3)
        Me.cmbImpresoraEtiq.Name = "cmbImpresoraEtiq"
        Me.cmbImpresoraEtiq.Size = New System.Drawing.Size(498, 21)
        Me.cmbImpresoraEtiq.TabIndex = 0
        '
        'opPuerto
        '
        Me.opPuerto.Location = New System.Drawing.Point(9, 18)
        Me.opPuerto.Name = "opPuerto"
        Me.opPuerto.Size = New System.Drawing.Size(102, 21)
        Me.opPuerto.TabIndex = 0
        Me.opPuerto.Text = "Indicar Puerto"
        '
        'opImpresora
        '
        Me.opImpresora.Location = New System.Drawing.Point(9, 45)
        Me.opImpresora.Name = "opImpresora"
        Me.opImpresora.Size = New System.Drawing.Size(120, 21)
        Me.opImpresora.TabIndex = 1
        Me.opImpresora.Text = "Indicar Impresora"
        '
        'cmbTickets
        '
        Me.cmbTickets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTickets.Location = New System.Drawing.Point(129, 42)
        Me.cmbTickets.Name = "cmbTickets"
        Me.cmbTickets.Size = New System.Drawing.Size(495, 21)
        Me.cmbTickets.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Impresora de Tickets:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(321, 156)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 30)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(210, 156)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 30)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        '
        'dlgConfigImpresoras
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(639, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConfigImpresoras"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de Impresoras"
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelCocina.ResumeLayout(False)
        Me.gbEtiquetas.ResumeLayout(False)
        Me.PanelPuerto.ResumeLayout(False)
        Me.PanelImpresora.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
