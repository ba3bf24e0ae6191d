Partial Class dlgVerFacturaArcDesgloseIVA
	Inherits System.Windows.Forms.Form

	Friend WithEvents Label48 As System.Windows.Forms.Label
	Friend WithEvents Label49 As System.Windows.Forms.Label
	Friend WithEvents lblFecha As System.Windows.Forms.Label
	Friend WithEvents lblFactura As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents lstTotal As System.Windows.Forms.ListView
	Friend WithEvents CBase As System.Windows.Forms.ColumnHeader
	Friend WithEvents CIva As System.Windows.Forms.ColumnHeader
	Friend WithEvents CCuotaIVA As System.Windows.Forms.ColumnHeader
	Friend WithEvents cTotalIVA As System.Windows.Forms.ColumnHeader
	Friend WithEvents cBaseImp As System.Windows.Forms.ColumnHeader
	Friend WithEvents cTipoIva As System.Windows.Forms.ColumnHeader
End Class
