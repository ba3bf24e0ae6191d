Partial Public Class frmVendedor
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents btnAceptar As System.Windows.Forms.Button
	Friend WithEvents btnCancelar As System.Windows.Forms.Button
	Friend WithEvents lstVendedores As System.Windows.Forms.ListView
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lstVendedores = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.btnAceptar = New System.Windows.Forms.Button()
		Me.btnCancelar = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'lstVendedores
		'
		Me.lstVendedores.Columns.AddRange(New System.Windows.Forms.ColumnHeader(){Me.ColumnHeader1, Me.ColumnHeader2})
		Me.lstVendedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstVendedores.FullRowSelect = True
		Me.lstVendedores.GridLines = True
		Me.lstVendedores.Location = New System.Drawing.Point(8, 48)
		Me.lstVendedores.MultiSelect = False
		Me.lstVendedores.Name = "lstVendedores"
		Me.lstVendedores.Size = New System.Drawing.Size(576, 432)
		Me.lstVendedores.TabIndex = 0
		Me.lstVendedores.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Código"
		Me.ColumnHeader1.Width = 99
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Vendedor"
		Me.ColumnHeader2.Width = 437
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(184, 32)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Vendedores"
		'
		'btnAceptar
		'
		Me.btnAceptar.BackColor = System.Drawing.Color.White
		Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
		Me.btnAceptar.Location = New System.Drawing.Point(592, 16)
		Me.btnAceptar.Name = "btnAceptar"
		Me.btnAceptar.Size = New System.Drawing.Size(104, 72)
		Me.btnAceptar.TabIndex = 2
		Me.btnAceptar.Text = "ACEPTAR"
		'
		'btnCancelar
		'
		Me.btnCancelar.BackColor = System.Drawing.Color.White
		Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
		Me.btnCancelar.Location = New System.Drawing.Point(592, 96)
		Me.btnCancelar.Name = "btnCancelar"
		Me.btnCancelar.Size = New System.Drawing.Size(104, 64)
		Me.btnCancelar.TabIndex = 3
		Me.btnCancelar.Text = "CANCELAR"
		'
		'frmVendedor
		'
		Me.AcceptButton = Me.btnAceptar
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.Navy
		Me.ClientSize = New System.Drawing.Size(704, 494)
		Me.ControlBox = False
		Me.Controls.Add(Me.btnCancelar)
		Me.Controls.Add(Me.btnAceptar)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lstVendedores)
		Me.KeyPreview = True
		Me.Name = "frmVendedor"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "CAMBIO DE VENDEDOR"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
