''' <summary>
''' Shows the cash-drawer movements of one terminal since its most recent closing (Operacion '3')
''' and lets the user print them as a report. The public fields must be set by the caller before the
''' form loads, because loading and every checkbox change rebuild the list from the Movimientos
''' table through GeneraTabla. GeneraTabla also computes the signed total in lbTotal. Imprimir then
''' copies the visible list rows, the active filters and that total into a Dataset1 and hands it to
''' the lstDetalleCierre report inside a modal dlgImprimir.
''' </summary>
Public Class dlgDetalleCierre


    ''' <summary>
    ''' Extra SQL text appended right after the terminal condition in both queries, so it must be
    ''' empty or begin with a connector such as AND.
    ''' </summary>
    Public CierreIndicado As String = ""
    ''' <summary>
    ''' Fila of the closing movement being reviewed; when empty, Imprimir treats the report as the
    ''' current session and stamps it with the present time and CodVendedor.
    ''' </summary>
    Public MovimientoCierre As String = ""
    Public Terminal As String
    Public CodVendedor As String

    Private Sub dlgDetalleCierre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()

    End Sub

    ''' <summary>
    ''' Builds the operation filter, finds the last closing Fila, then lists every later movement
    ''' ordered by date while accumulating the total.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim DT As New DataSet
        Dim UltimoCierre As Integer
        Dim Condiciones As String = ""
        Dim itmVenta As DataRow
        Dim Total As Double = 0

        ' The leading '' keeps the IN list valid when no box is checked; then only rows with an
        ' empty Operacion match. With Salidas and Tickets checked this yields " Operacion IN
        ' ('','1','4')".
        Condiciones += " Operacion IN (''"
        If ckSalidas.Checked Then
            Condiciones += ",'1'"
        End If
        If ckEntradas.Checked Then
            Condiciones += ",'2'"
        End If
        If ckTickets.Checked Then
            Condiciones += ",'4'"
        End If
        If ckDevoluciones.Checked Then
            Condiciones += ",'5'"
        End If
        If ckAbrirCajon.Checked Then
            Condiciones += ",'6'"
        End If
        Condiciones += ")"

        ConsultaSQL("SELECT top 1  Fila FROM Movimientos WHERE Operacion='3' and CodTerminal='" & Replace(Terminal, "'", "''") & "' " & CierreIndicado & " ORDER BY Fila DESC", DT, 20)
        ' Stays 0 when the terminal has no closing yet, so every movement of the terminal is
        ' listed.
        UltimoCierre = 0
        For Each itmVenta In DT.Tables(0).Rows
            UltimoCierre = itmVenta("Fila")
        Next
        ' The CASE turns codes into Spanish labels, and the Total branches below compare against
        ' those exact labels, so both must change together.
        ConsultaSQL("SELECT Fila,CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Ticket' WHEN '5' THEN 'Devolución' WHEN '6' THEN 'Abrir Cajon' END as Operacion, Ticket,Concepto,Fecha,CodVendedor,Saldo FROM Movimientos WHERE " & Condiciones & " AND Fila>'" & UltimoCierre & "' AND CodTerminal='" & Replace(Terminal, "'", "''") & "' " & CierreIndicado & " ORDER BY Fecha", DT, 20)
        Tabla.Items.Clear()
        If DT.Tables(0).Rows.Count > 0 Then
            For Each itmVenta In DT.Tables(0).Rows
                ' Subitems are added in the column order that Imprimir reads back through the c*
                ' column indexes.
                Dim itmVentaLista As ListViewItem = Tabla.Items.Add(CStr(ExtraeCampo(itmVenta("Fila"), "", "dd/MM/yy")))
                itmVentaLista.SubItems.Add(CStr(ExtraeCampo(itmVenta("Ticket"), "", "dd/MM/yy")))
                itmVentaLista.SubItems.Add(CStr(ExtraeCampo(itmVenta("Fecha"), "", "dd/MM/yyyy HH:mm:ss")))
                itmVentaLista.SubItems.Add(CStr(ExtraeCampo(itmVenta("Operacion"), "", "dd/MM/yy")))
                itmVentaLista.SubItems.Add(CStr(ExtraeCampo(itmVenta("Concepto"), "", "dd/MM/yy")))
                itmVentaLista.SubItems.Add(CStr(ExtraeCampo(itmVenta("CodVendedor"), "", "dd/MM/yy")))
                itmVentaLista.SubItems.Add(CDbl(ExtraeCampo(itmVenta("Saldo"), 0, "dd/MM/yy")).ToString("0.00"))
                ' Without this the ForeColor set on the amount subitem would be ignored in favour
                ' of the item style.
                itmVentaLista.UseItemStyleForSubItems = False
                ' Entrada and Ticket add to the total, Abrir Cajon is shown grey and not counted,
                ' and anything else is subtracted. For example, Entrada 50, Ticket 20 and Salida
                ' 15 give 55.00.
                If ExtraeCampo(itmVenta("Operacion"), "", "dd/MM/yy") = "Entrada" Or ExtraeCampo(itmVenta("Operacion"), "", "dd/MM/yy") = "Ticket" Then
                    Total = Total + CDbl(ExtraeCampo(itmVenta("Saldo"), 0, "dd/MM/yy"))
                    itmVentaLista.SubItems(Me.cImporte.Index).ForeColor = Color.Black
                ElseIf ExtraeCampo(itmVenta("Operacion"), "", "dd/MM/yy") = "Abrir Cajon" Then
                    itmVentaLista.SubItems(Me.cImporte.Index).ForeColor = Color.Gray
                Else
                    Total = Total - CDbl(ExtraeCampo(itmVenta("Saldo"), 0, "dd/MM/yy"))
                    itmVentaLista.SubItems(Me.cImporte.Index).ForeColor = Color.Red
                End If
                itmVentaLista = Nothing
            Next
        End If
        lbTotal.Text = Total.ToString("0.00")


    End Sub

    Private Sub ckSalidas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSalidas.CheckedChanged
        GeneraTabla()
    End Sub

    Private Sub ckEntradas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckEntradas.CheckedChanged
        GeneraTabla()
    End Sub

    Private Sub ckAbrirCajon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAbrirCajon.CheckedChanged
        GeneraTabla()
    End Sub

    Private Sub ckDevoluciones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDevoluciones.CheckedChanged
        GeneraTabla()
    End Sub

    Private Sub ckTickets_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTickets.CheckedChanged
        GeneraTabla()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Imprimir()
    End Sub

    Private Sub Imprimir()
        Dim F As dlgImprimir
        Dim R As lstDetalleCierre
        Dim DSS As New Dataset1
        Dim Fecha As String = ""
        Dim Item As ListViewItem
        Dim Vendedor As String = ""
        Dim Filtros As String

        Filtros = "Operaciones Mostradas: "
        ' With no closing given, the report describes the open session as of now.
        If MovimientoCierre = "" Then
            Fecha = Now.ToString("dd/MM/yyyy HH:mm")
            Vendedor = Me.CodVendedor
        Else
            Dim DT As New DataSet
            ConsultaSQL("SELECT Fecha,CodVendedor FROM Movimientos WHERE 1=1 AND Fila='" & Replace(MovimientoCierre, "'", "''") & "'", DT, 20)
            If DT.Tables(0).Rows.Count > 0 Then
                Fecha = ExtraeCampo(DT.Tables(0).Rows(0)("Fecha"), "", "dd/MM/yyyy HH:mm")
                Vendedor = ExtraeCampo(DT.Tables(0).Rows(0)("CodVendedor"), "", "dd/MM/yy")
            End If
        End If


        If ckSalidas.Checked Then
            Filtros += "Salidas, "
        End If
        If ckEntradas.Checked Then
            Filtros += "Entradas, "
        End If
        If ckTickets.Checked Then
            Filtros += "Tickets, "
        End If
        If ckDevoluciones.Checked Then
            Filtros += "Devoluciones, "
        End If
        If ckAbrirCajon.Checked Then
            ' Only this last label lacks a trailing comma, so other combinations end with ", ".
            Filtros += "Abrir Cajón"
        End If
        DSS.Condiciones.AddCondicionesRow(Filtros)
        DSS.InfoCierre.AddInfoCierreRow(MovimientoCierre, Fecha, Terminal, Vendedor, lbTotal.Text)
        ' The report is fed from the list as displayed, so it reflects the current checkbox
        ' filters and the already-formatted text.
        For Each Item In Me.Tabla.Items
            DSS.DetalleCierre.AddDetalleCierreRow(Item.SubItems(Me.cNMovimiento.Index).Text, Item.SubItems(Me.cNTicket.Index).Text, Item.SubItems(Me.cFecha.Index).Text, Item.SubItems(Me.cOperacion.Index).Text, Item.SubItems(Me.cConcepto.Index).Text, Item.SubItems(Me.cVendedor.Index).Text, Item.SubItems(Me.cImporte.Index).Text)
        Next

        F = New dlgImprimir
        R = New lstDetalleCierre
        F.Owner = Me
        R.SetDataSource(DSS)
        R.Refresh()
        F.Impresora.ReportSource = R
        F.ShowDialog()
    End Sub


End Class
