<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCabeceraFactura
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PanelCabecera = New System.Windows.Forms.Panel
        Me.txtLugar = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCabLin5 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCabLin6 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCabLin7 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ckLogo = New System.Windows.Forms.CheckBox
        Me.PanelLogo = New System.Windows.Forms.Panel
        Me.btnExaminar = New System.Windows.Forms.Button
        Me.txtRuta = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Logo = New System.Windows.Forms.PictureBox
        Me.txtCabLin2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPiePagina = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCabLin1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCabLin3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCabLin4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ckCabecera = New System.Windows.Forms.CheckBox
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.PanelCabecera.SuspendLayout()
        Me.PanelLogo.SuspendLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(263, 450)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(102, 30)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(152, 450)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(102, 30)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PanelCabecera)
        Me.GroupBox1.Controls.Add(Me.ckCabecera)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(503, 438)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cabecera del Documento"
        '
        'PanelCabecera
        '
        Me.PanelCabecera.Controls.Add(Me.txtLugar)
        Me.PanelCabecera.Controls.Add(Me.Label10)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin5)
        Me.PanelCabecera.Controls.Add(Me.Label4)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin6)
        Me.PanelCabecera.Controls.Add(Me.Label7)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin7)
        Me.PanelCabecera.Controls.Add(Me.Label8)
        Me.PanelCabecera.Controls.Add(Me.ckLogo)
        Me.PanelCabecera.Controls.Add(Me.PanelLogo)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin2)
        Me.PanelCabecera.Controls.Add(Me.Label6)
        Me.PanelCabecera.Controls.Add(Me.txtPiePagina)
        Me.PanelCabecera.Controls.Add(Me.Label9)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin1)
        Me.PanelCabecera.Controls.Add(Me.Label1)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin3)
        Me.PanelCabecera.Controls.Add(Me.Label2)
        Me.PanelCabecera.Controls.Add(Me.txtCabLin4)
        Me.PanelCabecera.Controls.Add(Me.Label3)
        Me.PanelCabecera.Enabled = False
        Me.PanelCabecera.Location = New System.Drawing.Point(6, 48)
        Me.PanelCabecera.Name = "PanelCabecera"
        Me.PanelCabecera.Size = New System.Drawing.Size(489, 384)
        Me.PanelCabecera.TabIndex = 1
        '
        'txtLugar
        '
        Me.txtLugar.Location = New System.Drawing.Point(105, 201)
        Me.txtLugar.MaxLength = 200
        Me.txtLugar.Name = "txtLugar"
        Me.txtLugar.Size = New System.Drawing.Size(381, 20)
        Me.txtLugar.TabIndex = 31
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 204)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Lugar:"
        '
        'txtCabLin5
        '
        Me.txtCabLin5.Location = New System.Drawing.Point(105, 105)
        Me.txtCabLin5.MaxLength = 200
        Me.txtCabLin5.Name = "txtCabLin5"
        Me.txtCabLin5.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin5.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Cabecera Linea5:"
        '
        'txtCabLin6
        '
        Me.txtCabLin6.Location = New System.Drawing.Point(105, 129)
        Me.txtCabLin6.MaxLength = 200
        Me.txtCabLin6.Name = "txtCabLin6"
        Me.txtCabLin6.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin6.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Cabecera Linea6:"
        '
        'txtCabLin7
        '
        Me.txtCabLin7.Location = New System.Drawing.Point(105, 153)
        Me.txtCabLin7.MaxLength = 200
        Me.txtCabLin7.Name = "txtCabLin7"
        Me.txtCabLin7.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin7.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 153)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Cabecera Linea7:"
        '
        'ckLogo
        '
        Me.ckLogo.AutoSize = True
        Me.ckLogo.Location = New System.Drawing.Point(6, 243)
        Me.ckLogo.Name = "ckLogo"
        Me.ckLogo.Size = New System.Drawing.Size(137, 17)
        Me.ckLogo.TabIndex = 8
        Me.ckLogo.Text = "Logotipo de la Empresa"
        '
        'PanelLogo
        '
        Me.PanelLogo.Controls.Add(Me.btnExaminar)
        Me.PanelLogo.Controls.Add(Me.txtRuta)
        Me.PanelLogo.Controls.Add(Me.Label5)
        Me.PanelLogo.Controls.Add(Me.Logo)
        Me.PanelLogo.Location = New System.Drawing.Point(6, 264)
        Me.PanelLogo.Name = "PanelLogo"
        Me.PanelLogo.Size = New System.Drawing.Size(477, 120)
        Me.PanelLogo.TabIndex = 9
        Me.PanelLogo.Visible = False
        '
        'btnExaminar
        '
        Me.btnExaminar.Location = New System.Drawing.Point(3, 75)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(96, 27)
        Me.btnExaminar.TabIndex = 1
        Me.btnExaminar.Text = "&Examinar"
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(3, 48)
        Me.txtRuta.MaxLength = 500
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(300, 20)
        Me.txtRuta.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Ruta de la Imagen:"
        '
        'Logo
        '
        Me.Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Logo.Location = New System.Drawing.Point(309, 0)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(162, 117)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Logo.TabIndex = 20
        Me.Logo.TabStop = False
        '
        'txtCabLin2
        '
        Me.txtCabLin2.Location = New System.Drawing.Point(105, 33)
        Me.txtCabLin2.MaxLength = 200
        Me.txtCabLin2.Name = "txtCabLin2"
        Me.txtCabLin2.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Cabecera Linea2:"
        '
        'txtPiePagina
        '
        Me.txtPiePagina.Location = New System.Drawing.Point(105, 177)
        Me.txtPiePagina.MaxLength = 300
        Me.txtPiePagina.Name = "txtPiePagina"
        Me.txtPiePagina.Size = New System.Drawing.Size(381, 20)
        Me.txtPiePagina.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 177)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Pie de página:"
        '
        'txtCabLin1
        '
        Me.txtCabLin1.Location = New System.Drawing.Point(105, 9)
        Me.txtCabLin1.MaxLength = 200
        Me.txtCabLin1.Name = "txtCabLin1"
        Me.txtCabLin1.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Cabecera Linea1:"
        '
        'txtCabLin3
        '
        Me.txtCabLin3.Location = New System.Drawing.Point(105, 57)
        Me.txtCabLin3.MaxLength = 200
        Me.txtCabLin3.Name = "txtCabLin3"
        Me.txtCabLin3.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin3.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Cabecera Linea3:"
        '
        'txtCabLin4
        '
        Me.txtCabLin4.Location = New System.Drawing.Point(105, 81)
        Me.txtCabLin4.MaxLength = 200
        Me.txtCabLin4.Name = "txtCabLin4"
        Me.txtCabLin4.Size = New System.Drawing.Size(381, 20)
        Me.txtCabLin4.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Cabecera Linea4:"
        '
        'ckCabecera
        '
        Me.ckCabecera.AutoSize = True
        Me.ckCabecera.Location = New System.Drawing.Point(15, 23)
        Me.ckCabecera.Name = "ckCabecera"
        Me.ckCabecera.Size = New System.Drawing.Size(152, 17)
        Me.ckCabecera.TabIndex = 0
        Me.ckCabecera.Text = "Documento con Membrete"
        '
        'AbrirArchivo
        '
        Me.AbrirArchivo.Filter = "Archivos de imagen (*.bmp;*.jpg|*.bmp;*.jpg"
        '
        'dlgCabeceraFactura
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(516, 486)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCabeceraFactura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de la Cabecera en Documentos de Venta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelCabecera.ResumeLayout(False)
        Me.PanelCabecera.PerformLayout()
        Me.PanelLogo.ResumeLayout(False)
        Me.PanelLogo.PerformLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckCabecera As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin1 As System.Windows.Forms.TextBox
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents PanelCabecera As System.Windows.Forms.Panel
    Friend WithEvents txtPiePagina As System.Windows.Forms.TextBox
    Friend WithEvents PanelLogo As System.Windows.Forms.Panel
    Friend WithEvents ckLogo As System.Windows.Forms.CheckBox
    Friend WithEvents txtCabLin5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin7 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLugar As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
