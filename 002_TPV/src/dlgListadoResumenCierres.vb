''' <summary>
''' Builds a closure-summary report for one terminal, drawer (cajón) and series over a date range,
''' using the Movimientos ledger, where rows with Operacion '3' mark till closures. Loading fills
''' the terminal list, selects the first series and then fills the drawers, which depend on both
''' terminal and series. On accept, the latest closure before the start date gives the opening
''' balance and starting row. Each closure in the range is then handled in row order by summing the
''' movements between it and the previous closure into the Cierre, DetCierre and Condiciones tables
''' of Dataset1. The lstResumenCierres report in Informe1 shows the result.
''' </summary>
Public Class dlgListadoResumenCierres
    ''' <summary>
    ''' Order matters here because the drawer query reads both the selected terminal and
    ''' cmbSerie.Text, so the drawers are reloaded only after both combos have a selection.
    ''' </summary>
    Private Sub dlgListadoMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)

        RellenaTerminales()

        ' Assumes the series combo already holds at least one item; on an empty list this
        ' assignment throws.
        cmbSerie.SelectedIndex = 0
        RellenarCajones()
    End Sub
    ''' <summary>
    ''' The first entry is always the local terminal, followed by every other terminal in
    ''' lstTerminales ordered by description. Each entry ends in the terminal code, and later code
    ''' takes the last two characters as the code, so codes are expected to be two characters long.
    ''' </summary>
    Private Sub RellenaTerminales()
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        Dim dataTerm As DataSet

        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & TextoSQL(CodigoTerminal) & "' Order BY Descripcion", dataTerm)
        Dim dtrTerm As DataRow
        If dataTerm.Tables(0).Rows.Count > 0 Then
            For Each dtrTerm In dataTerm.Tables(0).Rows
                ' Entries take the form "Descripcion - NTerminal", which keeps the code at the
                ' right-hand end, the same as the "Terminal Local - code" first item.
                cmbTerminales.Items.Add(ExtraeCampo(dtrTerm("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(dtrTerm("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        ' Index 0 is the local terminal, so the dialog opens on it; this assignment also triggers
        ' cmbTerminales_SelectedIndexChanged.
        cmbTerminales.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' For each closure found in the range, one Cierre row and one or more DetCierre rows are
    ''' added, plus a single Condiciones row with the filter text. Variables ending in Ayer hold
    ''' values of the closure currently being processed.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dataNC As DataSet
        Dim dataMovUltimoCierre As DataSet

        Dim dt As New Dataset1
        Dim CodCajon As String
        CodCajon = ""
        Dim dtrDatosCierre As DataRow
        Dim dtrMovUltimoCierre As DataRow
        Dim CrdCltAyer As Double
        Dim DevCltAyer As Double
        Dim NDevolucionesAyer As Integer
        Dim dataResVtas As DataSet
        Dim dataResVtasDevolucion As DataSet
        Dim drResVtas As DataRow
        Dim dFechaIncial As Date
        Dim dFechaFinal As Date
        Dim NumeroDocsValesInicio As Object
        Dim NumeroDocsValesFin As String
        Dim PagosTarjNC As Double
        Dim PagosMixNC As Double
        Dim ImpNCVales As Double
        Dim DocsNC As Integer
        Dim EfectNC As Double
        Dim TarjNC As Double
        Dim EntregasAyer As Double
        Dim EntregasConsAyer As Double
        Dim DevConsAyer As Double
        Dim FilaPost As Long
        Dim FechaPost As Date
        Dim FechaMovUltimoCierre As Date
        Dim FilaMovUltimoCierre As Long
        Dim CodVendedorAyer As String = "01"
        Dim SerieAyer As String = "T"
        Dim CajonAyer As String = "01"
        Dim Ticket As String = ""
        Dim SaldoInicio As Double
        Dim TotalCierre As Double
        Dim Caja As String
        Dim CodigoTiendaAyer As String
        Dim cajonUltimoCierre As String
        Dim SerieUltimoCierre As String
        Dim Cabecera As Boolean
        Dim AddDePago As Boolean
        Dim Backupdiario As Double
        Dim ValorRecargoNuevaVenta As Double
        Dim CodigoTienda As String
        Dim sCondiciones As String
        Dim drNC As DataRow
        Dim drVales As DataRow
        Dim ConsultaNC As String
        Dim ConsultaVales As String
        Dim ConsultaTicket As String
        Dim ConsultaCierre2 As String

        dFechaIncial = CDate(dtInicio.Value.Date)
        dFechaFinal = CDate(dtFinal.Value.AddDays(1).Date)

        ' Readable summary of the filters, printed by the report through the Condiciones table.
        sCondiciones = "Terminal: " & cmbTerminales.SelectedItem & vbNewLine & "Cajón: " & cmbCajones.SelectedItem & vbNewLine & "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbNewLine & "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")

        ' With no terminal selected the local terminal code is used. Otherwise the code is the
        ' last two characters of the selected text, so "Tienda centro - 05" gives "05".
        If cmbTerminales.SelectedIndex < 0 Then
            CodigoTienda = " AND CodTerminal= '" & TextoSQL(CodigoTerminal) & "'"
            CodigoTiendaAyer = CodigoTerminal
        Else
            CodigoTiendaAyer = Strings.Right(cmbTerminales.SelectedItem, 2)
            CodigoTienda = " AND CodTerminal= '" & TextoSQL(CodigoTiendaAyer) & "'"
        End If

        ' Drawer and series are both required. The filter fragments use isnull, so rows without
        ' CodCajon count as drawer '01' and rows without Caja count as series 'T', matching the
        ' defaults used in RellenarCajones.
        If cmbCajones.SelectedIndex < 0 Then
            MsgBox("Seleccione un Cajon para ver los cierres", MsgBoxStyle.Information)
            Exit Sub
        Else
            CodCajon = cmbCajones.Text
            cajonUltimoCierre = " AND isnull(Movimientos.CodCajon,'01')= '" & TextoSQL(CodCajon) & "'"
        End If

        If cmbSerie.SelectedIndex < 0 Then
            MsgBox("Seleccione una serie para ver los cierres", MsgBoxStyle.Information)
            Exit Sub
        Else
            Caja = cmbSerie.Text
            SerieUltimoCierre = " AND isnull(Movimientos.Caja,'T')= '" & TextoSQL(Caja) & "'"
        End If

        ConsultaCierre2 = ConsultaCierre2 & CodigoTienda & " ORDER BY Fecha"
        ' Most recent closure (highest Fila) before the start date for the same terminal, drawer
        ' and series. It supplies the opening balance and the row number from which the first
        ' in-range closure's movements are counted.
        ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo,CodVendedor,CodTerminal,isnull(CodCajon,'01') as CodCajon,Caja FROM Movimientos WHERE Operacion='3' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre & " and Fecha<'" & Format(dFechaIncial, "dd/MM/yy") & "' ORDER BY Fila DESC", dataNC)
        ' Defaults used when no earlier closure exists: row 0 means every movement before the
        ' first in-range closure is counted, and the opening balance is zero.
        FechaMovUltimoCierre = CDate("01/01/2000")
        SaldoInicio = 0
        FilaMovUltimoCierre = 0
        ' All closures inside the date range, in Fila order, so each one can be paired with the
        ' closure just before it.
        ConsultaSQL("SELECT Fila,Fecha,Saldo,CodVendedor,isnull(CodCajon,'01') as CodCajon,Caja,Ticket FROM Movimientos WHERE Operacion='3' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre & " AND (Fecha BETWEEN '" & dFechaIncial & "' AND '" & dFechaFinal & "') ORDER BY Fila", dataMovUltimoCierre)
        ' This loop runs at most once because of TOP 1. If there is no earlier closure but
        ' closures exist in the range, processing goes on with the defaults above. If neither
        ' exists, the user is told and no report is built.
        If dataNC.Tables(0).Rows.Count > 0 Then
            For Each dtrDatosCierre In dataNC.Tables(0).Rows
                FilaMovUltimoCierre = ExtraeCampo(dtrDatosCierre("Fila"), "", "dd/MM/yy")
                FechaMovUltimoCierre = ExtraeCampo3(dtrDatosCierre("Fecha"), "01/01/00")
                SaldoInicio = ExtraeCampo(dtrDatosCierre("Saldo"), 0, "dd/MM/yy")
                CodVendedorAyer = ExtraeCampo(dtrDatosCierre("CodVendedor"), "01", "dd/MM/yy")
                CajonAyer = ExtraeCampo(dtrDatosCierre("CodCajon"), "01", "dd/MM/yy")
                SerieAyer = ExtraeCampo(dtrDatosCierre("Caja"), "T", "dd/MM/yy")
            Next

            ' Emptied because the same DataSet is reused for every aggregate query below.
            dataNC.Clear()
        ElseIf dataMovUltimoCierre.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Existe ningún cierre anterior a la fecha minima ni entre las fechas proporcionadas", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If dataMovUltimoCierre.Tables(0).Rows.Count > 0 Then
            For Each dtrMovUltimoCierre In dataMovUltimoCierre.Tables(0).Rows
                ' TotalCierre is the closure's own Saldo. It is reported as the closing balance of
                ' this period and becomes the opening balance of the next.
                FilaPost = ExtraeCampo(dtrMovUltimoCierre("Fila"), "", "dd/MM/yy")
                FechaPost = ExtraeCampo3(dtrMovUltimoCierre("Fecha"), "01/01/00")
                TotalCierre = ExtraeCampo(dtrMovUltimoCierre("Saldo"), 0, "dd/MM/yy")
                CodVendedorAyer = ExtraeCampo(dtrMovUltimoCierre("CodVendedor"), "01", "dd/MM/yy")
                CajonAyer = ExtraeCampo(dtrMovUltimoCierre("CodCajon"), "01", "dd/MM/yy")
                SerieAyer = ExtraeCampo(dtrMovUltimoCierre("Caja"), "T", "dd/MM/yy")
                Ticket = ExtraeCampo(dtrMovUltimoCierre("Ticket"), "", "dd/MM/yy")

                NumeroDocsValesInicio = ""
                NumeroDocsValesFin = ""
                ' Looks up the first and last ticket numbers of this closure. The next line turns
                ' them into a label of the form "Ticket <first> a <last>", which replaces the
                ' salesperson code on the report.
                ObtenerTicketsIniFinCierre(Ticket, CodigoTiendaAyer, SerieAyer, CajonAyer, NumeroDocsValesInicio, NumeroDocsValesFin)
                CodVendedorAyer = "Ticket " & NumeroDocsValesInicio & " a " & NumeroDocsValesFin

                ' Only closures whose row number follows the previous one are processed. Every
                ' range below uses Fila strictly greater than the previous closure and strictly
                ' less than this one, so neither closure row itself is counted.
                If FilaMovUltimoCierre < FilaPost Then
                    ' Operation '4' movements give a total amount and a document count; the next
                    ' two queries split the same set by Pago '1' and Pago '2'.
                    ConsultaNC = "SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND operacion='4' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ConsultaSQL(ConsultaNC, dataNC)
                    DevCltAyer = 0
                    NDevolucionesAyer = 0
                    For Each drNC In dataNC.Tables(0).Rows
                        ' SUM returns NULL when no rows match, so NULL is turned into 0 before
                        ' rounding to two decimals.
                        DevCltAyer = Math.Round(IIf(IsDBNull(drNC(0)), 0, drNC(0)), 2)
                        NDevolucionesAyer = ExtraeCampo(drNC(1), 0, "dd/MM/yy")
                    Next
                    dataNC.Clear()

                    'obtener pagos con tarjeta
                    ConsultaNC = "SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND operacion='4' AND Pago='1' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ConsultaSQL(ConsultaNC, dataNC)
                    PagosTarjNC = 0
                    For Each drNC In dataNC.Tables(0).Rows
                        PagosTarjNC = Math.Round(ExtraeCampo(drNC(0), 0, "dd/MM/yy"), 2)
                    Next
                    dataNC.Clear()

                    'obtener pagos mixtos
                    ConsultaNC = "SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND operacion='4' AND Pago='2' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ConsultaSQL(ConsultaNC, dataNC)
                    PagosMixNC = 0
                    For Each drNC In dataNC.Tables(0).Rows
                        PagosMixNC = Math.Round(ExtraeCampo(drNC(0), 0, "dd/MM/yy"), 2)
                    Next
                    dataNC.Clear()

                    ' obtener Vales
                    ConsultaVales = "SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND operacion='5' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ' The same three figures for operation '5' movements: total and count here,
                    ' then the Pago '1' and Pago '2' subtotals below.
                    ConsultaSQL(ConsultaVales, dataNC)
                    ImpNCVales = 0
                    DocsNC = 0
                    For Each drVales In dataNC.Tables(0).Rows
                        ImpNCVales = Math.Round(IIf(IsDBNull(drVales(0)), 0, drVales(0)), 2)
                        DocsNC = IIf(IsDBNull(drVales(1)), 0, drVales(1))
                    Next
                    dataNC.Clear()

                    'obtener pagos con tarjeta vale
                    ConsultaVales = "SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND operacion='5' AND Pago='1' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ConsultaSQL(ConsultaVales, dataNC)
                    EfectNC = 0
                    For Each drVales In dataNC.Tables(0).Rows
                        EfectNC = Math.Round(ExtraeCampo(drVales(0), 0, "dd/MM/yy"), 2)
                    Next
                    dataNC.Clear()

                    'obtener pagos mixtos vale
                    ConsultaVales = "SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND operacion='5' AND Pago='2' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ConsultaSQL(ConsultaVales, dataNC)
                    TarjNC = 0
                    For Each drVales In dataNC.Tables(0).Rows
                        TarjNC = Math.Round(ExtraeCampo(drVales(0), 0, "dd/MM/yy"), 2)
                    Next
                    dataNC.Clear()

                    'obtener ventas netas
                    ConsultaTicket = "SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS BaseImp, SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) - SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END)) AS CuotaIVA " & _
                                    "FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket " & _
                                    "WHERE (Movimientos.Fila > '" & FilaMovUltimoCierre & "') AND (Movimientos.Fila < '" & FilaPost & "') AND (Movimientos.Operacion = '4') " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre & _
                                    " AND (ISNULL(Tickets.Cobrar, 1) = 1) AND CabTicket.Total <> 0 " & _
                                    "GROUP BY Tickets.ValorIva, Tickets.ValorRecargo"

                    ' Breaks operation '4' movements down by VAT rate and surcharge. Each ticket
                    ' line is weighted by the movement Saldo divided by the ticket total, so a
                    ' partial payment counts in proportion. For example, a ticket totalling 100
                    ' with a movement of 40 gives a factor of 0.4, and a line of 3 units at 10
                    ' then adds 12 to Total. CuotaIVA is the group's Total minus its BaseImp, and
                    ' tickets with a zero total are excluded.
                    ConsultaSQL(ConsultaTicket, dataResVtas)
                    ' Same breakdown for operation '5' movements, except that lines of tickets
                    ' whose number starts with 'D' have their sign inverted before summing.
                    ConsultaTicket = "SELECT SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS Total, Tickets.ValorIva as Impuestos, Tickets.ValorRecargo, SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS BaseImp, SUM((Tickets.PVPDescuento * Tickets.Cantidad) * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) - SUM((Tickets.BaseImp * Tickets.Cantidad)  * (CASE cabticket.total WHEN 0 THEN 0 ELSE movimientos.Saldo/cabticket.total END) * CASE LEFT(Tickets.NTicket,1) WHEN 'D' THEN (-1) ELSE 1 END) AS CuotaIVA " & _
                        "FROM Tickets RIGHT OUTER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket " & _
                        "WHERE (Movimientos.Fila > '" & FilaMovUltimoCierre & "') AND (Movimientos.Fila < '" & FilaPost & "') AND (Movimientos.Operacion = '5') " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre & _
                        " AND (ISNULL(Tickets.Cobrar, 1) = 1) AND CabTicket.Total <> 0 " & _
                        "GROUP BY Tickets.ValorIva, Tickets.ValorRecargo"

                    ConsultaSQL(ConsultaTicket, dataResVtasDevolucion)

                    ' Only the first DetCierre row added for this closure is flagged as a header,
                    ' which lets the report start a new detail block for each closure.
                    Cabecera = True

                    ' Merges each VAT group into DetCierre, keyed by the combined rate (IVA plus
                    ' surcharge) and the closure date. For example, IVA 21 with surcharge 5.2 is
                    ' stored under 26.2, and a later group with the same combined rate and date is
                    ' added into that row instead of creating a new one.
                    If dataResVtas.Tables(0).Rows.Count > 0 Then
                        For Each drResVtas In dataResVtas.Tables(0).Rows
                            Backupdiario = ExtraeCampo(drResVtas("Impuestos"), 0, "dd/MM/yy")
                            ValorRecargoNuevaVenta = ExtraeCampo(drResVtas("ValorRecargo"), 0, "dd/MM/yy")
                            AddDePago = False
                            For i As Integer = 0 To dt.DetCierre.Rows.Count - 1
                                If ExtraeCampo(dt.DetCierre.Rows(i)("Impuestos"), -1, "dd/MM/yy") = Backupdiario + ValorRecargoNuevaVenta And ExtraeCampo3(dt.DetCierre.Rows(i)("Fecha"), "01/01/00") = FechaPost Then
                                    dt.DetCierre.Rows(i)("Total") = dt.DetCierre.Rows(i)("Total") + ExtraeCampo(drResVtas("Total"), 0, "dd/MM/yy")
                                    dt.DetCierre.Rows(i)("BaseIMP") = dt.DetCierre.Rows(i)("BaseIMP") + ExtraeCampo(drResVtas("BaseIMP"), 0, "dd/MM/yy")
                                    dt.DetCierre.Rows(i)("CuotaIVA") = dt.DetCierre.Rows(i)("CuotaIVA") + ExtraeCampo(drResVtas("CuotaIVA"), 0, "dd/MM/yy")
                                    AddDePago = True
                                    Exit For
                                End If
                            Next
                            If Not AddDePago Then
                                dt.DetCierre.AddDetCierreRow(FechaPost, ExtraeCampo(drResVtas("Total"), 0, "dd/MM/yy"), Backupdiario + ValorRecargoNuevaVenta, ExtraeCampo(drResVtas("BaseImp"), 0, "dd/MM/yy"), ExtraeCampo(drResVtas("CuotaIVA"), 0, "dd/MM/yy"), ValorRecargoNuevaVenta, Cabecera)
                                Cabecera = False
                            End If
                        Next 'drResVta
                    End If

                    ' Operation '5' groups use the same key but are subtracted, so a matching row
                    ' nets operation '4' minus operation '5'. An unmatched group is added with its
                    ' Total, BaseImp and CuotaIVA negated.
                    If dataResVtasDevolucion.Tables(0).Rows.Count > 0 Then
                        For Each drResVtas In dataResVtasDevolucion.Tables(0).Rows
                            Backupdiario = ExtraeCampo(drResVtas("Impuestos"), 0, "dd/MM/yy")
                            ValorRecargoNuevaVenta = ExtraeCampo(drResVtas("ValorRecargo"), 0, "dd/MM/yy")
                            AddDePago = False
                            For i As Integer = 0 To dt.DetCierre.Rows.Count - 1
                                If ExtraeCampo(dt.DetCierre.Rows(i)("Impuestos"), -1, "dd/MM/yy") = Backupdiario + ValorRecargoNuevaVenta And ExtraeCampo3(dt.DetCierre.Rows(i)("Fecha"), "01/01/00") = FechaPost Then
                                    dt.DetCierre.Rows(i)("Total") = dt.DetCierre.Rows(i)("Total") - ExtraeCampo(drResVtas("Total"), 0, "dd/MM/yy")
                                    dt.DetCierre.Rows(i)("BaseIMP") = dt.DetCierre.Rows(i)("BaseIMP") - ExtraeCampo(drResVtas("BaseIMP"), 0, "dd/MM/yy")
                                    dt.DetCierre.Rows(i)("CuotaIVA") = dt.DetCierre.Rows(i)("CuotaIVA") - ExtraeCampo(drResVtas("CuotaIVA"), 0, "dd/MM/yy")
                                    AddDePago = True
                                    Exit For
                                End If
                            Next
                            If Not AddDePago Then
                                dt.DetCierre.AddDetCierreRow(FechaPost, -1 * ExtraeCampo(drResVtas("Total"), 0, "dd/MM/yy"), Backupdiario + ValorRecargoNuevaVenta, -1 * ExtraeCampo(drResVtas("BaseImp"), 0, "dd/MM/yy"), -1 * ExtraeCampo(drResVtas("CuotaIVA"), 0, "dd/MM/yy"), ValorRecargoNuevaVenta, Cabecera)
                                Cabecera = False
                            End If
                        Next 'drResVta
                    End If

                    ' A closure with no breakdown still gets one zero row, so it still appears in
                    ' the detail section.
                    If dataResVtas.Tables(0).Rows.Count <= 0 And dataResVtasDevolucion.Tables(0).Rows.Count <= 0 Then
                        dt.DetCierre.AddDetCierreRow(FechaPost, 0, 0, 0, 0, 0, Cabecera)
                        Cabecera = False
                    End If



                    '***************EFECTIVO ENTREGAS DE AYER
                    ConsultaNC = "SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND Operacion='1' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ' The operation '1' sum becomes CrdCltAyer and the operation '2' sum below
                    ' becomes EntregasConsAyer; both are passed to the Cierre row.
                    ConsultaSQL(ConsultaNC, dataNC)
                    CrdCltAyer = 0
                    For Each drNC In dataNC.Tables(0).Rows
                        EntregasAyer = Math.Round(IIf(IsDBNull(drNC(0)), 0, drNC(0)), 2)
                        CrdCltAyer = Math.Round(IIf(IsDBNull(drNC(0)), 0, drNC(0)), 2)
                    Next
                    dataNC.Clear()

                    ConsultaNC = "SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaMovUltimoCierre & "' AND Fila<'" & FilaPost & "' AND Operacion='2' " & CodigoTienda & cajonUltimoCierre & SerieUltimoCierre
                    ConsultaSQL(ConsultaNC, dataNC)

                    EntregasConsAyer = 0
                    For Each drNC In dataNC.Tables(0).Rows
                        DevConsAyer = Math.Round(IIf(IsDBNull(drNC(0)), 0, drNC(0)), 2)
                        EntregasConsAyer = Math.Round(IIf(IsDBNull(drNC(0)), 0, drNC(0)), 2)
                    Next
                    dataNC.Clear()

                    ' One summary row per closure holds the previous closure date and opening
                    ' balance, the operation '4' and '5' figures, the operation '1' and '2'
                    ' totals, the closing balance and date, the ticket range label, the terminal,
                    ' the drawer and the closure's ticket.
                    dt.Cierre.AddCierreRow(FechaMovUltimoCierre, SaldoInicio, NDevolucionesAyer, DevCltAyer, PagosTarjNC, PagosMixNC, DocsNC, _
                                        ImpNCVales, EfectNC, TarjNC, CrdCltAyer, EntregasConsAyer, TotalCierre, _
                                        FechaPost, CodVendedorAyer, CodigoTiendaAyer, CodCajon, Ticket, "")
                    ' The current closure becomes the previous one for the next iteration. Each
                    ' period therefore starts where the last one ended, and its opening balance
                    ' equals the prior closing balance.
                    FilaMovUltimoCierre = FilaPost
                    FechaMovUltimoCierre = FechaPost
                    SaldoInicio = TotalCierre
                End If
            Next 'dataMovUltimocierre
        End If

        ' Added even when no closure was processed, so the report always shows the filters used.
        dt.Condiciones.AddCondicionesRow(sCondiciones)

        ' The report is bound to the whole typed DataSet and then displayed in the Informe1
        ' viewer.
        Dim rptVentas As New lstResumenCierres
        rptVentas.SetDataSource(dt)
        Informe1.ReportSource = rptVentas
        Informe1.Refresh()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' The drawer list depends on the terminal, so it is rebuilt on every terminal change.
    ''' </summary>
    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        RellenarCajones()
    End Sub
    ''' <summary>
    ''' Lists the drawers that have at least one closure for the selected terminal and series.
    ''' </summary>
    Private Sub RellenarCajones()
        Dim strC As String
        Dim data As New DataSet
        Dim c As Integer
        Dim encontrada As Boolean

        cmbCajones.Items.Clear()
        ' GROUP BY uses the raw CodCajon while the select maps NULL to '01', so a NULL group and a
        ' real '01' group can both come back as '01'; the inner loop below skips such duplicates.
        ConsultaSQL("SELECT isnull(CodCajon,'01') FROM Movimientos WHERE Operacion='3' and CodTerminal='" & TextoSQL(Strings.Right(cmbTerminales.SelectedItem, 2)) & "' AND isnull(Movimientos.Caja,'T')= '" & TextoSQL(cmbSerie.Text) & "' GROUP BY CodCajon", data)
        Dim dtrCodCajon As DataRow
        If data.Tables(0).Rows.Count > 0 Then
            For Each dtrCodCajon In data.Tables(0).Rows
                encontrada = False
                strC = ExtraeCampo(dtrCodCajon(0), "01", "dd/MM/yy")

                For c = 0 To cmbCajones.Items.Count - 1
                    If cmbCajones.Items.Item(c) = strC Then
                        encontrada = True
                        Exit For
                    End If

                Next
                If Not encontrada Then cmbCajones.Items.Add(strC)

            Next
        End If


        ' When no drawer is found nothing is selected, and btnAceptar_Click then asks the user to
        ' choose one.
        If cmbCajones.Items.Count > 0 Then cmbCajones.SelectedIndex = 0

    End Sub

    Private Sub dlgListadoCierres_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the dialog, the same as the Cancel button.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub ckDetalle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can be placed inside a quoted SQL literal, so A'B becomes
    ''' A''B. The terminal, drawer and series values in this form pass through it before being
    ''' concatenated into queries.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

End Class
