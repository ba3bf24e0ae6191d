''' <summary>
''' Crystal report whose layout loads from the resource ListaFotografias.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListaFotografias
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaFotografias.rpt"
        End Get
        Set
        End Set
    End Property
End Class
