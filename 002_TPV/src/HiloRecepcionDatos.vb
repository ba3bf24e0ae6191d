Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
''' <summary>
''' Shared routines that copy delivery notes pending transfer from a remote SQL Server into the
''' local database. They adjust local stock and copy the article and barcode rows the notes refer
''' to.
''' </summary>
Public Class HiloRecepcionDatos
    ''' <summary>
    ''' Polling form: it reads the remote server settings once, then loops with no exit condition.
    ''' Each pass imports every remote note for this terminal whose transpaso is 0, then sleeps ten
    ''' seconds before the next pass.
    ''' </summary>
    Public Shared Sub RecepcionNuevosDatos()
        Dim TablaTemporal As New DataSet
        Dim NoAEliminar As Boolean
        Dim AlbaranesProveObtenidos As Boolean = False

        Dim MiConexionR As SqlConnection
        Dim MiConexionL As SqlConnection
        Dim DatasetTemporal As DataSet
        ' Declared once and reused for every Articulos and CodigosBarrasT copy below.
        Dim adap As SqlDataAdapter
        Dim servidor As String
        Dim Usuario As String
        Dim Pass As String
        Dim BaseDatos As String = ""
        ' The local connection is built from CadenaConexion. It serves the configuration read, the
        ' numbering query, the local transaction and the article copy, and it is opened and closed
        ' several times per note.
        MiConexionL = New SqlConnection(CadenaConexion)

        DatasetTemporal = New DataSet
        ' Only the first Configuracion row is used; its four fields build the remote connection
        ' string.
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", DatasetTemporal, MiConexionL, True)

        If DatasetTemporal.Tables(0).Rows.Count > 0 Then
            servidor = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("Servidor"), "", "dd/MM/yy")
            BaseDatos = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("BaseDatos"), "", "dd/MM/yy")
            Usuario = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("Usuario"), "", "dd/MM/yy")
            Pass = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("pass"), "", "dd/MM/yy")
        Else
            ' Without a configuration row the routine returns before entering the polling loop.
            Exit Sub
        End If
        Do
            ' A new remote connection object is built on each pass from the same settings. Connect
            ' Timeout=5 limits each failed attempt to about five seconds before the catch below
            ' runs.
            MiConexionR = New SqlConnection("workstation id=" & servidor & ";data source=" & servidor & ";packet size=4096;user id=" & Usuario & ";pwd=" & Pass & ";initial catalog=" & BaseDatos & ";Connect Timeout=5;")
            ' An abort lands in the empty ThreadAbortException handler, but the runtime rethrows
            ' it when the handler ends, so the thread still stops.
            Try
                ' The Open and immediate Close only probe whether the remote server is reachable;
                ' the queries below open the connection again as they need.
                MiConexionR.Open()
                MiConexionR.Close()
            Catch ex As Threading.ThreadAbortException        'Si se aborta el proceso no ejecutara la recepcion
            Catch ex As Exception
                ' On any connection failure the pass waits ten seconds and jumps to salto. This
                ' skips the sleep at the end of the loop, so the wait is not doubled.
                Threading.Thread.Sleep(10000)
                GoTo salto
            End Try

            ' Only notes addressed to this terminal's CodigoTerminal and not yet marked
            ' transferred are selected. A note this routine sets to transpaso=1 is skipped on
            ' later passes.
            ConsultaSQL("SELECT * FROM albaraness WHERE codTerminal='" & CodigoTerminal & "' AND transpaso=0", TablaTemporal, MiConexionR, True)
            Dim Cod As String
            ' Each note gets its own pair of transactions, so a failure rolls back only that
            ' note's changes.
            For Each dtrWorkRow As DataRow In TablaTemporal.Tables(0).Rows
                Dim NuevoCodigo As String
                Dim adaptador As SqlDataAdapter
                Dim MiComando As SqlCommand
                Dim DTE As New DataSet
                Dim DTL As New DataSet
                Dim dts As New DataSet
                ' A non-empty AlbaranTerm means the note was imported before and already owns a
                ' local code. The same code is reused, so the old local copy is replaced rather
                ' than duplicated.
                If ExtraeCampo(dtrWorkRow.Item("AlbaranTerm"), "", "dd/MM/yy") <> "" Then
                    AlbaranesProveObtenidos = True
                    NuevoCodigo = ExtraeCampo(dtrWorkRow.Item("AlbaranTerm"), "", "dd/MM/yy")
                Else
                    'Ultimo numeroAlbaran
                    Cod = Format(Now, "yy")
                    AlbaranesProveObtenidos = False
                    ' This builds the next local code. Cod is the two-digit current year, the
                    ' query takes the highest five-character counter among local notes with that
                    ' prefix, and one is added. For example, in year 24 with a highest counter of
                    ' 00041, the sum is 42; filled to five characters with "0", the code becomes
                    ' 2400042.
                    ConsultaSQL("SELECT max(right(codAlbaran,5)) FROM albaranes WHERE LEFT(codAlbaran,2)='" & Cod & "'", DTE, MiConexionL, True)
                    ' The "00000" argument is what ExtraeCampo receives when no local note carries
                    ' this year's prefix and MAX returns NULL. CDbl turns the text counter into a
                    ' number before the addition.
                    NuevoCodigo = RellenaCar(CDbl(ExtraeCampo(DTE.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy")) + 1, 5, "0")
                    NuevoCodigo = Cod & NuevoCodigo
                End If
                ' AEliminar picks the branch below. When NoAEliminar is True, the remote note and
                ' its lines are deleted and no local note is rebuilt; when False, the local note
                ' is rebuilt from the remote lines.
                NoAEliminar = ExtraeCampo(dtrWorkRow.Item("AEliminar"), False, "dd/MM/yy")
                ' Both transactions start as Nothing so the handler can tell whether each one was
                ' begun before a failure.
                Dim mitransaccion As SqlTransaction = Nothing
                Dim mitransaccion2 As SqlTransaction = Nothing
                Try
                    ' DTL holds the lines of the local note last imported under NuevoCodigo, and
                    ' is empty on a first import. DTE holds this note's remote lines and drives
                    ' both the rebuild and the article copy.
                    ConsultaSQL("SELECT * FROM albaraneslineas WHERE codAlbaran='" & NuevoCodigo & "'", DTL, MiConexionL, True)
                    ConsultaSQL("SELECT * FROM albaraneslineass WHERE codAlbaran='" & dtrWorkRow.Item("Codigo") & "'", DTE, MiConexionR, True)

                    ' The connections are opened explicitly because a transaction needs an open
                    ' connection. Writes below run in one transaction per database, and the two
                    ' are committed separately rather than as one distributed transaction.
                    MiConexionL.Open()
                    MiConexionR.Open()
                    MiComando = MiConexionR.CreateCommand()
                    mitransaccion = MiConexionR.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    MiComando.Transaction = mitransaccion
                    MiComando.Connection = MiConexionR

                    Dim MiComando2 As SqlCommand
                    MiComando2 = MiConexionL.CreateCommand()
                    mitransaccion2 = MiConexionL.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    MiComando2.Transaction = mitransaccion2
                    MiComando2.Connection = MiConexionL

                    ' This reverses the stock effect of the previous import. Each old local line's
                    ' quantity is subtracted from the matching Stock row before the old lines are
                    ' deleted, so re-importing a note does not count its goods twice.
                    For Each dtrWorkRowDTL As DataRow In DTL.Tables(0).Rows        'Recorremos cada una de las lineas por si hay que quitar del stock
                        ' Str writes a period as the decimal separator whatever the regional
                        ' settings, so the literal reads the same on any machine. isnull on
                        ' GrupoTallas and Talla lets a NULL in Stock match an empty value from the
                        ' line.
                        MiComando2.CommandText = "UPDATE Stock SET Cantidad=(Cantidad - " & Str(dtrWorkRowDTL.Item("Cantidad")) & ") WHERE CodArticulo='" & dtrWorkRowDTL.Item("codarticulo") & "' AND CodAlmacen='" & dtrWorkRowDTL.Item("CodAlmacen") & "' AND isnull(GrupoTallas,'')='" & dtrWorkRowDTL.Item("GrupoTallas") & "' AND isnull(Talla,'')='" & dtrWorkRowDTL.Item("Talla") & "'"
                        ' ExecuteNonQuery returns the affected row count. Zero means no Stock row
                        ' exists for this article, warehouse, size group and size, so one is
                        ' inserted with CantidadAnt and CantidadMin at 0.
                        If MiComando2.ExecuteNonQuery <= 0 Then
                            MiComando2.CommandText = "INSERT INTO Stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla) VALUES ('" & dtrWorkRowDTL.Item("codarticulo") & "','" & dtrWorkRowDTL.Item("codAlmacen") & "','" & Str(dtrWorkRowDTL.Item("Cantidad")) & "','" & "0" & "','" & "0" & "','" & dtrWorkRowDTL.Item("GrupoTallas") & "','" & dtrWorkRowDTL.Item("Talla") & "')"
                            MiComando2.ExecuteNonQuery()
                        End If
                    Next
                    ' The old local header and lines under NuevoCodigo are deleted in both
                    ' branches; the False branch then recreates them from the remote data.
                    MiComando2.CommandText = "DELETE FROM Albaranes WHERE CodAlbaran='" & NuevoCodigo & "'"
                    MiComando2.ExecuteNonQuery()
                    MiComando2.CommandText = "DELETE FROM AlbaranesLineas WHERE CodAlbaran='" & NuevoCodigo & "'"
                    MiComando2.ExecuteNonQuery()
                    ' In this branch the remote note and its lines are removed inside the remote
                    ' transaction, so they disappear only if the remote commit succeeds.
                    If NoAEliminar = True Then
                        'Eliminamos el albaran pendiente de traspaso
                        MiComando.CommandText = "DELETE FROM Albaraness WHERE Codigo='" & dtrWorkRow.Item("codigo") & "'"
                        MiComando.ExecuteNonQuery()
                        MiComando.CommandText = "DELETE FROM AlbaranesLineass WHERE CodAlbaran='" & dtrWorkRow.Item("Codigo") & "'"
                        MiComando.ExecuteNonQuery()
                    End If
                    If NoAEliminar = False Then
                        ' The header is stored with serie 'A', the remote Codigo as
                        ' albaranproveedor and ProvTerm as supplier, with "00000" passed for an
                        ' empty supplier. The date is sent as a string in dd/MM/yyyy HH:mm:ss
                        ' form, not as a DateTime, so the server performs the conversion.
                        MiComando2.CommandText = "INSERT INTO Albaranes(codalbaran,serie,albaranproveedor,codproveedor,fecha,observaciones) VALUES(@codalbaran,'A',@albaranproveedor,@codproveedor,@fecha,@observaciones)"
                        MiComando2.Parameters.AddWithValue("@codalbaran", NuevoCodigo)
                        MiComando2.Parameters.AddWithValue("@albaranproveedor", ExtraeCampo(dtrWorkRow.Item("Codigo"), "", "dd/MM/yy"))
                        MiComando2.Parameters.AddWithValue("@codproveedor", ExtraeCampo(dtrWorkRow.Item("ProvTerm"), "00000", "dd/MM/yy"))
                        MiComando2.Parameters.AddWithValue("@fecha", Format(Now(), "dd/MM/yyyy HH:mm:ss"))
                        MiComando2.Parameters.AddWithValue("@observaciones", ExtraeCampo(dtrWorkRow.Item("Observaciones"), "", "dd/MM/yy"))
                        MiComando2.ExecuteNonQuery()
                        ' The same command carries the text statements that follow, so its
                        ' parameters are cleared once the header is inserted.
                        MiComando2.Parameters.Clear()
                        For Each dtrWorkRowDTE As DataRow In DTE.Tables(0).Rows        'Recorremos cada una de las lineas por si hay que actualizar el stock en el servidor
                            ' Each remote line is copied under NuevoCodigo with serie 'A'. Commas
                            ' in precio and importe are replaced by periods so the text serves as
                            ' a SQL decimal literal, and cantidad passes through TextoNumerico
                            ' before CDbl and Str.
                            MiComando2.CommandText = "INSERT INTO AlbaranesLineas(codalbaran,cdlinea,cantidad,codarticulo,GrupoTallas,Talla,codalmacen,precio,importe,Serie) VALUES('" & NuevoCodigo & "','" & dtrWorkRowDTE.Item("cdLinea") & "','" & Str(CDbl(TextoNumerico(dtrWorkRowDTE.Item("cantidad"), "0", -1))) & "','" & dtrWorkRowDTE.Item("codarticulo") & "','" & dtrWorkRowDTE.Item("GrupoTallas") & "','" & dtrWorkRowDTE.Item("Talla") & "','" & dtrWorkRowDTE.Item("codalmacen") & "','" & Replace(dtrWorkRowDTE.Item("precio"), ",", ".") & "','" & Replace(dtrWorkRowDTE.Item("importe"), ",", ".") & "','A')"
                            MiComando2.ExecuteNonQuery()
                            'Actualizamos el stock del servidor porque sigue sin transpasar el albaran
                            MiComando2.CommandText = " UPDATE Stock SET Cantidad=(Cantidad + " & Str(dtrWorkRowDTE.Item("Cantidad")) & ") WHERE CodArticulo='" & dtrWorkRowDTE.Item("codarticulo") & "' AND CodAlmacen='" & dtrWorkRowDTE.Item("CodAlmacen") & "' AND isnull(GrupoTallas,'')='" & dtrWorkRowDTE.Item("GrupoTallas") & "' AND isnull(Talla,'')='" & dtrWorkRowDTE.Item("Talla") & "'"
                            ' The new quantity is added to stock on the local connection, and a
                            ' Stock row is inserted when none matched. Combined with the earlier
                            ' subtraction, the net change is the difference: an old line of 5
                            ' units and a new one of 7 leave stock 2 units higher.
                            If MiComando2.ExecuteNonQuery <= 0 Then
                                MiComando2.CommandText = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla) VALUES ('" & dtrWorkRowDTE.Item("codarticulo") & "','" & dtrWorkRowDTE.Item("codAlmacen") & "','" & Str(dtrWorkRowDTE.Item("Cantidad")) & "','" & "0" & "','" & "0" & "','" & dtrWorkRowDTE.Item("GrupoTallas") & "','" & dtrWorkRowDTE.Item("Talla") & "')"
                                MiComando2.ExecuteNonQuery()
                            End If
                        Next
                    End If
                    ' The remote note is marked transferred and NuevoCodigo is recorded in
                    ' AlbaranTerm, so if transpaso is later set back to 0 the next import reuses
                    ' this code. When the note was just deleted above, this update affects no row.
                    MiComando.CommandText = "UPDATE albaraness SET Transpaso=1" & ",AlbaranTerm='" & NuevoCodigo & "' WHERE Codigo='" & dtrWorkRow.Item("Codigo") & "'"
                    MiComando.ExecuteNonQuery()
                    ' Local first: if the remote commit then fails, the note stays untransferred there, not lost.
                    mitransaccion2.Commit()
                    ' After a commit, a transaction's Connection is Nothing; the handler below
                    ' checks this so it never tries to roll back committed work.
                    mitransaccion.Commit()
                    ' Declared As Object, so DataAdapter and GetInsertCommand are resolved late,
                    ' which Option Strict Off allows. The builder derives an INSERT from each
                    ' adapter's SELECT text.
                    Dim cb As Object = New SqlCommandBuilder
                    For Each dtrWorkRowDTE As DataRow In DTE.Tables(0).Rows
                        ' After both commits, and outside either transaction, each article named
                        ' on a remote line is copied from the remote database into the local one.
                        ' A failure here leaves the committed note in place.
                        ConsultaSQL("Select * from Articulos where codArticulo='" & dtrWorkRowDTE.Item("codArticulo") & "'", TablaTemporal, MiConexionR, True)
                        TablaTemporal.Tables(0).TableName = "Articulos"
                        For Each dt As DataTable In TablaTemporal.Tables
                            For Each dr As DataRow In dt.Rows
                                ' SetAdded marks the fetched rows as new, so the adapter's Update
                                ' issues an INSERT for each one instead of skipping unchanged
                                ' rows.
                                dr.SetAdded()
                            Next
                            ' Both connections are closed before the copy; SqlDataAdapter.Update
                            ' opens a closed connection itself and closes it again afterwards.
                            If MiConexionL.State = ConnectionState.Open Then MiConexionL.Close()
                            If MiConexionR.State = ConnectionState.Open Then MiConexionR.Close()
                            Try
                                ' The local rows for the article are deleted first, so the inserts
                                ' below replace them rather than collide with them.
                                EjecutaSQL("Delete from Articulos where codArticulo='" & dtrWorkRowDTE.Item("CodArticulo") & "'", MiConexionL, True, True)
                                adap = New SqlDataAdapter("SELECT * FROM Articulos", MiConexionL)
                                cb.DataAdapter = adap
                                ' GetInsertCommand builds the INSERT from the local table's
                                ' schema, as read through SELECT * FROM Articulos. Its parameters
                                ' pick values from the fetched rows by column name.
                                adap.InsertCommand = cb.GetInsertCommand
                                adap.Update(dt)
                                adap.Dispose()
                            Catch Exc As Threading.ThreadAbortException
                            Catch Exc As Exception
                                ' A failure for one article is shown in a message box, and the
                                ' loop carries on with the next table.
                                MsgBox("Error:" + Exc.Message)
                                adap.Dispose()
                            End Try
                        Next
                        ' The same delete-then-insert copy is applied to the article's
                        ' CodigosBarrasT rows.
                        ConsultaSQL("Select * from CodigosBarrasT where codArticulo='" & dtrWorkRowDTE.Item("codArticulo") & "'", TablaTemporal, MiConexionR, True)
                        TablaTemporal.Tables(0).TableName = "CodigosBarrasT"
                        For Each dt As DataTable In TablaTemporal.Tables
                            For Each dr As DataRow In dt.Rows
                                dr.SetAdded()
                            Next
                            Try
                                EjecutaSQL("Delete from CodigosBarrasT where codArticulo='" & dtrWorkRowDTE.Item("CodArticulo") & "'", MiConexionL, True, True)
                                adap = New SqlDataAdapter("SELECT * FROM CodigosBarrasT", MiConexionL)
                                cb.DataAdapter = adap
                                adap.InsertCommand = cb.GetInsertCommand
                                adap.Update(dt)
                                adap.Dispose()
                            Catch Exc As Threading.ThreadAbortException
                            Catch Exc As Exception
                                MsgBox("Error:" + Exc.Message)
                                adap.Dispose()
                            End Try
                        Next
                        ' After the article and barcode rows are copied,
                        ' HiloEnvioDatos.ActualizarStock is called with the line's article code
                        ' and size as text.
                        HiloEnvioDatos.ActualizarStock(dtrWorkRowDTE.Item("CodArticulo").ToString(), dtrWorkRowDTE.Item("Talla").ToString())

                    Next

                Catch ex2 As Threading.ThreadAbortException      'Proceso abortado, se eliminará
                Catch ex2 As Exception
                    ' This runs on the worker thread, so the modal message box holds up this
                    ' thread's work until it is dismissed.
                    MsgBox(ex2.Message)
                    ' Rollback is attempted only for a transaction that was begun and is still
                    ' pending. After a commit its Connection is Nothing, so a failure during the
                    ' article copy skips both rollbacks.
                    If Not mitransaccion Is Nothing AndAlso Not mitransaccion.Connection Is Nothing Then
                        mitransaccion.Rollback("Transaccion")
                    End If
                    If Not mitransaccion2 Is Nothing AndAlso Not mitransaccion2.Connection Is Nothing Then
                        mitransaccion2.Rollback("Transaccion2")
                    End If
                    ' When the rollbacks ran, the remote note keeps transpaso 0, and the next pass
                    ' picks it up again.
                    MsgBox("Error al leer los albaranes de traspaso. No se ha realizado ningun cambio")
                Finally
                    ' This runs on every outcome; closing a connection that is already closed has
                    ' no effect.
                    MiConexionL.Close()
                    MiConexionR.Close()
                End Try
                Try
                Catch ex As Threading.ThreadAbortException        'Si se aborta el proceso no ejecutara la recepcion
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
            ' Pause between passes over the pending notes.
            Threading.Thread.Sleep(10000)
salto:
        Loop
    End Sub

    ''' <summary>
    ''' One-shot form for the single note named by NumAlbaranSel, with no polling loop. It also
    ''' refreshes local PreciosArticulos from the remote price row each line points to, and stores
    ''' weight and cost on the rebuilt lines.
    ''' </summary>
    Public Shared Sub RecepcionNuevosDatos(ByVal NumAlbaranSel As String)
        Dim TablaTemporal As New DataSet
        Dim NoAEliminar As Boolean
        Dim AlbaranesProveObtenidos As Boolean = False
        Dim MiConexionR As SqlConnection
        Dim MiConexionL As SqlConnection
        Dim DatasetTemporal As DataSet
        Dim adap As SqlDataAdapter
        Dim servidor As String
        Dim Usuario As String
        Dim Pass As String
        Dim BaseDatos As String = ""
        MiConexionL = New SqlConnection(CadenaConexion)

        DatasetTemporal = New DataSet
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", DatasetTemporal, MiConexionL, True)

        If DatasetTemporal.Tables(0).Rows.Count > 0 Then
            servidor = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("Servidor"), "", "dd/MM/yy")
            BaseDatos = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("BaseDatos"), "", "dd/MM/yy")
            Usuario = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("Usuario"), "", "dd/MM/yy")
            Pass = ExtraeCampo(DatasetTemporal.Tables(0).Rows(0).Item("pass"), "", "dd/MM/yy")
        Else
            Exit Sub
        End If
        ' A failed probe is reported in a message box, but unlike the polling form the routine
        ' goes on to the query below.
        MiConexionR = New SqlConnection("workstation id=" & servidor & ";data source=" & servidor & ";packet size=4096;user id=" & Usuario & ";pwd=" & Pass & ";initial catalog=" & BaseDatos & ";Connect Timeout=5;")
        Try
            MiConexionR.Open()
            MiConexionR.Close()
        Catch ex As Threading.ThreadAbortException        'Si se aborta el proceso no ejecutara la recepcion
        Catch ex As Exception
            MsgBox("Error en conexion a servidor remoto. " & ex.Message)
        End Try

        ' Adding Codigo to the polling filter restricts the import to the chosen note.
        ConsultaSQL("SELECT * FROM albaraness WHERE codTerminal='" & CodigoTerminal & "' AND transpaso=0 and Codigo='" & NumAlbaranSel & "'", TablaTemporal, MiConexionR, True)
        Dim Cod As String
        ' As in the polling form, each selected note runs in its own pair of transactions.
        For Each dtrWorkRow As DataRow In TablaTemporal.Tables(0).Rows
            Dim NuevoCodigo As String
            Dim adaptador As SqlDataAdapter
            Dim MiComando As SqlCommand
            Dim DTE As New DataSet
            Dim DTL As New DataSet
            Dim dts As New DataSet
            If ExtraeCampo(dtrWorkRow.Item("AlbaranTerm"), "", "dd/MM/yy") <> "" Then
                AlbaranesProveObtenidos = True
                NuevoCodigo = ExtraeCampo(dtrWorkRow.Item("AlbaranTerm"), "", "dd/MM/yy")
            Else
                'Ultimo numeroAlbaran
                Cod = Format(Now, "yy")
                AlbaranesProveObtenidos = False
                ' This uses the same year-prefixed numbering as the polling form, with "00000"
                ' passed for the NULL maximum of a year that has no notes yet.
                ConsultaSQL("SELECT max(right(codAlbaran,5)) FROM albaranes WHERE LEFT(codAlbaran,2)='" & Cod & "'", DTE, MiConexionL, True)
                NuevoCodigo = RellenaCar(CDbl(ExtraeCampo(DTE.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy")) + 1, 5, "0")
                NuevoCodigo = Cod & NuevoCodigo
            End If
            NoAEliminar = ExtraeCampo(dtrWorkRow.Item("AEliminar"), False, "dd/MM/yy")
            Dim mitransaccion As SqlTransaction = Nothing
            Dim mitransaccion2 As SqlTransaction = Nothing
            Try
                ConsultaSQL("SELECT * FROM albaraneslineas WHERE codAlbaran='" & NuevoCodigo & "'", DTL, MiConexionL, True)
                ' The remote lines are joined to PreciosArticulos through Codprecio. The left
                ' outer join keeps lines that have no price row, and for those PVP, Peso,
                ' CosteGramo and CodPropio come back NULL.
                ConsultaSQL("SELECT albaraneslineass.*,PreciosArticulos.PVP,PreciosArticulos.Peso,PreciosArticulos.CosteGramo,PreciosArticulos.CodPropio FROM albaraneslineass left outer join PreciosArticulos on PreciosArticulos.CodPropio = AlbaranesLineasS.Codprecio WHERE codAlbaran='" & dtrWorkRow.Item("Codigo") & "'", DTE, MiConexionR, True)

                MiConexionL.Open()
                MiConexionR.Open()
                MiComando = MiConexionR.CreateCommand()

                mitransaccion = MiConexionR.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                MiComando.Transaction = mitransaccion
                MiComando.Connection = MiConexionR

                Dim MiComando2 As SqlCommand
                MiComando2 = MiConexionL.CreateCommand()

                mitransaccion2 = MiConexionL.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                MiComando2.Transaction = mitransaccion2
                MiComando2.Connection = MiConexionL

                For Each dtrWorkRowDTL As DataRow In DTL.Tables(0).Rows        'Recorremos cada una de las lineas por si hay que quitar del stock
                    ' Unlike the polling form, GrupoTallas and Talla pass through ExtraeCampo
                    ' before they are placed in the statement.
                    MiComando2.CommandText = "UPDATE Stock SET Cantidad=(Cantidad - " & Str(dtrWorkRowDTL.Item("Cantidad")) & ") WHERE CodArticulo='" & dtrWorkRowDTL.Item("codarticulo") & "' AND CodAlmacen='" & dtrWorkRowDTL.Item("CodAlmacen") & "' AND isnull(GrupoTallas,'')='" & ExtraeCampo(dtrWorkRowDTL.Item("GrupoTallas"), "", "dd/MM/yy") & "' AND isnull(Talla,'')='" & ExtraeCampo(dtrWorkRowDTL.Item("Talla"), "", "dd/MM/yy") & "'"
                    If MiComando2.ExecuteNonQuery <= 0 Then
                        MiComando2.CommandText = "INSERT INTO Stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla) VALUES ('" & dtrWorkRowDTL.Item("codarticulo") & "','" & dtrWorkRowDTL.Item("codAlmacen") & "','" & Str(dtrWorkRowDTL.Item("Cantidad")) & "','" & "0" & "','" & "0" & "','" & ExtraeCampo(dtrWorkRowDTL.Item("GrupoTallas"), "", "dd/MM/yy") & "','" & ExtraeCampo(dtrWorkRowDTL.Item("Talla"), "", "dd/MM/yy") & "')"
                        MiComando2.ExecuteNonQuery()
                    End If
                Next
                ' The old local note is cleared in both branches, exactly as in the polling form.
                MiComando2.CommandText = "DELETE FROM Albaranes WHERE CodAlbaran='" & NuevoCodigo & "'"
                MiComando2.ExecuteNonQuery()
                MiComando2.CommandText = "DELETE FROM AlbaranesLineas WHERE CodAlbaran='" & NuevoCodigo & "'"
                MiComando2.ExecuteNonQuery()
                If NoAEliminar = True Then
                    'Eliminamos el albaran pendiente de traspaso
                    MiComando.CommandText = "DELETE FROM Albaraness WHERE Codigo='" & dtrWorkRow.Item("codigo") & "'"
                    MiComando.ExecuteNonQuery()
                    MiComando.CommandText = "DELETE FROM AlbaranesLineass WHERE CodAlbaran='" & dtrWorkRow.Item("Codigo") & "'"
                    MiComando.ExecuteNonQuery()
                End If
                If NoAEliminar = False Then
                    MiComando2.CommandText = "INSERT INTO Albaranes(codalbaran,serie,albaranproveedor,codproveedor,fecha,observaciones) VALUES(@codalbaran,'A',@albaranproveedor,@codproveedor,@fecha,@observaciones)"
                    MiComando2.Parameters.AddWithValue("@codalbaran", NuevoCodigo)
                    MiComando2.Parameters.AddWithValue("@albaranproveedor", ExtraeCampo(dtrWorkRow.Item("Codigo"), "", "dd/MM/yy"))
                    MiComando2.Parameters.AddWithValue("@codproveedor", ExtraeCampo(dtrWorkRow.Item("ProvTerm"), "00000", "dd/MM/yy"))
                    MiComando2.Parameters.AddWithValue("@fecha", Format(Now(), "dd/MM/yyyy HH:mm:ss"))
                    MiComando2.Parameters.AddWithValue("@observaciones", ExtraeCampo(dtrWorkRow.Item("Observaciones"), "", "dd/MM/yy"))
                    MiComando2.ExecuteNonQuery()
                    MiComando2.Parameters.Clear()
                    For Each dtrWorkRowDTE As DataRow In DTE.Tables(0).Rows        'Recorremos cada una de las lineas por si hay que actualizar el stock en el servidor

                        ' Actualizamos la tabla de PreciosArticulos
                        ' insertando en esta los datos nuevos de da en el terminal para que estén actualizados los datos
                        ' Esto es necesario para el caso de que sea una modificacion de un articulo
                        ' Borramos la linea de la tabla de PreciosArticulos en el Servidor
                        ' pues seguramente sea uno de los que hemos modificado en el terminal

                        MiComando2.CommandText = "DELETE FROM PreciosArticulos WHERE CodPropio='" & ExtraeCampo(dtrWorkRowDTE.Item("CodPropio"), "", "dd/MM/yy") & "'"
                        MiComando2.ExecuteNonQuery()

                        If ExtraeCampo(dtrWorkRowDTE.Item("CodPropio"), "", "dd/MM/yy") <> "" Then
                            ' PVP fills both PVP and BaseImpVenta, and CosteGramo times Peso fills
                            ' both PrecioIVACompra and BaseImpCompra; with CosteGramo 1.5 and Peso
                            ' 10, both purchase fields get 15. The remaining price, tax and margin
                            ' columns are written as 0.
                            MiComando2.CommandText = "Insert into PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIVACompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso) Values  ('" & dtrWorkRowDTE.Item("CodArticulo") & "','" & "1" & "','" & "00001" & "','" & dtrWorkRowDTE.Item("CodPropio") & "'," & "0" & ",0,0,'" & Str(dtrWorkRowDTE.Item("PVP")) & "',0,0,'" & Str(dtrWorkRowDTE.Item("PVP")) & "',0,0,'" & Str(dtrWorkRowDTE.Item("CosteGramo") * dtrWorkRowDTE.Item("Peso")) & "',0,0,'" & Str(dtrWorkRowDTE.Item("CosteGramo") * dtrWorkRowDTE.Item("Peso")) & "','" & Str(dtrWorkRowDTE.Item("CosteGramo")) & "','" & Str(dtrWorkRowDTE.Item("Peso")) & "') "
                            MiComando2.ExecuteNonQuery()
                        End If

                        ' Here the importe column receives importe divided by cantidad, with 1
                        ' passed for an empty cantidad, while the PVP column receives the raw
                        ' importe. With importe 30 and cantidad 3, the line stores 10 and 30. Peso
                        ' and CostePeso come from the joined price row, with 0 passed for empty
                        ' values.
                        MiComando2.CommandText = "INSERT INTO AlbaranesLineas(codalbaran,cdlinea,cantidad,codarticulo,GrupoTallas,Talla,codalmacen,precio,importe,Serie,Peso,CostePeso,PVP) VALUES('" & NuevoCodigo & "','" & dtrWorkRowDTE.Item("cdLinea") & "','" & Str(CDbl(TextoNumerico(dtrWorkRowDTE.Item("cantidad"), "0", -1))) & "','" & dtrWorkRowDTE.Item("codarticulo") & "','" & dtrWorkRowDTE.Item("GrupoTallas") & "','" & dtrWorkRowDTE.Item("Talla") & "','" & dtrWorkRowDTE.Item("codalmacen") & "','" & Replace(dtrWorkRowDTE.Item("precio"), ",", ".") & "','" & Str(dtrWorkRowDTE.Item("importe") / ExtraeCampo(dtrWorkRowDTE.Item("cantidad"), 1, "dd/MM/yy")) & "','A','" & Str(ExtraeCampo(dtrWorkRowDTE.Item("Peso"), 0, "dd/MM/yy")) & "','" & Str(ExtraeCampo(dtrWorkRowDTE.Item("CosteGramo"), 0, "dd/MM/yy")) & "','" & Replace(dtrWorkRowDTE.Item("importe"), ",", ".") & "')"
                        MiComando2.ExecuteNonQuery()
                        'Actualizamos el stock del servidor porque sigue sin transpasar el albaran
                        MiComando2.CommandText = " UPDATE Stock SET Cantidad=(Cantidad + " & Str(dtrWorkRowDTE.Item("Cantidad")) & ") WHERE CodArticulo='" & dtrWorkRowDTE.Item("codarticulo") & "' AND CodAlmacen='" & dtrWorkRowDTE.Item("CodAlmacen") & "' AND isnull(GrupoTallas,'')='" & dtrWorkRowDTE.Item("GrupoTallas") & "' AND isnull(Talla,'')='" & dtrWorkRowDTE.Item("Talla") & "'"
                        ' Same net stock adjustment as the polling form: the old quantity was
                        ' subtracted earlier and the new one is added here, inserting a Stock row
                        ' when none matched.
                        If MiComando2.ExecuteNonQuery <= 0 Then
                            MiComando2.CommandText = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla) VALUES ('" & dtrWorkRowDTE.Item("codarticulo") & "','" & dtrWorkRowDTE.Item("codAlmacen") & "','" & Str(dtrWorkRowDTE.Item("Cantidad")) & "','" & "0" & "','" & "0" & "','" & dtrWorkRowDTE.Item("GrupoTallas") & "','" & dtrWorkRowDTE.Item("Talla") & "')"
                            MiComando2.ExecuteNonQuery()
                        End If
                    Next
                End If
                ' AlbaranTerm records NuevoCodigo so that a later re-import of this note reuses
                ' the same local code.
                MiComando.CommandText = "UPDATE albaraness SET Transpaso=1" & ",AlbaranTerm='" & NuevoCodigo & "' WHERE Codigo='" & dtrWorkRow.Item("Codigo") & "'"
                MiComando.ExecuteNonQuery()
                ' Local first: if the remote commit then fails, the note stays untransferred there, not lost.
                mitransaccion2.Commit()
                ' Once both commits succeed, each transaction's Connection is Nothing, which makes
                ' the rollback checks below skip them.
                mitransaccion.Commit()
                Dim cb As Object = New SqlCommandBuilder
                ' The same post-commit copy of Articulos and CodigosBarrasT rows as in the polling
                ' form, outside both transactions.
                For Each dtrWorkRowDTE As DataRow In DTE.Tables(0).Rows
                    ConsultaSQL("Select * from Articulos where codArticulo='" & dtrWorkRowDTE.Item("codArticulo") & "'", TablaTemporal, MiConexionR, True)
                    TablaTemporal.Tables(0).TableName = "Articulos"
                    For Each dt As DataTable In TablaTemporal.Tables
                        For Each dr As DataRow In dt.Rows
                            dr.SetAdded()
                        Next
                        If MiConexionL.State = ConnectionState.Open Then MiConexionL.Close()
                        If MiConexionR.State = ConnectionState.Open Then MiConexionR.Close()
                        Try
                            EjecutaSQL("Delete from Articulos where codArticulo='" & dtrWorkRowDTE.Item("CodArticulo") & "'", MiConexionL, True, True)
                            adap = New SqlDataAdapter("SELECT * FROM Articulos", MiConexionL)
                            cb.DataAdapter = adap
                            ' The INSERT is derived from the local Articulos schema, and its
                            ' parameters are matched to the fetched remote rows by column name.
                            adap.InsertCommand = cb.GetInsertCommand
                            adap.Update(dt)
                            adap.Dispose()
                        Catch Exc As Threading.ThreadAbortException
                        Catch Exc As Exception
                            MsgBox("Error:" + Exc.Message)
                            adap.Dispose()
                        End Try
                    Next
                    ConsultaSQL("Select * from CodigosBarrasT where codArticulo='" & dtrWorkRowDTE.Item("codArticulo") & "'", TablaTemporal, MiConexionR, True)
                    TablaTemporal.Tables(0).TableName = "CodigosBarrasT"
                    For Each dt As DataTable In TablaTemporal.Tables
                        For Each dr As DataRow In dt.Rows
                            dr.SetAdded()
                        Next
                        Try
                            EjecutaSQL("Delete from CodigosBarrasT where codArticulo='" & dtrWorkRowDTE.Item("CodArticulo") & "'", MiConexionL, True, True)
                            adap = New SqlDataAdapter("SELECT * FROM CodigosBarrasT", MiConexionL)
                            cb.DataAdapter = adap
                            adap.InsertCommand = cb.GetInsertCommand
                            adap.Update(dt)
                            adap.Dispose()
                        Catch Exc As Threading.ThreadAbortException
                        Catch Exc As Exception
                            MsgBox("Error:" + Exc.Message)
                            adap.Dispose()
                        End Try
                    Next
                    ' ActualizarStock is called per line only after that line's article and
                    ' barcode rows have been copied.
                    HiloEnvioDatos.ActualizarStock(dtrWorkRowDTE.Item("CodArticulo").ToString(), dtrWorkRowDTE.Item("Talla").ToString())

                Next
            Catch ex2 As Threading.ThreadAbortException      'Proceso abortado, se eliminará
            Catch ex2 As Exception
                MsgBox(ex2.Message)
                ' Only a begun, still-pending transaction is rolled back; committed ones have a
                ' Connection of Nothing.
                If Not mitransaccion Is Nothing AndAlso Not mitransaccion.Connection Is Nothing Then
                    mitransaccion.Rollback("Transaccion")
                End If
                If Not mitransaccion2 Is Nothing AndAlso Not mitransaccion2.Connection Is Nothing Then
                    mitransaccion2.Rollback("Transaccion2")
                End If
                MsgBox("Error al leer los albaranes de traspaso. No se ha realizado ningun cambio")
            Finally
                ' Both connections are closed on every outcome of this note.
                MiConexionL.Close()
                MiConexionR.Close()
            End Try
            Try
            Catch ex As Threading.ThreadAbortException        'Si se aborta el proceso no ejecutara la recepcion
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
    End Sub

End Class
