''' <summary>
''' Crystal report whose layout loads from the resource FacturaT.rpt; ResourceName ignores any
''' assignment.
''' </summary>
Public Class FacturaT
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaT.rpt"
        End Get
        Set
        End Set
    End Property
End Class
