' Keeps each table's open ticket in CabTicketActual and TicketsActual and moves it to and from the
' sales listview. Picking a table saves the current ticket with GuardarTicket, reads the new
' table's price list, rewrites the captions, loads that table's stored ticket with CargarTicket
' and recalculates. The methods share state only through control text at fixed positions: the
' table code is the three characters at position 15 of btnMesa, the waiter code is the two
' characters at position 18 of btnVendedor, and the ticket number is everything after the
' ten-character "VENTA Nº: " prefix of lbNTicket.
Imports System.Data.SqlClient
Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

#Region "Mesas" '////////////////////////////////////////////////// MESAS
    Private Sub btnMesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMesa.Click
        ' This value is always replaced by the dialog's CodMesa below, so an empty result from the
        ' dialog means no table was picked.
        Dim CodMesa As String = IIf(Len(btnMesa.Text) > 15, Mid(btnMesa.Text, 15, 3), "")
        ' Ticket.MesasGraficas chooses the graphical table dialog or the list dialog; both
        ' branches otherwise run the same steps.
        If Ticket.MesasGraficas = True Then
            Dim frmMesasGraf As New dlgMesasGrafico
            frmMesasGraf.Owner = Me
            'guardamos el ticket de la mesa actual antes de cambiar de mesa
            If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then GuardarTicket()

            ' The save above runs before the dialog opens, so cancelling the dialog still leaves
            ' the current table's ticket stored and the screen unchanged.
            frmMesasGraf.ShowDialog()
            CodMesa = frmMesasGraf.CodMesa

            If CodMesa <> "" Then
                Dim dstPVP As New DataSet
                ' A code starting with "G" is looked up by CodAgrupacion rather than by CodMesa;
                ' only the first matching row's PVP is used.
                If Mid(frmMesasGraf.CodMesa, 1, 1) = "G" Then
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(frmMesasGraf.CodMesa, "'", "''") & "'", dstPVP)
                Else
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(frmMesasGraf.CodMesa, "'", "''") & "'", dstPVP)
                End If

                If dstPVP.Tables(0).Rows.Count > 0 Then
                    ' ListaPrecios falls back to 0 when no row matches, and 0 is also the fallback
                    ' argument given to ExtraeCampo.
                    ListaPrecios = ExtraeCampo(dstPVP.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
                Else
                    ListaPrecios = 0
                End If

                ' "    MESA(F3): " is 14 characters long, so the code starts at position 15, and
                ' after " - " the name starts at position 21, which is where GuardarTicket reads
                ' NomMesa.
                btnMesa.Text = "    MESA(F3): " & Rellena(CodMesa, 3) & " - " & frmMesasGraf.NomMesa
                ' Cuts the sale caption back to its first 23 characters.
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)

                ' "   CAMARERO(F1): " is 17 characters long, so the waiter code starts at position
                ' 18, where GuardarTicket reads two characters.
                btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                ' A new number is set first; CargarTicket replaces it with the table's stored open
                ' ticket number if one exists.
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
            End If
        Else
            ' Same sequence as the graphical branch, using dlgMesas.
            Dim frmMesas As New dlgMesas
            frmMesas.Owner = Me
            'guardamos el ticket de la mesa actual antes de cambiar de mesa
            If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then GuardarTicket()

            frmMesas.ShowDialog()
            CodMesa = frmMesas.CodMesa

            If CodMesa <> "" Then
                Dim dstPVP As New DataSet
                ' As above, a leading "G" switches the lookup to CodAgrupacion.
                If Mid(frmMesas.CodMesa, 1, 1) = "G" Then
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(frmMesas.CodMesa, "'", "''") & "'", dstPVP)
                Else
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(frmMesas.CodMesa, "'", "''") & "'", dstPVP)
                End If

                If dstPVP.Tables(0).Rows.Count > 0 Then
                    ListaPrecios = ExtraeCampo(dstPVP.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
                Else
                    ListaPrecios = 0
                End If

                btnMesa.Text = "    MESA(F3): " & Rellena(CodMesa, 3) & " - " & frmMesas.NomMesa
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)

                btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
            End If
        End If
    End Sub
#End Region

