''' <summary>
''' Crystal report whose layout loads from the resource FacturaM.rpt; ResourceName ignores any
''' assignment.
''' </summary>
Public Class FacturaM
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaM.rpt"
        End Get
        Set
        End Set
    End Property
End Class
