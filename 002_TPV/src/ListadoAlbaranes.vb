''' <summary>
''' Crystal report whose layout loads from the resource ListadoAlbaranes.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoAlbaranes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoAlbaranes.rpt"
        End Get
        Set
        End Set
    End Property
End Class
