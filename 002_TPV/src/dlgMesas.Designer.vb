Partial Public Class dlgMesas
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnConfigMesas As System.Windows.Forms.Button
    Friend WithEvents lstMesas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAsignarCamarero As System.Windows.Forms.Button
    Friend WithEvents btnDesasignar As System.Windows.Forms.Button
    Friend WithEvents btnPredeterminar As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstMesas = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.btnConfigMesas = New System.Windows.Forms.Button()
        Me.btnAsignarCamarero = New System.Windows.Forms.Button()
        Me.btnDesasignar = New System.Windows.Forms.Button()
        Me.btnPredeterminar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Location = New System.Drawing.Point(828, 108)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(115, 72)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "CANCELAR"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        Me.ColumnHeader1.Width = 106
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Location = New System.Drawing.Point(828, 27)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(115, 72)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "ACEPTAR"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Mesa"
        Me.ColumnHeader2.Width = 339
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 32)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Mesas"
        '
        'lstMesas
        '
        Me.lstMesas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstMesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMesas.FullRowSelect = True
        Me.lstMesas.GridLines = True
        Me.lstMesas.Location = New System.Drawing.Point(6, 33)
        Me.lstMesas.MultiSelect = False
        Me.lstMesas.Name = "lstMesas"
        Me.lstMesas.Size = New System.Drawing.Size(816, 471)
        Me.lstMesas.TabIndex = 0
        Me.lstMesas.UseCompatibleStateImageBehavior = False
        Me.lstMesas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Cod."
        Me.ColumnHeader3.Width = 73
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Camarero Asignado"
        Me.ColumnHeader4.Width = 263
        '
        'btnConfigMesas
        '
        Me.btnConfigMesas.BackColor = System.Drawing.Color.White
        Me.btnConfigMesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfigMesas.ForeColor = System.Drawing.Color.Navy
        Me.btnConfigMesas.Location = New System.Drawing.Point(828, 189)
        Me.btnConfigMesas.Name = "btnConfigMesas"
        Me.btnConfigMesas.Size = New System.Drawing.Size(115, 72)
        Me.btnConfigMesas.TabIndex = 3
        Me.btnConfigMesas.Text = "CONFIGURAR MESAS"
        Me.btnConfigMesas.UseVisualStyleBackColor = False
        '
        'btnAsignarCamarero
        '
        Me.btnAsignarCamarero.BackColor = System.Drawing.Color.White
        Me.btnAsignarCamarero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsignarCamarero.ForeColor = System.Drawing.Color.Navy
        Me.btnAsignarCamarero.Location = New System.Drawing.Point(828, 270)
        Me.btnAsignarCamarero.Name = "btnAsignarCamarero"
        Me.btnAsignarCamarero.Size = New System.Drawing.Size(115, 72)
        Me.btnAsignarCamarero.TabIndex = 6
        Me.btnAsignarCamarero.Text = "ASIGNAR CAMARERO"
        Me.btnAsignarCamarero.UseVisualStyleBackColor = False
        '
        'btnDesasignar
        '
        Me.btnDesasignar.BackColor = System.Drawing.Color.White
        Me.btnDesasignar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesasignar.ForeColor = System.Drawing.Color.Navy
        Me.btnDesasignar.Location = New System.Drawing.Point(828, 351)
        Me.btnDesasignar.Name = "btnDesasignar"
        Me.btnDesasignar.Size = New System.Drawing.Size(115, 72)
        Me.btnDesasignar.TabIndex = 7
        Me.btnDesasignar.Text = "DESASIGNAR CAMARERO"
        Me.btnDesasignar.UseVisualStyleBackColor = False
        '
        'btnPredeterminar
        '
        Me.btnPredeterminar.BackColor = System.Drawing.Color.White
        Me.btnPredeterminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPredeterminar.ForeColor = System.Drawing.Color.Navy
        Me.btnPredeterminar.Location = New System.Drawing.Point(828, 432)
        Me.btnPredeterminar.Name = "btnPredeterminar"
        Me.btnPredeterminar.Size = New System.Drawing.Size(115, 72)
        Me.btnPredeterminar.TabIndex = 8
        Me.btnPredeterminar.Text = "MESA POR DEFECTO"
        Me.btnPredeterminar.UseVisualStyleBackColor = False
        '
        'dlgMesas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(949, 509)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPredeterminar)
        Me.Controls.Add(Me.btnDesasignar)
        Me.Controls.Add(Me.btnAsignarCamarero)
        Me.Controls.Add(Me.btnConfigMesas)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lstMesas)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMesas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELECCIONAR MESA"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
