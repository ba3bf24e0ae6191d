''' <summary>
''' Crystal report class whose layout loads from the resource FacturaDescuentoM.rpt; ResourceName
''' ignores assignments.
''' </summary>
Public Class FacturaDescuentoM
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaDescuentoM.rpt"
        End Get
        Set
        End Set
    End Property
End Class
