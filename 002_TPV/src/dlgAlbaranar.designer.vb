<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAlbaranar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnDesaparcar As System.Windows.Forms.Button
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAlbaranar))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnDesaparcar = New System.Windows.Forms.Button
        Me.ckImprimir = New System.Windows.Forms.CheckBox
        Me.txtProveedor = New System.Windows.Forms.TextBox
        Me.lblProveedor = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnBuscaProveedor = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.lstCantidad = New System.Windows.Forms.ColumnHeader
        Me.lstConcepto = New System.Windows.Forms.ColumnHeader
        Me.lstPrecio = New System.Windows.Forms.ColumnHeader
        Me.lstImporte = New System.Windows.Forms.ColumnHeader
        Me.cCodArticulo = New System.Windows.Forms.ColumnHeader
        Me.cCodAlmacen = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cGrupoColores = New System.Windows.Forms.ColumnHeader
        Me.cColor = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(548, 320)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(124, 45)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&CANCELAR"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnDesaparcar
        '
        Me.btnDesaparcar.BackColor = System.Drawing.Color.White
        Me.btnDesaparcar.Enabled = False
        Me.btnDesaparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesaparcar.ForeColor = System.Drawing.Color.Navy
        Me.btnDesaparcar.Image = CType(resources.GetObject("btnDesaparcar.Image"), System.Drawing.Image)
        Me.btnDesaparcar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesaparcar.Location = New System.Drawing.Point(388, 320)
        Me.btnDesaparcar.Name = "btnDesaparcar"
        Me.btnDesaparcar.Size = New System.Drawing.Size(136, 45)
        Me.btnDesaparcar.TabIndex = 4
        Me.btnDesaparcar.Text = "&ACEPTAR"
        Me.btnDesaparcar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDesaparcar.UseVisualStyleBackColor = False
        '
        'ckImprimir
        '
        Me.ckImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ckImprimir.ForeColor = System.Drawing.Color.White
        Me.ckImprimir.Location = New System.Drawing.Point(56, 328)
        Me.ckImprimir.Name = "ckImprimir"
        Me.ckImprimir.Size = New System.Drawing.Size(229, 24)
        Me.ckImprimir.TabIndex = 12
        Me.ckImprimir.TabStop = False
        Me.ckImprimir.Text = "IMPRIMIR ETIQUETAS"
        '
        'txtProveedor
        '
        Me.txtProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProveedor.Location = New System.Drawing.Point(163, 24)
        Me.txtProveedor.MaxLength = 5
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(60, 23)
        Me.txtProveedor.TabIndex = 215
        '
        'lblProveedor
        '
        Me.lblProveedor.BackColor = System.Drawing.SystemColors.Info
        Me.lblProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProveedor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProveedor.Location = New System.Drawing.Point(259, 24)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(384, 24)
        Me.lblProveedor.TabIndex = 218
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(13, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(142, 20)
        Me.Label23.TabIndex = 217
        Me.Label23.Text = "Codigo Proveedor:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBuscaProveedor
        '
        Me.btnBuscaProveedor.BackColor = System.Drawing.SystemColors.Control
        Me.btnBuscaProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaProveedor.Image = CType(resources.GetObject("btnBuscaProveedor.Image"), System.Drawing.Image)
        Me.btnBuscaProveedor.Location = New System.Drawing.Point(227, 24)
        Me.btnBuscaProveedor.Name = "btnBuscaProveedor"
        Me.btnBuscaProveedor.Size = New System.Drawing.Size(30, 24)
        Me.btnBuscaProveedor.TabIndex = 216
        Me.btnBuscaProveedor.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(599, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 56)
        Me.Button1.TabIndex = 220
        Me.Button1.Text = "CAMB. FAMILIA"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lstTicket
        '
        Me.lstTicket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstCantidad, Me.lstConcepto, Me.lstPrecio, Me.lstImporte, Me.cCodArticulo, Me.cCodAlmacen, Me.cGrupoTallas, Me.cTalla, Me.cGrupoColores, Me.cColor})
        Me.lstTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTicket.ForeColor = System.Drawing.Color.Navy
        Me.lstTicket.FullRowSelect = True
        Me.lstTicket.GridLines = True
        Me.lstTicket.Location = New System.Drawing.Point(16, 60)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.Size = New System.Drawing.Size(572, 244)
        Me.lstTicket.TabIndex = 221
        Me.lstTicket.UseCompatibleStateImageBehavior = False
        Me.lstTicket.View = System.Windows.Forms.View.Details
        '
        'lstCantidad
        '
        Me.lstCantidad.Text = "Cant."
        Me.lstCantidad.Width = 48
        '
        'lstConcepto
        '
        Me.lstConcepto.Text = "Concepto"
        Me.lstConcepto.Width = 187
        '
        'lstPrecio
        '
        Me.lstPrecio.Text = "Precio"
        Me.lstPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstPrecio.Width = 0
        '
        'lstImporte
        '
        Me.lstImporte.Text = "Importe"
        Me.lstImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstImporte.Width = 0
        '
        'cCodArticulo
        '
        Me.cCodArticulo.Text = "0"
        Me.cCodArticulo.Width = 0
        '
        'cCodAlmacen
        '
        Me.cCodAlmacen.Text = "0"
        Me.cCodAlmacen.Width = 0
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "0"
        Me.cGrupoTallas.Width = 0
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 76
        '
        'cGrupoColores
        '
        Me.cGrupoColores.Text = "0"
        Me.cGrupoColores.Width = 0
        '
        'cColor
        '
        Me.cColor.Text = "Color"
        Me.cColor.Width = 88
        '
        'dlgAlbaranar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(686, 384)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstTicket)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtProveedor)
        Me.Controls.Add(Me.lblProveedor)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.btnBuscaProveedor)
        Me.Controls.Add(Me.ckImprimir)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnDesaparcar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "dlgAlbaranar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Albaranar Conceptos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ckImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnBuscaProveedor As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents lstCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoColores As System.Windows.Forms.ColumnHeader
    Friend WithEvents cColor As System.Windows.Forms.ColumnHeader
End Class
