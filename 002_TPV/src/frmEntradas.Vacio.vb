Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

End Class
