''' <summary>
''' Dialog for choosing a parked ticket from Tabla, previewing its lines in lstTicket with a running
''' total, and handing the chosen ticket back through public fields. NVendedor must be set before
''' the dialog is used, since each selection queries the parked-ticket tables for that seller and
''' ticket. The unpark button is enabled only when the preview holds lines. Closing through it sets
''' Aceptar and NumTicket, while cancelling leaves Aceptar False. Calculo totals the preview,
''' skipping rows coloured as not charged.
''' </summary>
Public Class dlgAparcados

    Public NumTicket As String
    Public NVendedor As String
    Public Aceptar As Boolean = False

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        Dim i As Integer
        Dim cAlbaranes As New DataSet
        Dim Fila As DataRow

        If Tabla.SelectedItems.Count = 1 Then

            ' Only a 13-character value in the second column counts as a ticket number; anything
            ' else resets the labels and disables unparking.
            If Len(Tabla.SelectedItems.Item(0).SubItems(1).Text) = 13 Then
                NumTicket = Tabla.SelectedItems.Item(0).SubItems(1).Text
                lblTicket.Text = "TICKET: " & Tabla.SelectedItems.Item(0).SubItems(1).Text

                i = 0
                lstTicket.Items.Clear()

                ' The seller is formatted as two digits in the query (e.g. "7" becomes "07"), and
                ' quotes in the ticket number are doubled. Without a numeric seller no query runs,
                ' the list stays empty and the check below disables the button.
                If IsNumeric(NVendedor) Then

                    'consulto en la tabla de tickets aparcados los contenidos del ticket sleccionado
                    ConsultaSQL("SELECT TicketsAparc.Cantidad,TicketsAparc.PrecioOriginal,TicketsAparc.Concepto,TicketsAparc.PVP,TicketsAparc.CodArticulo,TicketsAparc.CodAlmacen,TicketsAparc.GrupoTallas,TicketsAparc.Talla,TicketsAparc.Cobrar,TicketsAparc.CodPrecio as CodPrecio,TicketsAparc.Impuestos as Impuestos,TicketsAparc.RecargoVenta FROM TicketsAparc LEFT OUTER JOIN " & _
                        "CabTicketAparc ON TicketsAparc.NTicket=CabTicketAparc.NTicket WHERE CabTicketAparc.Vendedor='" & Format(CDbl(NVendedor), "00") & "' AND TicketsAparc.NTicket='" & Replace(NumTicket, "'", "''") & "'", cAlbaranes)

                    If cAlbaranes.Tables(0).Rows.Count > 0 Then

                        'muestro los elemento del ticket aparcado
                        For Each Fila In cAlbaranes.Tables(0).Rows

                            lstTicket.Items.Add(ExtraeCampo(Fila("Cantidad"), 0, "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("Concepto"), "", "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy"), DecimVenta))
                            ' Line total is PVP times Cantidad, e.g. 2.50 × 3 = 7.50, stored in
                            ' subitem 3, which is the column Calculo reads.
                            lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy") * ExtraeCampo(Fila("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("CodArticulo"), "", "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("CodAlmacen"), "", "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("GrupoTallas"), "", "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("Talla"), "", "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("CodPrecio"), "", "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("Impuestos"), 0, "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(ExtraeCampo(Fila("RecargoVenta"), 0, "dd/MM/yy"))
                            lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(Fila("PrecioOriginal"), 0, "dd/MM/yy"), DecimVenta))
                            ' Rows whose Cobrar is false get ARGB -16192 and others -1; Calculo
                            ' relies on this colour to leave those rows out of the total.
                            lstTicket.Items(i).BackColor = System.Drawing.Color.FromArgb(IIf(Not ExtraeCampo(Fila("Cobrar"), True, "dd/MM/yy"), -16192, -1))
                            ' Keeps the first 14 characters of the label ("TOTAL TICKET: ") and
                            ' appends a total recomputed over all rows added so far, so after the
                            ' last row it covers the whole ticket.
                            lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) + Format(Calculo(), "0.00")
                            i = i + 1

                        Next

                    End If

                End If


                btnDesaparcar.Enabled = True

                ' A valid number whose ticket has no lines for this seller is treated like no
                ' selection.
                If lstTicket.Items.Count <= 0 Then
                    lblTicket.Text = "TICKET: "
                    lbVenta1.Text = "TOTAL TICKET: 00,00"
                    btnDesaparcar.Enabled = False
                End If

            Else
                lbVenta1.Text = "TOTAL TICKET: 00,00"
                lblTicket.Text = "TICKET: "
                btnDesaparcar.Enabled = False
            End If

        Else
            lstTicket.Items.Clear()
            lbVenta1.Text = "TOTAL TICKET: 00,00"
            lblTicket.Text = "TICKET: "
            btnDesaparcar.Enabled = False
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnDesaparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesaparcar.Click
        ' Selection and preview are re-checked here, so Aceptar is set only for a 13-character
        ' ticket whose preview has lines.
        If Tabla.SelectedItems.Count = 1 And Len(Tabla.SelectedItems.Item(0).SubItems(1).Text) = 13 Then
            NumTicket = Tabla.SelectedItems.Item(0).SubItems(1).Text

            If lstTicket.Items.Count > 0 Then
                NumTicket = Tabla.SelectedItems.Item(0).SubItems(1).Text
                ' Aceptar and NumTicket stay set after Close for whoever opened the dialog to
                ' read.
                Aceptar = True
                Me.Close()
            Else
                MsgBox("EL TICKET SELECCIONADO NO TIENE NINGUN CONCEPTO", vbExclamation)
            End If

        Else
            MsgBox("SELECCIONE UN TICKET PARA DESAPARCAR", vbExclamation)
        End If

    End Sub

    Private Sub dlgTickets_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Shortcuts act only without Shift: F3 unparks when the button is enabled, Escape cancels,
        ' Enter is passed to SendEnter.
        If e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.F3
                    If btnDesaparcar.Enabled Then btnDesaparcar.PerformClick()
                Case Keys.Escape
                    btnCancelar.PerformClick()
                Case Keys.Enter
                    SendEnter(Me)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adds subitem 3 of every row through TextoNumerico, using "0" for rows whose background
    ''' colour matches ARGB -16192; an empty list gives 0.
    ''' </summary>
    Function Calculo() As Double
        Dim i As Integer
        Dim ImporteAux As Double

        ImporteAux = 0

        For i = 0 To lstTicket.Items.Count - 1
            ImporteAux = ImporteAux + TextoNumerico((IIf(lstTicket.Items(i).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", lstTicket.Items(i).SubItems.Item(3).Text)), "0", -1)
        Next
        Calculo = ImporteAux

    End Function

    Private Sub dlgAparcados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub
End Class
