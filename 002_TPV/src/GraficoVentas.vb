''' <summary>
''' Crystal report whose layout loads from the resource GraficoVentas.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class GraficoVentas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "GraficoVentas.rpt"
        End Get
        Set
        End Set
    End Property
End Class
