Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.io
Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

End Class
