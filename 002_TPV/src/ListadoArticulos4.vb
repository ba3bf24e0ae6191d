''' <summary>
''' Crystal report class whose layout loads from the resource ListadoArticulos4.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoArticulos4
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoArticulos4.rpt"
        End Get
        Set
        End Set
    End Property
End Class
