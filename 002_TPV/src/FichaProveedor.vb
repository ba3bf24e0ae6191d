''' <summary>
''' Crystal report whose layout loads from the resource FichaProveedor.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class FichaProveedor
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FichaProveedor.rpt"
        End Get
        Set
        End Set
    End Property
End Class
