''' <summary>
''' Crystal report whose layout loads from the resource ListadoVentas.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoVentas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoVentas.rpt"
        End Get
        Set
        End Set
    End Property
End Class
