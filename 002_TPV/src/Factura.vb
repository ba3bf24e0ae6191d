''' <summary>
''' Crystal report whose layout loads from the resource Factura.rpt; ResourceName ignores any
''' assignment.
''' </summary>
Public Class Factura
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "Factura.rpt"
        End Get
        Set
        End Set
    End Property
End Class
