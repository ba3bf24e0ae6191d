''' <summary>
''' Lets the user pick a terminal, vendor, ticket type, date range and optionally a code prefix,
''' then builds one header query and one detail query over tickets and loads both results into a
''' Dataset1 bound to one of two report layouts. Load fills the terminal and vendor combos before
''' anything else, because btnAceptar_Click reads their selected indices and parses the last two
''' characters of their texts. Header rows come back split by payment kind and operation and are
''' merged into one LstTickets row per ticket, with cash and card amounts added up. Detail rows
''' become Tickets rows, with quantity and total negated for tickets whose number starts with "D". A
''' text summary of the chosen filters is stored as the single Condiciones row.
''' </summary>
Public Class dlgListadoTickets
    ''' <summary>
    ''' Read only in Load, so it has to be set before the form is shown to make the report run at
    ''' once with the default selections.
    ''' </summary>
    Public ListarAuto As Boolean = False
    Private Sub dlgListadoTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaTerminales()

        RellenaVendedores()
        If ListarAuto Then btnAceptar.PerformClick()
    End Sub

    Private Sub RellenaTerminales()
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        ' Item 1 is always the local terminal; every terminal item ends in its number, which
        ' btnAceptar_Click reads back from the last two characters.
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)

        ' The items of cmbTipoTicket are not filled here; index 0 is what btnAceptar_Click treats
        ' as all ticket types.
        cmbTipoTicket.SelectedIndex = 0
        ' Rellenar las terminales remotas
        Dim ds As DataSet

        ' The local terminal is excluded because it was already added above; doubled quotes keep
        ' the value inside the SQL literal.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CStr(CodigoTerminal).Replace("'", "''") & "' Order BY Descripcion", ds)

        If ds.Tables(0).Rows.Count > 0 Then
            Dim drw As DataRow
            For Each drw In ds.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(drw("Descripcion")) & " - " & ExtraeCampo(drw("NTerminal")))
            Next
        End If
        cmbTerminales.SelectedIndex = 0
    End Sub

    Private Sub RellenaVendedores()
        cmbVendedor.Items.Clear()
        Dim ds As DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            cmbVendedor.Items.Add("<Todos>")
            Dim drw As DataRow
            For Each drw In ds.Tables(0).Rows
                ' The "Name - Code" text is parsed back by its last two characters, so "Ana - 07"
                ' filters on Vendedor = '07'.
                cmbVendedor.Items.Add(ExtraeCampo(drw("Nombre")) & " - " & ExtraeCampo(drw("Codigo")))
            Next
            cmbVendedor.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim listcab As New Dataset1
        Dim ds As New DataSet

        Dim strFiltroCP As String = ""
        ' The "Cod Propio" line is included only when the checkbox is ticked.
        Dim Condiciones As String = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & _
                                  "Vendedor: " & cmbVendedor.SelectedItem & vbCrLf & _
                                  "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbCrLf & _
                                  "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy") & vbCrLf & _
                                  IIf(ckCodPropio.Checked = True, "Cod Propio: " & txtCodPropio.Text, "")

        Dim strSQLCab As String
        Dim strGroupBy As String
        Dim strSqlDet As String
        Dim sqlterminal As String
        Dim sqlvendedor As String
        Dim sqltipoTkt As String
        Dim drw1 As DataRow
        Dim ticket As String

        ' Crear el string SQL de Cabeceras
        strSQLCab = " SELECT Cabticket.NTicket,Cabticket.Total as Total,Cabticket.Fecha_Hora, Cabticket.Descuento as Dto, " & _
                    " SUM(Movimientos.Saldo) AS Cob, Movimientos.Pago as Pago,Movimientos.Operacion as Operacion,(CabTicket.Cliente + ' - ' + Clientes.Nombre) as Cliente " & _
                    "FROM CabTicket INNER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Clientes ON CabTicket.Cliente=Clientes.NCliente " & _
                    "WHERE (Cabticket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "
        ' Pago and Operacion are part of the grouping, so one ticket can return several rows, each
        ' with Cob summing Saldo for that payment kind and operation. The end bound is the day
        ' after dtFinal, so times later on the last day still fall inside BETWEEN.
        strGroupBy = " GROUP BY CabTicket.NTicket, CabTicket.Total, CabTicket.Descuento, Movimientos.Pago, CabTicket.Fecha_Hora,Movimientos.Operacion,CabTicket.Cliente,Clientes.Nombre "


        ' Line total is Cantidad times PVPdescuento with nulls taken as 0; Articulos is joined
        ' only in this query.
        strSqlDet = "SELECT tickets.NTicket,tickets.Indice,tickets.Cantidad,tickets.Concepto,tickets.PVPdescuento as PVP ,Tickets.CodArticulo,Articulos.CodigoBarras as CodPropio,Tickets.CodAlmacen,Tickets.Cobrar,isnull(Tickets.Cantidad,0) * isnull(tickets.PVPdescuento,0)  as Total, CabTicket.Descuento FROM Tickets LEFT OUTER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket LEFT OUTER JOIN Articulos ON Tickets.CodArticulo=Articulos.CodArticulo " & _
                    "WHERE (Cabticket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "')"

        'Formar las subconsultas de terminal, vendedor y tipo de ticket
        If cmbTerminales.SelectedIndex <= 0 Then
            sqlterminal = ""
        Else
            ' Tomar los dos últimos dígitos de la terminal del combo
            Dim Selterm As String = Microsoft.VisualBasic.Right(cmbTerminales.SelectedItem, 2).Replace("'", "''")
            ' Only characters 4 and 5 of NTicket are compared; for example, "Terminal Local - 03"
            ' gives LIKE '___03%'.
            sqlterminal = " AND (LEFT(Cabticket.NTicket,5) LIKE '___" & Selterm & "%')"
        End If

        If cmbVendedor.SelectedIndex <= 0 Then
            sqlvendedor = ""
        Else
            Dim Selvend As String = Microsoft.VisualBasic.Right(cmbVendedor.SelectedItem, 2).Replace("'", "''")
            sqlvendedor = " AND (Cabticket.Vendedor='" & Selvend & "') "
        End If


        ' Index 1 keeps tickets starting with "T", any other non-zero index those starting with
        ' "D".
        If cmbTipoTicket.SelectedIndex = 0 Then
            sqltipoTkt = ""
        Else
            If cmbTipoTicket.SelectedIndex = 1 Then
                sqltipoTkt = " AND LEFT(CabTicket.NTicket,5) LIKE 'T%' "
            Else
                sqltipoTkt = " AND LEFT(CabTicket.NTicket,5) LIKE 'D%' "
            End If
        End If

        If ckCodPropio.Checked Then
            ' Appended to the detail query only, since the header query has no Articulos join;
            ' header totals ignore this filter.
            strFiltroCP = " AND Articulos.CodigoBarras like '" & txtCodPropio.Text.Replace("'", "''") & "%'"
        Else
            strFiltroCP = ""
        End If

        ' The merge loop below depends on rows of one ticket coming one after another; here they
        ' are ordered by Fecha_Hora.
        strSQLCab &= sqlterminal & sqlvendedor & sqltipoTkt & strGroupBy & " ORDER BY CabTicket.Fecha_Hora"
        strSqlDet &= sqlterminal & sqlvendedor & sqltipoTkt & strFiltroCP & " ORDER BY CabTicket.Fecha_Hora"


        ConsultaSQL(strSQLCab, ds)
        For Each drw1 In ds.Tables(0).Rows
            ' A row with the same NTicket as the previous one adds to the last LstTickets row.
            ' Example: card 20 then cash 5 for one ticket gives a new row with Tarjeta 20 and
            ' Efectivo 0, then Efectivo becomes 5.
            If ticket = ExtraeCampo(drw1("NTicket")) Then
                ' Pago 2 goes to Tarjeta and any other value to Efectivo. Operacion "5" negates
                ' the amount. The value is added to whatever that column already holds.
                If ExtraeCampo(drw1("Pago"), 1) = 2 Then
                    listcab.LstTickets(listcab.LstTickets.Count - 1)("Tarjeta") = listcab.LstTickets(listcab.LstTickets.Count - 1)("Tarjeta") + IIf(ExtraeCampo(drw1("Operacion")) = "5", -1, 1) * ExtraeCampo(drw1("Cob"), 0)
                Else
                    listcab.LstTickets(listcab.LstTickets.Count - 1)("Efectivo") = listcab.LstTickets(listcab.LstTickets.Count - 1)("Efectivo") + IIf(ExtraeCampo(drw1("Operacion")) = "5", -1, 1) * ExtraeCampo(drw1("Cob"), 0)
                End If
            Else
                ' In a new row Pago 2 fills Tarjeta and any other value fills Efectivo, as in the
                ' rows that follow.
                listcab.LstTickets.AddLstTicketsRow(ExtraeCampo(drw1("NTicket")), CSng(ExtraeCampo(drw1("Total"), 0)), 0, 0, "", ExtraeCampo3(drw1("Fecha_Hora")), CSng(ExtraeCampo(drw1("Dto"), 0)), IIf(ExtraeCampo(drw1("Pago"), 1) <> 2, ((IIf(ExtraeCampo(drw1("Operacion")) = "5", -1, 1)) * ExtraeCampo(drw1("Cob"), 0)), 0), IIf(ExtraeCampo(drw1("Pago"), 1) = 2, ((IIf(ExtraeCampo(drw1("Operacion")) = "5", -1, 1)) * ExtraeCampo(drw1("Cob"), 0)), 0), ExtraeCampo(drw1("Cliente")))

            End If
            ' Kept for the comparison on the next row.
            ticket = ExtraeCampo(drw1("NTicket"))
        Next

        ConsultaSQL(strSqlDet, ds)
        For Each drw1 In ds.Tables(0).Rows
            ' A ticket starting with "D" negates quantity and total, but not PVP. For example, 2
            ' units at 3.5 give -2 and -7.00. The total is rounded to 2 decimals away from zero
            ' and is 0 when Cobrar is false.
            listcab.Tickets.AddTicketsRow(ExtraeCampo(drw1("NTicket")), ExtraeCampo(drw1("Indice"), 1), _
            CDbl(IIf(Mid(CType(ExtraeCampo(drw1("NTicket")), String), 1, 1) = "D", -1, 1) * ExtraeCampo(drw1("Cantidad"), 0)), CType(ExtraeCampo(drw1("Concepto")), String), CDbl(ExtraeCampo(drw1("PVP"), 0)), _
             CType(ExtraeCampo(drw1("CodArticulo")), String), CType(ExtraeCampo(drw1("CodAlmacen")), String), _
             CBool(ExtraeCampo(drw1("Cobrar"), True)), _
             (IIf(ExtraeCampo(drw1("Cobrar"), True), (IIf(Mid(CType(ExtraeCampo(drw1("NTicket")), String), 1, 1) = "D", -1, 1) * Math.Round(CDec(ExtraeCampo(drw1("Total"), 0)), 2, MidpointRounding.AwayFromZero)), 0)), CSng(ExtraeCampo(drw1("Descuento"), 0)), CType(ExtraeCampo(drw1("CodPropio")), String))
        Next

        ' The single Condiciones row carries the filter summary to the report.
        listcab.Condiciones.AddCondicionesRow(Condiciones)

        ' Llamar al informe
        If opNormal.Checked Then
            ' Both layouts get the same dataset; opNormal picks ListadoTickets, and any other
            ' choice picks ListadoTickets2.
            Dim frminformeinf As New ListadoTickets
            frminformeinf.SetDataSource(listcab)
            Informe1.ReportSource = frminformeinf
            Informe1.Refresh()
        Else
            Dim frminformeinf As New ListadoTickets2
            frminformeinf.SetDataSource(listcab)
            Informe1.ReportSource = frminformeinf
            Informe1.Refresh()
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtCodPropio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodPropio.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub ckCodPropio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCodPropio.CheckedChanged
        ' This only shows or hides the box; the filter in btnAceptar_Click checks Checked, not
        ' visibility.
        If ckCodPropio.Checked Then
            txtCodPropio.Visible = True
        Else
            txtCodPropio.Visible = False
        End If

    End Sub

    Private Sub opDetallado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opDetallado.CheckedChanged
        ' gbArticulo is visible only while the detailed option is selected.
        If opDetallado.Checked Then
            gbArticulo.Visible = True
        Else
            gbArticulo.Visible = False
        End If
    End Sub
End Class
