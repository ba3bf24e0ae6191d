<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAplicarDescuentos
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

    'Nota: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAplicarDescuentos))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckVerArticulosStock = New System.Windows.Forms.CheckBox
        Me.cbFamilia = New System.Windows.Forms.ComboBox
        Me.cbMarca = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnFiltrar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSeleccionarTodo = New System.Windows.Forms.Button
        Me.btnEtiquetaArticulo = New System.Windows.Forms.Button
        Me.v = New System.Windows.Forms.GroupBox
        Me.ckActualizarPVP = New System.Windows.Forms.CheckBox
        Me.PanelActualizarPVP = New System.Windows.Forms.Panel
        Me.pPrecioFijo = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.pDescuento = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDescuento = New System.Windows.Forms.TextBox
        Me.chRedondeo = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtRedondeo = New System.Windows.Forms.TextBox
        Me.optIncremento = New System.Windows.Forms.RadioButton
        Me.opPrecio = New System.Windows.Forms.RadioButton
        Me.opDto = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbTipoPVP = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbTipoPVP2 = New System.Windows.Forms.ComboBox
        Me.chActivar = New System.Windows.Forms.CheckBox
        Me.btnVerImagen = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.v.SuspendLayout()
        Me.PanelActualizarPVP.SuspendLayout()
        Me.pPrecioFijo.SuspendLayout()
        Me.pDescuento.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckVerArticulosStock)
        Me.GroupBox1.Controls.Add(Me.cbFamilia)
        Me.GroupBox1.Controls.Add(Me.cbMarca)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtro"
        '
        'ckVerArticulosStock
        '
        Me.ckVerArticulosStock.Location = New System.Drawing.Point(105, 48)
        Me.ckVerArticulosStock.Name = "ckVerArticulosStock"
        Me.ckVerArticulosStock.Size = New System.Drawing.Size(188, 17)
        Me.ckVerArticulosStock.TabIndex = 122
        Me.ckVerArticulosStock.Text = "Ver Solo Artículos con Stock"
        Me.ckVerArticulosStock.UseVisualStyleBackColor = True
        '
        'cbFamilia
        '
        Me.cbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFamilia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFamilia.Location = New System.Drawing.Point(105, 21)
        Me.cbFamilia.Name = "cbFamilia"
        Me.cbFamilia.Size = New System.Drawing.Size(204, 21)
        Me.cbFamilia.TabIndex = 0
        '
        'cbMarca
        '
        Me.cbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMarca.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMarca.Location = New System.Drawing.Point(372, 20)
        Me.cbMarca.Name = "cbMarca"
        Me.cbMarca.Size = New System.Drawing.Size(213, 21)
        Me.cbMarca.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(321, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 15)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Marca:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(45, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 15)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Familia:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tabla)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 89)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(908, 356)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resultados de la búsqueda"
        '
        'Tabla
        '
        Me.Tabla.BackColor = System.Drawing.SystemColors.Info
        Me.Tabla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader10, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.Tabla.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HideSelection = False
        Me.Tabla.Location = New System.Drawing.Point(8, 20)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(892, 328)
        Me.Tabla.TabIndex = 0
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        Me.ColumnHeader1.Width = 57
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nombre"
        Me.ColumnHeader2.Width = 222
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ref. Fab."
        Me.ColumnHeader3.Width = 92
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cód. Propio"
        Me.ColumnHeader4.Width = 92
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Coste"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader10.Width = 70
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "PVP"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 66
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "PVP1"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 66
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "PVP2"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 66
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "PVP3"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 66
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "PVP activo"
        Me.ColumnHeader9.Width = 73
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(540, 24)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 33)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Actualizar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(840, 8)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(72, 48)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "Cerrar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(614, 20)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(51, 42)
        Me.btnFiltrar.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnFiltrar, "Filtrar")
        '
        'btnSeleccionarTodo
        '
        Me.btnSeleccionarTodo.Image = CType(resources.GetObject("btnSeleccionarTodo.Image"), System.Drawing.Image)
        Me.btnSeleccionarTodo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionarTodo.Location = New System.Drawing.Point(740, 69)
        Me.btnSeleccionarTodo.Name = "btnSeleccionarTodo"
        Me.btnSeleccionarTodo.Size = New System.Drawing.Size(30, 24)
        Me.btnSeleccionarTodo.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.btnSeleccionarTodo, "Seleccionar todo")
        '
        'btnEtiquetaArticulo
        '
        Me.btnEtiquetaArticulo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEtiquetaArticulo.Image = CType(resources.GetObject("btnEtiquetaArticulo.Image"), System.Drawing.Image)
        Me.btnEtiquetaArticulo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEtiquetaArticulo.Location = New System.Drawing.Point(808, 485)
        Me.btnEtiquetaArticulo.Name = "btnEtiquetaArticulo"
        Me.btnEtiquetaArticulo.Size = New System.Drawing.Size(100, 45)
        Me.btnEtiquetaArticulo.TabIndex = 206
        Me.btnEtiquetaArticulo.Text = "Etiquetas"
        Me.btnEtiquetaArticulo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnEtiquetaArticulo, "Volver a imprimir etiquetas de articulos en stock")
        '
        'v
        '
        Me.v.Controls.Add(Me.ckActualizarPVP)
        Me.v.Controls.Add(Me.PanelActualizarPVP)
        Me.v.Controls.Add(Me.Label9)
        Me.v.Controls.Add(Me.cbTipoPVP2)
        Me.v.Controls.Add(Me.chActivar)
        Me.v.Controls.Add(Me.btnAceptar)
        Me.v.Location = New System.Drawing.Point(8, 449)
        Me.v.Name = "v"
        Me.v.Size = New System.Drawing.Size(652, 194)
        Me.v.TabIndex = 2
        Me.v.TabStop = False
        Me.v.Text = "Acciones"
        '
        'ckActualizarPVP
        '
        Me.ckActualizarPVP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckActualizarPVP.Location = New System.Drawing.Point(9, 24)
        Me.ckActualizarPVP.Name = "ckActualizarPVP"
        Me.ckActualizarPVP.Size = New System.Drawing.Size(135, 15)
        Me.ckActualizarPVP.TabIndex = 92
        Me.ckActualizarPVP.Text = "Actualizar PVP"
        '
        'PanelActualizarPVP
        '
        Me.PanelActualizarPVP.Controls.Add(Me.pPrecioFijo)
        Me.PanelActualizarPVP.Controls.Add(Me.pDescuento)
        Me.PanelActualizarPVP.Controls.Add(Me.optIncremento)
        Me.PanelActualizarPVP.Controls.Add(Me.opPrecio)
        Me.PanelActualizarPVP.Controls.Add(Me.opDto)
        Me.PanelActualizarPVP.Controls.Add(Me.Label12)
        Me.PanelActualizarPVP.Controls.Add(Me.cbTipoPVP)
        Me.PanelActualizarPVP.Location = New System.Drawing.Point(30, 45)
        Me.PanelActualizarPVP.Name = "PanelActualizarPVP"
        Me.PanelActualizarPVP.Size = New System.Drawing.Size(492, 116)
        Me.PanelActualizarPVP.TabIndex = 91
        Me.PanelActualizarPVP.Visible = False
        '
        'pPrecioFijo
        '
        Me.pPrecioFijo.Controls.Add(Me.Label11)
        Me.pPrecioFijo.Controls.Add(Me.txtPrecio)
        Me.pPrecioFijo.Controls.Add(Me.Label10)
        Me.pPrecioFijo.Location = New System.Drawing.Point(99, 58)
        Me.pPrecioFijo.Name = "pPrecioFijo"
        Me.pPrecioFijo.Size = New System.Drawing.Size(237, 26)
        Me.pPrecioFijo.TabIndex = 94
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 15)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Precio:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrecio
        '
        Me.txtPrecio.BackColor = System.Drawing.Color.White
        Me.txtPrecio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio.ForeColor = System.Drawing.Color.Black
        Me.txtPrecio.Location = New System.Drawing.Point(63, 3)
        Me.txtPrecio.MaxLength = 10
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(75, 21)
        Me.txtPrecio.TabIndex = 6
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(138, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 15)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "€"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pDescuento
        '
        Me.pDescuento.Controls.Add(Me.Label6)
        Me.pDescuento.Controls.Add(Me.txtDescuento)
        Me.pDescuento.Controls.Add(Me.chRedondeo)
        Me.pDescuento.Controls.Add(Me.Label7)
        Me.pDescuento.Controls.Add(Me.Label8)
        Me.pDescuento.Controls.Add(Me.txtRedondeo)
        Me.pDescuento.Location = New System.Drawing.Point(99, 20)
        Me.pDescuento.Name = "pDescuento"
        Me.pDescuento.Size = New System.Drawing.Size(390, 26)
        Me.pDescuento.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Dto.:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDescuento
        '
        Me.txtDescuento.BackColor = System.Drawing.Color.White
        Me.txtDescuento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento.ForeColor = System.Drawing.Color.Black
        Me.txtDescuento.Location = New System.Drawing.Point(63, 2)
        Me.txtDescuento.MaxLength = 10
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(60, 21)
        Me.txtDescuento.TabIndex = 1
        Me.txtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chRedondeo
        '
        Me.chRedondeo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chRedondeo.Location = New System.Drawing.Point(159, 5)
        Me.chRedondeo.Name = "chRedondeo"
        Me.chRedondeo.Size = New System.Drawing.Size(90, 15)
        Me.chRedondeo.TabIndex = 2
        Me.chRedondeo.Text = "Redondeo"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(123, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 15)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "%"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(318, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 18)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "céntimos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Visible = False
        '
        'txtRedondeo
        '
        Me.txtRedondeo.BackColor = System.Drawing.Color.White
        Me.txtRedondeo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRedondeo.ForeColor = System.Drawing.Color.Black
        Me.txtRedondeo.Location = New System.Drawing.Point(252, 2)
        Me.txtRedondeo.MaxLength = 10
        Me.txtRedondeo.Name = "txtRedondeo"
        Me.txtRedondeo.Size = New System.Drawing.Size(60, 21)
        Me.txtRedondeo.TabIndex = 3
        Me.txtRedondeo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRedondeo.Visible = False
        '
        'optIncremento
        '
        Me.optIncremento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIncremento.Location = New System.Drawing.Point(6, 35)
        Me.optIncremento.Name = "optIncremento"
        Me.optIncremento.Size = New System.Drawing.Size(97, 19)
        Me.optIncremento.TabIndex = 90
        Me.optIncremento.Text = "Incremento"
        '
        'opPrecio
        '
        Me.opPrecio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPrecio.Location = New System.Drawing.Point(6, 62)
        Me.opPrecio.Name = "opPrecio"
        Me.opPrecio.Size = New System.Drawing.Size(87, 15)
        Me.opPrecio.TabIndex = 4
        Me.opPrecio.Text = "Precio fijo"
        '
        'opDto
        '
        Me.opDto.Checked = True
        Me.opDto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opDto.Location = New System.Drawing.Point(6, 11)
        Me.opDto.Name = "opDto"
        Me.opDto.Size = New System.Drawing.Size(87, 15)
        Me.opDto.TabIndex = 0
        Me.opDto.TabStop = True
        Me.opDto.Text = "Descuento"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(96, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 15)
        Me.Label12.TabIndex = 89
        Me.Label12.Text = "Tipo PVP:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbTipoPVP
        '
        Me.cbTipoPVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoPVP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoPVP.Items.AddRange(New Object() {"PVP", "PVP1", "PVP2", "PVP3"})
        Me.cbTipoPVP.Location = New System.Drawing.Point(162, 89)
        Me.cbTipoPVP.Name = "cbTipoPVP"
        Me.cbTipoPVP.Size = New System.Drawing.Size(111, 21)
        Me.cbTipoPVP.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(126, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 15)
        Me.Label9.TabIndex = 90
        Me.Label9.Text = "Tipo PVP:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label9.Visible = False
        '
        'cbTipoPVP2
        '
        Me.cbTipoPVP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoPVP2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoPVP2.Items.AddRange(New Object() {"PVP", "PVP1", "PVP2", "PVP3"})
        Me.cbTipoPVP2.Location = New System.Drawing.Point(192, 167)
        Me.cbTipoPVP2.Name = "cbTipoPVP2"
        Me.cbTipoPVP2.Size = New System.Drawing.Size(111, 21)
        Me.cbTipoPVP2.TabIndex = 9
        Me.cbTipoPVP2.Visible = False
        '
        'chActivar
        '
        Me.chActivar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chActivar.Location = New System.Drawing.Point(9, 170)
        Me.chActivar.Name = "chActivar"
        Me.chActivar.Size = New System.Drawing.Size(90, 15)
        Me.chActivar.TabIndex = 8
        Me.chActivar.Text = "Activar PVP"
        '
        'btnVerImagen
        '
        Me.btnVerImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerImagen.Location = New System.Drawing.Point(808, 449)
        Me.btnVerImagen.Name = "btnVerImagen"
        Me.btnVerImagen.Size = New System.Drawing.Size(100, 30)
        Me.btnVerImagen.TabIndex = 18
        Me.btnVerImagen.Text = "Ver Imagen"
        '
        'dlgAplicarDescuentos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(920, 658)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEtiquetaArticulo)
        Me.Controls.Add(Me.btnVerImagen)
        Me.Controls.Add(Me.btnSeleccionarTodo)
        Me.Controls.Add(Me.v)
        Me.Controls.Add(Me.btnFiltrar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "dlgAplicarDescuentos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aplicar descuentos a artículos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.v.ResumeLayout(False)
        Me.PanelActualizarPVP.ResumeLayout(False)
        Me.pPrecioFijo.ResumeLayout(False)
        Me.pPrecioFijo.PerformLayout()
        Me.pDescuento.ResumeLayout(False)
        Me.pDescuento.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbFamilia As System.Windows.Forms.ComboBox
    Friend WithEvents cbMarca As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents v As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionarTodo As System.Windows.Forms.Button
    Friend WithEvents txtRedondeo As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents opDto As System.Windows.Forms.RadioButton
    Friend WithEvents opPrecio As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbTipoPVP As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chActivar As System.Windows.Forms.CheckBox
    Friend WithEvents cbTipoPVP2 As System.Windows.Forms.ComboBox
    Friend WithEvents chRedondeo As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnVerImagen As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelActualizarPVP As System.Windows.Forms.Panel
    Friend WithEvents ckActualizarPVP As System.Windows.Forms.CheckBox
    Friend WithEvents optIncremento As System.Windows.Forms.RadioButton
    Friend WithEvents pDescuento As System.Windows.Forms.Panel
    Friend WithEvents pPrecioFijo As System.Windows.Forms.Panel
    Friend WithEvents btnEtiquetaArticulo As System.Windows.Forms.Button
    Friend WithEvents ckVerArticulosStock As System.Windows.Forms.CheckBox
End Class
