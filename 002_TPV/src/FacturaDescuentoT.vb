''' <summary>
''' Crystal report class whose layout loads from the resource FacturaDescuentoT.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class FacturaDescuentoT
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaDescuentoT.rpt"
        End Get
        Set
        End Set
    End Property
End Class
