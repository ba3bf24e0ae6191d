''' <summary>
''' Crystal report whose layout loads from the resource ListaHistorial.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListaHistorial
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaHistorial.rpt"
        End Get
        Set
        End Set
    End Property
End Class
