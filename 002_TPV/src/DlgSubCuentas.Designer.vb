<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSubCuentas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSubRecibidas As System.Windows.Forms.TextBox
    Friend WithEvents txtSubEmitidas As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgIVAVentas As System.Windows.Forms.DataGrid
    Friend WithEvents EstiloIvaVentas As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents cDescIvaVentas As TPV.FormattableTextBoxColumn
    Friend WithEvents cSubIvaVentas As TPV.DataGridTextoF
    Friend WithEvents cValorIvaVentas As TPV.FormattableTextBoxColumn
    Friend WithEvents txtSubCierres As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbCierres As System.Windows.Forms.GroupBox
    Friend WithEvents gbTickets As System.Windows.Forms.GroupBox
    Friend WithEvents txtSubTicketT As System.Windows.Forms.TextBox
    Friend WithEvents txtSubTicketE As System.Windows.Forms.TextBox
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSubCuentas))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgIVAVentas = New System.Windows.Forms.DataGrid
        Me.EstiloIvaVentas = New System.Windows.Forms.DataGridTableStyle
        Me.cDescIvaVentas = New TPV.FormattableTextBoxColumn
        Me.cValorIvaVentas = New TPV.FormattableTextBoxColumn
        Me.cSubIvaVentas = New TPV.DataGridTextoF
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSubRecibidas = New System.Windows.Forms.TextBox
        Me.txtSubEmitidas = New System.Windows.Forms.TextBox
        Me.gbTickets = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSubTicketT = New System.Windows.Forms.TextBox
        Me.txtSubTicketE = New System.Windows.Forms.TextBox
        Me.gbCierres = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSubCierres = New System.Windows.Forms.TextBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgIVAVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.gbTickets.SuspendLayout()
        Me.gbCierres.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.gbTickets)
        Me.GroupBox4.Controls.Add(Me.gbCierres)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(432, 290)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Subcuentas Contables"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgIVAVentas)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 102)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Subcuentas IVA Ventas"
        '
        'dgIVAVentas
        '
        Me.dgIVAVentas.BackgroundColor = System.Drawing.Color.White
        Me.dgIVAVentas.CaptionVisible = False
        Me.dgIVAVentas.DataMember = ""
        Me.dgIVAVentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgIVAVentas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgIVAVentas.Location = New System.Drawing.Point(3, 16)
        Me.dgIVAVentas.Name = "dgIVAVentas"
        Me.dgIVAVentas.ReadOnly = True
        Me.dgIVAVentas.Size = New System.Drawing.Size(414, 83)
        Me.dgIVAVentas.TabIndex = 1
        Me.dgIVAVentas.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.EstiloIvaVentas})
        '
        'EstiloIvaVentas
        '
        Me.EstiloIvaVentas.DataGrid = Me.dgIVAVentas
        Me.EstiloIvaVentas.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.cDescIvaVentas, Me.cValorIvaVentas, Me.cSubIvaVentas})
        Me.EstiloIvaVentas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.EstiloIvaVentas.MappingName = "IvaVentas"
        Me.EstiloIvaVentas.ReadOnly = True
        '
        'cDescIvaVentas
        '
        Me.cDescIvaVentas.Format = ""
        Me.cDescIvaVentas.FormatInfo = Nothing
        Me.cDescIvaVentas.HeaderText = "Descripcion"
        Me.cDescIvaVentas.MappingName = "Descripcion"
        Me.cDescIvaVentas.NullText = ""
        Me.cDescIvaVentas.Width = 200
        '
        'cValorIvaVentas
        '
        Me.cValorIvaVentas.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.cValorIvaVentas.Format = ""
        Me.cValorIvaVentas.FormatInfo = Nothing
        Me.cValorIvaVentas.HeaderText = "Valor'"
        Me.cValorIvaVentas.MappingName = "Valor"
        Me.cValorIvaVentas.NullText = ""
        Me.cValorIvaVentas.Width = 50
        '
        'cSubIvaVentas
        '
        Me.cSubIvaVentas.Format = ""
        Me.cSubIvaVentas.FormatInfo = Nothing
        Me.cSubIvaVentas.HeaderText = "Subcuenta"
        Me.cSubIvaVentas.MappingName = "Subcuenta"
        Me.cSubIvaVentas.NullText = ""
        Me.cSubIvaVentas.Width = 75
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.txtSubRecibidas)
        Me.GroupBox6.Controls.Add(Me.txtSubEmitidas)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(420, 78)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Subcuentas Generales (Ingresos/Gastos)"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(270, 18)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Subcuenta Contable Para Facturas/Tickets Emitidas:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(273, 18)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Subcuenta Contable Para Facturas de Proveedores:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubRecibidas
        '
        Me.txtSubRecibidas.Location = New System.Drawing.Point(279, 48)
        Me.txtSubRecibidas.MaxLength = 12
        Me.txtSubRecibidas.Name = "txtSubRecibidas"
        Me.txtSubRecibidas.Size = New System.Drawing.Size(135, 20)
        Me.txtSubRecibidas.TabIndex = 1
        '
        'txtSubEmitidas
        '
        Me.txtSubEmitidas.Location = New System.Drawing.Point(279, 18)
        Me.txtSubEmitidas.MaxLength = 12
        Me.txtSubEmitidas.Name = "txtSubEmitidas"
        Me.txtSubEmitidas.Size = New System.Drawing.Size(135, 20)
        Me.txtSubEmitidas.TabIndex = 0
        '
        'gbTickets
        '
        Me.gbTickets.Controls.Add(Me.Label1)
        Me.gbTickets.Controls.Add(Me.Label2)
        Me.gbTickets.Controls.Add(Me.txtSubTicketT)
        Me.gbTickets.Controls.Add(Me.txtSubTicketE)
        Me.gbTickets.Location = New System.Drawing.Point(6, 99)
        Me.gbTickets.Name = "gbTickets"
        Me.gbTickets.Size = New System.Drawing.Size(420, 78)
        Me.gbTickets.TabIndex = 2
        Me.gbTickets.TabStop = False
        Me.gbTickets.Text = "Subcuentas Cliente al Contado en Tickets"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(30, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 18)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Subcuenta Para Tickets Pagados en Efectivo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(27, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(249, 18)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Subcuenta Para Tickets Pagados Con Tarjeta:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubTicketT
        '
        Me.txtSubTicketT.Location = New System.Drawing.Point(279, 48)
        Me.txtSubTicketT.MaxLength = 12
        Me.txtSubTicketT.Name = "txtSubTicketT"
        Me.txtSubTicketT.Size = New System.Drawing.Size(135, 20)
        Me.txtSubTicketT.TabIndex = 1
        '
        'txtSubTicketE
        '
        Me.txtSubTicketE.Location = New System.Drawing.Point(279, 18)
        Me.txtSubTicketE.MaxLength = 12
        Me.txtSubTicketE.Name = "txtSubTicketE"
        Me.txtSubTicketE.Size = New System.Drawing.Size(135, 20)
        Me.txtSubTicketE.TabIndex = 0
        '
        'gbCierres
        '
        Me.gbCierres.Controls.Add(Me.Label18)
        Me.gbCierres.Controls.Add(Me.txtSubCierres)
        Me.gbCierres.Location = New System.Drawing.Point(6, 99)
        Me.gbCierres.Name = "gbCierres"
        Me.gbCierres.Size = New System.Drawing.Size(420, 78)
        Me.gbCierres.TabIndex = 2
        Me.gbCierres.TabStop = False
        Me.gbCierres.Text = "Subcuentas Cliente al Contado en Cierres de Caja"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(87, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(189, 18)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Subcuenta Para Cierres de Caja:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubCierres
        '
        Me.txtSubCierres.Location = New System.Drawing.Point(279, 30)
        Me.txtSubCierres.MaxLength = 12
        Me.txtSubCierres.Name = "txtSubCierres"
        Me.txtSubCierres.Size = New System.Drawing.Size(135, 20)
        Me.txtSubCierres.TabIndex = 0
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(223, 299)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(102, 30)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "CANCELAR"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(115, 299)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(102, 30)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "ACEPTAR"
        '
        'dlgSubCuentas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(441, 339)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSubCuentas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de Subcuentas"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgIVAVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gbTickets.ResumeLayout(False)
        Me.gbTickets.PerformLayout()
        Me.gbCierres.ResumeLayout(False)
        Me.gbCierres.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
