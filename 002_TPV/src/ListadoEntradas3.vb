''' <summary>
''' Crystal report whose layout loads from the resource ListadoEntradas3.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoEntradas3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoEntradas3.rpt"
        End Get
        Set
        End Set
    End Property
End Class
