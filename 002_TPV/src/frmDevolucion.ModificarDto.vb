' Lets the return form find a ticket and change its overall discount. Four controls (series, year,
' terminal and number) are joined into the NTicket key that every query here filters on. The
' discount change runs in order: read the header, open dlgModificarDto, write the new header
' totals, reprice each line, then reload the ticket with CargarTicket. The combos and the search
' dialog fill the same four controls that build this key. The three option buttons only switch
' colours to show which one is chosen.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmDevolucion
    Inherits System.Windows.Forms.Form


    Private Sub frmDevolucion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Sets the EventoTecla flag for any key press the form receives.
        EventoTecla = True

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarDto.Click
        Dim frm As New dlgModificarDto
        Dim DatosT As DataSet
        Dim Terminal As String
        Dim Descuento As Double
        Dim Cobrado As Double
        Dim fila As DataRow
        ' The key is the plain concatenation, e.g. series "A", year "24", terminal "01" and number
        ' "00000123" give "A240100000123". Quotes are doubled because the key is embedded in SQL
        ' text.
        Dim NTicket As String = Replace(cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text, "'", "''")


        ConsultaSQL("SELECT Descuento,Total,TotalSinDescuento FROM CabTicket WHERE CabTicket.NTicket='" & _
                    NTicket & "'", DatosT)
        ' If the ticket is not found, the dialog never opens.
        If DatosT.Tables(0).Rows.Count = 0 Then Exit Sub

        frm.Owner = Me
        ' The dialog starts from the stored percentage, the discounted total and the undiscounted
        ' total; 0 is passed as the fallback for each field.
        frm.Descuento = ExtraeCampo(DatosT.Tables(0).Rows(0)("Descuento"), 0, "dd/MM/yy")

        frm.TotalDescuento = ExtraeCampo(DatosT.Tables(0).Rows(0)("Total"), 0, "dd/MM/yy")
        frm.Total = ExtraeCampo(DatosT.Tables(0).Rows(0)("TotalSinDescuento"), 0, "dd/MM/yy")
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then


            ' Keeps an 11-character label prefix and appends the new value with two decimals.
            lbDescuento.Text = Mid(lbDescuento.Text, 1, 11) & Format(frm.Descuento, "0.00")
            lbVenta.Text = Mid(lbVenta1.Text, 1, 14) & Format(frm.Total, "0.00")

            ' The header row is read again in full to get Cobrado, which the first query did not
            ' select.
            ConsultaSQL("SELECT * FROM CabTicket WHERE NTicket='" & _
                        NTicket & "'", DatosT)
            Cobrado = ExtraeCampo(DatosT.Tables(0).Rows(0)("Cobrado"), 0, "dd/MM/yy")

            ' Replace turns a comma decimal separator into a dot for SQL. Pendiente is the new
            ' total minus the amount already collected, e.g. 50 − 30 = 20.
            EjecutaSQL("UPDATE Cabticket SET Descuento='" & Replace(frm.Descuento, ",", ".") & _
            "', Total='" & Replace(frm.Total, ",", ".") & _
            "', Pendiente='" & Replace(Math.Round(frm.Total - Cobrado, 2), ",", ".") & _
            "' WHERE NTicket='" & _
                    NTicket & "'", True)

            '---Recalculamos los valores de las lineas
            ConsultaSQL("SELECT * FROM Tickets WHERE NTicket='" & _
                 NTicket & "'", DatosT)
            ' Each line is repriced from its own PVP, e.g. PVP 10 at 15% gives 8.50. With ValorIva
            ' 21 and no recargo, the database computes BaseImp as 8.50/1.21 ≈ 7.02 and CuotaIva as
            ' that base × 0.21 ≈ 1.48.
            For Each fila In DatosT.Tables(0).Rows
                Terminal = ExtraeCampo(fila("Indice"), "", "dd/MM/yy")
                Descuento = ExtraeCampo(fila("PVP"), 0, "dd/MM/yy")
                EjecutaSQL("UPDATE Tickets SET PVPDescuento='" & Replace(Math.Round(Descuento - (Descuento * frm.Descuento / 100), 2), ",", ".") & _
                "', BaseImp = " & Str(Math.Round(Descuento - (Descuento * frm.Descuento / 100), 2)) & " /(1 + ((ValorIva + isnull(ValorRecargo,0))/100))," & _
                " CuotaIva = (" & Str(Math.Round(Descuento - (Descuento * frm.Descuento / 100), 2)) & "/(1 + ((ValorIva + isnull(ValorRecargo,0))/100))) * ((ValorIva + isnull(ValorRecargo,0))/100)" & _
                 " WHERE NTicket='" & _
                       NTicket & "' AND Indice='" & Replace(Terminal, "'", "''") & "'", True)
            Next
            ' Reloads the ticket and clears the return list, so no entries priced before the
            ' change remain.
            CargarTicket()
            lstDevolucion.Items.Clear()

        End If

    End Sub


    Private Sub RellenaCombos()
        Dim Consulta As String
        Dim Datos As New DataSet
        Dim fila As DataRow

        cmbTerminal.Items.Clear()
        cmbAño.Items.Clear()

        ' The current terminal goes first, so selecting index 0 below defaults to it.
        cmbTerminal.Items.Add(CodigoTerminal)
        Consulta = "SELECT NTerminal FROM lstTerminales"

        ConsultaSQL(Consulta, Datos)
        For Each fila In Datos.Tables(0).Rows
            cmbTerminal.Items.Add(ExtraeCampo(fila("NTerminal"), "", "dd/MM/yy"))
        Next
        ' Offers the last two digits of the current year and of the two previous years.
        cmbAño.Items.Add(Mid(Now.Year, 3, 2))
        cmbAño.Items.Add(Mid(Now.Year - 1, 3, 2))
        cmbAño.Items.Add(Mid(Now.Year - 2, 3, 2))

        cmbSerie.SelectedIndex = cmbSerie.FindStringExact(CajaActual)

        If cmbAño.Items.Count > 0 Then
            cmbAño.SelectedIndex = 0
        End If
        If cmbTerminal.Items.Count > 0 Then
            cmbTerminal.SelectedIndex = 0
        End If

    End Sub

    Private Sub txtNTicket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNTicket.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pads the number to the 8 digits that the key layout uses.
            txtNTicket.Text = txtNTicket.Text.PadLeft(8, "0")
        End If
    End Sub

    Private Sub opVale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opVale.CheckedChanged
        If opVale.Checked Then
            ' Only the checked button turns DarkGreen. The handler of the newly checked button
            ' repaints the others Navy.
            opCambio.BackColor = Color.Navy
            opVale.BackColor = Color.DarkGreen
            opDevolucion.BackColor = Color.Navy
        End If
    End Sub

    Private Sub opCambio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opCambio.CheckedChanged
        If opCambio.Checked Then
            opCambio.BackColor = Color.DarkGreen
            opVale.BackColor = Color.Navy
            opDevolucion.BackColor = Color.Navy
        End If
    End Sub

    Private Sub opDevolucion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opDevolucion.CheckedChanged
        If opDevolucion.Checked Then
            opCambio.BackColor = Color.Navy
            opVale.BackColor = Color.Navy
            opDevolucion.BackColor = Color.DarkGreen
        End If
    End Sub

    Private Sub btnBuscarTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarTicket.Click
        Dim frm As New dlgBuscarConceptosTickets
        frm.Owner = Me

        If frm.ShowDialog = Windows.Forms.DialogResult.OK And frm.Tabla.SelectedItems.Count = 1 Then
            ' Splits the chosen ticket key: character 1 is the series, 2–3 the year, 4–5 the
            ' terminal and 6–13 the number. If no combo item matches, the selection becomes -1.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(frm.Tabla.SelectedItems.Item(0).Text, 1, 1))
            cmbAño.SelectedIndex = cmbAño.FindStringExact(Mid(frm.Tabla.SelectedItems.Item(0).Text, 2, 2))
            cmbTerminal.SelectedIndex = cmbTerminal.FindStringExact(Mid(frm.Tabla.SelectedItems.Item(0).Text, 4, 2))
            txtNTicket.Text = Mid(frm.Tabla.SelectedItems.Item(0).Text, 6, 8)
        End If


    End Sub

    Private Sub lstTicket_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTicket.SelectedIndexChanged

    End Sub
End Class
