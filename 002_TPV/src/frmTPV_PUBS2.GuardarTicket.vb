' Keeps a restaurant table's open sale in step between the on-screen ticket list and the working
' tables CabTicketActual (header) and TicketsActual (lines). CargarTicket reads the ticket open
' for the selected table and till and fills lstTicket. GuardarTicket writes lstTicket back in one
' transaction, after deleting the earlier copy. Both read the ticket number from lbNTicket after
' its fixed "VENTA Nº: " prefix, and the table and seller codes from fixed positions in the button
' captions. Both end by calling Calcular. The product and family button handlers only forward the
' pressed button to shared routines.
Option Strict Off
Option Explicit On
Imports System.data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lstTicket from the database for the table shown on btnMesa. The column order built
    ''' here (quantity, concept, price, line total, article, warehouse, size group, size, container,
    ''' kitchen flag) is the order GuardarTicket reads back by SubItems index.
    ''' </summary>
    Private Sub CargarTicket()
        Dim DsTickets As New DataSet
        Dim Registro As DataRow
        lstTicket.Items.Clear()
        ' The length checks make sure both captions are long enough to hold the codes cut out by
        ' Mid. With no table or seller selected, the list is left empty and only Calcular runs.
        If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
            ' Takes the table code from caption positions 15 to 17. It keeps only tickets whose
            ' number starts with the current till's character, so each till sees its own open
            ' ticket for a table.
            ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CabTicketActual.CodMesa='" & Mid(btnMesa.Text, 15, 3) & "' AND SUBSTRING(CabTicketActual.Nticket,1,1)='" & CajaActual & "'", DsTickets)
            If DsTickets.Tables(0).Rows.Count > 0 Then
                For Each Registro In DsTickets.Tables(0).Rows
                    ' Only the first matching row is used. If no row matches, lbNTicket keeps
                    ' whatever number it already showed, and the line query below runs against
                    ' that number.
                    lbNTicket.Text = "VENTA Nº: " + ExtraeCampo(Registro.Item("NTicket"), SacarTicket(), "dd/MM/yy")
                    Exit For
                Next
            End If

            ' "VENTA Nº: " is ten characters long, so Mid from position 11 gives the bare ticket
            ' number. The same cut is used wherever the label is turned into a key.
            ConsultaSQL("SELECT TicketsActual.Cantidad,TicketsActual.Concepto,TicketsActual.PVP,TicketsActual.CodArticulo,TicketsActual.CodAlmacen,TicketsActual.GrupoTallas,TicketsActual.Talla,TicketsActual.CodEnvase,TicketsActual.EnCocina,TicketsActual.Cobrar FROM TicketsActual WHERE TicketsActual.NTicket='" & Mid(lbNTicket.Text, 11) & "'", DsTickets)
            If DsTickets.Tables(0).Rows.Count > 0 Then
                ' Cont follows the index of the item just added, so its subitems and colour can be
                ' set through lstTicket.Items(Cont).
                Dim Cont As Integer
                For Each Registro In DsTickets.Tables(0).Rows
                    lstTicket.Items.Add(CStr(ExtraeCampo(Registro.Item("Cantidad"), 0, "dd/MM/yy")))
                    lstTicket.Items(Cont).SubItems.Add(ExtraeCampo(Registro.Item("Concepto"), "", "dd/MM/yy"))
                    lstTicket.Items(Cont).SubItems.Add(Format(ExtraeCampo(Registro.Item("PVP"), 0, "dd/MM/yy"), DecimVenta))
                    ' The line total is price times quantity, formatted with DecimVenta. For
                    ' example, a PVP of 2.5 and a Cantidad of 3 show 7.5.
                    lstTicket.Items(Cont).SubItems.Add(Format(ExtraeCampo(Registro.Item("PVP"), 0, "dd/MM/yy") * ExtraeCampo(Registro.Item("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                    lstTicket.Items(Cont).SubItems.Add(ExtraeCampo(Registro.Item("CodArticulo"), "", "dd/MM/yy"))
                    lstTicket.Items(Cont).SubItems.Add(ExtraeCampo(Registro.Item("CodAlmacen"), "", "dd/MM/yy"))
                    lstTicket.Items(Cont).SubItems.Add(ExtraeCampo(Registro.Item("GrupoTallas"), "", "dd/MM/yy"))
                    lstTicket.Items(Cont).SubItems.Add(ExtraeCampo(Registro.Item("Talla"), "", "dd/MM/yy"))
                    lstTicket.Items(Cont).SubItems.Add(ExtraeCampo(Registro.Item("CodEnvase"), "", "dd/MM/yy"))
                    lstTicket.Items(Cont).SubItems.Add(IIf(ExtraeCampo(Registro.Item("EnCocina"), False, "dd/MM/yy"), "Si", "No"))
                    ' Subitem 9 is the "Si"/"No" kitchen flag added just above. Rows already sent
                    ' to the kitchen get the -96 colour, and the rest are white.
                    lstTicket.Items(Cont).BackColor = IIf(lstTicket.Items(Cont).SubItems(9).Text = "Si", Color.FromArgb(-96), Color.White)
                    ' A line with Cobrar false replaces that colour with -16192. GuardarTicket
                    ' relies on this exact colour to write Cobrar back as 0, so the two values
                    ' must stay matched.
                    lstTicket.Items(Cont).BackColor = Color.FromArgb(IIf(Not ExtraeCampo(Registro.Item("Cobrar"), True, "dd/MM/yy"), -16192, lstTicket.Items(Cont).BackColor.ToArgb))
                    Cont = Cont + 1
                Next
            End If
        End If
        ' Runs whether or not any rows were loaded, so the totals always match the list as
        ' rebuilt.
        Calcular()
    End Sub
    ''' <summary>
    ''' Saves lstTicket as the table's open ticket. The old header and lines are replaced, not
    ''' updated, all inside one ReadCommitted transaction, so a failure leaves the earlier copy in
    ''' place.
    ''' </summary>
    Private Sub GuardarTicket()
        Dim Cmdl As SqlCommand = Conexion.CreateCommand
        Dim DsRegistros As New DataSet
        Dim NTicket As String = ""
        Dim SqlTran As SqlTransaction
        Dim strSql As String
        ' Checks whether the shown number is already used by a closed ticket (CabTicket), a parked
        ' one (CabTicketAparc) or another table's open ticket. Any match means this table needs a
        ' fresh number.
        ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "' UNION (SELECT NTicket FROM CabTicketActual WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "' AND CodMesa<>'" & Mid(btnMesa.Text, 15, 3) & "')", DsRegistros)
        If DsRegistros.Tables(0).Rows.Count > 0 Then
            ' The fresh number from SacarTicket gets the same ten-character prefix, so
            ' Mid(NTicket, 11) below gives the bare number.
            NTicket = "VENTA Nº: " & SacarTicket()
        Else
            NTicket = lbNTicket.Text
        End If
        ' The connection is opened here and closed in Finally, so every command below runs on it
        ' under SqlTran.
        Conexion.Open()
        SqlTran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Cmdl.Connection = Conexion
        Cmdl.Transaction = SqlTran
        Try
            ' Deletes the lines under the old number, except when that number is still the open
            ' header of a different table. In that case the lines belong to the other ticket and
            ' must survive the renumbering.
            strSql = "Delete FROM TicketsActual WHERE NTicket=@NTicket AND NTicket NOT IN (SELECT NTicket FROM CabTicketActual WHERE CodMesa<>@CodMesa)"
            Cmdl.CommandText = strSql
            Cmdl.Parameters.Clear()
            Cmdl.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            Cmdl.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            Cmdl.ExecuteNonQuery()
            ' The parameters are not cleared, so this delete reuses the @NTicket and @CodMesa
            ' values set for the previous command and removes only this table's header.
            strSql = "Delete FROM CabTicketActual WHERE NTicket=@NTicket AND CodMesa=@CodMesa"
            Cmdl.CommandText = strSql
            Cmdl.ExecuteNonQuery()
            ' With an empty list nothing is inserted, so saving an empty ticket just removes the
            ' table's open ticket.
            If lstTicket.Items.Count > 0 Then
                ' The header is written with zero totals and zero payment fields, and Cliente is
                ' left blank.
                strSql = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) VALUES(@NTicket,@Total,@Cambio,@Entrega,'0','0',@FechaHora,'','0',@Vendedor,@CodMesa,@NomMesa)"
                Cmdl.CommandText = strSql
                Cmdl.Parameters.Clear()
                Cmdl.Parameters.AddWithValue("@NTicket", Mid(NTicket, 11))
                Cmdl.Parameters.AddWithValue("@Total", Str(Val2("0")))
                Cmdl.Parameters.AddWithValue("@Cambio", Str(Val2("0")))
                Cmdl.Parameters.AddWithValue("@Entrega", Str(Val2("0")))
                ' The timestamp is stored as text in day/month/two-digit-year order with hours and
                ' minutes.
                Cmdl.Parameters.AddWithValue("@FechaHora", Format(Now, "dd/MM/yy HH:mm"))
                Cmdl.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                Cmdl.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                Cmdl.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                Cmdl.ExecuteNonQuery()

                For I As Integer = 0 To lstTicket.Items.Count - 1
                    strSql = "INSERT INTO TicketsActual(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,EnCocina,Cobrar) VALUES(" _
                     & "@NTicket,@Indice,@Cantidad,@Concepto,@PVP," _
                     & "@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase," _
                     & "@EnCocina,@Cobrar)"
                    Cmdl.CommandText = strSql
                    Cmdl.Parameters.Clear()
                    Cmdl.Parameters.AddWithValue("@NTicket", Mid(NTicket, 11))
                    Cmdl.Parameters.AddWithValue("@Indice", RellenaCar(I, 2, "0"))
                    ' Text that is not numeric is stored as 0. Str then writes the number with a
                    ' dot decimal separator and a leading space for positive values, whatever the
                    ' regional settings.
                    Cmdl.Parameters.AddWithValue("@Cantidad", Str(CDbl(IIf(IsNumeric(lstTicket.Items(I).Text), lstTicket.Items(I).Text, "0"))))
                    Cmdl.Parameters.AddWithValue("@Concepto", lstTicket.Items(I).SubItems(1).Text)
                    Cmdl.Parameters.AddWithValue("@PVP", Str(CDbl(IIf(IsNumeric(lstTicket.Items(I).SubItems(2).Text), lstTicket.Items(I).SubItems(2).Text, "0"))))
                    Cmdl.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(I).SubItems(4).Text)
                    Cmdl.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(I).SubItems(5).Text)
                    Cmdl.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(I).SubItems(6).Text)
                    Cmdl.Parameters.AddWithValue("@Talla", lstTicket.Items(I).SubItems(7).Text)
                    Cmdl.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(I).SubItems(8).Text)
                    Cmdl.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(I).SubItems(9).Text = "Si", "1", "0"))
                    ' Compares colour names with the -16192 marker set in CargarTicket. Only rows
                    ' carrying that colour are saved with Cobrar 0.
                    Cmdl.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(I).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1"))
                    Cmdl.ExecuteNonQuery()
                Next

            End If

            ' The label takes the new number only after the commit, so a failed save leaves the
            ' screen pointing at the number still in the database.
            SqlTran.Commit()
            lbNTicket.Text = NTicket
        Catch e As Exception
            ' The rollback is attempted first. Its own SqlException is shown only while the
            ' transaction still has a connection, and after that the save error is always shown.
            Try
                SqlTran.Rollback("Transaccion")
            Catch ex As SqlException
                If SqlTran.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " & e.Message & vbCrLf & _
                "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical)
        Finally
            ' Closing in Finally frees the shared connection on both success and failure.
            Conexion.Close()
        End Try
        ' Totals are recalculated even when the save failed, because the list itself was not
        ' changed.
        Calcular()
    End Sub

    ''' <summary>
    ''' Each article button handler passes its sender, so ClickProducto can tell which of the
    ''' buttons was pressed.
    ''' </summary>
    Private Sub btnArt01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    Private Sub btnArt16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickProducto(sender)
    End Sub
    ''' <summary>
    ''' From this handler on, the Handles clause connects each button's Click event to the handler
    ''' directly.
    ''' </summary>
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
        ClickProducto(sender)
    End Sub

    ''' <summary>
    ''' The family/brand buttons work the same way and forward their sender to ClickFamMarc.
    ''' </summary>
    Private Sub btnMarcFam01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam01.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam02.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam03.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam04.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam05.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam06.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam07.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam08.Click
        ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam09.Click
        ClickFamMarc(sender)
    End Sub
    ''' <summary>
    ''' The handler name carries "010", but its Handles clause attaches it to btnMarcFam10.
    ''' </summary>
    Private Sub btnMarcFam010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam10.Click
        ClickFamMarc(sender)
    End Sub

End Class
