' Copies data from a remote SQL Server, addressed by lblIP and lbBaseDatos, into the database
' behind Conexion in up to three passes: catalog tables, tickets and movements of the other
' terminals, and invoices. Each table step follows one pattern. ConsultaSQL fills DS through the
' remote connection, every fetched row is marked Added, and inside one transaction on Conexion a
' DELETE clears the target rows before a SqlCommandBuilder-generated INSERT writes them through
' DataAdapter.Update. Catalog tables are replaced whole, while tickets, movements and invoices are
' replaced per terminal, by ticket number, date window or code prefix. Progreso, lblProgreso and
' txtLog report progress, and Application.DoEvents lets the form repaint between steps. Errors are
' only shown in a message box, so later steps still run.
Imports System.Data.SqlClient

Partial Public Class dlgComRemoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DS, CB, cnn, DA and Tran are shared by every step. Each section creates a fresh DS, command
    ''' builder and remote connection before its queries.
    ''' </summary>
    Private Sub LeerTerminal()
        Dim DS As DataSet
        Dim CB As SqlCommandBuilder
        Dim cnn As SqlConnection
        Dim DA As SqlDataAdapter
        Dim Tran As SqlTransaction
        ' The log is cleared once per run. Each section then appends timestamped lines in
        ' day/month/two-digit-year, 24-hour form.
        txtLog.Text = ""
        ' The three sections run in the order catalog, tickets, invoices, each only if its
        ' checkbox is set. None of them needs another to have run first.
        If ckLeerArticulos.Checked Then
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Importando Articulos" & vbCrLf
            'INICIO CONEXION REMOTA
            DS = New DataSet

            CB = New SqlCommandBuilder
            ' The remote connection is built from the IP and database labels plus the stored
            ' remote credentials. Connect Timeout=5 makes an unreachable host fail after five
            ' seconds instead of the longer default wait.
            cnn = New SqlConnection("workstation id=" & lblIP.Text & ";data source=" & lblIP.Text & ";packet size=4096;user id=" & UsuarioRemoto & ";pwd=" & PasswordRemoto & ";initial catalog=" & lbBaseDatos.Text & ";Connect Timeout=5;")
            ' Ten catalog tables each advance the bar once, so it ends this section at 10 of 13
            ' before being reset to 0.
            Progreso.Maximum = 13
            Progreso.Value = 0
            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Articulos"
            ' DoEvents lets the form repaint the label and bar before the blocking query. It also
            ' processes any pending user input while this method is still running.
            Application.DoEvents()
            ' Fills DS from the remote database through cnn. The steps that follow take the
            ' fetched rows from DS.Tables(0).
            ConsultaSQL("Select * from Articulos", DS, cnn, True)
            DS.Tables(0).TableName = "Articulos"

            ' Walks every table in DS and writes each one with the DELETE and INSERT below, so DS
            ' is expected to hold just the fetched result.
            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    ' SetAdded requires a row to be Unchanged, which is how a DataAdapter fill
                    ' leaves rows by default, and marks it Added. Update then issues one INSERT
                    ' per remote row; rows left Unchanged would be skipped.
                    dr.SetAdded()
                Next
                Try
                    ' The whole local table is emptied before the remote rows are inserted, so the
                    ' result is a full replacement, not a merge. Both run in one transaction, and
                    ' closing the connection in Finally rolls back what was not committed, so a
                    ' failed insert leaves the local table as it was.
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    ' Tran is passed here because SqlClient requires every command on a connection
                    ' with a pending local transaction to carry that transaction.
                    Call New SqlCommand("Delete from Articulos", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM Articulos", Conexion)
                    ' The command builder runs this select to read the table's schema when it
                    ' generates the INSERT. Without Tran set, it would throw because Conexion has
                    ' a pending transaction. Only columns are read; no rows are loaded into dt.
                    DA.SelectCommand.Transaction = Tran
                    ' One builder serves every table. It is rebound to each new adapter before
                    ' GetInsertCommand, so the INSERT matches the current table's columns.
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    ' Sends one INSERT per Added row inside Tran. With zero remote rows nothing is
                    ' sent, and the Commit leaves the table empty.
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    ' The error is only displayed. The loop and the tables after it still run, so
                    ' one failed table does not stop the rest of the import.
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next
            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Proveedores"
            Application.DoEvents()
            ' Each catalog table commits in its own transaction, so a failure here leaves
            ' Articulos already replaced. The tables that follow repeat the same replace pattern
            ' one at a time.
            ConsultaSQL("Select * from ProveedoresArt", DS, cnn, True)
            DS.Tables(0).TableName = "ProveedoresArt"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from ProveedoresArt", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM ProveedoresArt", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Codigos Barras"
            Application.DoEvents()
            ConsultaSQL("Select * from CodigosBarras", DS, cnn, True)
            DS.Tables(0).TableName = "CodigosBarras"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from CodigosBarras", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM CodigosBarras", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Codigos Barras Tallas y Colores"
            Application.DoEvents()
            ConsultaSQL("Select * from CodigosBarrasT", DS, cnn, True)
            DS.Tables(0).TableName = "CodigosBarrasT"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from CodigosBarrasT", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM CodigosBarrasT", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Familias"
            Application.DoEvents()
            ConsultaSQL("Select * from Familias", DS, cnn, True)
            DS.Tables(0).TableName = "Familias"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from Familias", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM Familias", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Marcas"
            Application.DoEvents()
            ConsultaSQL("Select * from Marcas", DS, cnn, True)
            DS.Tables(0).TableName = "Marcas"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from Marcas", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM Marcas", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Temporadas"
            Application.DoEvents()
            ' The step labelled Temporadas reads and replaces GruposTallas.
            ConsultaSQL("Select * from GruposTallas", DS, cnn, True)
            DS.Tables(0).TableName = "GruposTallas"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from GruposTallas", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM GruposTallas", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Tallas"
            Application.DoEvents()
            ConsultaSQL("Select * from Tallas", DS, cnn, True)
            DS.Tables(0).TableName = "Tallas"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from Tallas", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM Tallas", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Grupos Colores"
            Application.DoEvents()
            ConsultaSQL("Select * from GruposColores", DS, cnn, True)
            DS.Tables(0).TableName = "GruposColores"
            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from GruposColores", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM GruposColores", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

            Progreso.Value += 1
            lblProgreso.Text = "Actualizando Colores"
            Application.DoEvents()
            ConsultaSQL("Select * from Colores", DS, cnn, True)
            DS.Tables(0).TableName = "Colores"

            For Each dt As DataTable In DS.Tables
                For Each dr As DataRow In dt.Rows
                    dr.SetAdded()
                Next
                Try
                    If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                    Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    Call New SqlCommand("Delete from Colores", Conexion, Tran).ExecuteNonQuery()
                    DA = New SqlDataAdapter("SELECT * FROM Colores", Conexion)
                    DA.SelectCommand.Transaction = Tran
                    CB.DataAdapter = DA
                    'Aunque no haga ninguna comparación, la hago
                    DA.InsertCommand = CB.GetInsertCommand
                    DA.Update(dt)
                    Tran.Commit()
                    DA.Dispose()
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                    DA.Dispose()
                Finally
                    Conexion.Close()
                End Try
            Next

        End If

        ' Resets the bar between sections. The ticket section sets its own maximum for each
        ' terminal.
        Progreso.Value = 0

        If ckTickets.Checked Then

            Dim Terminales As DataSet
            Terminales = New DataSet
            ' Terminal codes come from lstTerminales through the two-argument ConsultaSQL, without
            ' the remote connection. Each code becomes the filter for ticket numbers and movements
            ' below.
            ConsultaSQL("Select NTerminal as codigo from lstTerminales", Terminales)
            For Each terminal As DataRow In Terminales.Tables(0).Rows
                'sumamos si el terminal no es el nuestro
                If terminal.Item("Codigo") <> CodigoTerminal Then
                    ' Single quotes are doubled because CodTerm is pasted into SQL literals below.
                    ' A code such as A'B becomes A''B inside the quotes.
                    Dim CodTerm As String = Replace(terminal("Codigo").ToString, "'", "''")
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Importando Tickets" & vbCrLf
                    'INICIO CONEXION REMOTA
                    DS = New DataSet

                    CB = New SqlCommandBuilder
                    cnn = New SqlConnection("workstation id=" & lblIP.Text & ";data source=" & lblIP.Text & ";packet size=4096;user id=" & UsuarioRemoto & ";pwd=" & PasswordRemoto & ";initial catalog=" & lbBaseDatos.Text & ";Connect Timeout=5;")
                    ' This is recomputed for every terminal. With 4 rows in lstTerminales, the
                    ' maximum is 3 * 3 = 9, leaving out the own terminal. The value restarts at 0
                    ' for each terminal and reaches 3 after its three steps.
                    Progreso.Maximum = 3 * (Terminales.Tables(0).Rows.Count - 1)
                    Progreso.Value = 0
                    Progreso.Value += 1
                    lblProgreso.Text = "Actualizando CabTicket"
                    Application.DoEvents()

                    Dim Temporal As DataSet
                    Dim Fecha As Date
                    Temporal = New DataSet
                    ' Finds the newest Fecha_Hora among this terminal's tickets, placed in row 0
                    ' by the descending order. LEFT(NTicket,5) LIKE 'T__' + code + '%' keeps
                    ' numbers that start with T, R or D, then any two characters, then the code.
                    ' With code 07, TAB07123 matches and TAB17123 does not.
                    ConsultaSQL("Select Fecha_Hora as Fecha from Cabticket  WHERE LEFT(NTicket,5) LIKE 'T__" & CodTerm & "%' OR LEFT(NTicket,5) LIKE 'R__" & CodTerm & "%' OR LEFT(NTicket,5) LIKE 'D__" & CodTerm & "%' ORDER BY Fecha_Hora desc", Temporal)
                    If Temporal.Tables(0).Rows.Count > 0 Then
                        Fecha = ExtraeCampo(Temporal.Tables(0).Rows(0).Item("Fecha"), "01/01/1900 00:00:00", "dd/MM/yy HH:mm:ss")
                    Else
                        ' With no tickets for this terminal yet, the window starts at the fixed
                        ' earliest date in the code, so the remote query returns all of this
                        ' terminal's tickets.
                        Fecha = "01/01/1900 00:00:00"
                    End If
                    ' Pulls remote tickets flagged modificado=1 or dated at or after Fecha. The >=
                    ' fetches the newest ticket already held a second time. That does no harm
                    ' because each fetched ticket is deleted by number before the insert.
                    ConsultaSQL("Select * from CabTicket where (modificado=1 or fecha_hora>='" & SqlFecha(Fecha, True) & "') and (LEFT(NTicket,5) LIKE 'T__" & CodTerm & "%' OR LEFT(NTicket,5) LIKE 'R__" & CodTerm & "%' OR LEFT(NTicket,5) LIKE 'D__" & CodTerm & "%')", DS, cnn, True)
                    DS.Tables(0).TableName = "CabTicket"

                    For Each dt As DataTable In DS.Tables
                        Try
                            If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                            Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                            For Each dr As DataRow In dt.Rows
                                dr.SetAdded()
                                ' Each fetched header is marked Added and its existing copy is
                                ' deleted by NTicket in the same transaction. Re-imported or
                                ' modified tickets therefore replace their old rows instead of
                                ' duplicating them. All deletes run before Update inserts
                                ' anything.
                                Call New SqlCommand("Delete from CabTicket where (nticket='" & Replace(dr.Item("NTicket").ToString, "'", "''") & "')", Conexion, Tran).ExecuteNonQuery()
                            Next
                            ' No WHERE clause is needed here, because this select only supplies
                            ' the schema for the generated INSERT.
                            DA = New SqlDataAdapter("SELECT * FROM CabTicket ", Conexion)
                            DA.SelectCommand.Transaction = Tran
                            CB.DataAdapter = DA
                            'Aunque no haga ninguna comparación, la hago
                            DA.InsertCommand = CB.GetInsertCommand
                            DA.Update(dt)
                            ' Headers commit in their own transaction before the lines are
                            ' fetched, so a failure in the Tickets step leaves the new headers in
                            ' place.
                            Tran.Commit()
                            DA.Dispose()
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DA.Dispose()
                        Finally
                            Conexion.Close()
                        End Try
                    Next
                    Progreso.Value += 1
                    lblProgreso.Text = "Actualizando Tickets"
                    Application.DoEvents()

                    ' Ticket lines are selected through the join with CabTicket, which supplies
                    ' the header date. Lines therefore follow the same modificado/date window and
                    ' terminal prefix as the headers. This must run before the Modificado flags
                    ' are cleared below, or modified tickets' lines would no longer be selected.
                    ConsultaSQL("Select Tickets.* from Tickets LEFT OUTER JOIN CabTicket on Cabticket.NTicket=Tickets.Nticket  where (modificado=1 or CabTicket.fecha_hora>='" & SqlFecha(Fecha, True) & "') and (LEFT(Tickets.NTicket,5) LIKE 'T__" & CodTerm & "%' OR LEFT(Tickets.NTicket,5) LIKE 'R__" & CodTerm & "%' OR LEFT(Tickets.NTicket,5) LIKE 'D__" & CodTerm & "%')", DS, cnn, True)
                    DS.Tables(0).TableName = "Tickets"

                    For Each dt As DataTable In DS.Tables
                        Try
                            If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                            Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                            For Each dr As DataRow In dt.Rows
                                dr.SetAdded()
                                ' One DELETE runs per line row, so a ticket with three lines
                                ' issues the same delete three times and only the first removes
                                ' anything. Every old line of a fetched ticket is removed,
                                ' including lines no longer present remotely.
                                Call New SqlCommand("Delete  from Tickets  where (nticket='" & Replace(dr.Item("NTicket").ToString, "'", "''") & "')", Conexion, Tran).ExecuteNonQuery()
                            Next
                            DA = New SqlDataAdapter("SELECT * FROM Tickets ", Conexion)
                            DA.SelectCommand.Transaction = Tran
                            CB.DataAdapter = DA
                            'Aunque no haga ninguna comparación, la hago
                            DA.InsertCommand = CB.GetInsertCommand
                            DA.Update(dt)
                            Tran.Commit()
                            DA.Dispose()
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DA.Dispose()
                        Finally
                            Conexion.Close()
                        End Try
                    Next
                    ' This clears Modificado on the remote database (cnn) for this terminal's
                    ' tickets, so the next run skips them unless they change again.
                    ' It runs even when the inserts above raised, because those errors are caught
                    ' and only shown.
                    EjecutaSQL("UPDATE CabTicket SET Modificado=0 WHERE Modificado=1 AND (LEFT(NTicket,5) LIKE 'T__" & CodTerm & "%' OR LEFT(NTicket,5) LIKE 'R__" & CodTerm & "%' OR LEFT(NTicket,5) LIKE 'D__" & CodTerm & "%')", cnn, True, True)
                    Progreso.Value += 1
                    lblProgreso.Text = "Actualizando Movimientos"
                    Application.DoEvents()

                    ' MAX without GROUP BY returns exactly one row, and it holds NULL when the
                    ' terminal has no movements. The Count test passes either way, and the value
                    ' goes to ExtraeCampo together with its fallback string. Movements are
                    ' filtered on the CodTerminal column rather than on a ticket prefix.
                    ConsultaSQL("Select max(Fecha) as Fecha from Movimientos where codTerminal='" & CodTerm & "'", Temporal)
                    If Temporal.Tables(0).Rows.Count > 0 Then
                        Fecha = ExtraeCampo(Temporal.Tables(0).Rows(0).Item("Fecha"), "01/01/1900 00:00:00", "dd/MM/yy HH:mm:ss")
                    End If

                    ' The window includes Fecha, so movements at the newest date already held are
                    ' fetched again.
                    ConsultaSQL("Select * from Movimientos where fecha>='" & SqlFecha(Fecha, True) & "' and CodTerminal='" & CodTerm & "'", DS, cnn, True)
                    DS.Tables(0).TableName = "Movimientos"
                    For Each dt As DataTable In DS.Tables
                        For Each dr As DataRow In dt.Rows
                            dr.SetAdded()
                        Next
                        Try
                            If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                            Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                            ' Deletes exactly the window the remote select covered, the same date
                            ' and terminal, so rows at the boundary date are replaced rather than
                            ' duplicated. Rows older than Fecha are never touched.
                            Call New SqlCommand("Delete from Movimientos where fecha>='" & SqlFecha(Fecha, True) & "' and codterminal='" & CodTerm & "'", Conexion, Tran).ExecuteNonQuery()
                            DA = New SqlDataAdapter("SELECT * FROM Movimientos ", Conexion)
                            DA.SelectCommand.Transaction = Tran
                            CB.DataAdapter = DA
                            'Aunque no haga ninguna comparación, la hago
                            DA.InsertCommand = CB.GetInsertCommand
                            DA.Update(dt)
                            Tran.Commit()
                            DA.Dispose()
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                            DA.Dispose()
                        Finally
                            Conexion.Close()
                        End Try
                    Next

                End If
            Next
            ' Shown after all terminals are processed, including when every row was the own
            ' terminal or lstTerminales was empty.
            lblProgreso.Text = "Actualizcion completada"
            Application.DoEvents()

        End If

        If ckFacturas.Checked Then
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Importando Facturas" & vbCrLf
            'INICIO CONEXION REMOTA
            DS = New DataSet

            CB = New SqlCommandBuilder
            cnn = New SqlConnection("workstation id=" & lblIP.Text & ";data source=" & lblIP.Text & ";packet size=4096;user id=" & UsuarioRemoto & ";pwd=" & PasswordRemoto & ";initial catalog=" & lbBaseDatos.Text & ";Connect Timeout=5;")

            Dim dsTerm As DataSet
            dsTerm = New DataSet
            ' Invoices iterate lstTerminales, as tickets do, and the own terminal is skipped.
            ConsultaSQL("Select NTerminal as codigo from lstTerminales", dsTerm)

            ' This allows two steps (Facturas and DetalleFacturas) per row of lstTerminales. With 3
            ' terminals the maximum is 6.
            Progreso.Maximum = 2 * dsTerm.Tables(0).Rows.Count
            Progreso.Value = 0
            For Each term As DataRow In dsTerm.Tables(0).Rows
                If term.Item("Codigo") <> CodigoTerminal Then
                Dim CodTerm As String = Replace(term.Item("Codigo").ToString, "'", "''")
                ' The skipped own-terminal row never advances the bar. With 3 terminals, the value
                ' therefore stops at 4.
                Progreso.Value += 1
                lblProgreso.Text = "Actualizando Facturas"
                Application.DoEvents()
                ' Invoices are matched by position: any three characters and then the terminal
                ' code within the first five. Code 07 matches FAC07001 but not FAC17001. There is
                ' no date window, so all of this terminal's invoices are fetched on each run.
                ConsultaSQL("Select * from Facturas WHERE LEFT(Codigo,5) LIKE '___" & CodTerm & "%'", DS, cnn, True)
                DS.Tables(0).TableName = "Facturas"

                For Each dt As DataTable In DS.Tables
                    For Each dr As DataRow In dt.Rows
                        dr.SetAdded()
                    Next
                    Try
                        If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                        Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                        ' Deletes every invoice with this terminal prefix and then reinserts the
                        ' remote set, so invoices removed remotely also disappear here.
                        Call New SqlCommand("Delete from Facturas WHERE LEFT(Codigo,5) LIKE '___" & CodTerm & "%'", Conexion, Tran).ExecuteNonQuery()
                        ' The WHERE only narrows the select the builder reads for the schema. The
                        ' generated INSERT does not depend on it.
                        DA = New SqlDataAdapter("SELECT * FROM Facturas WHERE LEFT(Codigo,5) LIKE '___" & CodTerm & "%'", Conexion)
                        DA.SelectCommand.Transaction = Tran
                        CB.DataAdapter = DA
                        'Aunque no haga ninguna comparación, la hago
                        DA.InsertCommand = CB.GetInsertCommand
                        DA.Update(dt)
                        Tran.Commit()
                        DA.Dispose()
                    Catch ex As Exception
                        MsgBox("Error:" & ex.Message)
                        DA.Dispose()
                    Finally
                        Conexion.Close()
                    End Try
                Next

                Progreso.Value += 1
                lblProgreso.Text = "Actualizando DetalleFacturas"
                Application.DoEvents()
                ConsultaSQL("Select * from DetalleFacturas WHERE LEFT(Codigo,5) LIKE '___" & CodTerm & "%'", DS, cnn, True)
                ' Invoice lines are replaced by the same prefix in a separate transaction, after
                ' their headers have already been committed.
                DS.Tables(0).TableName = "DetalleFacturas"

                For Each dt As DataTable In DS.Tables
                    For Each dr As DataRow In dt.Rows
                        dr.SetAdded()
                    Next
                    Try
                        If Conexion.State <> ConnectionState.Open Then Conexion.Open()
                        Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                        Call New SqlCommand("Delete from DetalleFacturas WHERE LEFT(Codigo,5) LIKE '___" & CodTerm & "%'", Conexion, Tran).ExecuteNonQuery()
                        DA = New SqlDataAdapter("SELECT * FROM DetalleFacturas WHERE LEFT(Codigo,5) LIKE '___" & CodTerm & "%'", Conexion)
                        DA.SelectCommand.Transaction = Tran
                        CB.DataAdapter = DA
                        'Aunque no haga ninguna comparación, la hago
                        DA.InsertCommand = CB.GetInsertCommand
                        DA.Update(dt)
                        Tran.Commit()
                        DA.Dispose()
                    Catch ex As Exception
                        MsgBox("Error:" & ex.Message)
                        DA.Dispose()
                    Finally
                        Conexion.Close()
                    End Try
                Next
                End If
            Next

        End If

        ' Leaves the bar empty when the run ends, whichever sections ran.
        Progreso.Value = 0

        'FIN DE LEER TERMINAL
    End Sub


End Class
