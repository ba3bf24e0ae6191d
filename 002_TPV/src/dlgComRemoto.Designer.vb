Imports System.Data.SqlClient


Partial Public Class dlgComRemoto
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'required by the Windows Form Designer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgComRemoto))
        Me.BarraTipo = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnEstado = New System.Windows.Forms.ToolBarButton
        Me.btnLeer = New System.Windows.Forms.ToolBarButton
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.gbTerminal = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbBaseDatos = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.lblEstado = New System.Windows.Forms.Label
        Me.gbLectura = New System.Windows.Forms.GroupBox
        Me.ckFacturas = New System.Windows.Forms.CheckBox
        Me.ckTickets = New System.Windows.Forms.CheckBox
        Me.ckStock = New System.Windows.Forms.CheckBox
        Me.ckLeerArticulos = New System.Windows.Forms.CheckBox
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.lblProgreso = New System.Windows.Forms.Label
        Me.Progreso = New System.Windows.Forms.ProgressBar
        Me.gbActualizacion = New System.Windows.Forms.GroupBox
        Me.PanelArticulos = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbFamilias = New System.Windows.Forms.ComboBox
        Me.cbMarcas = New System.Windows.Forms.ComboBox
        Me.ckImagenes = New System.Windows.Forms.CheckBox
        Me.ckProveedores = New System.Windows.Forms.CheckBox
        Me.ckArticulos = New System.Windows.Forms.CheckBox
        Me.ckClientes = New System.Windows.Forms.CheckBox
        Me.gbTerminal.SuspendLayout()
        Me.gbLectura.SuspendLayout()
        Me.gbActualizacion.SuspendLayout()
        Me.PanelArticulos.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarraTipo
        '
        Me.BarraTipo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.btnCerrar, Me.ToolBarButton1, Me.btnEstado, Me.btnLeer})
        Me.BarraTipo.ButtonSize = New System.Drawing.Size(24, 24)
        Me.BarraTipo.DropDownArrows = True
        Me.BarraTipo.ImageList = Me.Imagenes
        Me.BarraTipo.Location = New System.Drawing.Point(0, 0)
        Me.BarraTipo.Name = "BarraTipo"
        Me.BarraTipo.ShowToolTips = True
        Me.BarraTipo.Size = New System.Drawing.Size(789, 28)
        Me.BarraTipo.TabIndex = 107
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
        Me.btnCerrar.ToolTipText = "Cierra la ventana de Terminales (ESC)"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnEstado
        '
        Me.btnEstado.ImageIndex = 21
        Me.btnEstado.Name = "btnEstado"
        Me.btnEstado.ToolTipText = "Comprobar Estado (F2)"
        '
        'btnLeer
        '
        Me.btnLeer.ImageIndex = 18
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.ToolTipText = "Realizar Operaciones Seleccionadas en el Terminal (F3)"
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
        Me.Imagenes.Images.SetKeyName(19, "")
        Me.Imagenes.Images.SetKeyName(20, "")
        Me.Imagenes.Images.SetKeyName(21, "")
        '
        'gbTerminal
        '
        Me.gbTerminal.Controls.Add(Me.Label7)
        Me.gbTerminal.Controls.Add(Me.lbBaseDatos)
        Me.gbTerminal.Controls.Add(Me.Label2)
        Me.gbTerminal.Controls.Add(Me.Label1)
        Me.gbTerminal.Controls.Add(Me.lblIP)
        Me.gbTerminal.Controls.Add(Me.lblEstado)
        Me.gbTerminal.Location = New System.Drawing.Point(6, 33)
        Me.gbTerminal.Name = "gbTerminal"
        Me.gbTerminal.Size = New System.Drawing.Size(777, 63)
        Me.gbTerminal.TabIndex = 108
        Me.gbTerminal.TabStop = False
        Me.gbTerminal.Text = "Terminal Remoto"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(450, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 15)
        Me.Label7.TabIndex = 136
        Me.Label7.Text = "Base de Datos"
        '
        'lbBaseDatos
        '
        Me.lbBaseDatos.BackColor = System.Drawing.Color.Aquamarine
        Me.lbBaseDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbBaseDatos.Location = New System.Drawing.Point(450, 32)
        Me.lbBaseDatos.Name = "lbBaseDatos"
        Me.lbBaseDatos.Size = New System.Drawing.Size(180, 21)
        Me.lbBaseDatos.TabIndex = 135
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(264, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Direccion IP"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Estado"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.Aquamarine
        Me.lblIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIP.Location = New System.Drawing.Point(264, 32)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(180, 21)
        Me.lblIP.TabIndex = 1
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.Color.Blue
        Me.lblEstado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstado.Location = New System.Drawing.Point(81, 32)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(171, 21)
        Me.lblEstado.TabIndex = 134
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEstado.Visible = False
        '
        'gbLectura
        '
        Me.gbLectura.Controls.Add(Me.ckFacturas)
        Me.gbLectura.Controls.Add(Me.ckTickets)
        Me.gbLectura.Controls.Add(Me.ckStock)
        Me.gbLectura.Location = New System.Drawing.Point(6, 99)
        Me.gbLectura.Name = "gbLectura"
        Me.gbLectura.Size = New System.Drawing.Size(777, 54)
        Me.gbLectura.TabIndex = 109
        Me.gbLectura.TabStop = False
        Me.gbLectura.Text = "Operaciones de Lectura del Terminal"
        '
        'ckFacturas
        '
        Me.ckFacturas.Location = New System.Drawing.Point(183, 20)
        Me.ckFacturas.Name = "ckFacturas"
        Me.ckFacturas.Size = New System.Drawing.Size(105, 18)
        Me.ckFacturas.TabIndex = 2
        Me.ckFacturas.Text = "Leer Facturas"
        '
        'ckTickets
        '
        Me.ckTickets.Location = New System.Drawing.Point(12, 20)
        Me.ckTickets.Name = "ckTickets"
        Me.ckTickets.Size = New System.Drawing.Size(105, 18)
        Me.ckTickets.TabIndex = 0
        Me.ckTickets.Text = "Leer Tickets"
        '
        'ckStock
        '
        Me.ckStock.AutoSize = True
        Me.ckStock.Location = New System.Drawing.Point(650, 21)
        Me.ckStock.Name = "ckStock"
        Me.ckStock.Size = New System.Drawing.Size(118, 17)
        Me.ckStock.TabIndex = 7
        Me.ckStock.Text = "Actualizar Stock"
        '
        'ckLeerArticulos
        '
        Me.ckLeerArticulos.AutoSize = True
        Me.ckLeerArticulos.Location = New System.Drawing.Point(654, 80)
        Me.ckLeerArticulos.Name = "ckLeerArticulos"
        Me.ckLeerArticulos.Size = New System.Drawing.Size(104, 17)
        Me.ckLeerArticulos.TabIndex = 12
        Me.ckLeerArticulos.Text = "Leer Articulos"
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(6, 319)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(777, 159)
        Me.txtLog.TabIndex = 136
        '
        'lblProgreso
        '
        Me.lblProgreso.Location = New System.Drawing.Point(6, 277)
        Me.lblProgreso.Name = "lblProgreso"
        Me.lblProgreso.Size = New System.Drawing.Size(768, 15)
        Me.lblProgreso.TabIndex = 135
        Me.lblProgreso.Text = "Progreso de la lectura:"
        '
        'Progreso
        '
        Me.Progreso.Location = New System.Drawing.Point(6, 292)
        Me.Progreso.Name = "Progreso"
        Me.Progreso.Size = New System.Drawing.Size(774, 21)
        Me.Progreso.Step = 0
        Me.Progreso.TabIndex = 134
        '
        'gbActualizacion
        '
        Me.gbActualizacion.Controls.Add(Me.ckLeerArticulos)
        Me.gbActualizacion.Controls.Add(Me.PanelArticulos)
        Me.gbActualizacion.Controls.Add(Me.ckProveedores)
        Me.gbActualizacion.Controls.Add(Me.ckArticulos)
        Me.gbActualizacion.Controls.Add(Me.ckClientes)
        Me.gbActualizacion.Location = New System.Drawing.Point(6, 156)
        Me.gbActualizacion.Name = "gbActualizacion"
        Me.gbActualizacion.Size = New System.Drawing.Size(777, 103)
        Me.gbActualizacion.TabIndex = 137
        Me.gbActualizacion.TabStop = False
        Me.gbActualizacion.Text = "Operaciones de Actualización del Terminal"
        '
        'PanelArticulos
        '
        Me.PanelArticulos.Controls.Add(Me.Label4)
        Me.PanelArticulos.Controls.Add(Me.Label3)
        Me.PanelArticulos.Controls.Add(Me.cbFamilias)
        Me.PanelArticulos.Controls.Add(Me.cbMarcas)
        Me.PanelArticulos.Controls.Add(Me.ckImagenes)
        Me.PanelArticulos.Location = New System.Drawing.Point(147, 18)
        Me.PanelArticulos.Name = "PanelArticulos"
        Me.PanelArticulos.Size = New System.Drawing.Size(627, 42)
        Me.PanelArticulos.TabIndex = 11
        Me.PanelArticulos.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(267, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Marcas:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Familias:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbFamilias
        '
        Me.cbFamilias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFamilias.Location = New System.Drawing.Point(66, 3)
        Me.cbFamilias.Name = "cbFamilias"
        Me.cbFamilias.Size = New System.Drawing.Size(195, 21)
        Me.cbFamilias.TabIndex = 3
        '
        'cbMarcas
        '
        Me.cbMarcas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMarcas.Location = New System.Drawing.Point(324, 3)
        Me.cbMarcas.Name = "cbMarcas"
        Me.cbMarcas.Size = New System.Drawing.Size(177, 21)
        Me.cbMarcas.TabIndex = 4
        '
        'ckImagenes
        '
        Me.ckImagenes.Location = New System.Drawing.Point(507, 6)
        Me.ckImagenes.Name = "ckImagenes"
        Me.ckImagenes.Size = New System.Drawing.Size(120, 18)
        Me.ckImagenes.TabIndex = 12
        Me.ckImagenes.Text = "Actu. Imagenes"
        '
        'ckProveedores
        '
        Me.ckProveedores.AutoSize = True
        Me.ckProveedores.Location = New System.Drawing.Point(12, 75)
        Me.ckProveedores.Name = "ckProveedores"
        Me.ckProveedores.Size = New System.Drawing.Size(158, 17)
        Me.ckProveedores.TabIndex = 10
        Me.ckProveedores.Text = "Actualizar Proveedores"
        Me.ckProveedores.Visible = False
        '
        'ckArticulos
        '
        Me.ckArticulos.AutoSize = True
        Me.ckArticulos.Location = New System.Drawing.Point(12, 23)
        Me.ckArticulos.Name = "ckArticulos"
        Me.ckArticulos.Size = New System.Drawing.Size(115, 17)
        Me.ckArticulos.TabIndex = 9
        Me.ckArticulos.Text = "Enviar Articulos"
        '
        'ckClientes
        '
        Me.ckClientes.AutoSize = True
        Me.ckClientes.Location = New System.Drawing.Point(213, 75)
        Me.ckClientes.Name = "ckClientes"
        Me.ckClientes.Size = New System.Drawing.Size(132, 17)
        Me.ckClientes.TabIndex = 8
        Me.ckClientes.Text = "Actualizar Clientes"
        Me.ckClientes.Visible = False
        '
        'dlgComRemoto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(789, 490)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbTerminal)
        Me.Controls.Add(Me.BarraTipo)
        Me.Controls.Add(Me.gbActualizacion)
        Me.Controls.Add(Me.gbLectura)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblProgreso)
        Me.Controls.Add(Me.Progreso)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgComRemoto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lectura y Actualización de Datos en Servidor Remoto"
        Me.gbTerminal.ResumeLayout(False)
        Me.gbTerminal.PerformLayout()
        Me.gbLectura.ResumeLayout(False)
        Me.gbLectura.PerformLayout()
        Me.gbActualizacion.ResumeLayout(False)
        Me.gbActualizacion.PerformLayout()
        Me.PanelArticulos.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

    Private Sub dlgComTerminales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaRemoto()
        GeneraFamilias()
        GeneraMarcas()
    End Sub

    Private Sub RellenaRemoto()
        Dim dstConsulta As New DataSet
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", dstConsulta)
        ' With no Configuracion row, the labels and credentials stay empty.
        If dstConsulta.Tables(0).Rows.Count > 0 Then
            lblIP.Text = ExtraeCampo(dstConsulta.Tables(0).Rows(0).Item("Servidor"), "", "dd/MM/yy")
            lbBaseDatos.Text = ExtraeCampo(dstConsulta.Tables(0).Rows(0).Item("BaseDatos"), "", "dd/MM/yy")
            UsuarioRemoto = ExtraeCampo(dstConsulta.Tables(0).Rows(0).Item("Usuario"), "", "dd/MM/yy")
            PasswordRemoto = ExtraeCampo(dstConsulta.Tables(0).Rows(0).Item("pass"), "", "dd/MM/yy")
        End If

    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' The index counts the separator buttons too: 1 is btnCerrar, 3 is btnEstado and 4 is
        ' btnLeer. Reordering or adding toolbar buttons shifts these cases.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Comprobar()
            Case 4
                Leer()
        End Select

    End Sub

    Private Sub Bloquear()
        btnEstado.Enabled = False
        btnLeer.Enabled = False
        lblEstado.Visible = False
    End Sub

    Private Sub DesBloquear()
        btnEstado.Enabled = True
        btnLeer.Enabled = True
        lblEstado.Visible = False
    End Sub

    Private Sub Comprobar()
        If Len(lblIP.Text) < 7 Then
            Exit Sub
        End If

        ' The 5-second timeout bounds how long the dialog freezes, because the query runs
        ' synchronously on the UI thread.
        Dim conexDestino As New SqlConnection("workstation id=" & lblIP.Text & ";data source=" & lblIP.Text & ";packet size=4096;user id=" & UsuarioRemoto & ";pwd=" & PasswordRemoto & ";initial catalog=" & lbBaseDatos.Text & ";" _
            & "Connect Timeout=5;")
        Try
            Dim dsConsulta As DataSet
            Dim cDestino As SqlDataAdapter

            txtLog.Text = ""
            lblEstado.Visible = True
            lblEstado.BackColor = Color.FromArgb(&HFFD3D3D3)
            lblEstado.Text = "CONECTANDO"
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Iniciado intento de conexión al terminal con Direccion IP " & lblIP.Text & vbCrLf
            ' Lets the grey "CONECTANDO" state paint before the blocking Fill call.
            Application.DoEvents()
            dsConsulta = New DataSet
            cDestino = New SqlDataAdapter("SELECT * FROM Terminal", conexDestino)
            ' Fill opens the closed connection itself and closes it again afterwards.
            cDestino.Fill(dsConsulta)
            ' If Terminal has no rows, the label stays grey at "CONECTANDO" and no success line is
            ' logged.
            If dsConsulta.Tables(0).Rows.Count > 0 Then
                lblEstado.Text = "CONECTADO"
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Conexión correcta al terminal con Direccion IP " & lblIP.Text & vbCrLf
                lblEstado.BackColor = Color.FromArgb(&HFF27D26F)
            End If

        Catch ex As Exception
            lblEstado.Text = "ERROR"
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Conexión Fallida al terminal con Direccion IP " & lblIP.Text & vbCrLf
            lblEstado.BackColor = Color.FromArgb(&HFFEFF050)

        End Try
    End Sub

    ''' <summary>
    ''' Disables every group and the toolbar so that the DoEvents calls during the work cannot start
    ''' a second run.
    ''' </summary>
    Private Sub Leer()
        gbTerminal.Enabled = False
        gbLectura.Enabled = False
        gbActualizacion.Enabled = False
        BarraTipo.Enabled = False
        Application.DoEvents()


        ' Reads from the terminal always run before any updates are sent to it.
        If ckFacturas.Checked Or ckLeerArticulos.Checked Or ckTickets.Checked Then
            LeerTerminal()
        End If

        If ckArticulos.Checked Or ckClientes.Checked Or ckProveedores.Checked Or ckStock.Checked Then
            ' LeerTerminal leaves its own maximum on the bar; Actualizar counts up to 100.
            Progreso.Maximum = 100
            Actualizar()
            ' Only the update branch resets the progress bar.
            Progreso.Value = 0
            lblProgreso.Text = "Actualización Finalizada"
        End If


        gbTerminal.Enabled = True
        gbLectura.Enabled = True
        gbActualizacion.Enabled = True
        BarraTipo.Enabled = True
    End Sub

End Class
