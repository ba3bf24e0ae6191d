''' <summary>
''' Crystal report class whose layout loads from the embedded resource
''' ListadoBeneficios2SobreCoste.rpt; ResourceName ignores assignments.
''' </summary>
Public Class ListadoBeneficios2SobreCoste
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficios2SobreCoste.rpt"
        End Get
        Set
        End Set
    End Property
End Class
