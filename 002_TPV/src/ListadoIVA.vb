''' <summary>
''' Crystal report whose layout loads from the resource ListadoIVA.rpt; ResourceName ignores any
''' assignment.
''' </summary>
Public Class ListadoIVA
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoIVA.rpt"
        End Get
        Set
        End Set
    End Property
End Class
