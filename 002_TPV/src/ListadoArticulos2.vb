''' <summary>
''' Crystal report class whose layout loads from the resource ListadoArticulos2.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoArticulos2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoArticulos2.rpt"
        End Get
        Set
        End Set
    End Property
End Class
