<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgOperTPVPub
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grOperaciones As System.Windows.Forms.GroupBox
    Friend WithEvents btnTickets As System.Windows.Forms.Button
    Friend WithEvents btnCierre As System.Windows.Forms.Button
    Friend WithEvents btnDevolucion As System.Windows.Forms.Button
    Friend WithEvents btnBuscarFac As System.Windows.Forms.Button
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnMovimientos As System.Windows.Forms.Button
    Friend WithEvents btnCajaActual As System.Windows.Forms.Button
    Friend WithEvents btnCredito As System.Windows.Forms.Button
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnAbrirCajon As System.Windows.Forms.Button
    Friend WithEvents btnFichador As System.Windows.Forms.Button
    Friend WithEvents btnAgenda As System.Windows.Forms.Button
    Friend WithEvents btnHistorial As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgOperTPVPub))
        Me.grOperaciones = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnCierre = New System.Windows.Forms.Button
        Me.btnTickets = New System.Windows.Forms.Button
        Me.btnBuscarFac = New System.Windows.Forms.Button
        Me.btnMovimientos = New System.Windows.Forms.Button
        Me.btnCredito = New System.Windows.Forms.Button
        Me.btnCajaActual = New System.Windows.Forms.Button
        Me.btnAbrirCajon = New System.Windows.Forms.Button
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.btnFichador = New System.Windows.Forms.Button
        Me.btnAgenda = New System.Windows.Forms.Button
        Me.btnDevolucion = New System.Windows.Forms.Button
        Me.btnHistorial = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.Impresoras = New System.Windows.Forms.PrintDialog
        Me.grOperaciones.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grOperaciones
        '
        Me.grOperaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grOperaciones.Controls.Add(Me.FlowLayoutPanel1)
        Me.grOperaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grOperaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grOperaciones.Location = New System.Drawing.Point(0, 0)
        Me.grOperaciones.Name = "grOperaciones"
        Me.grOperaciones.Size = New System.Drawing.Size(229, 404)
        Me.grOperaciones.TabIndex = 41
        Me.grOperaciones.TabStop = False
        Me.grOperaciones.Text = "OPERACIONES"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCierre)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnTickets)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnBuscarFac)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnMovimientos)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCredito)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCajaActual)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAbrirCajon)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnFichador)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAgenda)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDevolucion)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnHistorial)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSalir)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 18)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(223, 383)
        Me.FlowLayoutPanel1.TabIndex = 66
        '
        'btnCierre
        '
        Me.btnCierre.BackColor = System.Drawing.Color.Navy
        Me.btnCierre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCierre.ForeColor = System.Drawing.Color.White
        Me.btnCierre.Image = CType(resources.GetObject("btnCierre.Image"), System.Drawing.Image)
        Me.btnCierre.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCierre.Location = New System.Drawing.Point(3, 3)
        Me.btnCierre.Name = "btnCierre"
        Me.btnCierre.Size = New System.Drawing.Size(105, 57)
        Me.btnCierre.TabIndex = 7
        Me.btnCierre.Text = "CIERRE CAJA (F10)"
        Me.btnCierre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCierre.UseVisualStyleBackColor = False
        '
        'btnTickets
        '
        Me.btnTickets.BackColor = System.Drawing.Color.Navy
        Me.btnTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTickets.ForeColor = System.Drawing.Color.White
        Me.btnTickets.Image = CType(resources.GetObject("btnTickets.Image"), System.Drawing.Image)
        Me.btnTickets.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTickets.Location = New System.Drawing.Point(114, 3)
        Me.btnTickets.Name = "btnTickets"
        Me.btnTickets.Size = New System.Drawing.Size(105, 57)
        Me.btnTickets.TabIndex = 9
        Me.btnTickets.Text = "VER TICKETS (F7)"
        Me.btnTickets.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTickets.UseVisualStyleBackColor = False
        '
        'btnBuscarFac
        '
        Me.btnBuscarFac.BackColor = System.Drawing.Color.Navy
        Me.btnBuscarFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarFac.ForeColor = System.Drawing.Color.White
        Me.btnBuscarFac.Image = CType(resources.GetObject("btnBuscarFac.Image"), System.Drawing.Image)
        Me.btnBuscarFac.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuscarFac.Location = New System.Drawing.Point(3, 66)
        Me.btnBuscarFac.Name = "btnBuscarFac"
        Me.btnBuscarFac.Size = New System.Drawing.Size(105, 57)
        Me.btnBuscarFac.TabIndex = 52
        Me.btnBuscarFac.Text = "BUSCAR FAC. (F4)"
        Me.btnBuscarFac.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscarFac.UseVisualStyleBackColor = False
        '
        'btnMovimientos
        '
        Me.btnMovimientos.BackColor = System.Drawing.Color.Navy
        Me.btnMovimientos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovimientos.ForeColor = System.Drawing.Color.White
        Me.btnMovimientos.Image = CType(resources.GetObject("btnMovimientos.Image"), System.Drawing.Image)
        Me.btnMovimientos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMovimientos.Location = New System.Drawing.Point(114, 66)
        Me.btnMovimientos.Name = "btnMovimientos"
        Me.btnMovimientos.Size = New System.Drawing.Size(105, 57)
        Me.btnMovimientos.TabIndex = 59
        Me.btnMovimientos.Text = "MOVIMIENTO (F9)"
        Me.btnMovimientos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMovimientos.UseVisualStyleBackColor = False
        '
        'btnCredito
        '
        Me.btnCredito.BackColor = System.Drawing.Color.Navy
        Me.btnCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCredito.ForeColor = System.Drawing.Color.White
        Me.btnCredito.Image = CType(resources.GetObject("btnCredito.Image"), System.Drawing.Image)
        Me.btnCredito.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCredito.Location = New System.Drawing.Point(3, 129)
        Me.btnCredito.Name = "btnCredito"
        Me.btnCredito.Size = New System.Drawing.Size(105, 57)
        Me.btnCredito.TabIndex = 61
        Me.btnCredito.Text = "&CREDITO (Alt+C)"
        Me.btnCredito.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCredito.UseVisualStyleBackColor = False
        '
        'btnCajaActual
        '
        Me.btnCajaActual.BackColor = System.Drawing.Color.Navy
        Me.btnCajaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCajaActual.ForeColor = System.Drawing.Color.White
        Me.btnCajaActual.Image = CType(resources.GetObject("btnCajaActual.Image"), System.Drawing.Image)
        Me.btnCajaActual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCajaActual.Location = New System.Drawing.Point(114, 129)
        Me.btnCajaActual.Name = "btnCajaActual"
        Me.btnCajaActual.Size = New System.Drawing.Size(105, 57)
        Me.btnCajaActual.TabIndex = 60
        Me.btnCajaActual.Text = "CAJA ACTUAL (F2)"
        Me.btnCajaActual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCajaActual.UseVisualStyleBackColor = False
        '
        'btnAbrirCajon
        '
        Me.btnAbrirCajon.BackColor = System.Drawing.Color.Navy
        Me.btnAbrirCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirCajon.ForeColor = System.Drawing.Color.White
        Me.btnAbrirCajon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAbrirCajon.ImageIndex = 0
        Me.btnAbrirCajon.ImageList = Me.Imagenes
        Me.btnAbrirCajon.Location = New System.Drawing.Point(3, 192)
        Me.btnAbrirCajon.Name = "btnAbrirCajon"
        Me.btnAbrirCajon.Size = New System.Drawing.Size(105, 57)
        Me.btnAbrirCajon.TabIndex = 62
        Me.btnAbrirCajon.Text = "&ABRIR CAJON (Alt+A)"
        Me.btnAbrirCajon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrirCajon.UseVisualStyleBackColor = False
        '
        'Imagenes
        '
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.Imagenes.Images.SetKeyName(0, "")
        Me.Imagenes.Images.SetKeyName(1, "")
        Me.Imagenes.Images.SetKeyName(2, "")
        '
        'btnFichador
        '
        Me.btnFichador.BackColor = System.Drawing.Color.Navy
        Me.btnFichador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFichador.ForeColor = System.Drawing.Color.White
        Me.btnFichador.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFichador.ImageIndex = 2
        Me.btnFichador.ImageList = Me.Imagenes
        Me.btnFichador.Location = New System.Drawing.Point(114, 192)
        Me.btnFichador.Name = "btnFichador"
        Me.btnFichador.Size = New System.Drawing.Size(105, 57)
        Me.btnFichador.TabIndex = 63
        Me.btnFichador.Text = "&FICHADOR (Alt+F)"
        Me.btnFichador.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFichador.UseVisualStyleBackColor = False
        '
        'btnAgenda
        '
        Me.btnAgenda.BackColor = System.Drawing.Color.Navy
        Me.btnAgenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgenda.ForeColor = System.Drawing.Color.White
        Me.btnAgenda.Image = CType(resources.GetObject("btnAgenda.Image"), System.Drawing.Image)
        Me.btnAgenda.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAgenda.Location = New System.Drawing.Point(3, 255)
        Me.btnAgenda.Name = "btnAgenda"
        Me.btnAgenda.Size = New System.Drawing.Size(105, 57)
        Me.btnAgenda.TabIndex = 64
        Me.btnAgenda.Text = "A&GENDA (ALT+G)"
        Me.btnAgenda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgenda.UseVisualStyleBackColor = False
        '
        'btnDevolucion
        '
        Me.btnDevolucion.BackColor = System.Drawing.Color.Navy
        Me.btnDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDevolucion.ForeColor = System.Drawing.Color.White
        Me.btnDevolucion.Image = CType(resources.GetObject("btnDevolucion.Image"), System.Drawing.Image)
        Me.btnDevolucion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDevolucion.Location = New System.Drawing.Point(114, 255)
        Me.btnDevolucion.Name = "btnDevolucion"
        Me.btnDevolucion.Size = New System.Drawing.Size(105, 57)
        Me.btnDevolucion.TabIndex = 2
        Me.btnDevolucion.Text = "DEVOLUCION (F11)"
        Me.btnDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDevolucion.UseVisualStyleBackColor = False
        Me.btnDevolucion.Visible = False
        '
        'btnHistorial
        '
        Me.btnHistorial.BackColor = System.Drawing.Color.Navy
        Me.btnHistorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHistorial.ForeColor = System.Drawing.Color.White
        Me.btnHistorial.Image = CType(resources.GetObject("btnHistorial.Image"), System.Drawing.Image)
        Me.btnHistorial.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHistorial.Location = New System.Drawing.Point(3, 318)
        Me.btnHistorial.Name = "btnHistorial"
        Me.btnHistorial.Size = New System.Drawing.Size(105, 57)
        Me.btnHistorial.TabIndex = 65
        Me.btnHistorial.Text = "&HISTORIAL (ALT+H)"
        Me.btnHistorial.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHistorial.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Navy
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.White
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(114, 318)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(105, 57)
        Me.btnSalir.TabIndex = 58
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'dlgOperTPVPub
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ControlBox = False
        Me.Controls.Add(Me.grOperaciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgOperTPVPub"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operaciones"
        ' Mono only counts the title bar once Text is set (ControlBox is off), so the client size comes after it.
        Me.ClientSize = New System.Drawing.Size(229, 404)
        Me.grOperaciones.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
