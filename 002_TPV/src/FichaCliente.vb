''' <summary>
''' Crystal report whose layout loads from the resource FichaCliente.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class FichaCliente
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FichaCliente.rpt"
        End Get
        Set
        End Set
    End Property
End Class
