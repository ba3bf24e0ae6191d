''' <summary>
''' Crystal report class whose layout loads from the resource ListadoBeneficiosSobreCoste.rpt;
''' ResourceName ignores assignments.
''' </summary>
Public Class ListadoBeneficiosSobreCoste
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoBeneficiosSobreCoste.rpt"
        End Get
        Set
        End Set
    End Property
End Class
