' Handles the line-entry area and the payment schedule of an invoice dialog. When a six-character
' article code is entered, the article is looked up. The lookup fills the description and VAT
' type, shows the size or container panel depending on the article's flags and VersionTPV, and
' refreshes stock through TablaStock. The fields UsarTallas, UsarEnvases and GrupoTallas are
' shared state: the lookup and btnModificar set them, and they decide whether changes to the
' warehouse, size or container combos refresh the stock. Changes to the payment form, payment
' term, date or total rebuild the due-date grid in GenerarVencimientos. Every grid change then
' ends in TotalVencimientos, which keeps lblTotalVencim equal to the sum of the grid's amount
' column.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Runs only when the code reaches exactly six characters, so shorter partial input and
    ''' clearing the code do nothing here. The LEFT OUTER JOIN still returns an article that has no
    ''' matching purchase VAT type. The join matches ImpuestosR to Valor and compares Recargo with
    ''' nulls treated as 0.
    ''' </summary>
    Private Sub lblCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodArticulo.TextChanged
        Dim rsArticulos As DataSet
        Dim rsArt As DataRow

        If Len(lblCodArticulo.Text) <> 6 Then
            Exit Sub
        End If

        rsArticulos = New DataSet
        ' Single quotes in the code are doubled before being embedded in the SQL literal.
        ConsultaSQL("SELECT Nombre,RefFab,Articulos.UsarTallas,Articulos.GrupoTallas,Articulos.UsarEnvases,TiposIvaCompras.Descripcion as Descripcion FROM Articulos LEFT OUTER JOIN TiposIvaCompras ON Articulos.ImpuestosR=TiposIvaCompras.Valor and isnull(Articulos.Recargo,0)=isnull(TiposIvaCompras.Recargo,0) WHERE Articulos.CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", rsArticulos)

        If rsArticulos.Tables(0).Rows.Count > 0 Then
            ' If several rows come back, the last row's values win.
            For Each rsArt In rsArticulos.Tables(0).Rows
                lblCdArticulo.Text = ExtraeCampo(rsArt.Item("Nombre"), "", "dd/MM/yy") & IIf(ConfigTPV.IntroRefFabEntradas, " - " & ExtraeCampo(rsArt.Item("RefFab"), "", "dd/MM/yy"), "")
                UsarTallas = ExtraeCampo(rsArt.Item("UsarTallas"), False, "dd/MM/yy")
                GrupoTallas = ExtraeCampo(rsArt.Item("GrupoTallas"), "", "dd/MM/yy")
                UsarEnvases = ExtraeCampo(rsArt.Item("UsarEnvases"), False, "dd/MM/yy")
                cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(ExtraeCampo(rsArt.Item("Descripcion"), "", "dd/MM/yy"))
            Next
            ' Size handling needs VersionTPV 2 and container handling needs VersionTPV 3. An
            ' article flagged for sizes under any other version falls to the Else branch, which
            ' resets the flags to False.
            If UsarTallas And VersionTPV = 2 Then 'Articulo con tallas
                PanelTalla.Visible = True
                ' UsarTallas is already True here. So setting SelectedIndex on the filled size
                ' combo can raise cmbTalla_SelectedIndexChanged, which calls TablaStock before the
                ' final call below.
                ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "'", cmbTalla, "")
                If cmbTalla.Items.Count > 0 Then
                    cmbTalla.SelectedIndex = 0
                End If
            ElseIf UsarEnvases And VersionTPV = 3 Then 'Articulo con envases
                PanelEnvase.Visible = True
                ComboSQL3("SELECT CodEnvase FROM Envases WHERE CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", cmbEnvase, "")
                If cmbEnvase.Items.Count > 0 Then
                    cmbEnvase.SelectedIndex = 0
                End If
            Else 'No usa tallas ni envases
                PanelTalla.Visible = False
                PanelEnvase.Visible = False
                GrupoTallas = ""
                UsarTallas = False
                UsarEnvases = False
            End If
            ' A VAT description with no exact match in the combo (including a null from the outer
            ' join) leaves SelectedIndex at -1. The first VAT type is then used instead.
            If cmbTipoIVA.SelectedIndex < 0 Then
                If cmbTipoIVA.Items.Count > 0 Then
                    cmbTipoIVA.SelectedIndex = 0
                End If
            End If
        Else
            PanelTalla.Visible = False
            PanelEnvase.Visible = False
            GrupoTallas = ""
            UsarTallas = False
            UsarEnvases = False
            If cmbTipoIVA.Items.Count > 0 Then
                cmbTipoIVA.SelectedIndex = 0
            End If
        End If

        ' Called for found and unknown articles alike, so the stock display always follows the
        ' current code.
        TablaStock()
    End Sub

    ''' <summary>
    ''' Shows the combo's current text as a tooltip while the mouse is over it.
    ''' </summary>
    Private Sub cmbTipoIVA_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbTipoIVA.MouseMove
        ttConceptos.SetToolTip(cmbTipoIVA, cmbTipoIVA.Text)
        ttConceptos.Active = True
    End Sub

    ''' <summary>
    ''' Stock depends on the warehouse only for articles using sizes or containers, so other
    ''' articles skip the refresh.
    ''' </summary>
    Private Sub cbAlmacen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAlmacen.SelectedIndexChanged
        If UsarTallas Or UsarEnvases Then
            TablaStock()
        End If
    End Sub

    Private Sub cbAlmacen_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbAlmacen.MouseMove
        ttConceptos.SetToolTip(cbAlmacen, cbAlmacen.Text)
        ttConceptos.Active = True
    End Sub

    ''' <summary>
    ''' Looks up the size group's name by its code and clears the name label when the code is empty
    ''' or not found.
    ''' </summary>
    Private Sub lblGrupoTallas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGrupoTallas.TextChanged
        Dim rsGruposTallas As DataSet
        Dim rsGp As DataRow

        If lblGrupoTallas.Text <> "" Then
            rsGruposTallas = New DataSet
            ConsultaSQL("SELECT Nombre FROM GruposTallas WHERE Codigo='" & Replace(lblGrupoTallas.Text, "'", "''") & "'", rsGruposTallas)
            If rsGruposTallas.Tables(0).Rows.Count > 0 Then
                For Each rsGp In rsGruposTallas.Tables(0).Rows
                    lblNomGrupoTallas.Text = ExtraeCampo(rsGp.Item("Nombre"), "", "dd/MM/yy")
                Next
            Else
                lblNomGrupoTallas.Text = ""
            End If
        Else
            lblNomGrupoTallas.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Puts the single selected line back into the entry fields for editing. It disables the list
    ''' and the other line buttons, and the add button shows image 5 while ModificarConcepto is
    ''' True. Subitem columns used: 1 code, 2 quantity, 3 description, 4 size group, 5 size, 6
    ''' price, 7 and 8 discounts, 9 VAT, 10 line total, 11 warehouse, 12 article code, 15 container.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If Tabla.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        ModificarConcepto = True
        Tabla.Enabled = False
        btnModificar.Enabled = False
        btnQuitar.Enabled = False
        btnAlbaran.Enabled = False
        btnAñadir.ImageIndex = 5
        If Tabla.SelectedItems.Count > 0 Then
            txtCodArticulo.Text = Tabla.SelectedItems.Item(0).SubItems(1).Text
            txtCantidad.Text = Tabla.SelectedItems.Item(0).SubItems(2).Text
            lblCdArticulo.Text = Tabla.SelectedItems.Item(0).SubItems(3).Text
            txtPrecio.Text = Tabla.SelectedItems.Item(0).SubItems(6).Text
            txtDto1.Text = Tabla.SelectedItems.Item(0).SubItems(7).Text
            txtDto2.Text = Tabla.SelectedItems.Item(0).SubItems(8).Text
            cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(Tabla.SelectedItems.Item(0).SubItems(9).Text)
            If cmbTipoIVA.SelectedIndex < 0 And cmbTipoIVA.Items.Count > 0 Then
                cmbTipoIVA.SelectedIndex = 0
            End If
            lblTotalConcepto.Text = Tabla.SelectedItems.Item(0).SubItems(10).Text
            cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(Tabla.SelectedItems.Item(0).SubItems(11).Text)
            If cbAlmacen.SelectedIndex < 0 And cbAlmacen.Items.Count > 0 Then
                cbAlmacen.SelectedIndex = 0
            End If
            ' Setting lblCodArticulo raises its TextChanged lookup, which overwrites the
            ' description and VAT type from the database and refills the size and container
            ' combos. The next lines therefore restore the line's own description and VAT.
            lblCodArticulo.Text = Tabla.SelectedItems.Item(0).SubItems(12).Text
            lblCdArticulo.Text = Tabla.SelectedItems.Item(0).SubItems(3).Text
            cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(Tabla.SelectedItems.Item(0).SubItems(9).Text)
            If cmbTipoIVA.SelectedIndex < 0 And cmbTipoIVA.Items.Count > 0 Then
                cmbTipoIVA.SelectedIndex = 0
            End If
            GrupoTallas = Tabla.SelectedItems.Item(0).SubItems(4).Text
            ' A three-character size group marks the line as sized. A different length leaves
            ' UsarTallas as the lookup above set it.
            If Len(GrupoTallas) = 3 Then
                UsarTallas = True
            End If
            If UsarTallas Then
                ' Relies on cmbTalla having been filled by the lookup triggered when
                ' lblCodArticulo was set.
                cmbTalla.SelectedIndex = cmbTalla.FindStringExact(Tabla.SelectedItems.Item(0).SubItems(5).Text)
            End If
            ' A non-empty container column turns container mode on; an empty one turns it off.
            If Len(Tabla.SelectedItems.Item(0).SubItems(15).Text) > 0 Then
                UsarEnvases = True
            Else
                UsarEnvases = False
            End If
            If UsarEnvases Then
                cmbEnvase.SelectedIndex = cmbEnvase.FindStringExact(Tabla.SelectedItems.Item(0).SubItems(15).Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the description also clears the code. That empty code has length 0, so the code's
    ''' own handler exits without a lookup.
    ''' </summary>
    Private Sub lblCdArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCdArticulo.TextChanged
        FormatoTextBox(sender, 55)
        If lblCdArticulo.Text = "" Then
            lblCodArticulo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the stock-by-size dialog modally, owned by this form, only when both a size group and
    ''' an article description are present.
    ''' </summary>
    Private Sub btnStockTallas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStockTallas.Click
        If lblGrupoTallas.Text <> "" And lblCdArticulo.Text <> "" Then
            Dim frmStock As New dlgStockTallas
            With frmStock
                .Owner = Me
                .Text = "Stock del Artículo '" & lblCodArticulo.Text & " - " & lblCdArticulo.Text & "'"
                .CodArticulo = lblCodArticulo.Text
                .GrupoTallas = lblGrupoTallas.Text
                .ShowDialog()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Size changes matter to stock only while the article uses sizes.
    ''' </summary>
    Private Sub cmbTalla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTalla.SelectedIndexChanged
        If UsarTallas Then
            TablaStock()
        End If
    End Sub

    Private Sub cmbEnvase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEnvase.SelectedIndexChanged
        If UsarEnvases Then
            TablaStock()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the container description by both container code and the current article code. A
    ''' container code is therefore only resolved together with its article.
    ''' </summary>
    Private Sub lblCodEnvase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodEnvase.TextChanged
        Dim rsEnvases As DataSet
        Dim rsE As DataRow

        If lblCodEnvase.Text <> "" Then
            rsEnvases = New DataSet
            ConsultaSQL("SELECT Descripcion FROM Envases WHERE CodEnvase='" & Replace(lblCodEnvase.Text, "'", "''") & "' AND CodArticulo='" & Replace(lblCodArticulo.Text, "'", "''") & "'", rsEnvases)
            If rsEnvases.Tables(0).Rows.Count > 0 Then
                For Each rsE In rsEnvases.Tables(0).Rows
                    lblDescEnvase.Text = ExtraeCampo(rsE.Item("Descripcion"), "", "dd/MM/yy")
                Next
            Else
                lblDescEnvase.Text = ""
            End If
        Else
            lblDescEnvase.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Only clicks on the first column header act, and only when price updating is enabled. The
    ''' clicks toggle all list checkboxes. When Marcados is True, every item is checked and Marcados
    ''' becomes False. Otherwise every item is unchecked and Marcados becomes True.
    ''' </summary>
    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        If e.Column <> 0 Then Exit Sub
        If Not ConfigTPV.ActualizarPrecios Then Exit Sub
        If Marcados Then
            Marcados = False
            For Each i As ListViewItem In Tabla.Items
                i.Checked = True
            Next
        Else
            Marcados = True
            For Each i As ListViewItem In Tabla.Items
                i.Checked = False
            Next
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

    ''' <summary>
    ''' Index 1 shows the payment-term label, its description, Label43 and the change button; any
    ''' other index hides them. In both cases the due dates are rebuilt.
    ''' </summary>
    Private Sub cmbFPago_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFPago.SelectedIndexChanged
        If cmbFPago.SelectedIndex = 1 Then
            lblFPago.Visible = True
            lblDescripcion.Visible = True
            Label43.Visible = True
            btnCambiarFP.Visible = True
        Else
            lblFPago.Visible = False
            lblDescripcion.Visible = False
            Label43.Visible = False
            btnCambiarFP.Visible = False
        End If
        GenerarVencimientos()
    End Sub

    Private Sub lblFPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFPago.TextChanged
        GenerarVencimientos()
    End Sub

    ''' <summary>
    ''' A new invoice date both reassigns the code and recomputes every due date, because all
    ''' schedules start from dpFecha.
    ''' </summary>
    Private Sub dpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFecha.ValueChanged
        AsignarCodigo()
        GenerarVencimientos()
    End Sub

    Private Sub lblTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        GenerarVencimientos()
    End Sub

    ''' <summary>
    ''' Rebuilds the due-date grid from scratch using the invoice total, the invoice date and the
    ''' FormasPago row whose CPago equals lblFPago. Tipo selects the scheme. Dias holds a day offset
    ''' or a comma-separated list of offsets, and DPago holds a fixed day of the month.
    ''' </summary>
    Private Sub GenerarVencimientos()
        Dim rs As New DataSet
        Dim rsF As DataRow
        Dim TipoPago As Integer
        Dim Dias As String
        Dim DPago As String
        Dim i As Integer
        Dim Total As Double

        ' Clearing first keeps manual rows from mixing with the regenerated schedule.
        dgVencimientos2.Rows.Clear()
        Dim tmpFPago As Integer = cmbFPago.SelectedIndex
        Total = CDbl(TextoNumerico(lblTotal.Text, "0", -1))
        Dim fechaOriginal As Date = dpFecha.Value
        ConsultaSQL("SELECT Tipo, Dias, DPago FROM FormasPago WHERE CPago = '" & Replace(lblFPago.Text, "'", "''") & "' ", rs)
        ' Index 0 needs no payment term row. For any other index with no matching term, the grid
        ' stays empty and the total label is recalculated from the empty grid.
        If rs.Tables(0).Rows.Count > 0 Or cmbFPago.SelectedIndex = 0 Then

            ' With several matching payment-term rows, the values from the last row are used.
            For Each rsF In rs.Tables(0).Rows
                TipoPago = ExtraeCampo(rsF.Item("Tipo"), 0, "dd/MM/yy")
                Dias = ExtraeCampo(rsF.Item("Dias"), "", "dd/MM/yy")
                DPago = ExtraeCampo(rsF.Item("DPago"), "", "dd/MM/yy")
            Next
            ' Index 0 always produces one row for the full total at the invoice date. That row is
            ' added as Date and Double values, not formatted strings.
            If tmpFPago = 0 Then
                dgVencimientos2.Rows.Add(1, fechaOriginal, Total)
            Else
                Select Case TipoPago
                    Case 0 '>Contado
                        dgVencimientos2.Rows.Add("1", fechaOriginal.ToString("dd/MM/yyyy"), Total.ToString("0.00"))
                    Case 1 '>Dias fecha
                        ' Example for days-from-date: invoice date 10/03 and Dias 30 give one row
                        ' dated 09/04 for the full total.
                        dgVencimientos2.Rows.Add("1", fechaOriginal.AddDays(CInt(TextoNumerico(Dias, "0", -1))).ToString("dd/MM/yyyy"), Total.ToString("0.00"))
                    Case 2 '>Dias fecha + Dpago
                        ' Adds Dias and then moves to the DPago day of that month, or of the next
                        ' month when that day has already passed. Example: 10/03 plus 30 days is
                        ' 09/04, and 9 <= DPago 15 gives 15/04. If the result were 20/04, it
                        ' becomes 20/05 and then 15/05.
                        Dim tmpFecha As Date = fechaOriginal.AddDays(CInt(Dias))
                        If tmpFecha.Day <= CInt(TextoNumerico(DPago, "0", -1)) Then
                            ' Months shorter than DPago are skipped. With DPago 31, a date in
                            ' April advances to May before the day is fixed.
                            Do While Date.DaysInMonth(tmpFecha.Year, tmpFecha.Month) < DPago
                                tmpFecha = tmpFecha.AddMonths(1)
                            Loop
                            ' The date is built as a day/month/year string and parsed with CDate.
                            tmpFecha = CDate(DPago & "/" & tmpFecha.Month & "/" & tmpFecha.Year)
                        Else
                            tmpFecha = tmpFecha.AddMonths(1)
                            Do While Date.DaysInMonth(tmpFecha.Year, tmpFecha.Month) < DPago
                                tmpFecha = tmpFecha.AddMonths(1)
                            Loop
                            tmpFecha = CDate(DPago & "/" & tmpFecha.Month & "/" & tmpFecha.Year)
                        End If
                        dgVencimientos2.Rows.Add("1", tmpFecha.ToString("dd/MM/yyyy"), Total.ToString("0.00"))

                    ' Splits the total into one installment per comma-separated day offset. The
                    ' offset is parsed digit by digit by string concatenation into dias2. Every
                    ' installment except the last gets Total / count rounded to two decimals. The
                    ' last one gets the remainder, so the rounding error lands there. Example:
                    ' Dias "30,60,90" and Total 100 give 33.33 at +30 days, 33.33 at +60 and 100 -
                    ' 66.66 = 33.34 at +90.
                    Case 3 '>Varios vencimientos
                        Dim contComas, dias2, conta2, acumTotal As Integer
                        Dim Total2 As Double
                        Dim calcFecha As Date
                        contComas = 1
                        dias2 = 0
                        conta2 = 0
                        Total2 = 0
                        ' The installment count is the number of commas plus one.
                        For i = 1 To Len(Dias)
                            If Mid(Dias, i, 1) = "," Then
                                contComas = contComas + 1
                            End If
                        Next
                        For i = 1 To Len(Dias)
                            ' The last character closes the final offset even without a trailing
                            ' comma, so its digit is appended before the date is computed.
                            If Mid(Dias, i, 1) = "," Or Len(Dias) = i Then
                                If Len(Dias) = i Then
                                    dias2 = CInt(CStr(dias2) & CInt(Mid(Dias, i, 1)))
                                End If
                                calcFecha = fechaOriginal.AddDays(dias2)
                                If conta2 >= contComas - 1 Then
                                    Total2 = Total
                                    ' The remainder is computed by subtracting the amounts already
                                    ' in the grid, read back from the amount column.
                                    For acumTotal = 0 To dgVencimientos2.Rows.Count - 1
                                        Total2 = Total2 - CDbl(TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(acumTotal).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
                                    Next
                                End If
                                If conta2 < contComas - 1 Then
                                    dgVencimientos2.Rows.Add(CStr(conta2 + 1), calcFecha.ToString("dd/MM/yyyy"), Math.Round(Total / contComas, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(conta2 + 1), calcFecha.ToString("dd/MM/yyyy"), Total2.ToString("0.00"))
                                End If
                                dias2 = 0
                                conta2 = conta2 + 1
                            Else
                                dias2 = CInt(CStr(dias2) & CInt(Mid(Dias, i, 1)))
                            End If
                        Next

                    ' Same installment split as case 3. Each installment's date is then moved to
                    ' the DPago day of its month, or of the next month when that day has passed,
                    ' using the month-skipping rule of case 2.
                    Case 4
                        Dim contComas, dias2, conta2, acumTotal As Integer
                        Dim Total2 As Double
                        Dim calcFecha As Date
                        contComas = 1
                        dias2 = 0
                        conta2 = 0
                        Total2 = 0
                        For i = 1 To Len(Dias)
                            If Mid(Dias, i, 1) = "," Then
                                contComas += 1
                            End If
                        Next
                        For i = 1 To Len(Dias)
                            If Mid(Dias, i, 1) = "," Or Len(Dias) = i Then
                                If Len(Dias) = i Then
                                    dias2 = CInt(CStr(dias2) & CInt(Mid(Dias, i, 1)))
                                End If
                                calcFecha = fechaOriginal.AddDays(dias2)
                                If calcFecha.Day <= DPago Then
                                    Do While Date.DaysInMonth(calcFecha.Year, calcFecha.Month) < DPago
                                        calcFecha = calcFecha.AddMonths(1)
                                    Loop
                                    calcFecha = CDate(DPago & "/" & calcFecha.Month & "/" & calcFecha.Year)
                                Else
                                    calcFecha = calcFecha.AddMonths(1)
                                    Do While Date.DaysInMonth(calcFecha.Year, calcFecha.Month) < DPago
                                        calcFecha = calcFecha.AddMonths(1)
                                    Loop
                                    calcFecha = CDate(DPago & "/" & calcFecha.Month & "/" & calcFecha.Year)
                                End If
                                If conta2 >= contComas - 1 Then
                                    Total2 = Total
                                    For acumTotal = 0 To dgVencimientos2.Rows.Count - 1
                                        Total2 = Total2 - CDbl(TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(acumTotal).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
                                    Next
                                End If
                                If conta2 < contComas - 1 Then
                                    dgVencimientos2.Rows.Add(CStr(conta2 + 1), calcFecha.ToString("dd/MM/yyyy"), Math.Round(Total / contComas, 2).ToString("0.00"))
                                Else
                                    dgVencimientos2.Rows.Add(CStr(conta2 + 1), calcFecha.ToString("dd/MM/yyyy"), Total2.ToString("0.00"))
                                End If
                                dias2 = 0
                                conta2 = conta2 + 1
                            Else
                                dias2 = CInt(CStr(dias2) & CInt(Mid(Dias, i, 1)))
                            End If
                        Next

                End Select
            End If
        End If
        ' Runs on every path, including when no payment-term row matched, so the total label
        ' always reflects the grid.
        TotalVencimientos()
    End Sub

    ''' <summary>
    ''' Sums the amount column of every row. An empty grid shows 0.00.
    ''' </summary>
    Private Sub TotalVencimientos()
        Dim i As Integer
        Dim Total As Double
        If dgVencimientos2.Rows.Count <= 0 Then
            lblTotalVencim.Text = Format(0, "0.00")
            Exit Sub
        End If
        Total = 0
        For i = 0 To dgVencimientos2.Rows.Count - 1
            Total = Total + CDbl(TextoNumerico(ExtraeCampo(dgVencimientos2.Rows(i).Cells(cVencimTotal.Name).Value, 0, "dd/MM/yy"), "0", -1))
        Next
        lblTotalVencim.Text = Format(Total, "0.00")
    End Sub

    ''' <summary>
    ''' Adds a manual installment numbered after the last row, dated at the invoice date, with
    ''' amount 0 for the user to edit.
    ''' </summary>
    Private Sub btnAñadirVencim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadirVencim.Click
        dgVencimientos2.Rows.Add((dgVencimientos2.Rows.Count + 1).ToString, dpFecha.Value.ToString("dd/MM/yyyy"), "0")
        TotalVencimientos()
    End Sub

    Private Sub btnElimVencim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElimVencim.Click
        ' Removes every selected row after confirmation. The grid's new-row placeholder cannot be
        ' removed, so it is deselected instead. Without that, the While loop would never empty the
        ' selection.
        If dgVencimientos2.SelectedRows.Count = 0 Then MsgBox("Seleccione una o mas filas para eliminarlas", MsgBoxStyle.Information) : Exit Sub
        If MsgBox("¿Está seguro de eliminar el vencimiento actual?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle)) = MsgBoxResult.Yes Then
            While dgVencimientos2.SelectedRows.Count > 0
                If Not dgVencimientos2.SelectedRows.Item(0).IsNewRow Then
                    dgVencimientos2.Rows.Remove(dgVencimientos2.SelectedRows.Item(0))
                Else
                    dgVencimientos2.SelectedRows.Item(0).Selected = False
                End If
            End While
            ' Renumbers the remaining rows 1..n so the installment numbers stay consecutive after
            ' deletion.
            For Each fila As DataGridViewRow In dgVencimientos2.Rows
                fila.Cells(cVencimNumero.Name).Value = fila.Index + 1
            Next
            TotalVencimientos()
        End If
    End Sub

#End Region

End Class
