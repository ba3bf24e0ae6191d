' Adds the lines of delivery notes chosen in a picker dialog to the invoice grid `Tabla`, and
' builds the invoice's payment-due schedule in `dgVencimientos2`. The `AlbaranesIn` array records
' the delivery notes already placed on the invoice. The array is handed to the picker so it knows
' them, and each newly added code is appended to it. Adding notes or editing the discount ends in
' `Calcular`. Any change to the total label's text rebuilds the schedule through
' `GenerarVencimientos`, which closes by calling `TotalVencimientos`.
Imports System.Math
Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the delivery-note picker for the customer in `txtNCliente`, then inserts one header
    ''' row per selected note followed by that note's lines.
    ''' </summary>
    Private Sub btnAñadirAlbaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirAlbaran.Click
        Dim f As New dlgAñadirAlbaran
        f.Owner = Me
        ' Sizes `EnFactura` to an upper bound equal to the current length of `AlbaranesIn`, so the
        ' copy fits and one extra trailing slot stays empty.
        ReDim Preserve f.EnFactura(AlbaranesIn.GetLongLength(0))
        AlbaranesIn.CopyTo(f.EnFactura, 0)
        f.NCliente = txtNCliente.Text
        f.Text = "Añadir Albaranes del Cliente '" & txtNCliente.Text & "'"
        f.ShowDialog()
        ' Rows are added only when the dialog reports `Añadido` and something is still selected;
        ' closing the picker any other way changes nothing.
        If f.Tabla.SelectedItems.Count > 0 And f.Añadido = True Then
            Dim rsAlb, rsIva As New DataSet
            Dim filaAlb, filaIva As DataRow
            Dim i As Integer
            Dim iva As Object
            Dim valor As Double
            ' The default VAT rate is used whenever a line has no rate of its own; 16 is used only
            ' when no rate is flagged as default.
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto=1", rsAlb)
            If rsAlb.Tables(0).Rows.Count > 0 Then
                valor = CDbl(ExtraeCampo(rsAlb.Tables(0).Rows(0).Item("Valor"), 0, "dd/MM/yy"))
            Else
                valor = 16
            End If
            ConsultaSQL("SELECT * FROM TiposIVA", rsIva)
            If rsIva.Tables(0).Rows.Count > 0 Then
                ' The composite key on (`Valor`, `Recargo`) is what lets `Rows.Find` look up a
                ' rate's description by value further down.
                Dim ColumnasIva(1) As DataColumn
                ColumnasIva(0) = rsIva.Tables(0).Columns.Item("Valor")
                ColumnasIva(1) = rsIva.Tables(0).Columns.Item("Recargo")
                rsIva.Tables(0).PrimaryKey = ColumnasIva
            Else
                ' Leaving here happens before any row is added, so the grid and `AlbaranesIn` stay
                ' untouched.
                MsgBox("No existen ningún tipo de iva, no se pueden cargar los albaranes", vbCritical)
                Exit Sub
            End If
            'Añadir los albaranes
            Dim fila As ListViewItem
            For i = 0 To f.Tabla.SelectedItems.Count - 1
                ' The header row has 13 cells, the item plus 12 subitems, matching the width of
                ' the line rows; only the third cell carries the note number and date.
                fila = Tabla.Items.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("ALBARAN: " & f.Tabla.SelectedItems(i).SubItems.Item(1).Text & _
                                  "   FECHA ALBARAN: " & f.Tabla.SelectedItems(i).SubItems.Item(4).Text)
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila.SubItems.Add("")
                fila = Nothing
                ' The rate comes from the article, or from the container price when the line has a
                ' `CodEnvase`, and falls back to the default. `Total` applies it to `Importe`: 50
                ' at 21 gives 50 × 1.21 = 60.5. `Str` writes the rate with a period as decimal
                ' separator, and quotes in the code are doubled.
                ConsultaSQL("SELECT AlbaranesLineasS.CodigoRef,AlbaranesLineasS.Cantidad,AlbaranesLineasS.Concepto," & _
                            "AlbaranesLineasS.Talla,AlbaranesLineasS.Precio,AlbaranesLineasS.Importe," & _
                            "CASE ISNULL(AlbaranesLineasS.CodEnvase,'') WHEN '' THEN ISNULL(Articulos.Impuestos," & Str(valor) & ") " & _
                            "ELSE ISNULL(PreciosEnvases.TipoIvaVenta," & Str(valor) & ") END AS TipoIva," & _
                            "AlbaranesLineasS.Importe * (1+ (CASE ISNULL(AlbaranesLineasS.CodEnvase,'') " & _
                            "WHEN '' THEN isnull(Articulos.Impuestos," & Str(valor) & ") " & _
                            "ELSE ISNULL(PreciosEnvases.TipoIvaVenta," & Str(valor) & ") END/100)) " & _
                            "AS Total,AlbaranesLineasS.CodArticulo,AlbaranesLineasS.GrupoTallas, " & _
                            "AlbaranesLineasS.CodAlmacen,AlbaranesLineasS.CodEnvase " & _
                            "FROM AlbaranesLineasS " & _
                            "LEFT OUTER JOIN Articulos ON AlbaranesLineasS.CodArticulo=Articulos.CodArticulo " & _
                            "LEFT OUTER JOIN PreciosEnvases ON AlbaranesLineasS.CodArticulo=PreciosEnvases.CodArticulo " & _
                            "AND AlbaranesLineasS.CodEnvase=PreciosEnvases.CodEnvase " & _
                            "WHERE CodAlbaran='" & Replace(f.Tabla.SelectedItems(i).SubItems.Item(1).Text, "'", "''") & "'", rsAlb)
                If rsAlb.Tables(0).Rows.Count > 0 Then
                    For Each filaAlb In rsAlb.Tables(0).Rows
                        With Tabla.Items.Add(ExtraeCampo(filaAlb.Item("CodigoRef"), "", "dd/MM/yy"))
                            ' A zero quantity, price, amount or total is shown as an empty cell
                            ' rather than 0.
                            .SubItems.Add(IIf(ExtraeCampo(filaAlb.Item("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(filaAlb.Item("Cantidad"), "", "dd/MM/yy")))
                            .SubItems.Add(ExtraeCampo(filaAlb.Item("Concepto"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(filaAlb.Item("Talla"), "", "dd/MM/yy"))
                            .SubItems.Add(IIf(ExtraeCampo(filaAlb.Item("Precio"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(filaAlb.Item("Precio"), 0, "dd/MM/yy"), DecimVenta)))
                            .SubItems.Add("")
                            .SubItems.Add(IIf(ExtraeCampo(filaAlb.Item("Importe"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(filaAlb.Item("Importe"), 0, "dd/MM/yy"), DecimVenta)))
                            ' A null rate from the query falls back to the default rate.
                            iva = ExtraeCampo(filaAlb.Item("TipoIva"), valor, "dd/MM/yy")
                            If rsIva.Tables(0).Rows.Count > 0 Then
                                ' Searches only for the variant with `Recargo` 0, so the
                                ' description shown is the one without surcharge; `filaIva`
                                ' becomes Nothing when no such rate exists.
                                filaIva = rsIva.Tables(0).Rows.Find({iva, 0})
                            End If
                            If Not filaIva Is Nothing Then
                                .SubItems.Add(ExtraeCampo(filaIva.Item("Descripcion"), "", "dd/MM/yy"))
                            Else
                                .SubItems.Add("")
                            End If
                            .SubItems.Add(IIf(ExtraeCampo(filaAlb.Item("Total"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(filaAlb.Item("Total"), 0, "dd/MM/yy"), DecimVenta)))
                            .SubItems.Add(ExtraeCampo(filaAlb.Item("CodArticulo"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(filaAlb.Item("GrupoTallas"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(filaAlb.Item("CodAlmacen"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(filaAlb.Item("CodEnvase"), "", "dd/MM/yy"))

                        End With
                    Next
                End If
                ' When the first slot already holds an 8-character code, the array grows by one
                ' before writing. Otherwise the last existing slot is overwritten, which fills the
                ' single empty slot of a fresh array.
                If Len(AlbaranesIn(0)) = 8 Then
                    ReDim Preserve AlbaranesIn(AlbaranesIn.GetLongLength(0))
                End If
                AlbaranesIn(AlbaranesIn.GetLongLength(0) - 1) = f.Tabla.SelectedItems(i).SubItems.Item(1).Text
            Next
            ' Totals are recalculated once, after every selected note has been added.
            Calcular()
        End If
    End Sub
    Private Sub txtDescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        ' Each keystroke reformats the discount box and immediately recomputes the invoice totals.
        FormatoTextBox(sender, 5)
        Calcular()
    End Sub
#Region "Facturas"
    ''' <summary>
    ''' Rebuilds the due-date rows from the payment method in `lblFPago`, the invoice date and the
    ''' invoice total. The grid is cleared first, so each call replaces the previous schedule.
    ''' </summary>
    Private Sub GenerarVencimientos()
        Dim Dias, fPagoDia As String
        Dim Tipo As Integer
        Dim Cont As Integer

        Dim rsAux As New DataSet
        dgVencimientos2.Rows.Clear()
        Dim fila As DataRow
        Dim index As Integer = cmbFPago.SelectedIndex
        Dim TotalFactura As Double
        ' The total is read back from the label's display text.
        TotalFactura = CDbl(TextoNumerico(lblTotalFactura.Text, "0", -1))
        Dim Fecha As Date
        Fecha = dpFecha.Value
        ConsultaSQL("SELECT Tipo, Dias, DPago FROM FormasPago WHERE CPago = '" & Replace(lblFPago.Text, "'", "''") & "' ", rsAux)
        ' Payment-method index 0 goes ahead even without a matching `FormasPago` row, producing a
        ' single due on the invoice date.
        If rsAux.Tables(0).Rows.Count > 0 Or cmbFPago.SelectedIndex = 0 Then
            ' When several rows match, the values of the last one are kept.
            For Each fila In rsAux.Tables(0).Rows
                Tipo = CInt(ExtraeCampo(fila.Item("Tipo"), 0, "dd/MM/yy"))
                Dias = CStr(ExtraeCampo(fila.Item("Dias"), "", "dd/MM/yy"))
                fPagoDia = CStr(ExtraeCampo(fila.Item("DPago"), "", "dd/MM/yy"))
            Next
            Dim coma As Integer
            Dim posiciones As Integer
            Dim DiasAcumula As Double
            If index = 0 Then
                ' Index 0 adds raw Date and Double values, whereas every other branch adds
                ' formatted strings.
                dgVencimientos2.Rows.Add(1, Fecha, TotalFactura)
            Else
                ' Efecto a pagar en un solo pago
                Select Case Tipo
                    Case 0
                        dgVencimientos2.Rows.Add("1", Fecha.ToString("dd/MM/yyyy"), TotalFactura.ToString("0.00"))
                    ' One payment after `Dias` days: an invoice dated 10/01 with `Dias` 30 falls
                    ' due on 09/02.
                    Case 1
                        ' Pago a x dias
                        dgVencimientos2.Rows.Add("1", Fecha.AddDays(CInt(TextoNumerico(Dias, "0", -1))).ToString("dd/MM/yyyy"), TotalFactura.ToString("0.00"))
                    ' One payment on day `DPago` of a month, counted from the date after `Dias`
                    ' days. Example: 10/01 + 30 = 09/02; with `DPago` 15, day 9 ≤ 15 gives 15/02,
                    ' while 20/02 would move to 15/03.
                    Case 2
                        ' Pago a mes o meses
                        Fecha = Fecha.AddDays(CInt(Dias))
                        If Fecha.Day <= CInt(TextoNumerico(fPagoDia, "0", -1)) Then
                            ' Skips months too short to contain `DPago`: from 05/02 with `DPago`
                            ' 30, February is too short, so the due date becomes 30/03.
                            Do Until Date.DaysInMonth(Fecha.Year, Fecha.Month) >= fPagoDia
                                Fecha = Fecha.AddMonths(1)
                            Loop
                            ' The date is rebuilt from a day-first string, relying on the current
                            ' culture to read it in that order.
                            Fecha = fPagoDia & "/" & Fecha.Month & "/" & Fecha.Year
                        Else
                            ' When the day has already passed `DPago`, the search starts from the
                            ' following month.
                            Fecha = Fecha.AddMonths(1)
                            Do Until Date.DaysInMonth(Fecha.Year, Fecha.Month) >= fPagoDia
                                Fecha = Fecha.AddMonths(1)
                            Loop
                            Fecha = fPagoDia & "/" & Fecha.Month & "/" & Fecha.Year
                        End If
                        dgVencimientos2.Rows.Add("1", Fecha.ToString("dd/MM/yyyy"), TotalFactura.ToString("0.00"))
                    Case 3
                        ' Pago a x dias días x dias
                        coma = 1
                        posiciones = 0
                        Cont = 0
                        DiasAcumula = 0
                        ' `coma` ends as the number of instalments, that is, commas plus one;
                        ' "30,60,90" gives 3.
                        For h As Integer = 1 To Len(Dias)
                            If Mid(Dias, h, 1) = "," Then
                                coma += 1
                            End If
                        Next
                        ' The digits of each entry build a number through string concatenation: 0
                        ' & 3 becomes 3, then 3 & 0 becomes 30. The final digit is appended only
                        ' when the last character is reached.
                        For h As Integer = 1 To Len(Dias)
                            If Mid(Dias, h, 1) = "," Or Len(Dias) = h Then
                                If Len(Dias) = h Then
                                    posiciones = posiciones & CInt(Mid(Dias, h, 1))
                                End If
                                Dim fechaUnica As Date
                                fechaUnica = Fecha.AddDays(posiciones)
                                ' The last instalment takes the total minus what earlier rows
                                ' already hold, so the rounding remainder lands there.
                                If Cont >= coma - 1 Then
                                    DiasAcumula = TotalFactura
                                    For lin As Integer = 0 To dgVencimientos2.Rows.Count - 1
                                        DiasAcumula -= CDbl(TextoNumerico(CStr(ExtraeCampo(dgVencimientos2.Rows(lin).Cells.Item(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1))
                                    Next
                                End If
                                If Cont < coma - 1 Then
                                    ' Total 100 with "30,60,90" gives 33.33 at 30 days, 33.33 at
                                    ' 60 days, and 33.34 at 90 days.
                                    dgVencimientos2.Rows.Add(CStr(Cont + 1), fechaUnica.ToString("dd/MM/yyyy"), Math.Round(TotalFactura / coma, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(Cont + 1), fechaUnica.ToString("dd/MM/yyyy"), DiasAcumula.ToString("0.00"))
                                End If
                                ' The accumulator is reset so that the next entry's digits start
                                ' from zero.
                                posiciones = 0
                                Cont += 1
                            Else
                                posiciones = posiciones & CInt(Mid(Dias, h, 1))
                            End If
                        Next
                    ' Same comma-separated instalments and amount split as case 3, but each
                    ' instalment date is then moved to day `DPago` using the same month search as
                    ' case 2.
                    Case 4
                        'Pago a x dias a mes o meses
                        coma = 1
                        Dim contDias As Integer = 0
                        Cont = 0
                        DiasAcumula = 0
                        For h As Integer = 1 To Len(Dias)
                            If Mid(Dias, h, 1) = "," Then
                                coma += 1
                            End If
                        Next
                        For h As Integer = 1 To Len(Dias)
                            If Mid(Dias, h, 1) = "," Or Len(Dias) = h Then
                                If Len(Dias) = h Then
                                    contDias = contDias & CInt(Mid(Dias, h, 1))
                                End If
                                Dim fechaUnica As Date
                                fechaUnica = Fecha.AddDays(contDias)
                                ' Whether this month or the next is used depends on the instalment
                                ' date's day, not on the invoice date.
                                If fechaUnica.Day <= CDbl(fPagoDia) Then
                                    ' For example, an instalment landing on 05/02 with `DPago` 30
                                    ' is moved to 30/03 because February is too short.
                                    Do Until Date.DaysInMonth(fechaUnica.Year, fechaUnica.Month) >= fPagoDia
                                        fechaUnica = fechaUnica.AddMonths(1)
                                    Loop
                                    fechaUnica = fPagoDia & "/" & fechaUnica.Month & "/" & fechaUnica.Year
                                Else
                                    fechaUnica = fechaUnica.AddMonths(1)
                                    Do Until Date.DaysInMonth(fechaUnica.Year, fechaUnica.Month) >= fPagoDia
                                        fechaUnica = fechaUnica.AddMonths(1)
                                    Loop
                                    fechaUnica = fPagoDia & "/" & fechaUnica.Month & "/" & fechaUnica.Year
                                End If
                                ' As in case 3, the final instalment absorbs the difference
                                ' between the total and the rounded shares.
                                If Cont >= coma - 1 Then
                                    DiasAcumula = TotalFactura
                                    For lin As Integer = 0 To dgVencimientos2.Rows.Count - 1
                                        DiasAcumula -= CDbl(TextoNumerico(CStr(ExtraeCampo(dgVencimientos2.Rows(lin).Cells.Item(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1))
                                    Next

                                End If
                                If Cont < coma - 1 Then
                                    dgVencimientos2.Rows.Add(CStr(Cont + 1), fechaUnica.ToString("dd/MM/yyyy"), Math.Round(TotalFactura / coma, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(Cont + 1), fechaUnica.ToString("dd/MM/yyyy"), DiasAcumula.ToString("0.00"))
                                End If
                                contDias = 0
                                Cont += 1
                            Else
                                contDias = contDias & CInt(Mid(Dias, h, 1))
                            End If
                        Next
                End Select
            End If
            ' Runs only when a schedule was built; otherwise the grid is just left empty.
            TotalVencimientos()
        End If
    End Sub
    ''' <summary>
    ''' The schedule is rebuilt whenever the total label's text changes, whatever code sets it.
    ''' </summary>
    Private Sub lblTotalFactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTotalFactura.TextChanged
        GenerarVencimientos()
    End Sub


#End Region
End Class
