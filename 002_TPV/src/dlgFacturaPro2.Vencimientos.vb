' Handles the supplier-invoice dialog's payment schedule, packaging lookup, price and margin
' fields, and series list. Changes to the payment-method combo, the chosen payment term, the
' invoice date or the total each call GenerarVencimientos. It clears dgVencimientos2 and rebuilds
' it from the matching FormasPago row, then TotalVencimientos writes the grid sum to
' lblTotalVencim. Rows added, edited or removed by hand also end in TotalVencimientos, but any
' later trigger rebuilds the grid and discards them. The shared BloqCalc flag stops the margin and
' sale-price handlers from re-triggering each other.
Imports System.Math
Imports System.Data.OleDb


Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the packaging description for the current code and the current article; an empty
    ''' code or no matching row clears the description.
    ''' </summary>
    Private Sub lblCodEnvase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodEnvase.TextChanged

        Dim Ds As DataSet
        Dim filDs As DataRow

        If lblCodEnvase.Text <> "" Then
            Ds = New DataSet
            ' Single quotes are doubled so the typed codes stay inside the SQL string literals.
            ConsultaSQL("SELECT Descripcion FROM Envases WHERE CodEnvase='" & Replace(lblCodEnvase.Text, "'", "''") & "' AND CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", Ds)

            If Ds.Tables(0).Rows.Count > 0 Then
                ' If several rows match, the last one read is the description that stays shown.
                For Each filDs In Ds.Tables(0).Rows
                    lblDescEnvase.Text = ExtraeCampo(filDs.Item("Descripcion"), "", "dd/MM/yy")
                Next
            Else
                lblDescEnvase.Text = ""
            End If

        Else
            lblDescEnvase.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Clicking the first column header toggles the checkbox of every item, but only when
    ''' ConfigTPV.ActualizarPrecios is set.
    ''' </summary>
    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick

        Dim Item As ListViewItem
        Dim item2 As ListViewItem

        If (e.Column = 0) AndAlso ConfigTPV.ActualizarPrecios Then
            ' Marcados holds the state for the next click: True means this click checks all items
            ' and clears the flag, False means it unchecks all items and sets it.
            If Marcados Then
                Marcados = False
                For Each Item In Tabla.Items
                    Item.Checked = True
                Next
            Else
                Marcados = True
                For Each item2 In Tabla.Items
                    item2.Checked = False
                Next
            End If
        End If

    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus

        SetFocus2(sender)

    End Sub

    Private Sub txtDto1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDto1.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub txtDto2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDto2.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub cmbFPago_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFPago.SelectedIndexChanged

        ' Index 1 uses a stored payment term, so its code, description and change button are
        ' shown; any other index hides them. The schedule is rebuilt either way.
        If cmbFPago.SelectedIndex = 1 Then
            lblFPago.Visible = True
            lblDescripcion.Visible = True
            Label20.Visible = True
            btnCambiarFP.Visible = True

        Else
            lblFPago.Visible = False
            lblDescripcion.Visible = False
            Label20.Visible = False
            btnCambiarFP.Visible = False

        End If

        GenerarVencimientos()

    End Sub

    Private Sub lblFPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFPago.TextChanged

        GenerarVencimientos()

    End Sub

    Private Sub dpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFecha.ValueChanged

        ' The code is reassigned before the schedule because both depend on the new date.
        AsignarCodigo()
        GenerarVencimientos()

    End Sub

    Private Sub lblTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged

        ' Any change to the total reformats it and rebuilds the whole schedule, so amounts typed
        ' into the grid are lost.
        FormatoTextBox(sender, 6)

        GenerarVencimientos()

    End Sub


    ''' <summary>
    ''' Rebuilds the instalment grid from scratch, using the combo index, the total, the invoice
    ''' date and the FormasPago row for lblFPago. Each row holds a number, a due date and an amount.
    ''' </summary>
    Private Sub GenerarVencimientos()

        Dim DS As New DataSet
        Dim i As Integer
        Dim Tipo As Integer
        Dim dias As String
        Dim DPago As String
        Dim FPago As Integer
        Dim fila As DataRow
        Dim importe As Double
        Dim fecha As Date

        ' Clearing first means repeated triggers never duplicate rows.
        dgVencimientos2.Rows.Clear()

        FPago = cmbFPago.SelectedIndex
        importe = TextoNumerico(lblTotal.Text, "0", -1)
        fecha = dpFecha.Value

        ConsultaSQL("SELECT Tipo, Dias, DPago FROM FormasPago WHERE CPago = '" & Replace(lblFPago.Text, "'", "''") & "' ", DS)

        ' With index 0 the single instalment is built even when no payment term matches.
        ' Otherwise, with no match, the grid stays empty and lblTotalVencim is recalculated from
        ' the empty grid.
        If (DS.Tables(0).Rows.Count) > 0 Or (cmbFPago.SelectedIndex = 0) Then
            ' Only the last matching row's Tipo, Dias and DPago are kept for the Select Case
            ' below.
            For Each fila In DS.Tables(0).Rows
                Tipo = ExtraeCampo(fila.Item("Tipo"), 0, "dd/MM/yy")
                dias = ExtraeCampo(fila.Item("Dias"), "", "dd/MM/yy")
                DPago = ExtraeCampo(fila.Item("DPago"), "", "dd/MM/yy")

            Next

            ' Index 0 gives one instalment on the invoice date for the full total, added as raw
            ' Date and Double values rather than formatted text.
            If FPago = 0 Then
                'FORMA DE PAGO ESPECIFICADO
                dgVencimientos2.Rows.Add(1, fecha, importe)
            Else
                Dim fecha2 As Date
                Dim separar As Integer
                Dim X As Integer
                Dim sumadias As Integer
                Dim j As Integer
                Dim p As Integer
                Dim dividir As Integer
                Dim quedan As Double
                Dim rf As Date

                'Dpago=valor del campo Dia de pago vencimiento recibos
                'Busco el valor de Tipo para ver que hay que hacer

                Select Case Tipo

                    ' Type 0 gives one instalment due on the invoice date.
                    Case 0
                        dgVencimientos2.Rows.Add("1", fecha.ToString("dd/MM/yyyy"), importe.ToString("0.00"))

                    Case 1
                        ' Type 1 gives one instalment due Dias days after the invoice date.
                        dgVencimientos2.Rows.Add("1", fecha.AddDays(CInt(TextoNumerico(dias, "0", -1))).ToString("dd/MM/yyyy"), importe.ToString("0.00"))

                    Case 2
                        ' Type 2 adds Dias days, then moves to payment day DPago: in the same
                        ' month if the shifted day is not past DPago, otherwise the next month.
                        ' Months too short to hold DPago are skipped. Example: shifted day 9 with
                        ' DPago 15 gives day 15 of that month; shifted day 20 gives day 15 of the
                        ' following month.
                        fecha = fecha.AddDays(CInt(dias))
                        If fecha.Day <= CInt(TextoNumerico(DPago, "0", -1)) Then
                            Do While DateTime.DaysInMonth(fecha.Year, fecha.Month) < DPago
                                fecha = fecha.AddMonths(1)
                            Loop
                            ' Builds the due date as a day/month/year string and converts it with
                            ' CDate.
                            fecha = CDate(DPago & "/" & fecha.Month & "/" & fecha.Year)
                        Else
                            fecha = fecha.AddMonths(1)
                            Do While DateTime.DaysInMonth(fecha.Year, fecha.Month) < DPago
                                fecha = fecha.AddMonths(1)
                            Loop
                            fecha = CDate(DPago & "/" & fecha.Month & "/" & fecha.Year)
                        End If
                        dgVencimientos2.Rows.Add("1", fecha.ToString("dd/MM/yyyy"), importe.ToString("0.00"))

                    Case 3   'Recibos por Factura
                        ' Type 3 reads Dias as a comma-separated list of day offsets, each counted
                        ' from the invoice date. separar ends up as the number of entries, which
                        ' is commas plus one.
                        separar = 1
                        sumadias = 0
                        i = 0
                        quedan = 0
                        For X = 1 To Len(dias)
                            If Mid(dias, X, 1) = "," Then separar = separar + 1
                        Next
                        ' Scans character by character. Digits are appended to sumadias by string
                        ' concatenation, so "3" then "0" gives 30. A comma or the last character
                        ' closes an entry.
                        For X = 1 To Len(dias)
                            If Mid(dias, X, 1) = "," Or Len(dias) = X Then
                                ' On the last character its digit is appended before the entry is
                                ' used, because no comma follows it.
                                If Len(dias) = X Then sumadias = sumadias & CInt(Mid(dias, X, 1))
                                fecha2 = fecha.AddDays(sumadias)
                                ' The final instalment takes the total minus every amount already
                                ' in the grid, so rounding differences land there. Example: total
                                ' 100 with "30,60,90" gives 33.33, 33.33 and 33.34.
                                If i >= (separar - 1) Then
                                    quedan = importe
                                    For j = 0 To (dgVencimientos2.Rows.Count - 1)
                                        quedan = quedan - TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(j).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)
                                    Next

                                End If
                                If i < separar - 1 Then
                                    dgVencimientos2.Rows.Add(CStr(i + 1), fecha2.ToString("dd/MM/yyyy"), Math.Round(importe / separar, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(i + 1), fecha2.ToString("dd/MM/yyyy"), quedan.ToString("0.00"))
                                End If
                                ' The accumulator is reset so the next offset is counted again
                                ' from the invoice date, not from the previous due date.
                                sumadias = 0
                                i = i + 1

                            Else
                                sumadias = sumadias & CInt(Mid(dias, X, 1))
                            End If
                        Next
                    ' Type 4 splits the total like type 3, but each offset date is then moved to
                    ' payment day DPago with the same rule as type 2.
                    Case 4   'Recibos por mes
                        p = 1
                        dividir = 0
                        i = 0
                        quedan = 0
                        For X = 1 To Len(dias)
                            If Mid(dias, X, 1) = "," Then p = p + 1
                        Next
                        For X = 1 To Len(dias)
                            If Mid(dias, X, 1) = "," Or Len(dias) = X Then
                                ' Same digit-by-digit accumulation as type 3, closing the last
                                ' entry on the final character.
                                If Len(dias) = X Then dividir = dividir & CInt(Mid(dias, X, 1))
                                rf = fecha.AddDays(dividir)
                                ' This compares the offset date's day to decide whether the payment
                                ' day falls in the offset's month or the next one.
                                If rf.Day <= DPago Then
                                    Do While DateTime.DaysInMonth(rf.Year, rf.Month) < DPago
                                        rf = rf.AddMonths(1)
                                    Loop
                                    rf = CDate(DPago & "/" & rf.Month & "/" & rf.Year)
                                Else
                                    rf = rf.AddMonths(1)
                                    Do While DateTime.DaysInMonth(rf.Year, rf.Month) < DPago
                                        rf = rf.AddMonths(1)
                                    Loop
                                    rf = CDate(DPago & "/" & rf.Month & "/" & rf.Year)
                                End If
                                ' As in type 3, the last instalment absorbs the rounding
                                ' remainder, so the amounts add up exactly to the total.
                                If i >= (p - 1) Then
                                    quedan = importe
                                    For j = 0 To (dgVencimientos2.Rows.Count - 1)
                                        quedan = quedan - TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(j).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)
                                    Next
                                End If
                                If i < p - 1 Then
                                    dgVencimientos2.Rows.Add(CStr(i + 1), rf.ToString("dd/MM/yyyy"), Math.Round(importe / p, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(i + 1), rf.ToString("dd/MM/yyyy"), quedan.ToString("0.00"))
                                End If
                                dividir = 0
                                i = i + 1
                            Else
                                dividir = dividir & CInt(Mid(dias, X, 1))
                            End If
                        Next
                End Select
            End If
        End If
        ' Runs on every path, including an empty grid, so lblTotalVencim always matches the rows
        ' shown.
        TotalVencimientos()
    End Sub

    ''' <summary>
    ''' Sums the amount column of every row and writes it with two decimals; an empty grid shows
    ''' 0.00. Cells that are empty or not numeric are read as zero through ExtraeCampo and
    ''' TextoNumerico.
    ''' </summary>
    Private Sub TotalVencimientos()

        Dim i As Integer
        Dim Total As Double

        If dgVencimientos2.Rows.Count > 0 Then
            Total = 0
            For i = 0 To dgVencimientos2.Rows.Count - 1
                Total = Total + TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(i).Cells(cVencimTotal.Name).Value, 0, "dd/MM/yy"), "0", -1)
            Next
            lblTotalVencim.Text = Format(Total, "0.00")
        Else
            lblTotalVencim.Text = Format(0, "0.00")
        End If
    End Sub

    Private Sub btnAñadirVencim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadirVencim.Click
        ' A manual row is numbered after the existing rows, dated on the invoice date and given
        ' amount 0 for the user to fill in.
        dgVencimientos2.Rows.Add(CStr(dgVencimientos2.Rows.Count + 1), dpFecha.Value.ToString("dd/MM/yyyy"), "0")
        TotalVencimientos()
    End Sub

    Private Sub btnElimVencim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElimVencim.Click

        Dim row As DataGridViewRow
        'Verificamos que hay algun Vencimiento Seleccionado para Eliminar
        If dgVencimientos2.SelectedRows.Count = 0 Then
            MsgBox("Seleccione una o mas filas para eliminarlas", vbInformation)
            Exit Sub
        End If
        'Confirmamos la eliminación
        If MsgBox("¿Está seguro de eliminar el vencimiento actual?", vbYesNo + vbInformation) = MsgBoxResult.Yes Then

            ' Always takes the first selected row until none remain. The uncommitted new row
            ' cannot be removed, so it is deselected instead; otherwise the loop would never end.
            While dgVencimientos2.SelectedRows.Count > 0
                If dgVencimientos2.SelectedRows(0).IsNewRow = False Then
                    dgVencimientos2.Rows.Remove(dgVencimientos2.SelectedRows(0))
                Else
                    dgVencimientos2.SelectedRows(0).Selected = False
                End If
            End While

            'Renumerar las filas
            For Each row In dgVencimientos2.Rows
                ' Renumbering from the row index keeps the instalment numbers consecutive from 1
                ' after any deletion.
                row.Cells(cVencimNumero.Name).Value = row.Index + 1
            Next

            TotalVencimientos()
        End If
    End Sub

    Private Sub btnCambiarFP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCambiarFP.Click
        Dim dlg As New dlgFpago

        dlg.Owner = Me
        dlg.ShowDialog()

        ' Only a non-empty code confirmed by the dialog is applied. Setting lblFPago.Text fires
        ' lblFPago_TextChanged, which rebuilds the schedule.
        If dlg.FPago <> "" And dlg.Validar = True Then
            lblFPago.Text = dlg.FPago
            lblDescripcion.Text = dlg.Descripcion
        End If
    End Sub

    Private Sub txtBeneficio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio.TextChanged

        ' Formatting runs before the guard, so it happens even while the other price field is
        ' being recalculated.
        FormatoTextBox(sender, 6)

        If BloqCalc = True Then Exit Sub

        Dim ImpreNeto As Double
        Dim ConDes As Double

        ' Setting txtPVP below would fire txtPVP_TextChanged; BloqCalc makes that handler return
        ' early instead of writing the margin back.
        BloqCalc = True

        ' The two discounts are added, not compounded. Example: cost 100 with discounts 10 and 5
        ' gives 85.
        ConDes = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - (CDbl(TextoNumerico(txtDto1.Text, "0", -1)) + CDbl(TextoNumerico(txtDto2.Text, "0", -1))) / 100)

        'Calculamos el PVP
        ImpreNeto = ConDes * (1 + TextoNumerico(txtBeneficio.Text, "0", -1) / 100)
        ' Sale price is discounted cost plus margin plus VAT. Example: 85 with margin 20 gives
        ' 102, and VAT 21 gives 123.42.
        txtPVP.Text = Format(ImpreNeto * (1 + ValorIVA / 100), DecimVenta)
        BloqCalc = False

    End Sub

    Private Sub txtPVP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.TextChanged

        FormatoTextBox(sender, 6)

        If BloqCalc = True Then Exit Sub

        Dim ImpreNeto As Double
        Dim ConDes As Double

        BloqCalc = True

        ' Reverses the margin calculation. Example: price 123.42 with VAT 21 gives net 102, and
        ' with discounted cost 85 the margin becomes 20, rounded to three decimals.
        ImpreNeto = TextoNumerico(txtPVP.Text, "0", -1) / (1 + ValorIVA / 100)
        ConDes = TextoNumerico(txtPrecio.Text, "0", -1) * (1 - (CDbl(TextoNumerico(txtDto1.Text, "0", -1)) + CDbl(TextoNumerico(txtDto2.Text, "0", -1))) / 100)

        ' A zero discounted cost would divide by zero, so the margin is shown as 0.
        If ConDes = 0 Then
            txtBeneficio.Text = "0"
        Else
            txtBeneficio.Text = Round((ImpreNeto / ConDes - 1) * 100, 3)
        End If

        BloqCalc = False

    End Sub

    Private Sub txtPVP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPVP.KeyDown

        If e.KeyCode = Keys.Enter Then SendEnter(Me)

    End Sub

    Private Sub txtBeneficio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeneficio.GotFocus

        txtBeneficio.SelectAll()

    End Sub

    Private Sub txtPVP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.GotFocus

        txtPVP.SelectAll()

    End Sub

    Private Sub RellenaSeries()

        Dim DsSerie As New DataSet()
        Dim filSerie As DataRow

        'Carga el juego de series
        If SeriesOcultas = True Then
            ' With hidden series enabled, only series whose IsVis is 1 or null are listed; a null
            ' IsVis counts as visible.
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", DsSerie)

        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor ORDER BY Serie", DsSerie)

        End If

        cmbSerie.Items.Clear()

        If DsSerie.Tables(0).Rows.Count > 0 Then
            For Each filSerie In DsSerie.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(filSerie.Item(0), "", "dd/MM/yy"))
            Next

            ' Selecting the first series fires cmbSerie_SelectedIndexChanged, which assigns the
            ' code for that series.
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        AsignarCodigo()
    End Sub

    Private Sub dgVencimientos2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos2.CellEndEdit
        ' Detaches the formatting handler added when editing began. The grid reuses its editing
        ' control, so without this each later edit would add another handler.
        If Not TextodgVencimientos Is Nothing Then
            RemoveHandler Me.TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        End If

        TotalVencimientos()
    End Sub

    Private Sub dgVencimientos2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVencimientos2.EditingControlShowing

        ' Only the amount column gets the live formatting handler; other columns edit without it.
        If dgVencimientos2.SelectedCells.Count > 0 AndAlso dgVencimientos2.Columns(dgVencimientos2.SelectedCells(0).ColumnIndex).Name = cVencimTotal.Name Then

            TextodgVencimientos = e.Control
            AddHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        End If
    End Sub

    Private Sub dgVencimientos2_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVencimientos2.RowValidating

        'Si la fila está en blanco no validamos
        If e.RowIndex >= 0 Then

            ' A non-numeric amount only sets the row's error text and does not cancel validation,
            ' so the user can still leave the row.
            If Not IsNumeric(dgVencimientos2.Rows(e.RowIndex).Cells(cVencimTotal.Name).Value) Then
                dgVencimientos2.Rows(e.RowIndex).ErrorText = "El importe total del vencimiento no puede estar en blanco"
            Else
                dgVencimientos2.Rows(e.RowIndex).ErrorText = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Attached only while an amount cell is being edited, so typed amounts get the same formatting
    ''' as the other numeric fields.
    ''' </summary>
    Private Sub TextodgTextoVencimientos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        FormatoTextBox(sender, 6)

    End Sub

End Class
