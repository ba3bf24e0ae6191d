<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDetalleCierre
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgDetalleCierre))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnCerrar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImprimir = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Tabla = New System.Windows.Forms.ListView
        Me.cNMovimiento = New System.Windows.Forms.ColumnHeader
        Me.cNTicket = New System.Windows.Forms.ColumnHeader
        Me.cFecha = New System.Windows.Forms.ColumnHeader
        Me.cOperacion = New System.Windows.Forms.ColumnHeader
        Me.cConcepto = New System.Windows.Forms.ColumnHeader
        Me.cVendedor = New System.Windows.Forms.ColumnHeader
        Me.cImporte = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckAbrirCajon = New System.Windows.Forms.CheckBox
        Me.ckDevoluciones = New System.Windows.Forms.CheckBox
        Me.ckTickets = New System.Windows.Forms.CheckBox
        Me.ckSalidas = New System.Windows.Forms.CheckBox
        Me.ckEntradas = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lbTotal = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCerrar, Me.ToolStripSeparator1, Me.btnImprimir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnCerrar
        '
        Me.btnCerrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(23, 22)
        Me.btnCerrar.Text = "ToolStripButton1"
        Me.btnCerrar.ToolTipText = "Cerrar Ventana"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnImprimir
        '
        Me.btnImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImprimir.Image = CType(resources.GetObject("btnImprimir.Image"), System.Drawing.Image)
        Me.btnImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(23, 22)
        Me.btnImprimir.Text = "ToolStripButton2"
        Me.btnImprimir.ToolTipText = "Imprimir Movimientos"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(1008, 639)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tabla)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(5, 53)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox2.Size = New System.Drawing.Size(998, 581)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Movimientos de Cierre"
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cNMovimiento, Me.cNTicket, Me.cFecha, Me.cOperacion, Me.cConcepto, Me.cVendedor, Me.cImporte})
        Me.Tabla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.ForeColor = System.Drawing.Color.Black
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HideSelection = False
        Me.Tabla.Location = New System.Drawing.Point(5, 18)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(988, 526)
        Me.Tabla.TabIndex = 2
        Me.Tabla.UseCompatibleStateImageBehavior = False
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cNMovimiento
        '
        Me.cNMovimiento.Text = "Nº Mov."
        Me.cNMovimiento.Width = 80
        '
        'cNTicket
        '
        Me.cNTicket.Text = "Ticket"
        Me.cNTicket.Width = 112
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 120
        '
        'cOperacion
        '
        Me.cOperacion.Text = "Operación"
        Me.cOperacion.Width = 120
        '
        'cConcepto
        '
        Me.cConcepto.Text = "Concepto"
        Me.cConcepto.Width = 350
        '
        'cVendedor
        '
        Me.cVendedor.Text = "Vendedor"
        Me.cVendedor.Width = 70
        '
        'cImporte
        '
        Me.cImporte.Text = "Importe"
        Me.cImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cImporte.Width = 94
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckAbrirCajon)
        Me.GroupBox1.Controls.Add(Me.ckDevoluciones)
        Me.GroupBox1.Controls.Add(Me.ckTickets)
        Me.GroupBox1.Controls.Add(Me.ckSalidas)
        Me.GroupBox1.Controls.Add(Me.ckEntradas)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(998, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtrar Movimientos"
        '
        'ckAbrirCajon
        '
        Me.ckAbrirCajon.AutoSize = True
        Me.ckAbrirCajon.Checked = True
        Me.ckAbrirCajon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAbrirCajon.Location = New System.Drawing.Point(442, 19)
        Me.ckAbrirCajon.Name = "ckAbrirCajon"
        Me.ckAbrirCajon.Size = New System.Drawing.Size(154, 17)
        Me.ckAbrirCajon.TabIndex = 4
        Me.ckAbrirCajon.Text = "Aperturas de Cajon Manual"
        Me.ckAbrirCajon.UseVisualStyleBackColor = True
        '
        'ckDevoluciones
        '
        Me.ckDevoluciones.AutoSize = True
        Me.ckDevoluciones.Checked = True
        Me.ckDevoluciones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDevoluciones.Location = New System.Drawing.Point(317, 19)
        Me.ckDevoluciones.Name = "ckDevoluciones"
        Me.ckDevoluciones.Size = New System.Drawing.Size(91, 17)
        Me.ckDevoluciones.TabIndex = 3
        Me.ckDevoluciones.Text = "Devoluciones"
        Me.ckDevoluciones.UseVisualStyleBackColor = True
        '
        'ckTickets
        '
        Me.ckTickets.AutoSize = True
        Me.ckTickets.Checked = True
        Me.ckTickets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckTickets.Location = New System.Drawing.Point(222, 19)
        Me.ckTickets.Name = "ckTickets"
        Me.ckTickets.Size = New System.Drawing.Size(61, 17)
        Me.ckTickets.TabIndex = 2
        Me.ckTickets.Text = "Tickets"
        Me.ckTickets.UseVisualStyleBackColor = True
        '
        'ckSalidas
        '
        Me.ckSalidas.AutoSize = True
        Me.ckSalidas.Checked = True
        Me.ckSalidas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSalidas.Location = New System.Drawing.Point(26, 19)
        Me.ckSalidas.Name = "ckSalidas"
        Me.ckSalidas.Size = New System.Drawing.Size(60, 17)
        Me.ckSalidas.TabIndex = 1
        Me.ckSalidas.Text = "Salidas"
        Me.ckSalidas.UseVisualStyleBackColor = True
        '
        'ckEntradas
        '
        Me.ckEntradas.AutoSize = True
        Me.ckEntradas.Checked = True
        Me.ckEntradas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckEntradas.Location = New System.Drawing.Point(120, 19)
        Me.ckEntradas.Name = "ckEntradas"
        Me.ckEntradas.Size = New System.Drawing.Size(68, 17)
        Me.ckEntradas.TabIndex = 0
        Me.ckEntradas.Text = "Entradas"
        Me.ckEntradas.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(5, 544)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(988, 32)
        Me.Panel2.TabIndex = 3
        '
        'lbTotal
        '
        Me.lbTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTotal.ForeColor = System.Drawing.Color.Navy
        Me.lbTotal.Location = New System.Drawing.Point(162, 6)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(109, 20)
        Me.lbTotal.TabIndex = 70
        Me.lbTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.lbTotal)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(702, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(286, 32)
        Me.Panel3.TabIndex = 71
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(122, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 71
        Me.Label17.Text = "Total:"
        '
        'dlgDetalleCierre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 664)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "dlgDetalleCierre"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalle del Cierre"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cNTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cOperacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents cImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckAbrirCajon As System.Windows.Forms.CheckBox
    Friend WithEvents ckDevoluciones As System.Windows.Forms.CheckBox
    Friend WithEvents ckTickets As System.Windows.Forms.CheckBox
    Friend WithEvents ckSalidas As System.Windows.Forms.CheckBox
    Friend WithEvents ckEntradas As System.Windows.Forms.CheckBox
    Friend WithEvents cNMovimiento As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cVendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
