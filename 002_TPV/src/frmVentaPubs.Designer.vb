<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVentaPubs
    Inherits frmVenta

    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents btnFactura As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.btnFactura = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstTicket
        '
        Me.lstTicket.Location = New System.Drawing.Point(634, 470)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.Size = New System.Drawing.Size(144, 72)
        Me.lstTicket.Visible = False
        '
        'btnFactura
        '
        Me.btnFactura.BackColor = System.Drawing.Color.White
        Me.btnFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactura.ForeColor = System.Drawing.Color.Navy
        Me.btnFactura.Location = New System.Drawing.Point(634, 470)
        Me.btnFactura.Name = "btnFactura"
        Me.btnFactura.Size = New System.Drawing.Size(144, 72)
        Me.btnFactura.Text = "&FACTURA"
        Me.btnFactura.UseVisualStyleBackColor = False
        '
        'frmVentaPubs
        '
        Me.Controls.Add(Me.btnFactura)
        Me.Controls.Add(Me.lstTicket)
        Me.Name = "frmVentaPubs"
        Me.ResumeLayout(False)

    End Sub
End Class
