<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFamilias
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents Codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstFamilias As System.Windows.Forms.ListView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cPasarAWeb As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFamilias))
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnAñadir = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.lstFamilias = New System.Windows.Forms.ListView
        Me.Codigo = New System.Windows.Forms.ColumnHeader
        Me.Descripcion = New System.Windows.Forms.ColumnHeader
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cPasarAWeb = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'btnQuitar
        '
        Me.btnQuitar.Image = CType(resources.GetObject("btnQuitar.Image"), System.Drawing.Image)
        Me.btnQuitar.Location = New System.Drawing.Point(42, 6)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(30, 27)
        Me.btnQuitar.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnQuitar, "Eliminar Familia")
        '
        'btnAñadir
        '
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.Location = New System.Drawing.Point(9, 6)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(27, 27)
        Me.btnAñadir.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnAñadir, "Añadir Famiila")
        '
        'btnAceptar
        '
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(330, 6)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 27)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "&Cerrar"
        '
        'btnModificar
        '
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.Location = New System.Drawing.Point(78, 6)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(30, 27)
        Me.btnModificar.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnModificar, "Modificar Familia")
        '
        'lstFamilias
        '
        Me.lstFamilias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Codigo, Me.Descripcion, Me.cPasarAWeb})
        Me.lstFamilias.FullRowSelect = True
        Me.lstFamilias.Location = New System.Drawing.Point(6, 36)
        Me.lstFamilias.MultiSelect = False
        Me.lstFamilias.Name = "lstFamilias"
        Me.lstFamilias.Size = New System.Drawing.Size(405, 183)
        Me.lstFamilias.TabIndex = 4
        Me.lstFamilias.View = System.Windows.Forms.View.Details
        '
        'Codigo
        '
        Me.Codigo.Text = ">"
        Me.Codigo.Width = 53
        '
        'Descripcion
        '
        Me.Descripcion.Text = "Descripción"
        Me.Descripcion.Width = 270
        '
        'cPasarAWeb
        '
        Me.cPasarAWeb.Text = "En Web"
        '
        'frmFamilias
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnAceptar
        Me.ClientSize = New System.Drawing.Size(417, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstFamilias)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnQuitar)
        Me.Controls.Add(Me.btnAñadir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFamilias"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CREAR FAMILIAS"
        Me.ResumeLayout(False)

    End Sub

End Class
