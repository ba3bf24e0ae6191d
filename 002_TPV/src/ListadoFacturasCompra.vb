''' <summary>
''' Crystal report class whose layout loads from the resource ListadoFacturasCompra.rpt;
''' ResourceName ignores assignments.
''' </summary>
Public Class ListadoFacturasCompra
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFacturasCompra.rpt"
        End Get
        Set
        End Set
    End Property
End Class
