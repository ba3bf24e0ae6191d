' Lets the caller pick A4 or ticket printing for the closing, read back from TipoCierre after the
' dialog closes.
Option Explicit On
Partial Public Class dlgImpCierre
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays 1 if the form is closed without either button.
    ''' </summary>
    Public TipoCierre As Integer = 1 ' 1 Impresion A4 2 Impresion Ticket

    Private Sub btnA4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA4.Click
        TipoCierre = 1
        Me.Close()
    End Sub

    Private Sub btnTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTicket.Click
        TipoCierre = 2
        Me.Close()
    End Sub
End Class
