' Declares one button field on a partial form class.
Imports System.Math
Imports System.Management
Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind this button's events.
    ''' </summary>
    Friend WithEvents btnVentaParcial As System.Windows.Forms.Button

End Class
