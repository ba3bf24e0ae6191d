''' <summary>
''' Crystal report whose layout loads from the resource ListadoCierres.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoCierres
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoCierres.rpt"
        End Get
        Set
        End Set
    End Property
End Class
