Partial Class dlgWebCam
Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents sBar As System.Windows.Forms.Label
    Friend WithEvents picOutput As System.Windows.Forms.PictureBox
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnCapturar As System.Windows.Forms.Button
    Friend WithEvents btnIniciar As System.Windows.Forms.Button
    Friend WithEvents btnPausar As System.Windows.Forms.Button
    Friend WithEvents btnParar As System.Windows.Forms.Button
    Friend WithEvents PicImagen As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgWebCam))
        Me.sBar = New System.Windows.Forms.Label
        Me.picOutput = New System.Windows.Forms.PictureBox
        Me.btnCapturar = New System.Windows.Forms.Button
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.btnIniciar = New System.Windows.Forms.Button
        Me.btnPausar = New System.Windows.Forms.Button
        Me.btnParar = New System.Windows.Forms.Button
        Me.PicImagen = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'sBar
        '
        Me.sBar.Location = New System.Drawing.Point(6, 279)
        Me.sBar.Name = "sBar"
        Me.sBar.Size = New System.Drawing.Size(336, 24)
        Me.sBar.TabIndex = 4
        Me.sBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picOutput
        '
        Me.picOutput.BackColor = System.Drawing.Color.Black
        Me.picOutput.Location = New System.Drawing.Point(6, 6)
        Me.picOutput.Name = "picOutput"
        Me.picOutput.Size = New System.Drawing.Size(336, 240)
        Me.picOutput.TabIndex = 3
        Me.picOutput.TabStop = False
        '
        'btnCapturar
        '
        Me.btnCapturar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCapturar.ImageIndex = 0
        Me.btnCapturar.ImageList = Me.Imagenes
        Me.btnCapturar.Location = New System.Drawing.Point(6, 246)
        Me.btnCapturar.Name = "btnCapturar"
        Me.btnCapturar.Size = New System.Drawing.Size(84, 30)
        Me.btnCapturar.TabIndex = 5
        Me.btnCapturar.Text = "&Capturar"
        Me.btnCapturar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Enabled = True
        Me.tmrUpdate.Interval = 500
        '
        'btnIniciar
        '
        Me.btnIniciar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIniciar.ImageIndex = 2
        Me.btnIniciar.ImageList = Me.Imagenes
        Me.btnIniciar.Location = New System.Drawing.Point(90, 246)
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(84, 30)
        Me.btnIniciar.TabIndex = 6
        Me.btnIniciar.Text = "&Iniciar"
        Me.btnIniciar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPausar
        '
        Me.btnPausar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPausar.ImageIndex = 3
        Me.btnPausar.ImageList = Me.Imagenes
        Me.btnPausar.Location = New System.Drawing.Point(174, 246)
        Me.btnPausar.Name = "btnPausar"
        Me.btnPausar.Size = New System.Drawing.Size(84, 30)
        Me.btnPausar.TabIndex = 7
        Me.btnPausar.Text = "&Pausar"
        Me.btnPausar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnParar
        '
        Me.btnParar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnParar.ImageIndex = 4
        Me.btnParar.ImageList = Me.Imagenes
        Me.btnParar.Location = New System.Drawing.Point(258, 246)
        Me.btnParar.Name = "btnParar"
        Me.btnParar.Size = New System.Drawing.Size(84, 30)
        Me.btnParar.TabIndex = 8
        Me.btnParar.Text = "P&arar"
        Me.btnParar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicImagen
        '
        Me.PicImagen.BackColor = System.Drawing.Color.Black
        Me.PicImagen.Location = New System.Drawing.Point(6, 6)
        Me.PicImagen.Name = "PicImagen"
        Me.PicImagen.Size = New System.Drawing.Size(336, 240)
        Me.PicImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicImagen.TabIndex = 9
        Me.PicImagen.TabStop = False
        Me.PicImagen.Visible = False
        '
        'dlgWebCam
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(349, 308)
        Me.Controls.Add(Me.PicImagen)
        Me.Controls.Add(Me.btnParar)
        Me.Controls.Add(Me.btnPausar)
        Me.Controls.Add(Me.btnIniciar)
        Me.Controls.Add(Me.picOutput)
        Me.Controls.Add(Me.btnCapturar)
        Me.Controls.Add(Me.sBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgWebCam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capturar Imagen"
        Me.ResumeLayout(False)

    End Sub

End Class
