''' <summary>
''' Crystal report whose layout loads from the resource ListadoClientes.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoClientes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoClientes.rpt"
        End Get
        Set
        End Set
    End Property
End Class
