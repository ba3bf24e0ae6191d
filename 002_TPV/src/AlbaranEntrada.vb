''' <summary>
''' Crystal report whose layout loads from the resource AlbaranEntrada.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class AlbaranEntrada
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "AlbaranEntrada.rpt"
        End Get
        Set
        End Set
    End Property
End Class
