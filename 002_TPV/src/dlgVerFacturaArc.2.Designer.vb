Partial Public Class dlgVerFacturaArc
    Inherits System.Windows.Forms.Form

End Class
