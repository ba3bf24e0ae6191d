Imports System.Data.SqlClient
''' <summary>
''' Busca en las líneas de los tickets las que contienen el concepto escrito. Con OK, frmDevolucion
''' toma el número del ticket elegido en Tabla (serie, año, terminal y número).
''' </summary>
Public Class dlgBuscarConceptosTickets

    Private Sub Buscar()
        Dim Datos As DataSet
        Dim Fila As DataRow

        Tabla.Items.Clear()
        ConsultaSQL("SELECT Tickets.NTicket,CabTicket.Fecha_Hora,Tickets.Concepto,Tickets.Cantidad,Tickets.PVPDescuento FROM Tickets INNER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE Tickets.Concepto LIKE @Concepto ORDER BY CabTicket.Fecha_Hora DESC", Datos, New SqlParameter("@Concepto", "%" & txtConcepto.Text & "%"))
        For Each Fila In Datos.Tables(0).Rows
            With Tabla.Items.Add(CStr(ExtraeCampo(Fila("NTicket"), "")))
                .SubItems.Add(ExtraeCampo(Fila("Fecha_Hora"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("Concepto"), ""))
                .SubItems.Add(ExtraeCampo(Fila("Cantidad"), 0))
                .SubItems.Add(Format(ExtraeCampo(Fila("PVPDescuento"), 0), DecimVenta))
            End With
        Next
        If Tabla.Items.Count > 0 Then
            Tabla.Items(0).Selected = True
            SetFocus2(Tabla)
        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Buscar()
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        btnAceptar.PerformClick()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>Intro en el concepto busca; en la lista acepta el ticket marcado.</summary>
    Private Sub dlgBuscarConceptosTickets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                btnCancelar.PerformClick()
            Case Keys.Enter
                If Me.ActiveControl Is txtConcepto Then Buscar() Else btnAceptar.PerformClick()
        End Select
    End Sub
End Class
