''' <summary>
''' Crystal report whose layout loads from the resource ListadoVentas3.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoVentas3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoVentas3.rpt"
        End Get
        Set
        End Set
    End Property
End Class
