''' <summary>
''' Crystal report whose layout loads from the resource ListadoArticulos.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoArticulos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoArticulos.rpt"
        End Get
        Set
        End Set
    End Property
End Class
