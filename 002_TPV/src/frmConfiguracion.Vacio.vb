Imports System.Drawing.Printing
Imports Controld
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Security
Imports System.Management

Partial Public Class frmConfiguracion
    Inherits System.Windows.Forms.Form

End Class
