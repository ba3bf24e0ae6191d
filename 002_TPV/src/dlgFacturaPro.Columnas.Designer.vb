Partial Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

    Friend WithEvents cIndice As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioUni As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
End Class
