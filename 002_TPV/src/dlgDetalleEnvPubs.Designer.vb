<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDetalleEnvPubs
     Inherits System.Windows.Forms.Form

     'Form overrides dispose to clean up the component list.
     <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overrides Sub Dispose(ByVal disposing As Boolean)
          If disposing AndAlso components IsNot Nothing Then
               components.Dispose()
          End If
          MyBase.Dispose(disposing)
     End Sub

     'Required by the Windows Form Designer
     Private components As System.ComponentModel.IContainer

     Friend WithEvents Tabla As System.Windows.Forms.ListView
     Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
     Friend WithEvents cDescripcion As System.Windows.Forms.ColumnHeader
     Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
     Friend WithEvents cMinimo As System.Windows.Forms.ColumnHeader
     Friend WithEvents cDiferencia As System.Windows.Forms.ColumnHeader
     Friend WithEvents cPrecio As System.Windows.Forms.ColumnHeader
     Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
     Friend WithEvents Label10 As System.Windows.Forms.Label
     Friend WithEvents btnAceptar As System.Windows.Forms.Button

     'NOTE: The following procedure is required by the Windows Form Designer
     'It can be modified using the Windows Form Designer.  
     'Do not modify it using the code editor.
     <System.Diagnostics.DebuggerStepThrough()> _
     Private Sub InitializeComponent()
          Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgDetalleEnvPubs))
          Me.Tabla = New System.Windows.Forms.ListView()
          Me.cCodEnvase = New System.Windows.Forms.ColumnHeader()
          Me.cDescripcion = New System.Windows.Forms.ColumnHeader()
          Me.cCantidad = New System.Windows.Forms.ColumnHeader()
          Me.cMinimo = New System.Windows.Forms.ColumnHeader()
          Me.cDiferencia = New System.Windows.Forms.ColumnHeader()
          Me.cPrecio = New System.Windows.Forms.ColumnHeader()
          Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
          Me.Label10 = New System.Windows.Forms.Label()
          Me.btnAceptar = New System.Windows.Forms.Button()
          Me.SuspendLayout()
          '
          'Tabla
          '
          Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCodEnvase, Me.cDescripcion, Me.cCantidad, Me.cMinimo, Me.cDiferencia, Me.cPrecio})
          Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Tabla.FullRowSelect = True
          Me.Tabla.GridLines = True
          Me.Tabla.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
          Me.Tabla.HideSelection = False
          Me.Tabla.Location = New System.Drawing.Point(3, 42)
          Me.Tabla.MultiSelect = False
          Me.Tabla.Name = "Tabla"
          Me.Tabla.Size = New System.Drawing.Size(921, 363)
          Me.Tabla.TabIndex = 1
          Me.Tabla.View = System.Windows.Forms.View.Details
          '
          'cCodEnvase
          '
          Me.cCodEnvase.Text = "Envase"
          Me.cCodEnvase.Width = 155
          '
          'cDescripcion
          '
          Me.cDescripcion.Text = "Descripción"
          Me.cDescripcion.Width = 302
          '
          'cCantidad
          '
          Me.cCantidad.Text = "Cantidad"
          Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
          Me.cCantidad.Width = 99
          '
          'cMinimo
          '
          Me.cMinimo.Text = "Minimo"
          Me.cMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
          Me.cMinimo.Width = 100
          '
          'cDiferencia
          '
          Me.cDiferencia.Text = "Diferencia"
          Me.cDiferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
          Me.cDiferencia.Width = 101
          '
          'cPrecio
          '
          Me.cPrecio.Text = "Precio"
          Me.cPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
          Me.cPrecio.Width = 132
          '
          'cmbAlmacen
          '
          Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
          Me.cmbAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.cmbAlmacen.Location = New System.Drawing.Point(102, 6)
          Me.cmbAlmacen.Name = "cmbAlmacen"
          Me.cmbAlmacen.Size = New System.Drawing.Size(822, 28)
          Me.cmbAlmacen.TabIndex = 44
          '
          'Label10
          '
          Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label10.ForeColor = System.Drawing.Color.White
          Me.Label10.Location = New System.Drawing.Point(12, 12)
          Me.Label10.Name = "Label10"
          Me.Label10.Size = New System.Drawing.Size(87, 16)
          Me.Label10.TabIndex = 45
          Me.Label10.Text = "Almacen:"
          Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'btnAceptar
          '
          Me.btnAceptar.BackColor = System.Drawing.Color.White
          Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
          Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
          Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
          Me.btnAceptar.Location = New System.Drawing.Point(405, 420)
          Me.btnAceptar.Name = "btnAceptar"
          Me.btnAceptar.Size = New System.Drawing.Size(111, 66)
          Me.btnAceptar.TabIndex = 46
          Me.btnAceptar.Text = "&CERRAR"
          '
          'dlgDetalleEnvPubs
          '
          Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
          Me.BackColor = System.Drawing.Color.Navy
          Me.ClientSize = New System.Drawing.Size(930, 495)
          Me.ControlBox = False
          Me.Controls.Add(Me.btnAceptar)
          Me.Controls.Add(Me.cmbAlmacen)
          Me.Controls.Add(Me.Label10)
          Me.Controls.Add(Me.Tabla)
          Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
          Me.KeyPreview = True
          Me.MaximizeBox = False
          Me.MinimizeBox = False
          Me.Name = "dlgDetalleEnvPubs"
          Me.ShowInTaskbar = False
          Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
          Me.Text = "Detalle de Envases"
          Me.ResumeLayout(False)

     End Sub

End Class
