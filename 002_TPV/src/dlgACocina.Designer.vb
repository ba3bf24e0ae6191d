<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgACocina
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

    Friend WithEvents dgCocina As System.Windows.Forms.DataGrid
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Estilo1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents cCantidad As TPV.DataGridTextoF
    Friend WithEvents cConcepto As TPV.DataGridTextoF
    Friend WithEvents btnTeclado As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgCocina = New System.Windows.Forms.DataGrid
        Me.Estilo1 = New System.Windows.Forms.DataGridTableStyle
        Me.cCantidad = New TPV.DataGridTextoF
        Me.cConcepto = New TPV.DataGridTextoF
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnTeclado = New System.Windows.Forms.Button
        CType(Me.dgCocina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgCocina
        '
        Me.dgCocina.BackgroundColor = System.Drawing.Color.White
        Me.dgCocina.CaptionVisible = False
        Me.dgCocina.DataMember = ""
        Me.dgCocina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgCocina.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgCocina.Location = New System.Drawing.Point(3, 3)
        Me.dgCocina.Name = "dgCocina"
        Me.dgCocina.ReadOnly = True
        Me.dgCocina.Size = New System.Drawing.Size(687, 501)
        Me.dgCocina.TabIndex = 0
        Me.dgCocina.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Estilo1})
        '
        'Estilo1
        '
        Me.Estilo1.DataGrid = Me.dgCocina
        Me.Estilo1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.cCantidad, Me.cConcepto})
        Me.Estilo1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Estilo1.MappingName = "ACocina"
        Me.Estilo1.ReadOnly = True
        '
        'cCantidad
        '
        Me.cCantidad.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Format = ""
        Me.cCantidad.FormatInfo = Nothing
        Me.cCantidad.HeaderText = "Cant."
        Me.cCantidad.MappingName = "Cantidad"
        Me.cCantidad.NullText = "0"
        '
        'cConcepto
        '
        Me.cConcepto.Format = ""
        Me.cConcepto.FormatInfo = Nothing
        Me.cConcepto.HeaderText = "Concepto"
        Me.cConcepto.MappingName = "Concepto"
        Me.cConcepto.NullText = ""
        Me.cConcepto.Width = 550
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Location = New System.Drawing.Point(696, 84)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 72)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "CANCELAR"
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Location = New System.Drawing.Point(696, 3)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 72)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "ACEPTAR"
        '
        'btnTeclado
        '
        Me.btnTeclado.BackColor = System.Drawing.Color.White
        Me.btnTeclado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTeclado.ForeColor = System.Drawing.Color.Navy
        Me.btnTeclado.Location = New System.Drawing.Point(696, 165)
        Me.btnTeclado.Name = "btnTeclado"
        Me.btnTeclado.Size = New System.Drawing.Size(105, 72)
        Me.btnTeclado.TabIndex = 3
        Me.btnTeclado.Text = "MOSTRAR TECLADO"
        '
        'dlgACocina
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(804, 508)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTeclado)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgCocina)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgACocina"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pasar A Cocina"
        CType(Me.dgCocina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
