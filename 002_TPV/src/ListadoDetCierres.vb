''' <summary>
''' Crystal report class whose layout loads from the resource ListadoDetCierres.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoDetCierres
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoDetCierres.rpt"
        End Get
        Set
        End Set
    End Property
End Class
