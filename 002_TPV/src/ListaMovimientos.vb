''' <summary>
''' Crystal report whose layout loads from the resource ListaMovimientos.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListaMovimientos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaMovimientos.rpt"
        End Get
        Set
        End Set
    End Property
End Class
