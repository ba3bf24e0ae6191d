' Rebuilds whichever of the form's three list views matches the selected tab: tickets in a date
' range, cash closings with a computed balance, or cash entries and exits. Each branch suspends
' drawing, detaches the list's sorter, clears the list, runs one SQL query built from that tab's
' date pickers, combos and Filtro* strings, adds one row per record, then reattaches its sorter.
' The ticket branch also keeps the selected ticket across the reload. The closing branch runs
' extra queries per closing to total the movements since the previous closing.
Imports Controld.clsFunciones
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

    Public Sub GeneraTabla()
        Dim Sql As String
        ' Shared by all three branches; only one branch runs per call, so it holds a single query
        ' result.
        Dim Ds As New DataSet

        ' While Evento is False the method returns without touching any list.
        If Not Evento Then Exit Sub

        If TabControl1.SelectedIndex = 0 Then
            Dim i As Integer
            Dim Ticket As String


            ' The ticket number from column 1 is remembered so the same ticket can be reselected
            ' after the list is rebuilt; an empty string means nothing to restore.
            If Tabla.SelectedItems.Count > 0 Then
                Ticket = Tabla.SelectedItems(0).SubItems(1).Text
            Else
                Ticket = ""
            End If


            Tabla.BeginUpdate()
            ' With a sorter attached, Items.Add would insert in sorted position and Items(i) would
            ' no longer be the item just added, so the sorter stays off until filling ends.
            Tabla.ListViewItemSorter = Nothing

            ' Both queries are identical except that the extra Filtro clause is appended only when
            ' OpcionFiltrar is checked.
            If OpcionFiltrar.Checked Then
                ' The upper bound is the day after dpHasta, so tickets timed during the Hasta day
                ' still fall inside BETWEEN; choosing the 5th as Hasta yields an upper bound of
                ' the 6th.
                Sql = "SELECT CabTicket.Contabilizado,CabTicket.NTicket,CabTicket.Vendedor as Vendedor, Usuarios.Nombre as NomVendedor,CabTicket.Cliente as CodCliente, Clientes.Nombre as NomCliente,CabTicket.Fecha_Hora,CabTicket.Total,CabTicket.Descuento,CabTicket.Cobrado,CabTicket.Pendiente,CabTicket.TotalSinDescuento,cabticket.cobrado FROM CabTicket LEFT OUTER JOIN Clientes ON Clientes.NCliente=CabTicket.Cliente LEFT OUTER JOIN Usuarios ON Usuarios.Codigo=CabTicket.Vendedor WHERE (Fecha_Hora BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') " & FiltroTerminal & FiltroVendedor & FiltroSerie & Filtro
                ConsultaSQL(Sql, Ds)
            Else
                Sql = "SELECT CabTicket.Contabilizado,CabTicket.NTicket,CabTicket.Vendedor as Vendedor, Usuarios.Nombre as NomVendedor,CabTicket.Cliente as CodCliente, Clientes.Nombre as NomCliente,CabTicket.Fecha_Hora,CabTicket.Total,CabTicket.Descuento,CabTicket.Cobrado,CabTicket.Pendiente,CabTicket.TotalSinDescuento,cabticket.cobrado FROM CabTicket LEFT OUTER JOIN Clientes ON Clientes.NCliente=CabTicket.Cliente LEFT OUTER JOIN Usuarios ON Usuarios.Codigo=CabTicket.Vendedor WHERE (Fecha_Hora BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') " & FiltroTerminal & FiltroVendedor & FiltroSerie
                ConsultaSQL(Sql, Ds)
            End If


            i = 0
            Tabla.Items.Clear()

            For Each rRow As DataRow In Ds.Tables(0).Rows
                ' Column 0 shows "Si" or "No" from Contabilizado, with a null value read as False.
                Tabla.Items.Add(IIf(CBool(ExtraeCampo(rRow.Item(0), False, "dd/MM/yy")), "Si", "No"))

                Tabla.Items(i).SubItems.Add(ExtraeCampo(rRow.Item(1), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(rRow.Item(2), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(rRow.Item(3), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(rRow.Item(4), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(rRow.Item(5), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo2(rRow.Item(6), ""))

                ' The money columns are added in the order Descuento, TotalSinDescuento, Total,
                ' Cobrado, Pendiente (fields 8, 11, 7, 9, 10), not in SELECT order; each goes
                ' through TextoNumerico with "0" as fallback and is shown with two decimals.
                Tabla.Items(i).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(rRow.Item(8), "", "dd/MM/yy"), "0", -1)), "0.00"))
                Tabla.Items(i).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(rRow.Item(11), "", "dd/MM/yy"), "0", -1)), "0.00"))
                Tabla.Items(i).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(rRow.Item(7), "", "dd/MM/yy"), "0", -1)), "0.00"))
                Tabla.Items(i).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(rRow.Item(9), "", "dd/MM/yy"), "0", -1)), "0.00"))
                Tabla.Items(i).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(rRow.Item(10), "", "dd/MM/yy"), "0", -1)), "0.00"))
                ' The row icon follows Contabilizado: image 22 when posted, 21 otherwise.
                If ExtraeCampo(rRow.Item(0), False, "dd/MM/yy") Then
                    Tabla.Items(i).ImageIndex = 22
                Else
                    Tabla.Items(i).ImageIndex = 21
                End If
                ' Field 12 is the second cobrado column of the SELECT; the row background depends
                ' on whether the ticket is collected, not on whether it is posted.
                If ExtraeCampo(rRow.Item(12), False, "dd/MM/yy") Then
                    Tabla.Items(i).BackColor = Color.FromArgb(&HFFB0FFB0)
                Else
                    Tabla.Items(i).BackColor = Color.FromArgb(&HFFFFB0B0)
                End If
                i = i + 1
            Next

            Bloquear()

            ' Only the first row whose ticket number matches is selected, focused and scrolled
            ' into view; if the ticket is no longer in the range nothing is selected.
            If Ticket <> "" Then
                For i = 0 To Tabla.Items.Count - 1
                    If Tabla.Items(i).SubItems(1).Text = Ticket Then
                        Tabla.Items(i).Selected = True
                        Tabla.Items(i).Focused = True
                        Tabla.Items(i).EnsureVisible()
                        Exit For
                    End If
                Next
            End If

            ' The sorter is reattached only after filling and reselecting, so the list is
            ' re-sorted once.
            Tabla.ListViewItemSorter = OrdenarTickets
            Tabla.EndUpdate()

            Calcular()
            SetFocus2(Tabla)
        ElseIf TabControl1.SelectedIndex = 1 Then
            Dim Movimientos As New DataSet
            Dim PrimeraFila As Integer
            Dim i As Integer
            Dim Caja1 As Double
            Dim Caja2 As Double
            Dim Resultado As Double

            lstCierres.BeginUpdate()
            lstCierres.ListViewItemSorter = Nothing

            lstCierres.Items.Clear()

            ' Closings are Operacion '3' rows for the chosen series and drawer, with null Caja and
            ' CodCajon counted as 'T' and '01'. ORDER BY Fila matters because each closing's
            ' window starts at the previous row's Fila.
            Sql = "SELECT isnull(Movimientos.Contabilizado,0) as Contabilizado, Movimientos.Fila as Fila, Movimientos.Fecha as Fecha,Movimientos.CodTerminal AS Terminal,isnull(Movimientos.CodCajon,'01') AS CodCajon,ISNULL(Movimientos.Caja,'T') as Caja,Usuarios.Nombre + ' - ' + Movimientos.CodVendedor as NomVendedor, Movimientos.Ticket as NumCierre FROM Movimientos LEFT OUTER JOIN Usuarios ON Movimientos.CodVendedor = Usuarios.Codigo WHERE Movimientos.Operacion='3' AND ISNULL(Movimientos.Caja,'T')='" & Replace(cmbSeriesCierres.Text, "'", "''") & "' AND isnull(CodCajon,'01')='" & Replace(cmbCajon.Text, "'", "''") & "' AND (Movimientos.Fecha BETWEEN '" & Format(dpDesdeCierres.Value, "dd/MM/yy") & "' AND '" & Format(dpHastaCierres.Value.AddDays(1), "dd/MM/yy") & "') " & FiltroTerminal2 & " ORDER BY Movimientos.Fila"
            ConsultaSQL(Sql, Ds)

            i = 0

            For Each rRow As DataRow In Ds.Tables(0).Rows
                ' For the first closing only, the nearest earlier closing with the same filters is
                ' looked up; if none exists PrimeraFila stays 0 and the window starts from the
                ' first movement.
                If i <= 0 Then
                    ConsultaSQL("SELECT top 1  Fila FROM Movimientos WHERE Operacion='3' " & FiltroTerminal2 & " AND isnull(Caja,'T')='" & Replace(cmbSeriesCierres.Text, "'", "''") & "' AND isnull(CodCajon,'01')='" & Replace(cmbCajon.Text, "'", "''") & "' AND Fila < " & ExtraeCampo(rRow("Fila"), 0, "dd/MM/yy") & " ORDER BY Fila DESC", Movimientos)
                    PrimeraFila = 0
                    For Each rFila As DataRow In Movimientos.Tables(0).Rows
                        PrimeraFila = rFila("Fila")
                    Next
                End If
                ' Caja1 sums Saldo of Operacion '4' rows strictly between PrimeraFila and this
                ' closing's Fila; Caja2 does the same for Operacion '5'. With closings at Fila 100
                ' and 150 and an earlier one at 40, the first window is 41..99 and the second is
                ' 101..149.
                ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & PrimeraFila & "' AND Fila<'" & ExtraeCampo(rRow("Fila"), 0, "dd/MM/yy") & "' AND operacion='4' " & FiltroTerminal2 & " AND isnull(Caja,'T')='" & Replace(cmbSeriesCierres.Text, "'", "''") & "' AND isnull(CodCajon,'01')='" & Replace(cmbCajon.Text, "'", "''") & "'", Movimientos)
                Caja1 = 0
                For Each rFila As DataRow In Movimientos.Tables(0).Rows
                    ' A null SUM, when no movements fall in the window, becomes 0 through the
                    ' default passed to ExtraeCampo.
                    Caja1 = Math.Round(ExtraeCampo(rFila(0), 0, "dd/MM/yy"), 2)
                Next

                Movimientos.Clear()
                ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & PrimeraFila & "' AND Fila<'" & ExtraeCampo(rRow("Fila"), 0, "dd/MM/yy") & "' AND operacion='5' " & FiltroTerminal2 & " AND isnull(Caja,'T')='" & Replace(cmbSeriesCierres.Text, "'", "''") & "' AND isnull(CodCajon,'01')='" & Replace(cmbCajon.Text, "'", "''") & "'", Movimientos)
                Caja2 = 0
                For Each rFila As DataRow In Movimientos.Tables(0).Rows
                    Caja2 = Math.Round(ExtraeCampo(rFila(0), 0, "dd/MM/yy"), 2)
                Next

                ' The shown balance is Caja1 minus Caja2, so 250.00 of type '4' and 40.00 of type
                ' '5' give 210.00.
                Resultado = Caja1 - Caja2
                lstCierres.Items.Add(IIf(CBool(ExtraeCampo(rRow("Contabilizado"), False, "dd/MM/yy")), "Si", "No"))

                lstCierres.Items(i).SubItems.Add(ExtraeCampo(rRow("Fila"), "", "dd/MM/yy"))
                lstCierres.Items(i).SubItems.Add(ExtraeCampo2(rRow("Fecha"), ""))
                lstCierres.Items(i).SubItems.Add(ExtraeCampo(rRow("Terminal"), "", "dd/MM/yy"))
                lstCierres.Items(i).SubItems.Add(ExtraeCampo(rRow("CodCajon"), "", "dd/MM/yy"))
                lstCierres.Items(i).SubItems.Add(ExtraeCampo(rRow("Caja"), "", "dd/MM/yy"))
                lstCierres.Items(i).SubItems.Add(ExtraeCampo(rRow("NomVendedor"), "", "dd/MM/yy"))
                lstCierres.Items(i).SubItems.Add(ExtraeCampo(rRow("NumCierre"), "", "dd/MM/yy"))
                lstCierres.Items(i).SubItems.Add(Format(Resultado, "0.00"))

                ' Here both icon and background follow Contabilizado, with the two colours
                ' assigned the opposite way round from the ticket tab's collected/uncollected
                ' rows.
                If CBool(ExtraeCampo(rRow(0), False, "dd/MM/yy")) Then
                    lstCierres.Items(i).ImageIndex = 22
                    lstCierres.Items(i).BackColor = Color.FromArgb(&HFFFFB0B0)
                Else
                    lstCierres.Items(i).ImageIndex = 21
                    lstCierres.Items(i).BackColor = Color.FromArgb(&HFFB0FFB0)
                End If
                i = i + 1
                ' The next closing's window starts at this closing's Fila, which is why the
                ' first-row lookup runs only once.
                PrimeraFila = CInt(ExtraeCampo(rRow("Fila"), 0, "dd/MM/yy"))
            Next

            lstCierres.ListViewItemSorter = OrdenarCierres
            lstCierres.EndUpdate()
        Else
            Dim i As Integer

            lstEntSal.BeginUpdate()
            lstEntSal.ListViewItemSorter = Nothing

            lstEntSal.Items.Clear()

            ' Entries and exits are Operacion '1' and '2' rows whose Concepto contains
            ' txtConcepto, with single quotes doubled; an empty box matches every concept. Unlike
            ' the closings query, this one does not filter by drawer.
            Sql = "SELECT Movimientos.Fila as Fila,Movimientos.Operacion as Tipo, Movimientos.Concepto as Concepto, Movimientos.Fecha as Fecha,Movimientos.CodTerminal AS Terminal,ISNULL(Movimientos.CodCajon,'01') as CodCajon,ISNULL(Movimientos.Caja,'T') as Caja,Usuarios.Nombre + ' - ' + Movimientos.CodVendedor as NomVendedor,  Movimientos.Saldo as Total FROM Movimientos LEFT OUTER JOIN Usuarios ON Movimientos.CodVendedor = Usuarios.Codigo WHERE (Movimientos.Operacion BETWEEN '1' AND '2') and Movimientos.Concepto like '%" & Replace(txtConcepto.Text, "'", "''") & "%' AND ISNULL(Movimientos.Caja,'T')='" & Replace(cmbSerieEntSal.Text, "'", "''") & "' AND (Movimientos.Fecha BETWEEN '" & Format(dpDesdeEntSal.Value, "dd/MM/yy") & "' AND '" & Format(dpHastaEntSal.Value.AddDays(1), "dd/MM/yy") & "') " & FiltroTerminal3 & FiltroVendedor3 & " ORDER BY Movimientos.Fila"
            ConsultaSQL(Sql, Ds)

            i = 0

            For Each rRow As DataRow In Ds.Tables(0).Rows
                ' Column 0 is a running row number starting at 1, not a database field.
                lstEntSal.Items.Add(CStr(i + 1))

                lstEntSal.Items(i).SubItems.Add(ExtraeCampo(rRow("Fila"), "", "dd/MM/yy"))

                ' A null Tipo defaults to 1 and shows as "Salida"; any other value shows as
                ' "Entrada".
                lstEntSal.Items(i).SubItems.Add(IIf(ExtraeCampo(rRow("Tipo"), 1, "dd/MM/yy") = 1, "Salida", "Entrada"))
                lstEntSal.Items(i).SubItems.Add(ExtraeCampo(rRow("Concepto"), "", "dd/MM/yy"))

                lstEntSal.Items(i).SubItems.Add(ExtraeCampo2(rRow("Fecha"), ""))
                lstEntSal.Items(i).SubItems.Add(ExtraeCampo(rRow("Terminal"), "", "dd/MM/yy"))
                lstEntSal.Items(i).SubItems.Add(ExtraeCampo(rRow("CodCajon"), "", "dd/MM/yy"))
                lstEntSal.Items(i).SubItems.Add(ExtraeCampo(rRow("Caja"), "", "dd/MM/yy"))
                lstEntSal.Items(i).SubItems.Add(ExtraeCampo(rRow("NomVendedor"), "", "dd/MM/yy"))

                ' Only this tab formats amounts with thousands grouping; the other two use plain
                ' "0.00".
                lstEntSal.Items(i).SubItems.Add(Format(ExtraeCampo(rRow("Total"), 0, "dd/MM/yy"), "##,###,##0.00"))

                i = i + 1
            Next

            lstEntSal.ListViewItemSorter = OrdenarMovimientos
            lstEntSal.EndUpdate()
        End If

    End Sub

End Class
