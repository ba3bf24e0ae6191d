' Produces a report of cash-drawer closures for a chosen terminal, drawer and series over a date
' range. Loading the form fills the terminal list, and the selected terminal drives the drawer
' list through RellenarCajones. On accept, the closure rows (Operacion '3') are walked in Fila
' order. For each pair of consecutive closures, the movements lying strictly between their Fila
' values are summed by operation and payment type and written as one Cierre row, optionally with a
' per-tax breakdown in DetCierre. The filled data set is then bound to one of two Crystal Reports
' shown in the viewer.
Imports CrystalDecisions.CrystalReports.Engine

Public Class dlgListadoCierres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the shared style, then fills terminals before drawers because RellenarCajones reads
    ''' the selected terminal and series; the explicit call at the end rebuilds the drawer list once
    ''' the series has a selection.
    ''' </summary>
    Private Sub dlgListadoMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)

        Call RellenaTerminales()
        cmbSerie.SelectedIndex = 0
        Call RellenarCajones()
    End Sub
    ''' <summary>
    ''' Fills cmbTerminales with the local terminal first and then every other terminal from
    ''' lstTerminales sorted by description, each entry ending in " - " plus its code so the code
    ''' can be read back from the last two characters.
    ''' </summary>
    Private Sub RellenaTerminales()
        Dim dattsql As DataSet
        Dim Reg As DataRow

        cmbTerminales.Items.Clear()

        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        ' The local code is excluded here because it was already added as the first item, so it
        ' never appears twice.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' Order BY Descripcion", dattsql)
        If dattsql.Tables(0).Rows.Count > 0 Then
            For Each Reg In dattsql.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(Reg("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Reg("NTerminal"), "", "dd/MM/yy"))
            Next

        End If
        ' Selecting the first item picks the local terminal and raises SelectedIndexChanged, which
        ' rebuilds the drawer list.
        cmbTerminales.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Builds the closure report. Drawer and series are validated before any query. The latest
    ''' closure before the start date seeds FilaMinima, FechaMinima and SaldoMinimo, and each
    ''' closure in range then closes an interval that begins at the previous closure.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click


        Dim dattsql As DataSet
        Dim Dim_daTTSQL As DataSet
        Dim Dim_daTTSQLN As DataSet
        Dim daTTSQLK As DataSet
        Dim cmpTerm As String
        Dim CodTerminal1 As String
        Dim fechaHora As Date
        Dim fechaHoraF As Date
        Dim listado As New Dataset1
        Dim condiciones As String
        Dim codVend As String = "01"
        Dim Caja As String = "T"
        Dim CodCajon As String = "01"
        Dim CajonSel As String = ""
        Dim SerieSel As String
        Dim Ticket As String = ""
        Dim ImpuestosAnt As Double
        Dim RecargoAnt As Double
        Dim ImpuestosR As Double
        Dim RecargoR As Double
        Dim FilaMinima As Long
        Dim J As Integer
        Dim FechaMinima As Date
        Dim SaldoMinimo As Double
        Dim Terminaliv As String = ""
        Dim CajonIV As String = ""
        Dim SerieIV As String = ""
        Dim FilA As Long
        Dim apagarAnt As Double
        Dim Apagarr As Double
        Dim Canttickets6 As Integer

        Dim FechaAct As Date
        Dim SaldoAct As Double
        Dim SaldoDescontado As Double
        Dim AlbCateringo As Double
        Dim AlbCatering As Double
        Dim Canttickets_6 As Integer
        Dim reca As Double
        Dim Detallerecc As Boolean

        Dim ReDeV As Boolean

        Dim ReaL As Double

        Dim Rec As Double
        Dim Entradaa As Double
        Dim Entrada As Double
        Dim Reg As DataRow
        Dim RegMov As DataRow


        ' The upper bound is midnight of the day after the end date, so movements at any time on
        ' the end date fall inside the BETWEEN range; for example an end date of 10/03 gives 11/03
        ' 00:00.
        fechaHora = dtInicio.Value.Date
        fechaHoraF = dtFinal.Value.AddDays(1).Date

        ' Human-readable summary of the filters, stored in the Condiciones table for the report.
        condiciones = "Terminal: " & cmbTerminales.SelectedItem & vbNewLine & _
                "Cajón: " & cmbCajones.SelectedItem & vbNewLine & _
                "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbNewLine & _
                "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")
        'Desde la Terminal/Local
        If cmbTerminales.SelectedIndex < 0 Then
            'Terminal Actual
            Terminaliv = " AND CodTerminal= '" & CodigoTerminal & "'"
        Else
            'Terminal Seleccionada 
            CodTerminal1 = Strings.Right(cmbTerminales.SelectedItem, 2)
            ' The terminal code is taken as the last two characters of the combo text, which
            ' matches both the "Terminal Local - code" entry and the "description - code" entries
            ' built by RellenaTerminales when codes are two characters long.
            Terminaliv = " AND CodTerminal= '" & CodTerminal1 & "'"
        End If

        ' Stops before any query when no drawer is selected, which is the case when the chosen
        ' terminal and series have no closures at all.
        If cmbCajones.SelectedIndex < 0 Then
            MsgBox("Seleccione un Cajon para ver los cierres", MsgBoxStyle.Information)
            Exit Sub
        End If
        CajonSel = cmbCajones.Text
        ' The fragments Terminaliv, CajonIV and SerieIV are appended to every following query so
        ' all totals refer to the same terminal, drawer and series; a null drawer counts as '01'
        ' and a null series as 'T'.
        CajonIV = " AND isnull(Movimientos.CodCajon,'01')= '" & CajonSel & "'"
        'Filtrar información que pertenece a la misma serie
        If cmbSerie.SelectedIndex < 0 Then
            MsgBox("Seleccione una serie para ver los cierres", MsgBoxStyle.Information)
            Exit Sub
        Else
            SerieSel = cmbSerie.Text
        End If
        SerieIV = " AND isnull(Movimientos.Caja,'T')= '" & SerieSel & "'"
        'El informe se hace ordenado por fechas
        cmpTerm = cmpTerm & Terminaliv & " ORDER BY Fecha"
        'Seleccionar los cierres en el último arqueo
        ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo,CodVendedor,CodTerminal,isnull(CodCajon,'01') as CodCajon,Caja FROM Movimientos WHERE Operacion='3' " & Terminaliv & CajonIV & SerieIV & " and Fecha<'" & Format(fechaHora, "dd/MM/yy") & "' ORDER BY Fila DESC", dattsql)
        ' Defaults used when no closure exists before the start date: with FilaMinima 0 the first
        ' interval starts from the lowest rows of the table and the opening balance is reported as
        ' 0.
        FechaMinima = "01/01/2000"
        SaldoMinimo = 0
        FilaMinima = 0

        ' Closures inside the range, in Fila order; the loop below relies on this order because
        ' each closure's Fila becomes the lower bound of the next interval.
        ConsultaSQL("SELECT Fila,Fecha,Saldo,CodVendedor,isnull(CodCajon,'01') as CodCajon,Caja,Ticket FROM Movimientos WHERE Operacion='3' " & Terminaliv & CajonIV & SerieIV & " AND (Fecha BETWEEN '" & fechaHora & _
        "' AND '" & fechaHoraF & "') ORDER BY Fila", Dim_daTTSQL)
        'Daba un error ya que CodCajon puede ser nulo y no permite nulos en la función ExtraeCampo. No se porque no daba el error antes, imagino que es por hacer un select antes, pero que ya habia 
        'seleccionado el campo en otro select anterior. Para solucionarlo, es mejor hacer que la consulta directamente seleccione isnull... y ponga el valor por defecto, pues si esta nulo en la linea
        'del código que pide el mayor dará el error, por eso tengo que añadir isnull por aquí también
        If dattsql.Tables(0).Rows.Count > 0 Then
            ' At most one row can arrive because of TOP 1 with Fila DESC, so this loop just copies
            ' the most recent earlier closure into the baseline variables.
            For Each Reg In dattsql.Tables(0).Rows
                FilaMinima = ExtraeCampo(Reg("Fila"), "", "dd/MM/yy")
                FechaMinima = ExtraeCampo3(Reg("Fecha"), "01/01/00")
                SaldoMinimo = ExtraeCampo(Reg("Saldo"), 0, "dd/MM/yy")
                codVend = ExtraeCampo(Reg("CodVendedor"), "01", "dd/MM/yy")
                CodCajon = ExtraeCampo(Reg("CodCajon"), "01", "dd/MM/yy")
                Caja = ExtraeCampo(Reg("Caja"), "T", "dd/MM/yy")

            Next
            dattsql.Clear()
        Else
            ' With neither an earlier closure nor any closure in range there is nothing to report,
            ' so the method warns and returns; with closures in range but no earlier one,
            ' processing continues from the defaults.
            If Dim_daTTSQL.Tables(0).Rows.Count <= 0 Then
                MsgBox("No Existe ningún cierre anterior a la fecha minima ni entre las fechas proporcionadas", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        If Dim_daTTSQL.Tables(0).Rows.Count > 0 Then
            For Each RegMov In Dim_daTTSQL.Tables(0).Rows
                FilA = ExtraeCampo(RegMov("Fila"), "", "dd/MM/yy")
                FechaAct = ExtraeCampo3(RegMov("Fecha"), "01/01/00")
                SaldoAct = ExtraeCampo(RegMov("Saldo"), 0, "dd/MM/yy")
                codVend = ExtraeCampo(RegMov("CodVendedor"), "01", "dd/MM/yy")
                CodCajon = ExtraeCampo(RegMov("CodCajon"), "01", "dd/MM/yy")
                Caja = ExtraeCampo(RegMov("Caja"), "T", "dd/MM/yy")
                Ticket = ExtraeCampo(RegMov("Ticket"), "", "dd/MM/yy")
                ' Only a closure whose Fila is above the current boundary opens a new interval;
                ' after each processed closure FilaMinima moves to its Fila.
                If FilaMinima < FilA Then

                    ' Operacion '4' strictly between the two closure rows: total amount and number
                    ' of tickets. Both bounds are exclusive, so neither closure row is counted.
                    ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND operacion='4' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    Apagarr = 0
                    Canttickets6 = 0

                    For Each Reg In dattsql.Tables(0).Rows
                        ' SUM returns NULL when no row matches, so a null becomes 0 before
                        ' rounding to two decimals.
                        Apagarr = Math.Round(IIf(IsDBNull(Reg(0)), 0, Reg(0)), 2)
                        Canttickets6 = ExtraeCampo(Reg(1), 0, "dd/MM/yy")
                    Next

                    dattsql.Clear()

                    ' The same interval split by payment type: Pago '1' goes to ReaL here and Pago
                    ' '2' to apagarAnt in the next query, each rounded to two decimals.
                    ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND operacion='4' AND Pago='1' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    ReaL = 0

                    For Each Reg In dattsql.Tables(0).Rows
                        ReaL = Math.Round(ExtraeCampo(Reg(0), 0, "dd/MM/yy"), 2)
                    Next

                    dattsql.Clear()
                    ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND operacion='4' AND Pago='2' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    apagarAnt = 0
                    For Each Reg In dattsql.Tables(0).Rows
                        apagarAnt = Math.Round(ExtraeCampo(Reg(0), 0, "dd/MM/yy"), 2)
                    Next

                    dattsql.Clear()
                    ' The same three sums are repeated for Operacion '5': overall with count, then
                    ' Pago '1' and Pago '2'.
                    ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND operacion='5' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    AlbCateringo = 0
                    Canttickets_6 = 0
                    For Each Reg In dattsql.Tables(0).Rows
                        AlbCateringo = Math.Round(IIf(IsDBNull(Reg(0)), 0, Reg(0)), 2)
                        Canttickets_6 = IIf(IsDBNull(Reg(1)), 0, Reg(1))
                    Next

                    dattsql.Clear()
                    ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND operacion='5' AND Pago='1' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    AlbCatering = 0
                    For Each Reg In dattsql.Tables(0).Rows
                        AlbCatering = Math.Round(ExtraeCampo(Reg(0), 0, "dd/MM/yy"), 2)
                    Next
                    dattsql.Clear()
                    ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND operacion='5' AND Pago='2' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    SaldoDescontado = 0
                    For Each Reg In dattsql.Tables(0).Rows
                        SaldoDescontado = Math.Round(ExtraeCampo(Reg(0), 0, "dd/MM/yy"), 2)
                    Next
                    dattsql.Clear()

                    ' The per-tax breakdown is built only when the detail report is requested.
                    If ckDetalle.Checked Then



                        ' Each ticket line's price and base are scaled by the share of the ticket
                        ' paid by this movement, Saldo divided by the ticket total. For example, a
                        ' line of 2 units at 10 on a ticket totalling 40, paid by a movement of
                        ' 20, contributes 20 × 20/40 = 10. Results are grouped by tax and
                        ' surcharge, and tickets with a zero total are excluded.
                        ConsultaSQL("SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS BaseImp, SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) - SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS CuotaIVA FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE (Movimientos.Fila > '" & FilaMinima & "') AND (Movimientos.Fila < '" & FilA & "') AND (Movimientos.Operacion = '4') " & Terminaliv & CajonIV & SerieIV & " AND (ISNULL(Tickets.Cobrar, 1) = 1) AND CabTicket.Total <> 0 GROUP BY Tickets.ValorIva, Tickets.ValorRecargo", Dim_daTTSQLN)
                        ' Same breakdown for Operacion '5', except that lines of tickets whose
                        ' number starts with 'D' are counted with a negative sign.
                        ConsultaSQL("SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS BaseImp, SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) - SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS CuotaIVA FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE (Movimientos.Fila > '" & FilaMinima & "') AND (Movimientos.Fila < '" & FilA & "') AND (Movimientos.Operacion = '5') " & Terminaliv & CajonIV & SerieIV & " AND (ISNULL(Tickets.Cobrar, 1) = 1) AND CabTicket.Total <> 0 GROUP BY Tickets.ValorIva, Tickets.ValorRecargo", daTTSQLK)

                        If Dim_daTTSQLN.Tables(0).Rows.Count > 0 Then
                            For Each Reg In Dim_daTTSQLN.Tables(0).Rows
                                ImpuestosAnt = ExtraeCampo(Reg("Impuestos"), 0, "dd/MM/yy")
                                RecargoAnt = ExtraeCampo(Reg("ValorRecargo"), 0, "dd/MM/yy")


                                ' DetCierre rows are keyed by closure date and combined rate (tax
                                ' plus surcharge). A matching row is accumulated into; otherwise a
                                ' new row is added. For example, tax 21 with surcharge 5.2 is
                                ' stored under 26.2.
                                Detallerecc = False
                                For J = 0 To listado.DetCierre.Rows.Count - 1
                                    If ExtraeCampo(listado.DetCierre.Rows(J)("Impuestos"), -1, "dd/MM/yy") = ImpuestosAnt + RecargoAnt And ExtraeCampo3(listado.DetCierre.Rows(J)("Fecha"), "01/01/00") = FechaAct Then
                                        listado.DetCierre.Rows(J)("Total") = listado.DetCierre.Rows(J)("Total") + ExtraeCampo(Reg("Total"), 0, "dd/MM/yy")

                                        listado.DetCierre.Rows(J)("BaseIMP") = listado.DetCierre.Rows(J)("BaseIMP") + ExtraeCampo(Reg("BaseIMP"), 0, "dd/MM/yy")


                                        listado.DetCierre.Rows(J)("CuotaIVA") = listado.DetCierre.Rows(J)("CuotaIVA") + ExtraeCampo(Reg("CuotaIVA"), 0, "dd/MM/yy")
                                        Detallerecc = True
                                        Exit For

                                    End If

                                Next

                                If Detallerecc = False Then
                                    listado.DetCierre.AddDetCierreRow(FechaAct, ExtraeCampo(Reg("Total"), 0, "dd/MM/yy"), ImpuestosAnt + RecargoAnt, ExtraeCampo(Reg("BaseImp"), 0, "dd/MM/yy"), ExtraeCampo(Reg("CuotaIVA"), 0, "dd/MM/yy"), RecargoAnt, False)
                                End If
                            Next
                        End If

                        ' Operacion '5' groups are merged with the same key but subtracted, so a
                        ' newly created row carries negated Total, BaseImp and CuotaIVA.
                        If daTTSQLK.Tables(0).Rows.Count > 0 Then
                            For Each Reg In daTTSQLK.Tables(0).Rows
                                ImpuestosR = ExtraeCampo(Reg("Impuestos"), 0, "dd/MM/yy")
                                RecargoR = ExtraeCampo(Reg("ValorRecargo"), 0, "dd/MM/yy")


                                ReDeV = False

                                For J = 0 To listado.DetCierre.Rows.Count - 1
                                    If ExtraeCampo(listado.DetCierre.Rows(J)("Impuestos"), -1, "dd/MM/yy") = ImpuestosR + RecargoR And ExtraeCampo3(listado.DetCierre.Rows(J)("Fecha"), "01/01/00") = FechaAct Then

                                        listado.DetCierre.Rows(J)("Total") = listado.DetCierre.Rows(J)("Total") - ExtraeCampo(Reg("Total"), 0, "dd/MM/yy")

                                        listado.DetCierre.Rows(J)("BaseIMP") = listado.DetCierre.Rows(J)("BaseIMP") - ExtraeCampo(Reg("BaseIMP"), 0, "dd/MM/yy")


                                        listado.DetCierre.Rows(J)("CuotaIVA") = listado.DetCierre.Rows(J)("CuotaIVA") - ExtraeCampo(Reg("CuotaIVA"), 0, "dd/MM/yy")
                                        ReDeV = True
                                        Exit For

                                    End If

                                Next

                                If ReDeV = False Then
                                    listado.DetCierre.AddDetCierreRow(FechaAct, (-1 * ExtraeCampo(Reg("Total"), 0, "dd/MM/yy")), ImpuestosR + RecargoR, (-1 * ExtraeCampo(Reg("BaseImp"), 0, "dd/MM/yy")), (-1 * ExtraeCampo(Reg("CuotaIVA"), 0, "dd/MM/yy")), RecargoR, False)
                                End If

                            Next
                        End If

                        ' A zero row keeps the closure visible in the detail report when neither
                        ' query found taxed lines in the interval.
                        If Dim_daTTSQLN.Tables(0).Rows.Count <= 0 And daTTSQLK.Tables(0).Rows.Count <= 0 Then
                            listado.DetCierre.AddDetCierreRow(FechaAct, 0, 0, 0, 0, 0, False)

                        End If
                    End If
                    ' Operacion '1' and Operacion '2' sums for the interval feed the Entrada and
                    ' Rec columns, with null sums becoming 0.
                    ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND Operacion='1' " & Terminaliv & CajonIV & SerieIV, dattsql)


                    Entrada = 0
                    For Each Reg In dattsql.Tables(0).Rows
                        Entradaa = Math.Round(IIf(IsDBNull(Reg(0)), 0, Reg(0)), 2)
                        Entrada = Math.Round(IIf(IsDBNull(Reg(0)), 0, Reg(0)), 2)
                    Next

                    dattsql.Clear()

                    ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaMinima & "' AND Fila<'" & FilA & "' AND Operacion='2' " & Terminaliv & CajonIV & SerieIV, dattsql)

                    Rec = 0
                    For Each Reg In dattsql.Tables(0).Rows
                        reca = Math.Round(IIf(IsDBNull(Reg(0)), 0, Reg(0)), 2)
                        Rec = Math.Round(IIf(IsDBNull(Reg(0)), 0, Reg(0)), 2)
                    Next
                    dattsql.Clear()

                    ' One summary row per interval: the opening closure's date and balance, the
                    ' Operacion '4' and '5' totals and counts, the two extra sums, and the current
                    ' closure's balance and date.
                    listado.Cierre.AddCierreRow(FechaMinima, SaldoMinimo, Canttickets6, Apagarr, ReaL, apagarAnt, Canttickets_6, AlbCateringo, AlbCatering, SaldoDescontado, Entrada, Rec, SaldoAct, FechaAct, codVend, CodTerminal1, CajonSel, Ticket, "")

                    ' The current closure becomes the opening side of the next interval, so each
                    ' closure's balance appears as the closing value of one row and the opening
                    ' value of the next.
                    FilaMinima = FilA
                    FechaMinima = FechaAct
                    SaldoMinimo = SaldoAct
                End If
            Next
        End If

        listado.Condiciones.AddCondicionesRow(condiciones)
        ' The detail option picks the report that shows DetCierre; both reports take the same data
        ' set.
        If ckDetalle.Checked Then
            Dim Listando As New ListadoDetCierres
            Listando.SetDataSource(listado)
            Informe1.ReportSource = Listando
            Informe1.Refresh()
        Else
            Dim Listando As New ListadoCierres
            Listando.SetDataSource(listado)
            Informe1.ReportSource = Listando
            Informe1.Refresh()
        End If


    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changing the terminal rebuilds the drawer list so that only drawers with closures on that
    ''' terminal can be chosen.
    ''' </summary>
    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        Call RellenarCajones()
    End Sub

    ''' <summary>
    ''' Lists the drawers that have closures for the selected terminal and series.
    ''' </summary>
    Private Sub RellenarCajones()
        Dim dattsql As New DataSet
        Dim Codigo As String
        Dim I As Integer
        Dim Reg As DataRow
        cmbCajones.Items.Clear()
        ' Grouping is on the raw column while the output maps null to '01', so a null group and a
        ' real '01' group both come back as "01"; the loop below keeps only the first.
        ConsultaSQL("SELECT isnull(CodCajon,'01') FROM Movimientos WHERE Operacion='3' and CodTerminal='" & Strings.Right(cmbTerminales.SelectedItem, 2) & "' AND isnull(Movimientos.Caja,'T')= '" & cmbSerie.Text & "' GROUP BY CodCajon", dattsql)
        If dattsql.Tables(0).Rows.Count > 0 Then
            For Each Reg In dattsql.Tables(0).Rows
                Dim duplicado As Boolean = False
                Codigo = ExtraeCampo(Reg(0), "01", "dd/MM/yy")
                For I = 0 To cmbCajones.Items.Count - 1
                    If cmbCajones.Items(I) = Codigo Then duplicado = True : Exit For
                Next
                If duplicado = False Then cmbCajones.Items.Add(Codigo)
            Next
        End If
        ' Selects the first drawer when any exist; otherwise the list stays empty and the accept
        ' button stops with a message.
        If cmbCajones.Items.Count > 0 Then cmbCajones.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Escape closes the form, as the cancel button does.
    ''' </summary>
    Private Sub dlgListadoCierres_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select

    End Sub
End Class
