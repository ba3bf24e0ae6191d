Partial Class dlgTratamientosTPV
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAñadirHistorial As System.Windows.Forms.Button
    Friend WithEvents btnEliminarHistorial As System.Windows.Forms.Button
    Friend WithEvents btnModificarHistorial As System.Windows.Forms.Button
    Friend WithEvents lstTratamientos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgTratamientosTPV))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAñadirHistorial = New System.Windows.Forms.Button()
        Me.btnEliminarHistorial = New System.Windows.Forms.Button()
        Me.btnModificarHistorial = New System.Windows.Forms.Button()
        Me.lstTratamientos = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(204, 345)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 51)
        Me.btnCancelar.TabIndex = 29
        Me.btnCancelar.Text = "&Cerrar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAñadirHistorial
        '
        Me.btnAñadirHistorial.BackColor = System.Drawing.Color.White
        Me.btnAñadirHistorial.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirHistorial.ForeColor = System.Drawing.Color.Green
        Me.btnAñadirHistorial.Location = New System.Drawing.Point(441, 51)
        Me.btnAñadirHistorial.Name = "btnAñadirHistorial"
        Me.btnAñadirHistorial.Size = New System.Drawing.Size(42, 39)
        Me.btnAñadirHistorial.TabIndex = 26
        Me.btnAñadirHistorial.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btnAñadirHistorial, "Añadir Tratamiento")
        '
        'btnEliminarHistorial
        '
        Me.btnEliminarHistorial.BackColor = System.Drawing.Color.White
        Me.btnEliminarHistorial.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarHistorial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminarHistorial.Location = New System.Drawing.Point(441, 93)
        Me.btnEliminarHistorial.Name = "btnEliminarHistorial"
        Me.btnEliminarHistorial.Size = New System.Drawing.Size(42, 39)
        Me.btnEliminarHistorial.TabIndex = 27
        Me.btnEliminarHistorial.Text = "-"
        Me.ToolTip1.SetToolTip(Me.btnEliminarHistorial, "Eliminar Tratamiento")
        '
        'btnModificarHistorial
        '
        Me.btnModificarHistorial.BackColor = System.Drawing.Color.White
        Me.btnModificarHistorial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarHistorial.Image = CType(resources.GetObject("btnModificarHistorial.Image"), System.Drawing.Image)
        Me.btnModificarHistorial.Location = New System.Drawing.Point(441, 9)
        Me.btnModificarHistorial.Name = "btnModificarHistorial"
        Me.btnModificarHistorial.Size = New System.Drawing.Size(42, 39)
        Me.btnModificarHistorial.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.btnModificarHistorial, "Modificar Tratamiento")
        '
        'lstTratamientos
        '
        Me.lstTratamientos.BackColor = System.Drawing.Color.White
        Me.lstTratamientos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTratamientos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstTratamientos.FullRowSelect = True
        Me.lstTratamientos.GridLines = True
        Me.lstTratamientos.HideSelection = False
        Me.lstTratamientos.Location = New System.Drawing.Point(6, 6)
        Me.lstTratamientos.Name = "lstTratamientos"
        Me.lstTratamientos.Size = New System.Drawing.Size(429, 327)
        Me.lstTratamientos.TabIndex = 25
        Me.lstTratamientos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "NTratamiento"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Tratamiento"
        Me.ColumnHeader16.Width = 400
        '
        'dlgTratamientosTPV
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(492, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAñadirHistorial)
        Me.Controls.Add(Me.btnEliminarHistorial)
        Me.Controls.Add(Me.btnModificarHistorial)
        Me.Controls.Add(Me.lstTratamientos)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTratamientosTPV"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tratamientos"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
