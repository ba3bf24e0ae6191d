' Copies master data into a remote terminal's SQL Server database, after checking that the
' terminal answers, holds a two-character code and has a clock within five minutes of the local
' one. It then replaces articles and their related tables, clients, suppliers and stock, each only
' when the form's matching checkbox is ticked. Each section reads its source rows through
' ConsultaSQL and opens ConeT. It starts a named transaction, deletes the target rows, inserts the
' new rows one by one through the shared CommandRemoto, and commits. A failure rolls back only its
' own section, and the later sections still run. Progress, status and a timestamped log go to the
' form's controls as the work proceeds, and DoEvents keeps them painted.
Partial Public Class dlgComRemoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are form controls (lblIP, lbBaseDatos,
    ''' the checkboxes and the two combos) and outer members such as VersionTPV and CodigoTerminal.
    ''' Its outcome shows only in txtLog, lblEstado, lblProgreso and Progreso. The sections always
    ''' run in the fixed order articles, clients, suppliers, stock.
    ''' </summary>
    Private Sub Actualizar()
        ' Txt holds the terminal code read from the Terminal table and is quoted in every later
        ' log and progress message.
        Dim Txt As String
        ' The address is captured once so the connection and clock failure messages report the
        ' address the connection string was built from.
        Dim IP As String = lblIP.Text
        Dim ConeT As SqlClient.SqlConnection
        ' One transaction variable serves all four sections; each section assigns a fresh
        ' transaction before writing, and each catch block rolls back whatever this variable
        ' refers to at that moment.
        Dim transaccion As SqlClient.SqlTransaction
        Dim dsTerminal As Data.DataSet
        Dim daTerminal As SqlClient.SqlDataAdapter
        ' The start line is written only when at least one data section is checked; ckImagenes is
        ' not part of the test because images are only sent inside the articles section.
        If ckArticulos.Checked Or ckStock.Checked Or ckClientes.Checked Or ckProveedores.Checked Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Inicio de la actualización de datos en el terminal " & Txt & vbCrLf
        End If
        ' Both the address and the catalog name are needed to build the connection string, so
        ' either being empty stops the run before any connection is tried.
        If lblIP.Text = "" Or lbBaseDatos.Text = "" Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & Txt & vbCrLf
            Exit Sub
        End If
        ' The same address fills both workstation id and data source. Connect Timeout=5 makes an
        ' unreachable terminal fail after about five seconds.
        ConeT = New SqlClient.SqlConnection("workstation id=" & lblIP.Text & ";data source=" & lblIP.Text & ";packet size=4096;user id=" & UsuarioRemoto & ";pwd=" & PasswordRemoto & ";initial catalog=" & lbBaseDatos.Text & ";Connect Timeout=5;")
        Try
            ' lblEstado moves through CONECTANDO, CONECTADO and ERROR, and each state sets its own
            ' text and background colour.
            lblEstado.Visible = True
            lblEstado.BackColor = Color.FromArgb(-3092225)
            lblEstado.Text = "CONECTANDO"
            ' DoEvents lets the form repaint the status label before Fill blocks the UI thread
            ' while the connection is attempted.
            System.Windows.Forms.Application.DoEvents()
            dsTerminal = New Data.DataSet
            ' The connection is still closed here. SqlDataAdapter.Fill opens it for the query and
            ' closes it again, so the later sections must call Open themselves before they can
            ' begin a transaction.
            daTerminal = New SqlClient.SqlDataAdapter("SELECT * FROM Terminal", ConeT)
            daTerminal.Fill(dsTerminal)
            ' If the Terminal table has no rows, no code check happens and the run continues to
            ' the clock check.
            If dsTerminal.Tables(0).Rows.Count > 0 Then
                ' Only the first column of the first row is taken as the terminal code.
                Txt = ExtraeCampo(dsTerminal.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                ' The code must be exactly two characters long: "01" passes, while "1" or "001" is
                ' logged as invalid. In that case the method returns before anything is written to
                ' the terminal.
                If Len(Txt) <> 2 Then
                    txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Codigo no válido en terminal " & Txt & vbCrLf
                    Exit Sub
                Else
                    lblEstado.Text = "CONECTADO"
                    txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Iniciada Actualización del terminal " & Txt & vbCrLf
                    lblEstado.BackColor = Color.FromArgb(-3080240)
                    Progreso.Value = 5
                    lblProgreso.Text = "Actualizando Datos del Terminal '" & Txt & "'..."
                    System.Windows.Forms.Application.DoEvents()
                    ' The dataset was only needed for the code check, so its rows are dropped once
                    ' the terminal is accepted.
                    dsTerminal.Clear()
                End If
            End If
        Catch ex As Exception
            ' Any failure while connecting or reading Terminal lands here, including the
            ' five-second timeout. The run stops with the bar reset and the address logged.
            lblEstado.Text = "ERROR"
            lblEstado.BackColor = Color.FromArgb(-12080)
            Progreso.Value = 0
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la conexión al terminal con Direccion IP" & IP & vbCrLf
            Exit Sub
        End Try
        ' The clock check has its own Try, so a failure here is logged as a date read failure
        ' rather than as a connection failure.
        Try
            Dim dsHora As Data.DataSet
            Dim daHora As SqlClient.SqlDataAdapter
            System.Windows.Forms.Application.DoEvents()
            dsHora = New Data.DataSet
            ' The query runs on the terminal's server, so the value compared below is the
            ' terminal's clock and not the local one.
            daHora = New SqlClient.SqlDataAdapter("SELECT ISNULL(CURRENT_TIMESTAMP,'01/01/00')", ConeT)
            daHora.Fill(dsHora)
            If dsHora.Tables(0).Rows.Count > 0 Then
                Dim dtHoraTerminal As Date
                ' The single returned cell goes through ExtraeCampo3 and is stored as a Date for
                ' the comparison below.
                dtHoraTerminal = ExtraeCampo3(dsHora.Tables(0).Rows(0).Item(0), "")
                ' Accepts a terminal clock up to five minutes either side of the local Now. With a
                ' local time of 10:00, a terminal at 10:06 fails the first test because it is
                ' later than 10:05. A terminal at 09:54 fails the second test, since 09:59 is
                ' before 10:00, while 09:56 passes. A mismatch stops the whole run before any data
                ' changes.
                If dtHoraTerminal > Now.AddMinutes(5) Or dtHoraTerminal.AddMinutes(5) < Now Then
                    txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Fecha y hora de terminal no válida. Fecha/Hora: " & Format(dtHoraTerminal, "dd/MM/yy HH:mm:ss") & vbCrLf
                    Exit Sub
                Else
                    ' The bar shows 5 after connecting and 10 after the clock check; each data
                    ' section then restarts it from its own base value.
                    Progreso.Value = 10
                    lblProgreso.Text = "Actualizando Datos en el Terminal '" & Txt & "'..."
                    System.Windows.Forms.Application.DoEvents()
                    dsHora.Clear()
                End If
            End If
        Catch ex As Exception
            ' A failed clock read stops the run before any section starts, so no table on the
            ' terminal is touched.
            Progreso.Value = 0
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la lectura de fecha en el terminal con Direccion IP" & IP & vbCrLf
            Exit Sub
        End Try
        ' One command object serves every section. Its CommandText, Parameters and Transaction are
        ' overwritten for each statement, which is why the parameters are cleared after every
        ' execution.
        Dim CommandRemoto As SqlClient.SqlCommand
        CommandRemoto = ConeT.CreateCommand
        'Llevar los valores de verdadero (true) a las opciones chequeadas
        Dim BCorrectoArticulos As Boolean = False
        Dim BCorrectoClientes As Boolean = False
        Dim BCorrectoProveedores As Boolean = False
        Dim BCorrectoStock As Boolean = False

        Try
            ' daDatosRemoto is passed to ConsultaSQL again for each related table, and every loop
            ' below reads Tables(0) of it right after that call.
            Dim daDatosRemoto As Data.DataSet
            daDatosRemoto = New Data.DataSet

            If ckArticulos.Checked Then
                ' The label is set before the read so it is visible while ConsultaSQL runs.
                lblProgreso.Text = "Actualizando Artículos del Terminal '" & Txt & "'"
                System.Windows.Forms.Application.DoEvents()
                'Insertar los datos metidos por el usuario
                Dim SqlStrFamilia As String, SqlStrMarcas As String, SqlStr As String
                ' A SelectedIndex of 0 (the first entry) or -1 (nothing selected) means no family
                ' filter, so every family is included.
                If cbFamilias.SelectedIndex <= 0 Then
                    SqlStrFamilia = ""
                Else
                    ' The family code is the first four characters of the combo text, as in the
                    ' family and image filters below. For example, "0012 - Bebidas" gives '0012'.
                    SqlStrFamilia = " AND Articulos.CodigoFam like '" & Mid(CStr(cbFamilias.SelectedItem), 1, 4) & "'"
                End If
                ' Brands follow the same rule. For example, a selected item whose text starts with
                ' "0007" adds AND Articulos.CodigoMarca='0007'.
                If cbMarcas.SelectedIndex <= 0 Then
                    SqlStrMarcas = ""
                Else
                    SqlStrMarcas = " AND Articulos.CodigoMarca='" & Mid(CStr(cbMarcas.SelectedItem), 1, 4) & "'"
                End If
                ' SqlStr is the combined filter and is empty when neither combo has a real choice.
                ' Each part starts with AND, so the filter can be appended after any existing
                ' condition.
                SqlStr = SqlStrFamilia & SqlStrMarcas
                'que no tengan artículos no servibles
                ConsultaSQL("SELECT * FROM Articulos WHERE Left(CodArticulo,1)<>' ' and isnull(Articulos.Descatalogado,0)='0'" & SqlStr, daDatosRemoto)
                ' When no local article matches, the whole articles block is skipped, including
                ' suppliers, barcodes, families, brands, images and the version-specific tables.
                ' The terminal is left untouched, yet the section still counts as correct.
                If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()
                    ' Opened explicitly because BeginTransaction needs an open connection; the
                    ' Finally block of this Try closes it again.
                    ConeT.Open()
                    ' The transaction is named so the catch block can roll back by that same name.
                    ' Everything up to the Commit below belongs to it, so the article refresh on
                    ' the terminal is all-or-nothing.
                    transaccion = ConeT.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    CommandRemoto.Connection = ConeT
                    ' SqlClient refuses to run a command on a connection with a pending local
                    ' transaction unless the command carries that transaction, so this must be set
                    ' before the first ExecuteNonQuery.
                    CommandRemoto.Transaction = transaccion
                    ' The counter only drives the progress bar and label, and it is reset to 0
                    ' before each related table.
                    Dim i As Long = 0
                    Dim oFila As DataRow
                    Dim TxtSQL As String

                    'Borrar los artículos correspondientes
                    TxtSQL = "DELETE FROM Articulos WHERE 1=1 " & SqlStr
                    CommandRemoto.CommandText = TxtSQL
                    CommandRemoto.ExecuteNonQuery()

                    'Actualizar los artículos
                    For Each oFila In daDatosRemoto.Tables(0).Rows
                        ' Articles use the 15 to 100 part of the bar. With 40 rows, i=10 gives
                        ' 10/40×85+15 = 36.25, shown as 36. The last row, i=39, gives 97.875,
                        ' shown as 98, so the clamp at 100 is not reached here.
                        Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 85) + 15, 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 85) + 15, 0))
                        lblProgreso.Text = "Actualizando Artículos del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                        System.Windows.Forms.Application.DoEvents()
                        ' Numeric values go into the SQL text as literals, so Replace turns a
                        ' decimal comma into a point. Under a comma-decimal culture, a cost of
                        ' 12.5 becomes "12,5" and is written as 12.5, which SQL reads as one
                        ' value, not two. Compuesto goes through CInt, giving 0 for False and -1
                        ' for True, while the other boolean literals use IIf to write 1 or 0. The
                        ' column list and the VALUES list must stay aligned position by position.
                        TxtSQL = "INSERT INTO Articulos(CodArticulo,Nombre,Descripcion,CodigoFam,Observaciones,Coste,PVP,Beneficio,Impuestos,Precio,Compuesto,LstCompuesto,CodigoBarras,CodigoMarca,RefFab,PVP1,PVP2,PVP3,PrecioActual,Recargo,ImpuestosR,CosteR,ConRecargo,PrecioR,Descatalogado,PedirCantidad,PedirPrecio,PedirDescripcion,Detalle,GrupoTallas,UsarTallas,cFondoBoton,cTextoBoton,UsarEnvases,ACocina,IAE,RutaEtiq,TipoEtiq,PasarAWeb,FechaAlta,CostePeso,Peso,UsarPeso,AlInicioWeb,EstrellaWeb,PrecioWeb,UsarPrecios,Servicio,RecargoVenta,FechaBaja) VALUES(" & _
                                    "@CodArticulo,@Nombre,@Descripcion,@CodigoFam,@Observaciones," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("Coste"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("PVP"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("Beneficio"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("Impuestos"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("Precio"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & CInt(ExtraeCampo(oFila.Item("Compuesto"), False, "dd/MM/yy")) & "," & _
                                    "@LstCompuesto,@CodigoBarras,@CodigoMarca,@RefFab," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("PVP1"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("PVP2"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("PVP3"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("PrecioActual"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("Recargo"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("ImpuestosR"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("CosteR"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & IIf(CBool(ExtraeCampo(oFila.Item("ConRecargo"), False, "dd/MM/yy")), "1", "0") & "," & _
                                    "" & Replace(ExtraeCampo(oFila.Item("PrecioR"), 0, "dd/MM/yy"), ",", ".") & "," & _
                                    "" & IIf(CBool(ExtraeCampo(oFila.Item("Descatalogado"), False, "dd/MM/yy")), "1", "0") & "," & _
                                    "" & IIf(CBool(ExtraeCampo(oFila.Item("PedirCantidad"), False, "dd/MM/yy")), "1", "0") & "," & _
                                    "" & IIf(CBool(ExtraeCampo(oFila.Item("PedirPrecio"), False, "dd/MM/yy")), "1", "0") & "," & _
                                    "" & IIf(CBool(ExtraeCampo(oFila.Item("PedirDescripcion"), False, "dd/MM/yy")), "1", "0") & "," & _
                                    "@Detalle,@GrupoTallas,@UsarTallas,@cFondoBoton,@cTextoBoton,@UsarEnvases,@ACocina,@IAE,@RutaEtiq,@TipoEtiq,@PasarAWeb,@FechaAlta,@CostePeso,@Peso,@UsarPeso,@AlInicioWeb,@EstrellaWeb,@PrecioWeb,@UsarPrecios,@Servicio,@RecargoVenta,@FechaBaja)"
                        ' The SQL text is rebuilt for every row because the literals embedded in
                        ' it change from row to row.
                        CommandRemoto.CommandText = TxtSQL
                        ' Prefixing "" forces string concatenation, so each of these values is
                        ' added as a String and the server converts it to the column's type.
                        CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item("CodArticulo"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Nombre", "" & ExtraeCampo(oFila.Item("Nombre"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Descripcion", "" & ExtraeCampo(oFila.Item("Descripcion"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CodigoFam", "" & ExtraeCampo(oFila.Item("CodigoFam"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Observaciones", "" & ExtraeCampo(oFila.Item("Observaciones"), "", "dd/MM/yy"))
                        ' LstCompuesto is the one text field read with "||" as its second argument
                        ' instead of an empty string.
                        CommandRemoto.Parameters.AddWithValue("@LstCompuesto", "" & ExtraeCampo(oFila.Item("LstCompuesto"), "||", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CodigoBarras", "" & ExtraeCampo(oFila.Item("CodigoBarras"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CodigoMarca", "" & ExtraeCampo(oFila.Item("CodigoMarca"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@RefFab", "" & ExtraeCampo(oFila.Item("RefFab"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Detalle", "" & ExtraeCampo(oFila.Item("Detalle"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@GrupoTallas", "" & ExtraeCampo(oFila.Item("GrupoTallas"), "", "dd/MM/yy"))
                        ' Boolean fields sent as parameters are reduced to the strings "1" or "0"
                        ' through CBool and IIf, the same encoding as the boolean literals in the
                        ' SQL text.
                        CommandRemoto.Parameters.AddWithValue("@UsarTallas", "" & IIf(CBool(ExtraeCampo(oFila.Item("UsarTallas"), False, "dd/MM/yy")), "1", "0"))
                        ' The two button colour fields are read with 0 as their second argument
                        ' and sent in string form.
                        CommandRemoto.Parameters.AddWithValue("@cFondoBoton", "" & ExtraeCampo(oFila.Item("cFondoBoton"), 0, "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@cTextoBoton", "" & ExtraeCampo(oFila.Item("cTextoBoton"), 0, "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@UsarEnvases", "" & IIf(CBool(ExtraeCampo(oFila.Item("UsarEnvases"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@ACocina", "" & IIf(CBool(ExtraeCampo(oFila.Item("ACocina"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@IAE", "" & ExtraeCampo(oFila.Item("IAE"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@RutaEtiq", "" & ExtraeCampo(oFila.Item("RutaEtiq"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@TipoEtiq", "" & ExtraeCampo(oFila.Item("TipoEtiq"), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@PasarAWeb", "" & IIf(CBool(ExtraeCampo(oFila.Item("PasarAWeb"), False, "dd/MM/yy")), "1", "0"))
                        ' FechaAlta is read with the string "01/01/00" as its second argument,
                        ' while FechaBaja below uses today's date formatted dd/MM/yyyy. Both reach
                        ' the server as text.
                        CommandRemoto.Parameters.AddWithValue("@FechaAlta", "" & ExtraeCampo(oFila.Item("FechaAlta"), "01/01/00", "dd/MM/yy"))
                        ' These decimal parameters also arrive as strings, so their comma is
                        ' swapped for a point just as in the literals.
                        CommandRemoto.Parameters.AddWithValue("@CostePeso", Replace(ExtraeCampo(oFila.Item("CostePeso"), 0, "dd/MM/yy"), ",", "."))
                        CommandRemoto.Parameters.AddWithValue("@Peso", Replace(ExtraeCampo(oFila.Item("Peso"), 0, "dd/MM/yy"), ",", "."))
                        CommandRemoto.Parameters.AddWithValue("@UsarPeso", "" & IIf(CBool(ExtraeCampo(oFila.Item("UsarPeso"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@AlInicioWeb", "" & IIf(CBool(ExtraeCampo(oFila.Item("AlInicioWeb"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@EstrellaWeb", "" & IIf(CBool(ExtraeCampo(oFila.Item("EstrellaWeb"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@PrecioWeb", Replace(ExtraeCampo(oFila.Item("PrecioWeb"), 0, "dd/MM/yy"), ",", "."))
                        CommandRemoto.Parameters.AddWithValue("@UsarPrecios", "" & IIf(CBool(ExtraeCampo(oFila.Item("UsarPrecios"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@Servicio", "" & IIf(CBool(ExtraeCampo(oFila.Item("Servicio"), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.Parameters.AddWithValue("@RecargoVenta", Replace(ExtraeCampo(oFila.Item("RecargoVenta"), 0, "dd/MM/yy"), ",", "."))
                        CommandRemoto.Parameters.AddWithValue("@FechaBaja", "" & ExtraeCampo(oFila.Item("FechaBaja"), Now.ToString("dd/MM/yyyy"), "dd/MM/yy"))
                        ' Each article needs one INSERT. A single failing row raises into the
                        ' catch block, which rolls back every article and related-table change
                        ' made so far.
                        CommandRemoto.ExecuteNonQuery()
                        ' The same command is reused, so without this clear the next row would add
                        ' a second @CodArticulo and the rest, and its statement would fail.
                        CommandRemoto.Parameters.Clear()
                        i += 1
                    Next

                    'Actualizar los proveedores complementarios de los Articulos
                    ConsultaSQL("SELECT * FROM ProveedoresArt", daDatosRemoto)
                    'Borrar los registros en la tabla
                    TxtSQL = "DELETE FROM ProveedoresArt"
                    ' The delete runs even when the source query returned no rows, which leaves
                    ' the terminal's table empty. The same holds for every delete-then-insert
                    ' block below.
                    CommandRemoto.CommandText = TxtSQL
                    CommandRemoto.ExecuteNonQuery()
                    i = 0
                    If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                        ' The related tables reuse the bar on a plain 0 to 100 scale. With 8 rows,
                        ' i=3 gives 37.5, which Math.Round rounds to the even 38.
                        Progreso.Value = 0
                        For Each oFila In daDatosRemoto.Tables(0).Rows
                            Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                            lblProgreso.Text = "Actualizando Proveedores de Artículos del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()
                            TxtSQL = "INSERT INTO ProveedoresArt (CodArticulo,NProveedor) VALUES(@CodArticulo,@NProveedor)"
                            CommandRemoto.CommandText = TxtSQL
                            ' Columns are taken by position, so the source table's first two
                            ' columns must be the article code and the supplier number, in that
                            ' order.
                            CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                            CommandRemoto.Parameters.AddWithValue("@NProveedor", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                            CommandRemoto.ExecuteNonQuery()
                            CommandRemoto.Parameters.Clear()
                            i += 1
                        Next
                    End If
                    'Actualizar los codigos de barras
                    ConsultaSQL("SELECT * FROM CodigosBarras", daDatosRemoto)
                    ' Barcodes are also copied in full, whatever the family and brand filter says.
                    TxtSQL = "DELETE FROM CodigosBarras"
                    CommandRemoto.CommandText = TxtSQL
                    CommandRemoto.ExecuteNonQuery()
                    i = 0
                    If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                        Progreso.Value = 0
                        For Each oFila In daDatosRemoto.Tables(0).Rows
                            Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                            lblProgreso.Text = "Actualizando Codigos de Barras del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()
                            TxtSQL = "INSERT INTO CodigosBarras (CodArticulo,CodigoBarras) VALUES(@CodArticulo,@CodigoBarras)"
                            CommandRemoto.CommandText = TxtSQL
                            ' Again by position: column 0 is the article code and column 1 the
                            ' barcode.
                            CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                            CommandRemoto.Parameters.AddWithValue("@CodigoBarras", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                            CommandRemoto.ExecuteNonQuery()
                            CommandRemoto.Parameters.Clear()
                            i += 1
                        Next
                    End If

                    'Actualizar las familias
                    If cbFamilias.SelectedIndex <= 0 Then
                        ' With no family chosen, the whole Familias table is read and the
                        ' terminal's copy is cleared before the inserts.
                        ConsultaSQL("SELECT * FROM Familias", daDatosRemoto)
                        TxtSQL = "DELETE FROM Familias"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                    Else
                        ' A chosen family replaces only the row whose Codigo matches its first
                        ' four characters. The same code is used to read the local row and to
                        ' delete the terminal row, so the two stay matched.
                        ConsultaSQL("SELECT * FROM Familias WHERE Codigo='" & Mid(CStr(cbFamilias.SelectedItem), 1, 4) & "'", daDatosRemoto)
                        TxtSQL = "DELETE FROM Familias WHERE Codigo='" & Mid(CStr(cbFamilias.SelectedItem), 1, 4) & "'"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                    End If
                    i = 0
                    If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                        Progreso.Value = 0
                        For Each oFila In daDatosRemoto.Tables(0).Rows
                            Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                            lblProgreso.Text = "Actualizando Familias del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()
                            TxtSQL = "INSERT INTO Familias(Codigo,Familia) VALUES(@Codigo,@Familia)"
                            CommandRemoto.CommandText = TxtSQL
                            ' Families are read by position: code first, then name.
                            CommandRemoto.Parameters.AddWithValue("@Codigo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                            CommandRemoto.Parameters.AddWithValue("@Familia", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                            CommandRemoto.ExecuteNonQuery()
                            CommandRemoto.Parameters.Clear()
                            i += 1
                        Next
                    End If

                    'Actualizar las Marcas
                    If cbMarcas.SelectedIndex <= 0 Then
                        ' With no brand chosen, the whole Marcas table is replaced, following the
                        ' same rule as families.
                        ConsultaSQL("SELECT * FROM Marcas", daDatosRemoto)
                        TxtSQL = "DELETE FROM Marcas"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                    Else
                        ' A chosen brand replaces only its own row, keyed by the first four
                        ' characters of the brand combo text.
                        ConsultaSQL("SELECT * FROM Marcas WHERE Codigo='" & Mid(CStr(cbMarcas.SelectedItem), 1, 4) & "'", daDatosRemoto)
                        TxtSQL = "DELETE FROM Marcas WHERE Codigo='" & Mid(CStr(cbMarcas.SelectedItem), 1, 4) & "'"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                    End If
                    i = 0
                    If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                        Progreso.Value = 0
                        For Each oFila In daDatosRemoto.Tables(0).Rows
                            Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                            lblProgreso.Text = "Actualizando Marcas del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                            System.Windows.Forms.Application.DoEvents()
                            TxtSQL = "INSERT INTO Marcas(Codigo,Marca) VALUES(@Codigo,@Marca)"
                            CommandRemoto.CommandText = TxtSQL
                            CommandRemoto.Parameters.AddWithValue("@Codigo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                            CommandRemoto.Parameters.AddWithValue("@Marca", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                            CommandRemoto.ExecuteNonQuery()
                            CommandRemoto.Parameters.Clear()
                            i += 1
                        Next
                    End If
                    'Actualizar las imagenes
                    If ckImagenes.Checked Then
                        'de los articulos
                        'que no tengan artículos no servibles
                        ConsultaSQL("SELECT * FROM ImagenesArt INNER JOIN Articulos ON Articulos.CodArticulo=ImagenesArt.CodArticulo WHERE 1=1 " & SqlStr, daDatosRemoto)
                        ' The subquery runs on the terminal and joins its own ImagenesArt to the
                        ' Articulos rows just inserted. With a filter, only images of articles in
                        ' the chosen family or brand are removed; with no filter, every image that
                        ' has a matching article goes.
                        TxtSQL = "DELETE FROM ImagenesArt WHERE CodArticulo IN (SELECT Articulos.CodArticulo FROM ImagenesArt INNER JOIN Articulos ON Articulos.CodArticulo=ImagenesArt.CodArticulo WHERE 1=1 " & SqlStr & " )"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        ' Only images whose article passes the filter in the source query are sent
                        ' again.
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Imagenes de Artículos del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()

                                TxtSQL = "INSERT INTO ImagenesArt (CodArticulo,Imagen) VALUES (@CodArticulo,@Imagen)"
                                ' New parameter objects are built for every row, so none is shared
                                ' between executions. @CodArticulo is declared as a six-character
                                ' Char and @Imagen as Image.
                                Dim ArtCode As New SqlClient.SqlParameter("@CodArticulo", SqlDbType.Char, 6), ArtImg As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
                                CommandRemoto.CommandText = TxtSQL
                                ' Values are copied straight from the row without ExtraeCampo, so
                                ' a null image in the source is sent as a database null. The join
                                ' makes both CodArticulo columns equal, so either one yields the
                                ' same code.
                                ArtImg.Value = oFila.Item("Imagen")
                                ArtCode.Value = oFila.Item("CodArticulo")
                                ' The image parameter is added before the code parameter, though
                                ' the SQL names them the other way round; SqlClient binds by name,
                                ' so the order does not matter.
                                CommandRemoto.Parameters.Add(ArtImg)
                                CommandRemoto.Parameters.Add(ArtCode)
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()

                                i += 1
                            Next
                        End If

                        'de las familias
                        If cbFamilias.SelectedIndex <= 0 Then
                            SqlStrFamilia = ""
                        Else
                            ' Family images are filtered on CodFamilia, the column name in
                            ' ImagenesFam, so the filter text is rebuilt for this table with the
                            ' same four-character code.
                            SqlStrFamilia = " AND CodFamilia='" & Mid(CStr(cbFamilias.SelectedItem), 1, 4) & "'"
                        End If
                        ConsultaSQL("SELECT * FROM ImagenesFam WHERE 1=1 " & SqlStrFamilia, daDatosRemoto)
                        ' ImagenesFam is cleared with the same filter used to read it, so either
                        ' the chosen family's images or all family images are replaced.
                        TxtSQL = "DELETE FROM ImagenesFam WHERE 1=1 " & SqlStrFamilia
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Imagenes de Familias del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()

                                TxtSQL = "INSERT INTO ImagenesFam (CodFamilia,Imagen) VALUES (@CodFamilia,@Imagen)"
                                ' Same per-row parameter pattern as the article images, with
                                ' @CodFamilia declared as a six-character Char.
                                Dim ArtCode As New SqlClient.SqlParameter("@CodFamilia", SqlDbType.Char, 6), ArtImg As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
                                CommandRemoto.CommandText = TxtSQL
                                ArtImg.Value = oFila.Item("Imagen")
                                ArtCode.Value = oFila.Item("CodFamilia")
                                CommandRemoto.Parameters.Add(ArtImg)
                                CommandRemoto.Parameters.Add(ArtCode)
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()

                                i += 1
                            Next
                        End If

                        'de las marcas
                        If cbMarcas.SelectedIndex <= 0 Then
                            SqlStrMarcas = ""
                        Else
                            ' Brand images are filtered on CodMarca, the column name in
                            ' ImagenesMarca.
                            SqlStrMarcas = " AND CodMarca='" & Mid(CStr(cbMarcas.SelectedItem), 1, 4) & "'"
                        End If
                        ConsultaSQL("SELECT * FROM ImagenesMarca WHERE 1=1 " & SqlStrMarcas, daDatosRemoto)
                        ' Deletes on the terminal the same brand subset just read, so the brand
                        ' images end up matching the source for that subset.
                        TxtSQL = "DELETE FROM ImagenesMarca WHERE 1=1 " & SqlStrMarcas
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Imagenes de Marcas del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()

                                TxtSQL = "INSERT INTO ImagenesMarca (CodMarca,Imagen) VALUES (@CodMarca,@Imagen)"
                                ' Same per-row parameter pattern again, keyed by CodMarca.
                                Dim ArtCode As New SqlClient.SqlParameter("@CodMarca", SqlDbType.Char, 6), ArtImg As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
                                CommandRemoto.CommandText = TxtSQL
                                ArtImg.Value = oFila.Item("Imagen")
                                ArtCode.Value = oFila.Item("CodMarca")
                                CommandRemoto.Parameters.Add(ArtImg)
                                CommandRemoto.Parameters.Add(ArtCode)
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()

                                i += 1
                            Next
                        End If
                    End If

                    'Actualizar las Tallas
                    If VersionTPV = 2 Then
                        ' Actualizar Grupos de Tallas
                        ConsultaSQL("SELECT * FROM GruposTallas", daDatosRemoto)
                        'Borrar los registros en la tabla
                        TxtSQL = "DELETE FROM GruposTallas"
                        ' Size groups, sizes and size barcodes are sent only when VersionTPV is 2.
                        ' Each is replaced in full inside the articles transaction.
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Grupos de Tallas del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()
                                TxtSQL = "INSERT INTO GruposTallas (Codigo,Nombre) VALUES(@Codigo,@Nombre)"
                                CommandRemoto.CommandText = TxtSQL
                                ' Size groups are read by position: code first, then name.
                                CommandRemoto.Parameters.AddWithValue("@Codigo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@Nombre", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()
                                i += 1
                            Next
                        End If
                        ' Actualizar Tallas
                        ConsultaSQL("SELECT * FROM Tallas", daDatosRemoto)
                        'Borrar los registros en la tabla
                        TxtSQL = "DELETE FROM Tallas"
                        ' Sizes are cleared in full after their groups have been refreshed, still
                        ' inside the same transaction.
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Tallas del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()
                                TxtSQL = "INSERT INTO Tallas (Codigo,GrupoTallas,Descripcion) VALUES(@Codigo,@GrupoTallas,@Descripcion)"
                                CommandRemoto.CommandText = TxtSQL
                                ' Sizes take three positional columns: code, size group and
                                ' description.
                                CommandRemoto.Parameters.AddWithValue("@Codigo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@GrupoTallas", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@Descripcion", "" & ExtraeCampo(oFila.Item(2), "", "dd/MM/yy"))
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()
                                i += 1
                            Next
                        End If
                        ' Actualizar Código de Barras de tallas
                        ConsultaSQL("SELECT * FROM CodigosBarrasT", daDatosRemoto)
                        'Borrar los registros en la tabla
                        TxtSQL = "DELETE FROM CodigosBarrasT"
                        ' Size barcodes are cleared in full as well.
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Codigos de Barras de Tallas del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()
                                TxtSQL = "INSERT INTO CodigosBarrasT (CodArticulo,GrupoTallas,Talla,CodBarras) VALUES(@CodArticulo,@GrupoTallas,@Talla,@CodBarras)"
                                CommandRemoto.CommandText = TxtSQL
                                ' Size barcodes take four positional columns: article, size group,
                                ' size and barcode.
                                CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@GrupoTallas", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@Talla", "" & ExtraeCampo(oFila.Item(2), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@CodBarras", "" & ExtraeCampo(oFila.Item(3), "", "dd/MM/yy"))
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()
                                i += 1
                            Next
                        End If

                    End If

                    'Actualizar los envases y precios en multiprecio
                    If VersionTPV = 3 Then
                        ConsultaSQL("SELECT * FROM Envases", daDatosRemoto)
                        'Borrar los registros en la tabla
                        TxtSQL = "DELETE FROM Envases"
                        ' When VersionTPV is 3, containers and their prices are replaced in full.
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Envases del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()
                                TxtSQL = "INSERT INTO Envases (CodArticulo,CodEnvase,Descripcion) VALUES(@CodArticulo,@CodEnvase,@Descripcion)"
                                CommandRemoto.CommandText = TxtSQL
                                ' Unlike the size tables, these rows are read by column name, so
                                ' the column order of the source table does not matter.
                                CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item("CodArticulo"), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@CodEnvase", "" & ExtraeCampo(oFila.Item("CodEnvase"), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@Descripcion", "" & ExtraeCampo(oFila.Item("Descripcion"), "", "dd/MM/yy"))
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()
                                i += 1
                            Next
                        End If

                        'Envases Multiprecio
                        ConsultaSQL("SELECT * FROM PreciosEnvases", daDatosRemoto)
                        'Borrar los registros en la tabla
                        TxtSQL = "DELETE FROM PreciosEnvases"
                        ' Container prices are cleared after the containers, within the same
                        ' transaction.
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Precios de Envases del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()
                                TxtSQL = "INSERT INTO PreciosEnvases (CodArticulo,CodEnvase,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra) VALUES(" & _
                                        "@CodArticulo,@CodEnvase,@PVP3,@PVP2,@PVP1,@PVP,@TipoIvaVenta,@RecargoVenta,@BaseImpVenta,@Beneficio,@BeneficioPor,@PrecioIvaCompra,@TipoIvaCompra,@RecargoCompra,@BaseImpCompra)"
                                CommandRemoto.CommandText = TxtSQL
                                CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item("CodArticulo"), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@CodEnvase", "" & ExtraeCampo(oFila.Item("CodEnvase"), "", "dd/MM/yy"))
                                ' Str always writes a point as the decimal separator and puts a
                                ' leading space before non-negative numbers, so 12.5 is sent as "
                                ' 12.5" whatever the current culture.
                                CommandRemoto.Parameters.AddWithValue("@PVP3", Str(ExtraeCampo(oFila.Item("PVP3"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PVP2", Str(ExtraeCampo(oFila.Item("PVP2"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PVP1", Str(ExtraeCampo(oFila.Item("PVP1"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PVP", Str(ExtraeCampo(oFila.Item("PVP"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@TipoIvaVenta", Str(ExtraeCampo(oFila.Item("TipoIvaVenta"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@RecargoVenta", Str(ExtraeCampo(oFila.Item("RecargoVenta"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@BaseImpVenta", Str(ExtraeCampo(oFila.Item("BaseImpVenta"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@Beneficio", Str(ExtraeCampo(oFila.Item("Beneficio"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@BeneficioPor", Str(ExtraeCampo(oFila.Item("BeneficioPor"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PrecioIvaCompra", Str(ExtraeCampo(oFila.Item("PrecioIvaCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@TipoIvaCompra", Str(ExtraeCampo(oFila.Item("TipoIvaCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@RecargoCompra", Str(ExtraeCampo(oFila.Item("RecargoCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@BaseImpCompra", Str(ExtraeCampo(oFila.Item("BaseImpCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()
                                i += 1
                            Next
                        End If


                    End If

                    'Actualizar los precios de artículos en multiproveedor
                    If VersionTPV = 4 Then
                        ConsultaSQL("SELECT * FROM PreciosArticulos", daDatosRemoto)
                        'Borrar los registros en la tabla
                        TxtSQL = "DELETE FROM PreciosArticulos"
                        ' When VersionTPV is 4, the per-supplier article prices are replaced in
                        ' full.
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.ExecuteNonQuery()
                        i = 0
                        If daDatosRemoto.Tables(0).Rows.Count > 0 Then
                            Progreso.Value = 0
                            For Each oFila In daDatosRemoto.Tables(0).Rows
                                Progreso.Value = IIf(Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0) > 100, 100, Math.Round((i / daDatosRemoto.Tables(0).Rows.Count * 100), 0))
                                lblProgreso.Text = "Actualizando Precios de Articulos Muliprecio del Terminal '" & Txt & "': " & i & " de " & daDatosRemoto.Tables(0).Rows.Count
                                System.Windows.Forms.Application.DoEvents()
                                TxtSQL = "INSERT INTO PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso) VALUES(" & _
                                        "@CodArticulo,@Indice,@NProveedor,@CodPropio,@PVP3,@PVP2,@PVP1,@PVP,@TipoIvaVenta,@RecargoVenta,@BaseImpVenta,@Beneficio,@BeneficioPor,@PrecioIvaCompra,@TipoIvaCompra,@RecargoCompra,@BaseImpCompra,@CosteGramo,@Peso)"
                                CommandRemoto.CommandText = TxtSQL
                                CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & ExtraeCampo(oFila.Item("CodArticulo"), "", "dd/MM/yy"))
                                ' Indice is read with "1" as its second argument, unlike the other
                                ' code fields, which use an empty string.
                                CommandRemoto.Parameters.AddWithValue("@Indice", "" & ExtraeCampo(oFila.Item("Indice"), "1", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@NProveedor", "" & ExtraeCampo(oFila.Item("NProveedor"), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@CodPropio", "" & ExtraeCampo(oFila.Item("CodPropio"), "", "dd/MM/yy"))
                                CommandRemoto.Parameters.AddWithValue("@PVP3", Str(ExtraeCampo(oFila.Item("PVP3"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PVP2", Str(ExtraeCampo(oFila.Item("PVP2"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PVP1", Str(ExtraeCampo(oFila.Item("PVP1"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PVP", Str(ExtraeCampo(oFila.Item("PVP"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@TipoIvaVenta", Str(ExtraeCampo(oFila.Item("TipoIvaVenta"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@RecargoVenta", Str(ExtraeCampo(oFila.Item("RecargoVenta"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@BaseImpVenta", Str(ExtraeCampo(oFila.Item("BaseImpVenta"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@Beneficio", Str(ExtraeCampo(oFila.Item("Beneficio"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@BeneficioPor", Str(ExtraeCampo(oFila.Item("BeneficioPor"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@PrecioIvaCompra", Str(ExtraeCampo(oFila.Item("PrecioIvaCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@TipoIvaCompra", Str(ExtraeCampo(oFila.Item("TipoIvaCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@RecargoCompra", Str(ExtraeCampo(oFila.Item("RecargoCompra"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@BaseImpCompra", Str(ExtraeCampo(oFila.Item("BaseImpCompra"), 0, "dd/MM/yy")))
                                ' Formatted through Str like the other prices, leading space
                                ' included.
                                CommandRemoto.Parameters.AddWithValue("@CosteGramo", Str(ExtraeCampo(oFila.Item("CosteGramo"), 0, "dd/MM/yy")))
                                CommandRemoto.Parameters.AddWithValue("@Peso", Str(ExtraeCampo(oFila.Item("Peso"), 0, "dd/MM/yy")))
                                CommandRemoto.ExecuteNonQuery()
                                CommandRemoto.Parameters.Clear()
                                i += 1
                            Next
                        End If

                    End If

                    ' Committing here makes the whole articles refresh atomic: articles, supplier
                    ' links, barcodes, families, brands, images and the version-specific tables
                    ' either all change or none do.
                    transaccion.Commit()
                    BCorrectoArticulos = True
                Else
                    ' Nothing was read, so nothing is deleted and the connection is never opened;
                    ' with the box checked, the finished line is still logged.
                    BCorrectoArticulos = True
                End If
            Else 'ArticulosTPV
                'No se quieren actualizar los articulos
                BCorrectoArticulos = True
            End If

        Catch ex As Exception
            ' This line appends the exception text to the log; the line below appends the
            ' section message after it.
            txtLog.Text &= ex.Message & vbCrLf
            ' The rollback is guarded because it can itself throw. The variable may still be
            ' Nothing when the failure came before BeginTransaction, and a transaction that has
            ' already ended cannot be rolled back. Either error is swallowed.
            Try
                'Si hay una transaccion pendiente la deshacemos
                transaccion.Rollback("Transaccion2")
            Catch exT As Exception
            End Try
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Error actualizando artículos en terminal " & Txt & vbCrLf
        Finally
            'Se ha de cerrar la conexion en cualquier caso.
            CommandRemoto.Parameters.Clear()
            ' Runs on success and on failure; closing an SqlConnection that is already closed does
            ' nothing, so this also works when the section never opened it.
            ConeT.Close()
        End Try
        ' The bar and label are reset before the next section, whether or not the articles step
        ' succeeded.
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de Articulos Finalizada"
        ' The finished line is logged only for a step that was checked and succeeded; an unchecked
        ' step stays silent even though its flag is True.
        If BCorrectoArticulos And ckArticulos.Checked Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de artículos en terminal " & Txt & vbCrLf
        End If
        ' Clients get their own Try, so an article failure does not stop the client, supplier or
        ' stock steps.
        Try
            'Actualizar la table de Clientes
            Dim dsClientes As Data.DataSet
            dsClientes = New Data.DataSet
            If ckClientes.Checked Then
                lblProgreso.Text = "Actualizando Clientes del Terminal '" & Txt & "'"
                System.Windows.Forms.Application.DoEvents()
                ' All clients are copied with no filter; if none exist, the terminal's Clientes
                ' table is left as it is.
                ConsultaSQL("SELECT * FROM Clientes", dsClientes)
                If dsClientes.Tables(0).Rows.Count > 0 Then
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()
                    ' The previous Finally closed the connection, so it is reopened here for this
                    ' section's own transaction.
                    ConeT.Open()
                    ' The transaction name is reused; any earlier transaction ended no later than
                    ' the Close in the previous Finally.
                    transaccion = ConeT.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    CommandRemoto.Connection = ConeT
                    CommandRemoto.Transaction = transaccion
                    Dim i As Long = 0
                    Dim oFila As DataRow
                    Dim TxtSQL As String
                    ' Every client on the terminal is deleted inside the transaction, so a failed
                    ' insert brings the old list back on rollback.
                    TxtSQL = "DELETE FROM Clientes"
                    CommandRemoto.CommandText = TxtSQL
                    CommandRemoto.ExecuteNonQuery()
                    For Each oFila In dsClientes.Tables(0).Rows
                        ' Clients use the same 15 to 100 scale as articles. With 4 clients, i=2
                        ' gives 2/4×85+15 = 57.5, rounded to the even 58.
                        Progreso.Value = IIf(Math.Round((i / dsClientes.Tables(0).Rows.Count * 85) + 15, 0) > 100, 100, Math.Round((i / dsClientes.Tables(0).Rows.Count * 85) + 15, 0))
                        lblProgreso.Text = "Actualizando clientes del Terminal '" & Txt & "': " & i & " de " & dsClientes.Tables(0).Rows.Count
                        System.Windows.Forms.Application.DoEvents()
                        ' The column list has 25 names while values are read by position 0 to 24,
                        ' so the source Clientes table must keep this column order.
                        TxtSQL = "INSERT INTO Clientes (NCliente,Nombre,Codigo,Direccion,CPostal,CIF,Poblacion,Provincia,Pais,Telefono,Fax,Email,Web,DireccionE,PoblacionE,ProvinciaE,PaisE,FPago,CPago,Entidad,Oficina,DC,Cuenta,ObsCliente,Descuento) VALUES (" & _
                                "@NCliente,@Nombre,@Codigo,@Direccion,@CPostal,@CIF,@Poblacion,@Provincia,@Pais,@Telefono,@Fax,@Email,@Web,@DireccionE,@PoblacionE,@ProvinciaE,@PaisE,@FPago,@CPago,@Entidad,@Oficina,@DC,@Cuenta,@ObsCliente,@Descuento)"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.Parameters.AddWithValue("@NCliente", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Nombre", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Codigo", "" & ExtraeCampo(oFila.Item(2), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Direccion", "" & ExtraeCampo(oFila.Item(3), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CPostal", "" & ExtraeCampo(oFila.Item(4), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CIF", "" & ExtraeCampo(oFila.Item(5), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Poblacion", "" & ExtraeCampo(oFila.Item(6), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Provincia", "" & ExtraeCampo(oFila.Item(7), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Pais", "" & ExtraeCampo(oFila.Item(8), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Telefono", "" & ExtraeCampo(oFila.Item(9), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Fax", "" & ExtraeCampo(oFila.Item(10), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Email", "" & ExtraeCampo(oFila.Item(11), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Web", "" & ExtraeCampo(oFila.Item(12), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@DireccionE", "" & ExtraeCampo(oFila.Item(13), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@PoblacionE", "" & ExtraeCampo(oFila.Item(14), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@ProvinciaE", "" & ExtraeCampo(oFila.Item(15), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@PaisE", "" & ExtraeCampo(oFila.Item(16), "", "dd/MM/yy"))
                        ' FPago is the one client field read with 0 as its second argument; it is
                        ' still sent as a string.
                        CommandRemoto.Parameters.AddWithValue("@FPago", "" & ExtraeCampo(oFila.Item(17), 0, "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CPago", "" & ExtraeCampo(oFila.Item(18), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Entidad", "" & ExtraeCampo(oFila.Item(19), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Oficina", "" & ExtraeCampo(oFila.Item(20), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@DC", "" & ExtraeCampo(oFila.Item(21), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Cuenta", "" & ExtraeCampo(oFila.Item(22), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@ObsCliente", "" & ExtraeCampo(oFila.Item(23), "", "dd/MM/yy"))
                        ' Descuento is treated as a flag and sent as "1" or "0".
                        CommandRemoto.Parameters.AddWithValue("@Descuento", "" & IIf(CBool(ExtraeCampo(oFila.Item(24), False, "dd/MM/yy")), "1", "0"))
                        CommandRemoto.ExecuteNonQuery()
                        CommandRemoto.Parameters.Clear()
                        i += 1
                    Next
                    ' The commit makes the client replacement atomic.
                    transaccion.Commit()
                    BCorrectoClientes = True
                Else
                    ' With no clients to copy, the terminal is not touched and the step counts as
                    ' correct.
                    BCorrectoClientes = True
                End If
            Else
                BCorrectoClientes = True
            End If
        Catch ex As Exception
            ' Same guarded rollback as the articles step. Here the exception text itself is not
            ' logged, only the section message.
            Try
                'Si hay una transaccion pendiente la deshacemos
                transaccion.Rollback("Transaccion2")
            Catch exT As Exception
            End Try
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Error actualizando clientes en terminal " & Txt & vbCrLf
        Finally
            'Se ha de cerrar la conexion en cualquier caso.
            CommandRemoto.Parameters.Clear()
            ConeT.Close()
        End Try
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de clientes Finalizada"
        If BCorrectoClientes And ckClientes.Checked Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de clientes en terminal " & Txt & vbCrLf
        End If
        ' Suppliers get their own Try and transaction and follow the same flow as clients.
        Try
            'Actualizar la table de Proveedores
            Dim dsProveedores As Data.DataSet
            dsProveedores = New Data.DataSet
            If ckProveedores.Checked Then
                lblProgreso.Text = "Actualizando proveedores del Terminal '" & Txt & "'"
                System.Windows.Forms.Application.DoEvents()
                ' All suppliers are copied with no filter.
                ConsultaSQL("SELECT * FROM Proveedores", dsProveedores)
                If dsProveedores.Tables(0).Rows.Count > 0 Then
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()
                    ConeT.Open()
                    transaccion = ConeT.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    CommandRemoto.Connection = ConeT
                    CommandRemoto.Transaction = transaccion
                    Dim i As Long = 0
                    Dim oFila As DataRow
                    Dim TxtSQL As String
                    ' Every supplier row on the terminal is deleted before the inserts, within
                    ' this section's transaction.
                    TxtSQL = "DELETE FROM Proveedores"
                    CommandRemoto.CommandText = TxtSQL
                    CommandRemoto.ExecuteNonQuery()
                    For Each oFila In dsProveedores.Tables(0).Rows
                        Progreso.Value = IIf(Math.Round((i / dsProveedores.Tables(0).Rows.Count * 85) + 15, 0) > 100, 100, Math.Round((i / dsProveedores.Tables(0).Rows.Count * 85) + 15, 0))
                        lblProgreso.Text = "Actualizando proveedores del Terminal '" & Txt & "': " & i & " de " & dsProveedores.Tables(0).Rows.Count
                        System.Windows.Forms.Application.DoEvents()
                        ' Fourteen columns are read by position 0 to 13, so the source Proveedores
                        ' table must match this order. For example, CIF is at position 1 here but
                        ' at position 5 in the client copy.
                        TxtSQL = "INSERT INTO Proveedores(NProveedor,CIF,Nombre,Direccion,CPostal,Poblacion,Provincia,Pais,Telefono,Fax,Email,Web,ObsProveedor,Condiciones) VALUES(" & _
                                "@NProveedor,@CIF,@Nombre,@Direccion,@CPostal,@Poblacion,@Provincia,@Pais,@Telefono,@Fax,@Email,@Web,@ObsProveedor,@Condiciones)"
                        CommandRemoto.CommandText = TxtSQL
                        CommandRemoto.Parameters.AddWithValue("@NProveedor", "" & ExtraeCampo(oFila.Item(0), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CIF", "" & ExtraeCampo(oFila.Item(1), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Nombre", "" & ExtraeCampo(oFila.Item(2), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Direccion", "" & ExtraeCampo(oFila.Item(3), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@CPostal", "" & ExtraeCampo(oFila.Item(4), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Poblacion", "" & ExtraeCampo(oFila.Item(5), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Provincia", "" & ExtraeCampo(oFila.Item(6), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Pais", "" & ExtraeCampo(oFila.Item(7), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Telefono", "" & ExtraeCampo(oFila.Item(8), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Fax", "" & ExtraeCampo(oFila.Item(9), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Email", "" & ExtraeCampo(oFila.Item(10), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Web", "" & ExtraeCampo(oFila.Item(11), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@ObsProveedor", "" & ExtraeCampo(oFila.Item(12), "", "dd/MM/yy"))
                        CommandRemoto.Parameters.AddWithValue("@Condiciones", "" & ExtraeCampo(oFila.Item(13), "", "dd/MM/yy"))
                        CommandRemoto.ExecuteNonQuery()
                        CommandRemoto.Parameters.Clear()
                        i += 1
                    Next
                    ' The commit makes the supplier replacement atomic.
                    transaccion.Commit()
                    BCorrectoProveedores = True
                Else
                    BCorrectoProveedores = True
                End If
            Else
                BCorrectoProveedores = True
            End If
        Catch ex5 As Exception
            ' Guarded rollback, as in the earlier steps.
            Try
                'Si hay una transaccion pendiente la deshacemos
                transaccion.Rollback("Transaccion2")
            Catch exT As Exception
            End Try
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Error actualizando proveedores en terminal " & Txt & vbCrLf
        Finally
            'Se ha de cerrar la conexion en cualquier caso.
            CommandRemoto.Parameters.Clear()
            ConeT.Close()
        End Try
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de proveedores Finalizada"
        If BCorrectoProveedores And ckProveedores.Checked Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de proveedores en terminal " & Txt & vbCrLf
        End If

        ' Stock has its own Try as well, so it runs even when earlier steps failed.
        Try
            'Actualizar el stock
            Dim dsStock As New Data.DataSet
            If ckStock.Checked Then
                lblProgreso.Text = "Actualizando stock del Terminal '" & Txt & "'"
                System.Windows.Forms.Application.DoEvents()
                ' Every stock row in the source is read, with no filter by terminal, and each one
                ' is written tagged with CodigoTerminal.
                ConsultaSQL("SELECT * FROM Stock", dsStock)
                If dsStock.Tables(0).Rows.Count > 0 Then
                    Progreso.Value = 15
                    System.Windows.Forms.Application.DoEvents()
                    ConeT.Open()
                    transaccion = ConeT.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    CommandRemoto.Connection = ConeT
                    CommandRemoto.Transaction = transaccion
                    Dim i As Long = 0
                    Dim oFila As DataRow
                    Dim TxtSQL As String
                    ' Unlike the other steps, only this terminal's stock rows are deleted, so rows
                    ' with other terminal codes in the same table remain.
                    TxtSQL = "DELETE FROM Stock where codTerminal=@CodTerminal"
                    CommandRemoto.CommandText = TxtSQL
                    ' CodigoTerminal is an outer member; the "" prefix makes it a string
                    ' parameter.
                    CommandRemoto.Parameters.AddWithValue("@CodTerminal", "" & CodigoTerminal)
                    CommandRemoto.ExecuteNonQuery()
                    ' The loop adds its own @CodTerminal, so this one must be cleared first or the
                    ' command would carry two parameters with that name.
                    CommandRemoto.Parameters.Clear()
                    For Each oFila In dsStock.Tables(0).Rows
                        Progreso.Value = IIf(Math.Round((i / dsStock.Tables(0).Rows.Count * 85) + 15, 0) > 100, 100, Math.Round((i / dsStock.Tables(0).Rows.Count * 85) + 15, 0))
                        lblProgreso.Text = "Actualizando stock del Terminal '" & Txt & "': " & i & " de " & dsStock.Tables(0).Rows.Count
                        System.Windows.Forms.Application.DoEvents()
                        ' CantidadAnt and CantidadMin are written as the literal '0' for every
                        ' row; only the current quantity is copied.
                        TxtSQL = "INSERT INTO stock (CodArticulo, CodAlmacen, Cantidad, CantidadAnt, CantidadMin, GrupoTallas, Talla, GrupoColores, Color, CodTerminal) VALUES (" & _
                                "@CodArticulo,@CodAlmacen,@Cantidad,'0','0',@GrupoTallas,@Talla,@GrupoColores,@Color,@CodTerminal)"
                        CommandRemoto.CommandText = TxtSQL
                        ' Stock values are read straight from the row by name, without
                        ' ExtraeCampo.
                        CommandRemoto.Parameters.AddWithValue("@CodArticulo", "" & oFila("codarticulo"))
                        CommandRemoto.Parameters.AddWithValue("@CodAlmacen", "" & oFila("codAlmacen"))
                        ' Str gives a point as decimal separator and a leading space, so a
                        ' quantity of 3 is sent as " 3".
                        CommandRemoto.Parameters.AddWithValue("@Cantidad", Str(oFila("Cantidad")))
                        CommandRemoto.Parameters.AddWithValue("@GrupoTallas", "" & oFila("GrupoTallas"))
                        CommandRemoto.Parameters.AddWithValue("@Talla", "" & oFila("Talla"))
                        CommandRemoto.Parameters.AddWithValue("@GrupoColores", "" & oFila("GrupoColores"))
                        CommandRemoto.Parameters.AddWithValue("@Color", "" & oFila("Color"))
                        CommandRemoto.Parameters.AddWithValue("@CodTerminal", "" & CodigoTerminal)
                        CommandRemoto.ExecuteNonQuery()
                        CommandRemoto.Parameters.Clear()
                        i += 1
                    Next
                    ' The commit makes the stock replacement atomic.
                    transaccion.Commit()
                    BCorrectoStock = True

                Else
                    BCorrectoStock = True
                End If
            Else
                BCorrectoStock = True
            End If
        Catch exc As Exception
            ' Guarded rollback, as in the earlier steps.
            Try
                'Si hay una transaccion pendiente la deshacemos
                transaccion.Rollback("Transaccion2")
            Catch exT As Exception
            End Try
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Error actualizando stock en terminal " & Txt & vbCrLf
        Finally
            'Se ha de cerrar la conexion en cualquier caso.
            CommandRemoto.Parameters.Clear()
            ' The connection is closed whatever happened, which ends the terminal session for this
            ' run.
            ConeT.Close()
        End Try
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de stock Finalizada"
        If BCorrectoStock And ckStock.Checked Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de stock en terminal " & Txt & vbCrLf
        End If

        ' After the stock step, the label is set to the suppliers message again, and the suppliers
        ' finish line is logged a second time when that step was checked and succeeded.
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de proveedores Finalizada"
        If BCorrectoProveedores And ckProveedores.Checked Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de proveedores en terminal " & Txt & vbCrLf
        End If
        ' The final verdict combines the articles, clients and suppliers flags; stock is reported
        ' only by its own finish line above.
        If BCorrectoArticulos And BCorrectoClientes And BCorrectoProveedores Then
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - La actualización de datos en el terminal " & Txt & " ha concluido satisfactoriamente" & vbCrLf
        Else
            txtLog.Text &= Format(Now, "dd/MM/yy HH:mm:ss") & " - La actualización de datos en el terminal " & Txt & " ha concluido con errores" & vbCrLf
        End If
    End Sub

End Class
