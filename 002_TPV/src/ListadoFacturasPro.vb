''' <summary>
''' Crystal report class whose layout loads from the resource ListadoFacturasPro.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoFacturasPro
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFacturasPro.rpt"
        End Get
        Set
        End Set
    End Property
End Class
