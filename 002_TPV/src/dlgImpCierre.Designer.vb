Option Explicit On
Partial Public Class dlgImpCierre
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnA4 As System.Windows.Forms.Button
    Friend WithEvents btnTicket As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgImpCierre))
        Me.btnA4 = New System.Windows.Forms.Button()
        Me.btnTicket = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnA4
        '
        Me.btnA4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnA4.Image = CType(resources.GetObject("btnA4.Image"), System.Drawing.Image)
        Me.btnA4.Location = New System.Drawing.Point(6, 6)
        Me.btnA4.Name = "btnA4"
        Me.btnA4.Size = New System.Drawing.Size(99, 93)
        Me.btnA4.TabIndex = 0
        Me.btnA4.Text = "&HOJA A4"
        Me.btnA4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnTicket
        '
        Me.btnTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnTicket.Image = CType(resources.GetObject("btnTicket.Image"), System.Drawing.Image)
        Me.btnTicket.Location = New System.Drawing.Point(114, 6)
        Me.btnTicket.Name = "btnTicket"
        Me.btnTicket.Size = New System.Drawing.Size(99, 93)
        Me.btnTicket.TabIndex = 1
        Me.btnTicket.Text = "&TICKET"
        Me.btnTicket.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'dlgImpCierre
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(219, 105)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTicket)
        Me.Controls.Add(Me.btnA4)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgImpCierre"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formato de Impresion del Cierre"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
