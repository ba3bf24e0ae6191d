''' <summary>
''' Crystal report whose layout loads from the resource ListadoEntradas.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoEntradas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoEntradas.rpt"
        End Get
        Set
        End Set
    End Property
End Class
