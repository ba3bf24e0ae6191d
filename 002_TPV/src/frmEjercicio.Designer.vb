Partial Class frmEjercicio
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents upAño As System.Windows.Forms.NumericUpDown
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.upAño = New System.Windows.Forms.NumericUpDown
        CType(Me.upAño, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'upAño
        '
        Me.upAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upAño.Location = New System.Drawing.Point(24, 16)
        Me.upAño.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.upAño.Minimum = New Decimal(New Integer() {1950, 0, 0, 0})
        Me.upAño.Name = "upAño"
        Me.upAño.Size = New System.Drawing.Size(80, 26)
        Me.upAño.TabIndex = 1
        Me.upAño.Value = New Decimal(New Integer() {1950, 0, 0, 0})
        '
        'frmEjercicio
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(138, 64)
        Me.Controls.Add(Me.upAño)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEjercicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EJERCICIO ACTUAL"
        CType(Me.upAño, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
