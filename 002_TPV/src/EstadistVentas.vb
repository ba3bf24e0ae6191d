''' <summary>
''' Crystal report whose layout loads from the resource EstadistVentas.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class EstadistVentas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "EstadistVentas.rpt"
        End Get
        Set
        End Set
    End Property
End Class
