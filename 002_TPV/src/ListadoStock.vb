''' <summary>
''' Crystal report whose layout loads from the resource ListadoStock.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoStock
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoStock.rpt"
        End Get
        Set
        End Set
    End Property
End Class
