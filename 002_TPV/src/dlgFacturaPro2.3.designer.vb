Partial Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

End Class
