''' <summary>
''' Crystal report class whose layout loads from the resource ListaVencimientos.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class ListaVencimientos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaVencimientos.rpt"
        End Get
        Set
        End Set
    End Property
End Class
