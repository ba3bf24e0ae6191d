''' <summary>
''' Crystal report whose layout loads from the resource FichaCierre.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class FichaCierre
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FichaCierre.rpt"
        End Get
        Set
        End Set
    End Property
End Class
