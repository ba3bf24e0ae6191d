Partial Class dlgOperTPV
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grOperaciones As System.Windows.Forms.GroupBox
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnMovimientos As System.Windows.Forms.Button
    Friend WithEvents btnProveedores As System.Windows.Forms.Button
    Friend WithEvents btnClientes As System.Windows.Forms.Button
    Friend WithEvents btnCajon As System.Windows.Forms.Button
    Friend WithEvents btnListas As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgOperTPV))
        Me.grOperaciones = New System.Windows.Forms.GroupBox()
        Me.btnListas = New System.Windows.Forms.Button()
        Me.btnMovimientos = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnProveedores = New System.Windows.Forms.Button()
        Me.btnClientes = New System.Windows.Forms.Button()
        Me.btnCajon = New System.Windows.Forms.Button()
        Me.Impresoras = New System.Windows.Forms.PrintDialog()
        Me.grOperaciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'grOperaciones
        '
        Me.grOperaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grOperaciones.Controls.Add(Me.btnListas)
        Me.grOperaciones.Controls.Add(Me.btnMovimientos)
        Me.grOperaciones.Controls.Add(Me.btnSalir)
        Me.grOperaciones.Controls.Add(Me.btnProveedores)
        Me.grOperaciones.Controls.Add(Me.btnClientes)
        Me.grOperaciones.Controls.Add(Me.btnCajon)
        Me.grOperaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grOperaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grOperaciones.Location = New System.Drawing.Point(0, 0)
        Me.grOperaciones.Name = "grOperaciones"
        Me.grOperaciones.Size = New System.Drawing.Size(240, 215)
        Me.grOperaciones.TabIndex = 41
        Me.grOperaciones.TabStop = False
        Me.grOperaciones.Text = "OPERACIONES"
        '
        'btnListas
        '
        Me.btnListas.BackColor = System.Drawing.Color.Navy
        Me.btnListas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListas.ForeColor = System.Drawing.Color.White
        Me.btnListas.Image = CType(resources.GetObject("btnListas.Image"), System.Drawing.Image)
        Me.btnListas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnListas.Location = New System.Drawing.Point(9, 150)
        Me.btnListas.Name = "btnListas"
        Me.btnListas.Size = New System.Drawing.Size(111, 57)
        Me.btnListas.TabIndex = 60
        Me.btnListas.Text = "LISTAS DE REGALOS (F5)"
        Me.btnListas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnListas.UseVisualStyleBackColor = False
        '
        'btnMovimientos
        '
        Me.btnMovimientos.BackColor = System.Drawing.Color.Navy
        Me.btnMovimientos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovimientos.ForeColor = System.Drawing.Color.White
        Me.btnMovimientos.Image = CType(resources.GetObject("btnMovimientos.Image"), System.Drawing.Image)
        Me.btnMovimientos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMovimientos.Location = New System.Drawing.Point(126, 87)
        Me.btnMovimientos.Name = "btnMovimientos"
        Me.btnMovimientos.Size = New System.Drawing.Size(108, 57)
        Me.btnMovimientos.TabIndex = 59
        Me.btnMovimientos.Text = "MOVIMIENTO (F9)"
        Me.btnMovimientos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMovimientos.UseVisualStyleBackColor = False
        Me.btnMovimientos.Visible = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Navy
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.White
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(126, 150)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(108, 57)
        Me.btnSalir.TabIndex = 58
        Me.btnSalir.Text = "SALIR (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnProveedores
        '
        Me.btnProveedores.BackColor = System.Drawing.Color.Navy
        Me.btnProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProveedores.ForeColor = System.Drawing.Color.White
        Me.btnProveedores.Image = CType(resources.GetObject("btnProveedores.Image"), System.Drawing.Image)
        Me.btnProveedores.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProveedores.Location = New System.Drawing.Point(126, 24)
        Me.btnProveedores.Name = "btnProveedores"
        Me.btnProveedores.Size = New System.Drawing.Size(108, 57)
        Me.btnProveedores.TabIndex = 9
        Me.btnProveedores.Text = "PROVEEDORES (F3)"
        Me.btnProveedores.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProveedores.UseVisualStyleBackColor = False
        '
        'btnClientes
        '
        Me.btnClientes.BackColor = System.Drawing.Color.Navy
        Me.btnClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClientes.ForeColor = System.Drawing.Color.White
        Me.btnClientes.Image = CType(resources.GetObject("btnClientes.Image"), System.Drawing.Image)
        Me.btnClientes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClientes.Location = New System.Drawing.Point(9, 24)
        Me.btnClientes.Name = "btnClientes"
        Me.btnClientes.Size = New System.Drawing.Size(111, 57)
        Me.btnClientes.TabIndex = 7
        Me.btnClientes.Text = "CLIENTES (F2)"
        Me.btnClientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClientes.UseVisualStyleBackColor = False
        '
        'btnCajon
        '
        Me.btnCajon.BackColor = System.Drawing.Color.Navy
        Me.btnCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCajon.ForeColor = System.Drawing.Color.White
        Me.btnCajon.Image = CType(resources.GetObject("btnCajon.Image"), System.Drawing.Image)
        Me.btnCajon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCajon.Location = New System.Drawing.Point(9, 87)
        Me.btnCajon.Name = "btnCajon"
        Me.btnCajon.Size = New System.Drawing.Size(111, 57)
        Me.btnCajon.TabIndex = 52
        Me.btnCajon.Text = "ABRIR CAJON (F4)"
        Me.btnCajon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCajon.UseVisualStyleBackColor = False
        '
        'dlgOperTPV
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(240, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.grOperaciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgOperTPV"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operaciones"
        Me.grOperaciones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
