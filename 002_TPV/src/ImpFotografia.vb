''' <summary>
''' Crystal report whose layout loads from the resource ImpFotografia.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ImpFotografia
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ImpFotografia.rpt"
        End Get
        Set
        End Set
    End Property
End Class
