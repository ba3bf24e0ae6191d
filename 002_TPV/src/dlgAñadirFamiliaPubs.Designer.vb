<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAñadirFamiliaPubs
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents txtFamilia As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBorrarImagen As System.Windows.Forms.Button
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents AbrirImagen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Imagen As System.Windows.Forms.PictureBox
    Friend WithEvents btnColorFondo As System.Windows.Forms.Button
    Friend WithEvents lblColorFondo As System.Windows.Forms.Label
    Friend WithEvents btnColorTexto As System.Windows.Forms.Button
    Friend WithEvents lblColorTexto As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnColorBoton As System.Windows.Forms.Button
    Friend WithEvents cdColor As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ckMostrarEnTpv As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgAñadirFamiliaPubs))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnColorBoton = New System.Windows.Forms.Button
        Me.btnColorTexto = New System.Windows.Forms.Button
        Me.lblColorTexto = New System.Windows.Forms.Label
        Me.btnColorFondo = New System.Windows.Forms.Button
        Me.lblColorFondo = New System.Windows.Forms.Label
        Me.btnBorrarImagen = New System.Windows.Forms.Button
        Me.btnExaminar = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Imagen = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.txtFamilia = New System.Windows.Forms.TextBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.AbrirImagen = New System.Windows.Forms.OpenFileDialog
        Me.cdColor = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckMostrarEnTpv = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckMostrarEnTpv)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.btnColorTexto)
        Me.GroupBox1.Controls.Add(Me.lblColorTexto)
        Me.GroupBox1.Controls.Add(Me.btnColorFondo)
        Me.GroupBox1.Controls.Add(Me.lblColorFondo)
        Me.GroupBox1.Controls.Add(Me.btnBorrarImagen)
        Me.GroupBox1.Controls.Add(Me.btnExaminar)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Imagen)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblCodigo)
        Me.GroupBox1.Controls.Add(Me.txtFamilia)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(486, 234)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de la Familia"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnColorBoton)
        Me.GroupBox2.Location = New System.Drawing.Point(360, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(114, 115)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Botón de Muestra"
        '
        'btnColorBoton
        '
        Me.btnColorBoton.BackColor = System.Drawing.Color.White
        Me.btnColorBoton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColorBoton.Location = New System.Drawing.Point(9, 21)
        Me.btnColorBoton.Name = "btnColorBoton"
        Me.btnColorBoton.Size = New System.Drawing.Size(96, 87)
        Me.btnColorBoton.TabIndex = 0
        Me.btnColorBoton.Text = "Color del Botón en TPV"
        '
        'btnColorTexto
        '
        Me.btnColorTexto.Location = New System.Drawing.Point(246, 198)
        Me.btnColorTexto.Name = "btnColorTexto"
        Me.btnColorTexto.Size = New System.Drawing.Size(93, 30)
        Me.btnColorTexto.TabIndex = 70
        Me.btnColorTexto.Text = "Color del Texto"
        '
        'lblColorTexto
        '
        Me.lblColorTexto.BackColor = System.Drawing.Color.Black
        Me.lblColorTexto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorTexto.Location = New System.Drawing.Point(246, 162)
        Me.lblColorTexto.Name = "lblColorTexto"
        Me.lblColorTexto.Size = New System.Drawing.Size(93, 36)
        Me.lblColorTexto.TabIndex = 69
        '
        'btnColorFondo
        '
        Me.btnColorFondo.Location = New System.Drawing.Point(246, 126)
        Me.btnColorFondo.Name = "btnColorFondo"
        Me.btnColorFondo.Size = New System.Drawing.Size(93, 30)
        Me.btnColorFondo.TabIndex = 68
        Me.btnColorFondo.Text = "Color de Fondo"
        '
        'lblColorFondo
        '
        Me.lblColorFondo.BackColor = System.Drawing.Color.White
        Me.lblColorFondo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorFondo.Location = New System.Drawing.Point(246, 90)
        Me.lblColorFondo.Name = "lblColorFondo"
        Me.lblColorFondo.Size = New System.Drawing.Size(93, 36)
        Me.lblColorFondo.TabIndex = 67
        '
        'btnBorrarImagen
        '
        Me.btnBorrarImagen.Image = CType(resources.GetObject("btnBorrarImagen.Image"), System.Drawing.Image)
        Me.btnBorrarImagen.Location = New System.Drawing.Point(198, 96)
        Me.btnBorrarImagen.Name = "btnBorrarImagen"
        Me.btnBorrarImagen.Size = New System.Drawing.Size(30, 30)
        Me.btnBorrarImagen.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnBorrarImagen, "Eliminar Imagen")
        '
        'btnExaminar
        '
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.Location = New System.Drawing.Point(198, 63)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(30, 30)
        Me.btnExaminar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnExaminar, "Cargar Imagen")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Imagen:"
        '
        'Imagen
        '
        Me.Imagen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Imagen.Location = New System.Drawing.Point(54, 60)
        Me.Imagen.Name = "Imagen"
        Me.Imagen.Size = New System.Drawing.Size(141, 138)
        Me.Imagen.TabIndex = 65
        Me.Imagen.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(45, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 15)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Descripción:"
        '
        'lblCodigo
        '
        Me.lblCodigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodigo.Location = New System.Drawing.Point(12, 36)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(39, 22)
        Me.lblCodigo.TabIndex = 63
        Me.lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFamilia
        '
        Me.txtFamilia.Location = New System.Drawing.Point(54, 36)
        Me.txtFamilia.MaxLength = 25
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(423, 20)
        Me.txtFamilia.TabIndex = 0
        Me.txtFamilia.Text = ""
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(252, 243)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 30)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(141, 243)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 30)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        '
        'AbrirImagen
        '
        Me.AbrirImagen.Filter = "Archivos de imagen (*.bmp;*.jpg;*.gif)|*.bmp;*.jpg;*.gif|Imagen JPEG (*.jpg)|*.jp" & _
            "g|Imagen de mapa de bits (*.bmp)|*.bmp"
        '
        'ckMostrarEnTpv
        '
        Me.ckMostrarEnTpv.Checked = True
        Me.ckMostrarEnTpv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckMostrarEnTpv.Location = New System.Drawing.Point(246, 66)
        Me.ckMostrarEnTpv.Name = "ckMostrarEnTpv"
        Me.ckMostrarEnTpv.Size = New System.Drawing.Size(108, 21)
        Me.ckMostrarEnTpv.TabIndex = 75
        Me.ckMostrarEnTpv.Text = "Mostrar en TPV"
        '
        'dlgAñadirFamiliaPubs
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(498, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAñadirFamiliaPubs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Añadir Familia"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
