''' <summary>
''' Crystal report whose layout loads from the resource ListadoFichajes3.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoFichajes3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFichajes3.rpt"
        End Get
        Set
        End Set
    End Property
End Class
