''' <summary>
''' Crystal report class whose layout loads from the embedded resource
''' ListadoBeneficios4SobreCoste.rpt; ResourceName ignores assignments.
''' </summary>
Public Class ListadoBeneficios4SobreCoste
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficios4SobreCoste.rpt"
        End Get
        Set
        End Set
    End Property
End Class
