''' <summary>
''' Crystal report whose layout loads from the resource ListadoFactMes.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoFactMes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFactMes.rpt"
        End Get
        Set
        End Set
    End Property
End Class
