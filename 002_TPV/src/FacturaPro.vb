''' <summary>
''' Crystal report whose layout loads from the resource FacturaPro.rpt; ResourceName ignores any
''' assignment.
''' </summary>
Public Class FacturaPro
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaPro.rpt"
        End Get
        Set
        End Set
    End Property
End Class
