' Lets the user view or annul what is selected on the form's three tabs: tickets (Tabla), closings
' (lstCierres) and entry/exit movements (lstEntSal), with VerTicket and Eliminar choosing the list
' from TabControl1.SelectedIndex. Annulling a ticket first reverses its stock effect line by line
' and then deletes its header, lines and movements, one transaction per ticket on Conexion2.
' Annulling closings or entry/exit movements deletes Movimientos rows by Fila in a single named
' transaction on Comun.Conexion. ConsultaParametros is the shared read helper: it runs whatever
' parameters the command already holds, so callers load them first. Each annulling method opens
' its connection itself and closes it in Finally, so the connection must be closed when they are
' called.
Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

    Private Sub VerTicket()
        ' SelectedIndex of -1 (no tab) also takes this branch, so the ticket list is the fallback
        ' here, unlike in Eliminar.
        If Me.TabControl1.SelectedIndex <= 0 Then
            ' Exactly one row is required; zero or several selected rows only show the warning.
            If Tabla.SelectedItems.Count <> 1 Then
                MsgBox("Seleccione un ticket para poder verlo", MsgBoxStyle.Information)
                Exit Sub
            Else
                Dim oFrm As New dlgVerTicket
                oFrm.Owner = Me
                oFrm.CodTicket = Tabla.SelectedItems(0).SubItems(1).Text
                ' Column 1 holds the ticket number, and a leading "D" marks a return, e.g. "D105"
                ' is titled "Devolución Nº D105" while "105" is titled "Ticket Nº 105".
                If Mid$(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) = "D" Then
                    oFrm.Text = "Devolución Nº " & Tabla.SelectedItems(0).SubItems(1).Text
                Else
                    oFrm.Text = "Ticket Nº " & Tabla.SelectedItems(0).SubItems(1).Text
                End If
                ' Opened modeless with Owner set, so several ticket viewers can stay open while
                ' the user keeps working on this form.
                oFrm.Show()
            End If
        Else
            If Me.TabControl1.SelectedIndex = 1 Then
                ' Unlike the ticket branch, a selection other than exactly one closing does
                ' nothing and shows no message.
                If lstCierres.SelectedItems.Count = 1 Then
                    Dim oFrm As New dlgControlCaja
                    oFrm.Owner = Me
                    ' Passed as ready-made SQL condition text that limits Fila to values below the
                    ' selected closing's Fila, which is column 1 of the row.
                    oFrm.CierreIndicado = " AND Fila < '" & lstCierres.SelectedItems(0).SubItems(1).Text & "'"
                    oFrm.FechaCierre = lstCierres.SelectedItems(0).SubItems(2).Text
                    oFrm.LetraSerie = cmbSeriesCierres.Text
                    oFrm.CodCajon = lstCierres.SelectedItems(0).SubItems(4).Text
                    oFrm.TerminalIni = lstCierres.SelectedItems(0).SubItems(3).Text
                    ' The terminal, series and drawer combos are locked so the dialog keeps the
                    ' values taken from the selected closing and the series combo above.
                    oFrm.cmbTerminales.Enabled = False
                    oFrm.cmbSerie.Enabled = False
                    oFrm.cmbCajones.Enabled = False
                    ' Modal, unlike the ticket viewer, so this form waits until the cash-control
                    ' dialog closes.
                    oFrm.ShowDialog()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation and then annuls every selected row of the active tab; an empty
    ''' selection does nothing. Any index other than 0 and 1, including -1, goes to the entry/exit
    ''' list.
    ''' </summary>
    Private Sub Eliminar()
        If Me.TabControl1.SelectedIndex = 0 Then
            If Tabla.SelectedItems.Count >= 1 Then
                Dim res As MsgBoxResult = MsgBox("¿Está seguro de anular el/los ticket/tickets seleccionado?", MsgBoxStyle.YesNo)
                If res = MsgBoxResult.Yes Then
                    AnularTicket()
                End If
            End If
        ElseIf Me.TabControl1.SelectedIndex = 1 Then
            If Me.lstCierres.SelectedItems.Count >= 1 Then
                Dim res As MsgBoxResult = MsgBox("¿Está seguro de anular el/los cierres seleccionados?" & vbNewLine & "Esta acción no elimina ningún ticket ni movimiento perteneciente a los cierres eliminados.", MsgBoxStyle.YesNo)
                If res = MsgBoxResult.Yes Then
                    AnularCierres()
                End If
            End If
        Else
            If Me.lstEntSal.SelectedItems.Count >= 1 Then
                Dim res As MsgBoxResult = MsgBox("¿Está seguro de anular el/los Movimiento/s de entrada/salida seleccionados?" & vbNewLine & "Esta acción no elimina ningún ticket ni movimiento perteneciente a los cierres eliminados.", MsgBoxStyle.YesNo)
                If res = MsgBoxResult.Yes Then
                    AnularEntSal()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each selected ticket, reads its lines and puts stock back: an ordinary article updates
    ''' its own stock row, and a composite article updates each component instead. Rows starting
    ''' with "D" are returns, so stock is lowered rather than raised. Each ticket is committed
    ''' before the next begins, so a failure on the third ticket rolls back only that one and leaves
    ''' the first two annulled.
    ''' </summary>
    Private Sub AnularTicket()

        Dim cmd As SqlClient.SqlCommand
        Dim Padre As Boolean
        Dim LstCompuesto() As String
        Dim tran As SqlClient.SqlTransaction = Nothing
        cmd = Conexion2.CreateCommand
        ' Open runs outside the Try, so it fails if Conexion2 is already open, and the Finally
        ' below is not reached in that case.
        Conexion2.Open()
        cmd.Connection = Conexion2
        Try
            Dim Consulta As String

            Dim DSArt As New DataSet
            Dim DS As New DataSet
            Dim LTick As New DataSet
            Dim DRLinT As DataRow
            Dim itm As ListViewItem
            Dim CantActual As Double
            Dim Padre2 As String
            Dim Hijo As String
            Dim Cantidad As String
            For Each itm In Tabla.SelectedItems
                ' A new transaction per ticket; it is set back to Nothing after Commit so the
                ' Catch rolls back only a transaction that is still pending.
                tran = Conexion2.BeginTransaction()
                cmd.Transaction = tran
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@NTicket", itm.SubItems(1).Text)
                ' LTick, DSArt and DS are reused for every query, and ConsultaParametros clears
                ' them before each fill.
                ConsultaParametros(cmd, "select * from Tickets where NTicket=@NTicket order by indice ", LTick)
                For Each DRLinT In LTick.Tables(0).Rows
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CodArticulo", CStr(ExtraeCampo(DRLinT.Item("CodArticulo"), "", "dd/MM/yy")))
                    ConsultaParametros(cmd, "Select * from articulos where codarticulo=@CodArticulo", DSArt)
                    If DSArt.Tables(0).Rows.Count > 0 Then
                        ' Padre and LstCompuesto are read from the article; a missing article is
                        ' treated as not composite.
                        Padre = ExtraeCampo(DSArt.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                        ' The component list is stored as "code$qty" entries joined by "|", e.g.
                        ' "A01$2|B07$1".
                        LstCompuesto = ExtraeCampo(DSArt.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
                    Else
                        Padre = False
                        LstCompuesto = New String() {}
                    End If
                    ' If no stock row matches article, warehouse, size group, size and container,
                    ' nothing is updated or inserted for this line.
                    If Padre = False Then
                        'Incrementar stock
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@CodArticulo", CStr(ExtraeCampo(DRLinT.Item("CodArticulo"), "", "dd/MM/yy")))
                        cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(DRLinT.Item("CodAlmacen"), "", "dd/MM/yy")))
                        cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(DRLinT.Item("GrupoTallas"), "", "dd/MM/yy")))
                        cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(DRLinT.Item("Talla"), "", "dd/MM/yy")))
                        cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(DRLinT.Item("CodEnvase"), "", "dd/MM/yy")))
                        ' The isnull(...,'') comparisons let a NULL column in stock match an
                        ' empty-string parameter read from the ticket line.
                        ConsultaParametros(cmd, "select * from stock where  codarticulo=@CodArticulo and codalmacen=@CodAlmacen and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase ", DS)
                        If DS.Tables(0).Rows.Count > 0 Then
                            ' Worked example with stock 10 and line quantity 2: an ordinary ticket
                            ' writes 12 back, and a return "D…" writes 8.
                            If Mid(itm.SubItems(1).Text, 1, 1) = "D" Then
                                ' The new quantity is computed in the application and written as
                                ' an absolute value, not as an increment done in SQL.
                                CantActual = ExtraeCampo(DS.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(DRLinT.Item("Cantidad"), 0, "dd/MM/yy")
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@Cantidad", CantActual)
                                cmd.Parameters.AddWithValue("@CodArticulo", CStr(ExtraeCampo(DRLinT.Item("CodArticulo"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(DRLinT.Item("GrupoTallas"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(DRLinT.Item("Talla"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(DRLinT.Item("CodEnvase"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(DRLinT.Item("CodAlmacen"), "", "dd/MM/yy")))
                                Consulta = "update stock set cantidad=@Cantidad where  codarticulo=@CodArticulo and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase and codalmacen=@CodAlmacen "
                                cmd.CommandText = Consulta
                                cmd.ExecuteNonQuery()

                            Else
                                CantActual = ExtraeCampo(DS.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(DRLinT.Item("Cantidad"), 0, "dd/MM/yy")
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@Cantidad", CantActual)
                                cmd.Parameters.AddWithValue("@CodArticulo", CStr(ExtraeCampo(DRLinT.Item("CodArticulo"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(DRLinT.Item("GrupoTallas"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(DRLinT.Item("Talla"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(DRLinT.Item("CodEnvase"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(DRLinT.Item("CodAlmacen"), "", "dd/MM/yy")))
                                Consulta = "update stock set cantidad=@Cantidad where  codarticulo=@CodArticulo and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase and codalmacen=@CodAlmacen "
                                cmd.CommandText = Consulta
                                cmd.ExecuteNonQuery()
                            End If
                        End If
                    Else
                        ' Only the components are adjusted; the composite article's own stock row
                        ' is never touched.
                        For Each Hijo In LstCompuesto
                            ' Empty entries, such as the one produced by a trailing "|", are
                            ' skipped.
                            If Hijo <> "" Then
                                ' For "A01$3", Padre2 is "A01" and Cantidad is "3". An entry
                                ' without "$" throws at index 1, which rolls back this ticket
                                ' through the Catch.
                                Padre2 = Hijo.Split("$"c)(0)
                                Cantidad = Hijo.Split("$"c)(1)
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@CodArticulo", Padre2)
                                ' Components are looked up with the parent line's warehouse, size
                                ' group, size and container.
                                cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(DRLinT.Item("CodAlmacen"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(DRLinT.Item("GrupoTallas"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(DRLinT.Item("Talla"), "", "dd/MM/yy")))
                                cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(DRLinT.Item("CodEnvase"), "", "dd/MM/yy")))
                                ConsultaParametros(cmd, "select * from stock where  codarticulo=@CodArticulo and codalmacen=@CodAlmacen and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase ", DS)
                                If DS.Tables(0).Rows.Count > 0 Then
                                    If Mid(itm.SubItems(1).Text, 1, 1) = "D" Then
                                        ' Cantidad is a string and is converted implicitly for the
                                        ' multiplication. Example: line quantity 2 with component
                                        ' "A01$3" moves 6 units, so stock 20 becomes 26 for a
                                        ' ticket and 14 for a return.
                                        CantActual = ExtraeCampo(DS.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - (ExtraeCampo(DRLinT.Item("Cantidad"), 0, "dd/MM/yy") * Cantidad)
                                        cmd.Parameters.Clear()
                                        cmd.Parameters.AddWithValue("@Cantidad", CantActual)
                                        cmd.Parameters.AddWithValue("@CodArticulo", Padre2)
                                        cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(DRLinT.Item("GrupoTallas"), "", "dd/MM/yy")))
                                        cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(DRLinT.Item("Talla"), "", "dd/MM/yy")))
                                        cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(DRLinT.Item("CodEnvase"), "", "dd/MM/yy")))
                                        cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(DRLinT.Item("CodAlmacen"), "", "dd/MM/yy")))
                                        Consulta = "update stock set cantidad=@Cantidad where codarticulo=@CodArticulo and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase and codalmacen=@CodAlmacen "
                                        cmd.CommandText = Consulta
                                        cmd.ExecuteNonQuery()
                                    Else
                                        CantActual = ExtraeCampo(DS.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + (ExtraeCampo(DRLinT.Item("Cantidad"), 0, "dd/MM/yy") * Cantidad)
                                        cmd.Parameters.Clear()
                                        cmd.Parameters.AddWithValue("@Cantidad", CantActual)
                                        cmd.Parameters.AddWithValue("@CodArticulo", Padre2)
                                        cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(DRLinT.Item("GrupoTallas"), "", "dd/MM/yy")))
                                        cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(DRLinT.Item("Talla"), "", "dd/MM/yy")))
                                        cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(DRLinT.Item("CodEnvase"), "", "dd/MM/yy")))
                                        cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(DRLinT.Item("CodAlmacen"), "", "dd/MM/yy")))
                                        Consulta = "update stock set cantidad=@Cantidad where  codarticulo=@CodArticulo and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase and codalmacen=@CodAlmacen "
                                        cmd.CommandText = Consulta
                                        cmd.ExecuteNonQuery()
                                    End If
                                End If
                            End If
                        Next
                    End If
                    'Fin de actualizar stock
                    DS.Clear()
                Next
                ' Deletion happens only after all lines have been processed, inside the same
                ' transaction, with @NTicket matching CabTicket and Tickets by NTicket and
                ' Movimientos by its Ticket column.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@NTicket", itm.SubItems(1).Text)
                Consulta = "DELETE FROM CabTicket WHERE NTicket=@NTicket"
                cmd.CommandText = Consulta
                cmd.ExecuteNonQuery()
                Consulta = "DELETE FROM Tickets WHERE NTicket=@NTicket"
                cmd.CommandText = Consulta
                cmd.ExecuteNonQuery()
                Consulta = "DELETE FROM Movimientos WHERE Ticket=@NTicket"
                cmd.CommandText = Consulta
                cmd.ExecuteNonQuery()
                tran.Commit()
                ' Set to Nothing so that a failure in the next iteration's BeginTransaction does
                ' not lead to a Rollback on this already committed transaction.
                tran = Nothing

            Next
            ' Rows are removed only after every ticket has committed. SelectedItems(0) is taken
            ' repeatedly because the selection shrinks with each removal.
            While Tabla.SelectedItems.Count > 0
                Tabla.Items.Remove(Tabla.SelectedItems(0))
            End While
        Catch ex As Exception
            ' tran is Nothing when the failure happens between tickets, and then there is nothing
            ' to roll back.
            If Not tran Is Nothing Then
                Try
                    tran.Rollback()
                Catch ex2 As Exception
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End Try
            End If
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine & "No se han podido eliminar los tickets seleccionados", MsgBoxStyle.Critical)
            ' GeneraTabla is called only on failure, because tickets committed before the failing
            ' one are already gone from the database while their rows are still listed.
            Call GeneraTabla()
        Finally
            Conexion2.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the command text, clears DS and fills it through an adapter built on cmd. The read
    ''' therefore uses cmd's connection, transaction and current parameters. CommandText is
    ''' overwritten, so callers set it again before ExecuteNonQuery. Clear keeps the tables, so
    ''' repeated fills land in the same Tables(0).
    ''' </summary>
    Private Sub ConsultaParametros(ByVal cmd As SqlClient.SqlCommand, ByVal Consulta As String, ByVal DS As DataSet)
        cmd.CommandText = Consulta
        DS.Clear()
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(DS)
        End Using
    End Sub
    ''' <summary>
    ''' Deletes the Movimientos row whose Fila matches column 1 of each selected closing. All rows
    ''' share one named transaction on Comun.Conexion, so the operation is all or nothing, unlike
    ''' AnularTicket's per-ticket commits.
    ''' </summary>
    Private Sub AnularCierres()
        Dim Consulta As String
        Dim comando As SqlClient.SqlCommand
        Dim DS As New DataSet
        comando = Comun.Conexion.CreateCommand
        Comun.Conexion.Open()
        ' The connection is opened and the transaction begun outside the Try, so a failure here
        ' skips the Finally and leaves the connection in whatever state Open left it.
        Dim tran As SqlClient.SqlTransaction = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        comando.Connection = Comun.Conexion
        comando.Transaction = tran
        Try
            For Each itm As ListViewItem In Me.lstCierres.SelectedItems
                comando.Parameters.Clear()
                comando.Parameters.AddWithValue("@Fila", itm.SubItems(1).Text)
                Consulta = "DELETE FROM Movimientos WHERE Fila=@Fila"
                comando.CommandText = Consulta
                comando.ExecuteNonQuery()
            Next
            tran.Commit()
            ' List rows are removed only after the commit succeeds, so on failure the list still
            ' matches the rolled-back database.
            While Me.lstCierres.SelectedItems.Count > 0
                Me.lstCierres.Items.Remove(Me.lstCierres.SelectedItems(0))
            End While
        Catch ex As Exception
            Try
                ' Rolled back by the name given at BeginTransaction.
                tran.Rollback("Transaccion")
            Catch ex2 As SqlClient.SqlException
                ' A transaction whose Connection is Nothing has already been completed, and in
                ' that case a failed rollback is not reported.
                If Not tran.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine & "No se han podido eliminar los cierres seleccionados", MsgBoxStyle.Critical)
        Finally
            Comun.Conexion.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as AnularCierres, but applied to the selected rows of the entry/exit list, still
    ''' deleting from Movimientos by the Fila in column 1, in one all-or-nothing transaction.
    ''' </summary>
    Private Sub AnularEntSal()
        Dim Consulta As String
        Dim comando As SqlClient.SqlCommand
        Dim DS As New DataSet
        comando = Comun.Conexion.CreateCommand
        Comun.Conexion.Open()
        Dim tran As SqlClient.SqlTransaction = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        comando.Connection = Comun.Conexion
        comando.Transaction = tran
        Try
            For Each itm As ListViewItem In Me.lstEntSal.SelectedItems
                comando.Parameters.Clear()
                comando.Parameters.AddWithValue("@Fila", itm.SubItems(1).Text)
                Consulta = "DELETE FROM Movimientos WHERE Fila=@Fila"
                comando.CommandText = Consulta
                comando.ExecuteNonQuery()
            Next
            ' Committed once for the whole selection; the rows then leave the list one by one
            ' through SelectedItems(0), since the selection shrinks with each removal.
            tran.Commit()
            While Me.lstEntSal.SelectedItems.Count > 0
                Me.lstEntSal.Items.Remove(Me.lstEntSal.SelectedItems(0))
            End While
        Catch ex As Exception
            Try
                ' On any failure the whole batch is undone, so none of the selected movements are
                ' deleted and the list is left unchanged.
                tran.Rollback("Transaccion")
            Catch ex2 As SqlClient.SqlException
                If Not tran.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine & "No se han podido eliminar los movimientos seleccionados", MsgBoxStyle.Critical)
        Finally
            Comun.Conexion.Close()
        End Try
    End Sub

End Class
