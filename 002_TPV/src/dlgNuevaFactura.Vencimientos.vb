' Fills the invoice dialog's line list from chosen delivery notes and keeps its due-date schedule
' in step with the invoice total, date and payment method. Adding notes opens a modal picker
' seeded with the notes already on the invoice, appends a heading row plus one row per stored note
' line to Tabla, records each note code in AlbaranesIn and recalculates once. GenerarVencimientos
' rebuilds dgVencimientos2 from the FormasPago row whose CPago matches lblFPago, and it runs from
' the change handlers of the total label, the date picker and the payment label. The flags
' BloqueoCalculo and BloqueoNumeroFecha stop the discount handler from recalculating and the date
' handler from renumbering while they are set.
Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

    'Propiedades

#Region "Albaranes"
    Private Sub btnAñadirAlbaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirAlbaran.Click
        Dim dlg As New dlgAñadirAlbaran
        Dim DtgAlbaran As DataSet, dtr As DataRow
        Dim ListaLin As ListViewItem

        dlg.Owner = Me
        ' The upper bound equals AlbaranesIn's length, so EnFactura gets one slot more than
        ' AlbaranesIn and CopyTo always fits.
        ReDim Preserve dlg.EnFactura(AlbaranesIn.GetLongLength(0))
        AlbaranesIn.CopyTo(dlg.EnFactura, 0)
        dlg.NCliente = txtNCliente.Text
        dlg.Text = "Añadir Albaranes del Cliente '" & txtNCliente.Text & "'"
        dlg.ShowDialog()
        ' The picker is modal, so its selection and Añadido are read after it closes; both must
        ' hold, and And evaluates both sides.
        If dlg.Tabla.SelectedItems.Count > 0 And dlg.Añadido = True Then
            DtgAlbaran = New DataSet
            For c As Integer = 0 To dlg.Tabla.SelectedItems.Count - 1
                'Cabecera
                ListaLin = Tabla.Items.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("ALBARAN: " & dlg.Tabla.SelectedItems(c).SubItems(1).Text & "   FECHA ALBARAN: " & dlg.Tabla.SelectedItems(c).SubItems(4).Text)
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin.SubItems.Add("")
                ListaLin = Nothing

                'Líneas
                ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(dlg.Tabla.SelectedItems(c).SubItems(1).Text, "'", "''") & "'", DtgAlbaran)
                If DtgAlbaran.Tables(0).Rows.Count > 0 Then
                    For Each dtr In DtgAlbaran.Tables(0).Rows
                        With Tabla.Items.Add(ExtraeCampo(dtr("CodigoRef"), "", "dd/MM/yy"))
                            ' A zero quantity, price or amount is shown as an empty cell rather
                            ' than 0; the sixth cell is always left empty.
                            .SubItems.Add(IIf(ExtraeCampo(dtr("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(dtr("Cantidad"), "", "dd/MM/yy")))
                            .SubItems.Add(ExtraeCampo(dtr("Concepto"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(dtr("Talla"), "", "dd/MM/yy"))
                            .SubItems.Add(IIf(ExtraeCampo(dtr("Precio"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(dtr("Precio"), "", "dd/MM/yy")))
                            .SubItems.Add("")
                            .SubItems.Add(IIf(ExtraeCampo(dtr("Importe"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(dtr("Importe"), "", "dd/MM/yy")))
                            .SubItems.Add(ExtraeCampo(dtr("CodArticulo"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(dtr("GrupoTallas"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(dtr("CodAlmacen"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(dtr("CodEnvase"), "", "dd/MM/yy"))
                        End With
                    Next
                End If

                ' The length of the first slot decides between appending and overwriting: with
                ' AlbaranesIn = {""} the first code overwrites slot 0, and once slot 0 holds an
                ' 8-character code each later code gets a new last slot.
                If Len(AlbaranesIn(0)) = 8 Then ReDim Preserve AlbaranesIn(AlbaranesIn.GetLongLength(0)) 'No Cambiar (año albaran 08)
                AlbaranesIn(AlbaranesIn.GetLongLength(0) - 1) = dlg.Tabla.SelectedItems(c).SubItems(1).Text
            Next
            ' Totals are recalculated once, after every picked note has been added.
            Calcular(1)
        End If
    End Sub
#End Region

#Region "Precio y descuento"
    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        FormatoTextBox(sender, 5)
        ' Each edit is formatted first; recalculation is skipped while BloqueoCalculo is set.
        If Not BloqueoCalculo Then Calcular(1)
    End Sub
#End Region

#Region "Vencimientos"
    Private Sub GenerarVencimientos()
        Dim dtgFPago As New DataSet, dtrFPago As DataRow
        Dim Tipo As Integer, Dias As String, DPago As String
        Dim i As Integer, ContCnt As Integer, Cont1 As Integer
        Dim Importe As Double, Importen As Double
        Dim dtVence As DateTime, dtVences As DateTime
        Dim ContLists As Integer, ContListt As Integer, ContCntt As Integer, Cont1t As Integer
        Dim Importent As Double
        Dim dtVencet As DateTime
        Dim j As Integer

        'Borrado
        dgVencimientos2.Rows.Clear()
        ' The combo index is saved before j is reused as a row counter in cases 3 and 4; index 0
        ' always yields one row on the invoice date.
        j = cmbFPago.SelectedIndex
        'Informacion
        Importe = TextoNumerico(lblTotalFactura.Text, "0", -1)
        dtVence = dpFecha.Value
        ConsultaSQL("SELECT Tipo, Dias, DPago FROM FormasPago WHERE CPago = '" & Replace(lblFPago.Text, "'", "''") & "' ", dtgFPago)
        ' With no FormasPago row and an index other than 0, the grid stays empty and
        ' TotalVencimientos is not called.
        If dtgFPago.Tables(0).Rows.Count > 0 Or cmbFPago.SelectedIndex = 0 Then
            ' If several rows match, the values of the last one are kept.
            For Each dtrFPago In dtgFPago.Tables(0).Rows
                Tipo = ExtraeCampo(dtrFPago("Tipo"), 0, "dd/MM/yy")
                Dias = ExtraeCampo(dtrFPago("Dias"), "", "dd/MM/yy")
                DPago = ExtraeCampo(dtrFPago("DPago"), "", "dd/MM/yy")
            Next

            'Averiguación de los dias
            If j = 0 Then
                ' Unlike the other branches, this row gets the raw date and amount rather than
                ' formatted text.
                dgVencimientos2.Rows.Add(1, dtVence, Importe) 'ES al contado
            Else
                Select Case Tipo
                    Case 0 'Contado
                        dgVencimientos2.Rows.Add("1", dtVence.ToString("dd/MM/yyyy"), Importe.ToString("0.00"))
                    Case 1 'X Dias
                        ' Tipo 1 yields one row due Dias days after the invoice date.
                        dgVencimientos2.Rows.Add("1", dtVence.AddDays(CInt(TextoNumerico(Dias, "0", -1))).ToString("dd/MM/yyyy"), Importe.ToString("0.00"))
                    Case 2 'Día mes
                        'Día
                        dtVence = dtVence.AddDays(CInt(Dias))
                        'Mes
                        If dtVence.Day <= CInt(TextoNumerico(DPago, "0", -1)) Then
                            While DateTime.DaysInMonth(dtVence.Year, dtVence.Month) < DPago
                                dtVence = dtVence.AddMonths(1)
                            End While
                            ' The string is built as day/month/year and parsed by CDate into the
                            ' chosen date.
                            dtVence = CDate(DPago & "/" & dtVence.Month & "/" & dtVence.Year)
                        Else
                            ' Past the payment day, the next month is used: 20/04 with DPago 15
                            ' becomes 15/05.
                            dtVence = dtVence.AddMonths(1)
                            While DateTime.DaysInMonth(dtVence.Year, dtVence.Month) < DPago
                                dtVence = dtVence.AddMonths(1)
                            End While
                            dtVence = CDate(DPago & "/" & dtVence.Month & "/" & dtVence.Year)
                        End If
                        dgVencimientos2.Rows.Add("1", dtVence.ToString("dd/MM/yyyy"), Importe.ToString("0.00"))
                    Case 3 'X,X,X,X,X
                        ' One installment per comma-separated entry, so "30,60,90" gives ContLists
                        ' = 3.
                        ContLists = 1
                        ContCnt = 0
                        Cont1 = 0
                        Importen = 0
                        'Cuantas veces
                        For i = 1 To Len(Dias)
                            If Mid(Dias, i, 1) = "," Then ContLists = ContLists + 1
                        Next
                        'Dias
                        For i = 1 To Len(Dias)
                            ' Digits are joined onto Cont1 until a comma or the last character
                            ' ends an entry: "30,60" adds 30 days, then 60.
                            If Mid(Dias, i, 1) = "," Or Len(Dias) = i Then
                                If Len(Dias) = i Then
                                    Cont1 = Cont1 & CInt(Mid(Dias, i, 1))
                                End If
                                dtVences = dtVence.AddDays(Cont1)

                                ' The last installment takes the total minus every amount already
                                ' in the grid, so the rows add up to the invoice total.
                                If ContCnt >= ContLists - 1 Then
                                    Importen = Importe
                                    For j = 0 To dgVencimientos2.Rows.Count - 1
                                        Importen -= CDbl(TextoNumerico(ExtraeCampo(dgVencimientos2.Rows.Item(j).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
                                    Next
                                End If
                                If ContCnt < ContLists - 1 Then
                                    ' With 100.00 and three entries, the rows get 33.33, 33.33 and
                                    ' then 34.34 less 1.00, i.e. 33.34.
                                    dgVencimientos2.Rows.Add(CStr(ContCnt + 1), dtVences.ToString("dd/MM/yyyy"), Math.Round(Importe / ContLists, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(ContCnt + 1), dtVences.ToString("dd/MM/yyyy"), Importen.ToString("0.00"))
                                End If

                                Cont1 = 0
                                ContCnt = ContCnt + 1
                            Else
                                Cont1 = Cont1 & CInt(Mid(Dias, i, 1))
                            End If
                        Next
                    Case 4

                        ' Case 4 parses and splits Dias like case 3, then moves each date to day
                        ' DPago as case 2 does.
                        ContListt = 1
                        ContCntt = 0
                        Cont1t = 0
                        Importent = 0
                        'Cuantas veces
                        For i = 1 To Len(Dias)
                            If Mid(Dias, i, 1) = "," Then ContListt = ContListt + 1
                        Next
                        'Dias
                        For i = 1 To Len(Dias)
                            If Mid(Dias, i, 1) = "," Or Len(Dias) = i Then
                                If Len(Dias) = i Then
                                    Cont1t = Cont1t & CInt(Mid(Dias, i, 1))
                                End If
                                dtVencet = dtVence.AddDays(Cont1t)

                                'Mes
                                If dtVencet.Day <= DPago Then
                                    While DateTime.DaysInMonth(dtVencet.Year, dtVencet.Month) < DPago
                                        dtVencet = dtVencet.AddMonths(1)
                                    End While
                                    dtVencet = CDate(DPago & "/" & dtVencet.Month & "/" & dtVencet.Year)
                                Else
                                    dtVencet = dtVencet.AddMonths(1)
                                    While DateTime.DaysInMonth(dtVencet.Year, dtVencet.Month) < DPago
                                        dtVencet = dtVencet.AddMonths(1)
                                    End While
                                    dtVencet = CDate(DPago & "/" & dtVencet.Month & "/" & dtVencet.Year)
                                End If

                                If ContCntt >= ContListt - 1 Then
                                    Importent = Importe
                                    For j = 0 To dgVencimientos2.Rows.Count - 1
                                        Importent -= CDbl(TextoNumerico(ExtraeCampo(dgVencimientos2.Rows.Item(j).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
                                    Next
                                End If
                                If ContCntt < ContListt - 1 Then
                                    dgVencimientos2.Rows.Add(CStr(ContCntt + 1), dtVencet.ToString("dd/MM/yyyy"), Math.Round(Importe / ContListt, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(ContCntt + 1), dtVencet.ToString("dd/MM/yyyy"), Importent.ToString("0.00"))
                                End If

                                Cont1t = 0
                                ContCntt = ContCntt + 1
                            Else
                                Cont1t = Cont1t & CInt(Mid(Dias, i, 1))
                            End If
                        Next
                End Select
            End If
            'Vencimientos generados
            TotalVencimientos()
        End If
    End Sub
    Private Sub lblTotalFactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotalFactura.TextChanged
        ' Any change to the total text rebuilds the whole schedule.
        GenerarVencimientos()
    End Sub
    Private Sub dpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFecha.ValueChanged
        'Si estoy cambiando yo el valor no hacer nada
        If Not BloqueoNumeroFecha Then
            ' The flag is held during NumeroFactura, so a ValueChanged raised meanwhile skips
            ' renumbering but still rebuilds the schedule.
            BloqueoNumeroFecha = True
            NumeroFactura()
            BloqueoNumeroFecha = False
        End If

        'Refrescar vencimientos
        GenerarVencimientos()
    End Sub
    Private Sub lblFPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFPago.TextChanged
        ' Choosing another payment method rebuilds the schedule from its FormasPago row.
        GenerarVencimientos()
    End Sub
#End Region
End Class
