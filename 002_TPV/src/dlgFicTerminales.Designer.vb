Partial Class dlgFicTerminales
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents gbLectura As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDetalle As System.Windows.Forms.Label
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpImportar As System.Windows.Forms.TabPage
    Friend WithEvents PanelActualizacion As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents PanelAlmacen As System.Windows.Forms.Panel
    Friend WithEvents PanelSeries As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgFicTerminales))
        Me.gbLectura = New System.Windows.Forms.GroupBox()
        Me.PanelAlmacen = New System.Windows.Forms.Panel()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.lblDetalle = New System.Windows.Forms.Label()
        Me.btnExaminar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpImportar = New System.Windows.Forms.TabPage()
        Me.PanelActualizacion = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.PanelSeries = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSerie = New System.Windows.Forms.ComboBox()
        Me.gbLectura.SuspendLayout()
        Me.PanelAlmacen.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpImportar.SuspendLayout()
        Me.PanelActualizacion.SuspendLayout()
        Me.PanelSeries.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLectura
        '
        Me.gbLectura.Controls.Add(Me.PanelSeries)
        Me.gbLectura.Controls.Add(Me.PanelAlmacen)
        Me.gbLectura.Controls.Add(Me.Label1)
        Me.gbLectura.Controls.Add(Me.txtRuta)
        Me.gbLectura.Controls.Add(Me.lblDetalle)
        Me.gbLectura.Controls.Add(Me.btnExaminar)
        Me.gbLectura.Controls.Add(Me.Label6)
        Me.gbLectura.Location = New System.Drawing.Point(6, 9)
        Me.gbLectura.Name = "gbLectura"
        Me.gbLectura.Size = New System.Drawing.Size(660, 129)
        Me.gbLectura.TabIndex = 1
        Me.gbLectura.TabStop = False
        Me.gbLectura.Text = "Archivo de Lectura/Actualización"
        '
        'PanelAlmacen
        '
        Me.PanelAlmacen.Controls.Add(Me.lblAlmacen)
        Me.PanelAlmacen.Controls.Add(Me.cmbAlmacen)
        Me.PanelAlmacen.Location = New System.Drawing.Point(54, 93)
        Me.PanelAlmacen.Name = "PanelAlmacen"
        Me.PanelAlmacen.Size = New System.Drawing.Size(399, 27)
        Me.PanelAlmacen.TabIndex = 128
        Me.PanelAlmacen.Visible = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(3, 3)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(57, 21)
        Me.lblAlmacen.TabIndex = 127
        Me.lblAlmacen.Text = "Almacén:"
        Me.lblAlmacen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.Location = New System.Drawing.Point(63, 3)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(330, 21)
        Me.cmbAlmacen.TabIndex = 126
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 15)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Detalles del Archivo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(117, 18)
        Me.txtRuta.MaxLength = 32767
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(504, 20)
        Me.txtRuta.TabIndex = 109
        Me.txtRuta.Text = ""
        '
        'lblDetalle
        '
        Me.lblDetalle.BackColor = System.Drawing.SystemColors.Info
        Me.lblDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDetalle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetalle.Location = New System.Drawing.Point(117, 45)
        Me.lblDetalle.Name = "lblDetalle"
        Me.lblDetalle.Size = New System.Drawing.Size(504, 45)
        Me.lblDetalle.TabIndex = 106
        '
        'btnExaminar
        '
        Me.btnExaminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExaminar.Location = New System.Drawing.Point(627, 18)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(24, 21)
        Me.btnExaminar.TabIndex = 108
        Me.btnExaminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnExaminar, "Abrir Archivo")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(18, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 15)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "Ruta del Archivo:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(355, 186)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 30)
        Me.btnCancelar.TabIndex = 144
        Me.btnCancelar.Text = "&Cerrar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(244, 186)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 30)
        Me.btnAceptar.TabIndex = 143
        Me.btnAceptar.Text = "&Importar Datos"
        '
        'AbrirArchivo
        '
        Me.AbrirArchivo.Filter = "Archivos de Lectura/Actualización|*.tpv"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpImportar)
        Me.TabControl1.Location = New System.Drawing.Point(12, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(681, 168)
        Me.TabControl1.TabIndex = 145
        '
        'tpImportar
        '
        Me.tpImportar.Controls.Add(Me.gbLectura)
        Me.tpImportar.Location = New System.Drawing.Point(4, 22)
        Me.tpImportar.Name = "tpImportar"
        Me.tpImportar.Size = New System.Drawing.Size(673, 142)
        Me.tpImportar.TabIndex = 0
        Me.tpImportar.Text = "Importar Datos"
        '
        'PanelActualizacion
        '
        Me.PanelActualizacion.Controls.Add(Me.Label2)
        Me.PanelActualizacion.Controls.Add(Me.Barra)
        Me.PanelActualizacion.Location = New System.Drawing.Point(6, 6)
        Me.PanelActualizacion.Name = "PanelActualizacion"
        Me.PanelActualizacion.Size = New System.Drawing.Size(693, 168)
        Me.PanelActualizacion.TabIndex = 146
        Me.PanelActualizacion.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(219, 21)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Transpasando datos..."
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(6, 48)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(682, 36)
        Me.Barra.TabIndex = 95
        '
        'PanelSeries
        '
        Me.PanelSeries.Controls.Add(Me.Label3)
        Me.PanelSeries.Controls.Add(Me.cmbSerie)
        Me.PanelSeries.Location = New System.Drawing.Point(27, 93)
        Me.PanelSeries.Name = "PanelSeries"
        Me.PanelSeries.Size = New System.Drawing.Size(411, 27)
        Me.PanelSeries.TabIndex = 129
        Me.PanelSeries.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 21)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Serie Entrada:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSerie
        '
        Me.cmbSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerie.Location = New System.Drawing.Point(90, 3)
        Me.cmbSerie.Name = "cmbSerie"
        Me.cmbSerie.Size = New System.Drawing.Size(48, 21)
        Me.cmbSerie.TabIndex = 126
        '
        'dlgFicTerminales
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(705, 229)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PanelActualizacion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFicTerminales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lectura y Actualización de Datos en Terminales"
        Me.gbLectura.ResumeLayout(False)
        Me.PanelAlmacen.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpImportar.ResumeLayout(False)
        Me.PanelActualizacion.ResumeLayout(False)
        Me.PanelSeries.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
