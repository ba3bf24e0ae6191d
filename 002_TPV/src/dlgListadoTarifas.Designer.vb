<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgListadoTarifas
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

    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents Informe1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAgrupar As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdenar As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCodProveedor As System.Windows.Forms.Label
    Friend WithEvents cbProveedor As System.Windows.Forms.ComboBox
    Friend WithEvents btnBuscaProveedor As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRefFab As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbValorar As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.Button
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents cbFamilias As System.Windows.Forms.ComboBox
    Friend WithEvents cbMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents PanelFecha As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents OptSinFecha As System.Windows.Forms.RadioButton
    Friend WithEvents OptEntreFechas As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelEntrada As System.Windows.Forms.Panel
    Friend WithEvents opTodasEntradas As System.Windows.Forms.RadioButton
    Friend WithEvents opFechaEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtFinEntrada As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtIniEntrada As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNombreArticulo As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgListadoTarifas))
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Informe1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnBuscarArticulo = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbNombreArticulo = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.OptEntreFechas = New System.Windows.Forms.RadioButton()
        Me.PanelFecha = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtInicio = New System.Windows.Forms.DateTimePicker()
        Me.OptSinFecha = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelEntrada = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtFinEntrada = New System.Windows.Forms.DateTimePicker()
        Me.dtIniEntrada = New System.Windows.Forms.DateTimePicker()
        Me.opFechaEntrada = New System.Windows.Forms.RadioButton()
        Me.opTodasEntradas = New System.Windows.Forms.RadioButton()
        Me.cmbAgrupar = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbOrdenar = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodProveedor = New System.Windows.Forms.Label()
        Me.cbProveedor = New System.Windows.Forms.ComboBox()
        Me.btnBuscaProveedor = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRefFab = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbValorar = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.cbFamilias = New System.Windows.Forms.ComboBox()
        Me.cbMarcas = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelFecha.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelEntrada.SuspendLayout()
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
        '
        'Informe1
        '
        Me.Informe1.ActiveViewIndex = -1
        Me.Informe1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Informe1.DisplayGroupTree = False
        Me.Informe1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Informe1.Location = New System.Drawing.Point(0, 201)
        Me.Informe1.Name = "Informe1"
        Me.Informe1.SelectionFormula = ""
        Me.Informe1.Size = New System.Drawing.Size(1016, 392)
        Me.Informe1.TabIndex = 7
        Me.Informe1.ViewTimeSelectionFormula = ""
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarArticulo.ImageIndex = 3
        Me.btnBuscarArticulo.ImageList = Me.Imagenes
        Me.btnBuscarArticulo.Location = New System.Drawing.Point(255, 75)
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Size = New System.Drawing.Size(30, 21)
        Me.btnBuscarArticulo.TabIndex = 99
        Me.ToolTip1.SetToolTip(Me.btnBuscarArticulo, "Buscar Articulo (F10)")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbNombreArticulo)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.cmbAgrupar)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmbOrdenar)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCodProveedor)
        Me.GroupBox1.Controls.Add(Me.cbProveedor)
        Me.GroupBox1.Controls.Add(Me.btnBuscaProveedor)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtRefFab)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbValorar)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.btnBuscarArticulo)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.cbFamilias)
        Me.GroupBox1.Controls.Add(Me.cbMarcas)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtArticulo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.btnCancelar)
        Me.GroupBox1.Controls.Add(Me.btnAceptar)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1016, 201)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Condiciones del Listado"
        '
        'cmbNombreArticulo
        '
        Me.cmbNombreArticulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNombreArticulo.Items.AddRange(New Object() {"Nombre", "Descripcion"})
        Me.cmbNombreArticulo.Location = New System.Drawing.Point(420, 48)
        Me.cmbNombreArticulo.Name = "cmbNombreArticulo"
        Me.cmbNombreArticulo.Size = New System.Drawing.Size(168, 21)
        Me.cmbNombreArticulo.TabIndex = 129
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(327, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 16)
        Me.Label9.TabIndex = 130
        Me.Label9.Text = "NOMBRAR POR:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.OptEntreFechas)
        Me.Panel2.Controls.Add(Me.PanelFecha)
        Me.Panel2.Controls.Add(Me.OptSinFecha)
        Me.Panel2.Location = New System.Drawing.Point(81, 129)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(699, 33)
        Me.Panel2.TabIndex = 128
        '
        'OptEntreFechas
        '
        Me.OptEntreFechas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEntreFechas.Location = New System.Drawing.Point(249, 3)
        Me.OptEntreFechas.Name = "OptEntreFechas"
        Me.OptEntreFechas.Size = New System.Drawing.Size(195, 24)
        Me.OptEntreFechas.TabIndex = 122
        Me.OptEntreFechas.Text = "Creados entre las fechas"
        '
        'PanelFecha
        '
        Me.PanelFecha.Controls.Add(Me.Label2)
        Me.PanelFecha.Controls.Add(Me.dtFinal)
        Me.PanelFecha.Controls.Add(Me.dtInicio)
        Me.PanelFecha.Location = New System.Drawing.Point(444, 0)
        Me.PanelFecha.Name = "PanelFecha"
        Me.PanelFecha.Size = New System.Drawing.Size(240, 30)
        Me.PanelFecha.TabIndex = 123
        Me.PanelFecha.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(117, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "-"
        '
        'dtFinal
        '
        Me.dtFinal.Checked = False
        Me.dtFinal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtFinal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtFinal.Location = New System.Drawing.Point(138, 5)
        Me.dtFinal.Name = "dtFinal"
        Me.dtFinal.Size = New System.Drawing.Size(96, 21)
        Me.dtFinal.TabIndex = 1
        '
        'dtInicio
        '
        Me.dtInicio.Checked = False
        Me.dtInicio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtInicio.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtInicio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtInicio.Location = New System.Drawing.Point(6, 5)
        Me.dtInicio.Name = "dtInicio"
        Me.dtInicio.Size = New System.Drawing.Size(96, 21)
        Me.dtInicio.TabIndex = 0
        '
        'OptSinFecha
        '
        Me.OptSinFecha.Checked = True
        Me.OptSinFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSinFecha.Location = New System.Drawing.Point(24, 3)
        Me.OptSinFecha.Name = "OptSinFecha"
        Me.OptSinFecha.Size = New System.Drawing.Size(177, 24)
        Me.OptSinFecha.TabIndex = 121
        Me.OptSinFecha.TabStop = True
        Me.OptSinFecha.Text = "Creados en cuaquier fecha"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelEntrada)
        Me.Panel1.Controls.Add(Me.opFechaEntrada)
        Me.Panel1.Controls.Add(Me.opTodasEntradas)
        Me.Panel1.Location = New System.Drawing.Point(81, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(699, 33)
        Me.Panel1.TabIndex = 127
        '
        'PanelEntrada
        '
        Me.PanelEntrada.Controls.Add(Me.Label3)
        Me.PanelEntrada.Controls.Add(Me.dtFinEntrada)
        Me.PanelEntrada.Controls.Add(Me.dtIniEntrada)
        Me.PanelEntrada.Location = New System.Drawing.Point(444, 0)
        Me.PanelEntrada.Name = "PanelEntrada"
        Me.PanelEntrada.Size = New System.Drawing.Size(240, 30)
        Me.PanelEntrada.TabIndex = 126
        Me.PanelEntrada.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(117, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "-"
        '
        'dtFinEntrada
        '
        Me.dtFinEntrada.Checked = False
        Me.dtFinEntrada.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFinEntrada.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtFinEntrada.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtFinEntrada.Location = New System.Drawing.Point(138, 5)
        Me.dtFinEntrada.Name = "dtFinEntrada"
        Me.dtFinEntrada.Size = New System.Drawing.Size(96, 21)
        Me.dtFinEntrada.TabIndex = 1
        '
        'dtIniEntrada
        '
        Me.dtIniEntrada.Checked = False
        Me.dtIniEntrada.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtIniEntrada.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtIniEntrada.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtIniEntrada.Location = New System.Drawing.Point(6, 5)
        Me.dtIniEntrada.Name = "dtIniEntrada"
        Me.dtIniEntrada.Size = New System.Drawing.Size(96, 21)
        Me.dtIniEntrada.TabIndex = 0
        '
        'opFechaEntrada
        '
        Me.opFechaEntrada.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opFechaEntrada.Location = New System.Drawing.Point(249, 6)
        Me.opFechaEntrada.Name = "opFechaEntrada"
        Me.opFechaEntrada.Size = New System.Drawing.Size(195, 24)
        Me.opFechaEntrada.TabIndex = 125
        Me.opFechaEntrada.Text = "Con Entrada entre las fechas"
        '
        'opTodasEntradas
        '
        Me.opTodasEntradas.Checked = True
        Me.opTodasEntradas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTodasEntradas.Location = New System.Drawing.Point(24, 6)
        Me.opTodasEntradas.Name = "opTodasEntradas"
        Me.opTodasEntradas.Size = New System.Drawing.Size(207, 24)
        Me.opTodasEntradas.TabIndex = 124
        Me.opTodasEntradas.TabStop = True
        Me.opTodasEntradas.Text = "Con cualquier fecha de entrada"
        '
        'cmbAgrupar
        '
        Me.cmbAgrupar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAgrupar.Items.AddRange(New Object() {"<SIN AGRUPAR>", "Familias", "Marcas", "Proveedores"})
        Me.cmbAgrupar.Location = New System.Drawing.Point(879, 102)
        Me.cmbAgrupar.Name = "cmbAgrupar"
        Me.cmbAgrupar.Size = New System.Drawing.Size(123, 21)
        Me.cmbAgrupar.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(789, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 16)
        Me.Label11.TabIndex = 120
        Me.Label11.Text = "AGRUPAR POR:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbOrdenar
        '
        Me.cmbOrdenar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrdenar.Items.AddRange(New Object() {"Codigo Propio", "Nombre", "Cod. Articulo"})
        Me.cmbOrdenar.Location = New System.Drawing.Point(879, 75)
        Me.cmbOrdenar.Name = "cmbOrdenar"
        Me.cmbOrdenar.Size = New System.Drawing.Size(123, 21)
        Me.cmbOrdenar.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(789, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 16)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "ORDENAR POR:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCodProveedor
        '
        Me.txtCodProveedor.BackColor = System.Drawing.Color.White
        Me.txtCodProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodProveedor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodProveedor.Location = New System.Drawing.Point(159, 102)
        Me.txtCodProveedor.Name = "txtCodProveedor"
        Me.txtCodProveedor.Size = New System.Drawing.Size(90, 20)
        Me.txtCodProveedor.TabIndex = 111
        '
        'cbProveedor
        '
        Me.cbProveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProveedor.Location = New System.Drawing.Point(288, 102)
        Me.cbProveedor.Name = "cbProveedor"
        Me.cbProveedor.Size = New System.Drawing.Size(459, 21)
        Me.cbProveedor.TabIndex = 9
        '
        'btnBuscaProveedor
        '
        Me.btnBuscaProveedor.ImageIndex = 3
        Me.btnBuscaProveedor.ImageList = Me.Imagenes
        Me.btnBuscaProveedor.Location = New System.Drawing.Point(255, 102)
        Me.btnBuscaProveedor.Name = "btnBuscaProveedor"
        Me.btnBuscaProveedor.Size = New System.Drawing.Size(30, 21)
        Me.btnBuscaProveedor.TabIndex = 109
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(78, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 15)
        Me.Label8.TabIndex = 108
        Me.Label8.Text = "PROVEEDOR:  "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRefFab
        '
        Me.txtRefFab.Location = New System.Drawing.Point(699, 48)
        Me.txtRefFab.MaxLength = 15
        Me.txtRefFab.Name = "txtRefFab"
        Me.txtRefFab.Size = New System.Drawing.Size(96, 20)
        Me.txtRefFab.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(594, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 15)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "REF. FABRICANTE:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbValorar
        '
        Me.cmbValorar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValorar.Items.AddRange(New Object() {"PVP Sin Impuestos", "PVP Con Impuestos"})
        Me.cmbValorar.Location = New System.Drawing.Point(159, 48)
        Me.cmbValorar.Name = "cmbValorar"
        Me.cmbValorar.Size = New System.Drawing.Size(162, 21)
        Me.cmbValorar.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 16)
        Me.Label7.TabIndex = 105
        Me.Label7.Text = "VALORAR POR:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(159, 75)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(90, 20)
        Me.txtCodigo.TabIndex = 6
        '
        'cbFamilias
        '
        Me.cbFamilias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFamilias.Location = New System.Drawing.Point(159, 21)
        Me.cbFamilias.Name = "cbFamilias"
        Me.cbFamilias.Size = New System.Drawing.Size(222, 21)
        Me.cbFamilias.TabIndex = 1
        '
        'cbMarcas
        '
        Me.cbMarcas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMarcas.Location = New System.Drawing.Point(579, 21)
        Me.cbMarcas.Name = "cbMarcas"
        Me.cbMarcas.Size = New System.Drawing.Size(216, 21)
        Me.cbMarcas.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(432, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "MARCA SELECCIONADA:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtArticulo
        '
        Me.txtArticulo.Location = New System.Drawing.Point(288, 75)
        Me.txtArticulo.MaxLength = 25
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(456, 20)
        Me.txtArticulo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 16)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "FAMILIA SELECCIONADA:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(84, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 15)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "ARTICULO:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(909, 21)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(93, 48)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "&Cerrar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(810, 21)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(93, 48)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "Imprimir"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgListadoTarifas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 593)
        Me.Controls.Add(Me.Informe1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "dlgListadoTarifas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Listado de Tarifas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PanelFecha.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelEntrada.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
