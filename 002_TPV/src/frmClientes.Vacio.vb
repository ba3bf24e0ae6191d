Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

End Class
