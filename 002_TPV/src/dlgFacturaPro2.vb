Imports System.Windows.Forms
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management
Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

End Class
