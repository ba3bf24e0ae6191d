''' <summary>
''' Crystal report whose layout loads from the resource ListadoCobros.rpt; ResourceName ignores
''' assignments.
''' </summary>
Public Class ListadoCobros
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ListadoCobros.rpt"
        End Get
        Set
        End Set
    End Property
End Class
