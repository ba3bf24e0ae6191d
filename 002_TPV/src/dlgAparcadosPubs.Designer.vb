<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAparcadosPubs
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAparcadosPubs))
        Me.Tabla = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.lbVenta1 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.lstCantidad = New System.Windows.Forms.ColumnHeader
        Me.cTalla = New System.Windows.Forms.ColumnHeader
        Me.cGrupoTallas = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstConcepto = New System.Windows.Forms.ColumnHeader
        Me.lstImporte = New System.Windows.Forms.ColumnHeader
        Me.btnDesaparcar = New System.Windows.Forms.Button
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstPrecio = New System.Windows.Forms.ColumnHeader
        Me.lblTicket = New System.Windows.Forms.Label
        Me.lstTicket = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.cEnvase = New System.Windows.Forms.ColumnHeader
        Me.cEnCocina = New System.Windows.Forms.ColumnHeader
        Me.cmbVendedores = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.ForeColor = System.Drawing.Color.Navy
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HideSelection = False
        Me.Tabla.Location = New System.Drawing.Point(6, 93)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(486, 465)
        Me.Tabla.TabIndex = 100
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ">"
        Me.ColumnHeader1.Width = 34
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nº Ticket"
        Me.ColumnHeader2.Width = 199
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Codigo"
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Mesa"
        Me.ColumnHeader4.Width = 222
        '
        'lbVenta1
        '
        Me.lbVenta1.BackColor = System.Drawing.Color.White
        Me.lbVenta1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVenta1.ForeColor = System.Drawing.Color.Navy
        Me.lbVenta1.Location = New System.Drawing.Point(501, 531)
        Me.lbVenta1.Name = "lbVenta1"
        Me.lbVenta1.Size = New System.Drawing.Size(405, 27)
        Me.lbVenta1.TabIndex = 107
        Me.lbVenta1.Text = "TOTAL TICKET: 00,00"
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(672, 18)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(156, 45)
        Me.btnCancelar.TabIndex = 103
        Me.btnCancelar.Text = "&CANCELAR"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'lstCantidad
        '
        Me.lstCantidad.Text = "Cant."
        Me.lstCantidad.Width = 48
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 0
        '
        'cGrupoTallas
        '
        Me.cGrupoTallas.Text = "GrupoTallas"
        Me.cGrupoTallas.Width = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(243, 16)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "TICKETS APARCADOS"
        '
        'lstConcepto
        '
        Me.lstConcepto.Text = "Concepto"
        Me.lstConcepto.Width = 207
        '
        'lstImporte
        '
        Me.lstImporte.Text = "Importe"
        Me.lstImporte.Width = 64
        '
        'btnDesaparcar
        '
        Me.btnDesaparcar.BackColor = System.Drawing.Color.White
        Me.btnDesaparcar.Enabled = False
        Me.btnDesaparcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesaparcar.ForeColor = System.Drawing.Color.Navy
        Me.btnDesaparcar.Image = CType(resources.GetObject("btnDesaparcar.Image"), System.Drawing.Image)
        Me.btnDesaparcar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesaparcar.Location = New System.Drawing.Point(504, 18)
        Me.btnDesaparcar.Name = "btnDesaparcar"
        Me.btnDesaparcar.Size = New System.Drawing.Size(165, 45)
        Me.btnDesaparcar.TabIndex = 102
        Me.btnDesaparcar.Text = "&DESAPARCAR (F3)"
        Me.btnDesaparcar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDesaparcar.UseVisualStyleBackColor = False
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Cod. Articulo"
        Me.ColumnHeader5.Width = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(285, 18)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "CAMARERO"
        '
        'lstPrecio
        '
        Me.lstPrecio.Text = "Precio"
        '
        'lblTicket
        '
        Me.lblTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicket.ForeColor = System.Drawing.Color.White
        Me.lblTicket.Location = New System.Drawing.Point(501, 72)
        Me.lblTicket.Name = "lblTicket"
        Me.lblTicket.Size = New System.Drawing.Size(292, 18)
        Me.lblTicket.TabIndex = 106
        Me.lblTicket.Text = "TICKET:"
        '
        'lstTicket
        '
        Me.lstTicket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstCantidad, Me.lstConcepto, Me.lstPrecio, Me.lstImporte, Me.ColumnHeader5, Me.ColumnHeader6, Me.cGrupoTallas, Me.cTalla, Me.cEnvase, Me.cEnCocina})
        Me.lstTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTicket.ForeColor = System.Drawing.Color.Navy
        Me.lstTicket.FullRowSelect = True
        Me.lstTicket.GridLines = True
        Me.lstTicket.HideSelection = False
        Me.lstTicket.Location = New System.Drawing.Point(501, 93)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.Size = New System.Drawing.Size(405, 432)
        Me.lstTicket.TabIndex = 101
        Me.lstTicket.UseCompatibleStateImageBehavior = False
        Me.lstTicket.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Nº Almacen"
        Me.ColumnHeader6.Width = 0
        '
        'cEnvase
        '
        Me.cEnvase.Text = "Envase"
        Me.cEnvase.Width = 0
        '
        'cEnCocina
        '
        Me.cEnCocina.Text = "En Cocina"
        Me.cEnCocina.Width = 0
        '
        'cmbVendedores
        '
        Me.cmbVendedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVendedores.Location = New System.Drawing.Point(6, 24)
        Me.cmbVendedores.Name = "cmbVendedores"
        Me.cmbVendedores.Size = New System.Drawing.Size(486, 32)
        Me.cmbVendedores.TabIndex = 0
        '
        'dlgAparcadosPubs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(910, 563)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbVendedores)
        Me.Controls.Add(Me.Tabla)
        Me.Controls.Add(Me.lbVenta1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDesaparcar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTicket)
        Me.Controls.Add(Me.lstTicket)
        Me.ForeColor = System.Drawing.Color.White
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAparcadosPubs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TICKETS APARCADOS"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbVenta1 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lstCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDesaparcar As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTicket As System.Windows.Forms.Label
    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbVendedores As System.Windows.Forms.ComboBox
    Friend WithEvents cEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents cEnCocina As System.Windows.Forms.ColumnHeader
End Class
