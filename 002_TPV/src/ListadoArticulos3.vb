''' <summary>
''' Crystal report class whose layout loads from the resource ListadoArticulos3.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoArticulos3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoArticulos3.rpt"
        End Get
        Set
        End Set
    End Property
End Class
