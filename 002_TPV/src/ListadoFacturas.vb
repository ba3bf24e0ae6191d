''' <summary>
''' Crystal report whose layout loads from the resource ListadoFacturas.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoFacturas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoFacturas.rpt"
        End Get
        Set
        End Set
    End Property
End Class
