''' <summary>
''' Crystal report whose layout loads from the resource ListadoFichajes.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoFichajes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFichajes.rpt"
        End Get
        Set
        End Set
    End Property
End Class
