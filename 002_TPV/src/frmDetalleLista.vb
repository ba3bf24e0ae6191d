''' <summary>
''' Window opened by Form1's hidden ImageButton1; nothing in the program fills it.
''' </summary>
Public Class frmDetalleLista
    Inherits System.Windows.Forms.Form
End Class
