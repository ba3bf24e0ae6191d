Imports System.Data.SqlClient
''' <summary>
''' Muestra las líneas, el descuento y el total del ticket CodTicket (el que llama lo pone, y el
''' título, antes de Show).
''' </summary>
Public Class dlgVerTicket
    Public CodTicket As String

    Private Sub dlgVerTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Datos As DataSet
        Dim Fila As DataRow

        ConsultaSQL("SELECT Cantidad,Concepto,PVP,Cobrar FROM Tickets WHERE NTicket=@NTicket ORDER BY Indice", Datos, New SqlParameter("@NTicket", CodTicket))
        For Each Fila In Datos.Tables(0).Rows
            With lstTicket.Items.Add(CStr(ExtraeCampo(Fila("Cantidad"), 0)))
                .SubItems.Add(ExtraeCampo(Fila("Concepto"), ""))
                .SubItems.Add(Format(ExtraeCampo(Fila("PVP"), 0), DecimVenta))
                .SubItems.Add(Format(ExtraeCampo(Fila("PVP"), 0) * ExtraeCampo(Fila("Cantidad"), 0), DecimVenta))
                ' Las líneas que no se cobran llevan el color que les da dlgTickets.
                If Not ExtraeCampo(Fila("Cobrar"), True) Then .BackColor = Color.FromArgb(-16192)
            End With
        Next
        ConsultaSQL("SELECT Descuento,Total FROM CabTicket WHERE NTicket=@NTicket", Datos, New SqlParameter("@NTicket", CodTicket))
        If Datos.Tables(0).Rows.Count > 0 Then
            lbDescuento.Text = "DESCUENTO: " & Format(ExtraeCampo(Datos.Tables(0).Rows(0)("Descuento"), 0), "0.00")
            lbTotal.Text = "TOTAL TICKET: " & Format(ExtraeCampo(Datos.Tables(0).Rows(0)("Total"), 0), "0.00")
        End If
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub dlgVerTicket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
