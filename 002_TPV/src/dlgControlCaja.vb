''' <summary>
''' Shows the state of one cash drawer for a terminal and series since its last closing, and prints
''' that summary as a report or as a raw text ticket. On load the terminal, series and drawer combos
''' are filled, and their change events are held back by Bloqueo until the selection is settled.
''' RellenaDatos then runs one query for the last closing row and many queries for everything after
''' it, and writes each figure into a label or into the lstIVA tax list. ImprimirCierre and
''' ImpTicket compute nothing themselves: they read those labels and list rows back, so RellenaDatos
''' must have run for the current selection before either is used. The Terminal field and the combo
''' texts are the filters shared by every query.
''' </summary>
Public Class dlgControlCaja
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Terminal code that all RellenaDatos queries filter on. It is set only by
    ''' cmbTerminales_SelectedIndexChanged, which runs when RellenaTerminales selects index 0.
    ''' </summary>
    Private Terminal As String
    ''' <summary>
    ''' While True, the combo change handlers do not call RellenaDatos. This keeps Load from running
    ''' the full set of queries once for each combo it sets.
    ''' </summary>
    Private Bloqueo As Boolean = False
    ''' <summary>
    ''' Raw SQL text placed into every WHERE clause in RellenaDatos. In some queries it sits before
    ''' further "AND" terms, so it must be empty or a complete condition that starts with AND.
    ''' </summary>
    Public CierreIndicado As String = ""
    ''' <summary>
    ''' LetraSerie, CodCajon and TerminalIni are read only in Load, and only when TerminalIni is not
    ''' empty. They preselect the series, drawer and terminal.
    ''' </summary>
    Public LetraSerie As String = ""
    Public CodCajon As String = ""
    ''' <summary>
    ''' Evaluated when the form is created. It is printed as the closing date on the report rows and
    ''' at the foot of the ticket.
    ''' </summary>
    Public FechaCierre As DateTime = Now
    Public TerminalIni As String = ""
    ''' <summary>
    ''' Groups the closing figures as strings, with the tax breakdown as a ListView.
    ''' </summary>
    Public Structure Cierre
        Dim Ultimo As String
        Dim SalUltimo As String
        Dim CountTickets As String
        Dim SumTickets As String
        Dim SumTicketsPend As String
        Dim CountDevoluciones As String
        Dim SumDevoluciones As String
        Dim Entradas As String
        Dim Salidas As String
        Dim SalActual As String
        Dim TotalRecaudado As String
        Dim TotalBase As String
        Dim TablaIva As ListView
        Dim NumCierre As String
    End Structure

    ''' <summary>
    ''' Order matters here. The series must be selected before RellenarCajones, because the drawer
    ''' query filters on cmbSerie.Text. Bloqueo is set first so none of the selections below reloads
    ''' the data.
    ''' </summary>
    Private Sub dlgControlCaja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CambiarEstilo(Me)
        Bloqueo = True
        ' RellenaTerminales selects "(Local)". Its change handler sets Terminal to CodigoTerminal
        ' and fills the drawers once.
        RellenaTerminales()
        cmbSerie.SelectedIndex = 0
        RellenarCajones()
        If TerminalIni <> "" Then
            ' A TerminalIni equal to the local code picks "(Local)". Any other value is matched
            ' against the last two characters of each entry, so "Barra - 03" matches "03".
            If TerminalIni = CodigoTerminal Then
                cmbTerminales.SelectedIndex = 0
            Else
                For i As Int32 = 0 To cmbTerminales.Items.Count - 1
                    If TerminalIni = Microsoft.VisualBasic.Right(CStr(cmbTerminales.Items(i)), 2) Then
                        cmbTerminales.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
            ' FindStringExact returns -1 when LetraSerie is not listed, and that clears the series
            ' selection.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(LetraSerie)
            ' The drawers are filled again because the series may have changed while its handler
            ' was blocked.
            RellenarCajones()
            cmbCajones.SelectedIndex = cmbCajones.FindStringExact(CodCajon)
        End If
        Bloqueo = False
        ' This is the only data load during Load, run once all three combos are settled.
        Call RellenaDatos()
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Only buttons 1, 3 and 4 do anything. Clicks on any other index are ignored.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                'Cerrar
                Me.Close()
            Case 3
                Imprimir()
            Case 4
                ImpTicket()
        End Select
    End Sub
    ''' <summary>
    ''' Fills every label and the tax list for the selected terminal, drawer and series. It first
    ''' finds the last closing row, then reads only the rows whose Fila is above it. Each figure
    ''' comes from its own query run on the shared ConsDatos.
    ''' </summary>
    Private Sub RellenaDatos()
        Dim ConsDatos As DataSet
        Dim Iva As String
        Dim FilaUltimo As Int64
        Dim Entradas As Double
        Dim Salidas As Double

        '-- Leer datos del último apunte
        ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo FROM Movimientos WHERE Operacion='3' and CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "' " & CierreIndicado & " ORDER BY Fila DESC", ConsDatos)
        ' These are the values used when no closing exists. With FilaUltimo at 0, every matching
        ' movement counts as part of the current period.
        lbUltimo.Text = "01/01/2000"
        lbSalUltimo.Text = "0"
        FilaUltimo = 0
        ' The query returns at most one row because of TOP 1, so this loop runs once or not at
        ' all.
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            ' This Fila is the lower bound for every later query, which all use Fila greater than
            ' it.
            FilaUltimo = CLng(DtFil("Fila")) '-- Filtro por este dato
            lbUltimo.Text = DtFil("Fecha")
            lbSalUltimo.Text = DtFil("Saldo")
        Next
        ' Rows are cleared before ConsDatos is reused for the next query.
        ConsDatos.Clear()

        '-- Leer datos de tickets a partir del último apunte
        ConsultaSQL("SELECT CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' " &
                            "WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Ticket' " &
                            "WHEN '5' THEN 'Devolucion' WHEN '6' THEN 'Abrir Cajon' END as [Operación], Ticket,Concepto,Fecha,CodVendedor,Saldo " &
                            "FROM Movimientos WHERE Fila>'" & FilaUltimo & "' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "' " & CierreIndicado & " ORDER BY Fecha DESC",
            ConsDatos)
        ' Lists every movement of the period, newest first, with its operation code turned into a
        ' name.
        ListaData2(ConsDatos, Tabla, 0, False)

        '-- Contar tickets a partir último apunte
        ConsultaSQL("SELECT count(Ticket) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='4' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "'", ConsDatos)
        lbSumTickets.Text = "0"
        lbCountTickets.Text = "0"
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            lbCountTickets.Text = ExtraeCampo(DtFil(0), 0)
        Next
        ConsDatos.Clear()

        '-- Sumar tickets a parti del último apunte
        ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='4' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "'", ConsDatos)
        lbSumTickets.Text = "0"
        lbCountTickets.Text = "0"
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            ' Both values are formatted with "0.00", so 7 tickets show as "7.00". ImprimirCierre
            ' and ImpTicket parse the count back from this label.
            lbSumTickets.Text = Format(ExtraeCampo(DtFil(0), 0), "0.00")
            lbCountTickets.Text = Format(ExtraeCampo(DtFil(1), 0), "0.00")
        Next
        ConsDatos.Clear()

        '-- Tickets cobrados en Efctivo 
        ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='4' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "' AND ISNULL(Pago,'1')='1'", ConsDatos)
        Dim CobEfect As Double = 0
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            ' SUM gives NULL when no rows match. The value is rounded to 2 decimals before
            ' display.
            CobEfect = Math.Round(ExtraeCampo(DtFil(0), 0), 2)  ' OK
        Next
        lbCobradoEfectivo.Text = Format(CobEfect, "0.00")
        ConsDatos.Clear()

        '-- Tickets cobrados en Tarjeta
        ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='4' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "' AND ISNULL(Pago,'1')='2'", ConsDatos)
        Dim CobTar As Double = 0
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            CobTar = Math.Round(ExtraeCampo(DtFil(0), 0), 2)    ' OK
        Next
        lbCobradoTarjeta.Text = Format(CobTar, "0.00")
        ConsDatos.Clear()

        '-- Sumar Devoluciones a partir del último apunte
        ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='5' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "'", ConsDatos)
        lbSumDevoluciones.Text = "0"
        lbCountDevoluciones.Text = "0"
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            ' Total and count of returns (Operacion '5') for the period. They feed the current
            ' balance at the end.
            lbSumDevoluciones.Text = Format(ExtraeCampo(DtFil(0), 0), "0.00")
            lbCountDevoluciones.Text = ExtraeCampo(DtFil(1), 0)
        Next
        ConsDatos.Clear()

        '-- Devoluciones Efectivo
        ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='5' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "' AND Pago='1'", ConsDatos)
        Dim imporDevEfect As Double
        imporDevEfect = 0
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            imporDevEfect = Math.Round(ExtraeCampo(DtFil(0), 0), 2)    ' OK
        Next
        ConsDatos.Clear()
        lbDevolucionEfectivo.Text = Format(imporDevEfect, "0.00")

        '-- Devoluciones Tarjeta
        ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND operacion='5' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "' AND Pago='2'", ConsDatos)
        Dim imporDevTar As Double
        imporDevTar = 0
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            imporDevTar = Math.Round(ExtraeCampo(DtFil(0), 0), 2)    ' OK
        Next
        lbDevolucionTajeta.Text = Format(imporDevTar, "0.00")

        '-- Leer datos del IVA del día del último apunte
        lstIVA.BeginUpdate()
        lstIVA.Items.Clear()
        Dim ConsIVA As New DataSet
        Dim ConsRecargo As New DataSet
        Dim IndiceEnc As Boolean
        ' The default VAT rate comes from the TiposIVA rows marked Defecto. If several match, the
        ' last one read wins; with none, "16" is used. It only fills in sales groups whose
        ' ValorIva is null.
        ConsultaSQL("SELECT * FROM TiposIVA WHERE Defecto = 1", ConsDatos)
        If ConsDatos.Tables(0).Rows.Count > 0 Then
            For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
                Iva = ExtraeCampo(DtFil("Valor"), 16)
            Next
        Else
            Iva = "16"
        End If
        ' Sales lines grouped by VAT rate and surcharge. Each line is scaled by the movement's
        ' Saldo over the ticket total, so a movement of 50 on a 100 ticket adds half of each line.
        ' A ticket total of 0 adds 0. The RIGHT JOIN keeps movements that have no ticket lines,
        ' and these give a group with null ValorIva.
        ConsultaSQL("SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS BaseImp, SUM((isnull(Tickets.CuotaIva,0) * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS CuotaIVA FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE (Movimientos.Fila > '" & FilaUltimo & "') " & CierreIndicado & " AND (Movimientos.Operacion = '4') AND CodTerminal='" & Terminal & "' and ISNULL(Movimientos.CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Movimientos.Caja,'T')='" & cmbSerie.Text & "' AND (ISNULL(Tickets.Cobrar, 1) = 1) GROUP BY Tickets.ValorIva,Tickets.ValorRecargo", ConsIVA)
        ' Same grouping for returns. Lines whose NTicket begins with 'D' are negated in SQL, and
        ' the loop below then subtracts each group from the list.
        ConsultaSQL("SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS BaseImp, SUM((isnull(Tickets.CuotaIva,0) * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS CuotaIVA FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE (Movimientos.Fila > '" & FilaUltimo & "') " & CierreIndicado & " AND (Movimientos.Operacion = '5') AND CodTerminal='" & Terminal & "' and ISNULL(Movimientos.CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Movimientos.Caja,'T')='" & cmbSerie.Text & "' AND (ISNULL(Tickets.Cobrar, 1) = 1) GROUP BY Tickets.ValorIva,Tickets.ValorRecargo", ConsRecargo)
        If ConsIVA.Tables(0).Rows.Count > 0 Then
            For Each DtFil As DataRow In ConsIVA.Tables(0).Rows
                ' A null rate takes the default rate. So a (NULL,0) group and a (16,0) group both
                ' end up as rate 16 and are merged by the search below.
                Dim ImpVenta As Double = ExtraeCampo(DtFil("Impuestos"), CDbl(Iva))
                Dim RecargoVenta As Double = ExtraeCampo(DtFil("ValorRecargo"), 0)
                IndiceEnc = False
                For Each L As ListViewItem In lstIVA.Items
                    ' lstIVA columns are: item text, 1 base, 2 rate, 3 surcharge, 4 VAT amount, 5
                    ' total. Rows are matched on rate and surcharge, and a match adds this group's
                    ' amounts to the existing row.
                    If TextoNumerico(L.SubItems(2).Text, "-1") = ImpVenta And TextoNumerico(L.SubItems(3).Text, "0") = RecargoVenta Then
                        L.SubItems(5).Text = Format(CDbl(TextoNumerico(L.SubItems(5).Text, "0")) + ExtraeCampo(DtFil("Total"), 0), "##,###,##0.00")
                        L.SubItems(1).Text = Format(CDbl(TextoNumerico(L.SubItems(1).Text, "0")) + ExtraeCampo(DtFil("BaseIMP"), 0), "##,###,##0.00")
                        L.SubItems(4).Text = Format(CDbl(TextoNumerico(L.SubItems(4).Text, "0")) + ExtraeCampo(DtFil("CuotaIVA"), 0), "##,###,##0.00")
                        IndiceEnc = True
                        Exit For
                    End If
                Next
                If IndiceEnc = False Then
                    ' A group with no matching row becomes a new row. Its first column takes the
                    ' raw ValorIva with default 0, while column 2 takes ImpVenta with the default
                    ' rate applied.
                    With lstIVA.Items.Add(ExtraeCampo(DtFil("Impuestos"), 0, "dd/MM/yy"))
                        .SubItems.Add(Format(ExtraeCampo(DtFil("BaseImp"), 0), "##,###,##0.00"))
                        .SubItems.Add(CStr(ImpVenta))
                        .SubItems.Add(ExtraeCampo(DtFil("ValorRecargo"), 0, "dd/MM/yy"))
                        .SubItems.Add(Format(ExtraeCampo(DtFil("CuotaIVA"), 0), "##,###,##0.00"))
                        .SubItems.Add(Format(ExtraeCampo(DtFil("Total"), 0), "##,###,##0.00"))
                    End With
                End If
            Next
        End If
        ' Return groups take away from the sales row with the same rate and surcharge. When none
        ' exists, a new row is added with base, VAT amount and total negated.
        If ConsRecargo.Tables(0).Rows.Count > 0 Then
            For Each DtFil As DataRow In ConsRecargo.Tables(0).Rows
                Dim ImpVenta As Double = ExtraeCampo(DtFil("Impuestos"), 0, "dd/MM/yy")
                Dim RecargoVenta As Double = ExtraeCampo(DtFil("ValorRecargo"), 0, "dd/MM/yy")
                IndiceEnc = False
                For Each L As ListViewItem In lstIVA.Items
                    If TextoNumerico(L.SubItems(2).Text, "-1") = ImpVenta And TextoNumerico(L.SubItems(3).Text, "0") = RecargoVenta Then
                        L.SubItems(5).Text = Format(CDbl(TextoNumerico(L.SubItems(5).Text, "0")) - ExtraeCampo(DtFil("Total"), 0), "##,###,##0.00")
                        L.SubItems(1).Text = Format(CDbl(TextoNumerico(L.SubItems(1).Text, "0")) - ExtraeCampo(DtFil("BaseIMP"), 0), "##,###,##0.00")
                        L.SubItems(4).Text = Format(CDbl(TextoNumerico(L.SubItems(4).Text, "0")) - ExtraeCampo(DtFil("CuotaIVA"), 0), "##,###,##0.00")
                        IndiceEnc = True
                        Exit For
                    End If
                Next
                If IndiceEnc = False Then
                    With lstIVA.Items.Add(ExtraeCampo(DtFil("Impuestos"), 0, "dd/MM/yy"))
                        .SubItems.Add(Format(-1 * ExtraeCampo(DtFil("BaseImp"), 0), "##,###,##0.00"))
                        .SubItems.Add(ExtraeCampo(DtFil("Impuestos"), 0, "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DtFil("ValorRecargo"), 0, "dd/MM/yy"))
                        .SubItems.Add(Format(-1 * ExtraeCampo(DtFil("CuotaIVA"), 0), "##,###,##0.00"))
                        .SubItems.Add(Format(-1 * ExtraeCampo(DtFil("Total"), 0), "##,###,##0.00"))
                    End With
                End If
            Next
        End If

        ' With no sales and no returns, a single row of zeros is added, so the list and both
        ' totals show 0.
        If ConsIVA.Tables(0).Rows.Count <= 0 And ConsRecargo.Tables(0).Rows.Count <= 0 Then
            With lstIVA.Items.Add("0")
                .SubItems.Add("0")
                .SubItems.Add("0")
                .SubItems.Add("0")
                .SubItems.Add("0")
                .SubItems.Add("0")
            End With
        End If
        lstIVA.EndUpdate()

        '-- Sumar total IVA
        Dim TotalIva As Double = 0
        Dim TotalBase As Double = 0
        For Each L As ListViewItem In lstIVA.Items
            TotalIva += CDbl(TextoNumerico(L.SubItems(5).Text, "0"))
            TotalBase += CDbl(TextoNumerico(L.SubItems(1).Text, "0"))
        Next
        lblTotal.Text = Format(TotalIva, "##,###,##0.00")
        lblBase.Text = Format(TotalBase, "##,###,##0.00")

        '-- Salidas
        ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND Operacion='1' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "'", ConsDatos)
        lbSalidas.Text = "0"
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            ' SUM over no rows returns DBNull, which is turned into 0 before rounding.
            Salidas = Math.Round(IIf(IsDBNull(DtFil(0)), 0, DtFil(0)), 2)
            lbSalidas.Text = Math.Round(IIf(IsDBNull(DtFil(0)), 0, DtFil(0)), 2)     ' OK
        Next
        ConsDatos.Clear()

        '-- Entradas
        ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaUltimo & "' " & CierreIndicado & " AND Operacion='2' AND CodTerminal='" & Terminal & "' AND ISNULL(CodCajon,'01')='" & cmbCajones.Text & "' AND isnull(Caja,'T')='" & cmbSerie.Text & "'", ConsDatos)
        lbEntradas.Text = "0"
        For Each DtFil As DataRow In ConsDatos.Tables(0).Rows
            Entradas = Math.Round(IIf(IsDBNull(DtFil(0)), 0, DtFil(0)), 2)
            lbEntradas.Text = Math.Round(IIf(IsDBNull(DtFil(0)), 0, DtFil(0)), 2)    ' OK
        Next
        ConsDatos.Clear()
        '-- Salida Actual
        lbSalActual.Text = CDbl(CStr(Math.Round(CDbl(lbSalUltimo.Text) + CDbl(lbSumTickets.Text) + CDbl(lbEntradas.Text) - CDbl(lbSalidas.Text), 2))) - CDbl(lbSumDevoluciones.Text)
        ' The placeholder date is cleared so that ImprimirCierre and ImpTicket treat it as "no
        ' previous closing".
        If lbUltimo.Text = "01/01/2000" Then lbUltimo.Text = ""
    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        ' Index 0 is the "(Local)" entry added by RellenaTerminales. Any other entry gives its
        ' last two characters as the code.
        If cmbTerminales.SelectedIndex <= 0 Then
            Terminal = CodigoTerminal
        Else
            Terminal = Microsoft.VisualBasic.Strings.Right(CStr(cmbTerminales.SelectedItem), 2)
        End If
        ' The drawers are refilled even while Bloqueo is set, because the drawer list depends on
        ' the terminal.
        RellenarCajones()
        If Bloqueo Then Exit Sub
        Call RellenaDatos()
    End Sub
    ''' <summary>
    ''' Entries read "Descripcion - NTerminal", and only their last two characters are read back as
    ''' the code. Selecting index 0 at the end fires the change handler.
    ''' </summary>
    Private Sub RellenaTerminales()
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("(Local)")
        Dim Consulta As DataSet
        ConsultaSQL("SELECT * FROM lstTerminales Order BY Descripcion", Consulta)
        If Consulta.Tables(0).Rows.Count > 0 Then
            For Each Fila As DataRow In Consulta.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(Fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTerminales.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Lists the drawer codes seen on closing rows (Operacion '3') for the chosen terminal and
    ''' series, plus CodigoCajon. It then selects CodigoCajon, or the first drawer if that is not
    ''' listed.
    ''' </summary>
    Private Sub RellenarCajones()
        Dim dsMovim As New DataSet
        Dim Existe As Boolean
        Dim i As Int32
        Dim Codigo As String
        Dim ExisteCodigo As Boolean

        cmbCajones.Items.Clear()

        'Añadir los que hay en la tabla Movimientos
        ConsultaSQL("SELECT isnull(CodCajon,'01') FROM Movimientos WHERE Operacion='3' and CodTerminal='" & IIf(cmbTerminales.SelectedIndex <= 0, CodigoTerminal, Microsoft.VisualBasic.Strings.Right(CStr(cmbTerminales.SelectedItem), 2)) & "' AND isnull(Movimientos.Caja,'T')= '" & cmbSerie.Text & "' GROUP BY CodCajon", dsMovim)
        ' With no closing rows the combo stays empty, and CodigoCajon is not added either.
        If dsMovim.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In dsMovim.Tables(0).Rows()
                ExisteCodigo = False
                Codigo = ExtraeCampo(dr(0), "01")
                ' GROUP BY CodCajon keeps NULL and '01' as separate groups, but ISNULL turns both
                ' into '01'. This check stops '01' from appearing twice.
                For i = 0 To cmbCajones.Items.Count - 1
                    If cmbCajones.Items(i) = Codigo Then
                        ExisteCodigo = True
                        Exit For
                    End If
                Next
                If Not ExisteCodigo Then
                    cmbCajones.Items.Add(Codigo)
                End If
            Next

            For i = 0 To cmbCajones.Items.Count - 1
                If cmbCajones.Items(i) = CodigoCajon Then
                    Existe = True
                    Exit For
                End If
            Next
            'Añadir el cajón del fichero CFG si no existe
            If Not Existe Then
                cmbCajones.Items.Add(CodigoCajon)
            End If
        End If
        If cmbCajones.Items.Count > 0 Then
            cmbCajones.SelectedIndex = cmbCajones.FindStringExact(CodigoCajon)
            If cmbCajones.SelectedIndex < 0 Then
                cmbCajones.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub Imprimir()
        ImprimirCierre()
    End Sub

    Private Sub ImprimirCierre()
        ' Nothing is printed until a series is selected.
        If cmbSerie.SelectedIndex < 0 Then Exit Sub
        Dim DatosCierre As New Dataset1
        Dim ConsImpresora As New DataSet
        Dim it As ListViewItem
        Dim impTerminal As String
        Dim TicketIni As String
        Dim TicketFin As String
        Dim NumCierre As String
        Dim FecUltimo As DateTime

        ' An empty date means no previous closing. In that case CDate("01/01/00") is used, which
        ' is parsed with the current culture.
        If lbUltimo.Text = "" Then
            FecUltimo = CDate("01/01/00")
        Else
            FecUltimo = CDate(lbUltimo.Text)
        End If

        '-- Datos de la Impresora 
        If cmbTerminales.SelectedIndex <= 0 Then
            ConsultaSQL("SELECT Descripcion FROM Terminal WHERE Codigo='" & CodigoTerminal & "'", ConsImpresora)
            If ConsImpresora.Tables(0).Rows.Count > 0 Then
                impTerminal = CodigoTerminal & " - " & ExtraeCampo(ConsImpresora.Tables(0).Rows(0)(0), "")
            End If
        Else
            impTerminal = cmbTerminales.Text
        End If

        Dim SalUltimo As Double = 0
        Dim SalActual As Double = 0

        If IsNumeric(lbSalUltimo.Text) Then
            SalUltimo = CDbl(lbSalUltimo.Text)
        Else
            SalUltimo = 0
        End If

        If IsNumeric(lbSalActual.Text) Then
            SalActual = CDbl(lbSalActual.Text)
        Else
            SalActual = 0
        End If

        ' TicketIni and TicketFin are read after this call, and are joined as "first-last" into
        ' the closing number printed on the report.
        ObtenerTicketsIniFinCierre(lblNumCierre.Text, Terminal, cmbSerie.Text, cmbCajones.Text, TicketIni, TicketFin)
        NumCierre = TicketIni & "-" & TicketFin
        ' Builds one Cierre row from the labels set by RellenaDatos. Counts go through CInt, so
        ' "7.00" becomes 7.
        DatosCierre.Cierre.AddCierreRow(FecUltimo,
                                        SalUltimo, CInt(TextoNumerico(lbCountTickets.Text, "0")),
                            CDbl(TextoNumerico(lbSumTickets.Text, "0")),
                            CDbl(TextoNumerico(lbCobradoEfectivo.Text, "0")),
                            CDbl(TextoNumerico(lbCobradoTarjeta.Text, "0")),
                            CInt(TextoNumerico(lbCountDevoluciones.Text, "0")),
                            CDbl(TextoNumerico(lbSumDevoluciones.Text, "0")),
                            CDbl(TextoNumerico(lbDevolucionEfectivo.Text, "0")),
                            CDbl(TextoNumerico(lbDevolucionTajeta.Text, "0")),
                            CDbl(TextoNumerico(lbSalidas.Text, "0")),
                            CDbl(TextoNumerico(lbEntradas.Text, "0")),
                            SalActual, FechaCierre, "", impTerminal, cmbCajones.Text, lblNumCierre.Text, NumCierre)


        '-- Vuelco del IVA
        For Each it In lstIVA.Items()
            ' One detail row per lstIVA row. Rate and surcharge are added into a single
            ' percentage, so 21 and 5.2 give 26.2.
            DatosCierre.DetCierre.AddDetCierreRow(FechaCierre,
                                CDbl(TextoNumerico(it.SubItems(5).Text, "0")),
                                CDbl(TextoNumerico(it.SubItems(2).Text, "0")) + CDbl(TextoNumerico(it.SubItems(3).Text, "0")),
                                CDbl(TextoNumerico(it.SubItems(1).Text, "0")),
                                CDbl(TextoNumerico(it.SubItems(4).Text, "0")),
                                CDbl(TextoNumerico(it.SubItems(3).Text, "0")), False)

        Next
        ' Series "R" uses the FichaCierre2 layout and every other series uses FichaCierre. Both
        ' are shown modally and disposed once the dialog closes.
        If cmbSerie.Text = "R" Then
            Dim Impresion As New FichaCierre2
            Impresion.SetDataSource(DatosCierre)
            Dim Gestor As New dlgImprimir
            Gestor.Impresora.ReportSource = Impresion
            Gestor.Impresora.Refresh()
            Gestor.ShowDialog()
            Gestor.Dispose()
            Impresion.Dispose()
        Else
            Dim Impresion As New FichaCierre
            Impresion.SetDataSource(DatosCierre)
            Dim Gestor As New dlgImprimir
            Gestor.Impresora.ReportSource = Impresion
            Gestor.Impresora.Refresh()
            Gestor.ShowDialog()
            Gestor.Dispose()
            Impresion.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Builds a plain-text closing ticket from the labels and lstIVA, and sends it raw to the
    ''' ticket printer. If no ticket printer is set, it asks for one and saves the choice.
    ''' </summary>
    Private Sub ImpTicket()
        Dim imp As String
        Dim ln1 As String
        Dim ln2 As String
        Dim ln3 As String
        Dim CountDevol As String
        ' The seven header lines are copied from the configured ticket header ahead of the title,
        ' drawer and series.
        imp = Comun.Ticket.CabLin1 & vbCrLf &
                Comun.Ticket.CabLin2 & vbCrLf &
                Comun.Ticket.CabLin3 & vbCrLf &
                Comun.Ticket.CabLin4 & vbCrLf &
                Comun.Ticket.CabLin5 & vbCrLf &
                Comun.Ticket.CabLin6 & vbCrLf &
                Comun.Ticket.CabLin7 & vbCrLf &
                " " & vbCrLf & "TICKET DE CIERRE Nº: " & lblNumCierre.Text & vbCrLf & "CAJA: " & cmbCajones.Text & "   SERIE: " & cmbSerie.Text & vbCrLf & " " & vbCrLf & "----------------------------------------" & vbCrLf & " " & vbCrLf & "ULTIMO CIERRE:      "
        Dim Texto As String
        Texto = lbUltimo.Text
        ' Each value is padded on the left to 15 characters after a 20-character caption, so every
        ' line is 35 wide. "325.00" gets 9 leading spaces.
        While Len(Texto) < 15
            Texto = " " & Texto
        End While
        imp = imp & Texto & vbCrLf
        imp = imp & "SALDO ULTIMO:       "
        If IsNumeric(lbSalUltimo.Text) Then
            ln1 = Format(CDbl(lbSalUltimo.Text), "0.00")
        Else
            ln1 = "0.00"
        End If
        While Len(ln1) < 15
            ln1 = " " & ln1
        End While
        imp = imp & ln1 & vbCrLf
        imp = imp & "Nº TICKETS COBR:    "
        ln2 = Format(CDbl(TextoNumerico(lbCountTickets.Text, "0")), "0.00")
        While Len(ln2) < 15
            ln2 = " " & ln2
        End While
        imp = imp & ln2 & vbCrLf
        imp = imp & "TOT. TICKETS COBR:  "
        ln3 = Format(CDbl(TextoNumerico(lbSumTickets.Text, "0")), "0.00")
        While Len(ln3) < 15
            ln3 = " " & ln3
        End While
        imp = imp & ln3 & vbCrLf
        imp = imp & "TICKETS EFECTIVO:   "
        Dim In4 As String
        In4 = Format(CDbl(TextoNumerico(lbCobradoEfectivo.Text, "0")), "0.00")
        While Len(In4) < 15
            In4 = " " & In4
        End While
        imp = imp & In4 & vbCrLf
        imp = imp & "TICKETS TARJETA:    "
        Dim In5 As String
        In5 = Format(CDbl(TextoNumerico(lbCobradoTarjeta.Text, "0")), "0.00")
        While Len(In5) < 15
            In5 = " " & In5
        End While
        imp = imp & In5 & vbCrLf
        imp = imp & "Nº DEVOLUCIONES:    "
        ' The returns count uses "0" with no decimals, unlike the tickets count above, which uses
        ' "0.00".
        CountDevol = Format(CDbl(TextoNumerico(lbCountDevoluciones.Text, "0")), "0")
        While Len(CountDevol) < 15
            CountDevol = " " & CountDevol
        End While
        imp = imp & CountDevol & vbCrLf
        imp = imp & "TOTAL DEVOLUCIONES: "
        Dim In1 As String
        In1 = Format(CDbl(TextoNumerico(lbSumDevoluciones.Text, "0")), "0.00")
        While Len(In1) < 15
            In1 = " " & In1
        End While
        imp = imp & In1 & vbCrLf
        imp = imp & "DEVOLUC. EFECTIVO:  "
        Dim Ln10 As String
        Ln10 = Format(CDbl(TextoNumerico(lbDevolucionEfectivo.Text, "0")), "0.00")
        While Len(Ln10) < 15
            Ln10 = " " & Ln10
        End While
        imp = imp & Ln10 & vbCrLf
        imp = imp & "DEVOLUC. TARJETA:   "
        Dim Ln11 As String
        Ln11 = Format(CDbl(TextoNumerico(lbDevolucionTajeta.Text, "0")), "0.00")
        While Len(Ln11) < 15
            Ln11 = " " & Ln11
        End While
        imp = imp & Ln11 & vbCrLf
        imp = imp & "SALIDAS:            "
        Dim In2 As String
        In2 = Format(CDbl(TextoNumerico(lbSalidas.Text, "0")), "0.00")
        While Len(In2) < 15
            In2 = " " & In2
        End While
        imp = imp & In2 & vbCrLf
        imp = imp & "ENTRADAS:           "
        Dim In3 As String
        In3 = Format(CDbl(TextoNumerico(lbEntradas.Text, "0")), "0.00")
        While Len(In3) < 15
            In3 = " " & In3
        End While
        imp = imp & In3 & vbCrLf
        '-- Salida Actual
        imp = imp & "SALDO ACTUAL:       "
        If IsNumeric(lbSalActual.Text) Then
            ln3 = Format(CDbl(TextoNumerico(lbSalActual.Text, "0")), "0.00")
        Else
            ln3 = "0.00"
        End If
        While Len(ln3) < 15
            ln3 = " " & ln3
        End While
        imp = imp & ln3 & vbCrLf
        imp = imp & " " & vbCrLf
        imp = imp & "----------------------------------------" & vbCrLf & " " & vbCrLf
        imp = imp & "      DESGLOSE DEL TOTAL RECAUDADO" & vbCrLf & "BASE IMP.  IVA(%)   CUOTA IVA     TOTAL" & vbCrLf
        For Each it As ListViewItem In lstIVA.Items
            imp = imp + RellenaCar(it.SubItems(1).Text, 9, " ") & "  "
            ' The surcharge is added after the rate only when it is not zero, for example
            ' "21+5.2". Columns are passed to RellenaCar with widths 9, 6, 9 and 9.
            imp = imp + RellenaCar(it.SubItems(2).Text & IIf(CDbl(TextoNumerico(it.SubItems(3).Text, "0")) <> 0, "+" & it.SubItems(3).Text, ""), 6, " ") & "  "
            imp = imp + RellenaCar(it.SubItems(4).Text, 9, " ") & "  "
            imp = imp + RellenaCar(it.SubItems(5).Text, 9, " ") & " "
        Next
        imp = imp & " " & vbCrLf
        imp = imp & "----------------------------------------" & vbCrLf & " " & vbCrLf
        imp = imp & "Fecha / Hora: " & Format(FechaCierre, "dd/MM/yy HH:mm") & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

        ' Accents are removed before the cutter codes are added, so those codes are not changed.
        imp = QuitarAcentos(imp)
        If Comun.Ticket.Cortador Then
            ' Each configured cutter value is trimmed and turned into a character with Chr, then
            ' added after the text.
            imp = imp & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        ' Err is cleared so the check below only reports failures from this block.
        Err.Number = 0
        ' From here on, any failure in the printer dialog, the registry or printing is skipped,
        ' and a message is shown at the end.
        On Error Resume Next

        ' With no saved ticket printer, the user picks one. It is stored under the Impresoras
        ' registry key of the current user and in ImpresorasDef.Tickets, so the next ticket goes
        ' straight to it. If the dialog is cancelled, nothing is printed and no message is shown.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim ClaveImp As Microsoft.Win32.RegistryKey
                ClaveImp = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If ClaveImp Is Nothing Then
                    ClaveImp = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not ClaveImp Is Nothing Then
                    ClaveImp.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    ClaveImp.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, imp)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, imp)
        End If
        ' Only the last error raised under Resume Next is reported.
        If Err.Number <> 0 Then
            MsgBox("ERROR AL IMPRIMIR EL TICKET: " & Err.Description, MsgBoxStyle.Exclamation)
        End If
        On Error GoTo 0

    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        ' Series changes are ignored while Load is still setting the combos.
        If Bloqueo Then Exit Sub
        Call RellenaDatos()
    End Sub

    Private Sub dlgControlCaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub cmbCajones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCajones.SelectedIndexChanged
        ' Drawer changes made by RellenarCajones while Bloqueo is set do not reload the data.
        If Bloqueo Then Exit Sub
        Call RellenaDatos()
    End Sub

    Private Sub lblNumCierre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNumCierre.Click

    End Sub
End Class
