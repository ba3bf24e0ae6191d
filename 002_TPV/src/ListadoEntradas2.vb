''' <summary>
''' Crystal report whose layout loads from the resource ListadoEntradas2.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoEntradas2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoEntradas2.rpt"
        End Get
        Set
        End Set
    End Property
End Class
