<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgUltimaVentaPubs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gbUltimaVenta As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblTotalUltima As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblEntregado As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDevolucion As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgUltimaVentaPubs))
        Me.gbUltimaVenta = New System.Windows.Forms.GroupBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblTotalUltima = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblEntregado = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblDevolucion = New System.Windows.Forms.Label
        Me.gbUltimaVenta.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbUltimaVenta
        '
        Me.gbUltimaVenta.BackColor = System.Drawing.Color.LightSkyBlue
        Me.gbUltimaVenta.Controls.Add(Me.btnCancelar)
        Me.gbUltimaVenta.Controls.Add(Me.Label16)
        Me.gbUltimaVenta.Controls.Add(Me.lblTotalUltima)
        Me.gbUltimaVenta.Controls.Add(Me.Label14)
        Me.gbUltimaVenta.Controls.Add(Me.lblEntregado)
        Me.gbUltimaVenta.Controls.Add(Me.Label12)
        Me.gbUltimaVenta.Controls.Add(Me.lblDevolucion)
        Me.gbUltimaVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbUltimaVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUltimaVenta.ForeColor = System.Drawing.Color.Black
        Me.gbUltimaVenta.Location = New System.Drawing.Point(0, 0)
        Me.gbUltimaVenta.Name = "gbUltimaVenta"
        Me.gbUltimaVenta.Size = New System.Drawing.Size(396, 306)
        Me.gbUltimaVenta.TabIndex = 61
        Me.gbUltimaVenta.TabStop = False
        Me.gbUltimaVenta.Text = "ULTIMA VENTA"
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(162, 234)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(87, 54)
        Me.btnCancelar.TabIndex = 121
        Me.btnCancelar.Text = "CERRAR"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(136, 24)
        Me.Label16.TabIndex = 120
        Me.Label16.Text = "TOTAL TICKET:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalUltima
        '
        Me.lblTotalUltima.BackColor = System.Drawing.Color.White
        Me.lblTotalUltima.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalUltima.ForeColor = System.Drawing.Color.Navy
        Me.lblTotalUltima.Location = New System.Drawing.Point(153, 21)
        Me.lblTotalUltima.Name = "lblTotalUltima"
        Me.lblTotalUltima.Size = New System.Drawing.Size(204, 40)
        Me.lblTotalUltima.TabIndex = 119
        Me.lblTotalUltima.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 24)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "ENTREGADO:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEntregado
        '
        Me.lblEntregado.BackColor = System.Drawing.Color.White
        Me.lblEntregado.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntregado.ForeColor = System.Drawing.Color.Navy
        Me.lblEntregado.Location = New System.Drawing.Point(153, 81)
        Me.lblEntregado.Name = "lblEntregado"
        Me.lblEntregado.Size = New System.Drawing.Size(204, 40)
        Me.lblEntregado.TabIndex = 117
        Me.lblEntregado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 24)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "DEVOLUCION:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDevolucion
        '
        Me.lblDevolucion.BackColor = System.Drawing.Color.White
        Me.lblDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevolucion.ForeColor = System.Drawing.Color.Navy
        Me.lblDevolucion.Location = New System.Drawing.Point(153, 141)
        Me.lblDevolucion.Name = "lblDevolucion"
        Me.lblDevolucion.Size = New System.Drawing.Size(204, 40)
        Me.lblDevolucion.TabIndex = 115
        Me.lblDevolucion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgUltimaVentaPubs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(396, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbUltimaVenta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgUltimaVentaPubs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ULTIMA VENTA"
        Me.gbUltimaVenta.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
