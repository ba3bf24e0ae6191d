Option Strict Off
Option Explicit On

Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

#Region " Windows Forms Designer Generated Variables "

#End Region

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgComTerminales))
        Me.BarraTipo = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.btnCerrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnEstado = New System.Windows.Forms.ToolBarButton
        Me.btnLeer = New System.Windows.Forms.ToolBarButton
        Me.Imagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.gbTerminal = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.cmbTerminales = New System.Windows.Forms.ComboBox
        Me.lblEstado = New System.Windows.Forms.Label
        Me.gbLectura = New System.Windows.Forms.GroupBox
        Me.ckFacturas = New System.Windows.Forms.CheckBox
        Me.ckTickets = New System.Windows.Forms.CheckBox
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.lblProgreso = New System.Windows.Forms.Label
        Me.Progreso = New System.Windows.Forms.ProgressBar
        Me.gbActualizacion = New System.Windows.Forms.GroupBox
        Me.PanelArticulos = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbFamilias = New System.Windows.Forms.ComboBox
        Me.cbMarcas = New System.Windows.Forms.ComboBox
        Me.ckProveedores = New System.Windows.Forms.CheckBox
        Me.ckArticulos = New System.Windows.Forms.CheckBox
        Me.ckClientes = New System.Windows.Forms.CheckBox
        Me.ckStock = New System.Windows.Forms.CheckBox
        Me.ckImagenes = New System.Windows.Forms.CheckBox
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
        Me.BarraTipo.Size = New System.Drawing.Size(719, 28)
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
        Me.gbTerminal.Controls.Add(Me.Label2)
        Me.gbTerminal.Controls.Add(Me.Label1)
        Me.gbTerminal.Controls.Add(Me.lblIP)
        Me.gbTerminal.Controls.Add(Me.cmbTerminales)
        Me.gbTerminal.Controls.Add(Me.lblEstado)
        Me.gbTerminal.Location = New System.Drawing.Point(6, 33)
        Me.gbTerminal.Name = "gbTerminal"
        Me.gbTerminal.Size = New System.Drawing.Size(706, 63)
        Me.gbTerminal.TabIndex = 108
        Me.gbTerminal.TabStop = False
        Me.gbTerminal.Text = "Terminal Seleccionado"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(387, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Direccion IP\Instancia"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Terminal"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.Aquamarine
        Me.lblIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIP.Location = New System.Drawing.Point(387, 36)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(313, 21)
        Me.lblIP.TabIndex = 1
        '
        'cmbTerminales
        '
        Me.cmbTerminales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminales.Location = New System.Drawing.Point(9, 36)
        Me.cmbTerminales.Name = "cmbTerminales"
        Me.cmbTerminales.Size = New System.Drawing.Size(375, 21)
        Me.cmbTerminales.TabIndex = 0
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.Color.Blue
        Me.lblEstado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstado.Location = New System.Drawing.Point(81, 17)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(171, 16)
        Me.lblEstado.TabIndex = 134
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEstado.Visible = False
        '
        'gbLectura
        '
        Me.gbLectura.Controls.Add(Me.ckFacturas)
        Me.gbLectura.Controls.Add(Me.ckTickets)
        Me.gbLectura.Location = New System.Drawing.Point(6, 99)
        Me.gbLectura.Name = "gbLectura"
        Me.gbLectura.Size = New System.Drawing.Size(706, 54)
        Me.gbLectura.TabIndex = 109
        Me.gbLectura.TabStop = False
        Me.gbLectura.Text = "Operaciones de Lectura del Terminal"
        '
        'ckFacturas
        '
        Me.ckFacturas.AutoSize = True
        Me.ckFacturas.Location = New System.Drawing.Point(264, 24)
        Me.ckFacturas.Name = "ckFacturas"
        Me.ckFacturas.Size = New System.Drawing.Size(103, 17)
        Me.ckFacturas.TabIndex = 2
        Me.ckFacturas.Text = "Leer Facturas"
        '
        'ckTickets
        '
        Me.ckTickets.AutoSize = True
        Me.ckTickets.Location = New System.Drawing.Point(12, 24)
        Me.ckTickets.Name = "ckTickets"
        Me.ckTickets.Size = New System.Drawing.Size(181, 17)
        Me.ckTickets.TabIndex = 0
        Me.ckTickets.Text = "Leer Tickets y Movimientos"
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(6, 335)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(706, 159)
        Me.txtLog.TabIndex = 136
        '
        'lblProgreso
        '
        Me.lblProgreso.Location = New System.Drawing.Point(6, 293)
        Me.lblProgreso.Name = "lblProgreso"
        Me.lblProgreso.Size = New System.Drawing.Size(639, 15)
        Me.lblProgreso.TabIndex = 135
        Me.lblProgreso.Text = "Progreso de la lectura:"
        '
        'Progreso
        '
        Me.Progreso.Location = New System.Drawing.Point(6, 308)
        Me.Progreso.Name = "Progreso"
        Me.Progreso.Size = New System.Drawing.Size(706, 21)
        Me.Progreso.Step = 0
        Me.Progreso.TabIndex = 134
        '
        'gbActualizacion
        '
        Me.gbActualizacion.Controls.Add(Me.PanelArticulos)
        Me.gbActualizacion.Controls.Add(Me.ckProveedores)
        Me.gbActualizacion.Controls.Add(Me.ckArticulos)
        Me.gbActualizacion.Controls.Add(Me.ckClientes)
        Me.gbActualizacion.Controls.Add(Me.ckStock)
        Me.gbActualizacion.Location = New System.Drawing.Point(6, 156)
        Me.gbActualizacion.Name = "gbActualizacion"
        Me.gbActualizacion.Size = New System.Drawing.Size(706, 122)
        Me.gbActualizacion.TabIndex = 137
        Me.gbActualizacion.TabStop = False
        Me.gbActualizacion.Text = "Operaciones de Actualización del Terminal"
        '
        'PanelArticulos
        '
        Me.PanelArticulos.Controls.Add(Me.ckImagenes)
        Me.PanelArticulos.Controls.Add(Me.Label4)
        Me.PanelArticulos.Controls.Add(Me.Label3)
        Me.PanelArticulos.Controls.Add(Me.cbFamilias)
        Me.PanelArticulos.Controls.Add(Me.cbMarcas)
        Me.PanelArticulos.Location = New System.Drawing.Point(147, 18)
        Me.PanelArticulos.Name = "PanelArticulos"
        Me.PanelArticulos.Size = New System.Drawing.Size(553, 76)
        Me.PanelArticulos.TabIndex = 11
        Me.PanelArticulos.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Marcas:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Familias:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbFamilias
        '
        Me.cbFamilias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFamilias.Location = New System.Drawing.Point(66, 3)
        Me.cbFamilias.Name = "cbFamilias"
        Me.cbFamilias.Size = New System.Drawing.Size(468, 21)
        Me.cbFamilias.TabIndex = 3
        '
        'cbMarcas
        '
        Me.cbMarcas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMarcas.Location = New System.Drawing.Point(66, 30)
        Me.cbMarcas.Name = "cbMarcas"
        Me.cbMarcas.Size = New System.Drawing.Size(468, 21)
        Me.cbMarcas.TabIndex = 4
        '
        'ckProveedores
        '
        Me.ckProveedores.AutoSize = True
        Me.ckProveedores.Location = New System.Drawing.Point(502, 100)
        Me.ckProveedores.Name = "ckProveedores"
        Me.ckProveedores.Size = New System.Drawing.Size(158, 17)
        Me.ckProveedores.TabIndex = 10
        Me.ckProveedores.Text = "Actualizar Proveedores"
        '
        'ckArticulos
        '
        Me.ckArticulos.AutoSize = True
        Me.ckArticulos.Location = New System.Drawing.Point(12, 24)
        Me.ckArticulos.Name = "ckArticulos"
        Me.ckArticulos.Size = New System.Drawing.Size(135, 17)
        Me.ckArticulos.TabIndex = 9
        Me.ckArticulos.Text = "Actualizar Articulos"
        '
        'ckClientes
        '
        Me.ckClientes.AutoSize = True
        Me.ckClientes.Location = New System.Drawing.Point(264, 100)
        Me.ckClientes.Name = "ckClientes"
        Me.ckClientes.Size = New System.Drawing.Size(132, 17)
        Me.ckClientes.TabIndex = 8
        Me.ckClientes.Text = "Actualizar Clientes"
        '
        'ckStock
        '
        Me.ckStock.AutoSize = True
        Me.ckStock.Location = New System.Drawing.Point(12, 100)
        Me.ckStock.Name = "ckStock"
        Me.ckStock.Size = New System.Drawing.Size(118, 17)
        Me.ckStock.TabIndex = 7
        Me.ckStock.Text = "Actualizar Stock"
        '
        'ckImagenes
        '
        Me.ckImagenes.AutoSize = True
        Me.ckImagenes.Location = New System.Drawing.Point(66, 57)
        Me.ckImagenes.Name = "ckImagenes"
        Me.ckImagenes.Size = New System.Drawing.Size(143, 17)
        Me.ckImagenes.TabIndex = 13
        Me.ckImagenes.Text = "Actualizar Imagenes"
        '
        'dlgComTerminales
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(719, 499)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbActualizacion)
        Me.Controls.Add(Me.gbLectura)
        Me.Controls.Add(Me.gbTerminal)
        Me.Controls.Add(Me.BarraTipo)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblProgreso)
        Me.Controls.Add(Me.Progreso)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgComTerminales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lectura y Actualización de Datos en Terminales"
        Me.gbTerminal.ResumeLayout(False)
        Me.gbLectura.ResumeLayout(False)
        Me.gbLectura.PerformLayout()
        Me.gbActualizacion.ResumeLayout(False)
        Me.gbActualizacion.PerformLayout()
        Me.PanelArticulos.ResumeLayout(False)
        Me.PanelArticulos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region " Windows Forms Designer Generated Code "
    Private Sub dlgComTerminales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Comun.CambiarEstilo(Me)
        RellenaTerminales()
        GeneraFamilias()
        GeneraMarcas()
    End Sub
