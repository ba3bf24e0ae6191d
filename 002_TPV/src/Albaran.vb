''' <summary>
''' Crystal report whose layout loads from the resource Albaran.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class Albaran
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "Albaran.rpt"
        End Get
        Set
        End Set
    End Property
End Class
