<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgControlCaja2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Indice As System.Windows.Forms.ColumnHeader
    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbSumDevoluciones As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbCountDevoluciones As System.Windows.Forms.Label
    Friend WithEvents lbSalActual As System.Windows.Forms.Label
    Friend WithEvents lbUltimo As System.Windows.Forms.Label
    Friend WithEvents lbSalUltimo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbEntradas As System.Windows.Forms.Label
    Friend WithEvents lbSalidas As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbSumTickets As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbCountTickets As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTerminales As System.Windows.Forms.ComboBox
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents Operacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ticket As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Vendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents Saldo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Concepto As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgControlCaja))
        Me.Tabla = New System.Windows.Forms.ListView
        Me.Indice = New System.Windows.Forms.ColumnHeader
        Me.Operacion = New System.Windows.Forms.ColumnHeader
        Me.Ticket = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.BarraTipo = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbTerminales = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbSumDevoluciones = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbCountDevoluciones = New System.Windows.Forms.Label
        Me.lbSalActual = New System.Windows.Forms.Label
        Me.lbUltimo = New System.Windows.Forms.Label
        Me.lbSalUltimo = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbEntradas = New System.Windows.Forms.Label
        Me.lbSalidas = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbSumTickets = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbCountTickets = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Vendedor = New System.Windows.Forms.ColumnHeader
        Me.Saldo = New System.Windows.Forms.ColumnHeader
        Me.Concepto = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Indice, Me.Operacion, Me.Ticket, Me.Concepto, Me.Fecha, Me.Vendedor, Me.Saldo})
        Me.Tabla.FullRowSelect = True
        Me.Tabla.Location = New System.Drawing.Point(6, 21)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(849, 222)
        Me.Tabla.TabIndex = 0
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'Indice
        '
        Me.Indice.Text = ">"
        Me.Indice.Width = 51
        '
        'Operacion
        '
        Me.Operacion.Text = "Operación"
        Me.Operacion.Width = 88
        '
        'Ticket
        '
        Me.Ticket.Text = "Ticket"
        Me.Ticket.Width = 122
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 134
        '
        'BarraTipo
        '
        Me.BarraTipo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnImprimir})
        Me.BarraTipo.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraTipo.DropDownArrows = True
        Me.BarraTipo.ImageList = Me.Imagenes
        Me.BarraTipo.Location = New System.Drawing.Point(0, 0)
        Me.BarraTipo.Name = "BarraTipo"
        Me.BarraTipo.ShowToolTips = True
        Me.BarraTipo.Size = New System.Drawing.Size(876, 30)
        Me.BarraTipo.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Terminales (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 12
        Me.btnImprimir.ToolTipText = "Imprimir Listado (F6)"
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.ImageStream = CType(resources.GetObject("Imagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Tabla)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(864, 252)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Listado de Movimientos desde Último Cierre"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbTerminales)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(864, 48)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Terminal Seleccionado"
        '
        'cmbTerminales
        '
        Me.cmbTerminales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminales.Location = New System.Drawing.Point(15, 21)
        Me.cmbTerminales.Name = "cmbTerminales"
        Me.cmbTerminales.Size = New System.Drawing.Size(546, 21)
        Me.cmbTerminales.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lbSumDevoluciones)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lbCountDevoluciones)
        Me.GroupBox3.Controls.Add(Me.lbSalActual)
        Me.GroupBox3.Controls.Add(Me.lbUltimo)
        Me.GroupBox3.Controls.Add(Me.lbSalUltimo)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.lbEntradas)
        Me.GroupBox3.Controls.Add(Me.lbSalidas)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.lbSumTickets)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.lbCountTickets)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 339)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(864, 246)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Datos de Caja"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(472, 16)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "IMPORTE TOTAL DE LAS DEVOLUCIONES DESDE EL ÚLTIMO CIERRE:"
        '
        'lbSumDevoluciones
        '
        Me.lbSumDevoluciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbSumDevoluciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSumDevoluciones.ForeColor = System.Drawing.Color.Navy
        Me.lbSumDevoluciones.Location = New System.Drawing.Point(522, 144)
        Me.lbSumDevoluciones.Name = "lbSumDevoluciones"
        Me.lbSumDevoluciones.Size = New System.Drawing.Size(144, 16)
        Me.lbSumDevoluciones.TabIndex = 38
        Me.lbSumDevoluciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(411, 16)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "DEVOLUCIONES REALIZADAS DESDE EL ÚLTIMO CIERRE:"
        '
        'lbCountDevoluciones
        '
        Me.lbCountDevoluciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCountDevoluciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCountDevoluciones.ForeColor = System.Drawing.Color.Navy
        Me.lbCountDevoluciones.Location = New System.Drawing.Point(522, 120)
        Me.lbCountDevoluciones.Name = "lbCountDevoluciones"
        Me.lbCountDevoluciones.Size = New System.Drawing.Size(144, 16)
        Me.lbCountDevoluciones.TabIndex = 36
        Me.lbCountDevoluciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSalActual
        '
        Me.lbSalActual.BackColor = System.Drawing.Color.White
        Me.lbSalActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalActual.ForeColor = System.Drawing.Color.Navy
        Me.lbSalActual.Location = New System.Drawing.Point(522, 216)
        Me.lbSalActual.Name = "lbSalActual"
        Me.lbSalActual.Size = New System.Drawing.Size(144, 16)
        Me.lbSalActual.TabIndex = 35
        Me.lbSalActual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbUltimo
        '
        Me.lbUltimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbUltimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUltimo.ForeColor = System.Drawing.Color.Navy
        Me.lbUltimo.Location = New System.Drawing.Point(522, 24)
        Me.lbUltimo.Name = "lbUltimo"
        Me.lbUltimo.Size = New System.Drawing.Size(144, 16)
        Me.lbUltimo.TabIndex = 34
        Me.lbUltimo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSalUltimo
        '
        Me.lbSalUltimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbSalUltimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalUltimo.ForeColor = System.Drawing.Color.Navy
        Me.lbSalUltimo.Location = New System.Drawing.Point(522, 48)
        Me.lbSalUltimo.Name = "lbSalUltimo"
        Me.lbSalUltimo.Size = New System.Drawing.Size(144, 16)
        Me.lbSalUltimo.TabIndex = 33
        Me.lbSalUltimo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 216)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 16)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "SALDO ACTUAL EN CAJA:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 192)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(408, 16)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "IMPORTE TOTAL DE ENTRADAS DESDE EL ÚLTIMO CIERRE:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(392, 16)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "IMPORTE TOTAL DE SALIDAS DESDE EL ÚLTIMO CIERRE:"
        '
        'lbEntradas
        '
        Me.lbEntradas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbEntradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEntradas.ForeColor = System.Drawing.Color.Navy
        Me.lbEntradas.Location = New System.Drawing.Point(522, 192)
        Me.lbEntradas.Name = "lbEntradas"
        Me.lbEntradas.Size = New System.Drawing.Size(144, 16)
        Me.lbEntradas.TabIndex = 29
        Me.lbEntradas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSalidas
        '
        Me.lbSalidas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbSalidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalidas.ForeColor = System.Drawing.Color.Navy
        Me.lbSalidas.Location = New System.Drawing.Point(522, 168)
        Me.lbSalidas.Name = "lbSalidas"
        Me.lbSalidas.Size = New System.Drawing.Size(144, 16)
        Me.lbSalidas.TabIndex = 28
        Me.lbSalidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(240, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "IMPORTE TOTAL DE LOS TICKETS:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 16)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "TICKETS REALIZADOS DESDE EL ÚLTIMO CIERRE:"
        '
        'lbSumTickets
        '
        Me.lbSumTickets.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbSumTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSumTickets.ForeColor = System.Drawing.Color.Navy
        Me.lbSumTickets.Location = New System.Drawing.Point(522, 96)
        Me.lbSumTickets.Name = "lbSumTickets"
        Me.lbSumTickets.Size = New System.Drawing.Size(144, 16)
        Me.lbSumTickets.TabIndex = 25
        Me.lbSumTickets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "SALDO ÚLTIMO CIERRE:"
        '
        'lbCountTickets
        '
        Me.lbCountTickets.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCountTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCountTickets.ForeColor = System.Drawing.Color.Navy
        Me.lbCountTickets.Location = New System.Drawing.Point(522, 72)
        Me.lbCountTickets.Name = "lbCountTickets"
        Me.lbCountTickets.Size = New System.Drawing.Size(144, 16)
        Me.lbCountTickets.TabIndex = 23
        Me.lbCountTickets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "ÚLTIMO CIERRE:"
        '
        'Vendedor
        '
        Me.Vendedor.Text = "Vendedor"
        Me.Vendedor.Width = 67
        '
        'Saldo
        '
        Me.Saldo.Text = "Saldo"
        Me.Saldo.Width = 92
        '
        'Concepto
        '
        Me.Concepto.Text = "Concepto"
        Me.Concepto.Width = 271
        '
        'dlgControlCaja
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(876, 590)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BarraTipo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgControlCaja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Control de Caja"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
