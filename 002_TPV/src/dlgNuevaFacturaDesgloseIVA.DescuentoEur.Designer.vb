Partial Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDescuentoEur As System.Windows.Forms.Label
    Friend WithEvents cCodigoRef As System.Windows.Forms.ColumnHeader
End Class
