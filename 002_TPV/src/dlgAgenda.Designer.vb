<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAgenda
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnVerCitasCliente As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAgenda))
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnVerCitasCliente = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.flpCalendario = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnSiguiente = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAñoAnterior = New System.Windows.Forms.Button()
        Me.btnAnterior = New System.Windows.Forms.Button()
        Me.btnAñoSiguiente = New System.Windows.Forms.Button()
        Me.lblAño = New System.Windows.Forms.Label()
        Me.lblMes = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Navy
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(742, 12)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(108, 63)
        Me.btnSalir.TabIndex = 59
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'btnVerCitasCliente
        '
        Me.btnVerCitasCliente.BackColor = System.Drawing.Color.White
        Me.btnVerCitasCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerCitasCliente.ForeColor = System.Drawing.Color.Navy
        Me.btnVerCitasCliente.Image = CType(resources.GetObject("btnVerCitasCliente.Image"), System.Drawing.Image)
        Me.btnVerCitasCliente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerCitasCliente.Location = New System.Drawing.Point(742, 530)
        Me.btnVerCitasCliente.Name = "btnVerCitasCliente"
        Me.btnVerCitasCliente.Size = New System.Drawing.Size(108, 63)
        Me.btnVerCitasCliente.TabIndex = 69
        Me.btnVerCitasCliente.Text = "VER CITAS DE &CLIENTE"
        Me.btnVerCitasCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerCitasCliente.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(0, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(730, 597)
        Me.Panel1.TabIndex = 70
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Beige
        Me.Panel2.Controls.Add(Me.flpCalendario)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(730, 597)
        Me.Panel2.TabIndex = 2
        '
        'flpCalendario
        '
        Me.flpCalendario.BackColor = System.Drawing.Color.Beige
        Me.flpCalendario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.flpCalendario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpCalendario.Location = New System.Drawing.Point(5, 99)
        Me.flpCalendario.Margin = New System.Windows.Forms.Padding(0)
        Me.flpCalendario.Name = "flpCalendario"
        Me.flpCalendario.Size = New System.Drawing.Size(720, 493)
        Me.flpCalendario.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(5, 70)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(720, 29)
        Me.Panel3.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(608, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 20)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "DOM"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(500, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "SAB"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(401, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "VIE"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(302, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "JUE"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(204, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "MIE"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(105, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "MAR"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "LUN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnSiguiente)
        Me.Panel5.Controls.Add(Me.btnAñoAnterior)
        Me.Panel5.Controls.Add(Me.btnAnterior)
        Me.Panel5.Controls.Add(Me.btnAñoSiguiente)
        Me.Panel5.Controls.Add(Me.lblAño)
        Me.Panel5.Controls.Add(Me.lblMes)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(5, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(720, 65)
        Me.Panel5.TabIndex = 19
        '
        'btnSiguiente
        '
        Me.btnSiguiente.ImageIndex = 11
        Me.btnSiguiente.ImageList = Me.ImageList1
        Me.btnSiguiente.Location = New System.Drawing.Point(641, 5)
        Me.btnSiguiente.Name = "btnSiguiente"
        Me.btnSiguiente.Size = New System.Drawing.Size(71, 55)
        Me.btnSiguiente.TabIndex = 2
        Me.btnSiguiente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSiguiente.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "21.ICO")
        Me.ImageList1.Images.SetKeyName(1, "28.ICO")
        Me.ImageList1.Images.SetKeyName(2, "Network.ico")
        Me.ImageList1.Images.SetKeyName(3, "file.ico")
        Me.ImageList1.Images.SetKeyName(4, "miscB31.ico")
        Me.ImageList1.Images.SetKeyName(5, "132.ICO")
        Me.ImageList1.Images.SetKeyName(6, "WinXPSetV4 Icon 16.ico")
        Me.ImageList1.Images.SetKeyName(7, "147b.ICO")
        Me.ImageList1.Images.SetKeyName(8, "tops.gif")
        Me.ImageList1.Images.SetKeyName(9, "bottom.gif")
        Me.ImageList1.Images.SetKeyName(10, "147.ICO")
        Me.ImageList1.Images.SetKeyName(11, "right.gif")
        Me.ImageList1.Images.SetKeyName(12, "left.gif")
        '
        'btnAñoAnterior
        '
        Me.btnAñoAnterior.BackgroundImage = CType(resources.GetObject("btnAñoAnterior.BackgroundImage"), System.Drawing.Image)
        Me.btnAñoAnterior.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAñoAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAñoAnterior.ImageList = Me.ImageList1
        Me.btnAñoAnterior.Location = New System.Drawing.Point(452, 33)
        Me.btnAñoAnterior.Name = "btnAñoAnterior"
        Me.btnAñoAnterior.Size = New System.Drawing.Size(25, 20)
        Me.btnAñoAnterior.TabIndex = 3
        Me.btnAñoAnterior.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAñoAnterior.UseVisualStyleBackColor = True
        '
        'btnAnterior
        '
        Me.btnAnterior.ImageIndex = 12
        Me.btnAnterior.ImageList = Me.ImageList1
        Me.btnAnterior.Location = New System.Drawing.Point(7, 3)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(71, 55)
        Me.btnAnterior.TabIndex = 1
        Me.btnAnterior.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAnterior.UseVisualStyleBackColor = True
        '
        'btnAñoSiguiente
        '
        Me.btnAñoSiguiente.BackgroundImage = CType(resources.GetObject("btnAñoSiguiente.BackgroundImage"), System.Drawing.Image)
        Me.btnAñoSiguiente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAñoSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAñoSiguiente.ImageList = Me.ImageList1
        Me.btnAñoSiguiente.Location = New System.Drawing.Point(452, 14)
        Me.btnAñoSiguiente.Name = "btnAñoSiguiente"
        Me.btnAñoSiguiente.Size = New System.Drawing.Size(25, 20)
        Me.btnAñoSiguiente.TabIndex = 2
        Me.btnAñoSiguiente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAñoSiguiente.UseVisualStyleBackColor = True
        '
        'lblAño
        '
        Me.lblAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAño.Location = New System.Drawing.Point(364, 18)
        Me.lblAño.Name = "lblAño"
        Me.lblAño.Size = New System.Drawing.Size(90, 31)
        Me.lblAño.TabIndex = 1
        Me.lblAño.Text = "2007"
        Me.lblAño.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMes
        '
        Me.lblMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMes.Location = New System.Drawing.Point(157, 18)
        Me.lblMes.Name = "lblMes"
        Me.lblMes.Size = New System.Drawing.Size(201, 31)
        Me.lblMes.TabIndex = 0
        Me.lblMes.Text = "NOVIEMBRE"
        Me.lblMes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgAgenda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(863, 598)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnVerCitasCliente)
        Me.Controls.Add(Me.btnSalir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAgenda"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agenda"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents flpCalendario As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnSiguiente As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnAñoAnterior As System.Windows.Forms.Button
    Friend WithEvents btnAnterior As System.Windows.Forms.Button
    Friend WithEvents btnAñoSiguiente As System.Windows.Forms.Button
    Friend WithEvents lblAño As System.Windows.Forms.Label
    Friend WithEvents lblMes As System.Windows.Forms.Label
End Class
