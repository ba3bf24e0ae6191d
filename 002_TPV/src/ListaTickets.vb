''' <summary>
''' Crystal report whose layout loads from the resource ListaTickets.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListaTickets
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaTickets.rpt"
        End Get
        Set
        End Set
    End Property
End Class
