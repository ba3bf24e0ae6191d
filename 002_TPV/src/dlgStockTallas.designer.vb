<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgStockTallas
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

    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cMinimo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDiferencia As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgStockTallas))
        Me.Tabla = New System.Windows.Forms.ListView()
        Me.cTalla = New System.Windows.Forms.ColumnHeader()
        Me.cDescripcion = New System.Windows.Forms.ColumnHeader()
        Me.cCantidad = New System.Windows.Forms.ColumnHeader()
        Me.cMinimo = New System.Windows.Forms.ColumnHeader()
        Me.cDiferencia = New System.Windows.Forms.ColumnHeader()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Tabla
        '
        Me.Tabla.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cTalla, Me.cDescripcion, Me.cCantidad, Me.cMinimo, Me.cDiferencia})
        Me.Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabla.FullRowSelect = True
        Me.Tabla.GridLines = True
        Me.Tabla.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Tabla.HideSelection = False
        Me.Tabla.Location = New System.Drawing.Point(3, 39)
        Me.Tabla.MultiSelect = False
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Size = New System.Drawing.Size(873, 525)
        Me.Tabla.TabIndex = 3
        Me.Tabla.View = System.Windows.Forms.View.Details
        '
        'cTalla
        '
        Me.cTalla.Text = "Talla"
        Me.cTalla.Width = 120
        '
        'cDescripcion
        '
        Me.cDescripcion.Text = "Descripción"
        Me.cDescripcion.Width = 369
        '
        'cCantidad
        '
        Me.cCantidad.Text = "Cantidad"
        Me.cCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCantidad.Width = 124
        '
        'cMinimo
        '
        Me.cMinimo.Text = "Minimo"
        Me.cMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cMinimo.Width = 117
        '
        'cDiferencia
        '
        Me.cDiferencia.Text = "Diferencia"
        Me.cDiferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDiferencia.Width = 111
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(384, 573)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(111, 30)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&CERRAR"
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlmacen.Location = New System.Drawing.Point(123, 6)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(648, 28)
        Me.cmbAlmacen.TabIndex = 42
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(33, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 16)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Almacen:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgStockTallas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(880, 608)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbAlmacen)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Tabla)
        Me.Controls.Add(Me.btnAceptar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgStockTallas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock del Artículo '"
        Me.ResumeLayout(False)

    End Sub
End Class
