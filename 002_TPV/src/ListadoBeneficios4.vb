''' <summary>
''' Crystal report class whose layout loads from the resource ListadoBeneficios4.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoBeneficios4
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficios4.rpt"
        End Get
        Set
        End Set
    End Property
End Class
