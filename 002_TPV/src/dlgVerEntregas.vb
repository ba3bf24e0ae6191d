' Shows the payments recorded against one ticket and the ticket's totals. On load, rellenaTabla
' fills the Tabla list with one row per movement, then reads the ticket header into three labels.
' The caller must set NumTicket before the form is shown, because both queries and the print
' button use it.
Imports System
Public Class dlgVerEntregas
    Public NumTicket As String
    Public NVendedor As String

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub rellenaTabla()
        Dim rsEntregas As DataRow
        Dim rs, rs2 As DataSet


        ' Single quotes in the ticket number are doubled so that they stay inside the SQL string
        ' literal. The movements are listed in date order.
        Call ConsultaSQL("Select saldo,fecha,PAGO from movimientos where ticket='" & Replace(NumTicket, "'", "''") & "' order by fecha", rs2)

        If rs2.Tables(0).Rows.Count > 0 Then
            For Each rsEntregas In rs2.Tables(0).Rows
                ' The first column is left blank. Date, balance and payment type go into the
                ' sub-items.
                With Tabla.Items.Add("")
                    .SubItems.Add(ExtraeCampo(rsEntregas!fecha, "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(rsEntregas!saldo, "", "dd/MM/yy"))
                    ' Only the code "1" is shown as cash. Any other value, including other codes,
                    ' is shown as card.
                    .SubItems.Add(IIf(rsEntregas("pago") = "1", "EFECTIVO", "TARJETA"))
                End With
            Next
        End If

        ' The left join still returns the ticket header when the ticket has no movements.
        Call ConsultaSQL("SELECT cabticket.entrega,cabticket.cambio,cabticket.cliente, movimientos.tarjeta,movimientos.pago, CabTicket.Total, CabTicket.Cobrado AS TotalCobrado, Movimientos.Cobrado, CabTicket.Pendiente  FROM CabTicket LEFT JOIN  Movimientos ON Movimientos.Ticket = CabTicket.NTicket   where cabticket.nticket = '" & Replace(NumTicket, "'", "''") & "' ORDER BY FECHA DESC", rs)
        If rs.Tables(0).Rows.Count > 0 Then
            ' The join repeats the header columns on every movement row, so the first row is
            ' enough for all three labels.
            lbTotalCobrado.Text = "TOTAL COBRADO: " & Format(ExtraeCampo(rs.Tables(0).Rows(0).Item("totalCoBRADO"), "", "dd/MM/yy"), "0.00")
            lbTotalPendiente.Text = "IMPORTE PENDIENTE: " & Format(ExtraeCampo(rs.Tables(0).Rows(0).Item("Pendiente"), "", "dd/MM/yy"), "0.00")
            lbTotalTicket.Text = "TOTAL TICKET: " & Format(ExtraeCampo(rs.Tables(0).Rows(0).Item("total"), "", "dd/MM/yy"), "0.00")
        End If

    End Sub

    Private Sub dlgVerEntregas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call rellenaTabla()
    End Sub

    Private Sub btnDesaparcar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesaparcar.Click
        ImprimirTicketEntrega(NumTicket)
    End Sub
End Class
