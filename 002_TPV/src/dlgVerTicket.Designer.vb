<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgVerTicket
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

    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbDescuento As System.Windows.Forms.Label
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.cCantidad = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cPrecio = New System.Windows.Forms.ColumnHeader
        Me.cImporte = New System.Windows.Forms.ColumnHeader
        Me.lbDescuento = New System.Windows.Forms.Label
        Me.lbTotal = New System.Windows.Forms.Label
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstTicket
        '
        Me.lstTicket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCantidad, Me.cConcepto, Me.cPrecio, Me.cImporte})
        Me.lstTicket.FullRowSelect = True
        Me.lstTicket.GridLines = True
        Me.lstTicket.ForeColor = System.Drawing.Color.Navy
        Me.lstTicket.Location = New System.Drawing.Point(12, 12)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.Size = New System.Drawing.Size(520, 240)
        Me.lstTicket.TabIndex = 0
        Me.lstTicket.View = System.Windows.Forms.View.Details
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cant."
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 60
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 280
        '
        'cPrecio
        '
        Me.cPrecio.Text = "Precio"
        Me.cPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cPrecio.Width = 80
        '
        'cImporte
        '
        Me.cImporte.Text = "Importe"
        Me.cImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cImporte.Width = 80
        '
        'lbDescuento
        '
        Me.lbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescuento.Location = New System.Drawing.Point(12, 264)
        Me.lbDescuento.Name = "lbDescuento"
        Me.lbDescuento.Size = New System.Drawing.Size(250, 24)
        Me.lbDescuento.TabIndex = 2
        Me.lbDescuento.Text = "DESCUENTO: "
        '
        'lbTotal
        '
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(12, 292)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(250, 24)
        Me.lbTotal.TabIndex = 3
        Me.lbTotal.Text = "TOTAL TICKET: "
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.White
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.ForeColor = System.Drawing.Color.Navy
        Me.btnCerrar.Location = New System.Drawing.Point(409, 264)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(123, 72)
        Me.btnCerrar.TabIndex = 1
        Me.btnCerrar.Text = "CERRAR"
        '
        'dlgVerTicket
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(544, 348)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.lbTotal)
        Me.Controls.Add(Me.lbDescuento)
        Me.Controls.Add(Me.lstTicket)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgVerTicket"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TICKET"
        Me.ResumeLayout(False)

    End Sub

End Class
