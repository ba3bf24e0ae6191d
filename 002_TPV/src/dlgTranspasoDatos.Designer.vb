<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTranspasoDatos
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

    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelActualizacion As System.Windows.Forms.Panel
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpImportar As System.Windows.Forms.TabPage
    Friend WithEvents gbLectura As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblUltimo As System.Windows.Forms.Label
    Friend WithEvents sdGuardarFichero As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblDetalle As System.Windows.Forms.Label
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgTranspasoDatos))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExaminar = New System.Windows.Forms.Button
        Me.PanelActualizacion = New System.Windows.Forms.Panel
        Me.lblDetalle = New System.Windows.Forms.Label
        Me.Barra = New System.Windows.Forms.ProgressBar
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpImportar = New System.Windows.Forms.TabPage
        Me.gbLectura = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpHasta = New System.Windows.Forms.DateTimePicker
        Me.dpDesde = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRuta = New System.Windows.Forms.TextBox
        Me.lblUltimo = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.sdGuardarFichero = New System.Windows.Forms.SaveFileDialog
        Me.PanelActualizacion.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpImportar.SuspendLayout()
        Me.gbLectura.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(359, 174)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(117, 30)
        Me.btnCancelar.TabIndex = 148
        Me.btnCancelar.Text = "&Cerrar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(235, 174)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(117, 30)
        Me.btnAceptar.TabIndex = 147
        Me.btnAceptar.Text = "&Traspasar Datos"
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
        'PanelActualizacion
        '
        Me.PanelActualizacion.Controls.Add(Me.lblDetalle)
        Me.PanelActualizacion.Controls.Add(Me.Barra)
        Me.PanelActualizacion.Location = New System.Drawing.Point(9, 9)
        Me.PanelActualizacion.Name = "PanelActualizacion"
        Me.PanelActualizacion.Size = New System.Drawing.Size(693, 153)
        Me.PanelActualizacion.TabIndex = 150
        Me.PanelActualizacion.Visible = False
        '
        'lblDetalle
        '
        Me.lblDetalle.Location = New System.Drawing.Point(12, 27)
        Me.lblDetalle.Name = "lblDetalle"
        Me.lblDetalle.Size = New System.Drawing.Size(666, 21)
        Me.lblDetalle.TabIndex = 96
        Me.lblDetalle.Text = "Traspasando datos..."
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(6, 48)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(682, 36)
        Me.Barra.TabIndex = 95
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpImportar)
        Me.TabControl1.Location = New System.Drawing.Point(15, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(681, 147)
        Me.TabControl1.TabIndex = 149
        '
        'tpImportar
        '
        Me.tpImportar.Controls.Add(Me.gbLectura)
        Me.tpImportar.Location = New System.Drawing.Point(4, 22)
        Me.tpImportar.Name = "tpImportar"
        Me.tpImportar.Size = New System.Drawing.Size(673, 121)
        Me.tpImportar.TabIndex = 0
        Me.tpImportar.Text = "Transpasar Datos de Ventas"
        '
        'gbLectura
        '
        Me.gbLectura.Controls.Add(Me.Label4)
        Me.gbLectura.Controls.Add(Me.Label3)
        Me.gbLectura.Controls.Add(Me.dpHasta)
        Me.gbLectura.Controls.Add(Me.dpDesde)
        Me.gbLectura.Controls.Add(Me.Label1)
        Me.gbLectura.Controls.Add(Me.txtRuta)
        Me.gbLectura.Controls.Add(Me.lblUltimo)
        Me.gbLectura.Controls.Add(Me.btnExaminar)
        Me.gbLectura.Controls.Add(Me.Label6)
        Me.gbLectura.Location = New System.Drawing.Point(6, 9)
        Me.gbLectura.Name = "gbLectura"
        Me.gbLectura.Size = New System.Drawing.Size(660, 108)
        Me.gbLectura.TabIndex = 1
        Me.gbLectura.TabStop = False
        Me.gbLectura.Text = "Archivo de Lectura/Actualización"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(276, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "Hasta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 15)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "Transpasar Ventas Desde:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dpHasta
        '
        Me.dpHasta.CustomFormat = "dd/MM/yy"
        Me.dpHasta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpHasta.Location = New System.Drawing.Point(324, 72)
        Me.dpHasta.Name = "dpHasta"
        Me.dpHasta.Size = New System.Drawing.Size(99, 21)
        Me.dpHasta.TabIndex = 131
        '
        'dpDesde
        '
        Me.dpDesde.CustomFormat = "dd/MM/yy"
        Me.dpDesde.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDesde.Location = New System.Drawing.Point(168, 72)
        Me.dpDesde.Name = "dpDesde"
        Me.dpDesde.Size = New System.Drawing.Size(99, 21)
        Me.dpDesde.TabIndex = 130
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 15)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Información Último Transpaso:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(168, 18)
        Me.txtRuta.MaxLength = 32767
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(453, 20)
        Me.txtRuta.TabIndex = 109
        '
        'lblUltimo
        '
        Me.lblUltimo.BackColor = System.Drawing.SystemColors.Info
        Me.lblUltimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUltimo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimo.Location = New System.Drawing.Point(168, 45)
        Me.lblUltimo.Name = "lblUltimo"
        Me.lblUltimo.Size = New System.Drawing.Size(453, 21)
        Me.lblUltimo.TabIndex = 106
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 15)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "Ruta del Archivo a Generar:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sdGuardarFichero
        '
        Me.sdGuardarFichero.DefaultExt = "tpv"
        Me.sdGuardarFichero.FileName = "Transpaso.tpv"
        Me.sdGuardarFichero.Filter = "Archivos de Transpaso *.tpv|*.tpv"
        Me.sdGuardarFichero.Title = "Indicar la Ruta del Fichero a Generar"
        '
        'dlgTranspasoDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(711, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.PanelActualizacion)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTranspasoDatos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transpasar Datos"
        Me.PanelActualizacion.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpImportar.ResumeLayout(False)
        Me.gbLectura.ResumeLayout(False)
        Me.gbLectura.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
