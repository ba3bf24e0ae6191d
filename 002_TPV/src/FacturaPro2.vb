''' <summary>
''' Crystal report whose layout loads from the resource FacturaPro2.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class FacturaPro2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FacturaPro2.rpt"
        End Get
        Set
        End Set
    End Property
End Class
