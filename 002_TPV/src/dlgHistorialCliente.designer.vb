<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgHistorialCliente
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgHistorialCliente))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTratamiento = New System.Windows.Forms.ComboBox()
        Me.PanelFechas = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtInicio = New System.Windows.Forms.DateTimePicker()
        Me.ckFechas = New System.Windows.Forms.CheckBox()
        Me.txtNCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.cFecha = New System.Windows.Forms.ColumnHeader()
        Me.cServicio = New System.Windows.Forms.ColumnHeader()
        Me.cComentario = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnImprimirHistorial = New System.Windows.Forms.Button()
        Me.btnAñadirHistorial = New System.Windows.Forms.Button()
        Me.btnEliminarHistorial = New System.Windows.Forms.Button()
        Me.btnModificarHistorial = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lstFotografias = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnImprimirFotos = New System.Windows.Forms.Button()
        Me.btnAñadirFoto = New System.Windows.Forms.Button()
        Me.btnEliminarFoto = New System.Windows.Forms.Button()
        Me.btnVerFoto = New System.Windows.Forms.Button()
        Me.btnModificarFoto = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.PanelFechas.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtComentario)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbTratamiento)
        Me.GroupBox1.Controls.Add(Me.PanelFechas)
        Me.GroupBox1.Controls.Add(Me.ckFechas)
        Me.GroupBox1.Controls.Add(Me.txtNCliente)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.lblNombre)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(789, 149)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cliente"
        '
        'txtComentario
        '
        Me.txtComentario.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtComentario.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario.Location = New System.Drawing.Point(126, 81)
        Me.txtComentario.MaxLength = 250
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(654, 22)
        Me.txtComentario.TabIndex = 193
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 18)
        Me.Label3.TabIndex = 194
        Me.Label3.Text = "COMENTARIO:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(582, 107)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(198, 30)
        Me.Button1.TabIndex = 192
        Me.Button1.Text = "CONTINUAR TRATAMIENTO"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 14)
        Me.Label2.TabIndex = 191
        Me.Label2.Text = "TRATAMIENTO:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTratamiento
        '
        Me.cmbTratamiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTratamiento.Location = New System.Drawing.Point(126, 54)
        Me.cmbTratamiento.Name = "cmbTratamiento"
        Me.cmbTratamiento.Size = New System.Drawing.Size(654, 22)
        Me.cmbTratamiento.TabIndex = 190
        '
        'PanelFechas
        '
        Me.PanelFechas.Controls.Add(Me.Label1)
        Me.PanelFechas.Controls.Add(Me.Label5)
        Me.PanelFechas.Controls.Add(Me.dtFinal)
        Me.PanelFechas.Controls.Add(Me.dtInicio)
        Me.PanelFechas.Location = New System.Drawing.Point(145, 113)
        Me.PanelFechas.Name = "PanelFechas"
        Me.PanelFechas.Size = New System.Drawing.Size(402, 30)
        Me.PanelFechas.TabIndex = 119
        Me.PanelFechas.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 18)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "del"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(192, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 18)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "al"
        '
        'dtFinal
        '
        Me.dtFinal.Checked = False
        Me.dtFinal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFinal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtFinal.Location = New System.Drawing.Point(219, 3)
        Me.dtFinal.Name = "dtFinal"
        Me.dtFinal.Size = New System.Drawing.Size(120, 22)
        Me.dtFinal.TabIndex = 84
        '
        'dtInicio
        '
        Me.dtInicio.Checked = False
        Me.dtInicio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtInicio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtInicio.Location = New System.Drawing.Point(51, 3)
        Me.dtInicio.Name = "dtInicio"
        Me.dtInicio.Size = New System.Drawing.Size(120, 22)
        Me.dtInicio.TabIndex = 83
        '
        'ckFechas
        '
        Me.ckFechas.Location = New System.Drawing.Point(19, 119)
        Me.ckFechas.Name = "ckFechas"
        Me.ckFechas.Size = New System.Drawing.Size(126, 21)
        Me.ckFechas.TabIndex = 118
        Me.ckFechas.Text = "Filtrar Fechas"
        '
        'txtNCliente
        '
        Me.txtNCliente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNCliente.Location = New System.Drawing.Point(126, 27)
        Me.txtNCliente.MaxLength = 5
        Me.txtNCliente.Name = "txtNCliente"
        Me.txtNCliente.Size = New System.Drawing.Size(57, 22)
        Me.txtNCliente.TabIndex = 0
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.White
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(189, 27)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(27, 24)
        Me.btnBuscar.TabIndex = 115
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'lblNombre
        '
        Me.lblNombre.BackColor = System.Drawing.SystemColors.Info
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNombre.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.ForeColor = System.Drawing.Color.Black
        Me.lblNombre.Location = New System.Drawing.Point(219, 27)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(561, 21)
        Me.lblNombre.TabIndex = 117
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(39, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 18)
        Me.Label6.TabIndex = 116
        Me.Label6.Text = "CLIENTE:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.cFecha, Me.cServicio, Me.cComentario, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.ForeColor = System.Drawing.Color.Navy
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HideSelection = False
        Me.Tabla.Location = New System.Drawing.Point(0, 54)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(874, 400)
        Me.Tabla.TabIndex = 116
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ">"
        Me.ColumnHeader3.Width = 43
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 101
        '
        'cServicio
        '
        Me.cServicio.Text = "Producto/Servicio"
        Me.cServicio.Width = 160
        '
        'cComentario
        '
        Me.cComentario.Text = "Comentario"
        Me.cComentario.Width = 280
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "NTratamiento"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Tratamiento"
        Me.ColumnHeader2.Width = 184
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Navy
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(801, 9)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(84, 63)
        Me.btnSalir.TabIndex = 58
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(6, 161)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(882, 481)
        Me.TabControl1.TabIndex = 59
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Navy
        Me.TabPage1.Controls.Add(Me.Tabla)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(874, 454)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Historial del Cliente"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnImprimirHistorial)
        Me.Panel1.Controls.Add(Me.btnAñadirHistorial)
        Me.Panel1.Controls.Add(Me.btnEliminarHistorial)
        Me.Panel1.Controls.Add(Me.btnModificarHistorial)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(874, 54)
        Me.Panel1.TabIndex = 117
        '
        'btnImprimirHistorial
        '
        Me.btnImprimirHistorial.BackColor = System.Drawing.Color.White
        Me.btnImprimirHistorial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimirHistorial.Image = CType(resources.GetObject("btnImprimirHistorial.Image"), System.Drawing.Image)
        Me.btnImprimirHistorial.Location = New System.Drawing.Point(141, 6)
        Me.btnImprimirHistorial.Name = "btnImprimirHistorial"
        Me.btnImprimirHistorial.Size = New System.Drawing.Size(42, 42)
        Me.btnImprimirHistorial.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnImprimirHistorial, "Imprimir Historial")
        Me.btnImprimirHistorial.UseVisualStyleBackColor = False
        '
        'btnAñadirHistorial
        '
        Me.btnAñadirHistorial.BackColor = System.Drawing.Color.White
        Me.btnAñadirHistorial.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirHistorial.ForeColor = System.Drawing.Color.Green
        Me.btnAñadirHistorial.Location = New System.Drawing.Point(51, 6)
        Me.btnAñadirHistorial.Name = "btnAñadirHistorial"
        Me.btnAñadirHistorial.Size = New System.Drawing.Size(42, 42)
        Me.btnAñadirHistorial.TabIndex = 17
        Me.btnAñadirHistorial.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btnAñadirHistorial, "Añadir Historial")
        Me.btnAñadirHistorial.UseVisualStyleBackColor = False
        '
        'btnEliminarHistorial
        '
        Me.btnEliminarHistorial.BackColor = System.Drawing.Color.White
        Me.btnEliminarHistorial.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarHistorial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminarHistorial.Location = New System.Drawing.Point(96, 6)
        Me.btnEliminarHistorial.Name = "btnEliminarHistorial"
        Me.btnEliminarHistorial.Size = New System.Drawing.Size(42, 42)
        Me.btnEliminarHistorial.TabIndex = 18
        Me.btnEliminarHistorial.Text = "-"
        Me.ToolTip1.SetToolTip(Me.btnEliminarHistorial, "Eliminar Historial")
        Me.btnEliminarHistorial.UseVisualStyleBackColor = False
        '
        'btnModificarHistorial
        '
        Me.btnModificarHistorial.BackColor = System.Drawing.Color.White
        Me.btnModificarHistorial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarHistorial.Image = CType(resources.GetObject("btnModificarHistorial.Image"), System.Drawing.Image)
        Me.btnModificarHistorial.Location = New System.Drawing.Point(6, 6)
        Me.btnModificarHistorial.Name = "btnModificarHistorial"
        Me.btnModificarHistorial.Size = New System.Drawing.Size(42, 42)
        Me.btnModificarHistorial.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnModificarHistorial, "Modificar Historial")
        Me.btnModificarHistorial.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Navy
        Me.TabPage2.Controls.Add(Me.lstFotografias)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(874, 454)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Fotografías del Cliente"
        '
        'lstFotografias
        '
        Me.lstFotografias.BackColor = System.Drawing.Color.White
        Me.lstFotografias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFotografias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstFotografias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFotografias.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFotografias.FullRowSelect = True
        Me.lstFotografias.GridLines = True
        Me.lstFotografias.HideSelection = False
        Me.lstFotografias.Location = New System.Drawing.Point(0, 54)
        Me.lstFotografias.Name = "lstFotografias"
        Me.lstFotografias.Size = New System.Drawing.Size(874, 400)
        Me.lstFotografias.TabIndex = 15
        Me.lstFotografias.UseCompatibleStateImageBehavior = False
        Me.lstFotografias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ">"
        Me.ColumnHeader4.Width = 43
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Descripción"
        Me.ColumnHeader5.Width = 688
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Fecha"
        Me.ColumnHeader6.Width = 116
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnImprimirFotos)
        Me.Panel2.Controls.Add(Me.btnAñadirFoto)
        Me.Panel2.Controls.Add(Me.btnEliminarFoto)
        Me.Panel2.Controls.Add(Me.btnVerFoto)
        Me.Panel2.Controls.Add(Me.btnModificarFoto)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(874, 54)
        Me.Panel2.TabIndex = 118
        '
        'btnImprimirFotos
        '
        Me.btnImprimirFotos.BackColor = System.Drawing.Color.White
        Me.btnImprimirFotos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimirFotos.Image = CType(resources.GetObject("btnImprimirFotos.Image"), System.Drawing.Image)
        Me.btnImprimirFotos.Location = New System.Drawing.Point(186, 6)
        Me.btnImprimirFotos.Name = "btnImprimirFotos"
        Me.btnImprimirFotos.Size = New System.Drawing.Size(42, 42)
        Me.btnImprimirFotos.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btnImprimirFotos, "Imprimir Fotografías")
        Me.btnImprimirFotos.UseVisualStyleBackColor = False
        '
        'btnAñadirFoto
        '
        Me.btnAñadirFoto.BackColor = System.Drawing.Color.White
        Me.btnAñadirFoto.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirFoto.ForeColor = System.Drawing.Color.Green
        Me.btnAñadirFoto.Location = New System.Drawing.Point(51, 6)
        Me.btnAñadirFoto.Name = "btnAñadirFoto"
        Me.btnAñadirFoto.Size = New System.Drawing.Size(42, 42)
        Me.btnAñadirFoto.TabIndex = 14
        Me.btnAñadirFoto.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btnAñadirFoto, "Añadir Fotografía")
        Me.btnAñadirFoto.UseVisualStyleBackColor = False
        '
        'btnEliminarFoto
        '
        Me.btnEliminarFoto.BackColor = System.Drawing.Color.White
        Me.btnEliminarFoto.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarFoto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminarFoto.Location = New System.Drawing.Point(96, 6)
        Me.btnEliminarFoto.Name = "btnEliminarFoto"
        Me.btnEliminarFoto.Size = New System.Drawing.Size(42, 42)
        Me.btnEliminarFoto.TabIndex = 15
        Me.btnEliminarFoto.Text = "-"
        Me.ToolTip1.SetToolTip(Me.btnEliminarFoto, "Eliminar Fotografía")
        Me.btnEliminarFoto.UseVisualStyleBackColor = False
        '
        'btnVerFoto
        '
        Me.btnVerFoto.BackColor = System.Drawing.Color.White
        Me.btnVerFoto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerFoto.Image = CType(resources.GetObject("btnVerFoto.Image"), System.Drawing.Image)
        Me.btnVerFoto.Location = New System.Drawing.Point(141, 6)
        Me.btnVerFoto.Name = "btnVerFoto"
        Me.btnVerFoto.Size = New System.Drawing.Size(42, 42)
        Me.btnVerFoto.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.btnVerFoto, "Ver Fotografía")
        Me.btnVerFoto.UseVisualStyleBackColor = False
        '
        'btnModificarFoto
        '
        Me.btnModificarFoto.BackColor = System.Drawing.Color.White
        Me.btnModificarFoto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarFoto.Image = CType(resources.GetObject("btnModificarFoto.Image"), System.Drawing.Image)
        Me.btnModificarFoto.Location = New System.Drawing.Point(6, 6)
        Me.btnModificarFoto.Name = "btnModificarFoto"
        Me.btnModificarFoto.Size = New System.Drawing.Size(42, 42)
        Me.btnModificarFoto.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btnModificarFoto, "Modificar Fotografía")
        Me.btnModificarFoto.UseVisualStyleBackColor = False
        '
        'dlgHistorialCliente
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(894, 646)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgHistorialCliente"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historial del Cliente"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelFechas.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtComentario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNCliente As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cServicio As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelFechas As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents ckFechas As System.Windows.Forms.CheckBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cComentario As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lstFotografias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnAñadirFoto As System.Windows.Forms.Button
    Friend WithEvents btnEliminarFoto As System.Windows.Forms.Button
    Friend WithEvents btnVerFoto As System.Windows.Forms.Button
    Friend WithEvents btnModificarFoto As System.Windows.Forms.Button
    Friend WithEvents btnAñadirHistorial As System.Windows.Forms.Button
    Friend WithEvents btnEliminarHistorial As System.Windows.Forms.Button
    Friend WithEvents btnModificarHistorial As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTratamiento As System.Windows.Forms.ComboBox
    Friend WithEvents btnImprimirHistorial As System.Windows.Forms.Button
    Friend WithEvents btnImprimirFotos As System.Windows.Forms.Button

End Class