#Region "Tickets" '//////////////////////////////////////////////// TICKETS
    ''' <summary>
    ''' Works only when both captions are longer than their prefixes, which means a table and a
    ''' waiter are set; otherwise the list stays empty and only Calcular runs.
    ''' </summary>
    Private Sub CargarTicket()    'Carga el ticket activo en el listview de ventas
        Dim drwTickets As DataRow
        Dim dstTickets As New DataSet
        lstTicket.Items.Clear()

        If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
            ' Finds this table's open header whose ticket number starts with CajaActual, so each
            ' till sees only its own open ticket for the table.
            ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CabTicketActual.CodMesa='" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "' AND SUBSTRING(CabTicketActual.Nticket,1,1)='" & Replace(CajaActual, "'", "''") & "'", dstTickets)
            If dstTickets.Tables(0).Rows.Count > 0 Then
                ' Only the first header is used; SacarTicket is passed as ExtraeCampo's fallback,
                ' so an empty NTicket gets a new number.
                For Each drwTickets In dstTickets.Tables(0).Rows
                    lbNTicket.Text = "VENTA Nº: " + ExtraeCampo(drwTickets.Item("NTicket"), SacarTicket, "dd/MM/yy")
                    Exit For
                Next
            End If
            ' Reads the lines of whatever number the label now holds, either the stored ticket or
            ' the new one set by the caller.
            ConsultaSQL("SELECT TicketsActual.Cantidad,TicketsActual.Concepto,TicketsActual.PVP,TicketsActual.CodArticulo,TicketsActual.CodAlmacen,TicketsActual.GrupoTallas,TicketsActual.Talla,TicketsActual.CodEnvase,TicketsActual.EnCocina,TicketsActual.Cobrar FROM TicketsActual WHERE TicketsActual.NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", dstTickets)

            If dstTickets.Tables(0).Rows.Count > 0 Then
                ' i tracks the index of the item just added, which matches the row count because
                ' the list was cleared at the start.
                Dim i As Int32
                For Each drwTickets In dstTickets.Tables(0).Rows
                    ' Columns: 0 quantity, 1 concept, 2 price, 3 amount, 4 article, 5 warehouse, 6
                    ' size group, 7 size, 8 container code, 9 kitchen flag; GuardarTicket reads
                    ' back these indexes except 3.
                    lstTicket.Items.Add(CStr(ExtraeCampo(drwTickets.Item("Cantidad"), 0, "dd/MM/yy")))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("Concepto"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(drwTickets.Item("PVP"), 0, "dd/MM/yy"), DecimVenta))
                    ' The amount is computed here rather than stored; for example, Cantidad 3 and
                    ' PVP 1.5 show 4.5, formatted with DecimVenta.
                    lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(drwTickets.Item("PVP"), 0, "dd/MM/yy") * ExtraeCampo(drwTickets.Item("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("CodArticulo"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("CodAlmacen"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("GrupoTallas"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("Talla"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("CodEnvase"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(IIf(ExtraeCampo(drwTickets.Item("EnCocina"), False, "dd/MM/yy"), "Si", "No"))
                    ' Lines already sent to the kitchen get the FromArgb(-96) colour, and all
                    ' others are white.
                    lstTicket.Items(i).BackColor = IIf(lstTicket.Items(i).SubItems.Item(9).Text = "Si", System.Drawing.Color.FromArgb(-96), System.Drawing.Color.White)

                    'Las lineas que no se cobran se marcan en rosa
                    lstTicket.Items(i).BackColor = System.Drawing.Color.FromArgb(IIf(Not ExtraeCampo(drwTickets.Item("Cobrar"), True, "dd/MM/yy"), -16192, lstTicket.Items(i).BackColor.ToArgb))
                    i = i + 1
                Next
            End If
        End If
        Calcular()
    End Sub

    ''' <summary>
    ''' Replaces the stored lines and header for the label's ticket with the listview contents in
    ''' one transaction, then sets the label to the number actually written.
    ''' </summary>
    Private Sub GuardarTicket()
        Dim ds As New DataSet
        Dim cm As SqlCommand = Conexion.CreateCommand
        Dim i As Integer, CodTicket As String = ""


        ' If the label's number already belongs to a closed ticket, a parked one or another
        ' table's open ticket, a fresh number from SacarTicket is used for the inserts. The
        ' deletes below still use the label's number, but only for this table's ticket.
        ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' UNION (SELECT NTicket FROM CabTicketActual WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' AND CodMesa<>'" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "')", ds)

        ' A collision with another table's ticket, a closed ticket or a parked ticket forces a new
        ' number.
        If ds.Tables(0).Rows.Count > 0 Then
            CodTicket = "VENTA Nº: " + SacarTicket()
        Else
            CodTicket = lbNTicket.Text
        End If

        ' The connection is opened here and closed in Finally, so it must be closed on entry;
        ' calling Open on a SqlConnection that is already open throws.
        Conexion.Open()
        'Creamos una transacción
        Dim tx As SqlClient.SqlTransaction
        ' The transaction name is given again to Rollback below.
        tx = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")

        cm.Connection = Conexion
        cm.Transaction = tx

        Try
            Dim sql As String
            'Eliminamos las líneas y la cabecera del Ticket Actual
            sql = "Delete FROM TicketsActual WHERE NTicket=@NTicket AND NTicket NOT IN (SELECT NTicket FROM CabTicketActual WHERE CodMesa<>@CodMesa)"
            cm.CommandText = sql
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cm.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cm.ExecuteNonQuery()
            ' Parameters are not cleared here, so this delete reuses @NTicket and @CodMesa from the
            ' delete above.
            sql = "Delete FROM CabTicketActual WHERE NTicket=@NTicket AND CodMesa=@CodMesa"
            cm.CommandText = sql
            cm.ExecuteNonQuery()


            ' With an empty list only the deletes run, so the table's stored ticket disappears.
            If lstTicket.Items.Count > 0 Then
                ' The header is written with zero totals and fixed '0' payment fields, because it
                ' holds an open ticket and not a paid one.
                sql = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) VALUES(@NTicket,@Total,@Cambio,@Entrega,'0','0',@Fecha_Hora,'','0',@Vendedor,@CodMesa,@NomMesa)"
                cm.CommandText = sql
                cm.Parameters.Clear()
                ' CodTicket may differ from the label used in the deletes, when the collision
                ' check chose a new number.
                cm.Parameters.AddWithValue("@NTicket", Mid(CodTicket, 11))
                cm.Parameters.AddWithValue("@Total", Str(Val2("0")))
                cm.Parameters.AddWithValue("@Cambio", Str(Val2("0")))
                cm.Parameters.AddWithValue("@Entrega", Str(Val2("0")))
                cm.Parameters.AddWithValue("@Fecha_Hora", Format(Now, "dd/MM/yy HH:mm"))
                ' The two characters at position 18 are the waiter code.
                cm.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                cm.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                ' Everything from position 21 is the table name.
                cm.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                cm.ExecuteNonQuery()
                ' Rows are inserted in listview order, so Indice preserves the display order.
                For i = 0 To lstTicket.Items.Count - 1
                    sql = "INSERT INTO TicketsActual(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,EnCocina,Cobrar) VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase,@EnCocina,@Cobrar)"

                    cm.CommandText = sql
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@NTicket", Mid(CodTicket, 11))
                    ' The row position i is passed through RellenaCar with width 2 and the "0"
                    ' character.
                    cm.Parameters.AddWithValue("@Indice", RellenaCar(i, 2, "0"))
                    ' Text that is not numeric is stored as 0. Str always uses a period for
                    ' decimals and adds a leading space to non-negative numbers, so "2,5" under a
                    ' comma-decimal culture becomes " 2.5".
                    cm.Parameters.AddWithValue("@Cantidad", Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).Text), lstTicket.Items(i).Text, "0"))))
                    cm.Parameters.AddWithValue("@Concepto", lstTicket.Items(i).SubItems.Item(1).Text)
                    cm.Parameters.AddWithValue("@PVP", Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).SubItems.Item(2).Text), lstTicket.Items(i).SubItems.Item(2).Text, "0"))))
                    cm.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(i).SubItems.Item(4).Text)
                    cm.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(i).SubItems.Item(5).Text)
                    cm.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(i).SubItems.Item(6).Text)
                    cm.Parameters.AddWithValue("@Talla", lstTicket.Items(i).SubItems.Item(7).Text)
                    cm.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(i).SubItems.Item(8).Text)
                    ' Column 9 holds "Si" or "No" as written by CargarTicket, and it maps to "1"
                    ' or "0".
                    cm.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(i).SubItems.Item(9).Text = "Si", "1", "0"))
                    ' A line whose colour matches the pink colour set in CargarTicket is saved
                    ' with Cobrar "0"; any other colour, including the kitchen colour, gives "1".
                    cm.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1"))
                    cm.ExecuteNonQuery()
                Next
            End If

            'confirmamos la transacción
            tx.Commit()
            ' The label changes only after a successful commit, so a failed save keeps the old
            ' number.
            lbNTicket.Text = CodTicket
        Catch ex As Exception
            Try
                ' If the rollback itself fails, a message is shown only while the transaction
                ' still has a connection.
                tx.Rollback("Transaccion")
            Catch myex As SqlException
                If tx.Connection Is Nothing Then
                Else
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " + myex.Message, MsgBoxStyle.Critical)
                End If
            End Try
            ' This message is shown for every failure in the Try, whether or not the rollback
            ' worked.
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " + ex.Message + ControlChars.CrLf + "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try
        ' Runs after both success and failure.
        Calcular()
    End Sub
#End Region

#Region "Botones" '//////////////////////////////////////////////// BOTONES
    ''' <summary>
    ''' Each of the 28 article buttons passes its own sender to ClickProducto, which is where the
    ''' button is told apart.
    ''' </summary>
    Private Sub btnArt01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt01.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt02.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt03.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt04.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt05.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt06.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt07.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt08.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt09.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt10.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt11.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt12.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt13.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt14.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt15.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt16.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt17.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt18.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt19.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt20.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt21.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt22.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt23.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt24.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt25.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt26.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt27.Click
        ClickProducto(sender)
    End Sub
    Private Sub btnArt28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt28.Click
        ' The last handler follows the same pattern; a new article button needs a handler like
        ' these to call ClickProducto.
        ClickProducto(sender)
    End Sub
#End Region

End Class
