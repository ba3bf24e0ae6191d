''' <summary>
''' Crystal report class whose layout loads from the resource ListadoBeneficios2.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoBeneficios2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficios2.rpt"
        End Get
        Set
        End Set
    End Property
End Class
