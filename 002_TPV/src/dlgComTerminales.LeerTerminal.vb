Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Imports Controles
Imports TPV.Propiedades
Imports System.Data.SqlClient

Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

    Private Sub LeerTerminal(ByVal n As Long)
        ' Success flags: Ips for movements, MovTiket for invoices, TermEnt for tickets. Each is
        ' set True when its block completes or is skipped by its checkbox, and stays False when
        ' the block throws or its cut-off query returns no row.
        Dim Ips As Boolean = False
        Dim MovTiket As Boolean = False
        Dim TermEnt As Boolean = False
        Dim strSQL, strIP, strTerminal, strTicket As String
        Dim cmd As SqlClient.SqlCommand
        Dim Cn As SqlClient.SqlConnection
        Dim DS As DataSet
        Dim DR As DataRow
        Dim Da As SqlDataAdapter
        Dim DsTerm, DsFechaTerm, Dsmovimientos, dsAux, dsMod As DataSet
        Dim DsTicket As DataSet
        Dim FechaUltimaLecturaTicket As Date
        Dim Tran As SqlTransaction
        Dim Da9 As SqlDataAdapter
        Dim Dstickets As DataSet
        Dim Da5 As SqlDataAdapter
        Dim DsFacturas As DataSet
        Dim DrFacturas As DataRow
        Dim FechaUltimaLecturaFactura As Date
        Dim DrTickets As DataRow
        Dim Da2 As SqlDataAdapter
        Dim FechaUltimaLecturaMovimiento As Date

        If VB.Len(lblIP.Text) < 7 And cmbTerminales.SelectedItem = "<Todos>" Then
            DS = New DataSet
            strTerminal = Microsoft.VisualBasic.Right(cmbTerminales.Items(n), 2)
            ModuloComun.ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & strTerminal & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                ' If several rows share the terminal number, the address from the last row read is
                ' the one kept.
                For Each DR In DS.Tables(0).Rows
                    strIP = ModuloComun.ExtraeCampo(DR(0))
                Next
                ' Also rejects a row whose DireccionIP is empty or too short to be an address.
                If VB.Len(strIP) < 7 Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & strTerminal & vbCrLf
                    Exit Sub
                End If
            Else
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & strTerminal & vbCrLf
                Exit Sub
            End If
        ElseIf VB.Len(lblIP.Text) >= 7 And cmbTerminales.SelectedIndex > 0 Then
            strIP = lblIP.Text
        Else
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & cmbTerminales.Text & vbCrLf
            Exit Sub
        End If
        ' Cn points at the terminal's own SQL Server and the Comun.DataBaseTPV catalog. It is not
        ' opened here, because SqlDataAdapter.Fill opens a closed connection and closes it again
        ' afterwards.
        Cn = New SqlClient.SqlConnection("workstation id=" & strIP & ";data source=" & strIP & ";packet size=4096;user id=sa;pwd=PASSWORD_PLACEHOLDER;" & "initial catalog=" & Propiedades.Comun.DataBaseTPV)

        'Lee datos del terminal 
        Try
            ' lblEstado is the visible connection status. DoEvents repaints it before the blocking
            ' Fill below.
            lblEstado.Visible = True
            lblEstado.BackColor = Color.FromArgb(-3092225)
            lblEstado.Text = "CONECTANDO"
            System.Windows.Forms.Application.DoEvents()

            DsTerm = New DataSet
            DsFechaTerm = New DataSet
            ' The first column of the first row in the terminal's Terminal table is taken as its
            ' code. It replaces strTerminal, which all later filters use to select that terminal's
            ' rows.
            Da = New SqlClient.SqlDataAdapter("SELECT * FROM Terminal", Cn)
            Da.Fill(DsTerm)
            ' If Terminal is empty, no code check happens and strTerminal keeps its earlier value.
            ' In the lblIP branch that earlier value was never assigned.
            If DsTerm.Tables(0).Rows.Count > 0 Then
                strTerminal = ModuloComun.ExtraeCampo(DsTerm.Tables(0).Rows(0)(0))
                ' Every later LIKE and CodTerminal filter is built from this code, so it must be
                ' exactly two characters and must differ from the main station's own code.
                If Comun.CodigoTerminal = strTerminal Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Código idéntico a código de estación principal  en terminal " & strTerminal & vbCrLf
                    Exit Sub
                ElseIf VB.Len(strTerminal) <> 2 Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Codigo no válido en terminal " & strTerminal & vbCrLf
                    Exit Sub
                Else
                    lblEstado.Text = "CONECTADO"
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Iniciada Lectura del terminal " & strTerminal & vbCrLf
                    lblEstado.BackColor = Color.FromArgb(-3080240)
                    Progreso.Value = 5
                    lblProgreso.Text = "Leyendo Datos del Terminal '" & strTerminal & "'..."
                    System.Windows.Forms.Application.DoEvents()
                End If
                DsTerm.Clear()
            End If
        Catch ex As Exception
            lblEstado.Text = "ERROR"
            lblEstado.BackColor = Color.FromArgb(-12080)
            Progreso.Value = 0
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la conexión al terminal con Direccion IP" & strIP & vbCrLf
            Exit Sub
        End Try

        'Comprobacion de la fecha
        Try
            System.Windows.Forms.Application.DoEvents()
            DsFechaTerm = New DataSet
            ' Reads the terminal server's current clock so it can be compared with the local
            ' clock.
            Da = New SqlClient.SqlDataAdapter("SELECT ISNULL(CURRENT_TIMESTAMP,'01/01/00')", Cn)
            Da.Fill(DsFechaTerm)
            If DsFechaTerm.Tables(0).Rows.Count > 0 Then
                Dim fechaTerm As Date = ModuloComun.ExtraeCampo3(DsFechaTerm.Tables(0).Rows(0)(0), "")
                ' Up to five minutes of difference is tolerated either way. With a local time of
                ' 10:00, a terminal at 10:06 is rejected and one at 10:04 passes. The cut-off
                ' dates below compare terminal timestamps with the latest dates already stored, so
                ' a large clock gap would skew which rows count as new.
                If fechaTerm > Now.AddMinutes(5) Or fechaTerm.AddMinutes(5) < Now Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Fecha y hora de terminal no válida. Fecha/Hora: " & Format(fechaTerm, "dd/MM/yy HH:mm:ss") & vbCrLf
                    Exit Sub
                Else
                    Progreso.Value = 10
                    System.Windows.Forms.Application.DoEvents()
                    DsFechaTerm.Clear()
                End If
            End If
        Catch ex As Exception
            Progreso.Value = 0
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la lectura de fecha en el terminal con Direccion IP" & strIP & vbCrLf
            Exit Sub
        End Try

        ' This one command object serves all three blocks. Each block reassigns its Connection and
        ' Transaction before use, because the ticket block may replace cmd with a command bound to
        ' Cn.
        cmd = Comun.Conexion.CreateCommand

        'AQUI LEEMOS LOS REGISTROS QUE FALTAN DESDE LA ÚLTIMA EXPORTACION O MODIFICACION.
        'TICKETS:
        Try
            DsTicket = New DataSet
            DsMod = New DataSet
            dsTickets = New DataSet
            ' Tickets are only read when ckTickets is checked. When it is unchecked, the block
            ' counts as successful.
            If ckTickets.Checked = True Then
                lblProgreso.Text = "Leyendo Tickets del Terminal '" & strTerminal & "'..."
                System.Windows.Forms.Application.DoEvents()
                ' The cut-off is the newest Fecha_Hora among tickets whose first five characters
                ' are T, R or D, then any two characters, then the terminal code. For terminal
                ' "03", a ticket "TAB03001" matches. If there are no such tickets, '01/01/00' is
                ' used, so every ticket qualifies.
                ModuloComun.ConsultaSQL("SELECT ISNULL(MAX(Fecha_Hora),'01/01/00') FROM CabTicket WHERE LEFT(NTicket,5) LIKE 'T__" & strTerminal & "%' OR LEFT(NTicket,5) LIKE 'R__" & strTerminal & "%' OR LEFT(NTicket,5) LIKE 'D__" & strTerminal & "%'", DsMod)
                If DsMod.Tables(0).Rows.Count > 0 Then
                    FechaUltimaLecturaTicket = DsMod.Tables(0).Rows(0)(0)
                    ' ">=" re-reads the tickets at the cut-off time itself, and Modificado=1 pulls
                    ' in older tickets edited on the terminal. Both are then rewritten by
                    ' delete-and-insert. ORDER BY NTicket keeps each ticket's joined detail rows
                    ' next to each other, which the strticketant check relies on.
                    Da9 = New SqlDataAdapter("SELECT * FROM  CabTicket INNER JOIN Tickets ON CabTicket.NTicket = Tickets.NTicket WHERE (Fecha_Hora >= '" & Format(FechaUltimaLecturaTicket, "dd/MM/yy HH:mm:ss") & "' OR CabTicket.Modificado=1) AND (LEFT(CabTicket.NTicket,5) LIKE 'T__" & strTerminal & "%' OR LEFT(CabTicket.NTicket,5) LIKE 'R__" & strTerminal & "%' OR LEFT(CabTicket.NTicket,5) LIKE 'D__" & strTerminal & "%') ORDER BY CabTicket.NTicket", Cn)
                    Da9.Fill(dsTickets)
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()

                    ' The join returns one row per ticket line, with the header columns repeated
                    ' on every row.
                    If dsTickets.Tables(0).Rows.Count > 0 Then
                        Dim j As Long = 0
                        Dim strticketant As String

                        ' The local connection is opened explicitly for the transaction. The name
                        ' "Transaccion" is the one passed to Rollback in the Catch.
                        Comun.Conexion.Open()
                        Tran = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                        cmd.Connection = Comun.Conexion
                        cmd.Transaction = Tran

                        For Each DrTickets In dsTickets.Tables(0).Rows
                            ' Maps progress into the range 15..100. With 50 rows and j=25,
                            ' 25/50*85+15 = 57.5, which Math.Round rounds to the even value 58.
                            ' Because j is always below the row count, the result stays under 100.
                            Progreso.Value = IIf(Math.Round(j / dsTickets.Tables(0).Rows.Count * 85 + 15, 0) > 100, 100, Math.Round(j / dsTickets.Tables(0).Rows.Count * 85 + 15, 0))
                            lblProgreso.Text = "Leyendo Tickets del Terminal '" & strTerminal & "': " & j & " de " & dsTickets.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()
                            ' Runs on the first row of each ticket. strticketant starts as
                            ' Nothing, which VB compares as "", so the first row always enters.
                            ' Any existing local header and lines for that ticket are deleted,
                            ' then the header is inserted once. Its lines follow on this and the
                            ' next rows.
                            If strticketant <> ModuloComun.ExtraeCampo(DrTickets(0)) Then
                                strSQL = "DELETE FROM CabTicket WHERE NTicket= '" & ModuloComun.ExtraeCampo(DrTickets(0)) & "'"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                strSQL = "DELETE FROM Tickets WHERE NTicket= '" & ModuloComun.ExtraeCampo(DrTickets(0)) & "'"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()

                                ' Every value is sent as a quoted literal. Str renders numbers
                                ' with a period as the decimal separator whatever the current
                                ' culture. For FechaCobro, the extracted Fecha_Hora is passed as
                                ' the second argument of ExtraeCampo2.
                                strSQL = "INSERT INTO CabTicket (NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente," & _
                                                            "Detallado,Contabilizado,Vendedor,CodMesa,NomMesa,MesasGrupo," & _
                                                            "CodCajon,Estado,Factura,Cobrado,Pendiente,FechaCobro,Descuento," & _
                                                            "TotalSinDescuento,NTicketOriginal,Puntos) " & _
                                            "VALUES('" & ModuloComun.ExtraeCampo(DrTickets("Nticket")) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo(DrTickets("Total"), 0)) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo(DrTickets("Cambio"), 0)) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo(DrTickets("Entrega"), 0)) & "','" & _
                                                        ModuloComun.ExtraeCampo(DrTickets("Pago"), "1") & "','" & _
                                                        ModuloComun.ExtraeCampo(DrTickets("Tarjeta")) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("Fecha_Hora"), "01/01/00") & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("Cliente")) & "','" & _
                                                        IIf(ModuloComun.ExtraeCampo2(DrTickets("Detallado"), False), "1", "0") & "','" & _
                                                        IIf(ModuloComun.ExtraeCampo2(DrTickets("Contabilizado"), False), "1", "0") & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("Vendedor")) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("CodMesa")) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("NomMesa")) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("MesasGrupo")) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("CodCajon")) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("Estado"), "C") & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("Factura")) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo2(DrTickets("Cobrado"), 0)) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo2(DrTickets("Pendiente"), 0)) & "','" & _
                                                        ModuloComun.ExtraeCampo2(DrTickets("FechaCobro"), ModuloComun.ExtraeCampo2(DrTickets("Fecha_Hora"), "01/01/00")) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo2(DrTickets("Descuento"), 0)) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo2(DrTickets("TotalSinDescuento"), 0)) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo2(DrTickets("NTicketOriginal"), 0)) & "','" & _
                                                        Str(ModuloComun.ExtraeCampo2(DrTickets("Puntos"), 0)) & "')"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()

                                ' Remembers the current ticket so its remaining lines skip the
                                ' delete and the header insert.
                                strticketant = ModuloComun.ExtraeCampo(DrTickets(0))
                            End If

                            ' One detail line is inserted per joined row. Apostrophes in Concepto
                            ' are replaced by an acute accent so the quoted literal is not broken.
                            strSQL = "INSERT INTO Tickets (NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,Cobrar," & _
                                            "GrupoTallas,Talla,CodEnvase,EnCocina,PVPDescuento,CodPrecio,BaseImp,CuotaIva,ValorIva," & _
                                            "ValorRecargo,PrecioOriginal) " & _
                                    "VALUES('" & ModuloComun.ExtraeCampo(DrTickets("NTicket")) & "','" & _
                                                ModuloComun.ExtraeCampo(DrTickets("Indice")) & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("Cantidad"), 0)) & "','" & _
                                                Replace(ModuloComun.ExtraeCampo(DrTickets("Concepto")), "'", "´") & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("PVP"), 0)) & "','" & _
                                                ModuloComun.ExtraeCampo(DrTickets("CodArticulo")) & "','" & _
                                                ModuloComun.ExtraeCampo(DrTickets("CodAlmacen")) & "','" & _
                                                IIf(ModuloComun.ExtraeCampo(DrTickets("Cobrar"), True) = True, "1", "0") & "','" & _
                                                ModuloComun.ExtraeCampo(DrTickets("GrupoTallas")) & "','" & ModuloComun.ExtraeCampo(DrTickets("Talla")) & "','" & _
                                                ModuloComun.ExtraeCampo(DrTickets("CodEnvase")) & "','" & _
                                                IIf(ModuloComun.ExtraeCampo(DrTickets("EnCocina"), False) = True, "1", "0") & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("PVPDescuento"), 0)) & "','" & _
                                                ModuloComun.ExtraeCampo(DrTickets("CodPrecio")) & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("BaseImp"), 0)) & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("CuotaIva"), 0)) & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("ValorIva"), 0)) & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("ValorRecargo"), 0)) & "','" & _
                                                Str(ModuloComun.ExtraeCampo(DrTickets("PrecioOriginal"), 0)) & "')"
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                            j = j + 1
                        Next
                        ' All tickets from this terminal commit together. Any exception before
                        ' this point rolls back every ticket imported in this pass.
                        Tran.Commit()

                        ' After the commit, the Modificado flag is cleared on the terminal through
                        ' Cn, so edited tickets are not sent again on the next read. This
                        ' statement runs outside the local transaction. If it fails, the Catch
                        ' logs an error even though the imported rows stay committed.
                        strSQL = "UPDATE CabTicket SET Modificado=0 WHERE Modificado=1"
                        Cn.Open()
                        cmd = New SqlCommand(strSQL, Cn)
                        cmd.ExecuteNonQuery()
                        Cn.Close()

                        TermEnt = True
                    Else
                        ' If no tickets are newer than the cut-off, the pass still counts as
                        ' successful.
                        TermEnt = True
                    End If
                End If
            Else
                TermEnt = True
            End If

            ' Reached only when no exception occurred.
            DsTickets.Clear()
            DsMod.Clear()
        Catch ex As Exception
            ' The Rollback is wrapped in its own Try because Tran may be Nothing, or may already
            ' be committed if the failure happened after Commit. Either case throws, and the
            ' exception is ignored.
            Try
                Tran.Rollback("Transaccion")
            Catch exc7 As Exception
                'NADA
            End Try
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Fallo durante la lectura de Tickets en terminal " & strTerminal & vbCrLf
        Finally
            ' Both connections are closed whatever the outcome. Closing a SqlConnection that is
            ' already closed has no effect.
            Comun.Conexion.Close()
            Cn.Close()
        End Try

        ' Progress is reset between blocks so that each block starts its bar again from 15.
        Progreso.Value = 0
        lblProgreso.Text = "Lectura Finalizada"
        ' The completion line is written only when tickets were actually requested and their block
        ' succeeded.
        If TermEnt = True And ckTickets.Checked = True Then txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada lectura de tickets en terminal " & strTerminal & vbCrLf

        'FACTURAS*************************************************************************
        Try
            DsFacturas = New DataSet
            dsMod = New DataSet
            dsAux = New DataSet
            dsFacturas = New DataSet
            ' Invoices are read only when ckFacturas is checked. Otherwise MovTiket is set True.
            If ckFacturas.Checked = True Then
                lblProgreso.Text = "Leyendo Facturas del Terminal '" & strTerminal & "'..."
                System.Windows.Forms.Application.DoEvents()
                ' Invoice codes belong to the terminal when characters 4-5 equal its code, with
                ' any three characters first; for terminal "03", "FAC03..." matches. The cut-off
                ' is the latest invoice Fecha.
                ModuloComun.ConsultaSQL("SELECT ISNULL(MAX(Fecha),'01/01/00') FROM Facturas WHERE LEFT(Codigo,5) LIKE '___" & strTerminal & "%'", dsMod)
                If dsMod.Tables(0).Rows.Count > 0 Then
                    FechaUltimaLecturaFactura = dsMod.Tables(0).Rows(0)(0)
                    ' The cut-off is formatted as a date only, so every invoice from the whole day
                    ' of the latest stored invoice is read again. Detail columns whose names clash
                    ' with Facturas columns are aliased, for example DescuentoDet and TotalDet.
                    ' ORDER BY Codigo keeps each invoice's lines together for the strFacturaAnt
                    ' check.
                    Da5 = New SqlDataAdapter("SELECT Facturas.*,DetalleFacturas.Codigo as CodFactura,DetalleFacturas.Indice,DetalleFacturas.Cantidad,DetalleFacturas.Concepto,DetalleFacturas.Precio,DetalleFacturas.Descuento as DescuentoDet,DetalleFacturas.Importe,DetalleFacturas.CodArticulo,DetalleFacturas.CodAlmacen,DetalleFacturas.GrupoTallas,DetalleFacturas.Talla,DetalleFacturas.CodEnvase,DetalleFacturas.CodPrecio,DetalleFacturas.TipoIva as TipoIvaDet,DetalleFacturas.Recargo as RecargoDet,DetalleFacturas.Total as TotalDet,DetalleFacturas.CodigoRef FROM  Facturas INNER JOIN DetalleFacturas ON Facturas.Codigo = DetalleFacturas.Codigo WHERE Fecha >= '" & Format(FechaUltimaLecturaFactura, "dd/MM/yy") & "' AND LEFT(Facturas.Codigo,5) LIKE '___" & strTerminal & "%' ORDER BY Facturas.Codigo", Cn)
                    Da5.Fill(dsFacturas)
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()

                    If dsFacturas.Tables(0).Rows.Count > 0 Then
                        Dim c As Long = 0
                        Dim strFacturaAnt As String

                        ' Unlike tickets, invoices are deleted up front. Every code returned by
                        ' this query, using the same date and code filter, is removed with its
                        ' lines inside the transaction before anything is re-inserted.
                        ModuloComun.ConsultaSQL("SELECT Codigo FROM Facturas WHERE Fecha >= '" & Format(FechaUltimaLecturaFactura, "dd/MM/yy") & "' AND LEFT(Codigo,5) LIKE '___" & strTerminal & "%'", dsAux)

                        Comun.Conexion.Open()
                        Tran = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                        cmd.Connection = Comun.Conexion
                        cmd.Transaction = Tran

                        If dsAux.Tables(0).Rows.Count > 0 Then
                            For Each DrFacturas In dsAux.Tables(0).Rows
                                strSQL = "DELETE FROM Facturas WHERE Codigo= '" & ModuloComun.ExtraeCampo(DrFacturas(0)) & "'"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                strSQL = "DELETE FROM DetalleFacturas WHERE Codigo= '" & ModuloComun.ExtraeCampo(DrFacturas(0)) & "'"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                        ' Same grouping as for tickets: the header is inserted on the first joined
                        ' row of each invoice code, and one detail line is inserted for every row.
                        For Each DrFacturas In dsFacturas.Tables(0).Rows
                            Progreso.Value = IIf(Math.Round(c / dsFacturas.Tables(0).Rows.Count * 85 + 15, 0) > 100, 100, Math.Round(c / dsFacturas.Tables(0).Rows.Count * 85 + 15, 0))
                            lblProgreso.Text = "Leyendo Facturas del Terminal '" & strTerminal & "': " & c & " de " & dsFacturas.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()

                            If strFacturaAnt <> ModuloComun.ExtraeCampo(DrFacturas(0)) Then
                                ' In Observaciones, apostrophes are doubled, SQL's own escape.
                                ' Fecha and FPago go through the three-argument ExtraeCampo with a
                                ' "dd/MM/yy" argument.
                                strSQL = "INSERT INTO Facturas (Codigo,Cliente,Fecha,FPago,Forma_Pago,Entidad,Oficina,DC,Cuenta," & _
                                                            "Cobrada,Observaciones,FacRectificada,FacRectificativa," & _
                                                            "BaseImponible,IVA,CuotaIVA,Total,Descuento,ConDescuento,Contabilizado)" & _
                            " VALUES ('" & ModuloComun.ExtraeCampo(DrFacturas("Codigo")) & "','" & ModuloComun.ExtraeCampo(DrFacturas("Cliente")) & "','" & _
                                ModuloComun.ExtraeCampo(DrFacturas("Fecha"), "01/01/00", "dd/MM/yy") & "','" & ModuloComun.ExtraeCampo(DrFacturas("FPago"), "0", "dd/MM/yy") & "','" & ModuloComun.ExtraeCampo(DrFacturas("Forma_Pago")) & "','" & _
                            ModuloComun.ExtraeCampo(DrFacturas("Entidad")) & "','" & ModuloComun.ExtraeCampo(DrFacturas("Oficina")) & "','" & ModuloComun.ExtraeCampo(DrFacturas("DC")) & "','" & ModuloComun.ExtraeCampo(DrFacturas("Cuenta")) & "','" & _
                            ModuloComun.ExtraeCampo(DrFacturas("Cobrada"), "No") & "','" & Replace(ModuloComun.ExtraeCampo(DrFacturas("Observaciones")), "'", "''") & "','" & ModuloComun.ExtraeCampo(DrFacturas("FacRectificada")) & "','" & _
                            ModuloComun.ExtraeCampo(DrFacturas("FacRectificativa")) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("BaseImponible"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("IVA"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("CuotaIVA"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("Total"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("Descuento"), 0)) & "','" & _
                            IIf(ModuloComun.ExtraeCampo(DrFacturas("ConDescuento"), False) = True, "1", "0") & "','" & _
                            IIf(ModuloComun.ExtraeCampo(DrFacturas("Contabilizado"), False) = True, "1", "0") & "')"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()

                                strFacturaAnt = ModuloComun.ExtraeCampo(DrFacturas(0))
                            End If

                            ' The line's invoice code comes from the CodFactura alias, which is
                            ' DetalleFacturas.Codigo.
                            strSQL = "INSERT INTO DetalleFacturas (Codigo,Indice,Cantidad,Concepto,Precio,Descuento,Importe," & _
                                        "CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,CodPrecio,TipoIva,Recargo,Total,CodigoRef) " & _
                                        "VALUES ('" & ModuloComun.ExtraeCampo(DrFacturas("CodFactura")) & "','" & ModuloComun.ExtraeCampo(DrFacturas("Indice")) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("Cantidad"), 0)) & "','" & Replace(ModuloComun.ExtraeCampo(DrFacturas("Concepto")), "'", "''") & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("Precio"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("DescuentoDet"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("Importe"), 0)) & "','" & _
                            ModuloComun.ExtraeCampo(DrFacturas("CodArticulo")) & "','" & _
                                ModuloComun.ExtraeCampo(DrFacturas("CodAlmacen")) & "','" & _
                                ModuloComun.ExtraeCampo(DrFacturas("GrupoTallas")) & "','" & ModuloComun.ExtraeCampo(DrFacturas("Talla")) & "','" & _
                                        ModuloComun.ExtraeCampo(DrFacturas("CodEnvase")) & "','" & _
                                        ModuloComun.ExtraeCampo(DrFacturas("CodPrecio")) & "','" & _
                                        Str(ModuloComun.ExtraeCampo(DrFacturas("TipoIvaDet"), 16)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("RecargoDet"), 0)) & "','" & _
                            Str(ModuloComun.ExtraeCampo(DrFacturas("TotalDet"), 0)) & "','" & _
                            ModuloComun.ExtraeCampo(DrFacturas("CodigoRef")) & "')"
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                            c += 1
                        Next
                        ' A single commit covers the deletions and every inserted invoice and
                        ' line. Any failure undoes them all.
                        Tran.Commit()
                        MovTiket = True
                    Else
                        MovTiket = True
                    End If
                End If
            Else
                MovTiket = True
            End If

            dsFacturas.Clear()
            dsMod.Clear()
        Catch ex As Exception
            Try
                Tran.Rollback("Transaccion")
            Catch exc8 As Exception
                'NADA
            End Try
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error en lectura de Facturas en terminal " & strTerminal & vbCrLf
        Finally
            ' Only the local connection needs closing here, because Cn is used in this block only
            ' by Fill, which closes it itself.
            Comun.Conexion.Close()
        End Try

        Progreso.Value = 0
        lblProgreso.Text = "Lectura Finalizada"
        If MovTiket = True And ckFacturas.Checked = True Then txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada lectura de Facturas en terminal " & strTerminal & vbCrLf

        'MOVIMIENTOS**********************************************************************
        Try
            ' Movements are gated by ckTickets, not by a checkbox of their own, so they are read
            ' or skipped together with tickets.
            Dsmovimientos = New DataSet
            dsMod = New DataSet
            If ckTickets.Checked = True Then
                lblProgreso.Text = "Leyendo Movimientos del Terminal '" & strTerminal & "'..."
                System.Windows.Forms.Application.DoEvents()
                ' Movements are matched by their CodTerminal column, not by a code prefix.
                ModuloComun.ConsultaSQL("SELECT ISNULL(MAX(Fecha),'01/01/00') FROM Movimientos WHERE CodTerminal = '" & strTerminal & "'", dsMod)
                If dsMod.Tables(0).Rows.Count > 0 Then
                    FechaUltimaLecturaMovimiento = dsMod.Tables(0).Rows(0)(0)
                    ' A strict ">" is used, and no deletion precedes the inserts. A movement
                    ' stamped exactly at the latest stored time, for example 10:15:30, is
                    ' therefore skipped rather than inserted a second time.
                    Da2 = New SqlDataAdapter("SELECT * FROM Movimientos WHERE Fecha > '" & Format(FechaUltimaLecturaMovimiento, "dd/MM/yy HH:mm:ss") & "' AND CodTerminal = '" & strTerminal & "'", Cn)
                    Da2.Fill(Dsmovimientos)
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()
                    If Dsmovimientos.Tables(0).Rows.Count > 0 Then
                        Comun.Conexion.Open()
                        Tran = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                        cmd.Connection = Comun.Conexion
                        cmd.Transaction = Tran
                        Dim NewReg As Long = 0
                        ' DR is reused here as the loop variable for movement rows. Each row
                        ' becomes exactly one insert.
                        For Each DR In Dsmovimientos.Tables(0).Rows
                            Progreso.Value = IIf(Math.Round(NewReg / Dsmovimientos.Tables(0).Rows.Count * 85 + 15, 0) > 100, 100, Math.Round(NewReg / Dsmovimientos.Tables(0).Rows.Count * 85 + 15, 0))
                            lblProgreso.Text = "Leyendo Movimientos del Terminal '" & strTerminal & "': " & NewReg & " de " & Dsmovimientos.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()
                            ' Fecha goes through ExtraeCampo3, the same helper used for the
                            ' terminal clock, and Concepto has its apostrophes doubled.
                            strTicket = "INSERT INTO Movimientos (Operacion,Ticket,Concepto,Fecha,CodVendedor,Saldo," & _
                                        "CodTerminal,Caja,CodCajon,Estado,Cobrado,Pendiente,Contabilizado," & _
                                        "Pago,Tarjeta) " & _
                                        "VALUES('" & ModuloComun.ExtraeCampo(DR("Operacion")) & "','" & _
                                            ModuloComun.ExtraeCampo(DR("Ticket")) & "','" & _
                                            Replace(ModuloComun.ExtraeCampo(DR("Concepto")), "'", "''") & "','" & _
                                            ModuloComun.ExtraeCampo3(DR("Fecha"), "") & "','" & _
                                            ModuloComun.ExtraeCampo(DR("CodVendedor")) & "','" & _
                                            Str(ModuloComun.ExtraeCampo(DR("Saldo"), 0)) & "','" & _
                                            ModuloComun.ExtraeCampo(DR("CodTerminal")) & "','" & _
                                            ModuloComun.ExtraeCampo(DR("Caja")) & "','" & _
                                            ModuloComun.ExtraeCampo(DR("CodCajon")) & "','" & _
                                            ModuloComun.ExtraeCampo(DR("Estado"), "C") & "','" & _
                                            Str(ModuloComun.ExtraeCampo(DR("Cobrado"), 0)) & "','" & _
                                            Str(ModuloComun.ExtraeCampo(DR("Pendiente"), 0)) & "','" & _
                                            IIf(ModuloComun.ExtraeCampo(DR("Contabilizado"), False), "1", "0") & "','" & _
                            ModuloComun.ExtraeCampo(DR("Pago"), "0") & "','" & _
                            ModuloComun.ExtraeCampo(DR("Tarjeta")) & "')"
                            cmd.CommandText = strTicket
                            cmd.ExecuteNonQuery()
                            NewReg += 1
                        Next
                        ' All new movements commit together. On failure, the Catch rolls them back
                        ' and logs the error.
                        Tran.Commit()
                        Ips = True
                    Else
                        Ips = True
                    End If
                End If
            Else
                Ips = True
            End If
            Dsmovimientos.Clear()
            dsMod.Clear()
        Catch ex As Exception
            Try
                Tran.Rollback("Transaccion")
            Catch exc2 As Exception
                'NADA
            End Try
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error en lectura de Movimientos en terminal " & strTerminal & vbCrLf
        Finally
            Comun.Conexion.Close()
        End Try

        Progreso.Value = 0
        lblProgreso.Text = "Lectura Finalizada"
        If Ips = True And ckTickets.Checked = True Then txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada lectura de Movimientos en terminal " & strTerminal & vbCrLf
        ' Success is reported only when all three flags are True. A skipped block counts as
        ' successful, while a failed block, or a cut-off query with no row, marks the whole read
        ' as ending with errors.
        If MovTiket = True And TermEnt = True And Ips = True Then
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - La lectura de datos del terminal " & strTerminal & " ha concluido satisfactoriamente" & vbCrLf
        Else
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - La lectura de datos del terminal " & strTerminal & " ha concluido con errores" & vbCrLf
        End If
    End Sub

End Class
