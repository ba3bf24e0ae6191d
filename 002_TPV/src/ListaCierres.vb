''' <summary>
''' Crystal report whose layout loads from the resource ListaCierres.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListaCierres
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaCierres.rpt"
        End Get
        Set
        End Set
    End Property
End Class
