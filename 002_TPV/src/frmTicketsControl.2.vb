Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

End Class
