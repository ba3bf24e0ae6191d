''' <summary>
''' Crystal report class whose layout loads from the resource ListadoFacturasPro2.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoFacturasPro2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFacturasPro2.rpt"
        End Get
        Set
        End Set
    End Property
End Class
