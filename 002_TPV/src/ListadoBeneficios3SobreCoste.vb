''' <summary>
''' Crystal report class whose layout loads from the embedded resource
''' ListadoBeneficios3SobreCoste.rpt; ResourceName ignores assignments.
''' </summary>
Public Class ListadoBeneficios3SobreCoste
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficios3SobreCoste.rpt"
        End Get
        Set
        End Set
    End Property
End Class
