''' <summary>
''' Crystal report class whose layout loads from the resource ListadoBeneficios.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListadoBeneficios
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficios.rpt"
        End Get
        Set
        End Set
    End Property
End Class
