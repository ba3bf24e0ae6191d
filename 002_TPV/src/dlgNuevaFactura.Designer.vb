Partial Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblCuotaRetension As System.Windows.Forms.Label
    Friend WithEvents cmbTipoRetension As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
End Class
