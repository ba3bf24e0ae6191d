''' <summary>
''' Crystal report class naming its report resource; assigning ResourceName changes nothing.
''' </summary>
Public Class lstDetalleCierre
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "lstDetalleCierre.rpt"
        End Get
        Set
        End Set
    End Property
End Class
