Option Strict Off
Option Explicit On 

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

End Class
