Partial Class frmConfiguracion
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbTicket = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCabLin1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCabLin2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCabLin3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCabLin4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCabLin5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCabLin6 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCabLin7 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDespedida = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPublicidad = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtNumLinFin = New System.Windows.Forms.TextBox
        Me.chVenta = New System.Windows.Forms.CheckBox
        Me.ckPrecioAutomatico = New System.Windows.Forms.CheckBox
        Me.chTicket = New System.Windows.Forms.CheckBox
        Me.chVendedor = New System.Windows.Forms.CheckBox
        Me.chFechaHora = New System.Windows.Forms.CheckBox
        Me.ckDetalle = New System.Windows.Forms.CheckBox
        Me.chCajon = New System.Windows.Forms.CheckBox
        Me.txtCajon1 = New System.Windows.Forms.TextBox
        Me.txtCajon2 = New System.Windows.Forms.TextBox
        Me.txtCajon3 = New System.Windows.Forms.TextBox
        Me.txtCajon4 = New System.Windows.Forms.TextBox
        Me.txtCajon5 = New System.Windows.Forms.TextBox
        Me.txtCajon6 = New System.Windows.Forms.TextBox
        Me.txtCajon7 = New System.Windows.Forms.TextBox
        Me.txtCajon8 = New System.Windows.Forms.TextBox
        Me.txtCajon9 = New System.Windows.Forms.TextBox
        Me.txtCajon10 = New System.Windows.Forms.TextBox
        Me.chCortar = New System.Windows.Forms.CheckBox
        Me.txtCortar1 = New System.Windows.Forms.TextBox
        Me.txtCortar2 = New System.Windows.Forms.TextBox
        Me.txtCortar3 = New System.Windows.Forms.TextBox
        Me.txtCortar4 = New System.Windows.Forms.TextBox
        Me.tbImagenTicket = New System.Windows.Forms.TabPage
        Me.ckImagen = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Imagen = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnBorrarImagen = New System.Windows.Forms.Button
        Me.tbVisor = New System.Windows.Forms.TabPage
        Me.ckVisor = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbPuerto = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtBorrarVisor1 = New System.Windows.Forms.TextBox
        Me.txtBorrarVisor2 = New System.Windows.Forms.TextBox
        Me.txtBorrarVisor3 = New System.Windows.Forms.TextBox
        Me.txtBorrarVisor4 = New System.Windows.Forms.TextBox
        Me.txtBorrarVisor5 = New System.Windows.Forms.TextBox
        Me.txtBorrarVisor6 = New System.Windows.Forms.TextBox
        Me.ckDemoVisor = New System.Windows.Forms.CheckBox
        Me.txtDemoVisor1 = New System.Windows.Forms.TextBox
        Me.txtDemoVisor2 = New System.Windows.Forms.TextBox
        Me.txtDemoVisor3 = New System.Windows.Forms.TextBox
        Me.txtDemoVisor4 = New System.Windows.Forms.TextBox
        Me.txtDemoVisor5 = New System.Windows.Forms.TextBox
        Me.txtDemoVisor6 = New System.Windows.Forms.TextBox
        Me.ckLinea1 = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtLin1a = New System.Windows.Forms.TextBox
        Me.txtLin1b = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtLin2a = New System.Windows.Forms.TextBox
        Me.txtLin2b = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TablaPubli = New System.Windows.Forms.ListView
        Me.cIndice = New System.Windows.Forms.ColumnHeader
        Me.cLinea1 = New System.Windows.Forms.ColumnHeader
        Me.cLinea2 = New System.Windows.Forms.ColumnHeader
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.tpCierre = New System.Windows.Forms.TabPage
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.ckCajaaCero = New System.Windows.Forms.CheckBox
        Me.PanelSalidaCierre = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtCambioCierre = New System.Windows.Forms.TextBox
        Me.ckPantallaCambio = New System.Windows.Forms.CheckBox
        Me.tbAlmacen = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbAlmacenes = New System.Windows.Forms.ComboBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ckNomArticulo = New System.Windows.Forms.CheckBox
        Me.ckDescArticulo = New System.Windows.Forms.CheckBox
        Me.ckRefFab = New System.Windows.Forms.CheckBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.ckBeneficioDef = New System.Windows.Forms.CheckBox
        Me.PanelBeneficio = New System.Windows.Forms.Panel
        Me.txtBeneficio = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ckIAE = New System.Windows.Forms.CheckBox
        Me.tbCodPropio = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ckHabilitar = New System.Windows.Forms.CheckBox
        Me.gbPropio = New System.Windows.Forms.GroupBox
        Me.ckPrefijo = New System.Windows.Forms.CheckBox
        Me.txtPrefijo = New System.Windows.Forms.TextBox
        Me.ckFamilia = New System.Windows.Forms.CheckBox
        Me.ckNumIndependiente = New System.Windows.Forms.CheckBox
        Me.ckMarca = New System.Windows.Forms.CheckBox
        Me.ckCodigoArticulo = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblFormato = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblEjemplo = New System.Windows.Forms.Label
        Me.tbFacturacion = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.opNombreArtFac = New System.Windows.Forms.RadioButton
        Me.opDescripcionArtFac = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.opIvaUnico = New System.Windows.Forms.RadioButton
        Me.opVariosIvas = New System.Windows.Forms.RadioButton
        Me.ckIntroRefFabEntradas = New System.Windows.Forms.CheckBox
        Me.ckCascada = New System.Windows.Forms.CheckBox
        Me.tbContabilidad = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDigitos = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSubEmitidas = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSubRecibidas = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.opTickets = New System.Windows.Forms.RadioButton
        Me.opCierres = New System.Windows.Forms.RadioButton
        Me.gbSubTickets = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSubTicketE = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtSubTicketT = New System.Windows.Forms.TextBox
        Me.gbCierres = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtSubCierres = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.opGastosGasto = New System.Windows.Forms.RadioButton
        Me.opGastosBanco = New System.Windows.Forms.RadioButton
        Me.lblTipoSubcuenta = New System.Windows.Forms.Label
        Me.tbRedondeos = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtVenta = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtCompra = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.ckActualizarPrecios = New System.Windows.Forms.CheckBox
        Me.tpProgPuntos = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.ckPuntosPorCantidad = New System.Windows.Forms.CheckBox
        Me.pPuntos = New System.Windows.Forms.Panel
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtPuntos1 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtCantidad1 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.rbPorcentaje = New System.Windows.Forms.RadioButton
        Me.pPorcentaje = New System.Windows.Forms.Panel
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtDescontarPorcentaje = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtPuntosPorcentaje = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtMaximoPorcentaje = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.rbCantidad = New System.Windows.Forms.RadioButton
        Me.pCantidad = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtDescontarCantidad = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtPuntosCantidad = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtMaximoCantidad = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtImporteMinimo = New System.Windows.Forms.TextBox
        Me.ckCaducidad = New System.Windows.Forms.CheckBox
        Me.txtMesesCaducidad = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.tpDisenoMesas = New System.Windows.Forms.TabPage
        Me.ckMostrarMesasGraficas = New System.Windows.Forms.CheckBox
        Me.tpFichador = New System.Windows.Forms.TabPage
        Me.gbFichador = New System.Windows.Forms.GroupBox
        Me.ckFicharJornada = New System.Windows.Forms.CheckBox
        Me.ckFicharCambio = New System.Windows.Forms.CheckBox
        Me.PanelBloqueoFichador = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtBloqFichador = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.tpPDA = New System.Windows.Forms.TabPage
        Me.ckUsarPDA = New System.Windows.Forms.CheckBox
        Me.lblPuertoPDA = New System.Windows.Forms.Label
        Me.cmbPuertoPDA = New System.Windows.Forms.ComboBox
        Me.tbTActuTerminal = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.opInternet = New System.Windows.Forms.RadioButton
        Me.opFicheros = New System.Windows.Forms.RadioButton
        Me.opRemoto = New System.Windows.Forms.RadioButton
        Me.gbMySQL = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtServidor = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtBaseDatos = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.ckDescargarManualmente = New System.Windows.Forms.CheckBox
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.AbrirImagen = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.tbTicket.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbImagenTicket.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbVisor.SuspendLayout()
        Me.tpCierre.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.PanelSalidaCierre.SuspendLayout()
        Me.tbAlmacen.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.PanelBeneficio.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tbCodPropio.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbPropio.SuspendLayout()
        Me.tbFacturacion.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.tbContabilidad.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbSubTickets.SuspendLayout()
        Me.gbCierres.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.tbRedondeos.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tpProgPuntos.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.pPuntos.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.pPorcentaje.SuspendLayout()
        Me.pCantidad.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.tpDisenoMesas.SuspendLayout()
        Me.tpFichador.SuspendLayout()
        Me.gbFichador.SuspendLayout()
        Me.PanelBloqueoFichador.SuspendLayout()
        Me.tpPDA.SuspendLayout()
        Me.tbTActuTerminal.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.gbMySQL.SuspendLayout()
        CType(Me.Imagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbTicket)
        Me.TabControl1.Controls.Add(Me.tbImagenTicket)
        Me.TabControl1.Controls.Add(Me.tbVisor)
        Me.TabControl1.Controls.Add(Me.tpCierre)
        Me.TabControl1.Controls.Add(Me.tbAlmacen)
        Me.TabControl1.Controls.Add(Me.tbCodPropio)
        Me.TabControl1.Controls.Add(Me.tbFacturacion)
        Me.TabControl1.Controls.Add(Me.tbContabilidad)
        Me.TabControl1.Controls.Add(Me.tbRedondeos)
        Me.TabControl1.Controls.Add(Me.tpProgPuntos)
        Me.TabControl1.Controls.Add(Me.tpDisenoMesas)
        Me.TabControl1.Controls.Add(Me.tpFichador)
        Me.TabControl1.Controls.Add(Me.tpPDA)
        Me.TabControl1.Controls.Add(Me.tbTActuTerminal)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(648, 470)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.SelectedIndex = 0
        '
        'tbTicket
        '
        Me.tbTicket.Controls.Add(Me.GroupBox1)
        Me.tbTicket.Controls.Add(Me.chVenta)
        Me.tbTicket.Controls.Add(Me.ckPrecioAutomatico)
        Me.tbTicket.Controls.Add(Me.chTicket)
        Me.tbTicket.Controls.Add(Me.chVendedor)
        Me.tbTicket.Controls.Add(Me.chFechaHora)
        Me.tbTicket.Controls.Add(Me.ckDetalle)
        Me.tbTicket.Controls.Add(Me.chCajon)
        Me.tbTicket.Controls.Add(Me.txtCajon1)
        Me.tbTicket.Controls.Add(Me.txtCajon2)
        Me.tbTicket.Controls.Add(Me.txtCajon3)
        Me.tbTicket.Controls.Add(Me.txtCajon4)
        Me.tbTicket.Controls.Add(Me.txtCajon5)
        Me.tbTicket.Controls.Add(Me.txtCajon6)
        Me.tbTicket.Controls.Add(Me.txtCajon7)
        Me.tbTicket.Controls.Add(Me.txtCajon8)
        Me.tbTicket.Controls.Add(Me.txtCajon9)
        Me.tbTicket.Controls.Add(Me.txtCajon10)
        Me.tbTicket.Controls.Add(Me.chCortar)
        Me.tbTicket.Controls.Add(Me.txtCortar1)
        Me.tbTicket.Controls.Add(Me.txtCortar2)
        Me.tbTicket.Controls.Add(Me.txtCortar3)
        Me.tbTicket.Controls.Add(Me.txtCortar4)
        Me.tbTicket.Location = New System.Drawing.Point(4, 22)
        Me.tbTicket.Name = "tbTicket"
        Me.tbTicket.Size = New System.Drawing.Size(640, 444)
        Me.tbTicket.TabIndex = 0
        Me.tbTicket.UseVisualStyleBackColor = True
        Me.tbTicket.Text = "Ticket"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCabLin1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCabLin2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCabLin3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCabLin4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCabLin5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCabLin6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtCabLin7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtDespedida)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtPublicidad)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtTotal)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtNumLinFin)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 318)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cabecera y Pie del Ticket"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.Text = "Línea 1:"
        '
        'txtCabLin1
        '
        Me.txtCabLin1.Location = New System.Drawing.Point(100, 22)
        Me.txtCabLin1.Name = "txtCabLin1"
        Me.txtCabLin1.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.Text = "Línea 2:"
        '
        'txtCabLin2
        '
        Me.txtCabLin2.Location = New System.Drawing.Point(100, 48)
        Me.txtCabLin2.Name = "txtCabLin2"
        Me.txtCabLin2.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 20)
        Me.Label3.Text = "Línea 3:"
        '
        'txtCabLin3
        '
        Me.txtCabLin3.Location = New System.Drawing.Point(100, 74)
        Me.txtCabLin3.Name = "txtCabLin3"
        Me.txtCabLin3.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin3.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 20)
        Me.Label4.Text = "Línea 4:"
        '
        'txtCabLin4
        '
        Me.txtCabLin4.Location = New System.Drawing.Point(100, 100)
        Me.txtCabLin4.Name = "txtCabLin4"
        Me.txtCabLin4.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin4.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 20)
        Me.Label5.Text = "Línea 5:"
        '
        'txtCabLin5
        '
        Me.txtCabLin5.Location = New System.Drawing.Point(100, 126)
        Me.txtCabLin5.Name = "txtCabLin5"
        Me.txtCabLin5.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin5.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 20)
        Me.Label6.Text = "Línea 6:"
        '
        'txtCabLin6
        '
        Me.txtCabLin6.Location = New System.Drawing.Point(100, 152)
        Me.txtCabLin6.Name = "txtCabLin6"
        Me.txtCabLin6.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin6.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 20)
        Me.Label7.Text = "Línea 7:"
        '
        'txtCabLin7
        '
        Me.txtCabLin7.Location = New System.Drawing.Point(100, 178)
        Me.txtCabLin7.Name = "txtCabLin7"
        Me.txtCabLin7.Size = New System.Drawing.Size(268, 21)
        Me.txtCabLin7.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 20)
        Me.Label8.Text = "Despedida:"
        '
        'txtDespedida
        '
        Me.txtDespedida.Location = New System.Drawing.Point(100, 204)
        Me.txtDespedida.Name = "txtDespedida"
        Me.txtDespedida.Size = New System.Drawing.Size(268, 21)
        Me.txtDespedida.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 20)
        Me.Label9.Text = "Publicidad:"
        '
        'txtPublicidad
        '
        Me.txtPublicidad.Location = New System.Drawing.Point(100, 230)
        Me.txtPublicidad.Name = "txtPublicidad"
        Me.txtPublicidad.Size = New System.Drawing.Size(268, 21)
        Me.txtPublicidad.TabIndex = 17
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 258)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 20)
        Me.Label30.Text = "Línea total:"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(100, 256)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(268, 21)
        Me.txtTotal.TabIndex = 19
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 284)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(170, 20)
        Me.Label29.Text = "Líneas en blanco al final:"
        '
        'txtNumLinFin
        '
        Me.txtNumLinFin.Location = New System.Drawing.Point(182, 282)
        Me.txtNumLinFin.Name = "txtNumLinFin"
        Me.txtNumLinFin.Size = New System.Drawing.Size(40, 21)
        Me.txtNumLinFin.TabIndex = 21
        Me.txtNumLinFin.MaxLength = 2
        '
        'chVenta
        '
        Me.chVenta.Location = New System.Drawing.Point(400, 12)
        Me.chVenta.Name = "chVenta"
        Me.chVenta.Size = New System.Drawing.Size(232, 20)
        Me.chVenta.TabIndex = 1
        Me.chVenta.Text = "Mostrar la ventana de venta"
        '
        'ckPrecioAutomatico
        '
        Me.ckPrecioAutomatico.Location = New System.Drawing.Point(418, 34)
        Me.ckPrecioAutomatico.Name = "ckPrecioAutomatico"
        Me.ckPrecioAutomatico.Size = New System.Drawing.Size(214, 34)
        Me.ckPrecioAutomatico.TabIndex = 2
        Me.ckPrecioAutomatico.Text = "Proponer el total como importe entregado"
        '
        'chTicket
        '
        Me.chTicket.Location = New System.Drawing.Point(400, 72)
        Me.chTicket.Name = "chTicket"
        Me.chTicket.Size = New System.Drawing.Size(232, 20)
        Me.chTicket.TabIndex = 3
        Me.chTicket.Text = "Imprimir el ticket"
        '
        'chVendedor
        '
        Me.chVendedor.Location = New System.Drawing.Point(400, 96)
        Me.chVendedor.Name = "chVendedor"
        Me.chVendedor.Size = New System.Drawing.Size(232, 20)
        Me.chVendedor.TabIndex = 4
        Me.chVendedor.Text = "Imprimir el vendedor"
        '
        'chFechaHora
        '
        Me.chFechaHora.Location = New System.Drawing.Point(400, 120)
        Me.chFechaHora.Name = "chFechaHora"
        Me.chFechaHora.Size = New System.Drawing.Size(232, 20)
        Me.chFechaHora.TabIndex = 5
        Me.chFechaHora.Text = "Imprimir la fecha y la hora"
        '
        'ckDetalle
        '
        Me.ckDetalle.Location = New System.Drawing.Point(400, 144)
        Me.ckDetalle.Name = "ckDetalle"
        Me.ckDetalle.Size = New System.Drawing.Size(232, 20)
        Me.ckDetalle.TabIndex = 6
        Me.ckDetalle.Text = "Ticket detallado"
        '
        'chCajon
        '
        Me.chCajon.Location = New System.Drawing.Point(8, 336)
        Me.chCajon.Name = "chCajon"
        Me.chCajon.Size = New System.Drawing.Size(180, 20)
        Me.chCajon.TabIndex = 7
        Me.chCajon.Text = "Abrir cajón. Códigos:"
        '
        'txtCajon1
        '
        Me.txtCajon1.Location = New System.Drawing.Point(192, 334)
        Me.txtCajon1.Name = "txtCajon1"
        Me.txtCajon1.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon1.TabIndex = 8
        Me.txtCajon1.MaxLength = 3
        '
        'txtCajon2
        '
        Me.txtCajon2.Location = New System.Drawing.Point(236, 334)
        Me.txtCajon2.Name = "txtCajon2"
        Me.txtCajon2.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon2.TabIndex = 9
        Me.txtCajon2.MaxLength = 3
        '
        'txtCajon3
        '
        Me.txtCajon3.Location = New System.Drawing.Point(280, 334)
        Me.txtCajon3.Name = "txtCajon3"
        Me.txtCajon3.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon3.TabIndex = 10
        Me.txtCajon3.MaxLength = 3
        '
        'txtCajon4
        '
        Me.txtCajon4.Location = New System.Drawing.Point(324, 334)
        Me.txtCajon4.Name = "txtCajon4"
        Me.txtCajon4.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon4.TabIndex = 11
        Me.txtCajon4.MaxLength = 3
        '
        'txtCajon5
        '
        Me.txtCajon5.Location = New System.Drawing.Point(368, 334)
        Me.txtCajon5.Name = "txtCajon5"
        Me.txtCajon5.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon5.TabIndex = 12
        Me.txtCajon5.MaxLength = 3
        '
        'txtCajon6
        '
        Me.txtCajon6.Location = New System.Drawing.Point(412, 334)
        Me.txtCajon6.Name = "txtCajon6"
        Me.txtCajon6.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon6.TabIndex = 13
        Me.txtCajon6.MaxLength = 3
        '
        'txtCajon7
        '
        Me.txtCajon7.Location = New System.Drawing.Point(456, 334)
        Me.txtCajon7.Name = "txtCajon7"
        Me.txtCajon7.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon7.TabIndex = 14
        Me.txtCajon7.MaxLength = 3
        '
        'txtCajon8
        '
        Me.txtCajon8.Location = New System.Drawing.Point(500, 334)
        Me.txtCajon8.Name = "txtCajon8"
        Me.txtCajon8.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon8.TabIndex = 15
        Me.txtCajon8.MaxLength = 3
        '
        'txtCajon9
        '
        Me.txtCajon9.Location = New System.Drawing.Point(544, 334)
        Me.txtCajon9.Name = "txtCajon9"
        Me.txtCajon9.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon9.TabIndex = 16
        Me.txtCajon9.MaxLength = 3
        '
        'txtCajon10
        '
        Me.txtCajon10.Location = New System.Drawing.Point(588, 334)
        Me.txtCajon10.Name = "txtCajon10"
        Me.txtCajon10.Size = New System.Drawing.Size(40, 21)
        Me.txtCajon10.TabIndex = 17
        Me.txtCajon10.MaxLength = 3
        '
        'chCortar
        '
        Me.chCortar.Location = New System.Drawing.Point(8, 366)
        Me.chCortar.Name = "chCortar"
        Me.chCortar.Size = New System.Drawing.Size(180, 20)
        Me.chCortar.TabIndex = 18
        Me.chCortar.Text = "Cortar papel. Códigos:"
        '
        'txtCortar1
        '
        Me.txtCortar1.Location = New System.Drawing.Point(192, 364)
        Me.txtCortar1.Name = "txtCortar1"
        Me.txtCortar1.Size = New System.Drawing.Size(40, 21)
        Me.txtCortar1.TabIndex = 19
        Me.txtCortar1.MaxLength = 3
        '
        'txtCortar2
        '
        Me.txtCortar2.Location = New System.Drawing.Point(236, 364)
        Me.txtCortar2.Name = "txtCortar2"
        Me.txtCortar2.Size = New System.Drawing.Size(40, 21)
        Me.txtCortar2.TabIndex = 20
        Me.txtCortar2.MaxLength = 3
        '
        'txtCortar3
        '
        Me.txtCortar3.Location = New System.Drawing.Point(280, 364)
        Me.txtCortar3.Name = "txtCortar3"
        Me.txtCortar3.Size = New System.Drawing.Size(40, 21)
        Me.txtCortar3.TabIndex = 21
        Me.txtCortar3.MaxLength = 3
        '
        'txtCortar4
        '
        Me.txtCortar4.Location = New System.Drawing.Point(324, 364)
        Me.txtCortar4.Name = "txtCortar4"
        Me.txtCortar4.Size = New System.Drawing.Size(40, 21)
        Me.txtCortar4.TabIndex = 22
        Me.txtCortar4.MaxLength = 3
        '
        'tbImagenTicket
        '
        Me.tbImagenTicket.Controls.Add(Me.ckImagen)
        Me.tbImagenTicket.Controls.Add(Me.Panel1)
        Me.tbImagenTicket.Location = New System.Drawing.Point(4, 22)
        Me.tbImagenTicket.Name = "tbImagenTicket"
        Me.tbImagenTicket.Size = New System.Drawing.Size(640, 444)
        Me.tbImagenTicket.TabIndex = 1
        Me.tbImagenTicket.UseVisualStyleBackColor = True
        Me.tbImagenTicket.Text = "Imagen"
        '
        'ckImagen
        '
        Me.ckImagen.Location = New System.Drawing.Point(8, 10)
        Me.ckImagen.Name = "ckImagen"
        Me.ckImagen.Size = New System.Drawing.Size(400, 20)
        Me.ckImagen.TabIndex = 0
        Me.ckImagen.Text = "Imprimir una imagen en la cabecera del ticket"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Imagen)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnBorrarImagen)
        Me.Panel1.Location = New System.Drawing.Point(8, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(620, 250)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Visible = False
        '
        'Imagen
        '
        Me.Imagen.Location = New System.Drawing.Point(0, 0)
        Me.Imagen.Name = "Imagen"
        Me.Imagen.Size = New System.Drawing.Size(300, 200)
        Me.Imagen.TabIndex = 0
        Me.Imagen.TabStop = False
        Me.Imagen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(310, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cargar Imagen..."
        '
        'btnBorrarImagen
        '
        Me.btnBorrarImagen.Location = New System.Drawing.Point(310, 34)
        Me.btnBorrarImagen.Name = "btnBorrarImagen"
        Me.btnBorrarImagen.Size = New System.Drawing.Size(140, 28)
        Me.btnBorrarImagen.TabIndex = 2
        Me.btnBorrarImagen.Text = "Borrar Imagen"
        '
        'tbVisor
        '
        Me.tbVisor.Controls.Add(Me.ckVisor)
        Me.tbVisor.Controls.Add(Me.Label21)
        Me.tbVisor.Controls.Add(Me.cmbPuerto)
        Me.tbVisor.Controls.Add(Me.Label23)
        Me.tbVisor.Controls.Add(Me.txtBorrarVisor1)
        Me.tbVisor.Controls.Add(Me.txtBorrarVisor2)
        Me.tbVisor.Controls.Add(Me.txtBorrarVisor3)
        Me.tbVisor.Controls.Add(Me.txtBorrarVisor4)
        Me.tbVisor.Controls.Add(Me.txtBorrarVisor5)
        Me.tbVisor.Controls.Add(Me.txtBorrarVisor6)
        Me.tbVisor.Controls.Add(Me.ckDemoVisor)
        Me.tbVisor.Controls.Add(Me.txtDemoVisor1)
        Me.tbVisor.Controls.Add(Me.txtDemoVisor2)
        Me.tbVisor.Controls.Add(Me.txtDemoVisor3)
        Me.tbVisor.Controls.Add(Me.txtDemoVisor4)
        Me.tbVisor.Controls.Add(Me.txtDemoVisor5)
        Me.tbVisor.Controls.Add(Me.txtDemoVisor6)
        Me.tbVisor.Controls.Add(Me.ckLinea1)
        Me.tbVisor.Controls.Add(Me.Label26)
        Me.tbVisor.Controls.Add(Me.txtLin1a)
        Me.tbVisor.Controls.Add(Me.txtLin1b)
        Me.tbVisor.Controls.Add(Me.Label27)
        Me.tbVisor.Controls.Add(Me.txtLin2a)
        Me.tbVisor.Controls.Add(Me.txtLin2b)
        Me.tbVisor.Controls.Add(Me.Label22)
        Me.tbVisor.Controls.Add(Me.TablaPubli)
        Me.tbVisor.Controls.Add(Me.btnAñadir)
        Me.tbVisor.Controls.Add(Me.btnModificar)
        Me.tbVisor.Controls.Add(Me.btnQuitar)
        Me.tbVisor.Location = New System.Drawing.Point(4, 22)
        Me.tbVisor.Name = "tbVisor"
        Me.tbVisor.Size = New System.Drawing.Size(640, 444)
        Me.tbVisor.TabIndex = 2
        Me.tbVisor.UseVisualStyleBackColor = True
        Me.tbVisor.Text = "Visor"
        '
        'ckVisor
        '
        Me.ckVisor.Location = New System.Drawing.Point(8, 10)
        Me.ckVisor.Name = "ckVisor"
        Me.ckVisor.Size = New System.Drawing.Size(220, 20)
        Me.ckVisor.TabIndex = 0
        Me.ckVisor.Text = "Usar visor de cliente"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(236, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 20)
        Me.Label21.Text = "Puerto:"
        '
        'cmbPuerto
        '
        Me.cmbPuerto.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9"})
        Me.cmbPuerto.Location = New System.Drawing.Point(300, 8)
        Me.cmbPuerto.Name = "cmbPuerto"
        Me.cmbPuerto.Size = New System.Drawing.Size(90, 21)
        Me.cmbPuerto.TabIndex = 2
        Me.cmbPuerto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 42)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(220, 20)
        Me.Label23.Text = "Códigos para borrar el visor:"
        '
        'txtBorrarVisor1
        '
        Me.txtBorrarVisor1.Location = New System.Drawing.Point(236, 40)
        Me.txtBorrarVisor1.Name = "txtBorrarVisor1"
        Me.txtBorrarVisor1.Size = New System.Drawing.Size(40, 21)
        Me.txtBorrarVisor1.TabIndex = 4
        Me.txtBorrarVisor1.MaxLength = 3
        '
        'txtBorrarVisor2
        '
        Me.txtBorrarVisor2.Location = New System.Drawing.Point(280, 40)
        Me.txtBorrarVisor2.Name = "txtBorrarVisor2"
        Me.txtBorrarVisor2.Size = New System.Drawing.Size(40, 21)
        Me.txtBorrarVisor2.TabIndex = 5
        Me.txtBorrarVisor2.MaxLength = 3
        '
        'txtBorrarVisor3
        '
        Me.txtBorrarVisor3.Location = New System.Drawing.Point(324, 40)
        Me.txtBorrarVisor3.Name = "txtBorrarVisor3"
        Me.txtBorrarVisor3.Size = New System.Drawing.Size(40, 21)
        Me.txtBorrarVisor3.TabIndex = 6
        Me.txtBorrarVisor3.MaxLength = 3
        '
        'txtBorrarVisor4
        '
        Me.txtBorrarVisor4.Location = New System.Drawing.Point(368, 40)
        Me.txtBorrarVisor4.Name = "txtBorrarVisor4"
        Me.txtBorrarVisor4.Size = New System.Drawing.Size(40, 21)
        Me.txtBorrarVisor4.TabIndex = 7
        Me.txtBorrarVisor4.MaxLength = 3
        '
        'txtBorrarVisor5
        '
        Me.txtBorrarVisor5.Location = New System.Drawing.Point(412, 40)
        Me.txtBorrarVisor5.Name = "txtBorrarVisor5"
        Me.txtBorrarVisor5.Size = New System.Drawing.Size(40, 21)
        Me.txtBorrarVisor5.TabIndex = 8
        Me.txtBorrarVisor5.MaxLength = 3
        '
        'txtBorrarVisor6
        '
        Me.txtBorrarVisor6.Location = New System.Drawing.Point(456, 40)
        Me.txtBorrarVisor6.Name = "txtBorrarVisor6"
        Me.txtBorrarVisor6.Size = New System.Drawing.Size(40, 21)
        Me.txtBorrarVisor6.TabIndex = 9
        Me.txtBorrarVisor6.MaxLength = 3
        '
        'ckDemoVisor
        '
        Me.ckDemoVisor.Location = New System.Drawing.Point(8, 70)
        Me.ckDemoVisor.Name = "ckDemoVisor"
        Me.ckDemoVisor.Size = New System.Drawing.Size(220, 20)
        Me.ckDemoVisor.TabIndex = 10
        Me.ckDemoVisor.Text = "Mostrar demo. Códigos:"
        '
        'txtDemoVisor1
        '
        Me.txtDemoVisor1.Location = New System.Drawing.Point(236, 68)
        Me.txtDemoVisor1.Name = "txtDemoVisor1"
        Me.txtDemoVisor1.Size = New System.Drawing.Size(40, 21)
        Me.txtDemoVisor1.TabIndex = 11
        Me.txtDemoVisor1.MaxLength = 3
        '
        'txtDemoVisor2
        '
        Me.txtDemoVisor2.Location = New System.Drawing.Point(280, 68)
        Me.txtDemoVisor2.Name = "txtDemoVisor2"
        Me.txtDemoVisor2.Size = New System.Drawing.Size(40, 21)
        Me.txtDemoVisor2.TabIndex = 12
        Me.txtDemoVisor2.MaxLength = 3
        '
        'txtDemoVisor3
        '
        Me.txtDemoVisor3.Location = New System.Drawing.Point(324, 68)
        Me.txtDemoVisor3.Name = "txtDemoVisor3"
        Me.txtDemoVisor3.Size = New System.Drawing.Size(40, 21)
        Me.txtDemoVisor3.TabIndex = 13
        Me.txtDemoVisor3.MaxLength = 3
        '
        'txtDemoVisor4
        '
        Me.txtDemoVisor4.Location = New System.Drawing.Point(368, 68)
        Me.txtDemoVisor4.Name = "txtDemoVisor4"
        Me.txtDemoVisor4.Size = New System.Drawing.Size(40, 21)
        Me.txtDemoVisor4.TabIndex = 14
        Me.txtDemoVisor4.MaxLength = 3
        '
        'txtDemoVisor5
        '
        Me.txtDemoVisor5.Location = New System.Drawing.Point(412, 68)
        Me.txtDemoVisor5.Name = "txtDemoVisor5"
        Me.txtDemoVisor5.Size = New System.Drawing.Size(40, 21)
        Me.txtDemoVisor5.TabIndex = 15
        Me.txtDemoVisor5.MaxLength = 3
        '
        'txtDemoVisor6
        '
        Me.txtDemoVisor6.Location = New System.Drawing.Point(456, 68)
        Me.txtDemoVisor6.Name = "txtDemoVisor6"
        Me.txtDemoVisor6.Size = New System.Drawing.Size(40, 21)
        Me.txtDemoVisor6.TabIndex = 16
        Me.txtDemoVisor6.MaxLength = 3
        '
        'ckLinea1
        '
        Me.ckLinea1.Location = New System.Drawing.Point(8, 98)
        Me.ckLinea1.Name = "ckLinea1"
        Me.ckLinea1.Size = New System.Drawing.Size(220, 20)
        Me.ckLinea1.TabIndex = 17
        Me.ckLinea1.Text = "Línea fija. Códigos:"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(236, 100)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 20)
        Me.Label26.Text = "Línea 1:"
        '
        'txtLin1a
        '
        Me.txtLin1a.Location = New System.Drawing.Point(300, 96)
        Me.txtLin1a.Name = "txtLin1a"
        Me.txtLin1a.Size = New System.Drawing.Size(40, 21)
        Me.txtLin1a.TabIndex = 19
        Me.txtLin1a.Enabled = False
        Me.txtLin1a.MaxLength = 3
        '
        'txtLin1b
        '
        Me.txtLin1b.Location = New System.Drawing.Point(344, 96)
        Me.txtLin1b.Name = "txtLin1b"
        Me.txtLin1b.Size = New System.Drawing.Size(40, 21)
        Me.txtLin1b.TabIndex = 20
        Me.txtLin1b.Enabled = False
        Me.txtLin1b.MaxLength = 3
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(400, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 20)
        Me.Label27.Text = "Línea 2:"
        '
        'txtLin2a
        '
        Me.txtLin2a.Location = New System.Drawing.Point(464, 96)
        Me.txtLin2a.Name = "txtLin2a"
        Me.txtLin2a.Size = New System.Drawing.Size(40, 21)
        Me.txtLin2a.TabIndex = 22
        Me.txtLin2a.Enabled = False
        Me.txtLin2a.MaxLength = 3
        '
        'txtLin2b
        '
        Me.txtLin2b.Location = New System.Drawing.Point(508, 96)
        Me.txtLin2b.Name = "txtLin2b"
        Me.txtLin2b.Size = New System.Drawing.Size(40, 21)
        Me.txtLin2b.TabIndex = 23
        Me.txtLin2b.Enabled = False
        Me.txtLin2b.MaxLength = 3
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 132)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(300, 20)
        Me.Label22.Text = "Mensajes de publicidad en el visor:"
        '
        'TablaPubli
        '
        Me.TablaPubli.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIndice, Me.cLinea1, Me.cLinea2})
        Me.TablaPubli.Location = New System.Drawing.Point(8, 154)
        Me.TablaPubli.Name = "TablaPubli"
        Me.TablaPubli.Size = New System.Drawing.Size(520, 270)
        Me.TablaPubli.TabIndex = 25
        Me.TablaPubli.FullRowSelect = True
        Me.TablaPubli.GridLines = True
        Me.TablaPubli.HideSelection = False
        Me.TablaPubli.MultiSelect = False
        Me.TablaPubli.View = System.Windows.Forms.View.Details
        '
        'cIndice
        '
        Me.cIndice.Text = "Nº"
        Me.cIndice.Width = 40
        '
        'cLinea1
        '
        Me.cLinea1.Text = "Línea 1"
        Me.cLinea1.Width = 235
        '
        'cLinea2
        '
        Me.cLinea2.Text = "Línea 2"
        Me.cLinea2.Width = 235
        '
        'btnAñadir
        '
        Me.btnAñadir.Location = New System.Drawing.Point(536, 154)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(96, 28)
        Me.btnAñadir.TabIndex = 26
        Me.btnAñadir.Text = "Añadir"
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(536, 188)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(96, 28)
        Me.btnModificar.TabIndex = 27
        Me.btnModificar.Text = "Modificar"
        '
        'btnQuitar
        '
        Me.btnQuitar.Location = New System.Drawing.Point(536, 222)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(96, 28)
        Me.btnQuitar.TabIndex = 28
        Me.btnQuitar.Text = "Quitar"
        '
        'tpCierre
        '
        Me.tpCierre.Controls.Add(Me.GroupBox15)
        Me.tpCierre.Location = New System.Drawing.Point(4, 22)
        Me.tpCierre.Name = "tpCierre"
        Me.tpCierre.Size = New System.Drawing.Size(640, 444)
        Me.tpCierre.TabIndex = 3
        Me.tpCierre.UseVisualStyleBackColor = True
        Me.tpCierre.Text = "Cierre"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.ckCajaaCero)
        Me.GroupBox15.Controls.Add(Me.PanelSalidaCierre)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(620, 112)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Cierre de Caja"
        '
        'ckCajaaCero
        '
        Me.ckCajaaCero.Location = New System.Drawing.Point(12, 22)
        Me.ckCajaaCero.Name = "ckCajaaCero"
        Me.ckCajaaCero.Size = New System.Drawing.Size(590, 20)
        Me.ckCajaaCero.TabIndex = 0
        Me.ckCajaaCero.Text = "Dejar la caja a cero tras el cierre"
        '
        'PanelSalidaCierre
        '
        Me.PanelSalidaCierre.Controls.Add(Me.Label28)
        Me.PanelSalidaCierre.Controls.Add(Me.txtCambioCierre)
        Me.PanelSalidaCierre.Controls.Add(Me.ckPantallaCambio)
        Me.PanelSalidaCierre.Location = New System.Drawing.Point(12, 46)
        Me.PanelSalidaCierre.Name = "PanelSalidaCierre"
        Me.PanelSalidaCierre.Size = New System.Drawing.Size(596, 56)
        Me.PanelSalidaCierre.TabIndex = 1
        Me.PanelSalidaCierre.Visible = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(0, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(160, 20)
        Me.Label28.Text = "Cambio por defecto:"
        '
        'txtCambioCierre
        '
        Me.txtCambioCierre.Location = New System.Drawing.Point(164, 3)
        Me.txtCambioCierre.Name = "txtCambioCierre"
        Me.txtCambioCierre.Size = New System.Drawing.Size(80, 21)
        Me.txtCambioCierre.TabIndex = 1
        '
        'ckPantallaCambio
        '
        Me.ckPantallaCambio.Location = New System.Drawing.Point(0, 30)
        Me.ckPantallaCambio.Name = "ckPantallaCambio"
        Me.ckPantallaCambio.Size = New System.Drawing.Size(400, 20)
        Me.ckPantallaCambio.TabIndex = 2
        Me.ckPantallaCambio.Text = "Mostrar la pantalla de cambio"
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Controls.Add(Me.GroupBox2)
        Me.tbAlmacen.Controls.Add(Me.GroupBox11)
        Me.tbAlmacen.Controls.Add(Me.GroupBox12)
        Me.tbAlmacen.Controls.Add(Me.GroupBox7)
        Me.tbAlmacen.Location = New System.Drawing.Point(4, 22)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.Size = New System.Drawing.Size(640, 444)
        Me.tbAlmacen.TabIndex = 4
        Me.tbAlmacen.UseVisualStyleBackColor = True
        Me.tbAlmacen.Text = "Almacén"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbAlmacenes)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(620, 56)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Almacén por Defecto"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.Text = "Almacén:"
        '
        'cmbAlmacenes
        '
        Me.cmbAlmacenes.Location = New System.Drawing.Point(94, 21)
        Me.cmbAlmacenes.Name = "cmbAlmacenes"
        Me.cmbAlmacenes.Size = New System.Drawing.Size(320, 21)
        Me.cmbAlmacenes.TabIndex = 1
        Me.cmbAlmacenes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ckNomArticulo)
        Me.GroupBox11.Controls.Add(Me.ckDescArticulo)
        Me.GroupBox11.Controls.Add(Me.ckRefFab)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 70)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(300, 100)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "No Repetir en Artículos"
        '
        'ckNomArticulo
        '
        Me.ckNomArticulo.Location = New System.Drawing.Point(12, 22)
        Me.ckNomArticulo.Name = "ckNomArticulo"
        Me.ckNomArticulo.Size = New System.Drawing.Size(280, 20)
        Me.ckNomArticulo.TabIndex = 0
        Me.ckNomArticulo.Text = "Nombre"
        '
        'ckDescArticulo
        '
        Me.ckDescArticulo.Location = New System.Drawing.Point(12, 46)
        Me.ckDescArticulo.Name = "ckDescArticulo"
        Me.ckDescArticulo.Size = New System.Drawing.Size(280, 20)
        Me.ckDescArticulo.TabIndex = 1
        Me.ckDescArticulo.Text = "Descripción"
        '
        'ckRefFab
        '
        Me.ckRefFab.Location = New System.Drawing.Point(12, 70)
        Me.ckRefFab.Name = "ckRefFab"
        Me.ckRefFab.Size = New System.Drawing.Size(280, 20)
        Me.ckRefFab.TabIndex = 2
        Me.ckRefFab.Text = "Referencia de fabricante"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ckBeneficioDef)
        Me.GroupBox12.Controls.Add(Me.PanelBeneficio)
        Me.GroupBox12.Location = New System.Drawing.Point(320, 70)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(308, 100)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Beneficio"
        '
        'ckBeneficioDef
        '
        Me.ckBeneficioDef.Location = New System.Drawing.Point(12, 22)
        Me.ckBeneficioDef.Name = "ckBeneficioDef"
        Me.ckBeneficioDef.Size = New System.Drawing.Size(288, 20)
        Me.ckBeneficioDef.TabIndex = 0
        Me.ckBeneficioDef.Text = "Beneficio por defecto en artículos"
        '
        'PanelBeneficio
        '
        Me.PanelBeneficio.Controls.Add(Me.txtBeneficio)
        Me.PanelBeneficio.Location = New System.Drawing.Point(12, 48)
        Me.PanelBeneficio.Name = "PanelBeneficio"
        Me.PanelBeneficio.Size = New System.Drawing.Size(288, 30)
        Me.PanelBeneficio.TabIndex = 1
        Me.PanelBeneficio.Visible = False
        '
        'txtBeneficio
        '
        Me.txtBeneficio.Location = New System.Drawing.Point(0, 3)
        Me.txtBeneficio.Name = "txtBeneficio"
        Me.txtBeneficio.Size = New System.Drawing.Size(80, 21)
        Me.txtBeneficio.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ckIAE)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 178)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(620, 50)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "IAE"
        '
        'ckIAE
        '
        Me.ckIAE.Location = New System.Drawing.Point(12, 20)
        Me.ckIAE.Name = "ckIAE"
        Me.ckIAE.Size = New System.Drawing.Size(590, 20)
        Me.ckIAE.TabIndex = 0
        Me.ckIAE.Text = "Usar el epígrafe IAE en los artículos"
        '
        'tbCodPropio
        '
        Me.tbCodPropio.Controls.Add(Me.GroupBox3)
        Me.tbCodPropio.Location = New System.Drawing.Point(4, 22)
        Me.tbCodPropio.Name = "tbCodPropio"
        Me.tbCodPropio.Size = New System.Drawing.Size(640, 444)
        Me.tbCodPropio.TabIndex = 5
        Me.tbCodPropio.UseVisualStyleBackColor = True
        Me.tbCodPropio.Text = "Código Propio"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ckHabilitar)
        Me.GroupBox3.Controls.Add(Me.gbPropio)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(620, 266)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Código Propio Automático de Artículos"
        '
        'ckHabilitar
        '
        Me.ckHabilitar.Location = New System.Drawing.Point(12, 22)
        Me.ckHabilitar.Name = "ckHabilitar"
        Me.ckHabilitar.Size = New System.Drawing.Size(400, 20)
        Me.ckHabilitar.TabIndex = 0
        Me.ckHabilitar.Text = "Habilitar el código propio automático"
        '
        'gbPropio
        '
        Me.gbPropio.Controls.Add(Me.ckPrefijo)
        Me.gbPropio.Controls.Add(Me.txtPrefijo)
        Me.gbPropio.Controls.Add(Me.ckFamilia)
        Me.gbPropio.Controls.Add(Me.ckNumIndependiente)
        Me.gbPropio.Controls.Add(Me.ckMarca)
        Me.gbPropio.Controls.Add(Me.ckCodigoArticulo)
        Me.gbPropio.Controls.Add(Me.Label10)
        Me.gbPropio.Controls.Add(Me.lblFormato)
        Me.gbPropio.Controls.Add(Me.Label11)
        Me.gbPropio.Controls.Add(Me.lblEjemplo)
        Me.gbPropio.Location = New System.Drawing.Point(12, 50)
        Me.gbPropio.Name = "gbPropio"
        Me.gbPropio.Size = New System.Drawing.Size(596, 200)
        Me.gbPropio.TabIndex = 1
        Me.gbPropio.TabStop = False
        Me.gbPropio.Text = "Formato del Código"
        Me.gbPropio.Enabled = False
        '
        'ckPrefijo
        '
        Me.ckPrefijo.Location = New System.Drawing.Point(12, 24)
        Me.ckPrefijo.Name = "ckPrefijo"
        Me.ckPrefijo.Size = New System.Drawing.Size(90, 20)
        Me.ckPrefijo.TabIndex = 0
        Me.ckPrefijo.Text = "Prefijo:"
        '
        'txtPrefijo
        '
        Me.txtPrefijo.Location = New System.Drawing.Point(106, 22)
        Me.txtPrefijo.Name = "txtPrefijo"
        Me.txtPrefijo.Size = New System.Drawing.Size(140, 21)
        Me.txtPrefijo.TabIndex = 1
        Me.txtPrefijo.Enabled = False
        '
        'ckFamilia
        '
        Me.ckFamilia.Location = New System.Drawing.Point(12, 52)
        Me.ckFamilia.Name = "ckFamilia"
        Me.ckFamilia.Size = New System.Drawing.Size(250, 20)
        Me.ckFamilia.TabIndex = 2
        Me.ckFamilia.Text = "Familia (4 dígitos)"
        '
        'ckNumIndependiente
        '
        Me.ckNumIndependiente.Location = New System.Drawing.Point(30, 76)
        Me.ckNumIndependiente.Name = "ckNumIndependiente"
        Me.ckNumIndependiente.Size = New System.Drawing.Size(236, 20)
        Me.ckNumIndependiente.TabIndex = 3
        Me.ckNumIndependiente.Text = "Numeración independiente"
        Me.ckNumIndependiente.Visible = False
        '
        'ckMarca
        '
        Me.ckMarca.Location = New System.Drawing.Point(12, 104)
        Me.ckMarca.Name = "ckMarca"
        Me.ckMarca.Size = New System.Drawing.Size(250, 20)
        Me.ckMarca.TabIndex = 4
        Me.ckMarca.Text = "Marca (4 dígitos)"
        '
        'ckCodigoArticulo
        '
        Me.ckCodigoArticulo.Location = New System.Drawing.Point(12, 132)
        Me.ckCodigoArticulo.Name = "ckCodigoArticulo"
        Me.ckCodigoArticulo.Size = New System.Drawing.Size(250, 20)
        Me.ckCodigoArticulo.TabIndex = 5
        Me.ckCodigoArticulo.Text = "Artículo (6 dígitos)"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(285, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.Text = "Formato:"
        '
        'lblFormato
        '
        Me.lblFormato.Location = New System.Drawing.Point(285, 50)
        Me.lblFormato.Name = "lblFormato"
        Me.lblFormato.Size = New System.Drawing.Size(295, 21)
        Me.lblFormato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(285, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.Text = "Ejemplo:"
        '
        'lblEjemplo
        '
        Me.lblEjemplo.Location = New System.Drawing.Point(285, 106)
        Me.lblEjemplo.Name = "lblEjemplo"
        Me.lblEjemplo.Size = New System.Drawing.Size(295, 21)
        Me.lblEjemplo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'tbFacturacion
        '
        Me.tbFacturacion.Controls.Add(Me.GroupBox14)
        Me.tbFacturacion.Controls.Add(Me.GroupBox13)
        Me.tbFacturacion.Controls.Add(Me.ckIntroRefFabEntradas)
        Me.tbFacturacion.Controls.Add(Me.ckCascada)
        Me.tbFacturacion.Location = New System.Drawing.Point(4, 22)
        Me.tbFacturacion.Name = "tbFacturacion"
        Me.tbFacturacion.Size = New System.Drawing.Size(640, 444)
        Me.tbFacturacion.TabIndex = 6
        Me.tbFacturacion.UseVisualStyleBackColor = True
        Me.tbFacturacion.Text = "Facturación"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.opNombreArtFac)
        Me.GroupBox14.Controls.Add(Me.opDescripcionArtFac)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(620, 76)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Concepto de los Artículos en Facturas"
        '
        'opNombreArtFac
        '
        Me.opNombreArtFac.Location = New System.Drawing.Point(12, 22)
        Me.opNombreArtFac.Name = "opNombreArtFac"
        Me.opNombreArtFac.Size = New System.Drawing.Size(590, 20)
        Me.opNombreArtFac.TabIndex = 0
        Me.opNombreArtFac.Text = "Nombre del artículo"
        Me.opNombreArtFac.Checked = True
        '
        'opDescripcionArtFac
        '
        Me.opDescripcionArtFac.Location = New System.Drawing.Point(12, 46)
        Me.opDescripcionArtFac.Name = "opDescripcionArtFac"
        Me.opDescripcionArtFac.Size = New System.Drawing.Size(590, 20)
        Me.opDescripcionArtFac.TabIndex = 1
        Me.opDescripcionArtFac.Text = "Descripción del artículo"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.opIvaUnico)
        Me.GroupBox13.Controls.Add(Me.opVariosIvas)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(620, 76)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "IVA en Facturas de Proveedor"
        '
        'opIvaUnico
        '
        Me.opIvaUnico.Location = New System.Drawing.Point(12, 22)
        Me.opIvaUnico.Name = "opIvaUnico"
        Me.opIvaUnico.Size = New System.Drawing.Size(590, 20)
        Me.opIvaUnico.TabIndex = 0
        Me.opIvaUnico.Text = "Un solo tipo de IVA por factura"
        '
        'opVariosIvas
        '
        Me.opVariosIvas.Location = New System.Drawing.Point(12, 46)
        Me.opVariosIvas.Name = "opVariosIvas"
        Me.opVariosIvas.Size = New System.Drawing.Size(590, 20)
        Me.opVariosIvas.TabIndex = 1
        Me.opVariosIvas.Text = "Varios tipos de IVA por factura"
        Me.opVariosIvas.Checked = True
        '
        'ckIntroRefFabEntradas
        '
        Me.ckIntroRefFabEntradas.Location = New System.Drawing.Point(8, 174)
        Me.ckIntroRefFabEntradas.Name = "ckIntroRefFabEntradas"
        Me.ckIntroRefFabEntradas.Size = New System.Drawing.Size(620, 20)
        Me.ckIntroRefFabEntradas.TabIndex = 2
        Me.ckIntroRefFabEntradas.Text = "Mostrar la referencia de fabricante al introducir entradas"
        '
        'ckCascada
        '
        Me.ckCascada.Location = New System.Drawing.Point(8, 200)
        Me.ckCascada.Name = "ckCascada"
        Me.ckCascada.Size = New System.Drawing.Size(620, 20)
        Me.ckCascada.TabIndex = 3
        Me.ckCascada.Text = "Aplicar los descuentos en cascada"
        '
        'tbContabilidad
        '
        Me.tbContabilidad.Controls.Add(Me.GroupBox4)
        Me.tbContabilidad.Controls.Add(Me.GroupBox6)
        Me.tbContabilidad.Controls.Add(Me.GroupBox9)
        Me.tbContabilidad.Location = New System.Drawing.Point(4, 22)
        Me.tbContabilidad.Name = "tbContabilidad"
        Me.tbContabilidad.Size = New System.Drawing.Size(640, 444)
        Me.tbContabilidad.TabIndex = 7
        Me.tbContabilidad.UseVisualStyleBackColor = True
        Me.tbContabilidad.Text = "Contabilidad"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txtDigitos)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtSubEmitidas)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtSubRecibidas)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(620, 104)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Subcuentas"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(230, 20)
        Me.Label15.Text = "Dígitos de las subcuentas:"
        '
        'txtDigitos
        '
        Me.txtDigitos.Location = New System.Drawing.Point(244, 22)
        Me.txtDigitos.Name = "txtDigitos"
        Me.txtDigitos.Size = New System.Drawing.Size(40, 21)
        Me.txtDigitos.TabIndex = 1
        Me.txtDigitos.MaxLength = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(230, 20)
        Me.Label12.Text = "Facturas/Tickets emitidos:"
        '
        'txtSubEmitidas
        '
        Me.txtSubEmitidas.Location = New System.Drawing.Point(244, 48)
        Me.txtSubEmitidas.Name = "txtSubEmitidas"
        Me.txtSubEmitidas.Size = New System.Drawing.Size(120, 21)
        Me.txtSubEmitidas.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 20)
        Me.Label14.Text = "Facturas recibidas:"
        '
        'txtSubRecibidas
        '
        Me.txtSubRecibidas.Location = New System.Drawing.Point(244, 74)
        Me.txtSubRecibidas.Name = "txtSubRecibidas"
        Me.txtSubRecibidas.Size = New System.Drawing.Size(120, 21)
        Me.txtSubRecibidas.TabIndex = 5
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.opTickets)
        Me.GroupBox6.Controls.Add(Me.opCierres)
        Me.GroupBox6.Controls.Add(Me.gbSubTickets)
        Me.GroupBox6.Controls.Add(Me.gbCierres)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 116)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(620, 148)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Contabilizar Ventas"
        '
        'opTickets
        '
        Me.opTickets.Location = New System.Drawing.Point(12, 22)
        Me.opTickets.Name = "opTickets"
        Me.opTickets.Size = New System.Drawing.Size(150, 20)
        Me.opTickets.TabIndex = 0
        Me.opTickets.Text = "Por tickets"
        Me.opTickets.Checked = True
        '
        'opCierres
        '
        Me.opCierres.Location = New System.Drawing.Point(170, 22)
        Me.opCierres.Name = "opCierres"
        Me.opCierres.Size = New System.Drawing.Size(200, 20)
        Me.opCierres.TabIndex = 1
        Me.opCierres.Text = "Por cierres de caja"
        '
        'gbSubTickets
        '
        Me.gbSubTickets.Controls.Add(Me.Label18)
        Me.gbSubTickets.Controls.Add(Me.txtSubTicketE)
        Me.gbSubTickets.Controls.Add(Me.Label19)
        Me.gbSubTickets.Controls.Add(Me.txtSubTicketT)
        Me.gbSubTickets.Location = New System.Drawing.Point(12, 48)
        Me.gbSubTickets.Name = "gbSubTickets"
        Me.gbSubTickets.Size = New System.Drawing.Size(596, 88)
        Me.gbSubTickets.TabIndex = 2
        Me.gbSubTickets.TabStop = False
        Me.gbSubTickets.Text = "Subcuentas de Tickets"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(230, 20)
        Me.Label18.Text = "Pagados en efectivo:"
        '
        'txtSubTicketE
        '
        Me.txtSubTicketE.Location = New System.Drawing.Point(232, 22)
        Me.txtSubTicketE.Name = "txtSubTicketE"
        Me.txtSubTicketE.Size = New System.Drawing.Size(120, 21)
        Me.txtSubTicketE.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(230, 20)
        Me.Label19.Text = "Pagados con tarjeta:"
        '
        'txtSubTicketT
        '
        Me.txtSubTicketT.Location = New System.Drawing.Point(232, 50)
        Me.txtSubTicketT.Name = "txtSubTicketT"
        Me.txtSubTicketT.Size = New System.Drawing.Size(120, 21)
        Me.txtSubTicketT.TabIndex = 3
        '
        'gbCierres
        '
        Me.gbCierres.Controls.Add(Me.Label20)
        Me.gbCierres.Controls.Add(Me.txtSubCierres)
        Me.gbCierres.Location = New System.Drawing.Point(12, 48)
        Me.gbCierres.Name = "gbCierres"
        Me.gbCierres.Size = New System.Drawing.Size(596, 88)
        Me.gbCierres.TabIndex = 3
        Me.gbCierres.TabStop = False
        Me.gbCierres.Text = "Subcuenta de Cierres"
        Me.gbCierres.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(230, 20)
        Me.Label20.Text = "Cierres de caja:"
        '
        'txtSubCierres
        '
        Me.txtSubCierres.Location = New System.Drawing.Point(232, 22)
        Me.txtSubCierres.Name = "txtSubCierres"
        Me.txtSubCierres.Size = New System.Drawing.Size(120, 21)
        Me.txtSubCierres.TabIndex = 1
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.opGastosGasto)
        Me.GroupBox9.Controls.Add(Me.opGastosBanco)
        Me.GroupBox9.Controls.Add(Me.lblTipoSubcuenta)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 270)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(620, 78)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Contabilizar Gastos"
        '
        'opGastosGasto
        '
        Me.opGastosGasto.Location = New System.Drawing.Point(12, 22)
        Me.opGastosGasto.Name = "opGastosGasto"
        Me.opGastosGasto.Size = New System.Drawing.Size(150, 20)
        Me.opGastosGasto.TabIndex = 0
        Me.opGastosGasto.Text = "Como gasto"
        Me.opGastosGasto.Checked = True
        '
        'opGastosBanco
        '
        Me.opGastosBanco.Location = New System.Drawing.Point(170, 22)
        Me.opGastosBanco.Name = "opGastosBanco"
        Me.opGastosBanco.Size = New System.Drawing.Size(150, 20)
        Me.opGastosBanco.TabIndex = 1
        Me.opGastosBanco.Text = "Como banco"
        '
        'lblTipoSubcuenta
        '
        Me.lblTipoSubcuenta.Location = New System.Drawing.Point(12, 50)
        Me.lblTipoSubcuenta.Name = "lblTipoSubcuenta"
        Me.lblTipoSubcuenta.Size = New System.Drawing.Size(300, 20)
        Me.lblTipoSubcuenta.Text = "Subcuenta de Gasto:"
        '
        'tbRedondeos
        '
        Me.tbRedondeos.Controls.Add(Me.GroupBox5)
        Me.tbRedondeos.Controls.Add(Me.GroupBox8)
        Me.tbRedondeos.Location = New System.Drawing.Point(4, 22)
        Me.tbRedondeos.Name = "tbRedondeos"
        Me.tbRedondeos.Size = New System.Drawing.Size(640, 444)
        Me.tbRedondeos.TabIndex = 8
        Me.tbRedondeos.UseVisualStyleBackColor = True
        Me.tbRedondeos.Text = "Decimales"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.txtVenta)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtCompra)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(620, 80)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Decimales"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(280, 20)
        Me.Label17.Text = "Decimales en documentos de venta:"
        '
        'txtVenta
        '
        Me.txtVenta.Location = New System.Drawing.Point(294, 22)
        Me.txtVenta.Name = "txtVenta"
        Me.txtVenta.Size = New System.Drawing.Size(40, 21)
        Me.txtVenta.TabIndex = 1
        Me.txtVenta.MaxLength = 1
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(280, 20)
        Me.Label16.Text = "Decimales en documentos de compra:"
        '
        'txtCompra
        '
        Me.txtCompra.Location = New System.Drawing.Point(294, 48)
        Me.txtCompra.Name = "txtCompra"
        Me.txtCompra.Size = New System.Drawing.Size(40, 21)
        Me.txtCompra.TabIndex = 3
        Me.txtCompra.MaxLength = 1
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ckActualizarPrecios)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 92)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(620, 52)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Precios"
        '
        'ckActualizarPrecios
        '
        Me.ckActualizarPrecios.Location = New System.Drawing.Point(12, 22)
        Me.ckActualizarPrecios.Name = "ckActualizarPrecios"
        Me.ckActualizarPrecios.Size = New System.Drawing.Size(590, 20)
        Me.ckActualizarPrecios.TabIndex = 0
        Me.ckActualizarPrecios.Text = "Actualizar los precios de los artículos desde las facturas de proveedor"
        '
        'tpProgPuntos
        '
        Me.tpProgPuntos.Controls.Add(Me.GroupBox16)
        Me.tpProgPuntos.Location = New System.Drawing.Point(4, 22)
        Me.tpProgPuntos.Name = "tpProgPuntos"
        Me.tpProgPuntos.Size = New System.Drawing.Size(640, 444)
        Me.tpProgPuntos.TabIndex = 9
        Me.tpProgPuntos.UseVisualStyleBackColor = True
        Me.tpProgPuntos.Text = "Puntos"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ckPuntosPorCantidad)
        Me.GroupBox16.Controls.Add(Me.pPuntos)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(620, 382)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Programa de Puntos"
        '
        'ckPuntosPorCantidad
        '
        Me.ckPuntosPorCantidad.Location = New System.Drawing.Point(12, 20)
        Me.ckPuntosPorCantidad.Name = "ckPuntosPorCantidad"
        Me.ckPuntosPorCantidad.Size = New System.Drawing.Size(590, 20)
        Me.ckPuntosPorCantidad.TabIndex = 0
        Me.ckPuntosPorCantidad.Text = "Acumular puntos por importe de compra"
        '
        'pPuntos
        '
        Me.pPuntos.Controls.Add(Me.GroupBox18)
        Me.pPuntos.Controls.Add(Me.GroupBox19)
        Me.pPuntos.Controls.Add(Me.GroupBox17)
        Me.pPuntos.Location = New System.Drawing.Point(8, 44)
        Me.pPuntos.Name = "pPuntos"
        Me.pPuntos.Size = New System.Drawing.Size(604, 330)
        Me.pPuntos.TabIndex = 1
        Me.pPuntos.Enabled = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label32)
        Me.GroupBox18.Controls.Add(Me.txtPuntos1)
        Me.GroupBox18.Controls.Add(Me.Label34)
        Me.GroupBox18.Controls.Add(Me.txtCantidad1)
        Me.GroupBox18.Controls.Add(Me.Label33)
        Me.GroupBox18.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(604, 56)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Acumulación"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 20)
        Me.Label32.Text = "Se obtienen"
        '
        'txtPuntos1
        '
        Me.txtPuntos1.Location = New System.Drawing.Point(104, 22)
        Me.txtPuntos1.Name = "txtPuntos1"
        Me.txtPuntos1.Size = New System.Drawing.Size(60, 21)
        Me.txtPuntos1.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(170, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(124, 20)
        Me.Label34.Text = "puntos por cada"
        '
        'txtCantidad1
        '
        Me.txtCantidad1.Location = New System.Drawing.Point(298, 22)
        Me.txtCantidad1.Name = "txtCantidad1"
        Me.txtCantidad1.Size = New System.Drawing.Size(70, 21)
        Me.txtCantidad1.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(374, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(140, 20)
        Me.Label33.Text = "€ de compra"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.rbPorcentaje)
        Me.GroupBox19.Controls.Add(Me.pPorcentaje)
        Me.GroupBox19.Controls.Add(Me.rbCantidad)
        Me.GroupBox19.Controls.Add(Me.pCantidad)
        Me.GroupBox19.Location = New System.Drawing.Point(0, 62)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(604, 180)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Canje de Puntos"
        '
        'rbPorcentaje
        '
        Me.rbPorcentaje.Location = New System.Drawing.Point(10, 20)
        Me.rbPorcentaje.Name = "rbPorcentaje"
        Me.rbPorcentaje.Size = New System.Drawing.Size(300, 20)
        Me.rbPorcentaje.TabIndex = 0
        Me.rbPorcentaje.Text = "Descuento en porcentaje"
        Me.rbPorcentaje.Checked = True
        '
        'pPorcentaje
        '
        Me.pPorcentaje.Controls.Add(Me.Label35)
        Me.pPorcentaje.Controls.Add(Me.txtDescontarPorcentaje)
        Me.pPorcentaje.Controls.Add(Me.Label36)
        Me.pPorcentaje.Controls.Add(Me.txtPuntosPorcentaje)
        Me.pPorcentaje.Controls.Add(Me.Label37)
        Me.pPorcentaje.Controls.Add(Me.Label42)
        Me.pPorcentaje.Controls.Add(Me.txtMaximoPorcentaje)
        Me.pPorcentaje.Controls.Add(Me.Label43)
        Me.pPorcentaje.Location = New System.Drawing.Point(26, 42)
        Me.pPorcentaje.Name = "pPorcentaje"
        Me.pPorcentaje.Size = New System.Drawing.Size(570, 52)
        Me.pPorcentaje.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(0, 6)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 20)
        Me.Label35.Text = "Descontar"
        '
        'txtDescontarPorcentaje
        '
        Me.txtDescontarPorcentaje.Location = New System.Drawing.Point(84, 3)
        Me.txtDescontarPorcentaje.Name = "txtDescontarPorcentaje"
        Me.txtDescontarPorcentaje.Size = New System.Drawing.Size(50, 21)
        Me.txtDescontarPorcentaje.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(140, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 20)
        Me.Label36.Text = "% por cada"
        '
        'txtPuntosPorcentaje
        '
        Me.txtPuntosPorcentaje.Location = New System.Drawing.Point(234, 3)
        Me.txtPuntosPorcentaje.Name = "txtPuntosPorcentaje"
        Me.txtPuntosPorcentaje.Size = New System.Drawing.Size(60, 21)
        Me.txtPuntosPorcentaje.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(300, 6)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(60, 20)
        Me.Label37.Text = "puntos"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(0, 32)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(80, 20)
        Me.Label42.Text = "Máximo:"
        '
        'txtMaximoPorcentaje
        '
        Me.txtMaximoPorcentaje.Location = New System.Drawing.Point(84, 29)
        Me.txtMaximoPorcentaje.Name = "txtMaximoPorcentaje"
        Me.txtMaximoPorcentaje.Size = New System.Drawing.Size(50, 21)
        Me.txtMaximoPorcentaje.TabIndex = 6
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(140, 32)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 20)
        Me.Label43.Text = "%"
        '
        'rbCantidad
        '
        Me.rbCantidad.Location = New System.Drawing.Point(10, 98)
        Me.rbCantidad.Name = "rbCantidad"
        Me.rbCantidad.Size = New System.Drawing.Size(300, 20)
        Me.rbCantidad.TabIndex = 2
        Me.rbCantidad.Text = "Descuento en importe"
        '
        'pCantidad
        '
        Me.pCantidad.Controls.Add(Me.Label38)
        Me.pCantidad.Controls.Add(Me.txtDescontarCantidad)
        Me.pCantidad.Controls.Add(Me.Label39)
        Me.pCantidad.Controls.Add(Me.txtPuntosCantidad)
        Me.pCantidad.Controls.Add(Me.Label40)
        Me.pCantidad.Controls.Add(Me.Label44)
        Me.pCantidad.Controls.Add(Me.txtMaximoCantidad)
        Me.pCantidad.Controls.Add(Me.Label45)
        Me.pCantidad.Location = New System.Drawing.Point(26, 120)
        Me.pCantidad.Name = "pCantidad"
        Me.pCantidad.Size = New System.Drawing.Size(570, 52)
        Me.pCantidad.TabIndex = 3
        Me.pCantidad.Enabled = False
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(0, 6)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 20)
        Me.Label38.Text = "Descontar"
        '
        'txtDescontarCantidad
        '
        Me.txtDescontarCantidad.Location = New System.Drawing.Point(84, 3)
        Me.txtDescontarCantidad.Name = "txtDescontarCantidad"
        Me.txtDescontarCantidad.Size = New System.Drawing.Size(50, 21)
        Me.txtDescontarCantidad.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(140, 6)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 20)
        Me.Label39.Text = "€ por cada"
        '
        'txtPuntosCantidad
        '
        Me.txtPuntosCantidad.Location = New System.Drawing.Point(234, 3)
        Me.txtPuntosCantidad.Name = "txtPuntosCantidad"
        Me.txtPuntosCantidad.Size = New System.Drawing.Size(60, 21)
        Me.txtPuntosCantidad.TabIndex = 3
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(300, 6)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(60, 20)
        Me.Label40.Text = "puntos"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(0, 32)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 20)
        Me.Label44.Text = "Máximo:"
        '
        'txtMaximoCantidad
        '
        Me.txtMaximoCantidad.Location = New System.Drawing.Point(84, 29)
        Me.txtMaximoCantidad.Name = "txtMaximoCantidad"
        Me.txtMaximoCantidad.Size = New System.Drawing.Size(50, 21)
        Me.txtMaximoCantidad.TabIndex = 6
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(140, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 20)
        Me.Label45.Text = "€"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label41)
        Me.GroupBox17.Controls.Add(Me.txtImporteMinimo)
        Me.GroupBox17.Controls.Add(Me.ckCaducidad)
        Me.GroupBox17.Controls.Add(Me.txtMesesCaducidad)
        Me.GroupBox17.Controls.Add(Me.Label46)
        Me.GroupBox17.Location = New System.Drawing.Point(0, 248)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(604, 80)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Condiciones"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(10, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(200, 20)
        Me.Label41.Text = "Importe mínimo del ticket:"
        '
        'txtImporteMinimo
        '
        Me.txtImporteMinimo.Location = New System.Drawing.Point(214, 22)
        Me.txtImporteMinimo.Name = "txtImporteMinimo"
        Me.txtImporteMinimo.Size = New System.Drawing.Size(70, 21)
        Me.txtImporteMinimo.TabIndex = 1
        '
        'ckCaducidad
        '
        Me.ckCaducidad.Location = New System.Drawing.Point(10, 50)
        Me.ckCaducidad.Name = "ckCaducidad"
        Me.ckCaducidad.Size = New System.Drawing.Size(200, 20)
        Me.ckCaducidad.TabIndex = 2
        Me.ckCaducidad.Text = "Los puntos caducan a los"
        '
        'txtMesesCaducidad
        '
        Me.txtMesesCaducidad.Location = New System.Drawing.Point(214, 48)
        Me.txtMesesCaducidad.Name = "txtMesesCaducidad"
        Me.txtMesesCaducidad.Size = New System.Drawing.Size(50, 21)
        Me.txtMesesCaducidad.TabIndex = 3
        Me.txtMesesCaducidad.Enabled = False
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(270, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(60, 20)
        Me.Label46.Text = "meses"
        '
        'tpDisenoMesas
        '
        Me.tpDisenoMesas.Controls.Add(Me.ckMostrarMesasGraficas)
        Me.tpDisenoMesas.Location = New System.Drawing.Point(4, 22)
        Me.tpDisenoMesas.Name = "tpDisenoMesas"
        Me.tpDisenoMesas.Size = New System.Drawing.Size(640, 444)
        Me.tpDisenoMesas.TabIndex = 10
        Me.tpDisenoMesas.UseVisualStyleBackColor = True
        Me.tpDisenoMesas.Text = "Mesas"
        '
        'ckMostrarMesasGraficas
        '
        Me.ckMostrarMesasGraficas.Location = New System.Drawing.Point(8, 10)
        Me.ckMostrarMesasGraficas.Name = "ckMostrarMesasGraficas"
        Me.ckMostrarMesasGraficas.Size = New System.Drawing.Size(400, 20)
        Me.ckMostrarMesasGraficas.TabIndex = 0
        Me.ckMostrarMesasGraficas.Text = "Mostrar las mesas en modo gráfico"
        '
        'tpFichador
        '
        Me.tpFichador.Controls.Add(Me.gbFichador)
        Me.tpFichador.Location = New System.Drawing.Point(4, 22)
        Me.tpFichador.Name = "tpFichador"
        Me.tpFichador.Size = New System.Drawing.Size(640, 444)
        Me.tpFichador.TabIndex = 11
        Me.tpFichador.UseVisualStyleBackColor = True
        Me.tpFichador.Text = "Fichador"
        '
        'gbFichador
        '
        Me.gbFichador.Controls.Add(Me.ckFicharJornada)
        Me.gbFichador.Controls.Add(Me.ckFicharCambio)
        Me.gbFichador.Controls.Add(Me.PanelBloqueoFichador)
        Me.gbFichador.Location = New System.Drawing.Point(8, 6)
        Me.gbFichador.Name = "gbFichador"
        Me.gbFichador.Size = New System.Drawing.Size(620, 112)
        Me.gbFichador.TabIndex = 0
        Me.gbFichador.TabStop = False
        Me.gbFichador.Text = "Fichador"
        '
        'ckFicharJornada
        '
        Me.ckFicharJornada.Location = New System.Drawing.Point(12, 22)
        Me.ckFicharJornada.Name = "ckFicharJornada"
        Me.ckFicharJornada.Size = New System.Drawing.Size(590, 20)
        Me.ckFicharJornada.TabIndex = 0
        Me.ckFicharJornada.Text = "Fichar al empezar y al terminar la jornada"
        '
        'ckFicharCambio
        '
        Me.ckFicharCambio.Location = New System.Drawing.Point(12, 46)
        Me.ckFicharCambio.Name = "ckFicharCambio"
        Me.ckFicharCambio.Size = New System.Drawing.Size(590, 20)
        Me.ckFicharCambio.TabIndex = 1
        Me.ckFicharCambio.Text = "Fichar al cambiar de usuario"
        '
        'PanelBloqueoFichador
        '
        Me.PanelBloqueoFichador.Controls.Add(Me.Label24)
        Me.PanelBloqueoFichador.Controls.Add(Me.txtBloqFichador)
        Me.PanelBloqueoFichador.Controls.Add(Me.Label25)
        Me.PanelBloqueoFichador.Location = New System.Drawing.Point(12, 72)
        Me.PanelBloqueoFichador.Name = "PanelBloqueoFichador"
        Me.PanelBloqueoFichador.Size = New System.Drawing.Size(596, 30)
        Me.PanelBloqueoFichador.TabIndex = 2
        Me.PanelBloqueoFichador.Enabled = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(0, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(160, 20)
        Me.Label24.Text = "Bloquear el TPV tras"
        '
        'txtBloqFichador
        '
        Me.txtBloqFichador.Location = New System.Drawing.Point(164, 3)
        Me.txtBloqFichador.Name = "txtBloqFichador"
        Me.txtBloqFichador.Size = New System.Drawing.Size(50, 21)
        Me.txtBloqFichador.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(220, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(220, 20)
        Me.Label25.Text = "segundos de inactividad"
        '
        'tpPDA
        '
        Me.tpPDA.Controls.Add(Me.ckUsarPDA)
        Me.tpPDA.Controls.Add(Me.lblPuertoPDA)
        Me.tpPDA.Controls.Add(Me.cmbPuertoPDA)
        Me.tpPDA.Location = New System.Drawing.Point(4, 22)
        Me.tpPDA.Name = "tpPDA"
        Me.tpPDA.Size = New System.Drawing.Size(640, 444)
        Me.tpPDA.TabIndex = 12
        Me.tpPDA.UseVisualStyleBackColor = True
        Me.tpPDA.Text = "PDA"
        '
        'ckUsarPDA
        '
        Me.ckUsarPDA.Location = New System.Drawing.Point(8, 10)
        Me.ckUsarPDA.Name = "ckUsarPDA"
        Me.ckUsarPDA.Size = New System.Drawing.Size(300, 20)
        Me.ckUsarPDA.TabIndex = 0
        Me.ckUsarPDA.Text = "Usar lector PDA"
        '
        'lblPuertoPDA
        '
        Me.lblPuertoPDA.Location = New System.Drawing.Point(8, 40)
        Me.lblPuertoPDA.Name = "lblPuertoPDA"
        Me.lblPuertoPDA.Size = New System.Drawing.Size(60, 20)
        Me.lblPuertoPDA.Text = "Puerto:"
        Me.lblPuertoPDA.Enabled = False
        '
        'cmbPuertoPDA
        '
        Me.cmbPuertoPDA.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9"})
        Me.cmbPuertoPDA.Location = New System.Drawing.Point(72, 37)
        Me.cmbPuertoPDA.Name = "cmbPuertoPDA"
        Me.cmbPuertoPDA.Size = New System.Drawing.Size(90, 21)
        Me.cmbPuertoPDA.TabIndex = 2
        Me.cmbPuertoPDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPuertoPDA.Enabled = False
        '
        'tbTActuTerminal
        '
        Me.tbTActuTerminal.Controls.Add(Me.GroupBox10)
        Me.tbTActuTerminal.Controls.Add(Me.gbMySQL)
        Me.tbTActuTerminal.Location = New System.Drawing.Point(4, 22)
        Me.tbTActuTerminal.Name = "tbTActuTerminal"
        Me.tbTActuTerminal.Size = New System.Drawing.Size(640, 444)
        Me.tbTActuTerminal.TabIndex = 13
        Me.tbTActuTerminal.UseVisualStyleBackColor = True
        Me.tbTActuTerminal.Text = "Terminales"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.opInternet)
        Me.GroupBox10.Controls.Add(Me.opFicheros)
        Me.GroupBox10.Controls.Add(Me.opRemoto)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(620, 100)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Actualizar los Terminales por"
        '
        'opInternet
        '
        Me.opInternet.Location = New System.Drawing.Point(12, 22)
        Me.opInternet.Name = "opInternet"
        Me.opInternet.Size = New System.Drawing.Size(590, 20)
        Me.opInternet.TabIndex = 0
        Me.opInternet.Text = "Internet"
        Me.opInternet.Checked = True
        '
        'opFicheros
        '
        Me.opFicheros.Location = New System.Drawing.Point(12, 46)
        Me.opFicheros.Name = "opFicheros"
        Me.opFicheros.Size = New System.Drawing.Size(590, 20)
        Me.opFicheros.TabIndex = 1
        Me.opFicheros.Text = "Ficheros"
        '
        'opRemoto
        '
        Me.opRemoto.Location = New System.Drawing.Point(12, 70)
        Me.opRemoto.Name = "opRemoto"
        Me.opRemoto.Size = New System.Drawing.Size(590, 20)
        Me.opRemoto.TabIndex = 2
        Me.opRemoto.Text = "Servidor remoto"
        '
        'gbMySQL
        '
        Me.gbMySQL.Controls.Add(Me.Label49)
        Me.gbMySQL.Controls.Add(Me.txtServidor)
        Me.gbMySQL.Controls.Add(Me.Label47)
        Me.gbMySQL.Controls.Add(Me.txtBaseDatos)
        Me.gbMySQL.Controls.Add(Me.Label50)
        Me.gbMySQL.Controls.Add(Me.txtUsuario)
        Me.gbMySQL.Controls.Add(Me.Label48)
        Me.gbMySQL.Controls.Add(Me.txtPass)
        Me.gbMySQL.Controls.Add(Me.ckDescargarManualmente)
        Me.gbMySQL.Location = New System.Drawing.Point(8, 112)
        Me.gbMySQL.Name = "gbMySQL"
        Me.gbMySQL.Size = New System.Drawing.Size(620, 158)
        Me.gbMySQL.TabIndex = 1
        Me.gbMySQL.TabStop = False
        Me.gbMySQL.Text = "Servidor Remoto"
        Me.gbMySQL.Visible = False
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(10, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 20)
        Me.Label49.Text = "Servidor:"
        '
        'txtServidor
        '
        Me.txtServidor.Location = New System.Drawing.Point(134, 22)
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Size = New System.Drawing.Size(260, 21)
        Me.txtServidor.TabIndex = 1
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(10, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120, 20)
        Me.Label47.Text = "Base de datos:"
        '
        'txtBaseDatos
        '
        Me.txtBaseDatos.Location = New System.Drawing.Point(134, 48)
        Me.txtBaseDatos.Name = "txtBaseDatos"
        Me.txtBaseDatos.Size = New System.Drawing.Size(260, 21)
        Me.txtBaseDatos.TabIndex = 3
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(10, 76)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120, 20)
        Me.Label50.Text = "Usuario:"
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(134, 74)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(260, 21)
        Me.txtUsuario.TabIndex = 5
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(10, 102)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(120, 20)
        Me.Label48.Text = "Contraseña:"
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(134, 100)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(260, 21)
        Me.txtPass.TabIndex = 7
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'ckDescargarManualmente
        '
        Me.ckDescargarManualmente.Location = New System.Drawing.Point(10, 128)
        Me.ckDescargarManualmente.Name = "ckDescargarManualmente"
        Me.ckDescargarManualmente.Size = New System.Drawing.Size(590, 20)
        Me.ckDescargarManualmente.TabIndex = 8
        Me.ckDescargarManualmente.Text = "Descargar los datos manualmente"
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(464, 484)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(562, 484)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        '
        'Imagenes
        '
        Me.Imagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.Imagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'AbrirImagen
        '
        Me.AbrirImagen.Filter = "Imágenes|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
        Me.AbrirImagen.Title = "Seleccionar imagen"
        '
        'frmConfiguracion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(660, 520)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración General del TPV"
        Me.TabControl1.ResumeLayout(False)
        Me.tbTicket.ResumeLayout(False)
        Me.tbTicket.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbImagenTicket.ResumeLayout(False)
        Me.tbImagenTicket.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tbVisor.ResumeLayout(False)
        Me.tbVisor.PerformLayout()
        Me.tpCierre.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.PanelSalidaCierre.ResumeLayout(False)
        Me.PanelSalidaCierre.PerformLayout()
        Me.tbAlmacen.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.PanelBeneficio.ResumeLayout(False)
        Me.PanelBeneficio.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.tbCodPropio.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbPropio.ResumeLayout(False)
        Me.gbPropio.PerformLayout()
        Me.tbFacturacion.ResumeLayout(False)
        Me.tbFacturacion.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.tbContabilidad.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gbSubTickets.ResumeLayout(False)
        Me.gbSubTickets.PerformLayout()
        Me.gbCierres.ResumeLayout(False)
        Me.gbCierres.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.tbRedondeos.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tpProgPuntos.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.pPuntos.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.pPorcentaje.ResumeLayout(False)
        Me.pPorcentaje.PerformLayout()
        Me.pCantidad.ResumeLayout(False)
        Me.pCantidad.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.tpDisenoMesas.ResumeLayout(False)
        Me.tpDisenoMesas.PerformLayout()
        Me.tpFichador.ResumeLayout(False)
        Me.gbFichador.ResumeLayout(False)
        Me.gbFichador.PerformLayout()
        Me.PanelBloqueoFichador.ResumeLayout(False)
        Me.PanelBloqueoFichador.PerformLayout()
        Me.tpPDA.ResumeLayout(False)
        Me.tpPDA.PerformLayout()
        Me.tbTActuTerminal.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.gbMySQL.ResumeLayout(False)
        Me.gbMySQL.PerformLayout()
        CType(Me.Imagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents txtPuntos1 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents pPorcentaje As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtMaximoPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDescontarPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtPuntosPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents pCantidad As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtMaximoCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtDescontarCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtPuntosCantidad As System.Windows.Forms.TextBox
    Friend WithEvents rbCantidad As System.Windows.Forms.RadioButton
    Friend WithEvents rbPorcentaje As System.Windows.Forms.RadioButton
    Friend WithEvents tpDisenoMesas As System.Windows.Forms.TabPage
    Friend WithEvents ckMostrarMesasGraficas As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents ckCascada As System.Windows.Forms.CheckBox
    Friend WithEvents gbMySQL As System.Windows.Forms.GroupBox
    Friend WithEvents txtBaseDatos As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents opRemoto As System.Windows.Forms.RadioButton
    Friend WithEvents ckDescargarManualmente As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrecioAutomatico As System.Windows.Forms.CheckBox
End Class
