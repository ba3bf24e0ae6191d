Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

    Private Sub Actualizar(ByVal n As Integer)

        'Procedimiento de actualización de datos en los terminales

        Dim Terminal As String, Tran As SqlClient.SqlTransaction
        ' One flag per phase. Each starts False and becomes True when its phase commits, finds no
        ' source rows, or is skipped by its checkbox. The three are combined at the end to choose
        ' the closing log line.
        Dim Actualizado As Boolean, ActualizadoClientes As Boolean, ActualizadoProveedores As Boolean
        ' One command object is used by all three phases. Its Connection, Transaction, CommandText
        ' and parameters are set again before each statement.
        Dim Comando As SqlClient.SqlCommand
        ' Starts empty so the length checks below can test it. It ends up as both the workstation
        ' id and the data source of the terminal connection.
        Dim IPTerminal As String = ""

        ' NombreImagen holds the optional family or brand filter for the image tables. SqlIns
        ' holds each DELETE or INSERT text before it is handed to Comando.
        Dim NombreImagen As String, SqlIns As String
        ' Articulos receives every source query of the article phase, not only article rows. Art
        ' walks the rows of whichever query was loaded last.
        Dim Articulos As DataSet, Art As DataRow
        ' The same filter goes into the source SELECT and into the terminal DELETE, so only the
        ' filtered slice of Articulos is replaced. An empty value means the whole table.
        Dim WhereART As String
        Dim ConsultaProveedoresArt As String

        'Actualizacion de Datos

        Dim TablaTerminal As DataSet
        ' Each one is either empty or an AND clause on the article's family or brand code, built
        ' from the first four characters of the selected combo item.
        Dim StrFamilias As String, StrMarcas As String

        If cmbTerminales.SelectedItem = "<Todos>" Then
            Terminal = Microsoft.VisualBasic.Right(cmbTerminales.Items(n), 2)
        Else
            Terminal = Microsoft.VisualBasic.Right(cmbTerminales.SelectedItem, 2)
        End If

        ' The start line is written only when at least one data checkbox is ticked. The connection
        ' and clock checks below run even when none is.
        If ckArticulos.Checked Or ckStock.Checked Or ckClientes.Checked Or ckProveedores.Checked Then
            ' Every log line starts with the local time as dd/MM/yy HH:mm:ss and ends with CR LF,
            ' and is appended to the existing txtLog text.
            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Inicio de la actualización de datos en el terminal " & Terminal & vbCrLf
        End If

        If Len(lblIP.Text) < 7 And cmbTerminales.SelectedItem = "<Todos>" Then

            'Obtener la dirección IP
            Dim dsTerminales As DataSet, rsTerminales As DataRow
            dsTerminales = New DataSet

            ' Terminal still holds the code taken above from the item at index n.
            ModuloComun.ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & Terminal & "'", dsTerminales)

            If dsTerminales.Tables(0).Rows.Count > 0 Then
                ' If several rows share the code, the address from the last row read is the one
                ' kept.
                For Each rsTerminales In dsTerminales.Tables(0).Rows
                    IPTerminal = ModuloComun.ExtraeCampo(rsTerminales(0), "", "dd/MM/yy")
                Next
                ' The looked-up value must meet the same seven-character minimum as lblIP, so an
                ' empty DireccionIP also ends the run here.
                If Len(IPTerminal) < 7 Then
                    txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & Terminal & vbCrLf
                    Exit Sub
                End If

            Else
                ' No row for this code means no address. The error is logged and this terminal is
                ' abandoned before any connection is attempted.
                txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & Terminal & vbCrLf
                Exit Sub
            End If

        ElseIf Len(lblIP.Text) >= 7 And cmbTerminales.SelectedIndex > 0 Then

            ' A single terminal selected with a plausible address already in lblIP uses that
            ' address directly, without querying lstTerminales.
            IPTerminal = lblIP.Text

        Else

            ' Any other combination, for example one terminal selected while lblIP holds fewer
            ' than seven characters, is treated as a bad address and stops here.
            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & Terminal & vbCrLf
            Exit Sub

        End If

        ' The connection points at the terminal's own server, with the catalog name from
        ' Comun.DataBaseTPV. It is not opened here: the adapters below open and close it
        ' themselves, and each write phase opens it explicitly.
        Dim Conn As SqlClient.SqlConnection = New SqlClient.SqlConnection("workstation id=" & IPTerminal & ";data source=" & IPTerminal & ";packet size=4096;user id=sa;pwd=YOUR_PASSWORD;initial catalog=" & Comun.DataBaseTPV)
        ' This first block is the connection test. Any failure, such as an unreachable address or
        ' a rejected login, goes to the Catch below and ends the run for this terminal.
        Try

            Dim rsTerminal As DataSet, daTerminal As SqlClient.SqlDataAdapter

            ' lblEstado passes through CONECTANDO, then CONECTADO or ERROR, each with its own
            ' background colour.
            lblEstado.Visible = True
            lblEstado.BackColor = System.Drawing.Color.FromArgb(-3092225)
            lblEstado.Text = "CONECTANDO"
            ' DoEvents lets the form repaint before the blocking Fill call. The same call comes
            ' before every slow step so the dialog keeps redrawing during long loops.
            Application.DoEvents()

            rsTerminal = New DataSet
            TablaTerminal = New DataSet

            ' Cargar datos del terminal
            daTerminal = New SqlClient.SqlDataAdapter("SELECT * FROM Terminal", Conn)
            ' Fill opens the closed connection, reads the terminal's Terminal table and closes the
            ' connection again. This is the first point where the remote server is actually
            ' contacted.
            daTerminal.Fill(rsTerminal)

            ' An empty Terminal table is not rejected here. The run goes on to the clock check
            ' with the code taken from the list.
            If rsTerminal.Tables(0).Rows.Count > 0 Then

                ' From here on Terminal holds the code stored in the terminal's own database
                ' (first column of the first row), not the two characters taken from the list. All
                ' later log lines therefore show the remote code.
                Terminal = ModuloComun.ExtraeCampo(rsTerminal.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")

                ' The comparison is plain string equality, so '01' and '1' count as different
                ' codes.
                If Comun.CodigoTerminal = Terminal Then

                    'Incidencia: Los terminales comparten código con la estación principal
                    'Funcionalidad: Evitar que se machaquen los datos del TPV principal.

                    txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error: Código idéntico a código de estación principal  en terminal " & Terminal & vbCrLf
                    ' Leaves before any data phase. The connection has only been used by Fill, so
                    ' nothing is open and nothing has been written.
                    Exit Sub

                End If
                ' A remote code that is not exactly two characters, such as '1' or '001', is
                ' refused before any data is written, keeping to the two-character form taken from
                ' the list.
                If Len(Terminal) <> 2 Then

                    txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Codigo no válido en terminal " & Terminal & vbCrLf
                    Exit Sub

                End If
                lblEstado.Text = "CONECTADO"

                txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Iniciada Actualización del terminal " & Terminal & vbCrLf
                lblEstado.BackColor = System.Drawing.Color.FromArgb(-3080240)
                ' The bar moves to 5 after a good connection and to 10 after the clock check.
                Progreso.Value = 5
                lblProgreso.Text = "Actualizando Datos del Terminal '" & Terminal & "'..."
                Application.DoEvents()

                ' Cleanup
                rsTerminal.Clear()

            End If

        Catch exp1 As Exception

            ' Any failure in the connection test resets the bar and logs the address tried. At
            ' this point nothing has been written on the terminal.
            lblEstado.Text = "ERROR"
            lblEstado.BackColor = System.Drawing.Color.FromArgb(-12080)
            Progreso.Value = 0
            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Fallo en la conexión al terminal con Direccion IP" & IPTerminal & vbCrLf
            Exit Sub

        End Try

        ' Second check: the terminal's clock must be close to this machine's clock before any data
        ' is sent.
        Try

            Application.DoEvents()

            Dim rsFechaHora As DataSet, daFechaHora As SqlClient.SqlDataAdapter

            ' Sincronizar Fecha y Hora
            rsFechaHora = New DataSet
            ' CURRENT_TIMESTAMP is evaluated on the terminal's server, so the value read is that
            ' server's clock, not the local one.
            daFechaHora = New SqlClient.SqlDataAdapter("SELECT ISNULL(CURRENT_TIMESTAMP,'01/01/00')", Conn)
            daFechaHora.Fill(rsFechaHora)

            ' If no row comes back, the clock check and this progress step are skipped and the run
            ' carries on.
            If rsFechaHora.Tables(0).Rows.Count > 0 Then

                Dim TerminalFecha As Date

                ' The single returned value is stored in a Date variable through ExtraeCampo3 so
                ' it can be compared with Now.
                TerminalFecha = ModuloComun.ExtraeCampo3(rsFechaHora.Tables(0).Rows(0).Item(0), "")

                ' Accepts a drift of up to five minutes either way, limits included. Example: with
                ' local time 10:00, a terminal reading from 09:55 to 10:05 passes, while 10:06 or
                ' 09:54 logs the error and stops.
                If TerminalFecha > Now.AddMinutes(5) Or TerminalFecha.AddMinutes(5) < Now() Then

                    txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error: Fecha y hora de terminal no válida. Fecha/Hora: " & Format(TerminalFecha, "dd/MM/yy HH:mm:ss") & vbCrLf
                    ' Stops before any data is written. Only adapters have used the connection, so
                    ' it is not left open.
                    Exit Sub

                End If

                ' Actualizar Datos [Articulos, Marcas, Familias...]
                Progreso.Value = 10
                lblProgreso.Text = "Actualizando Datos en el Terminal '" & Terminal & "'..."
                Application.DoEvents()

                ' Cleanup
                rsFechaHora.Clear()

            End If

        Catch exp As Exception

            ' A failed clock read also ends the run. The bar is reset but lblEstado is not changed
            ' here.
            Progreso.Value = 0
            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Fallo en la lectura de fecha en el terminal con Direccion IP" & IPTerminal & vbCrLf
            Exit Sub

        End Try

        'Exportación de datos
        'Articulos, Familias, Marcas, CódigosdeBarra, ProveedoresArt.

        'Exportación de Datos de Articulos
        Comando = Conn.CreateCommand

        ' All three flags start False, so a phase that throws before reaching its own assignment
        ' keeps its flag False.
        Actualizado = False

        ActualizadoClientes = False

        ActualizadoProveedores = False

        ' Article phase. Everything it writes on the terminal, from Articulos through the
        ' version-specific tables, shares one transaction, so a failure anywhere rolls all of it
        ' back.
        Try

            ' This same DataSet is passed to each source query below, and the code after each call
            ' reads Tables(0) as that query's rows.
            Articulos = New DataSet

            ' With the box unticked the phase is skipped and still counted as successful, through
            ' the last Else of this block.
            If ckArticulos.Checked = True Then

                lblProgreso.Text = "Actualizando Artículos del Terminal '" & Terminal & "'"
                Application.DoEvents()
                ' Index 0 of each combo means no filter; any later item filters by its first four
                ' characters. Example: an item '0012 Bebidas' gives " AND
                ' Articulos.CodigoFam='0012'".
                If cbFamilias.SelectedIndex > 0 Then
                    StrFamilias = " AND Articulos.CodigoFam='" & Microsoft.VisualBasic.Mid(CType(cbFamilias.SelectedItem, String), 1, 4) & "'"
                Else
                    StrFamilias = ""
                End If

                If cbMarcas.SelectedIndex > 0 Then
                    StrMarcas = " AND Articulos.CodigoMarca='" & Microsoft.VisualBasic.Mid(CType(cbMarcas.SelectedItem, String), 1, 4) & "'"
                Else
                    StrMarcas = ""
                End If
                ' Both clauses can apply together. For example, family 0012 plus brand 0040
                ' replaces only the articles that are in that family and also have that brand.
                WhereART = StrFamilias & StrMarcas
                ' The source read keeps only articles whose code does not start with a space and
                ' that are not marked discontinued; a null flag counts as not discontinued. The
                ' optional filter is added on top.
                ModuloComun.ConsultaSQL("SELECT * FROM Articulos WHERE Left(CodArticulo,1)<>' ' and isnull(Articulos.Descatalogado,0)='0'" & WhereART, Articulos)

                ' If the source selection is empty, the whole article phase is skipped and still
                ' counts as success. That includes suppliers, bar codes, families, brands, images
                ' and the version tables, and nothing is deleted on the terminal.
                If Articulos.Tables(0).Rows.Count > 0 Then

                    'Articulos

                    Progreso.Value = 15
                    Application.DoEvents()

                    ' num_art is set back to 0 before each table below and counts only the rows
                    ' sent for the current table.
                    Dim num_art As Long = 0

                    ' The connection must be open before BeginTransaction. It stays open for the
                    ' whole phase and is closed in the Finally block.
                    Conn.Open()

                    ' The transaction is named so the Catch can roll it back by that name. Every
                    ' statement of the phase must carry it in Comando.Transaction, or SqlClient
                    ' rejects the command while the transaction is pending.
                    Tran = Conn.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    Comando.Connection = Conn
                    Comando.Transaction = Tran

                    ' The DELETE uses the same filter as the source read but not the space or
                    ' discontinued conditions. So discontinued articles inside the filter are
                    ' removed from the terminal and not sent again. '1=1' lets WhereART, which
                    ' starts with AND, be appended directly.
                    SqlIns = "DELETE FROM Articulos WHERE 1=1 " & WhereART
                    Comando.CommandText = SqlIns
                    Comando.ExecuteNonQuery()

                    For Each Art In Articulos.Tables(0).Rows

                        ' Article progress is mapped onto 15 to 100 as num_art/count*85+15,
                        ' rounded and capped at 100. Example: with 200 articles and num_art = 100
                        ' the value is 57.5, which Math.Round rounds to the even 58.
                        Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 85 + 15, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 85 + 15, 0))
                        lblProgreso.Text = "Actualizando Artículos del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                        Application.DoEvents()

                        ' Text columns go as parameters. Numeric columns are written into the SQL
                        ' text with any comma replaced by a dot, so 12,5 becomes the literal 12.5.
                        ' Flags become 1 or 0 through IIf, while Compuesto goes through CInt
                        ' instead. From UsarTallas onward the values are quoted, and SQL Server
                        ' converts them to the column types. FechaBaja is given today's date in
                        ' dd/MM/yyyy form as its second ExtraeCampo argument.
                        SqlIns = "INSERT INTO Articulos" _
                                & "(CodArticulo,Nombre,Descripcion,CodigoFam,Observaciones,Coste,PVP,Beneficio,Impuestos,Precio,Compuesto,LstCompuesto,CodigoBarras,CodigoMarca,RefFab,PVP1,PVP2,PVP3,PrecioActual,Recargo,ImpuestosR,CosteR,ConRecargo,PrecioR,Descatalogado,PedirCantidad,PedirPrecio,PedirDescripcion,Detalle,GrupoTallas,UsarTallas,cFondoBoton,cTextoBoton,UsarEnvases,ACocina,IAE,RutaEtiq,TipoEtiq,PasarAWeb,FechaAlta,CostePeso,Peso,UsarPeso,AlInicioWeb,EstrellaWeb,PrecioWeb,UsarPrecios,Servicio,RecargoVenta,FechaBaja) " _
                                & "VALUES(@CodArticulo" _
                                        & ",@Nombre" _
                                        & ",@Descripcion" _
                                        & ",@CodigoFam" _
                                        & ",@Observaciones" _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("Coste"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("PVP"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("Beneficio"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("Impuestos"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("Precio"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & CStr(CInt(ModuloComun.ExtraeCampo(Art("Compuesto"), False, "dd/MM/yy"))) _
                                        & ",@LstCompuesto" _
                                        & ",@CodigoBarras" _
                                        & ",@CodigoMarca" _
                                        & ",@RefFab" _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("PVP1"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("PVP2"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("PVP3"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("PrecioActual"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("Recargo"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("ImpuestosR"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("CosteR"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & IIf(ModuloComun.ExtraeCampo(Art("ConRecargo"), False, "dd/MM/yy"), "1", "0") _
                                        & "," & Replace(ModuloComun.ExtraeCampo(Art("PrecioR"), 0, "dd/MM/yy"), ",", ".") _
                                        & "," & IIf(ModuloComun.ExtraeCampo(Art("Descatalogado"), False, "dd/MM/yy"), "1", "0") _
                                        & "," & IIf(ModuloComun.ExtraeCampo(Art("PedirCantidad"), False, "dd/MM/yy"), "1", "0") _
                                        & "," & IIf(ModuloComun.ExtraeCampo(Art("PedirPrecio"), False, "dd/MM/yy"), "1", "0") _
                                        & "," & IIf(ModuloComun.ExtraeCampo(Art("PedirDescripcion"), False, "dd/MM/yy"), "1", "0") _
                                        & ",@Detalle" _
                                        & ",@GrupoTallas" _
                                        & ",'" & IIf(ModuloComun.ExtraeCampo(Art("UsarTallas"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & ModuloComun.ExtraeCampo(Art("cFondoBoton"), 0, "dd/MM/yy") _
                                        & "','" & ModuloComun.ExtraeCampo(Art("cTextoBoton"), 0, "dd/MM/yy") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("UsarEnvases"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("ACocina"), False, "dd/MM/yy"), "1", "0") _
                                        & "',@IAE" _
                                        & ",@RutaEtiq" _
                                        & ",@TipoEtiq" _
                                        & ",'" & IIf(ModuloComun.ExtraeCampo(Art("PasarAWeb"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & ModuloComun.ExtraeCampo(Art("FechaAlta"), "01/01/00", "dd/MM/yy") _
                                        & "','" & Replace(ModuloComun.ExtraeCampo(Art("CostePeso"), 0, "dd/MM/yy"), ",", ".") _
                                        & "','" & Replace(ModuloComun.ExtraeCampo(Art("Peso"), 0, "dd/MM/yy"), ",", ".") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("UsarPeso"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("AlInicioWeb"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("EstrellaWeb"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & Replace(ModuloComun.ExtraeCampo(Art("PrecioWeb"), 0, "dd/MM/yy"), ",", ".") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("UsarPrecios"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & IIf(ModuloComun.ExtraeCampo(Art("Servicio"), False, "dd/MM/yy"), "1", "0") _
                                        & "','" & Replace(ModuloComun.ExtraeCampo(Art("RecargoVenta"), 0, "dd/MM/yy"), ",", ".") _
                                        & "','" & ModuloComun.ExtraeCampo(Art("FechaBaja"), Now().ToString("dd/MM/yyyy"), "dd/MM/yy") _
                                        & "')"

                        ' Clearing before adding means the command holds exactly the fourteen
                        ' parameters named in this row's INSERT. The Clear after execution leaves
                        ' it empty for the next statement.
                        Comando.Parameters.Clear()
                        Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art("CodArticulo"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Nombre", ModuloComun.ExtraeCampo(Art("Nombre"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Descripcion", ModuloComun.ExtraeCampo(Art("Descripcion"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CodigoFam", ModuloComun.ExtraeCampo(Art("CodigoFam"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Observaciones", ModuloComun.ExtraeCampo(Art("Observaciones"), "", "dd/MM/yy"))
                        ' LstCompuesto gets '||' as its second ExtraeCampo argument, while the
                        ' other text columns get an empty string.
                        Comando.Parameters.AddWithValue("@LstCompuesto", ModuloComun.ExtraeCampo(Art("LstCompuesto"), "||", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CodigoBarras", ModuloComun.ExtraeCampo(Art("CodigoBarras"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CodigoMarca", ModuloComun.ExtraeCampo(Art("CodigoMarca"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@RefFab", ModuloComun.ExtraeCampo(Art("RefFab"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Detalle", ModuloComun.ExtraeCampo(Art("Detalle"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@GrupoTallas", ModuloComun.ExtraeCampo(Art("GrupoTallas"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@IAE", ModuloComun.ExtraeCampo(Art("IAE"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@RutaEtiq", ModuloComun.ExtraeCampo(Art("RutaEtiq"), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@TipoEtiq", ModuloComun.ExtraeCampo(Art("TipoEtiq"), "", "dd/MM/yy"))

                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                        Comando.Parameters.Clear()

                        num_art = num_art + 1

                    Next

                    ' From here on Articulos holds the source ProveedoresArt rows. The supplier
                    ' links are read and replaced in full, regardless of the family and brand
                    ' filter.
                    ModuloComun.ConsultaSQL("SELECT * FROM ProveedoresArt", Articulos)

                    ' The delete runs inside the same transaction as the inserts that follow, so
                    ' if any later step fails, the rollback restores the old links.
                    SqlIns = "DELETE FROM ProveedoresArt"
                    Comando.CommandText = SqlIns
                    Comando.ExecuteNonQuery()

                    num_art = 0

                    ' With no source rows, the terminal's table is still left empty by the DELETE
                    ' above.
                    If Articulos.Tables(0).Rows.Count > 0 Then

                        'Proveedores de Articulos

                        Progreso.Value = 0
                        For Each Art In Articulos.Tables(0).Rows

                            ' The secondary tables use a plain 0 to 100 scale, num_art/count*100.
                            ' Example: with 50 rows and num_art = 25 the bar shows 50.
                            Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                            lblProgreso.Text = "Actualizando Proveedores de Artículos del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                            Application.DoEvents()

                            SqlIns = "INSERT INTO ProveedoresArt (CodArticulo,NProveedor)" _
                                    & " VALUES(@CodArticulo,@NProveedor)"
                            Comando.Parameters.Clear()
                            ' Columns are taken by position, so the source table's first two
                            ' columns must be the article code and then the supplier number.
                            Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                            Comando.Parameters.AddWithValue("@NProveedor", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                            Comando.CommandText = SqlIns
                            Comando.ExecuteNonQuery()
                            Comando.Parameters.Clear()

                            num_art = num_art + 1

                        Next

                    End If

                    ' Bar codes follow the same full replacement: read all source rows, empty the
                    ' terminal table, then reinsert each pair by position.
                    ConsultaProveedoresArt = "SELECT * FROM CodigosBarras"

                    ModuloComun.ConsultaSQL(ConsultaProveedoresArt, Articulos)

                    SqlIns = "DELETE FROM CodigosBarras"
                    Comando.CommandText = SqlIns
                    Comando.ExecuteNonQuery()

                    num_art = 0

                    If Articulos.Tables(0).Rows.Count > 0 Then

                        Progreso.Value = 0
                        For Each Art In Articulos.Tables(0).Rows

                            Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                            lblProgreso.Text = "Actualizando Codigos de Barras del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                            Application.DoEvents()

                            SqlIns = "INSERT INTO CodigosBarras (CodArticulo,CodigoBarras)" _
                                    & " VALUES(@CodArticulo,@CodigoBarras)"
                            Comando.Parameters.Clear()
                            Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                            Comando.Parameters.AddWithValue("@CodigoBarras", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                            Comando.CommandText = SqlIns
                            Comando.ExecuteNonQuery()
                            Comando.Parameters.Clear()

                            num_art = num_art + 1

                        Next

                    End If

                    'Familias

                    If cbFamilias.SelectedIndex <= 0 Then
                        ' Without a family filter all families are replaced. With one, only the
                        ' row whose Codigo equals the selected four-character code is deleted and
                        ' sent.
                        ModuloComun.ConsultaSQL("SELECT * FROM Familias", Articulos)
                        SqlIns = "DELETE FROM Familias"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                    Else
                        ModuloComun.ConsultaSQL("SELECT * FROM Familias WHERE Codigo='" & Microsoft.VisualBasic.Mid(CType(cbFamilias.SelectedItem, String), 1, 4) & "'", Articulos)
                        SqlIns = "DELETE FROM Familias WHERE Codigo='" & Microsoft.VisualBasic.Mid(CType(cbFamilias.SelectedItem, String), 1, 4) & "'"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                    End If
                    num_art = 0

                    If Articulos.Tables(0).Rows.Count > 0 Then

                        Progreso.Value = 0

                        For Each Art In Articulos.Tables(0).Rows

                            Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                            lblProgreso.Text = "Actualizando Familias del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                            Application.DoEvents()

                            SqlIns = "INSERT INTO Familias(Codigo,Familia)" _
                                    & " VALUES(@Codigo,@Familia)"

                            Comando.Parameters.Clear()
                            Comando.Parameters.AddWithValue("@Codigo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                            Comando.Parameters.AddWithValue("@Familia", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                            Comando.CommandText = SqlIns
                            Comando.ExecuteNonQuery()
                            Comando.Parameters.Clear()

                            num_art = num_art + 1

                        Next

                    End If

                    'Marcas

                    If cbMarcas.SelectedIndex <= 0 Then
                        ' Brands follow the same rule using the brand combo; the family filter has
                        ' no effect on this table.
                        ModuloComun.ConsultaSQL("SELECT * FROM Marcas", Articulos)
                        SqlIns = "DELETE FROM Marcas"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                    Else
                        ModuloComun.ConsultaSQL("SELECT * FROM Marcas WHERE Codigo='" & Microsoft.VisualBasic.Mid(CType(cbMarcas.SelectedItem, String), 1, 4) & "'", Articulos)
                        SqlIns = "DELETE FROM Marcas WHERE Codigo='" & Microsoft.VisualBasic.Mid(CType(cbMarcas.SelectedItem, String), 1, 4) & "'"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                    End If
                    num_art = 0

                    If Articulos.Tables(0).Rows.Count > 0 Then

                        Progreso.Value = 0

                        For Each Art In Articulos.Tables(0).Rows

                            Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                            lblProgreso.Text = "Actualizando Marcas del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                            Application.DoEvents()

                            SqlIns = "INSERT INTO Marcas(Codigo,Marca)" _
                                    & " VALUES(@Codigo,@Marca)"

                            Comando.Parameters.Clear()
                            Comando.Parameters.AddWithValue("@Codigo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                            Comando.Parameters.AddWithValue("@Marca", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                            Comando.CommandText = SqlIns
                            Comando.ExecuteNonQuery()
                            Comando.Parameters.Clear()

                            num_art = num_art + 1

                        Next

                    End If

                    'Actualizar imágenes de Articulos

                    If ckImagenes.Checked Then

                        ' Images are sent only for articles that pass the same conditions as the
                        ' article read. The join on CodArticulo drops images whose article is
                        ' missing, discontinued or outside WhereART.
                        ModuloComun.ConsultaSQL("SELECT * FROM ImagenesArt INNER JOIN Articulos ON Articulos.CodArticulo=ImagenesArt.CodArticulo WHERE Left(Articulos.CodArticulo,1)<>' ' and isnull(Articulos.Descatalogado,0)='0' " & WhereART, Articulos)

                        ' On the terminal, images are deleted for articles found in its own
                        ' Articulos within WhereART. The article rows were reinserted earlier in
                        ' this transaction, so the join sees the new article set.
                        SqlIns = "DELETE FROM ImagenesArt WHERE CodArticulo IN (SELECT Articulos.CodArticulo FROM ImagenesArt INNER JOIN Articulos ON Articulos.CodArticulo=ImagenesArt.CodArticulo WHERE 1=1 " & WhereART & " )"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Imagenes de Artículos del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO ImagenesArt (CodArticulo,Imagen) VALUES (@CodArticulo,@Imagen)"
                                ' Explicit types are used here, Char(6) for the code and Image for
                                ' the binary column, instead of letting AddWithValue infer them.
                                ' New parameter objects are created for each row.
                                Dim con As New SqlClient.SqlParameter("@CodArticulo", SqlDbType.Char, 6)
                                Dim Par As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)

                                Comando.CommandText = SqlIns

                                Par.Value = Art("Imagen")

                                con.Value = Art("CodArticulo")

                                Comando.Parameters.Add(Par)
                                Comando.Parameters.Add(con)

                                Comando.ExecuteNonQuery()

                                ' Both parameters are removed after each row so the next iteration
                                ' can add its own pair with the same names.
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                        ' familias...
                        If cbFamilias.SelectedIndex <= 0 Then
                            ' An empty NombreImagen leaves 'WHERE 1=1' and replaces every family
                            ' image. Otherwise only the selected family's images are deleted and
                            ' sent.
                            NombreImagen = ""
                        Else
                            NombreImagen = " AND CodFamilia='" & Microsoft.VisualBasic.Mid(CType(cbFamilias.SelectedItem, String), 1, 4) & "'"
                        End If
                        ModuloComun.ConsultaSQL("SELECT * FROM ImagenesFam WHERE 1=1 " & NombreImagen, Articulos)

                        SqlIns = "DELETE FROM ImagenesFam WHERE 1=1 " & NombreImagen
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Imagenes de Familias del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO ImagenesFam (CodFamilia,Imagen) VALUES (@CodFamilia,@Imagen)"
                                Dim Con As New SqlClient.SqlParameter("@CodFamilia", SqlDbType.Char, 6)
                                Dim Par As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)

                                Comando.CommandText = SqlIns

                                Par.Value = Art("Imagen")

                                Con.Value = Art("CodFamilia")

                                Comando.Parameters.Add(Par)
                                Comando.Parameters.Add(Con)

                                Comando.ExecuteNonQuery()

                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                        'marcas....
                        If cbMarcas.SelectedIndex <= 0 Then
                            ' Brand images follow the same rule, filtered on CodMarca.
                            NombreImagen = ""
                        Else
                            NombreImagen = " AND CodMarca='" & Microsoft.VisualBasic.Mid(CType(cbMarcas.SelectedItem, String), 1, 4) & "'"
                        End If
                        ModuloComun.ConsultaSQL("SELECT * FROM ImagenesMarca WHERE 1=1 " & NombreImagen, Articulos)

                        SqlIns = "DELETE FROM ImagenesMarca WHERE 1=1 " & NombreImagen
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Imagenes de Marcas del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO ImagenesMarca (CodMarca,Imagen) VALUES (@CodMarca,@Imagen)"
                                Dim Cod As New SqlClient.SqlParameter("@CodMarca", SqlDbType.Char, 6)
                                Dim Par As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)

                                Comando.CommandText = SqlIns

                                Par.Value = Art("Imagen")

                                Cod.Value = Art("CodMarca")

                                Comando.Parameters.Add(Par)
                                Comando.Parameters.Add(Cod)

                                Comando.ExecuteNonQuery()

                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                    End If

                    ' Each version block runs only when Comun.VersionTPV has that exact value, so
                    ' at most one of the blocks for 2, 3 and 4 runs in a call. Version 2 replaces
                    ' size groups, sizes and size bar codes in full, regardless of the family and
                    ' brand filter.
                    If Comun.VersionTPV = 2 Then 'Modificación Articulos Multicolor-multitalla

                        'Grupos de tallas

                        ModuloComun.ConsultaSQL("SELECT * FROM GruposTallas", Articulos)

                        SqlIns = "DELETE FROM GruposTallas"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Grupos de Tallas del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO GruposTallas (Codigo,Nombre)" _
                                        & " VALUES(@Codigo,@Nombre)"

                                Comando.Parameters.Clear()
                                ' Positional columns again: the source's first column is the code
                                ' and its second is the name.
                                Comando.Parameters.AddWithValue("@Codigo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@Nombre", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                                Comando.CommandText = SqlIns
                                Comando.ExecuteNonQuery()
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                        'Tallas

                        ModuloComun.ConsultaSQL("SELECT * FROM Tallas", Articulos)

                        SqlIns = "DELETE FROM Tallas"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Tallas del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO Tallas (Codigo,GrupoTallas,Descripcion)" _
                                        & " VALUES(@Codigo,@GrupoTallas,@Descripcion)"

                                Comando.Parameters.Clear()
                                ' Tallas takes its first three source columns as Codigo,
                                ' GrupoTallas and Descripcion, in that order.
                                Comando.Parameters.AddWithValue("@Codigo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@GrupoTallas", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@Descripcion", ModuloComun.ExtraeCampo(Art(2), "", "dd/MM/yy"))
                                Comando.CommandText = SqlIns
                                Comando.ExecuteNonQuery()
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                        'CodigosBarrasT
                        ModuloComun.ConsultaSQL("SELECT * FROM CodigosBarrasT", Articulos)

                        SqlIns = "DELETE FROM CodigosBarrasT"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Codigos de Barras de Tallas del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO CodigosBarrasT (CodArticulo,GrupoTallas,Talla,CodBarras)" _
                                        & " VALUES(@CodArticulo,@GrupoTallas,@Talla,@CodBarras)"

                                Comando.Parameters.Clear()
                                ' Four positional columns: article, size group, size and bar code.
                                Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art(0), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@GrupoTallas", ModuloComun.ExtraeCampo(Art(1), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@Talla", ModuloComun.ExtraeCampo(Art(2), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@CodBarras", ModuloComun.ExtraeCampo(Art(3), "", "dd/MM/yy"))
                                Comando.CommandText = SqlIns
                                Comando.ExecuteNonQuery()
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                    End If

                    ' Version 3 replaces containers and their prices in full. These rows are read
                    ' by column name, so the column order of the source does not matter.
                    If Comun.VersionTPV = 3 Then

                        ModuloComun.ConsultaSQL("SELECT * FROM Envases", Articulos)
                        SqlIns = "DELETE FROM Envases"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Envases del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO Envases (CodArticulo,CodEnvase,Descripcion)" _
                                        & " VALUES(@CodArticulo,@CodEnvase,@Descripcion)"

                                Comando.Parameters.Clear()
                                Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art("CodArticulo"), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@CodEnvase", ModuloComun.ExtraeCampo(Art("CodEnvase"), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@Descripcion", ModuloComun.ExtraeCampo(Art("Descripcion"), "", "dd/MM/yy"))
                                Comando.CommandText = SqlIns
                                Comando.ExecuteNonQuery()
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                        ModuloComun.ConsultaSQL("SELECT * FROM PreciosEnvases", Articulos)
                        SqlIns = "DELETE FROM PreciosEnvases"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Precios de Envases del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                ' Numbers here go through Str, which writes a period as the
                                ' decimal separator and puts a leading space before non-negative
                                ' values; for example Str(12.5) gives ' 12.5'. Each value is
                                ' quoted, and SQL Server converts it to the column type.
                                SqlIns = "INSERT INTO PreciosEnvases (CodArticulo,CodEnvase,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra)" _
                                        & " VALUES(@CodArticulo" _
                                        & ",@CodEnvase" _
                                        & ",'" & Str(ModuloComun.ExtraeCampo(Art("PVP3"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PVP2"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PVP1"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PVP"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("TipoIvaVenta"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("RecargoVenta"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("BaseImpVenta"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("Beneficio"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("BeneficioPor"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PrecioIvaCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("TipoIvaCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("RecargoCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("BaseImpCompra"), 0, "dd/MM/yy")) _
                                        & "')"

                                Comando.Parameters.Clear()
                                Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art("CodArticulo"), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@CodEnvase", ModuloComun.ExtraeCampo(Art("CodEnvase"), "", "dd/MM/yy"))
                                Comando.CommandText = SqlIns
                                Comando.ExecuteNonQuery()
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If


                    End If

                    ' Version 4 replaces the multi-price table in full. Code, index, supplier and
                    ' own code go as parameters, and the fifteen numeric columns follow the same
                    ' Str rule.
                    If Comun.VersionTPV = 4 Then

                        ModuloComun.ConsultaSQL("SELECT * FROM PreciosArticulos", Articulos)
                        SqlIns = "DELETE FROM PreciosArticulos"
                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()

                        num_art = 0

                        If Articulos.Tables(0).Rows.Count > 0 Then

                            Progreso.Value = 0

                            For Each Art In Articulos.Tables(0).Rows

                                Progreso.Value = IIf(Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0) > 100, 100, Math.Round(num_art / Articulos.Tables(0).Rows.Count * 100, 0))
                                lblProgreso.Text = "Actualizando Precios de Articulos Muliprecio del Terminal '" & Terminal & "': " & num_art & " de " & Articulos.Tables(0).Rows.Count
                                Application.DoEvents()

                                SqlIns = "INSERT INTO PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso)" _
                                        & " VALUES(@CodArticulo" _
                                        & ",@Indice" _
                                        & ",@NProveedor" _
                                        & ",@CodPropio" _
                                        & ",'" & Str(ModuloComun.ExtraeCampo(Art("PVP3"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PVP2"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PVP1"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PVP"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("TipoIvaVenta"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("RecargoVenta"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("BaseImpVenta"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("Beneficio"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("BeneficioPor"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("PrecioIvaCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("TipoIvaCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("RecargoCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("BaseImpCompra"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("CosteGramo"), 0, "dd/MM/yy")) _
                                        & "','" & Str(ModuloComun.ExtraeCampo(Art("Peso"), 0, "dd/MM/yy")) _
                                        & "')"

                                Comando.Parameters.Clear()
                                Comando.Parameters.AddWithValue("@CodArticulo", ModuloComun.ExtraeCampo(Art("CodArticulo"), "", "dd/MM/yy"))
                                ' Indice gets '1' as its second ExtraeCampo argument, unlike the
                                ' other keys, which get an empty string.
                                Comando.Parameters.AddWithValue("@Indice", ModuloComun.ExtraeCampo(Art("Indice"), "1", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@NProveedor", ModuloComun.ExtraeCampo(Art("NProveedor"), "", "dd/MM/yy"))
                                Comando.Parameters.AddWithValue("@CodPropio", ModuloComun.ExtraeCampo(Art("CodPropio"), "", "dd/MM/yy"))
                                Comando.CommandText = SqlIns
                                Comando.ExecuteNonQuery()
                                Comando.Parameters.Clear()

                                num_art = num_art + 1

                            Next

                        End If

                    End If

                    ' Only here do the deletes and inserts of the whole article phase take effect
                    ' on the terminal. Actualizado becomes True only after the commit succeeds.
                    Tran.Commit()

                    Actualizado = True

                Else

                    ' No source articles: no transaction was opened and nothing was written, yet
                    ' the phase still counts as done.
                    Actualizado = True

                End If

            Else

                ' Box unticked: the phase is skipped and counted as done, so it never makes the
                ' final line report errors.
                Actualizado = True

            End If

        Catch exp2 As Exception

            ' The rollback has its own Try because it can fail too, for example when the exception
            ' came before BeginTransaction. Its failure is ignored, and Actualizado stays False.
            Try
                Tran.Rollback("Transaccion2")
            Catch exp3 As Exception
            End Try
            ' The failure is logged, and the method then goes on to the client and supplier
            ' phases, which run independently.
            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error actualizando artículos en terminal " & Terminal & vbCrLf

        Finally

            ' Closing here covers every outcome. Close on a connection that was never opened, as
            ' when the phase was skipped, does nothing.
            Conn.Close()

        End Try

        ' Each phase sets the bar back to 0 when it ends, whatever its outcome.
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de Articulos Finalizada"

        ' The finish line appears only when the box was ticked and the phase succeeded, so a
        ' skipped phase leaves no line of its own.
        If Actualizado = True And ckArticulos.Checked = True Then

            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de artículos en terminal " & Terminal & vbCrLf

        End If

        'Exportación de Datos

        'Exportación de Clientes

        Dim P2 As Long
        Dim MsgErrorActualizandoClientes As String


        ' Client phase: the same open, transaction, delete-all and reinsert pattern on the same
        ' Conn and Comando, in its own transaction. Its outcome cannot undo articles that were
        ' already committed.
        Try

            Dim Clientes As DataSet, Cliente As DataRow

            Clientes = New DataSet

            If ckClientes.Checked = True Then

                lblProgreso.Text = "Actualizando Clientes del Terminal '" & Terminal & "'"
                Application.DoEvents()

                ' Clients are sent in full; the family and brand filters do not apply to them.
                ModuloComun.ConsultaSQL("SELECT * FROM Clientes", Clientes)

                If Clientes.Tables(0).Rows.Count > 0 Then

                    ' The client bar uses the same 15 to 100 mapping as the articles.
                    Progreso.Value = 15
                    Application.DoEvents()

                    P2 = 0

                    Conn.Open()

                    ' The transaction name is reused. The connection was closed between phases, so
                    ' only this new transaction is pending on it.
                    Tran = Conn.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    Comando.Connection = Conn
                    Comando.Transaction = Tran

                    SqlIns = "DELETE FROM Clientes"
                    Comando.CommandText = SqlIns
                    Comando.ExecuteNonQuery()

                    For Each Cliente In Clientes.Tables(0).Rows

                        Progreso.Value = IIf(Math.Round(P2 / Clientes.Tables(0).Rows.Count * 85 + 15, 0) > 100, 100, Math.Round(P2 / Clientes.Tables(0).Rows.Count * 85 + 15, 0))
                        lblProgreso.Text = "Actualizando clientes del Terminal '" & Terminal & "': " & P2 & " de " & Clientes.Tables(0).Rows.Count
                        Application.DoEvents()

                        ' Twenty-four columns go as parameters, taken from source columns 0 to 23
                        ' by position. The last column, Descuento, is written inline as '1' or '0'
                        ' from source column 24, so the source table must keep this column order.
                        SqlIns = "INSERT INTO Clientes (NCliente,Nombre,Codigo,Direccion,CPostal,CIF,Poblacion,Provincia,Pais,Telefono,Fax,Email,Web,DireccionE,PoblacionE,ProvinciaE,PaisE,FPago,CPago,Entidad,Oficina,DC,Cuenta,ObsCliente,Descuento) VALUES (" _
                        & "@NCliente,@Nombre,@Codigo,@Direccion,@CPostal,@CIF,@Poblacion,@Provincia,@Pais,@Telefono,@Fax,@Email,@Web," _
                        & "@DireccionE,@PoblacionE,@ProvinciaE,@PaisE,@FPago,@CPago,@Entidad,@Oficina,@DC,@Cuenta,@ObsCliente,'" _
                        & IIf(ModuloComun.ExtraeCampo(Cliente(24), False, "dd/MM/yy"), "1", "0") & "')"

                        Comando.Parameters.Clear()
                        Comando.Parameters.AddWithValue("@NCliente", ModuloComun.ExtraeCampo(Cliente(0), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Nombre", ModuloComun.ExtraeCampo(Cliente(1), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Codigo", ModuloComun.ExtraeCampo(Cliente(2), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Direccion", ModuloComun.ExtraeCampo(Cliente(3), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CPostal", ModuloComun.ExtraeCampo(Cliente(4), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CIF", ModuloComun.ExtraeCampo(Cliente(5), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Poblacion", ModuloComun.ExtraeCampo(Cliente(6), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Provincia", ModuloComun.ExtraeCampo(Cliente(7), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Pais", ModuloComun.ExtraeCampo(Cliente(8), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Telefono", ModuloComun.ExtraeCampo(Cliente(9), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Fax", ModuloComun.ExtraeCampo(Cliente(10), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Email", ModuloComun.ExtraeCampo(Cliente(11), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Web", ModuloComun.ExtraeCampo(Cliente(12), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@DireccionE", ModuloComun.ExtraeCampo(Cliente(13), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@PoblacionE", ModuloComun.ExtraeCampo(Cliente(14), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@ProvinciaE", ModuloComun.ExtraeCampo(Cliente(15), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@PaisE", ModuloComun.ExtraeCampo(Cliente(16), "", "dd/MM/yy"))
                        ' FPago is the one client field given 0 instead of an empty string as its
                        ' second ExtraeCampo argument.
                        Comando.Parameters.AddWithValue("@FPago", ModuloComun.ExtraeCampo(Cliente(17), 0, "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CPago", ModuloComun.ExtraeCampo(Cliente(18), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Entidad", ModuloComun.ExtraeCampo(Cliente(19), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Oficina", ModuloComun.ExtraeCampo(Cliente(20), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@DC", ModuloComun.ExtraeCampo(Cliente(21), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Cuenta", ModuloComun.ExtraeCampo(Cliente(22), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@ObsCliente", ModuloComun.ExtraeCampo(Cliente(23), "", "dd/MM/yy"))

                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                        Comando.Parameters.Clear()

                        P2 = P2 + 1

                    Next

                    ' The new client list takes effect only here, and ActualizadoClientes is set
                    ' only after the commit succeeds.
                    Tran.Commit()

                    ActualizadoClientes = True

                Else

                    ActualizadoClientes = True

                End If

            Else

                ActualizadoClientes = True

            End If

        Catch exp4 As Exception

            ' The same guarded rollback as in the article phase. ActualizadoClientes stays False,
            ' and the supplier phase still runs.
            Try
                Tran.Rollback("Transaccion2")
            Catch exp5 As Exception
            End Try

            MsgErrorActualizandoClientes = exp4.Message

            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error actualizando clientes en terminal " & Terminal & vbCrLf

        Finally

            ' Closes the connection after the client phase, whether it committed, rolled back or
            ' was skipped.
            Conn.Close()

        End Try

        Progreso.Value = 0
        lblProgreso.Text = "Actualización de clientes Finalizada"

        ' Logged only for a ticked box whose phase succeeded.
        If ActualizadoClientes = True And ckClientes.Checked = True Then

            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de clientes en terminal " & Terminal & vbCrLf

        End If

        'Exportación de Datos

        'de Proveedores

        Try

            ' Supplier phase: a third independent transaction with the same pattern. A failure
            ' here leaves the committed articles and clients in place.
            Dim Proveedores As DataSet, Proveedor As DataRow

            Proveedores = New DataSet

            If ckProveedores.Checked = True Then

                lblProgreso.Text = "Actualizando proveedores del Terminal '" & Terminal & "'"
                Application.DoEvents()

                ' Suppliers are sent in full, with no filter.
                ModuloComun.ConsultaSQL("SELECT * FROM Proveedores", Proveedores)

                If Proveedores.Tables(0).Rows.Count > 0 Then

                    Progreso.Value = 15
                    Application.DoEvents()

                    P2 = 0

                    Conn.Open()

                    Tran = Conn.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
                    Comando.Connection = Conn
                    Comando.Transaction = Tran

                    SqlIns = "DELETE FROM Proveedores"
                    Comando.CommandText = SqlIns
                    Comando.ExecuteNonQuery()

                    For Each Proveedor In Proveedores.Tables(0).Rows

                        ' The same 15 to 100 progress mapping as articles and clients.
                        Progreso.Value = IIf(Math.Round(P2 / Proveedores.Tables(0).Rows.Count * 85 + 15, 0) > 100, 100, Math.Round(P2 / Proveedores.Tables(0).Rows.Count * 85 + 15, 0))
                        lblProgreso.Text = "Actualizando proveedores del Terminal '" & Terminal & "': " & P2 & " de " & Proveedores.Tables(0).Rows.Count
                        Application.DoEvents()

                        ' Fifteen columns, all sent as parameters, taken from source columns 0 to
                        ' 14 by position.
                        SqlIns = "INSERT INTO Proveedores(NProveedor,CIF,Nombre,Direccion,CPostal,Poblacion,Provincia,Pais,Telefono,Fax,Email,Web,ObsProveedor,Condiciones,SubCuenta) VALUES(" _
                        & "@NProveedor,@CIF,@Nombre,@Direccion,@CPostal,@Poblacion,@Provincia,@Pais,@Telefono,@Fax,@Email,@Web,@ObsProveedor,@Condiciones,@SubCuenta)"

                        Comando.Parameters.Clear()
                        Comando.Parameters.AddWithValue("@NProveedor", ModuloComun.ExtraeCampo(Proveedor(0), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CIF", ModuloComun.ExtraeCampo(Proveedor(1), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Nombre", ModuloComun.ExtraeCampo(Proveedor(2), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Direccion", ModuloComun.ExtraeCampo(Proveedor(3), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@CPostal", ModuloComun.ExtraeCampo(Proveedor(4), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Poblacion", ModuloComun.ExtraeCampo(Proveedor(5), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Provincia", ModuloComun.ExtraeCampo(Proveedor(6), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Pais", ModuloComun.ExtraeCampo(Proveedor(7), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Telefono", ModuloComun.ExtraeCampo(Proveedor(8), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Fax", ModuloComun.ExtraeCampo(Proveedor(9), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Email", ModuloComun.ExtraeCampo(Proveedor(10), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Web", ModuloComun.ExtraeCampo(Proveedor(11), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@ObsProveedor", ModuloComun.ExtraeCampo(Proveedor(12), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@Condiciones", ModuloComun.ExtraeCampo(Proveedor(13), "", "dd/MM/yy"))
                        Comando.Parameters.AddWithValue("@SubCuenta", ModuloComun.ExtraeCampo(Proveedor(14), "", "dd/MM/yy"))

                        Comando.CommandText = SqlIns
                        Comando.ExecuteNonQuery()
                        Comando.Parameters.Clear()

                        P2 = P2 + 1

                    Next
                    ' The commit comes first and the flag second, so ActualizadoProveedores is
                    ' never True for a write that was rolled back.
                    Tran.Commit()
                    ActualizadoProveedores = True
                Else
                    ActualizadoProveedores = True
                End If
            Else
                ActualizadoProveedores = True
            End If

        Catch exp4 As Exception
            Try
                ' A failed rollback is ignored; the flag stays False and only the error line is
                ' logged.
                Tran.Rollback("Transaccion2")
            Catch exp5 As Exception
            End Try


            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Error actualizando proveedores en terminal " & Terminal & vbCrLf

        Finally

            ' Closes the connection after the supplier phase, whatever its outcome.
            Conn.Close()

        End Try

        Progreso.Value = 0

        lblProgreso.Text = "Actualización de proveedores Finalizada"

        If ActualizadoProveedores = True And ckProveedores.Checked = True Then

            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de proveedores en terminal " & Terminal & vbCrLf

        End If

        ' Success needs all three flags, and a skipped phase counts as success. Example: articles
        ' committed, clients rolled back and suppliers skipped give True And False And True, so
        ' the 'con errores' line is written. With no box ticked all three are True, and the run
        ' ends with the success line after only the connection and clock checks.
        If (Actualizado And ActualizadoClientes And ActualizadoProveedores) = True Then

            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - La actualización de datos en el terminal " & Terminal & " ha concluido satisfactoriamente" & vbCrLf

        Else

            txtLog.Text = txtLog.Text & Format(Now(), "dd/MM/yy HH:mm:ss") & " - La actualización de datos en el terminal " & Terminal & " ha concluido con errores" & vbCrLf

        End If

    End Sub


End Class
