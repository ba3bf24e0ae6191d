' Builds a collections report of sales tickets over a date range and shows it in a Crystal Reports
' viewer, optionally filtered by terminal, seller, ticket type and a barcode prefix. On load the
' form fills the terminal and seller combos from the database and, when ListarAuto is set, runs
' the report at once. The accept handler runs two grouped queries over tickets and their
' Movimientos rows. It folds the first into one summary row per ticket and the second into one
' detail row per ticket line, spreads each payment over lines and tax rates, and binds the typed
' dataset to the report.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class dlgListadoTicketsRecaudacion
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When True, the Load handler clicks the accept button itself, so the report builds without
    ''' user input; it must be set before the form is shown, because Load reads it only once.
    ''' </summary>
    Public ListarAuto As Boolean = False

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The combos must be filled before the automatic click, because btnAceptar_Click reads their
    ''' selected items to build its filters.
    ''' </summary>
    Private Sub dlgListadoTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaTerminales()
        RellenaVendedores()
        If Me.ListarAuto Then
            btnAceptar.PerformClick()
        End If
    End Sub

    Private Sub RellenaTerminales()
        Dim objRs As DataRow
        Dim dts As DataSet
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        ' Resets the ticket type combo to its first entry, which btnAceptar_Click treats as no
        ' type filter.
        Me.cmbTipoTicket.SelectedIndex = 0
        ' ConsultaSQL is expected to fill dts, which is never assigned here; the local terminal is
        ' left out because it was already added above.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' " & _
                        "Order BY Descripcion", dts)
        If dts.Tables(0).Rows.Count > 0 Then
            For Each objRs In dts.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(objRs.Item("Descripcion"), "", "dd/MM/yy") _
                & " - " & ExtraeCampo(objRs.Item("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTerminales.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' Fills the seller combo as "name - code" items sorted by name.
    ''' </summary>
    Private Sub RellenaVendedores()
        Dim objRs As DataRow
        Dim dts As DataSet

        cmbVendedor.Items.Clear()
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios " & _
                              "Order BY Nombre", dts)
        If dts.Tables(0).Rows.Count > 0 Then
            cmbVendedor.Items.Add("<Todos>")
            For Each objRs In dts.Tables(0).Rows
                cmbVendedor.Items.Add(ExtraeCampo(objRs.Item("Nombre"), "", "dd/MM/yy") _
                & " - " & ExtraeCampo(objRs.Item("Codigo"), "", "dd/MM/yy"))
            Next
            cmbVendedor.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Builds both queries from the same filter fragments, so the ticket summary and the line
    ''' detail cover the same tickets. It then fills a fresh Dataset1, so a rerun starts from empty
    ''' tables, and hands the dataset to the report.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Lst As ListadoTicketsRecaudacion, dts As DataSet
        Dim objRs As DataRow
        Dim Condiciones, Terminal, Vendedor As String, bPrimero As Boolean
        Dim CondicionesCodPropio As String
        Dim strSQLTicket, strSQLTicketPago, TipoTicket As String
        Dim strSQLTicketPedJoinTicket As String
        Dim TicketActual, IndiceActual As String
        '   ArticulosPagados
        Dim TotalCobrado, BaseImp, CuotaIva As Double
        Dim TotalTicket, TotalSinDescuentoTicket, ImpuestosTicket, RecargoTicket As Double
        Dim TotalEfectivoLinea, TotalTarjetaLinea As Double
        Dim DataSetMio As New Dataset1
        Dim cont As Integer

        dts = New DataSet
        CondicionesCodPropio = ""

        ' Creamos la condición del listado
        Condiciones = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & _
                        "Vendedor: " & cmbVendedor.SelectedItem & vbCrLf & _
                        "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbCrLf & _
                        "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy") & vbCrLf
        ' Cod Propio appears in the heading only when the checkbox is ticked, matching when the
        ' filter is actually applied.
        Condiciones = Condiciones & IIf(ckCodPropio.Checked, "Cod Propio: " & txtCodPropio.Text, "")


        ' REALIZAMOS CONSULTA PARA ARTICULOS PAGADOS
        strSQLTicket = " SELECT Cabticket.NTicket,Cabticket.Total as Total,Movimientos.Fecha, Cabticket.Descuento as Dto,  SUM(Movimientos.Saldo) AS Cob, " & _
                "Movimientos.Pago as Pago,Movimientos.Operacion as Operacion,(CabTicket.Cliente + ' - ' + Clientes.Nombre) as Cliente " & _
            "FROM CabTicket INNER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Clientes ON CabTicket.Cliente=Clientes.NCliente " & _
            "WHERE (Movimientos.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' Grouping by Pago, Fecha and Operacion makes each row the sum of Saldo for one ticket,
        ' payment kind, date and operation, so a ticket paid in several ways yields several
        ' consecutive rows.
        strSQLTicketPago = " GROUP BY CabTicket.NTicket, CabTicket.Total, CabTicket.Descuento, Movimientos.Pago, Movimientos.Fecha,Movimientos.Operacion,CabTicket.Cliente,Clientes.Nombre "
        'TicketsPagados / pedidos pagados
        strSQLTicketPedJoinTicket = "SELECT tickets.NTicket,tickets.Indice,tickets.Cantidad,tickets.Concepto,tickets.PVPdescuento as PVP ," & _
                "Tickets.CodArticulo,Articulos.CodigoBarras as CodPropio,Tickets.CodAlmacen,Tickets.Cobrar,isnull(Tickets.Cantidad,0) * Tickets.PVPdescuento  as Total,isnull(Tickets.Cantidad,0) * Tickets.PVP  as TotalSinDescuento,isnull(Tickets.Cantidad,0) * Tickets.BaseImp as BaseImp,isnull(Tickets.Cantidad,0) * Tickets.CuotaIva as CuotaIva,Tickets.ValorIva,Tickets.ValorRecargo,CabTicket.Descuento,CabTicket.Total as TotalTicket,CabTicket.TotalSinDescuento as TotalTicketSinDescuento,SUM(Movimientos.Saldo) as Cob, " & _
                "Movimientos.Pago as Pago,Movimientos.Operacion as Operacion " & _
                        "FROM Tickets INNER JOIN Movimientos ON Tickets.NTicket = Movimientos.Ticket  LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket LEFT OUTER JOIN Articulos ON Tickets.CodArticulo=Articulos.CodArticulo " & _
                        "WHERE (Movimientos.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "')"
        ' The WHERE clauses use an upper bound of the end date plus one day, so movements dated on
        ' the end day are also included.
        If cmbTerminales.SelectedIndex <= 0 Then
            Terminal = ""
        Else
            ' Takes the last two characters of the item text "description - code", so this relies
            ' on terminal codes being two characters long. The LIKE pattern then requires them at
            ' positions 4 and 5 of NTicket.
            Terminal = Microsoft.VisualBasic.Right(cmbTerminales.SelectedItem, 2)
            Terminal = " AND (LEFT(Cabticket.NTicket,5) LIKE '___" & Terminal & "%')"
        End If
        If cmbVendedor.SelectedIndex <= 0 Then
            Vendedor = ""
        Else
            ' Same two-character tail rule as for terminals, taken from "name - code".
            Vendedor = Microsoft.VisualBasic.Right(cmbVendedor.SelectedItem, 2)
            Vendedor = " AND (Cabticket.Vendedor='" & Vendedor & "') "
        End If
        If cmbTipoTicket.SelectedIndex = 0 Then
            TipoTicket = ""
        ElseIf cmbTipoTicket.SelectedIndex = 1 Then
            ' Index 1 keeps tickets whose number starts with T, and any other index keeps those
            ' starting with D.
            TipoTicket = " AND LEFT(CabTicket.NTicket,5) LIKE 'T%' "
        Else
            TipoTicket = " AND LEFT(CabTicket.NTicket,5) LIKE 'D%' "
        End If
        If ckCodPropio.Checked Then
            ' Doubling single quotes keeps an apostrophe typed by the user inside the SQL literal;
            ' the trailing % turns the text into a prefix match on CodigoBarras.
            CondicionesCodPropio = " AND Articulos.CodigoBarras like '" & Replace(txtCodPropio.Text, "'", "''") & "%'"
        Else
            CondicionesCodPropio = ""
        End If


        ' The barcode condition is added only to the line query, because the summary query does
        ' not join Articulos.
        strSQLTicket &= Terminal
        strSQLTicket &= Vendedor
        strSQLTicket &= TipoTicket & strSQLTicketPago
        strSQLTicket &= " ORDER BY Cabticket.NTicket,Movimientos.Fecha"

        strSQLTicketPedJoinTicket &= Terminal
        strSQLTicketPedJoinTicket &= Vendedor
        strSQLTicketPedJoinTicket &= TipoTicket & CondicionesCodPropio
        strSQLTicketPedJoinTicket &= " GROUP BY tickets.NTicket,tickets.Indice,tickets.Cantidad,tickets.Concepto,tickets.PVPdescuento,Tickets.CodArticulo,Articulos.CodigoBarras,Tickets.CodAlmacen,Tickets.Cobrar,Tickets.PVP,Tickets.BaseImp,Tickets.CuotaIva,Tickets.ValorIva,Tickets.ValorRecargo,CabTicket.Total,CabTicket.TotalSinDescuento, CabTicket.Descuento,Movimientos.Fecha, Movimientos.Pago,Movimientos.Operacion ORDER BY tickets.NTicket,tickets.Indice"

        ConsultaSQL(strSQLTicket, dts)
        ' Aquí deberíamos haber recibido todos los tickets inlcuidos los pedidos pagados parece ser
        '(y sin tener en cuenta que en una línea del ticket se haya pagadopor distinta forma)



        For Each objRs In dts.Tables(0).Rows

            ' Rows come ordered by NTicket, so every row of one ticket follows the previous one. A
            ' repeated ticket number adds its amount to the last row added instead of creating a
            ' new one.
            If TicketActual = ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy") Then


                ' Pago 2 sums into the Tarjeta column and any other value into Efectivo; Operacion
                ' "5" negates the amount.
                If ExtraeCampo(objRs.Item("Pago"), 1, "dd/MM/yy") = 2 Then
                    DataSetMio.LstTicketsRecaudacion(DataSetMio.LstTicketsRecaudacion.Count - 1).Item("Tarjeta") = DataSetMio.LstTicketsRecaudacion(DataSetMio.LstTicketsRecaudacion.Count - 1).Item("Tarjeta") + (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy"))
                Else
                    DataSetMio.LstTicketsRecaudacion(DataSetMio.LstTicketsRecaudacion.Count - 1).Item("Efectivo") = DataSetMio.LstTicketsRecaudacion(DataSetMio.LstTicketsRecaudacion.Count - 1).Item("Efectivo") + (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy"))
                End If

            Else
                ' The first row of a ticket creates its summary row, putting the signed amount
                ' into Efectivo or Tarjeta and 0 into the other column.
                DataSetMio.LstTicketsRecaudacion.AddLstTicketsRecaudacionRow(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), ExtraeCampo(objRs.Item("Total"), 0, "dd/MM/yy"), 0, 0, "", ExtraeCampo3(objRs.Item("Fecha"), ""), ExtraeCampo(objRs.Item("Dto"), 0, "dd/MM/yy"), IIf(ExtraeCampo(objRs.Item("Pago"), 1, "dd/MM/yy") <> 2, (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy")), 0), IIf(ExtraeCampo(objRs.Item("Pago"), 1, "dd/MM/yy") = 2, (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy")), 0), ExtraeCampo(objRs.Item("Cliente"), "", "dd/MM/yy"))

            End If

            TicketActual = ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy")
        Next

        ConsultaSQL(strSQLTicketPedJoinTicket, dts)
        ' Aquí deberíamos tener todos los tickets y pedidos cobrados
        TicketActual = ""
        IndiceActual = ""

        '-------------

        For Each objRs In dts.Tables(0).Rows
            ' Each amount is signed negative for tickets whose number starts with D and set to
            ' zero when Cobrar is false. Despite its name, TotalSinDescuentoTicket holds the
            ' line's discounted Total column, and TotalCobrado holds the undiscounted
            ' TotalSinDescuento column.
            TotalSinDescuentoTicket = IIf(ExtraeCampo(objRs.Item("Cobrar"), True, "dd/MM/yy"), IIf(Mid(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), 1, 1) = "D", -1, 1) * ExtraeCampo(objRs.Item("Total"), 0, "dd/MM/yy"), 0)
            TotalCobrado = IIf(ExtraeCampo(objRs.Item("Cobrar"), True, "dd/MM/yy"), IIf(Mid(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), 1, 1) = "D", -1, 1) * ExtraeCampo(objRs.Item("TotalSinDescuento"), 0, "dd/MM/yy"), 0)
            BaseImp = IIf(ExtraeCampo(objRs.Item("Cobrar"), True, "dd/MM/yy"), IIf(Mid(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), 1, 1) = "D", -1, 1) * ExtraeCampo(objRs.Item("BaseImp"), 0, "dd/MM/yy"), 0)
            CuotaIva = IIf(ExtraeCampo(objRs.Item("Cobrar"), True, "dd/MM/yy"), IIf(Mid(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), 1, 1) = "D", -1, 1) * ExtraeCampo(objRs.Item("CuotaIva"), 0, "dd/MM/yy"), 0)
            ' TotalTicket is signed the same way, so in the ratios below the two minus signs
            ' cancel and the share keeps the sign of the payment.
            TotalTicket = IIf(Mid(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), 1, 1) = "D", -1, 1) * ExtraeCampo(objRs.Item("TotalTicket"), 0, "dd/MM/yy")
            ImpuestosTicket = ExtraeCampo(objRs.Item("ValorIva"), 0, "dd/MM/yy")
            RecargoTicket = ExtraeCampo(objRs.Item("ValorRecargo"), 0, "dd/MM/yy")
            TotalEfectivoLinea = 0
            TotalTarjetaLinea = 0

            ' The same ticket and line index on consecutive rows means another payment against a
            ' line already added, so only its payment columns grow.
            If TicketActual = ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy") And IndiceActual = ExtraeCampo(objRs.Item("Indice"), "", "dd/MM/yy") Then


                If ExtraeCampo(objRs.Item("Pago"), 1, "dd/MM/yy") = 2 Then
                    TotalTarjetaLinea = (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy"))
                    If TotalTicket <> 0 Then
                        ' Spreads the payment over the line by the line's share of the ticket.
                        ' Example: ticket total 50, line total 20 and a card payment of 30 give 30
                        ' / 50 * 20 = 12, and the line's base and tax are scaled by the same 30 /
                        ' 50.
                        BaseImp = TotalTarjetaLinea / TotalTicket * BaseImp
                        CuotaIva = TotalTarjetaLinea / TotalTicket * CuotaIva
                        TotalTarjetaLinea = (TotalTarjetaLinea) / TotalTicket * TotalSinDescuentoTicket
                    Else
                        ' A zero ticket total would divide by zero, so the line gets nothing from
                        ' this payment.
                        TotalTarjetaLinea = 0
                        BaseImp = 0
                        CuotaIva = 0
                    End If
                    DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("Tarjeta") = DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("Tarjeta") + (TotalTarjetaLinea)
                    DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("TotalCobrado") = DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("TotalCobrado") + (TotalTarjetaLinea)
                Else
                    TotalEfectivoLinea = (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy"))
                    If TotalTicket <> 0 Then
                        BaseImp = TotalEfectivoLinea / TotalTicket * BaseImp
                        CuotaIva = TotalEfectivoLinea / TotalTicket * CuotaIva
                        TotalEfectivoLinea = (TotalEfectivoLinea) / TotalTicket * TotalSinDescuentoTicket
                    Else
                        TotalEfectivoLinea = 0
                        BaseImp = 0
                        CuotaIva = 0
                    End If
                    DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("Efectivo") = DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("Efectivo") + (TotalEfectivoLinea)
                    DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("TotalCobrado") = DataSetMio.TicketsRecaudacion(DataSetMio.TicketsRecaudacion.Count - 1).Item("TotalCobrado") + (TotalEfectivoLinea)
                End If

            Else

                ' Same proportional split as above, but for the first payment seen for this line,
                ' which then becomes a new detail row.
                If ExtraeCampo(objRs.Item("Pago"), 1, "dd/MM/yy") = 2 Then
                    TotalTarjetaLinea = (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy"))
                    If TotalTicket <> 0 Then
                        BaseImp = TotalTarjetaLinea / TotalTicket * BaseImp
                        CuotaIva = TotalTarjetaLinea / TotalTicket * CuotaIva
                        TotalTarjetaLinea = (TotalTarjetaLinea) / TotalTicket * TotalSinDescuentoTicket
                    Else
                        TotalTarjetaLinea = 0
                        BaseImp = 0
                        CuotaIva = 0
                    End If
                Else
                    TotalEfectivoLinea = (IIf(ExtraeCampo(objRs.Item("Operacion"), "", "dd/MM/yy") = "5", -1, 1) * ExtraeCampo(objRs.Item("Cob"), 0, "dd/MM/yy"))
                    If TotalTicket <> 0 Then
                        BaseImp = TotalEfectivoLinea / TotalTicket * BaseImp
                        CuotaIva = TotalEfectivoLinea / TotalTicket * CuotaIva
                        TotalEfectivoLinea = (TotalEfectivoLinea) / TotalTicket * TotalSinDescuentoTicket
                    Else
                        TotalEfectivoLinea = 0
                        BaseImp = 0
                        CuotaIva = 0
                    End If
                End If


                ' The fourth amount passed is undiscounted minus discounted, for example 25 - 20 =
                ' 5 for the line's discount. The last three are cash, card and their sum for this
                ' payment only.
                DataSetMio.TicketsRecaudacion.AddTicketsRecaudacionRow(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), ExtraeCampo(objRs.Item("Indice"), 1, "dd/MM/yy"), (IIf(Mid(ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy"), 1, 1) = "D", -1, 1) * ExtraeCampo(objRs.Item("Cantidad"), 0, "dd/MM/yy")), ExtraeCampo(objRs.Item("Concepto"), "", "dd/MM/yy"), ExtraeCampo(objRs.Item("PVP"), 0, "dd/MM/yy"), ExtraeCampo(objRs.Item("CodArticulo"), "", "dd/MM/yy"), ExtraeCampo(objRs.Item("CodAlmacen"), "", "dd/MM/yy"), ExtraeCampo(objRs.Item("Cobrar"), True, "dd/MM/yy"), TotalSinDescuentoTicket, TotalCobrado, TotalCobrado - TotalSinDescuentoTicket, ExtraeCampo(objRs.Item("Descuento"), 0, "dd/MM/yy"), ExtraeCampo(objRs.Item("CodPropio"), "", "dd/MM/yy"), TotalEfectivoLinea, TotalTarjetaLinea, TotalEfectivoLinea + TotalTarjetaLinea)
            End If

            ' Accumulates every row, including repeated payments, into DetCierre with one row per
            ' pair of VAT and surcharge rates, found by linear search. Each payment share is
            ' therefore counted once per rate.
            bPrimero = False
            For cont = 0 To DataSetMio.DetCierre.Rows.Count - 1
                If (ExtraeCampo(DataSetMio.DetCierre.Rows(cont).Item("Impuestos"), -1, "dd/MM/yy") = ImpuestosTicket) And (ExtraeCampo(DataSetMio.DetCierre.Rows(cont).Item("RecargoVenta"), 0, "dd/MM/yy") = RecargoTicket) Then
                    DataSetMio.DetCierre.Rows(cont).Item("Total") = DataSetMio.DetCierre.Rows(cont).Item("Total") + TotalEfectivoLinea + TotalTarjetaLinea
                    DataSetMio.DetCierre.Rows(cont).Item("BaseIMP") = DataSetMio.DetCierre.Rows(cont).Item("BaseIMP") + BaseImp
                    DataSetMio.DetCierre.Rows(cont).Item("CuotaIVA") = DataSetMio.DetCierre.Rows(cont).Item("CuotaIVA") + CuotaIva
                    bPrimero = True
                    Exit For
                End If
            Next

            If Not bPrimero Then
                ' No row matched this rate pair yet, so a new one starts with this row's amounts
                ' and the current time.
                DataSetMio.DetCierre.AddDetCierreRow(Now, TotalEfectivoLinea + TotalTarjetaLinea, ImpuestosTicket, BaseImp, CuotaIva, RecargoTicket, False)

            End If

            ' Remembered after processing so the next row can tell whether it continues the same
            ' ticket line.
            TicketActual = ExtraeCampo(objRs.Item("NTicket"), "", "dd/MM/yy")
            IndiceActual = ExtraeCampo(objRs.Item("Indice"), "", "dd/MM/yy")
        Next

        '------------
        DataSetMio.Condiciones.AddCondicionesRow(Condiciones)
        ' The Condiciones row supplies the filter text shown as the report heading; the viewer is
        ' refreshed so it renders the newly bound data.
        Lst = New ListadoTicketsRecaudacion
        Lst.SetDataSource(DataSetMio)
        Informe1.ReportSource = Lst
        Informe1.Refresh()

    End Sub


    ''' <summary>
    ''' Closes the form without building the report.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Reapplies the text box formatting on every change, using the barcode field size constant.
    ''' </summary>
    Private Sub txtCodPropio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodPropio.TextChanged
        FormatoTextBox(sender, tamcampo.CodigoDeBarras)

    End Sub

    ''' <summary>
    ''' Only toggles visibility; the barcode filter depends on the checkbox state, so hidden text is
    ''' ignored when the box is unticked.
    ''' </summary>
    Private Sub ckCodPropio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCodPropio.CheckedChanged
        If ckCodPropio.Checked Then
            Me.txtCodPropio.Visible = True
        Else
            Me.txtCodPropio.Visible = False
        End If
    End Sub
End Class
