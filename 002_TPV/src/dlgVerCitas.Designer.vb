<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgVerCitas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgVerCitas))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cHora1 = New System.Windows.Forms.ColumnHeader
        Me.cNFraccion = New System.Windows.Forms.ColumnHeader
        Me.cFecha = New System.Windows.Forms.ColumnHeader
        Me.cNCliente = New System.Windows.Forms.ColumnHeader
        Me.cCliente = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cHora2 = New System.Windows.Forms.ColumnHeader
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnVisitado = New System.Windows.Forms.Button
        Me.btnCambiarCita = New System.Windows.Forms.Button
        Me.btnVerCliente = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.Impresoras = New System.Windows.Forms.PrintDialog
        Me.btnSiguiente = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAnterior = New System.Windows.Forms.Button
        Me.lblDia = New System.Windows.Forms.Label
        Me.btnConfigVista = New System.Windows.Forms.Button
        Me.cFin = New System.Windows.Forms.ColumnHeader
        Me.cVendedor = New System.Windows.Forms.ColumnHeader
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tabla)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(6, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(792, 567)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Citas del Dia"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHora1, Me.cNFraccion, Me.cFecha, Me.cNCliente, Me.cCliente, Me.cConcepto, Me.cHora2, Me.cFin, Me.cVendedor})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.ForeColor = System.Drawing.Color.Navy
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.Location = New System.Drawing.Point(3, 18)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(786, 546)
        Me.Tabla.TabIndex = 116
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cHora1
        '
        Me.cHora1.Text = ""
        '
        'cNFraccion
        '
        Me.cNFraccion.Text = ""
        Me.cNFraccion.Width = 0
        '
        'cFecha
        '
        Me.cFecha.Text = "Hora"
        '
        'cNCliente
        '
        Me.cNCliente.Text = "Nº CLI"
        Me.cNCliente.Width = 0
        '
        'cCliente
        '
        Me.cCliente.Text = "Cliente"
        Me.cCliente.Width = 337
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 300
        '
        'cHora2
        '
        Me.cHora2.Width = 0
        '
        'Imagenes
        '
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.Imagenes.Images.SetKeyName(0, "")
        Me.Imagenes.Images.SetKeyName(1, "")
        Me.Imagenes.Images.SetKeyName(2, "")
        Me.Imagenes.Images.SetKeyName(3, "")
        Me.Imagenes.Images.SetKeyName(4, "")
        Me.Imagenes.Images.SetKeyName(5, "")
        '
        'btnAñadir
        '
        Me.btnAñadir.BackColor = System.Drawing.Color.White
        Me.btnAñadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadir.ForeColor = System.Drawing.Color.Navy
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAñadir.Location = New System.Drawing.Point(804, 91)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(95, 48)
        Me.btnAñadir.TabIndex = 3
        Me.btnAñadir.Text = "&Añadir"
        Me.btnAñadir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAñadir.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.BackColor = System.Drawing.Color.White
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.Color.Navy
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminar.Location = New System.Drawing.Point(804, 145)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(95, 48)
        Me.btnEliminar.TabIndex = 4
        Me.btnEliminar.Text = "&Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnModificar
        '
        Me.btnModificar.BackColor = System.Drawing.Color.White
        Me.btnModificar.Enabled = False
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.ForeColor = System.Drawing.Color.Navy
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificar.Location = New System.Drawing.Point(804, 199)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(95, 48)
        Me.btnModificar.TabIndex = 5
        Me.btnModificar.Text = "&Modificar"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnVisitado
        '
        Me.btnVisitado.BackColor = System.Drawing.Color.White
        Me.btnVisitado.Enabled = False
        Me.btnVisitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisitado.ForeColor = System.Drawing.Color.Navy
        Me.btnVisitado.Image = CType(resources.GetObject("btnVisitado.Image"), System.Drawing.Image)
        Me.btnVisitado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVisitado.Location = New System.Drawing.Point(804, 274)
        Me.btnVisitado.Name = "btnVisitado"
        Me.btnVisitado.Size = New System.Drawing.Size(95, 48)
        Me.btnVisitado.TabIndex = 6
        Me.btnVisitado.Text = "&Visitado"
        Me.btnVisitado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVisitado.UseVisualStyleBackColor = False
        '
        'btnCambiarCita
        '
        Me.btnCambiarCita.BackColor = System.Drawing.Color.White
        Me.btnCambiarCita.Enabled = False
        Me.btnCambiarCita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambiarCita.ForeColor = System.Drawing.Color.Navy
        Me.btnCambiarCita.Image = CType(resources.GetObject("btnCambiarCita.Image"), System.Drawing.Image)
        Me.btnCambiarCita.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCambiarCita.Location = New System.Drawing.Point(804, 328)
        Me.btnCambiarCita.Name = "btnCambiarCita"
        Me.btnCambiarCita.Size = New System.Drawing.Size(95, 48)
        Me.btnCambiarCita.TabIndex = 7
        Me.btnCambiarCita.Text = "Mover &Cita"
        Me.btnCambiarCita.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCambiarCita.UseVisualStyleBackColor = False
        '
        'btnVerCliente
        '
        Me.btnVerCliente.BackColor = System.Drawing.Color.White
        Me.btnVerCliente.Enabled = False
        Me.btnVerCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerCliente.ForeColor = System.Drawing.Color.Navy
        Me.btnVerCliente.Image = CType(resources.GetObject("btnVerCliente.Image"), System.Drawing.Image)
        Me.btnVerCliente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerCliente.Location = New System.Drawing.Point(804, 382)
        Me.btnVerCliente.Name = "btnVerCliente"
        Me.btnVerCliente.Size = New System.Drawing.Size(95, 48)
        Me.btnVerCliente.TabIndex = 8
        Me.btnVerCliente.Text = "Ver Clie&nte"
        Me.btnVerCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerCliente.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Navy
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(804, 10)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(95, 55)
        Me.btnSalir.TabIndex = 60
        Me.btnSalir.Text = "Salir (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.White
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.Navy
        Me.btnImprimir.Image = CType(resources.GetObject("btnImprimir.Image"), System.Drawing.Image)
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImprimir.Location = New System.Drawing.Point(804, 436)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(95, 54)
        Me.btnImprimir.TabIndex = 61
        Me.btnImprimir.Text = "Imprimir &Ticket de Cita"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'btnSiguiente
        '
        Me.btnSiguiente.ImageIndex = 11
        Me.btnSiguiente.ImageList = Me.ImageList1
        Me.btnSiguiente.Location = New System.Drawing.Point(558, 10)
        Me.btnSiguiente.Name = "btnSiguiente"
        Me.btnSiguiente.Size = New System.Drawing.Size(71, 55)
        Me.btnSiguiente.TabIndex = 63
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
        'btnAnterior
        '
        Me.btnAnterior.ImageIndex = 12
        Me.btnAnterior.ImageList = Me.ImageList1
        Me.btnAnterior.Location = New System.Drawing.Point(9, 10)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(71, 55)
        Me.btnAnterior.TabIndex = 62
        Me.btnAnterior.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAnterior.UseVisualStyleBackColor = True
        '
        'lblDia
        '
        Me.lblDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDia.ForeColor = System.Drawing.Color.White
        Me.lblDia.Location = New System.Drawing.Point(86, 22)
        Me.lblDia.Name = "lblDia"
        Me.lblDia.Size = New System.Drawing.Size(466, 31)
        Me.lblDia.TabIndex = 64
        Me.lblDia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConfigVista
        '
        Me.btnConfigVista.BackColor = System.Drawing.Color.White
        Me.btnConfigVista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfigVista.ForeColor = System.Drawing.Color.Navy
        Me.btnConfigVista.Image = CType(resources.GetObject("btnConfigVista.Image"), System.Drawing.Image)
        Me.btnConfigVista.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConfigVista.Location = New System.Drawing.Point(804, 581)
        Me.btnConfigVista.Name = "btnConfigVista"
        Me.btnConfigVista.Size = New System.Drawing.Size(95, 54)
        Me.btnConfigVista.TabIndex = 65
        Me.btnConfigVista.Text = "Configurar Vista"
        Me.btnConfigVista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConfigVista.UseVisualStyleBackColor = False
        '
        'cFin
        '
        Me.cFin.Text = "Fin"
        Me.cFin.Width = 0
        '
        'cVendedor
        '
        Me.cVendedor.Text = "Vendedor"
        Me.cVendedor.Width = 0
        '
        'dlgVerCitas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(906, 650)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnConfigVista)
        Me.Controls.Add(Me.lblDia)
        Me.Controls.Add(Me.btnSiguiente)
        Me.Controls.Add(Me.btnAnterior)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnVerCliente)
        Me.Controls.Add(Me.btnCambiarCita)
        Me.Controls.Add(Me.btnVisitado)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnAñadir)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgVerCitas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ver Citas del Dia"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnVisitado As System.Windows.Forms.Button
    Friend WithEvents btnCambiarCita As System.Windows.Forms.Button
    Friend WithEvents btnVerCliente As System.Windows.Forms.Button
    Friend WithEvents cNCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    Friend WithEvents btnSiguiente As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnAnterior As System.Windows.Forms.Button
    Friend WithEvents lblDia As System.Windows.Forms.Label
    Friend WithEvents btnConfigVista As System.Windows.Forms.Button
    Friend WithEvents cHora1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNFraccion As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHora2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFin As System.Windows.Forms.ColumnHeader
    Friend WithEvents cVendedor As System.Windows.Forms.ColumnHeader
End Class