#End Region

#Region "Procedimientos del Formulario"

    Private Sub RellenaTerminales()
        cmbTerminales.Items.Clear()
        Dim ds As DataSet, dr As DataRow
        Call ConsultaSQL("SELECT * FROM lstTerminales Order BY Descripcion", ds)

        With ds.Tables(0)
            If .Rows.Count > 0 Then
                cmbTerminales.Items.Add("<Todos>")
                For Each dr In .Rows()
                    ' The item text is "Descripcion - NTerminal". The handler for a single
                    ' terminal reads the number back from the end of this text.
                    cmbTerminales.Items.Add(ExtraeCampo(dr.Item("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(dr.Item("NTerminal"), "", "dd/MM/yy"))
                Next
                cmbTerminales.SelectedIndex = 0
            End If
        End With
    End Sub


#End Region

#Region "Procedimientos de Eventos"

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        lblEstado.Visible = False
        Dim ds As DataSet, dr As DataRow
        If cmbTerminales.SelectedItem = "<Todos>" And cmbTerminales.SelectedIndex = 0 Then
            lblIP.Text = ""
            btnEstado.Enabled = False
            btnLeer.Enabled = True
        ElseIf cmbTerminales.SelectedIndex > 0 Then
            lblIP.Text = ""
            Call Bloquear()
            ' The terminal number is taken as the last two characters of the item text, so
            ' NTerminal must be exactly two characters and end the text.
            ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE Nterminal='" & Replace(Mid(cmbTerminales.SelectedItem, Len(cmbTerminales.SelectedItem) - 1, 2), "'", "''") & "'", ds)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For Each dr In .Rows()
                        lblIP.Text = ExtraeCampo(dr.Item(0), "", "dd/MM/yy")
                    Next
                    If Len(lblIP.Text) >= 7 Then Call DesBloquear()
                End If
            End With
        Else
            ' This branch runs when SelectedIndex is -1, meaning nothing is selected.
            Call Bloquear()
        End If
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' These cases are positions in Buttons, separators included: 1 is btnCerrar, 3 is
        ' btnEstado and 4 is btnLeer. Reordering the AddRange list changes them.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                Close()
            Case 3
                Call Comprobar()
            Case 4
                Call Leer()
        End Select
    End Sub

#End Region

#Region "Procedimientos Generales"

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
        If Len(lblIP.Text) < 7 Then Exit Sub

        '(Conexiones con SQLSERVER)
        'Conexión Básica:
        Dim con As New System.Data.SqlClient.SqlConnection("workstation id=" & lblIP.Text & _
                                                          ";data source=" & lblIP.Text & _
                                                          ";packet size=4096;user id=sa;pwd=PASSWORD_PLACEHOLDER" & _
                                                          ";initial catalog=" & Comun.DataBaseTPV)

        Try
            txtLog.Text = ""
            lblEstado.Visible = True
            lblEstado.BackColor = Color.FromArgb(&HFFD0D0FF)
            lblEstado.Text = "CONECTANDO"
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Iniciado intento de conexión al terminal con Direccion IP\Instancia " & lblIP.Text & vbCrLf
            ' DoEvents repaints the "CONECTANDO" label before Fill blocks the UI thread.
            Application.DoEvents()

            Dim _Dataset As New DataSet
            Dim _dataadapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter("SELECT * FROM Terminal", con)
            ' Fill opens and closes the connection itself.
            _dataadapter.Fill(_Dataset)

            ' If the query returns zero rows, the label keeps showing "CONECTANDO" and no success
            ' line is logged.
            If _Dataset.Tables(0).Rows.Count > 0 Then
                lblEstado.Text = "CONECTADO"
                txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Conexión correcta al terminal con Direccion IP " & lblIP.Text & vbCrLf
                lblEstado.BackColor = Color.FromArgb(&HFFD0FFD0)
            End If
        Catch ex As Exception
            lblEstado.Text = "ERROR"
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Conexión Fallida al terminal con Direccion IP " & lblIP.Text & vbCrLf
            lblEstado.BackColor = Color.FromArgb(&HFFFFD0D0)
        End Try

    End Sub

    Private Sub Leer()
        ' These controls stay disabled while the work runs, so the user cannot start a second run
        ' or change the selection during DoEvents.
        gbTerminal.Enabled = False
        gbLectura.Enabled = False
        gbActualizacion.Enabled = False
        BarraTipo.Enabled = False
        Application.DoEvents()
        If cmbTerminales.SelectedIndex = 0 And cmbTerminales.SelectedItem = "<Todos>" Then
            Dim i, ii As Long
            ii = cmbTerminales.Items.Count - 1
            txtLog.Text = ""
            If ckTickets.Checked = True Or ckFacturas.Checked = True Then
                ' Combo indexes 1 to Count-1 are the terminals, and LeerTerminal and Actualizar
                ' take that combo index.
                For i = 1 To ii
                    LeerTerminal(i)
                Next
                Progreso.Value = 0
                lblProgreso.Text = "Lectura Finalizada"
            End If

            ' ckStock is not part of this test. Stock is handled separately below.
            If ckArticulos.Checked = True Or _
                ckClientes.Checked = True Or _
                ckProveedores.Checked = True Then
                For i = 1 To ii
                    Actualizar(i)
                Next
                Progreso.Value = 0
                lblProgreso.Text = "Actualización Finalizada"
            End If

            If ckStock.Checked = True Then
                ControlStock()
                Progreso.Value = 0
                lblProgreso.Text = "Control de stock Finalizado"
            End If
        ElseIf cmbTerminales.SelectedIndex > 0 Then
            txtLog.Text = ""
            If ckStock.Checked = True Then
                MsgBox("El control de stock no se puede realizar si selecciona un terminal específico, seleccione <Todos> en la lista desplegable", vbInformation)
                ' Controls are re-enabled before this early exit because the exit skips the
                ' re-enabling at the end.
                gbTerminal.Enabled = True
                gbLectura.Enabled = True
                gbActualizacion.Enabled = True
                BarraTipo.Enabled = True
                Exit Sub
            End If
            If ckTickets.Checked = True Or ckFacturas.Checked = True Then
                LeerTerminal(cmbTerminales.SelectedIndex)
                Progreso.Value = 0
                lblProgreso.Text = "Lectura Finalizada"
            End If

            If ckArticulos.Checked = True Or _
                ckClientes.Checked = True Or _
                ckProveedores.Checked = True Then
                Actualizar(cmbTerminales.SelectedIndex)
                lblProgreso.Text = "Actualización Finalizada"
            End If
        End If
        gbTerminal.Enabled = True
        gbLectura.Enabled = True
        gbActualizacion.Enabled = True
        BarraTipo.Enabled = True
    End Sub
#End Region

End Class
