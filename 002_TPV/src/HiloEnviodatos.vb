' Pushes this terminal's sales data from the local database to a central SQL Server in an endless
' loop, and keeps the server's stock figures matching the local ones. EnvioNuevosDatos reads the
' server's address and credentials from the local Configuracion table. Every ten seconds it checks
' that the server answers, then handles ticket headers, ticket lines, stock movements, invoices
' and invoice lines in turn: it finds the newest date already on the server, reads the local rows
' from that date on, deletes the matching server rows and re-inserts the local copies. Headers go
' before their lines because the line deletes join against the server's headers. Each ticket or
' invoice line that carries an article calls ActualizarStock.
Imports System.Data.SqlClient

Public Class HiloEnvioDatos
    ''' <summary>
    ''' Runs until the thread is aborted, and only loops when a Configuracion row exists. One
    ''' SqlCommandBuilder is reused for every table, each time pointed at a fresh adapter.
    ''' </summary>
    Public Shared Sub EnvioNuevosDatos()
        Dim DataMaxFecha As New DataSet
        Dim DaDatos As SqlDataAdapter
        Dim MyScriptBuilder As SqlCommandBuilder
        Dim DataDatos As DataSet
        MyScriptBuilder = New SqlCommandBuilder
        Dim cn As New SqlConnection(Comun.CadenaConexion)
        Dim _Servidor As String
        Dim _Base As String
        Dim _Usuario As String
        Dim _Pass As String

        DataDatos = New DataSet
        ' With no configuration row the method returns at once and nothing is ever sent.
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", DataDatos, cn, True)

        If DataDatos.Tables(0).Rows.Count > 0 Then
            _Servidor = ExtraeCampo(DataDatos.Tables(0).Rows(0)("Servidor"), "", "dd/MM/yy")
            _Base = ExtraeCampo(DataDatos.Tables(0).Rows(0)("BaseDatos"), "", "dd/MM/yy")
            _Usuario = ExtraeCampo(DataDatos.Tables(0).Rows(0)("Usuario"), "", "dd/MM/yy")
            _Pass = ExtraeCampo(DataDatos.Tables(0).Rows(0)("pass"), "", "dd/MM/yy")
            Do
                Dim Data As DataSet
                Dim Tabla As DataTable
                Dim Fila As DataRow
                Dim MaxFecha As Date
                ' Built on every pass, so the server is probed again each time; Connect Timeout=5
                ' keeps a failed probe short.
                Dim cnServidor As New SqlConnection("workstation id=" & _Servidor & ";data source=" & _Servidor & ";packet size=4096;user id=" & _Usuario & ";pwd=" & _Pass & ";initial catalog=" & _Base & ";Connect Timeout=5;")
                ' Opening and closing the connection only tests that the server is reachable; if
                ' it is not, the pass waits ten seconds and starts over. The empty
                ' ThreadAbortException handlers here and below keep an abort out of the general
                ' handler, and the runtime raises the abort again when the handler ends.
                Try
                    cnServidor.Open()
                    cnServidor.Close()
                Catch ex1 As System.Threading.ThreadAbortException
                Catch ex As Exception
                    System.Threading.Thread.Sleep(10000)

                    Continue Do
                End Try
                ' LEFT(NTicket,5) LIKE 'T__' plus the terminal code plus '%' matches numbers
                ' starting with T, R or D whose characters from the fourth on begin with the
                ' terminal code. With terminal 07, T2307 matches and T2308 does not. The newest
                ' server date for these tickets becomes the lower bound for what is resent.
                ConsultaSQL("SELECT Max(Fecha_Hora) AS Fecha_Hora FROM CabTicket WHERE LEFT(NTicket,5) LIKE '" & "T" & "__" & Comun.CodigoTerminal & "%' OR LEFT(NTicket,5) LIKE '" & "R" & "__" & Comun.CodigoTerminal & "%' OR LEFT(NTicket,5) LIKE '" & "D" & "__" & Comun.CodigoTerminal & "%' ORDER BY Fecha_Hora", DataMaxFecha, cnServidor, True)
                If DataMaxFecha.Tables(0).Rows.Count > 0 Then
                    ' MAX returns one NULL row when nothing matches, so the row check still
                    ' passes; the 01/01/1999 argument is the value offered for that case.
                    MaxFecha = ExtraeCampo(DataMaxFecha.Tables(0).Rows(0)("Fecha_Hora"), "01/01/1999 00:00:00", "dd/MM/yy HH:mm:ss")
                    Data = New DataSet
                    ' Read from the local connection. Because the test is >=, the newest ticket
                    ' already on the server is sent again, and Modificado=1 also picks up older
                    ' tickets that were edited locally.
                    ConsultaSQL("SELECT * FROM CabTicket WHERE (Modificado=1 or CabTicket.Fecha_Hora >='" & SqlFecha(MaxFecha, True) & "') AND (LEFT(NTicket,5) LIKE '" & "T" & "__" & Comun.CodigoTerminal & "%' OR " & "LEFT(NTicket,5) LIKE '" & "R" & "__" & Comun.CodigoTerminal & "%' OR LEFT(NTicket,5) LIKE '" & "D" & "__" & Comun.CodigoTerminal & "%') ORDER BY Fecha_Hora", Data, cn, True)
                    Data.Tables(0).TableName = "CabTicket"
                    For Each Tabla In Data.Tables
                        For Each Fila In Tabla.Rows
                            ' Rows just filled are Unchanged, so SetAdded can mark them Added,
                            ' which makes the adapter's Update issue an INSERT for each one.
                            Fila.SetAdded()

                            ' Removing the server copy by ticket number first lets a resent header
                            ' replace the old one instead of sitting next to it.
                            EjecutaSQL("DELETE FROM CabTicket WHERE Nticket='" & TextoSQL(Fila("NTicket")) & "'", cnServidor, True, True)
                        Next
                        Try
                            ' The adapter's SELECT only supplies the server table's schema, from
                            ' which the builder generates the INSERT; columns are matched by name
                            ' to the local table.
                            DaDatos = New SqlDataAdapter("SELECT * FROM CabTicket ", cnServidor)
                            MyScriptBuilder.DataAdapter = DaDatos
                            DaDatos.InsertCommand = MyScriptBuilder.GetInsertCommand
                            DaDatos.Update(Tabla)
                            DaDatos.Dispose()
                        Catch ex1 As System.Threading.ThreadAbortException
                        Catch ex As Exception
                            ' The message box holds the loop until it is dismissed. The failed
                            ' table is tried again only on a later pass, and only for rows still
                            ' inside the date range or marked Modificado.
                            MsgBox("Error:" & ex.Message)
                            DaDatos.Dispose()
                        End Try
                    Next
                End If
                ' Ticket lines have no date of their own, so the newest date comes from their
                ' header through the join.
                ConsultaSQL("SELECT Max(Fecha_Hora) AS Fecha_Hora FROM Tickets left outer join Cabticket on Tickets.NTicket=CabTicket.Nticket WHERE LEFT(Tickets.NTicket,5) LIKE '" & "T" & "__" & Comun.CodigoTerminal & "%' OR LEFT(Tickets.NTicket,5) LIKE '" & "R" & "__" & Comun.CodigoTerminal & "%' OR LEFT(Tickets.NTicket,5) LIKE '" & "D" & "__" & Comun.CodigoTerminal & "%' ORDER BY Fecha_Hora", DataMaxFecha, cnServidor, True)
                If DataMaxFecha.Tables(0).Rows.Count > 0 Then
                    MaxFecha = ExtraeCampo(DataMaxFecha.Tables(0).Rows(0)("Fecha_Hora"), "01/01/1999 00:00:00", "dd/MM/yy HH:mm:ss")
                    Data = New DataSet
                    ConsultaSQL("SELECT Tickets.* FROM Tickets  left outer join Cabticket on Tickets.NTicket=CabTicket.Nticket " & _
                                " WHERE (Modificado=1 or cabTicket.Fecha_Hora >='" & SqlFecha(MaxFecha, True) & "') AND (LEFT(Tickets.NTicket,5) LIKE '" & "T" & "__" & Comun.CodigoTerminal & "%' OR " & _
                                "LEFT(Tickets.NTicket,5) LIKE '" & "R" & "__" & Comun.CodigoTerminal & "%' OR LEFT(Tickets.NTicket,5) LIKE '" & "D" & "__" & Comun.CodigoTerminal & "%') ORDER BY Fecha_Hora", _
                                Data, cn, True)
                    Data.Tables(0).TableName = "Tickets"
                    For Each Tabla In Data.Tables
                        For Each Fila In Tabla.Rows
                            Fila.SetAdded()
                            ' Runs once per line before the lines are sent, so an article that
                            ' appears on several lines is reconciled several times.
                            If Fila("CodArticulo").ToString() <> "" Then
                                ActualizarStock(Fila("CodArticulo").ToString(), Fila("Talla").ToString())
                            End If
                        Next
                        Try
                            ' This delete joins the server's CabTicket, which was replaced just
                            ' above, so it selects the same tickets as the local read.
                            EjecutaSQL("DELETE Tickets FROM Tickets left outer join Cabticket on Tickets.NTicket=CabTicket.Nticket WHERE (modificado=1 or cabTicket.Fecha_Hora >='" & SqlFecha(MaxFecha, True) & "') " & _
                                       " AND (LEFT(Tickets.NTicket,5) LIKE '" & "T" & "__" & Comun.CodigoTerminal & "%' OR " & _
                                       "LEFT(Tickets.NTicket,5) LIKE '" & "R" & "__" & Comun.CodigoTerminal & "%' OR LEFT(Tickets.NTicket,5) LIKE '" & "D" & "__" & Comun.CodigoTerminal & "%')", cnServidor, True, True)
                            DaDatos = New SqlDataAdapter("SELECT * FROM Tickets", cnServidor)
                            MyScriptBuilder.DataAdapter = DaDatos
                            DaDatos.InsertCommand = MyScriptBuilder.GetInsertCommand
                            DaDatos.Update(Tabla)
                            DaDatos.Dispose()
                        Catch ex1 As System.Threading.ThreadAbortException
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DaDatos.Dispose()
                        End Try
                    Next
                End If


                ' Stock movements carry the terminal in their own CodTerminal column instead of in
                ' a code prefix.
                ConsultaSQL("Select MAX(Fecha) as Fecha FROM Movimientos WHERE CodTerminal='" & Comun.CodigoTerminal & "' ORDER BY Fecha ", DataMaxFecha, cnServidor, True)
                If DataMaxFecha.Tables(0).Rows.Count > 0 Then
                    MaxFecha = ExtraeCampo(DataMaxFecha.Tables(0).Rows(0)("Fecha"), "01/01/1999 00:00:00", "dd/MM/yy HH:mm:ss")
                    Data = New DataSet
                    ConsultaSQL("SELECT Movimientos.* FROM Movimientos" & _
                                " WHERE Movimientos.Fecha >='" & SqlFecha(MaxFecha, True) & "' and CodTerminal='" & Comun.CodigoTerminal & "' ORDER BY Fecha ", Data, cn, True)
                    Data.Tables(0).TableName = "Movimientos"
                    For Each Tabla In Data.Tables
                        For Each Fila In Tabla.Rows
                            Fila.SetAdded()

                        Next
                        Try
                            ' Every server movement for this terminal dated at or after the newest
                            ' server date is deleted and then re-inserted from the local rows, so
                            ' rows sharing that newest date are replaced rather than duplicated.
                            EjecutaSQL("DELETE Movimientos FROM Movimientos " & _
                                       " WHERE Movimientos.Fecha >='" & SqlFecha(MaxFecha, True) & "' and codTerminal='" & Comun.CodigoTerminal & "'", cnServidor, True, True)
                            DaDatos = New SqlDataAdapter("SELECT * FROM Movimientos", cnServidor)
                            MyScriptBuilder.DataAdapter = DaDatos
                            DaDatos.InsertCommand = MyScriptBuilder.GetInsertCommand
                            DaDatos.Update(Tabla)
                            DaDatos.Dispose()
                        Catch ex1 As System.Threading.ThreadAbortException
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DaDatos.Dispose()
                        End Try
                    Next
                End If


                ' Invoice codes take the terminal code after any three characters: with terminal
                ' 07, A2407 matches LEFT(Codigo,5) LIKE '___07%'.
                ConsultaSQL("Select Max(Fecha) as Fecha FROM Facturas WHERE LEFT(Codigo,5) LIKE '___" & Comun.CodigoTerminal & "%' ORDER BY Fecha", DataMaxFecha, cnServidor, True)
                If DataMaxFecha.Tables(0).Rows.Count > 0 Then
                    MaxFecha = ExtraeCampo(DataMaxFecha.Tables(0).Rows(0)("Fecha"), "01/01/1999 00:00:00", "dd/MM/yy HH:mm:ss")
                    Data = New DataSet
                    ConsultaSQL("Select * FROM Facturas WHERE Facturas.Fecha >='" & SqlFecha(MaxFecha, True) & "' AND LEFT(Codigo,5) LIKE '___" & Comun.CodigoTerminal & "%' ORDER BY Fecha", Data, cn, True)
                    Data.Tables(0).TableName = "Facturas"
                    For Each Tabla In Data.Tables
                        For Each Fila In Tabla.Rows
                            Fila.SetAdded()

                        Next
                        Try
                            EjecutaSQL("Delete FROM Facturas WHERE Facturas.Fecha >='" & SqlFecha(MaxFecha, True) & "'" & _
                                       " AND LEFT(Codigo,5) LIKE '___" & Comun.CodigoTerminal & "%'", cnServidor, True, True)
                            ' The WHERE and ORDER BY here do not affect the generated INSERT,
                            ' which depends only on the table's columns.
                            DaDatos = New SqlDataAdapter("SELECT * FROM Facturas WHERE Facturas.Fecha >='" & SqlFecha(MaxFecha, True) & "' ORDER BY Fecha", cnServidor)
                            MyScriptBuilder.DataAdapter = DaDatos
                            DaDatos.InsertCommand = MyScriptBuilder.GetInsertCommand
                            DaDatos.Update(Tabla)
                            DaDatos.Dispose()
                        Catch ex1 As System.Threading.ThreadAbortException
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DaDatos.Dispose()
                        End Try
                    Next
                End If
                ' Invoice lines are dated through their invoice, joined on Codigo.
                ConsultaSQL("Select Max(Fecha) as Fecha FROM DetalleFacturas left outer join Facturas on facturas.Codigo = detalleFacturas.codigo WHERE LEFT(DetalleFacturas.Codigo,5) LIKE '___" & Comun.CodigoTerminal & "%' ORDER BY Fecha", DataMaxFecha, cnServidor, True)
                If DataMaxFecha.Tables(0).Rows.Count > 0 Then
                    MaxFecha = ExtraeCampo(DataMaxFecha.Tables(0).Rows(0)("Fecha"), "01/01/1999 00:00:00", "dd/MM/yy HH:mm:ss")
                    Data = New DataSet
                    ConsultaSQL("Select DetalleFacturas.* from DetalleFacturas left outer join Facturas on Facturas.Codigo=DetalleFacturas.Codigo" & _
                                " WHERE " & _
                                "Facturas.Fecha >='" & SqlFecha(MaxFecha, True) & "' AND LEFT(DetalleFacturas.Codigo,5) LIKE '___" & Comun.CodigoTerminal & "%' ORDER BY Fecha", Data, cn, True)
                    Data.Tables(0).TableName = "DetalleFacturas"
                    For Each Tabla In Data.Tables
                        For Each Fila In Tabla.Rows
                            Fila.SetAdded()
                            ' Same per-line stock reconciliation as for ticket lines.
                            If Fila("CodArticulo").ToString() <> "" Then
                                ActualizarStock(Fila("CodArticulo").ToString(), Fila("Talla").ToString())
                            End If
                        Next
                        Try
                            ' The join uses the server's Facturas rows that were just re-sent, so
                            ' the invoices must be processed before their lines.
                            EjecutaSQL("Delete DetalleFacturas from DetalleFacturas left outer join Facturas on Facturas.Codigo=DetalleFacturas.Codigo" & _
                                       " WHERE " & _
                                       "Facturas.Fecha >='" & SqlFecha(MaxFecha, True) & "' AND LEFT(DetalleFacturas.Codigo,5) LIKE '___" & Comun.CodigoTerminal & "%'", cnServidor, True, True)
                            DaDatos = New SqlDataAdapter("SELECT * FROM DetalleFacturas", cnServidor)
                            MyScriptBuilder.DataAdapter = DaDatos
                            DaDatos.InsertCommand = MyScriptBuilder.GetInsertCommand
                            DaDatos.Update(Tabla)
                            DaDatos.Dispose()
                        Catch ex1 As System.Threading.ThreadAbortException
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DaDatos.Dispose()
                        End Try
                    Next
                End If

                ' Pause between passes; a pass that fails the connection test waits the same ten
                ' seconds.
                System.Threading.Thread.Sleep(10000)

            Loop
        End If

    End Sub
    ''' <summary>
    ''' Sends local stock quantities for one article and size to the server under this terminal. It
    ''' reads the connection details again, loads the matching Stock rows from both databases, and
    ''' for each local row looks for the server row with the same article, size, size group,
    ''' warehouse and terminal. A missing row is inserted if its quantity is nonzero, and a row
    ''' whose quantity differs is updated.
    ''' </summary>
    Public Shared Sub ActualizarStock(ByVal CodArticulo As String, ByVal Talla As String)
        Dim cnLocal As New SqlConnection(Comun.CadenaConexion)
        Dim cnServidor As SqlConnection
        Dim _Servidor As String
        Dim _Base As String
        Dim _Usuario As String
        Dim _Pass As String
        Dim DatosConf As New DataSet
        Dim DatosLocales As New DataSet
        Dim DatosServidor As New DataSet
        ' Without a configuration row the method does nothing.
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", DatosConf, cnLocal, True)
        If DatosConf.Tables(0).Rows.Count > 0 Then
            _Servidor = ExtraeCampo(DatosConf.Tables(0).Rows(0)("Servidor"), "", "dd/MM/yy")
            _Base = ExtraeCampo(DatosConf.Tables(0).Rows(0)("BaseDatos"), "", "dd/MM/yy")
            _Usuario = ExtraeCampo(DatosConf.Tables(0).Rows(0)("Usuario"), "", "dd/MM/yy")
            _Pass = ExtraeCampo(DatosConf.Tables(0).Rows(0)("pass"), "", "dd/MM/yy")

            cnServidor = New SqlConnection("workstation id=" & _Servidor & ";data source=" & _Servidor & ";packet size=4096;user id=" & _Usuario & ";pwd=" & _Pass & ";initial catalog=" & _Base & ";Connect Timeout=5;")

            Try
                ConsultaSQL("Select * from Stock where Talla='" & TextoSQL(Talla) & "' and codArticulo='" & TextoSQL(CodArticulo) & "'", DatosLocales, cnLocal, True)

                ' The server query is not filtered by terminal; the DataView below narrows the
                ' rows to this terminal.
                ConsultaSQL("Select * from Stock where Talla='" & TextoSQL(Talla) & "' and codArticulo='" & TextoSQL(CodArticulo) & "'", DatosServidor, cnServidor, True)

                Dim Fila As DataRow
                Dim DatosT As DataTable
                Dim Condicion As String
                Dim VistaDatosServidor As DataView
                For Each Fila In DatosLocales.Tables(0).Rows
                    Condicion = "codArticulo='" & TextoSQL(Fila("CodArticulo")) & "' and Talla='" & TextoSQL(Fila("Talla")) & "'  and GrupoTallas='" & TextoSQL(Fila("GrupoTallas")) & "'  and CodAlmacen='" & TextoSQL(Fila("CodAlmacen")) & "' and CodTerminal='" & Comun.CodigoTerminal & "'"

                    ' The filter runs over the server rows already in memory, and only the first
                    ' row it keeps is compared below.
                    VistaDatosServidor = New DataView(DatosServidor.Tables(0), Condicion, "", DataViewRowState.CurrentRows)
                    DatosT = VistaDatosServidor.ToTable
                    If DatosT.Rows.Count = 0 Then
                        ' A local quantity of zero with no server row is not inserted.
                        If Fila("Cantidad") <> 0 Then
                            ' Str always writes a period as the decimal separator and puts a
                            ' leading space before non-negative numbers: 2.5 becomes " 2.5". New
                            ' server rows start with CantidadAnt and CantidadMin at 0.
                            EjecutaSQL("INSERT INTO stock (CodArticulo, CodAlmacen, Cantidad, CantidadAnt, CantidadMin, GrupoTallas, Talla, CodTerminal) VALUES ('" & _
                                        TextoSQL(Fila("codarticulo")) & "','" & TextoSQL(Fila("codAlmacen")) & "','" & Str(Fila("Cantidad")) & "','" & "0" & "','" & "0" & "','" & TextoSQL(Fila("GrupoTallas")) & "','" & TextoSQL(Fila("Talla")) & "','" & Comun.CodigoTerminal & "')", cnServidor, True, True)

                        End If

                    ElseIf Fila("Cantidad") <> DatosT.Rows(0)("Cantidad") Then
                        ' isnull lets a NULL size group or size on the server match the empty
                        ' string that TextoSQL returns for a local DBNull.
                        EjecutaSQL("UPDATE Stock SET Cantidad='" & Str(Fila("Cantidad")) & "' WHERE CodArticulo='" & TextoSQL(Fila("codarticulo")) & "' AND CodAlmacen='" & TextoSQL(Fila("CodAlmacen")) & "' AND isnull(GrupoTallas,'')='" & TextoSQL(Fila("GrupoTallas")) & "' AND isnull(Talla,'')='" & TextoSQL(Fila("Talla")) & "' AND CodTerminal='" & Comun.CodigoTerminal & "'", cnServidor, True, True)

                    End If
                Next


            Catch ex1 As System.Threading.ThreadAbortException
            Catch ex As Exception
                ' Any failure here, including an unreachable server, only shows a message; the
                ' calling loop carries on with the next line.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Gives "" for Nothing or DBNull and doubles each single quote, so 50'S becomes 50''S inside a
    ''' quoted SQL literal.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As Object) As String
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return CStr(Valor).Replace("'", "''")
    End Function

End Class
