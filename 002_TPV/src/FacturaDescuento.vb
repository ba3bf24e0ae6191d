''' <summary>
''' Crystal report whose layout loads from the resource FacturaDescuento.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class FacturaDescuento
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaDescuento.rpt"
        End Get
        Set
        End Set
    End Property
End Class
