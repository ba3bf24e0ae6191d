<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPropiedadesArtPub
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gbArticulo As System.Windows.Forms.GroupBox
    Friend WithEvents lbCodBarras As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbRefFab As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblCdArticulo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label
    Friend WithEvents lbArticulo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tabla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ImgFamilias As System.Windows.Forms.ImageList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPrecio As System.Windows.Forms.Label
    Friend WithEvents Imagen As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents PanelEnvases As System.Windows.Forms.Panel
    Friend WithEvents btnDetalle As System.Windows.Forms.Button
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgPropiedadesArtPub))
        Me.gbArticulo = New System.Windows.Forms.GroupBox
        Me.PanelEnvases = New System.Windows.Forms.Panel
        Me.btnDetalle = New System.Windows.Forms.Button
        Me.Imagen = New System.Windows.Forms.PictureBox
        Me.lblPrecio = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbCodBarras = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbRefFab = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblCdArticulo = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.lbDescripcion = New System.Windows.Forms.Label
        Me.lbArticulo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblStock = New System.Windows.Forms.Label
        Me.Tabla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.ImgFamilias = New System.Windows.Forms.ImageList(Me.components)
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.gbArticulo.SuspendLayout()
        Me.PanelEnvases.SuspendLayout()
        CType(Me.Imagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbArticulo
        '
        Me.gbArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gbArticulo.Controls.Add(Me.PanelEnvases)
        Me.gbArticulo.Controls.Add(Me.Imagen)
        Me.gbArticulo.Controls.Add(Me.lblPrecio)
        Me.gbArticulo.Controls.Add(Me.Label5)
        Me.gbArticulo.Controls.Add(Me.lbCodBarras)
        Me.gbArticulo.Controls.Add(Me.Label13)
        Me.gbArticulo.Controls.Add(Me.lbRefFab)
        Me.gbArticulo.Controls.Add(Me.Label11)
        Me.gbArticulo.Controls.Add(Me.lblCdArticulo)
        Me.gbArticulo.Controls.Add(Me.Label10)
        Me.gbArticulo.Controls.Add(Me.txtObservaciones)
        Me.gbArticulo.Controls.Add(Me.lbDescripcion)
        Me.gbArticulo.Controls.Add(Me.lbArticulo)
        Me.gbArticulo.Controls.Add(Me.Label4)
        Me.gbArticulo.Controls.Add(Me.Label3)
        Me.gbArticulo.Controls.Add(Me.Label2)
        Me.gbArticulo.Controls.Add(Me.lblStock)
        Me.gbArticulo.Controls.Add(Me.Tabla)
        Me.gbArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbArticulo.Location = New System.Drawing.Point(3, 3)
        Me.gbArticulo.Name = "gbArticulo"
        Me.gbArticulo.Size = New System.Drawing.Size(483, 273)
        Me.gbArticulo.TabIndex = 45
        Me.gbArticulo.TabStop = False
        Me.gbArticulo.Text = "CARACTERISTICAS DEL ARTICULO"
        '
        'PanelEnvases
        '
        Me.PanelEnvases.Controls.Add(Me.btnDetalle)
        Me.PanelEnvases.Location = New System.Drawing.Point(6, 183)
        Me.PanelEnvases.Name = "PanelEnvases"
        Me.PanelEnvases.Size = New System.Drawing.Size(453, 87)
        Me.PanelEnvases.TabIndex = 40
        '
        'btnDetalle
        '
        Me.btnDetalle.BackColor = System.Drawing.Color.Navy
        Me.btnDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetalle.ForeColor = System.Drawing.Color.White
        Me.btnDetalle.Image = CType(resources.GetObject("btnDetalle.Image"), System.Drawing.Image)
        Me.btnDetalle.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDetalle.Location = New System.Drawing.Point(3, 6)
        Me.btnDetalle.Name = "btnDetalle"
        Me.btnDetalle.Size = New System.Drawing.Size(228, 55)
        Me.btnDetalle.TabIndex = 35
        Me.btnDetalle.Text = "DETALLE DE STOCK Y PRECIOS DEL ARTICULO POR ENVASES"
        Me.btnDetalle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDetalle.UseVisualStyleBackColor = False
        '
        'Imagen
        '
        Me.Imagen.Image = CType(resources.GetObject("Imagen.Image"), System.Drawing.Image)
        Me.Imagen.Location = New System.Drawing.Point(345, 81)
        Me.Imagen.Name = "Imagen"
        Me.Imagen.Size = New System.Drawing.Size(132, 102)
        Me.Imagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Imagen.TabIndex = 39
        Me.Imagen.TabStop = False
        '
        'lblPrecio
        '
        Me.lblPrecio.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPrecio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrecio.ForeColor = System.Drawing.Color.White
        Me.lblPrecio.Location = New System.Drawing.Point(240, 81)
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.Size = New System.Drawing.Size(99, 16)
        Me.lblPrecio.TabIndex = 38
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(195, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 16)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Precio:"
        '
        'lbCodBarras
        '
        Me.lbCodBarras.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCodBarras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCodBarras.ForeColor = System.Drawing.Color.White
        Me.lbCodBarras.Location = New System.Drawing.Point(294, 20)
        Me.lbCodBarras.Name = "lbCodBarras"
        Me.lbCodBarras.Size = New System.Drawing.Size(183, 16)
        Me.lbCodBarras.TabIndex = 33
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(213, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Cod Barras:"
        '
        'lbRefFab
        '
        Me.lbRefFab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbRefFab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbRefFab.ForeColor = System.Drawing.Color.White
        Me.lbRefFab.Location = New System.Drawing.Point(370, 40)
        Me.lbRefFab.Name = "lbRefFab"
        Me.lbRefFab.Size = New System.Drawing.Size(107, 16)
        Me.lbRefFab.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(315, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 14)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Ref Fab:"
        '
        'lblCdArticulo
        '
        Me.lblCdArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCdArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCdArticulo.ForeColor = System.Drawing.Color.Black
        Me.lblCdArticulo.Location = New System.Drawing.Point(85, 20)
        Me.lblCdArticulo.Name = "lblCdArticulo"
        Me.lblCdArticulo.Size = New System.Drawing.Size(80, 16)
        Me.lblCdArticulo.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Cod Art:"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(6, 99)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(333, 63)
        Me.txtObservaciones.TabIndex = 7
        '
        'lbDescripcion
        '
        Me.lbDescripcion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDescripcion.ForeColor = System.Drawing.Color.White
        Me.lbDescripcion.Location = New System.Drawing.Point(85, 60)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(392, 16)
        Me.lbDescripcion.TabIndex = 5
        '
        'lbArticulo
        '
        Me.lbArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbArticulo.ForeColor = System.Drawing.Color.White
        Me.lbArticulo.Location = New System.Drawing.Point(85, 40)
        Me.lbArticulo.Name = "lbArticulo"
        Me.lbArticulo.Size = New System.Drawing.Size(225, 16)
        Me.lbArticulo.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Observaciones:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Descripción:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Artículo:"
        '
        'lblStock
        '
        Me.lblStock.Location = New System.Drawing.Point(6, 168)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(112, 16)
        Me.lblStock.TabIndex = 26
        Me.lblStock.Text = "Almacén Actual:"
        '
        'Tabla
        '
        Me.Tabla.Location = New System.Drawing.Point(6, 186)
        Me.Tabla.Name = "Tabla"
        Me.Tabla.OcxState = CType(resources.GetObject("Tabla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Tabla.Size = New System.Drawing.Size(453, 84)
        Me.Tabla.TabIndex = 25
        '
        'ImgFamilias
        '
        Me.ImgFamilias.ImageStream = CType(resources.GetObject("ImgFamilias.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgFamilias.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgFamilias.Images.SetKeyName(0, "")
        Me.ImgFamilias.Images.SetKeyName(1, "")
        Me.ImgFamilias.Images.SetKeyName(2, "")
        Me.ImgFamilias.Images.SetKeyName(3, "")
        Me.ImgFamilias.Images.SetKeyName(4, "")
        Me.ImgFamilias.Images.SetKeyName(5, "")
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(201, 282)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(87, 54)
        Me.btnCancelar.TabIndex = 46
        Me.btnCancelar.Text = "SALIR"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'dlgPropiedadesArtPub
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(489, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.gbArticulo)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPropiedadesArtPub"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades del Artículo"
        Me.gbArticulo.ResumeLayout(False)
        Me.gbArticulo.PerformLayout()
        Me.PanelEnvases.ResumeLayout(False)
        CType(Me.Imagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tabla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
