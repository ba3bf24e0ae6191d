<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCierre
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbSalUltimo As System.Windows.Forms.Label
    Friend WithEvents lbUltimo As System.Windows.Forms.Label
    Friend WithEvents lbCountTickets As System.Windows.Forms.Label
    Friend WithEvents lbSumTickets As System.Windows.Forms.Label
    Friend WithEvents lbSalidas As System.Windows.Forms.Label
    Friend WithEvents lbEntradas As System.Windows.Forms.Label
    Friend WithEvents lbSalActual As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbCountDevoluciones As System.Windows.Forms.Label
    Friend WithEvents lbSumDevoluciones As System.Windows.Forms.Label
    Friend WithEvents lbVendedor As System.Windows.Forms.Label
    Friend WithEvents lblCaja As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lstIVA As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBaseImp As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTipoIVA As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCuotaIva As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblBase As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbCobradoEfectivo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbCobradoTarjeta As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbDevolucionTajeta As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lbDevolucionEfectivo As System.Windows.Forms.Label
    Friend WithEvents lblCajon As System.Windows.Forms.Label
    Friend WithEvents lblNumCierre As System.Windows.Forms.Label
    Friend WithEvents cRecargo As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbCountTickets = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbSumTickets = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbSalidas = New System.Windows.Forms.Label
        Me.lbEntradas = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lbSalUltimo = New System.Windows.Forms.Label
        Me.lbUltimo = New System.Windows.Forms.Label
        Me.lbSalActual = New System.Windows.Forms.Label
        Me.lbVendedor = New System.Windows.Forms.Label
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbCountDevoluciones = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbSumDevoluciones = New System.Windows.Forms.Label
        Me.lblCaja = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lstIVA = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cBaseImp = New System.Windows.Forms.ColumnHeader
        Me.cTipoIVA = New System.Windows.Forms.ColumnHeader
        Me.cRecargo = New System.Windows.Forms.ColumnHeader
        Me.cCuotaIva = New System.Windows.Forms.ColumnHeader
        Me.cTotal = New System.Windows.Forms.ColumnHeader
        Me.lblBase = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbCobradoEfectivo = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbCobradoTarjeta = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbDevolucionTajeta = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lbDevolucionEfectivo = New System.Windows.Forms.Label
        Me.lblCajon = New System.Windows.Forms.Label
        Me.lblNumCierre = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ÚLTIMO CIERRE:"
        '
        'lbCountTickets
        '
        Me.lbCountTickets.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCountTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCountTickets.ForeColor = System.Drawing.Color.Navy
        Me.lbCountTickets.Location = New System.Drawing.Point(528, 192)
        Me.lbCountTickets.Name = "lbCountTickets"
        Me.lbCountTickets.Size = New System.Drawing.Size(144, 16)
        Me.lbCountTickets.TabIndex = 1
        Me.lbCountTickets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(208, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "SALDO ÚLTIMO CIERRE:"
        '
        'lbSumTickets
        '
        Me.lbSumTickets.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbSumTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSumTickets.ForeColor = System.Drawing.Color.Navy
        Me.lbSumTickets.Location = New System.Drawing.Point(528, 264)
        Me.lbSumTickets.Name = "lbSumTickets"
        Me.lbSumTickets.Size = New System.Drawing.Size(144, 16)
        Me.lbSumTickets.TabIndex = 3
        Me.lbSumTickets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(392, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "TICKETS REALIZADOS DESDE EL ÚLTIMO CIERRE:"
        '
        'lbSalidas
        '
        Me.lbSalidas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbSalidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalidas.ForeColor = System.Drawing.Color.Navy
        Me.lbSalidas.Location = New System.Drawing.Point(528, 384)
        Me.lbSalidas.Name = "lbSalidas"
        Me.lbSalidas.Size = New System.Drawing.Size(144, 16)
        Me.lbSalidas.TabIndex = 6
        Me.lbSalidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbEntradas
        '
        Me.lbEntradas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbEntradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEntradas.ForeColor = System.Drawing.Color.Navy
        Me.lbEntradas.Location = New System.Drawing.Point(528, 408)
        Me.lbEntradas.Name = "lbEntradas"
        Me.lbEntradas.Size = New System.Drawing.Size(144, 16)
        Me.lbEntradas.TabIndex = 7
        Me.lbEntradas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 384)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(432, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "IMPORTE TOTAL DE SALIDAS DESDE EL ÚLTIMO CIERRE:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 408)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(448, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "IMPORTE TOTAL DE ENTRADAS DESDE EL ÚLTIMO CIERRE:"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 432)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "SALDO ACTUAL EN CAJA:"
        '
        'lbSalUltimo
        '
        Me.lbSalUltimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbSalUltimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalUltimo.ForeColor = System.Drawing.Color.Navy
        Me.lbSalUltimo.Location = New System.Drawing.Point(528, 168)
        Me.lbSalUltimo.Name = "lbSalUltimo"
        Me.lbSalUltimo.Size = New System.Drawing.Size(144, 16)
        Me.lbSalUltimo.TabIndex = 12
        Me.lbSalUltimo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbUltimo
        '
        Me.lbUltimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbUltimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUltimo.ForeColor = System.Drawing.Color.Navy
        Me.lbUltimo.Location = New System.Drawing.Point(528, 144)
        Me.lbUltimo.Name = "lbUltimo"
        Me.lbUltimo.Size = New System.Drawing.Size(144, 16)
        Me.lbUltimo.TabIndex = 13
        Me.lbUltimo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSalActual
        '
        Me.lbSalActual.BackColor = System.Drawing.Color.White
        Me.lbSalActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalActual.ForeColor = System.Drawing.Color.Navy
        Me.lbSalActual.Location = New System.Drawing.Point(528, 432)
        Me.lbSalActual.Name = "lbSalActual"
        Me.lbSalActual.Size = New System.Drawing.Size(144, 16)
        Me.lbSalActual.TabIndex = 14
        Me.lbSalActual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbVendedor
        '
        Me.lbVendedor.BackColor = System.Drawing.Color.White
        Me.lbVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVendedor.ForeColor = System.Drawing.Color.Navy
        Me.lbVendedor.Location = New System.Drawing.Point(24, 40)
        Me.lbVendedor.Name = "lbVendedor"
        Me.lbVendedor.Size = New System.Drawing.Size(648, 24)
        Me.lbVendedor.TabIndex = 15
        Me.lbVendedor.Text = "VENDEDOR:  "
        Me.lbVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Navy
        Me.btnAceptar.Location = New System.Drawing.Point(220, 608)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(120, 40)
        Me.btnAceptar.TabIndex = 16
        Me.btnAceptar.Text = "ACEPTAR"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.White
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.btnCancelar.Location = New System.Drawing.Point(356, 608)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(120, 40)
        Me.btnCancelar.TabIndex = 17
        Me.btnCancelar.Text = "CANCELAR"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 288)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(424, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "DEVOLUCIONES REALIZADAS DESDE EL ÚLTIMO CIERRE:"
        '
        'lbCountDevoluciones
        '
        Me.lbCountDevoluciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCountDevoluciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCountDevoluciones.ForeColor = System.Drawing.Color.Navy
        Me.lbCountDevoluciones.Location = New System.Drawing.Point(528, 288)
        Me.lbCountDevoluciones.Name = "lbCountDevoluciones"
        Me.lbCountDevoluciones.Size = New System.Drawing.Size(144, 16)
        Me.lbCountDevoluciones.TabIndex = 18
        Me.lbCountDevoluciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(480, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "IMPORTE TOTAL DE LAS DEVOLUCIONES DESDE EL ÚLTIMO CIERRE:"
        '
        'lbSumDevoluciones
        '
        Me.lbSumDevoluciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbSumDevoluciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSumDevoluciones.ForeColor = System.Drawing.Color.Navy
        Me.lbSumDevoluciones.Location = New System.Drawing.Point(528, 360)
        Me.lbSumDevoluciones.Name = "lbSumDevoluciones"
        Me.lbSumDevoluciones.Size = New System.Drawing.Size(144, 16)
        Me.lbSumDevoluciones.TabIndex = 20
        Me.lbSumDevoluciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaja
        '
        Me.lblCaja.BackColor = System.Drawing.Color.White
        Me.lblCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaja.ForeColor = System.Drawing.Color.Navy
        Me.lblCaja.Location = New System.Drawing.Point(24, 8)
        Me.lblCaja.Name = "lblCaja"
        Me.lblCaja.Size = New System.Drawing.Size(648, 24)
        Me.lblCaja.TabIndex = 22
        Me.lblCaja.Text = "CIERRE DE CAJA DE LA SERIE"
        Me.lblCaja.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 264)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(424, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "IMPORTE TOTAL DE LOS TICKETS COBRADO:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 456)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(288, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "DESGLOSE DEL TOTAL RECAUDADO:"
        '
        'lstIVA
        '
        Me.lstIVA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.cBaseImp, Me.cTipoIVA, Me.cRecargo, Me.cCuotaIva, Me.cTotal})
        Me.lstIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstIVA.FullRowSelect = True
        Me.lstIVA.Location = New System.Drawing.Point(220, 475)
        Me.lstIVA.MultiSelect = False
        Me.lstIVA.Name = "lstIVA"
        Me.lstIVA.Size = New System.Drawing.Size(452, 72)
        Me.lstIVA.TabIndex = 44
        Me.lstIVA.UseCompatibleStateImageBehavior = False
        Me.lstIVA.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 0
        '
        'cBaseImp
        '
        Me.cBaseImp.Text = "Base Imp."
        Me.cBaseImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cBaseImp.Width = 80
        '
        'cTipoIVA
        '
        Me.cTipoIVA.Text = "Tipo IVA"
        Me.cTipoIVA.Width = 62
        '
        'cRecargo
        '
        Me.cRecargo.Text = "Recargo"
        Me.cRecargo.Width = 63
        '
        'cCuotaIva
        '
        Me.cCuotaIva.Text = "Cuota IVA"
        Me.cCuotaIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cCuotaIva.Width = 71
        '
        'cTotal
        '
        Me.cTotal.Text = "Total"
        Me.cTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cTotal.Width = 86
        '
        'lblBase
        '
        Me.lblBase.BackColor = System.Drawing.Color.White
        Me.lblBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBase.ForeColor = System.Drawing.Color.Navy
        Me.lblBase.Location = New System.Drawing.Point(218, 555)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.Size = New System.Drawing.Size(104, 16)
        Me.lblBase.TabIndex = 46
        Me.lblBase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Navy
        Me.lblTotal.Location = New System.Drawing.Point(484, 555)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(104, 16)
        Me.lblTotal.TabIndex = 47
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(23, 555)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(189, 16)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "TOTAL BASE IMPONIBLE:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(417, 555)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 16)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "TOTAL:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 240)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(424, 16)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "IMPORTE DE LOS TICKETS COBRADOS EN TARJETA:"
        '
        'lbCobradoEfectivo
        '
        Me.lbCobradoEfectivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCobradoEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCobradoEfectivo.ForeColor = System.Drawing.Color.Navy
        Me.lbCobradoEfectivo.Location = New System.Drawing.Point(528, 216)
        Me.lbCobradoEfectivo.Name = "lbCobradoEfectivo"
        Me.lbCobradoEfectivo.Size = New System.Drawing.Size(144, 16)
        Me.lbCobradoEfectivo.TabIndex = 52
        Me.lbCobradoEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 216)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(424, 16)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "IMPORTE DE LOS TICKETS COBRADOS EN EFECTIVO:"
        '
        'lbCobradoTarjeta
        '
        Me.lbCobradoTarjeta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCobradoTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCobradoTarjeta.ForeColor = System.Drawing.Color.Navy
        Me.lbCobradoTarjeta.Location = New System.Drawing.Point(528, 240)
        Me.lbCobradoTarjeta.Name = "lbCobradoTarjeta"
        Me.lbCobradoTarjeta.Size = New System.Drawing.Size(144, 16)
        Me.lbCobradoTarjeta.TabIndex = 50
        Me.lbCobradoTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 336)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(472, 16)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "IMPORTE DE LAS DEVOLUCIONES EN TARJETA:"
        '
        'lbDevolucionTajeta
        '
        Me.lbDevolucionTajeta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbDevolucionTajeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDevolucionTajeta.ForeColor = System.Drawing.Color.Navy
        Me.lbDevolucionTajeta.Location = New System.Drawing.Point(528, 336)
        Me.lbDevolucionTajeta.Name = "lbDevolucionTajeta"
        Me.lbDevolucionTajeta.Size = New System.Drawing.Size(144, 16)
        Me.lbDevolucionTajeta.TabIndex = 56
        Me.lbDevolucionTajeta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(24, 312)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(472, 16)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "IMPORTE DE LAS DEVOLUCIONES EN EFECTIVO:"
        '
        'lbDevolucionEfectivo
        '
        Me.lbDevolucionEfectivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbDevolucionEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDevolucionEfectivo.ForeColor = System.Drawing.Color.Navy
        Me.lbDevolucionEfectivo.Location = New System.Drawing.Point(528, 312)
        Me.lbDevolucionEfectivo.Name = "lbDevolucionEfectivo"
        Me.lbDevolucionEfectivo.Size = New System.Drawing.Size(144, 16)
        Me.lbDevolucionEfectivo.TabIndex = 54
        Me.lbDevolucionEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCajon
        '
        Me.lblCajon.BackColor = System.Drawing.Color.White
        Me.lblCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCajon.ForeColor = System.Drawing.Color.Navy
        Me.lblCajon.Location = New System.Drawing.Point(24, 72)
        Me.lblCajon.Name = "lblCajon"
        Me.lblCajon.Size = New System.Drawing.Size(648, 24)
        Me.lblCajon.TabIndex = 58
        Me.lblCajon.Text = "CAJÓN:  "
        Me.lblCajon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumCierre
        '
        Me.lblNumCierre.BackColor = System.Drawing.Color.White
        Me.lblNumCierre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumCierre.ForeColor = System.Drawing.Color.Navy
        Me.lblNumCierre.Location = New System.Drawing.Point(24, 104)
        Me.lblNumCierre.Name = "lblNumCierre"
        Me.lblNumCierre.Size = New System.Drawing.Size(648, 24)
        Me.lblNumCierre.TabIndex = 59
        Me.lblNumCierre.Text = "Nº DE CIERRE:  "
        Me.lblNumCierre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCierre
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(696, 655)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNumCierre)
        Me.Controls.Add(Me.lblCajon)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lbDevolucionTajeta)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lbDevolucionEfectivo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lbCobradoEfectivo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbCobradoTarjeta)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblBase)
        Me.Controls.Add(Me.lstIVA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCaja)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lbSumDevoluciones)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbCountDevoluciones)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lbVendedor)
        Me.Controls.Add(Me.lbSalActual)
        Me.Controls.Add(Me.lbUltimo)
        Me.Controls.Add(Me.lbSalUltimo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lbEntradas)
        Me.Controls.Add(Me.lbSalidas)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbSumTickets)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbCountTickets)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label6)
        Me.ForeColor = System.Drawing.Color.White
        Me.KeyPreview = True
        Me.Name = "frmCierre"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CIERRE DE CAJA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
