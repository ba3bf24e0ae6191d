'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
'Se puede modificar usando el Diseñador de Windows Forms.
'No lo modifique con el editor de código.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgVencimientos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents dgVencimientos As System.Windows.Forms.DataGridView
    Friend WithEvents cFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNomCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cVencimNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cVencimFecha As TPV.DataGridDatePickerColumna
    Friend WithEvents cVencimTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFNegociacion As TPV.DataGridDatePickerColumna
    Friend WithEvents cFCobro As TPV.DataGridDatePickerColumna
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents Barra As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents pFacturas As System.Windows.Forms.Panel
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents pClientes As System.Windows.Forms.Panel
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents cmbMostrar As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCobrado As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTotalNoCobrado As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalCobrado As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnImprimirRecibo As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelFecha As System.Windows.Forms.Panel
    Friend WithEvents ckCliente As System.Windows.Forms.CheckBox
    Friend WithEvents ckFactura As System.Windows.Forms.CheckBox
    Friend WithEvents ckFecha As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgVencimientos))
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Barra = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton
        Me.btnCancelar = New System.Windows.Forms.ToolBarButton
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnImprimir = New System.Windows.Forms.ToolBarButton
        Me.btnImprimirRecibo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnCobrado = New System.Windows.Forms.ToolBarButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgVencimientos = New System.Windows.Forms.DataGridView
        Me.cFactura = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cNCliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cNomCliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cVencimNumero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cVencimFecha = New TPV.DataGridDatePickerColumna
        Me.cVencimTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cFNegociacion = New TPV.DataGridDatePickerColumna
        Me.cFCobro = New TPV.DataGridDatePickerColumna
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblTotalCobrado = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblTotalNoCobrado = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmbMostrar = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckFecha = New System.Windows.Forms.CheckBox
        Me.ckFactura = New System.Windows.Forms.CheckBox
        Me.ckCliente = New System.Windows.Forms.CheckBox
        Me.PanelFecha = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.pClientes = New System.Windows.Forms.Panel
        Me.btnBuscarCliente = New System.Windows.Forms.Button
        Me.lblCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.pFacturas = New System.Windows.Forms.Panel
        Me.cmbSerie = New System.Windows.Forms.ComboBox
        Me.txtFactura = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgVencimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelFecha.SuspendLayout()
        Me.pClientes.SuspendLayout()
        Me.pFacturas.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Imagenes.Images.SetKeyName(6, "")
        Me.Imagenes.Images.SetKeyName(7, "")
        Me.Imagenes.Images.SetKeyName(8, "")
        Me.Imagenes.Images.SetKeyName(9, "")
        Me.Imagenes.Images.SetKeyName(10, "")
        Me.Imagenes.Images.SetKeyName(11, "")
        Me.Imagenes.Images.SetKeyName(12, "")
        Me.Imagenes.Images.SetKeyName(13, "")
        Me.Imagenes.Images.SetKeyName(14, "")
        Me.Imagenes.Images.SetKeyName(15, "")
        Me.Imagenes.Images.SetKeyName(16, "")
        Me.Imagenes.Images.SetKeyName(17, "")
        Me.Imagenes.Images.SetKeyName(18, "")
        '
        'Barra
        '
        Me.Barra.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnGuardar, Me.btnCancelar, Me.btnEliminar, Me.ToolBarButton3, Me.btnImprimir, Me.btnImprimirRecibo, Me.ToolBarButton2, Me.btnCobrado})
        Me.Barra.ButtonSize = New System.Drawing.Size(24, 24)
        Me.Barra.DropDownArrows = True
        Me.Barra.ImageList = Me.Imagenes
        Me.Barra.Location = New System.Drawing.Point(0, 0)
        Me.Barra.Name = "Barra"
        Me.Barra.ShowToolTips = True
        Me.Barra.Size = New System.Drawing.Size(970, 28)
        Me.Barra.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCerrar
        '
        Me.btnCerrar.ImageIndex = 0
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.ToolTipText = "Cerrar la ventana (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnGuardar
        '
        Me.btnGuardar.ImageIndex = 7
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.ToolTipText = "Guarda los Cambios Efectuados en la Tabla (F4)"
        '
        'btnCancelar
        '
        Me.btnCancelar.ImageIndex = 6
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.ToolTipText = "Cancelar Los cambios realizados desde la ultima vez que se guardó (F3)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.ToolTipText = "Eliminar Vencimiento (F5)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnImprimir
        '
        Me.btnImprimir.ImageIndex = 12
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.ToolTipText = "Imprime la Tabla de Vencimientos Actual (F6)"
        '
        'btnImprimirRecibo
        '
        Me.btnImprimirRecibo.ImageIndex = 13
        Me.btnImprimirRecibo.Name = "btnImprimirRecibo"
        Me.btnImprimirRecibo.ToolTipText = "Imprimir Recibo del Vencimientos (F7)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCobrado
        '
        Me.btnCobrado.ImageIndex = 18
        Me.btnCobrado.Name = "btnCobrado"
        Me.btnCobrado.ToolTipText = "Marca o desmarca un vencimiento como cobrado (F8)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgVencimientos)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(970, 538)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tabla de Vencimientos"
        '
        'dgVencimientos
        '
        Me.dgVencimientos.AllowUserToAddRows = False
        Me.dgVencimientos.AllowUserToDeleteRows = False
        Me.dgVencimientos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVencimientos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cFactura, Me.cNCliente, Me.cNomCliente, Me.cVencimNumero, Me.cVencimFecha, Me.cVencimTotal, Me.cFNegociacion, Me.cFCobro})
        Me.dgVencimientos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgVencimientos.Location = New System.Drawing.Point(3, 46)
        Me.dgVencimientos.Name = "dgVencimientos"
        Me.dgVencimientos.Size = New System.Drawing.Size(964, 459)
        Me.dgVencimientos.TabIndex = 153
        '
        'cFactura
        '
        Me.cFactura.HeaderText = "Nº Factura"
        Me.cFactura.Name = "cFactura"
        Me.cFactura.ReadOnly = True
        Me.cFactura.Width = 85
        '
        'cNCliente
        '
        Me.cNCliente.HeaderText = "Cliente"
        Me.cNCliente.Name = "cNCliente"
        Me.cNCliente.ReadOnly = True
        Me.cNCliente.Width = 70
        '
        'cNomCliente
        '
        Me.cNomCliente.HeaderText = "Nombre"
        Me.cNomCliente.Name = "cNomCliente"
        Me.cNomCliente.ReadOnly = True
        Me.cNomCliente.Width = 250
        '
        'cVencimNumero
        '
        Me.cVencimNumero.HeaderText = "Nº Ven."
        Me.cVencimNumero.Name = "cVencimNumero"
        Me.cVencimNumero.ReadOnly = True
        Me.cVencimNumero.Width = 70
        '
        'cVencimFecha
        '
        Me.cVencimFecha.HeaderText = "Fecha Ven."
        Me.cVencimFecha.Name = "cVencimFecha"
        Me.cVencimFecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'cVencimTotal
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "0.00"
        Me.cVencimTotal.DefaultCellStyle = DataGridViewCellStyle26
        Me.cVencimTotal.HeaderText = "Total"
        Me.cVencimTotal.MaxInputLength = 12
        Me.cVencimTotal.Name = "cVencimTotal"
        '
        'cFNegociacion
        '
        DataGridViewCellStyle27.NullValue = "Sin Determinar"
        Me.cFNegociacion.DefaultCellStyle = DataGridViewCellStyle27
        Me.cFNegociacion.HeaderText = "F. Negociaciación"
        Me.cFNegociacion.Name = "cFNegociacion"
        Me.cFNegociacion.Width = 120
        '
        'cFCobro
        '
        DataGridViewCellStyle28.NullValue = "Sin Determinar"
        Me.cFCobro.DefaultCellStyle = DataGridViewCellStyle28
        Me.cFCobro.HeaderText = "Fecha Cobro"
        Me.cFCobro.Name = "cFCobro"
        Me.cFCobro.ReadOnly = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(3, 505)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(964, 30)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblTotalCobrado)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.lblTotalNoCobrado)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lblTotal)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(307, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(657, 30)
        Me.Panel4.TabIndex = 128
        '
        'lblTotalCobrado
        '
        Me.lblTotalCobrado.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalCobrado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalCobrado.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCobrado.Location = New System.Drawing.Point(318, 3)
        Me.lblTotalCobrado.Name = "lblTotalCobrado"
        Me.lblTotalCobrado.Size = New System.Drawing.Size(99, 21)
        Me.lblTotalCobrado.TabIndex = 127
        Me.lblTotalCobrado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(231, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 18)
        Me.Label8.TabIndex = 128
        Me.Label8.Text = "Total Cobrado:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(417, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 15)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "€"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalNoCobrado
        '
        Me.lblTotalNoCobrado.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotalNoCobrado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalNoCobrado.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNoCobrado.Location = New System.Drawing.Point(114, 3)
        Me.lblTotalNoCobrado.Name = "lblTotalNoCobrado"
        Me.lblTotalNoCobrado.Size = New System.Drawing.Size(99, 21)
        Me.lblTotalNoCobrado.TabIndex = 122
        Me.lblTotalNoCobrado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 18)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Total No Cobrado:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(435, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 18)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Total Vencimientos:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(213, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 125
        Me.Label12.Text = "€"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(642, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 15)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "€"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Info
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(543, 3)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(99, 21)
        Me.lblTotal.TabIndex = 121
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(964, 30)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmbMostrar)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(769, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(195, 30)
        Me.Panel2.TabIndex = 0
        '
        'cmbMostrar
        '
        Me.cmbMostrar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMostrar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMostrar.Items.AddRange(New Object() {"<Todo>", "No Cobrados", "Cobrados"})
        Me.cmbMostrar.Location = New System.Drawing.Point(63, 3)
        Me.cmbMostrar.Name = "cmbMostrar"
        Me.cmbMostrar.Size = New System.Drawing.Size(129, 21)
        Me.cmbMostrar.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "&Mostrar:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ckFecha)
        Me.GroupBox2.Controls.Add(Me.ckFactura)
        Me.GroupBox2.Controls.Add(Me.ckCliente)
        Me.GroupBox2.Controls.Add(Me.PanelFecha)
        Me.GroupBox2.Controls.Add(Me.pClientes)
        Me.GroupBox2.Controls.Add(Me.pFacturas)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(970, 108)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtrar Vencimientos"
        '
        'ckFecha
        '
        Me.ckFecha.Location = New System.Drawing.Point(15, 78)
        Me.ckFecha.Name = "ckFecha"
        Me.ckFecha.Size = New System.Drawing.Size(108, 18)
        Me.ckFecha.TabIndex = 133
        Me.ckFecha.Text = "Filtrar &Periodo"
        '
        'ckFactura
        '
        Me.ckFactura.Location = New System.Drawing.Point(15, 51)
        Me.ckFactura.Name = "ckFactura"
        Me.ckFactura.Size = New System.Drawing.Size(108, 18)
        Me.ckFactura.TabIndex = 132
        Me.ckFactura.Text = "Filtrar &Factura"
        '
        'ckCliente
        '
        Me.ckCliente.Location = New System.Drawing.Point(15, 24)
        Me.ckCliente.Name = "ckCliente"
        Me.ckCliente.Size = New System.Drawing.Size(108, 18)
        Me.ckCliente.TabIndex = 131
        Me.ckCliente.Text = "Filtrar &Cliente"
        '
        'PanelFecha
        '
        Me.PanelFecha.Controls.Add(Me.Label4)
        Me.PanelFecha.Controls.Add(Me.Label3)
        Me.PanelFecha.Controls.Add(Me.dpHasta)
        Me.PanelFecha.Controls.Add(Me.dpDesde)
        Me.PanelFecha.Location = New System.Drawing.Point(135, 72)
        Me.PanelFecha.Name = "PanelFecha"
        Me.PanelFecha.Size = New System.Drawing.Size(435, 30)
        Me.PanelFecha.TabIndex = 130
        Me.PanelFecha.Visible = False
        '
        'Label4
        '
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(195, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 15)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "&Hasta la Fecha:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "&Desde la Fecha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(282, 6)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(93, 21)
        Me.dpHasta.TabIndex = 4
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(96, 6)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(93, 21)
        Me.dpDesde.TabIndex = 3
        '
        'pClientes
        '
        Me.pClientes.Controls.Add(Me.btnBuscarCliente)
        Me.pClientes.Controls.Add(Me.lblCliente)
        Me.pClientes.Controls.Add(Me.txtCliente)
        Me.pClientes.Location = New System.Drawing.Point(135, 18)
        Me.pClientes.Name = "pClientes"
        Me.pClientes.Size = New System.Drawing.Size(480, 27)
        Me.pClientes.TabIndex = 1
        Me.pClientes.Visible = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.ImageIndex = 3
        Me.btnBuscarCliente.ImageList = Me.Imagenes
        Me.btnBuscarCliente.Location = New System.Drawing.Point(84, 3)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(27, 21)
        Me.btnBuscarCliente.TabIndex = 1
        '
        'lblCliente
        '
        Me.lblCliente.BackColor = System.Drawing.SystemColors.Info
        Me.lblCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Location = New System.Drawing.Point(114, 3)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(363, 21)
        Me.lblCliente.TabIndex = 120
        Me.lblCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCliente
        '
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(3, 3)
        Me.txtCliente.MaxLength = 5
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(78, 21)
        Me.txtCliente.TabIndex = 0
        '
        'pFacturas
        '
        Me.pFacturas.Controls.Add(Me.cmbSerie)
        Me.pFacturas.Controls.Add(Me.txtFactura)
        Me.pFacturas.Location = New System.Drawing.Point(135, 45)
        Me.pFacturas.Name = "pFacturas"
        Me.pFacturas.Size = New System.Drawing.Size(201, 27)
        Me.pFacturas.TabIndex = 2
        Me.pFacturas.Visible = False
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Items.AddRange(New Object() {"A", "R"})
        Me.cmbSerie.Location = New System.Drawing.Point(3, 3)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(42, 21)
        Me.cmbSerie.TabIndex = 1
        '
        'txtFactura
        '
        Me.txtFactura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(48, 3)
        Me.txtFactura.MaxLength = 9
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(108, 21)
        Me.txtFactura.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'dlgVencimientos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(970, 674)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Barra)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "dlgVencimientos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vencimientos"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgVencimientos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelFecha.ResumeLayout(False)
        Me.pClientes.ResumeLayout(False)
        Me.pClientes.PerformLayout()
        Me.pFacturas.ResumeLayout(False)
        Me.pFacturas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
