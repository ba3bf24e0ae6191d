<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCobrarTickets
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

    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents lstPendientes As System.Windows.Forms.ListView
    Friend WithEvents cNTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents cEntregado As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPendiente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPendiente As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbCambio As System.Windows.Forms.Label
    Friend WithEvents OpEfectivo As System.Windows.Forms.RadioButton
    Friend WithEvents OpTarjeta As System.Windows.Forms.RadioButton
    Friend WithEvents cmbTarjeta As System.Windows.Forms.ComboBox
    Friend WithEvents ckImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbTotal = New System.Windows.Forms.Label
        Me.lstPendientes = New System.Windows.Forms.ListView
        Me.cNTicket = New System.Windows.Forms.ColumnHeader
        Me.cFecha = New System.Windows.Forms.ColumnHeader
        Me.cCliente = New System.Windows.Forms.ColumnHeader
        Me.cNombre = New System.Windows.Forms.ColumnHeader
        Me.cTotal = New System.Windows.Forms.ColumnHeader
        Me.cEntregado = New System.Windows.Forms.ColumnHeader
        Me.cPendiente = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPendiente = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEntrega = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbCambio = New System.Windows.Forms.Label
        Me.OpEfectivo = New System.Windows.Forms.RadioButton
        Me.OpTarjeta = New System.Windows.Forms.RadioButton
        Me.cmbTarjeta = New System.Windows.Forms.ComboBox
        Me.ckImprimir = New System.Windows.Forms.CheckBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbTotal
        '
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(12, 9)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(500, 26)
        Me.lbTotal.TabIndex = 10
        '
        'lstPendientes
        '
        Me.lstPendientes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cNTicket, Me.cFecha, Me.cCliente, Me.cNombre, Me.cTotal, Me.cEntregado, Me.cPendiente})
        Me.lstPendientes.ForeColor = System.Drawing.Color.Navy
        Me.lstPendientes.FullRowSelect = True
        Me.lstPendientes.GridLines = True
        Me.lstPendientes.Location = New System.Drawing.Point(12, 40)
        Me.lstPendientes.Name = "lstPendientes"
        Me.lstPendientes.Size = New System.Drawing.Size(680, 160)
        Me.lstPendientes.TabIndex = 11
        Me.lstPendientes.TabStop = False
        Me.lstPendientes.View = System.Windows.Forms.View.Details
        '
        'cNTicket
        '
        Me.cNTicket.Text = "Ticket"
        Me.cNTicket.Width = 112
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 80
        '
        'cCliente
        '
        Me.cCliente.Text = "Cliente"
        Me.cCliente.Width = 63
        '
        'cNombre
        '
        Me.cNombre.Text = "Nombre"
        Me.cNombre.Width = 140
        '
        'cTotal
        '
        Me.cTotal.Text = "Total"
        Me.cTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotal.Width = 90
        '
        'cEntregado
        '
        Me.cEntregado.Text = "Entregado"
        Me.cEntregado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cEntregado.Width = 90
        '
        'cPendiente
        '
        Me.cPendiente.Text = "Pendiente"
        Me.cPendiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPendiente.Width = 90
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "PENDIENTE:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPendiente
        '
        Me.lblPendiente.BackColor = System.Drawing.SystemColors.Info
        Me.lblPendiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendiente.ForeColor = System.Drawing.Color.Navy
        Me.lblPendiente.Location = New System.Drawing.Point(148, 215)
        Me.lblPendiente.Name = "lblPendiente"
        Me.lblPendiente.Size = New System.Drawing.Size(123, 24)
        Me.lblPendiente.TabIndex = 13
        Me.lblPendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "ENTREGA:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEntrega
        '
        Me.txtEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrega.ForeColor = System.Drawing.Color.Navy
        Me.txtEntrega.Location = New System.Drawing.Point(148, 248)
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.Size = New System.Drawing.Size(123, 26)
        Me.txtEntrega.TabIndex = 0
        Me.txtEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 287)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "CAMBIO:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCambio
        '
        Me.lbCambio.BackColor = System.Drawing.SystemColors.Info
        Me.lbCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCambio.ForeColor = System.Drawing.Color.Navy
        Me.lbCambio.Location = New System.Drawing.Point(148, 287)
        Me.lbCambio.Name = "lbCambio"
        Me.lbCambio.Size = New System.Drawing.Size(123, 24)
        Me.lbCambio.TabIndex = 16
        Me.lbCambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OpEfectivo
        '
        Me.OpEfectivo.BackColor = System.Drawing.Color.White
        Me.OpEfectivo.Checked = True
        Me.OpEfectivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpEfectivo.ForeColor = System.Drawing.Color.Navy
        Me.OpEfectivo.Location = New System.Drawing.Point(300, 215)
        Me.OpEfectivo.Name = "OpEfectivo"
        Me.OpEfectivo.Size = New System.Drawing.Size(144, 24)
        Me.OpEfectivo.TabIndex = 1
        Me.OpEfectivo.TabStop = True
        Me.OpEfectivo.Text = "EFECTIVO"
        Me.OpEfectivo.UseVisualStyleBackColor = False
        '
        'OpTarjeta
        '
        Me.OpTarjeta.BackColor = System.Drawing.Color.White
        Me.OpTarjeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpTarjeta.ForeColor = System.Drawing.Color.Navy
        Me.OpTarjeta.Location = New System.Drawing.Point(300, 251)
        Me.OpTarjeta.Name = "OpTarjeta"
        Me.OpTarjeta.Size = New System.Drawing.Size(144, 24)
        Me.OpTarjeta.TabIndex = 2
        Me.OpTarjeta.Text = "TARJETA"
        Me.OpTarjeta.UseVisualStyleBackColor = False
        '
        'cmbTarjeta
        '
        Me.cmbTarjeta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTarjeta.ForeColor = System.Drawing.Color.Navy
        Me.cmbTarjeta.Items.AddRange(New Object() {"VISA", "MASTCARD", "6000", "4B", "SERVRED", "AMEX", "OTRAS"})
        Me.cmbTarjeta.Location = New System.Drawing.Point(450, 251)
        Me.cmbTarjeta.Name = "cmbTarjeta"
        Me.cmbTarjeta.Size = New System.Drawing.Size(120, 24)
        Me.cmbTarjeta.TabIndex = 3
        Me.cmbTarjeta.Visible = False
        '
        'ckImprimir
        '
        Me.ckImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ckImprimir.Location = New System.Drawing.Point(300, 287)
        Me.ckImprimir.Name = "ckImprimir"
        Me.ckImprimir.Size = New System.Drawing.Size(152, 24)
        Me.ckImprimir.TabIndex = 4
        Me.ckImprimir.Text = "IMPRIMIR"
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Location = New System.Drawing.Point(569, 324)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(123, 72)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "CANCELAR"
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Location = New System.Drawing.Point(437, 324)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(123, 72)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "ACEPTAR"
        '
        'dlgCobrarTickets
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(704, 408)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.ckImprimir)
        Me.Controls.Add(Me.cmbTarjeta)
        Me.Controls.Add(Me.OpTarjeta)
        Me.Controls.Add(Me.OpEfectivo)
        Me.Controls.Add(Me.lbCambio)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEntrega)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPendiente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstPendientes)
        Me.Controls.Add(Me.lbTotal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCobrarTickets"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COBRAR TICKETS"
        Me.ResumeLayout(False)

    End Sub

End Class
