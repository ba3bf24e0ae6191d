''' <summary>
''' Builds a cash-register closing summary for the current terminal and series (CajaActual),
''' covering the movements recorded after the last closing row. The Load handler first reads that
''' last closing, then keys a chain of queries on its Fila to fill the totals labels and the VAT
''' breakdown list, ending with the expected balance in lbSalActual. Accepting asks for
''' confirmation, optionally asks for the change left in the drawer, stores SaldoCierre and
''' CambioEnCaja, records in Imprimir whether to print, and closes the form. Nothing is written to
''' the database in this class.
''' </summary>
Public Class frmCierre
    ''' <summary>
    ''' Becomes True only when the user accepts the closing and then answers yes to printing;
    ''' Cancel, Escape, declining the confirmation or backing out of the change dialog all leave it
    ''' False.
    ''' </summary>
    Public Imprimir As Boolean = False
    
    ''' <summary>
    ''' Every query filters on CodTerminal and on Caja with NULL read as 'T'. All queries except the
    ''' closing-number one also filter on CodCajon with NULL read as '01'. So closing numbers are
    ''' counted per series across drawers, while the amounts are per drawer.
    ''' </summary>
    Private Sub frmCierre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Consulta As DataSet, Ultimo As Long, FilaCierre As DataRow
        Dim Salidas As Double, Entradas As Double
        Dim itmX As ListViewItem, Enc As Boolean
        Dim SalidaTarjeta As Double, EntradaTarjeta As Double
        Dim VDefecto As String

        'CREAMOS EL NUMERO DE CIERRE QUE CORRESPONDE.
        Call ConsultaSQL("SELECT Max(Ticket) AS NCierre FROM Movimientos WHERE Operacion='3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Fecha > '" & Format("01/01/" & Now.Year, "") & "' AND LEFT(Ticket,2)='" & Mid(Now.Year, 3, 2) & "'", Consulta)
        ' MAX without GROUP BY returns one row even when no closing matches, so a year with no
        ' closings still takes this branch with a NULL value. The next number is characters 3 to 6
        ' of the highest ticket plus one. For example, in 2025 the highest ticket "250041" gives
        ' "0041", and the new number is "250042".
        If Consulta.Tables(0).Rows.Count > 0 Then
            Me.lblNumCierre.Text = "CIERRE Nº: " & Mid(Now.Year, 3, 2) & Format(CInt(TextoNumerico(Mid(ExtraeCampo(Consulta.Tables(0).Rows(0).Item("NCierre"), "", "dd/MM/yy"), 3, 4), "0", -1)) + 1, "0000")
            ' Tag holds the bare number without the caption text.
            Me.lblNumCierre.Tag = Mid(Now.Year, 3, 2) & Format(CInt(TextoNumerico(Mid(ExtraeCampo(Consulta.Tables(0).Rows(0).Item("NCierre"), "", "dd/MM/yy"), 3, 4), "0", -1)) + 1, "0000")
        Else
            Me.lblNumCierre.Text = "CIERRE Nº: " & Mid(Now.Year, 3, 2) & "0001"
            Me.lblNumCierre.Tag = Mid(Now.Year, 3, 2) & "0001"
        End If
        'LO HACEMOS DESDE EL ÚLTIMO MOVIMIENTO QUE SEA DE CIERRE
        Me.lblCaja.Text = "CIERRE DE CAJA DE LA SERIE " & CajaActual
        ' Ultimo must be known before any of the sums below, because each of them counts only
        ' movements with Fila greater than it.
        Call ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo FROM Movimientos WHERE Operacion='3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' ORDER BY Fila DESC", Consulta)
        lbUltimo.Text = "01/01/2000"
        lbSalUltimo.Text = "0"
        Ultimo = 0
        ' TOP 1 yields at most one row. With no previous closing, Ultimo stays 0, so the sums
        ' cover every movement of this drawer, and the start balance is 0.
        For Each FilaCierre In Consulta.Tables(0).Rows
            Ultimo = FilaCierre("Fila")
            Me.lbUltimo.Text = FilaCierre("Fecha")
            Me.lbSalUltimo.Text = FilaCierre("Saldo")
        Next
        ' Consulta is shared by all the queries and is emptied between them.
        Consulta.Clear()
        'BUSCAMOS LOS MOVIMIENTOS DE VENTAS DESDE EL ULTIMO CIERRE
        Call ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & Ultimo & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "'", Consulta)
        ' Sales total and ticket count. The count is also shown with two decimals.
        lbSumTickets.Text = "0"
        lbCountTickets.Text = "0"
        For Each FilaCierre In Consulta.Tables(0).Rows
            Me.lbSumTickets.Text = Format(ExtraeCampo(FilaCierre.Item(0), 0, "dd/MM/yy"), "0.00")
            Me.lbCountTickets.Text = Format(ExtraeCampo(FilaCierre.Item(1), 0, "dd/MM/yy"), "0.00")
        Next
        Consulta.Clear()
        ' Here a NULL Pago counts as '1'. The return queries further down compare Pago directly,
        ' so a return with NULL Pago appears in neither the cash nor the card return label.
        Call ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & Ultimo & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' AND ISNULL(Pago,'1')='1'", Consulta)
        SalidaTarjeta = 0
        For Each FilaCierre In Consulta.Tables(0).Rows
            SalidaTarjeta = Math.Round(ExtraeCampo(FilaCierre.Item(0), 0, "dd/MM/yy"), 2)
        Next
        ' SalidaTarjeta and EntradaTarjeta are scratch values: the first holds the Pago '1' sum
        ' shown as cash, the second the Pago '2' sum shown as card.
        Me.lbCobradoEfectivo.Text = Format(SalidaTarjeta, "0.00")
        Consulta.Clear()
        Call ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & Ultimo & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' AND ISNULL(Pago,'1')='2'", Consulta)
        EntradaTarjeta = 0
        For Each FilaCierre In Consulta.Tables(0).Rows
            EntradaTarjeta = Math.Round(ExtraeCampo(FilaCierre.Item(0), 0, "dd/MM/yy"), 2)
        Next
        Me.lbCobradoTarjeta.Text = Format(EntradaTarjeta, "0.00")
        Consulta.Clear()
        'BUSCAMOS LOS MOVIMIENTOS DE DEVOLUCIONES DESDE EL ULTIMO CIERRE
        Call ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & Ultimo & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "'", Consulta)
        lbSumDevoluciones.Text = "0"
        lbCountDevoluciones.Text = "0"
        For Each FilaCierre In Consulta.Tables(0).Rows
            Me.lbSumDevoluciones.Text = Format(ExtraeCampo(FilaCierre.Item(0), 0, "dd/MM/yy"), "0.00")
            ' Unlike the sales count, the returns count is shown unformatted.
            Me.lbCountDevoluciones.Text = ExtraeCampo(FilaCierre.Item(1), 0, "dd/MM/yy")
        Next
        Consulta.Clear()
        Call ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & Ultimo & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' AND Pago='1'", Consulta)
        SalidaTarjeta = 0
        For Each FilaCierre In Consulta.Tables(0).Rows
            SalidaTarjeta = Math.Round(ExtraeCampo(FilaCierre.Item(0), 0, "dd/MM/yy"), 2)
        Next
        Consulta.Clear()
        Me.lbDevolucionEfectivo.Text = Format(SalidaTarjeta, "0.00")
        Call ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & Ultimo & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' AND Pago='2'", Consulta)
        EntradaTarjeta = 0
        For Each FilaCierre In Consulta.Tables(0).Rows
            EntradaTarjeta = Math.Round(ExtraeCampo(FilaCierre.Item(0), 0, "dd/MM/yy"), 2)
        Next
        Me.lbDevolucionTajeta.Text = Format(EntradaTarjeta, "0.00")

        'VAMOS A HACER EL TEMA DEL DESGLOSE DE IVA Y SACAR EL TOTAL DE BASE IMPONIBLE Y €ACOBRADOS
        lstIVA.BeginUpdate()
        lstIVA.Items.Clear()
        Dim vBase, vTotal As Double
        Dim Impuesto As Double
        Dim RecargoEquivalencia As Double
        Dim ImpuestosCobrados As DataSet
        Dim ImpuestosDevueltos As DataSet
        ImpuestosCobrados = New DataSet
        ImpuestosDevueltos = New DataSet

        ' If several rates are flagged as default, the last row read wins, and 16 is the fallback.
        ' VDefecto replaces only a NULL ValorIva in the sales pass.
        Call ConsultaSQL("SELECT * FROM TiposIVA WHERE Defecto = 1", Consulta)
        If Consulta.Tables(0).Rows.Count > 0 Then
            For Each FilaCierre In Consulta.Tables(0).Rows
                VDefecto = ExtraeCampo(FilaCierre("Valor"), 16, "dd/MM/yy")
            Next
        Else
            VDefecto = "16"
        End If

        ' Each ticket line is weighted by the share of its ticket that this movement paid: Saldo
        ' divided by the ticket total, or 0 when the total is 0. For example, a line of 10 × 2 on
        ' a ticket of 100 with a movement of 50 contributes 20 × 0.5 = 10. Results are grouped per
        ' VAT rate and surcharge pair.
        Call ConsultaSQL("SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS BaseImp, SUM((isnull(Tickets.CuotaIva,0) * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS CuotaIVA FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE (Movimientos.Fila > '" & Ultimo & "') AND (Movimientos.Operacion = '4') AND CodTerminal='" & CodigoTerminal & "' and ISNULL(Movimientos.CodCajon,'01')='" & CodigoCajon & "' AND isnull(Movimientos.Caja,'T')='" & CajaActual & "' AND (ISNULL(Tickets.Cobrar, 1) = 1) GROUP BY Tickets.ValorIva,Tickets.ValorRecargo ", ImpuestosCobrados)
        ' Same weighting for returns, but lines of tickets whose number starts with 'D' are
        ' negated in SQL before the loop below subtracts the sums.
        Call ConsultaSQL("SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS Total, Tickets.ValorIva as Impuestos,Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS BaseImp, SUM((isnull(Tickets.CuotaIva,0) * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS CuotaIVA FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE (Movimientos.Fila > '" & Ultimo & "') AND (Movimientos.Operacion = '5') AND CodTerminal='" & CodigoTerminal & "' and ISNULL(Movimientos.CodCajon,'01')='" & CodigoCajon & "' AND isnull(Movimientos.Caja,'T')='" & CajaActual & "' AND (ISNULL(Tickets.Cobrar, 1) = 1) GROUP BY Tickets.ValorIva,Tickets.ValorRecargo ", ImpuestosDevueltos)
        If ImpuestosCobrados.Tables(0).Rows.Count > 0 Then
            ' Because the query groups by rate and surcharge, a sales pair matches an existing row
            ' only when a NULL rate replaced by VDefecto equals a real rate.
            For Each FilaCierre In ImpuestosCobrados.Tables(0).Rows
                'Buscamos ese IVA en la lista, para ver si existe.
                Impuesto = ExtraeCampo(FilaCierre("Impuestos"), CDbl(VDefecto), "dd/MM/yy")
                RecargoEquivalencia = ExtraeCampo(FilaCierre("ValorRecargo"), 0, "dd/MM/yy")
                Enc = False
                For Each itmX In lstIVA.Items
                    ' Row layout: item text and SubItems(2) both hold the rate, 1 the base, 3 the
                    ' surcharge, 4 the VAT amount and 5 the total. Rows are matched on rate and
                    ' surcharge, and "-1" is the fallback when reading the rate.
                    If TextoNumerico(itmX.SubItems(2).Text, "-1", -1) = Impuesto And TextoNumerico(itmX.SubItems(3).Text, "0", -1) = RecargoEquivalencia Then
                        ' Running totals live only as formatted text, so each update re-parses the
                        ' cell before adding the new amount.
                        itmX.SubItems(5).Text = Format(CDbl(TextoNumerico(itmX.SubItems(5).Text, "0", -1)) + ExtraeCampo(FilaCierre("Total"), 0, "dd/MM/yy"), "##,###,##0.00")
                        itmX.SubItems(1).Text = Format(CDbl(TextoNumerico(itmX.SubItems(1).Text, "0", -1)) + ExtraeCampo(FilaCierre("BaseIMP"), 0, "dd/MM/yy"), "##,###,##0.00")
                        itmX.SubItems(4).Text = Format(CDbl(TextoNumerico(itmX.SubItems(4).Text, "0", -1)) + ExtraeCampo(FilaCierre("CuotaIVA"), 0, "dd/MM/yy"), "##,###,##0.00")
                        Enc = True
                        Exit For
                    End If
                Next
                If Not Enc Then
                    itmX = lstIVA.Items.Add(CStr(ExtraeCampo(FilaCierre("Impuestos"), CDbl(VDefecto), "dd/MM/yy")))
                    itmX.SubItems.Add(Format(ExtraeCampo(FilaCierre("BaseImp"), 0, "dd/MM/yy"), "##,###,##0.00"))
                    itmX.SubItems.Add(CStr(ExtraeCampo(FilaCierre("Impuestos"), CDbl(VDefecto), "dd/MM/yy")))
                    itmX.SubItems.Add(CStr(ExtraeCampo(FilaCierre("ValorRecargo"), 0, "dd/MM/yy")))
                    itmX.SubItems.Add(Format(ExtraeCampo(FilaCierre("CuotaIVA"), 0, "dd/MM/yy"), "##,###,##0.00"))
                    itmX.SubItems.Add(Format(ExtraeCampo(FilaCierre("Total"), 0, "dd/MM/yy"), "##,###,##0.00"))
                    itmX = Nothing
                End If
            Next
        End If
        If ImpuestosDevueltos.Tables(0).Rows.Count > 0 Then
            For Each FilaCierre In ImpuestosDevueltos.Tables(0).Rows
                'Buscamos ese IVA en la lista, para ver si existe.
                Impuesto = ExtraeCampo(FilaCierre("Impuestos"), 0, "dd/MM/yy")
                RecargoEquivalencia = ExtraeCampo(FilaCierre("ValorRecargo"), 0, "dd/MM/yy")
                Enc = False
                For Each itmX In lstIVA.Items
                    If TextoNumerico(itmX.SubItems(2).Text, "-1", -1) = Impuesto And TextoNumerico(itmX.SubItems(3).Text, "0", -1) = RecargoEquivalencia Then
                        ' A return pair that matches a sales row is subtracted from that row's
                        ' base, VAT amount and total.
                        itmX.SubItems(5).Text = Format(CDbl(TextoNumerico(itmX.SubItems(5).Text, "0", -1)) - ExtraeCampo(FilaCierre("Total"), 0, "dd/MM/yy"), "##,###,##0.00")
                        itmX.SubItems(1).Text = Format(CDbl(TextoNumerico(itmX.SubItems(1).Text, "0", -1)) - ExtraeCampo(FilaCierre("BaseIMP"), 0, "dd/MM/yy"), "##,###,##0.00")
                        itmX.SubItems(4).Text = Format(CDbl(TextoNumerico(itmX.SubItems(4).Text, "0", -1)) - ExtraeCampo(FilaCierre("CuotaIVA"), 0, "dd/MM/yy"), "##,###,##0.00")
                        Enc = True
                        Exit For
                    End If
                Next
                If Not Enc Then
                    itmX = lstIVA.Items.Add(CStr(ExtraeCampo(FilaCierre("Impuestos"), 0, "dd/MM/yy")))
                    ' An unmatched return pair is entered negated, so it carries the same sign as
                    ' if it had been subtracted from an existing row.
                    itmX.SubItems.Add(Format(-1 * ExtraeCampo(FilaCierre("BaseImp"), 0, "dd/MM/yy"), "##,###,##0.00"))
                    itmX.SubItems.Add(CStr(ExtraeCampo(FilaCierre("Impuestos"), 0, "dd/MM/yy")))
                    itmX.SubItems.Add(CStr(ExtraeCampo(FilaCierre("ValorRecargo"), 0, "dd/MM/yy")))
                    itmX.SubItems.Add(Format(-1 * ExtraeCampo(FilaCierre("CuotaIVA"), 0, "dd/MM/yy"), "##,###,##0.00"))
                    itmX.SubItems.Add(Format(-1 * ExtraeCampo(FilaCierre("Total"), 0, "dd/MM/yy"), "##,###,##0.00"))
                    itmX = Nothing
                End If
            Next
        End If
        ' With no sales and no returns, a single zero row keeps the list from being empty, and the
        ' totals below come out as 0.
        If ImpuestosCobrados.Tables(0).Rows.Count <= 0 And ImpuestosDevueltos.Tables(0).Rows.Count <= 0 Then
            itmX = lstIVA.Items.Add("0")
            itmX.SubItems.Add("0")
            itmX.SubItems.Add("0")
            itmX.SubItems.Add("0")
            itmX.SubItems.Add("0")
            itmX.SubItems.Add("0")
            itmX = Nothing
        End If
        lstIVA.EndUpdate()
        ' The totals are summed from the list, so returns are already netted out of them.
        vTotal = 0
        vBase = 0
        For Each itmX In lstIVA.Items
            vTotal = vTotal + TextoNumerico(itmX.SubItems(5).Text, "0", -1)
            vBase = vBase + TextoNumerico(itmX.SubItems(1).Text, "0", -1)
        Next
        lblTotal.Text = Format(vTotal, "##,###,##0.00")
        lblBase.Text = Format(vBase, "##,###,##0.00")

        'BUSCAMOS LOS MOVIMIENTOS DE SALIDAS DESDE EL ULTIMO CIERRE
        Call ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila > '" & Ultimo & "' AND Operacion='1' AND CodTerminal='" & CodigoTerminal & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' AND isnull(Caja,'T')='" & CajaActual & "'", Consulta)
        ' SUM over no rows gives NULL, hence the IsDBNull checks. The balance below uses the label
        ' text, not Salidas or Entradas.
        lbSalidas.Text = "0"
        For Each FilaCierre In Consulta.Tables(0).Rows
            Salidas = Math.Round(IIf(IsDBNull(FilaCierre.Item(0)), 0, FilaCierre.Item(0)), 2)
            Me.lbSalidas.Text = Math.Round(IIf(IsDBNull(FilaCierre.Item(0)), 0, FilaCierre.Item(0)), 2)
        Next
        Consulta.Clear()
        'BUSCAMOS LOS MOVIMIENTOS DE ENTRADAS DESDE EL ULTIMO CIERRE
        Call ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila > '" & Ultimo & "' AND Operacion='2' AND CodTerminal='" & CodigoTerminal & "' and ISNULL(CodCajon,'01')='" & CodigoCajon & "' AND isnull(Caja,'T')='" & CajaActual & "'", Consulta)
        lbEntradas.Text = "0"
        For Each FilaCierre In Consulta.Tables(0).Rows
            Entradas = Math.Round(IIf(IsDBNull(FilaCierre.Item(0)), 0, FilaCierre.Item(0)), 2)
            Me.lbEntradas.Text = Math.Round(IIf(IsDBNull(FilaCierre.Item(0)), 0, FilaCierre.Item(0)), 2)
        Next
        Consulta.Clear()
        ' Balance = last closing balance + sales + cash in − cash out, rounded to 2 places, then
        ' minus returns. For example, 100 + 250.50 + 20 − 30 = 340.50, and after 15 of returns it
        ' is 325.50.
        Me.lbSalActual.Text = CDbl(CStr(Math.Round(CDbl(Me.lbSalUltimo.Text) + CDbl(Me.lbSumTickets.Text) + CDbl(Me.lbEntradas.Text) - CDbl(Me.lbSalidas.Text), 2))) - CDbl(Me.lbSumDevoluciones.Text)
        ' The placeholder date only marks that no previous closing was found, so it is blanked
        ' rather than shown.
        If lbUltimo.Text = "01/01/2000" Then Me.lbUltimo.Text = ""
    End Sub

    ''' <summary>
    ''' Nothing is stored unless the user confirms. SaldoCierre always comes from the balance
    ''' computed in Load.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If MsgBox("¿Está seguro de realizar el cierre de caja?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        'INDICAMOS EL SALDO TOTAL EN CAJA
        If Ticket.CajaACeroCierre Then
            ' When the drawer is reset at closing, the change left in it is either asked for in a
            ' dialog or taken from Ticket.CambioCierre.
            If Ticket.PantallaCambioCierre Then
                Using diag As New dlgCambioEnCaja
                diag.Owner = Me
                ' Cancelling the change dialog abandons the whole closing, with SaldoCierre,
                ' CambioEnCaja and Imprimir untouched.
                If diag.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                SaldoCierre = Me.lbSalActual.Text
                CambioEnCaja = CDbl(diag.txtCantidad.Text)
                End Using
            Else
                SaldoCierre = Me.lbSalActual.Text
                CambioEnCaja = Ticket.CambioCierre
            End If
        Else
            ' Without CajaACeroCierre, only SaldoCierre is set, and CambioEnCaja keeps whatever
            ' value it already had.
            SaldoCierre = Me.lbSalActual.Text
        End If
        ' The print question is asked only after a confirmed closing.
        If MsgBox("¿Desea imprimir el cierre de caja?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Imprimir = True Else Imprimir = False
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes without setting anything, so Imprimir stays False.
        Me.Close()
    End Sub

    Private Sub frmCierre_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Escape behaves like Cancel.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
