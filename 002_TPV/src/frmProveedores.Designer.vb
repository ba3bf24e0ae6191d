Partial Public Class frmProveedores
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents Observaciones As System.Windows.Forms.GroupBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDeshacer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLista As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnContactos As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtNProveedor As System.Windows.Forms.TextBox
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents txtCIF As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DatosPro As System.Windows.Forms.GroupBox
    Friend WithEvents BarraProveedores As System.Windows.Forms.ToolBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSubCuenta As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnCambiarFP As System.Windows.Forms.Button
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblFPago As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbFPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProveedores))
        Me.Observaciones = New System.Windows.Forms.GroupBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.DatosPro = New System.Windows.Forms.GroupBox()
        Me.btnCambiarFP = New System.Windows.Forms.Button()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.lblFPago = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbFPago = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSubCuenta = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtWeb = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPoblacion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCIF = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNProveedor = New System.Windows.Forms.TextBox()
        Me.BarraProveedores = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnNuevo = New System.Windows.Forms.ToolBarButton()
        Me.btnModificar = New System.Windows.Forms.ToolBarButton()
        Me.btnGuardar = New System.Windows.Forms.ToolBarButton()
        Me.btnDeshacer = New System.Windows.Forms.ToolBarButton()
        Me.btnEliminar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.btnLista = New System.Windows.Forms.ToolBarButton()
        Me.btnFicha = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.btnBuscar = New System.Windows.Forms.ToolBarButton()
        Me.btnContactos = New System.Windows.Forms.ToolBarButton()
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Observaciones.SuspendLayout()
        Me.DatosPro.SuspendLayout()
        Me.SuspendLayout()
        '
        'Observaciones
        '
        Me.Observaciones.Controls.Add(Me.txtObservaciones)
        Me.Observaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Observaciones.Location = New System.Drawing.Point(0, 264)
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.Size = New System.Drawing.Size(1016, 470)
        Me.Observaciones.TabIndex = 2
        Me.Observaciones.TabStop = False
        Me.Observaciones.Text = "Observaciones"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservaciones.Location = New System.Drawing.Point(3, 16)
        Me.txtObservaciones.MaxLength = 30000
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(1010, 451)
        Me.txtObservaciones.TabIndex = 0
        '
        'DatosPro
        '
        Me.DatosPro.Controls.Add(Me.btnCambiarFP)
        Me.DatosPro.Controls.Add(Me.lblDescripcion)
        Me.DatosPro.Controls.Add(Me.lblFPago)
        Me.DatosPro.Controls.Add(Me.Label8)
        Me.DatosPro.Controls.Add(Me.cmbFPago)
        Me.DatosPro.Controls.Add(Me.Label20)
        Me.DatosPro.Controls.Add(Me.Label5)
        Me.DatosPro.Controls.Add(Me.txtSubCuenta)
        Me.DatosPro.Controls.Add(Me.Label14)
        Me.DatosPro.Controls.Add(Me.txtWeb)
        Me.DatosPro.Controls.Add(Me.Label13)
        Me.DatosPro.Controls.Add(Me.txtEMail)
        Me.DatosPro.Controls.Add(Me.Label12)
        Me.DatosPro.Controls.Add(Me.txtFax)
        Me.DatosPro.Controls.Add(Me.Label11)
        Me.DatosPro.Controls.Add(Me.txtTelefono)
        Me.DatosPro.Controls.Add(Me.Label7)
        Me.DatosPro.Controls.Add(Me.txtPais)
        Me.DatosPro.Controls.Add(Me.Label6)
        Me.DatosPro.Controls.Add(Me.txtProvincia)
        Me.DatosPro.Controls.Add(Me.Label10)
        Me.DatosPro.Controls.Add(Me.txtCP)
        Me.DatosPro.Controls.Add(Me.Label9)
        Me.DatosPro.Controls.Add(Me.txtPoblacion)
        Me.DatosPro.Controls.Add(Me.Label4)
        Me.DatosPro.Controls.Add(Me.txtDireccion)
        Me.DatosPro.Controls.Add(Me.Label3)
        Me.DatosPro.Controls.Add(Me.txtNombre)
        Me.DatosPro.Controls.Add(Me.Label2)
        Me.DatosPro.Controls.Add(Me.txtCIF)
        Me.DatosPro.Controls.Add(Me.Label1)
        Me.DatosPro.Controls.Add(Me.txtNProveedor)
        Me.DatosPro.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosPro.Location = New System.Drawing.Point(0, 30)
        Me.DatosPro.Name = "DatosPro"
        Me.DatosPro.Size = New System.Drawing.Size(1016, 234)
        Me.DatosPro.TabIndex = 1
        Me.DatosPro.TabStop = False
        Me.DatosPro.Text = "Datos Basicos Del Proveedor"
        '
        'btnCambiarFP
        '
        Me.btnCambiarFP.Location = New System.Drawing.Point(666, 195)
        Me.btnCambiarFP.Name = "btnCambiarFP"
        Me.btnCambiarFP.Size = New System.Drawing.Size(72, 21)
        Me.btnCambiarFP.TabIndex = 107
        Me.btnCambiarFP.Text = "&Cambiar"
        Me.btnCambiarFP.Visible = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.lblDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescripcion.Location = New System.Drawing.Point(321, 195)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(339, 21)
        Me.lblDescripcion.TabIndex = 108
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDescripcion.Visible = False
        '
        'lblFPago
        '
        Me.lblFPago.BackColor = System.Drawing.SystemColors.Window
        Me.lblFPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFPago.Location = New System.Drawing.Point(258, 195)
        Me.lblFPago.Name = "lblFPago"
        Me.lblFPago.Size = New System.Drawing.Size(57, 21)
        Me.lblFPago.TabIndex = 106
        Me.lblFPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFPago.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 15)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Forma de Pago:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFPago
        '
        Me.cmbFPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFPago.Items.AddRange(New Object() {"Contado", "Forma de Pago"})
        Me.cmbFPago.Location = New System.Drawing.Point(105, 195)
        Me.cmbFPago.Name = "cmbFPago"
        Me.cmbFPago.Size = New System.Drawing.Size(150, 21)
        Me.cmbFPago.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(297, 192)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 18)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "_____"
        Me.Label20.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(210, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(153, 15)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Subcuenta Contable:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSubCuenta
        '
        Me.txtSubCuenta.Location = New System.Drawing.Point(366, 27)
        Me.txtSubCuenta.MaxLength = 12
        Me.txtSubCuenta.Name = "txtSubCuenta"
        Me.txtSubCuenta.Size = New System.Drawing.Size(123, 20)
        Me.txtSubCuenta.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(33, 174)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 15)
        Me.Label14.TabIndex = 98
        Me.Label14.Text = "Web:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWeb
        '
        Me.txtWeb.Location = New System.Drawing.Point(105, 171)
        Me.txtWeb.MaxLength = 150
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Size = New System.Drawing.Size(633, 20)
        Me.txtWeb.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(33, 150)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 15)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "E-Mail:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(105, 147)
        Me.txtEMail.MaxLength = 80
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(633, 20)
        Me.txtEMail.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(564, 126)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "FAX:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(609, 123)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(129, 20)
        Me.txtFax.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(336, 126)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 15)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "Teléfono:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(402, 123)
        Me.txtTelefono.MaxLength = 30
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(129, 20)
        Me.txtTelefono.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(57, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "País:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(105, 123)
        Me.txtPais.MaxLength = 20
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(213, 20)
        Me.txtPais.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(327, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 15)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "Provincia:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProvincia
        '
        Me.txtProvincia.Location = New System.Drawing.Point(402, 99)
        Me.txtProvincia.MaxLength = 20
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(216, 20)
        Me.txtProvincia.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(627, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 85
        Me.Label10.Text = "C.P.:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(666, 99)
        Me.txtCP.MaxLength = 10
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(72, 20)
        Me.txtCP.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(30, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 15)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Población:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoblacion
        '
        Me.txtPoblacion.Location = New System.Drawing.Point(105, 99)
        Me.txtPoblacion.MaxLength = 20
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(213, 20)
        Me.txtPoblacion.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(33, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Dirección:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(105, 75)
        Me.txtDireccion.MaxLength = 100
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(633, 20)
        Me.txtDireccion.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(33, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 15)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Nombre:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(105, 51)
        Me.txtNombre.MaxLength = 150
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(633, 20)
        Me.txtNombre.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(507, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "C.I.F:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCIF
        '
        Me.txtCIF.Location = New System.Drawing.Point(555, 27)
        Me.txtCIF.MaxLength = 25
        Me.txtCIF.Name = "txtCIF"
        Me.txtCIF.Size = New System.Drawing.Size(183, 20)
        Me.txtCIF.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Nº Proveedor:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNProveedor
        '
        Me.txtNProveedor.Location = New System.Drawing.Point(105, 27)
        Me.txtNProveedor.MaxLength = 5
        Me.txtNProveedor.Name = "txtNProveedor"
        Me.txtNProveedor.Size = New System.Drawing.Size(96, 20)
        Me.txtNProveedor.TabIndex = 0
        '
        'BarraProveedores
        '
        Me.BarraProveedores.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnNuevo, Me.btnModificar, Me.btnGuardar, Me.btnDeshacer, Me.btnEliminar, Me.ToolBarButton2, Me.btnLista, Me.btnFicha, Me.ToolBarButton3, Me.btnBuscar, Me.btnContactos})
        Me.BarraProveedores.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraProveedores.DropDownArrows = True
        Me.BarraProveedores.ImageList = Me.Imagenes
        Me.BarraProveedores.Location = New System.Drawing.Point(0, 0)
        Me.BarraProveedores.Name = "BarraProveedores"
        Me.BarraProveedores.ShowToolTips = True
        Me.BarraProveedores.Size = New System.Drawing.Size(1016, 30)
        Me.BarraProveedores.TabIndex = 0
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
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Proveedores (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnNuevo
        '
        Me.btnNuevo.ImageIndex = 4
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.ToolTipText = "Nuevo Proveedor (F2)"
        '
        'btnModificar
        '
        Me.btnModificar.ImageIndex = 5
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.ToolTipText = "Modificar Proveedor (F3)"
        '
        'btnGuardar
        '
        Me.btnGuardar.ImageIndex = 7
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.ToolTipText = "Guardar (F4)"
        '
        'btnDeshacer
        '
        Me.btnDeshacer.ImageIndex = 6
        Me.btnDeshacer.Name = "btnDeshacer"
        Me.btnDeshacer.ToolTipText = "Cancelar edición (ESC)"
        '
        'btnEliminar
        '
        Me.btnEliminar.ImageIndex = 8
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.ToolTipText = "Eliminar Proveedor (F5)"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnLista
        '
        Me.btnLista.ImageIndex = 12
        Me.btnLista.Name = "btnLista"
        Me.btnLista.ToolTipText = "Imprimir Lista (F6)"
        '
        'btnFicha
        '
        Me.btnFicha.ImageIndex = 13
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.ToolTipText = "Imprimir Ficha (F7)"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageIndex = 3
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.ToolTipText = "Buscar Proveedor (F8)"
        '
        'btnContactos
        '
        Me.btnContactos.ImageIndex = 1
        Me.btnContactos.Name = "btnContactos"
        Me.btnContactos.ToolTipText = "Contactos del Proveedor (F9)"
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
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(405, 255)
        Me.TextBox1.MaxLength = 25
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(183, 21)
        Me.TextBox1.TabIndex = 3
        '
        'frmProveedores
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.Observaciones)
        Me.Controls.Add(Me.DatosPro)
        Me.Controls.Add(Me.BarraProveedores)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmProveedores"
        Me.ShowInTaskbar = False
        Me.Text = "Proveedores"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Observaciones.ResumeLayout(False)
        Me.Observaciones.PerformLayout()
        Me.DatosPro.ResumeLayout(False)
        Me.DatosPro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
