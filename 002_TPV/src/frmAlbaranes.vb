' Lists issued delivery notes (AlbaranesS with their AlbaranesLineasS lines) in a ListView,
' filtered by date range, series, client and note number, and runs actions on the selected rows
' from the toolbar or function keys. GeneraTabla rebuilds the list from one grouped query, and
' Tabla_SelectedIndexChanged turns the selection into the shared NAlbaran field and the enabled
' state of the action buttons. Those buttons gate both the toolbar-driven actions and their F-key
' shortcuts. Deleting can first reverse stock movements in a transaction, and archiving moves
' header and line rows into the DataBaseTPV2 database in one transaction. Every action that
' changes data ends by calling GeneraTabla, so the list is re-read rather than patched, except
' MarcarFacturado, which edits the row in place.
Option Explicit On
Imports System.Data.SqlClient
Public Class frmAlbaranes

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private OrdenarPor As String
    ''' <summary>
    ''' Guard for GeneraTabla: Load sets it to False while it sets dpDesde and fills the series
    ''' combo, because those changes raise events that would otherwise rebuild the list with
    ''' half-set filters.
    ''' </summary>
    Private Evento As Boolean = True
    Private Filtro As String
    Private FiltroSerie As String
    ''' <summary>
    ''' Code of the single selected note, or "" when none or several rows are selected; VerAlbaran
    ''' and CambioNum read it, and Bloquear and the selection handler reset it.
    ''' </summary>
    Private NAlbaran As String
    ''' <summary>
    ''' Guard for cmbSerie_SelectedIndexChanged, cleared by RellenaSeries while the combo is
    ''' refilled so the refill does not trigger a rebuild.
    ''' </summary>
    Private EventoCombo As Boolean = True

    ''' <summary>
    ''' Comparer kept for the form's lifetime so column sorting survives each rebuild; GeneraTabla
    ''' detaches it while filling and reattaches it afterwards.
    ''' </summary>
    Private OrdenarFilas As New ListViewColumnSorter

#Region "Botonera"
    Private Sub BarraFacturar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        ' Dispatch by button position; positions not listed here do nothing.
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : VerAlbaran()
            Case 4 : Eliminar()
            Case 6 : CambioNum()
            Case 8 : Archivar()
            Case 9 : Archivadas()
            Case 11 : SeriesAlbaranes()
            Case 13 : MarcarFacturado()
        End Select
    End Sub
    Private Sub VerAlbaran()
        Dim ventana As New dlgAlbaran
        ' An empty NAlbaran opens a blank new note. That also happens when several rows are
        ' selected, because the selection handler clears NAlbaran in that case.
        If NAlbaran = "" Then
            ventana.Nuevo = True
            ventana.Facturado = False
            MDIGestion.AbrirForm(ventana, "Nuevo Albarán Emitido")
        Else
            If Tabla.SelectedItems.Count > 0 Then
                ' Column 5 holds the Facturado text from the query; only the exact value "Si"
                ' opens the note as invoiced.
                If Tabla.SelectedItems(0).SubItems(5).Text = "Si" Then
                    ventana.Facturado = True
                Else
                    ventana.Facturado = False
                End If
            Else
                ventana.Facturado = False
            End If
            ventana.Nuevo = False
            ventana.NAlbaran = NAlbaran
            MDIGestion.AbrirForm(ventana, "Albarán Emitido '" & NAlbaran & "'")
        End If
    End Sub
    Private Sub Eliminar()
        Dim strServidor As String
        Dim strBaseDatos As String
        Dim strPass As String
        Dim Transpaso As Boolean = False
        Dim bolTransaccion As Boolean
        Dim ActualizacionAutomaticaRemota As Boolean
        Dim AlmTerm As String = ""

        Dim strUsuario As String
        Dim Row As DataRow

        Dim dsTerminales As New DataSet
        ' The connection fields for the remote server are always taken from the first
        ' Configuracion row, while the remote-update flag keeps the value of the last row looped
        ' over.
        ConsultaSQL("SELECT ActuTermFichero,ActuTermRemoto,Servidor,Usuario,Pass,BaseDatos FROM Configuracion", dsTerminales)
        If dsTerminales.Tables(0).Rows.Count > 0 Then
            For Each Row In dsTerminales.Tables(0).Rows
                ActualizacionAutomaticaRemota = ExtraeCampo(Row("ActuTermRemoto"), False, "dd/MM/yy")
                strServidor = ExtraeCampo(dsTerminales.Tables(0).Rows(0)("Servidor"), "", "dd/MM/yy")
                strBaseDatos = ExtraeCampo(dsTerminales.Tables(0).Rows(0)("BaseDatos"), "", "dd/MM/yy")

                strUsuario = ExtraeCampo(dsTerminales.Tables(0).Rows(0)("Usuario"), "", "dd/MM/yy")
                strPass = ExtraeCampo(dsTerminales.Tables(0).Rows(0)("Pass"), "", "dd/MM/yy")
            Next
        End If

        Dim resp

        resp = MsgBox("¿Desea eliminar los albaranes seleccionados?", MsgBoxStyle.YesNo)
        If resp = MsgBoxResult.Yes Then
            Dim cont As Integer
            ' First pass over the whole selection: if any selected note has an invoice number in
            ' column 6, nothing is deleted at all.
            For cont = 0 To Tabla.SelectedItems.Count - 1
                If Tabla.SelectedItems(cont).SubItems(6).Text.Length <> 0 Then
                    MsgBox("No se pueden eliminar los albaranes seleccionados." & vbCrLf & "El albarán '" & Tabla.SelectedItems(cont).SubItems(1).Text & "' está facturado", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next

            For cont = 0 To Tabla.SelectedItems.Count - 1
                ' Reads Transpaso and AlmTerm for this note; when the note is not found both fall
                ' back to no transfer and an empty warehouse, so only the plain delete runs.
                ConsultaSQL("SELECT Transpaso,AlmTerm FROM AlbaranesS WHERE Codigo='" & Replace(Tabla.SelectedItems(cont).SubItems(1).Text, "'", "''") & "'", dsTerminales)
                If dsTerminales.Tables(0).Rows.Count > 0 Then
                    For Each Row In dsTerminales.Tables(0).Rows
                        Transpaso = ExtraeCampo(Row("Transpaso"), False, "dd/MM/yy")
                        AlmTerm = ExtraeCampo(Row("AlmTerm"), "", "dd/MM/yy")
                    Next
                Else
                    Transpaso = False
                    AlmTerm = ""
                End If


                ' A transfer note has its stock moved back between AlmTerm and the line
                ' warehouses. On failure the loop stops, leaving the notes already processed
                ' deleted and the remaining ones untouched.
                If Transpaso Then
                    If DevolverStock(AlmTerm, Tabla.SelectedItems(cont).SubItems(1).Text) = False Then
                        MsgBox("No se ha podido eliminar el albarán " & Tabla.SelectedItems(cont).SubItems(1).Text & "." & vbCrLf & "Sucedió un error al devolver el stock", MsgBoxStyle.Exclamation)
                        Exit For
                    End If
                Else
                    ' Without a transfer, the remote path also reverses stock (matching by colour
                    ' instead of container) and then flags the matching remote note for deletion.
                    If ActualizacionAutomaticaRemota Then
                        Dim dsAccion As New DataSet
                        Dim CodAccion As String
                        Dim conexionRemota As SqlClient.SqlConnection

                        If DevolverStock2(AlmTerm, Tabla.SelectedItems(cont).SubItems(1).Text) = False Then
                            MsgBox("No se ha podido eliminar el albarán " & Tabla.SelectedItems(cont).SubItems(1).Text & "." & vbCrLf & "Sucedió un error al devolver el stock", MsgBoxStyle.Exclamation)
                            Exit For
                        End If


                        ConsultaSQL("Select AlbaranTerm from albaraness where codigo='" & Replace(Tabla.SelectedItems(cont).SubItems(1).Text, "'", "''") & "'", dsAccion)
                        If dsAccion.Tables(0).Rows.Count > 0 Then
                            CodAccion = ExtraeCampo(dsAccion.Tables(0).Rows(0)("AlbaranTerm"), "", "dd/MM/yy")

                            If CodAccion <> "" Then
                                ' Short five-second connect timeout on the remote server, built
                                ' from the Configuracion values read above.
                                conexionRemota = New SqlClient.SqlConnection("workstation id=" & strServidor & ";data source=" & strServidor & ";packet size=4096;user id=" & strUsuario & ";pwd=" & strPass & ";initial catalog=" & strBaseDatos & ";Connect Timeout=5;")
                                EjecutaSQL("Update albaraness set transpaso=0, aeliminar=1 where codigo='" & Replace(CodAccion, "'", "''") & "'", conexionRemota, True, True)
                            End If
                        End If
                    End If
                End If
                ' Header and lines are deleted by two separate EjecutaSQL calls, header first,
                ' outside any shared transaction.
                EjecutaSQL("DELETE FROM AlbaranesS WHERE Codigo='" & Replace(Tabla.SelectedItems(cont).SubItems(1).Text, "'", "''") & "'", True)
                EjecutaSQL("DELETE FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(Tabla.SelectedItems(cont).SubItems(1).Text, "'", "''") & "'", True)
            Next
            ' The selection no longer matches the rebuilt list, so buttons and NAlbaran are reset
            ' before the refresh.
            Bloquear()
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Undoes a note's stock movement for every line, in one ReadCommitted transaction on Conexion.
    ''' It subtracts the quantity from AlmDestino and adds it back to the line's own CodAlmacen,
    ''' matching stock rows on article, size group, size, colour group and colour. Null stock
    ''' columns count as empty text. Returns True only after the commit.
    ''' </summary>
    Private Function DevolverStock2(ByVal AlmDestino As String, ByVal CodAlbaranSal As String) As Boolean
        Dim Cmd As SqlClient.SqlCommand
        Dim dsAlbaran As New DataSet
        Dim dsArticulos As New DataSet
        Dim dsLineaAlbaran As New DataSet
        Dim AlmOrigen As String = ""
        Dim strSQL As String
        Dim Row As DataRow
        Dim codArticulo As String
        Dim codEnvase As String
        Dim color As String
        Dim grupoColores As String
        Dim talla As String
        Dim grupoTallas As String
        Dim Devolver As Double
        Dim Trans As SqlClient.SqlTransaction
        Dim Reg As Integer
        Dim Cant As Double
        Dim nCarpeta As Integer
        Dim centro As String
        Dim Ctrl As Boolean = False

        ' The lines are read before Conexion is opened here, so this query does not run inside the
        ' transaction.
        ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(CodAlbaranSal, "'", "''") & "'", dsAlbaran)
        Cmd = Conexion.CreateCommand()
        Conexion.Open()
        Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        Cmd.Connection = Conexion
        Cmd.Transaction = Trans
        Try
            If dsAlbaran.Tables(0).Rows.Count > 0 Then
                Reg = 0
                For Each Row In dsAlbaran.Tables(0).Rows
                    Cant = ExtraeCampo(Row("Cantidad"), 0, "dd/MM/yy")
                    ' Example: a line of 3 units gives Devolver = -3, so the destination warehouse
                    ' loses 3 and the origin warehouse regains 3.
                    Devolver = Cant * -1
                    codArticulo = ExtraeCampo(Row("CodArticulo"), "", "dd/MM/yy")
                    AlmOrigen = ExtraeCampo(Row("CodAlmacen"), "", "dd/MM/yy")


                    grupoTallas = ExtraeCampo(Row("GrupoTallas"), "", "dd/MM/yy")
                    talla = ExtraeCampo(Row("Talla"), "", "dd/MM/yy")
                    grupoColores = ExtraeCampo(Row("GrupoColores"), "", "dd/MM/yy")
                    color = ExtraeCampo(Row("Color"), "", "dd/MM/yy")


                    ' Parameters are cleared and rebuilt for each line because the same command
                    ' object is reused throughout the loop.
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@CodArticulo", codArticulo)
                    Cmd.Parameters.AddWithValue("@CodAlmacen", AlmDestino)
                    Cmd.Parameters.AddWithValue("@GrupoTallas", grupoTallas)
                    Cmd.Parameters.AddWithValue("@Talla", talla)
                    Cmd.Parameters.AddWithValue("@GrupoColores", grupoColores)
                    Cmd.Parameters.AddWithValue("@Color", color)

                    ' The quantity is spliced in with Str, which always uses a period as the
                    ' decimal separator whatever the regional settings, so the SQL parses;
                    ' positive values get a leading space, as in "Cantidad +  3".
                    strSQL = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(Devolver) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(GrupoColores,'')=@GrupoColores AND isnull(Color,'')=@Color"
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    ' Only the warehouse changes for the second update; the other match parameters
                    ' stay from the first.
                    Cmd.Parameters("@CodAlmacen").Value = AlmOrigen
                    strSQL = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(Cant) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(GrupoColores,'')=@GrupoColores AND isnull(Color,'')=@Color"
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    Reg = Reg + 1
                    ' Repaints the form between lines so it keeps drawing during long notes.
                    Me.Update()
                Next
            End If

            Trans.Commit()
            DevolverStock2 = True
        Catch ex As Exception
            Try
                ' Any error rolls back both updates of every line. The nested catch only reports a
                ' rollback failure while the transaction still has a connection.
                Trans.Rollback("Transaccion2")
            Catch ex2 As SqlClient.SqlException
                If Not Trans.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Hubo el siguiente error devolviendo el stock: " & ex.Message, MsgBoxStyle.Critical)
            DevolverStock2 = False
            Exit Function
        Finally
            ' Conexion is always closed here, whether the commit succeeded or the rollback path
            ' returned False.
            Conexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same reversal as DevolverStock2, used for transfer notes. Stock rows are matched on article,
    ''' size group, size and container code instead of colours, with nulls compared as empty text.
    ''' </summary>
    Private Function DevolverStock(ByVal AlmDestino As String, ByVal CodAlbaranSal As String) As Boolean
        Dim Cmd As SqlClient.SqlCommand
        Dim dsAlbaran As New DataSet
        Dim dsArticulos As New DataSet
        Dim dsLineaAlbaran As New DataSet
        Dim AlmOrigen As String = ""
        Dim strSQL As String
        Dim Row As DataRow
        Dim codArticulo As String
        Dim codEnvase As String
        Dim Devolver As Double
        Dim Trans As SqlClient.SqlTransaction
        Dim Reg As Integer
        Dim Cant As Double
        Dim grupoTallas As String
        Dim talla As String
        Dim Ctrl As Boolean = False

        ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(CodAlbaranSal, "'", "''") & "'", dsAlbaran)
        Cmd = Conexion.CreateCommand()
        Conexion.Open()
        Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        Cmd.Connection = Conexion
        Cmd.Transaction = Trans
        Try
            If dsAlbaran.Tables(0).Rows.Count > 0 Then
                Reg = 0
                Dim StockActual As New DataSet
                For Each Row In dsAlbaran.Tables(0).Rows
                    Cant = ExtraeCampo(Row("Cantidad"), 0, "dd/MM/yy")
                    Devolver = Cant * -1
                    codArticulo = ExtraeCampo(Row("CodArticulo"), "", "dd/MM/yy")
                    AlmOrigen = ExtraeCampo(Row("CodAlmacen"), "", "dd/MM/yy")

                    grupoTallas = ExtraeCampo(Row("GrupoTallas"), "", "dd/MM/yy")
                    talla = ExtraeCampo(Row("Talla"), "", "dd/MM/yy")
                    codEnvase = ExtraeCampo(Row("CodEnvase"), "", "dd/MM/yy")


                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@CodArticulo", codArticulo)
                    Cmd.Parameters.AddWithValue("@CodAlmacen", AlmDestino)
                    Cmd.Parameters.AddWithValue("@GrupoTallas", grupoTallas)
                    Cmd.Parameters.AddWithValue("@Talla", talla)
                    Cmd.Parameters.AddWithValue("@CodEnvase", codEnvase)

                    ' Destination first, with the negated quantity; the origin warehouse of the
                    ' line is restored next with the positive quantity.
                    strSQL = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(Devolver) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    Cmd.Parameters("@CodAlmacen").Value = AlmOrigen
                    strSQL = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(Cant) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    Reg = Reg + 1
                    Me.Update()
                Next
            End If

            Trans.Commit()
            DevolverStock = True
        Catch ex As Exception
            Try
                Trans.Rollback("Transaccion2")
            Catch ex2 As SqlClient.SqlException
                If Not Trans.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Hubo el siguiente error devolviendo el stock: " & ex.Message, MsgBoxStyle.Critical)
            DevolverStock = False
            Exit Function
        Finally
            Conexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Changes the code and date of the single selected note through dlgNumAlbaran, and is refused
    ''' when the note carries an invoice number.
    ''' </summary>
    Private Sub CambioNum()
        If NAlbaran = "" Then
            Exit Sub
        End If
        If Tabla.SelectedItems(0).SubItems(6).Text.Length <> 0 Then
            MsgBox("No se puede cambiar los datos del albarán ya que está facturado", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim ventana As New dlgNumAlbaran
        ventana.Owner = Me

        ventana.lblNumero.Text = NAlbaran
        ventana.lblFecha.Text = Tabla.SelectedItems(0).SubItems(4).Text
        ' The code is split by position. For example "A2400012" gives series "A", year "24" and
        ' number "00012" (characters 4 to 8).
        ventana.lblSerie.Text = Mid(NAlbaran, 1, 1)

        Dim cont As Integer
        ' Year choices run from 00 to 99 as two-digit strings, so FindStringExact can match the
        ' code's year characters.
        For cont = 0 To 99
            ventana.cmbAño.Items.Add(Format(cont, "00"))
        Next
        ventana.cmbAño.SelectedIndex = 0
        ' FindStringExact returns -1 when the year text is not in the list, which leaves the combo
        ' with no selection.
        ventana.cmbAño.SelectedIndex = ventana.cmbAño.FindStringExact(Mid(NAlbaran, 2, 2))
        ventana.txtNumero.Text = Mid(NAlbaran, 4, 5)
        ventana.ShowDialog()

        If ventana.Aceptar Then
            ' An unchanged code updates only the date. Otherwise the header and then its lines are
            ' re-keyed by two separate statements.
            If ventana.NAlbaran = ventana.lblNumero.Text Then
                EjecutaSQL("UPDATE AlbaranesS SET Fecha='" & Format(ventana.dpFecha.Value, "dd/MM/yy") & "' WHERE Codigo='" & Replace(NAlbaran, "'", "''") & "'", True)
            Else
                EjecutaSQL("UPDATE AlbaranesS SET Codigo='" & Replace(ventana.NAlbaran, "'", "''") & "', Fecha='" & Format(ventana.dpFecha.Value, "dd/MM/yy") & "' WHERE Codigo='" & Replace(NAlbaran, "'", "''") & "'", True)
                EjecutaSQL("UPDATE AlbaranesLineasS SET CodAlbaran='" & Replace(ventana.NAlbaran, "'", "''") & "' WHERE CodAlbaran='" & Replace(NAlbaran, "'", "''") & "'", True)
            End If

            GeneraTabla()
        End If
    End Sub
    ''' <summary>
    ''' Moves every selected note, header and lines, into DataBaseTPV2 and deletes it here, all
    ''' inside one transaction: one failure rolls back every note in the batch. INSERT ... SELECT *
    ''' needs both databases to have the same column layout and order.
    ''' </summary>
    Public Sub Archivar()
        Dim Cont As Integer
        Dim Resp
        Dim CMD As SqlClient.SqlCommand
        Dim strSQL As String
        ' Starts as Nothing so the catch can tell whether opening the connection or starting the
        ' transaction failed before a transaction existed.
        Dim Trans As SqlClient.SqlTransaction = Nothing

        Resp = MsgBox("Se van a archivar los albaranes seleccionados." & vbCrLf & _
                    "¿Desea continuar? ", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            CMD = Conexion.CreateCommand()
            Try
                Conexion.Open()
                Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                CMD.Connection = Conexion
                CMD.Transaction = Trans
                For Cont = 0 To Tabla.SelectedItems.Count - 1
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@Codigo", Tabla.SelectedItems(Cont).SubItems(1).Text)
                    strSQL = "INSERT INTO " & DataBaseTPV2 & "..AlbaranesS SELECT * From AlbaranesS WHERE AlbaranesS.Codigo=@Codigo"
                    CMD.CommandText = strSQL
                    CMD.ExecuteNonQuery()
                    ' The header is deleted before its lines are copied. This works because the
                    ' line copy filters only on CodAlbaran and does not join back to the header.
                    strSQL = "DELETE FROM AlbaranesS WHERE Codigo=@Codigo"
                    CMD.CommandText = strSQL
                    CMD.ExecuteNonQuery()

                    strSQL = "INSERT INTO " & DataBaseTPV2 & "..AlbaranesLineasS SELECT * From AlbaranesLineasS WHERE CodAlbaran=@Codigo"
                    CMD.CommandText = strSQL
                    CMD.ExecuteNonQuery()
                    strSQL = "DELETE FROM AlbaranesLineasS WHERE AlbaranesLineasS.CodAlbaran=@Codigo"
                    CMD.CommandText = strSQL
                    CMD.ExecuteNonQuery()
                Next
                Trans.Commit()
            Catch ex As Exception
                Try
                    If Not Trans Is Nothing Then Trans.Rollback("Transaccion")
                Catch ex2 As SqlClient.SqlException
                    If Not Trans.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbCrLf & _
                     "No se han podido archivar los albaranes seleccionados", MsgBoxStyle.Critical)
                Exit Try
            Finally
                Conexion.Close()
            End Try
            ' Runs on both success and failure, so the list always shows what actually remains in
            ' AlbaranesS.
            GeneraTabla()
        End If
    End Sub
    Private Sub Archivadas()
        Dim ventana As New frmAlbaranesArchivados
        MDIGestion.AbrirForm(ventana, "Albaranes Emitidos Archivados")
    End Sub
    Private Sub SeriesAlbaranes()
        Dim ventana As New dlgSeriesAlbaranes
        ventana.Owner = Me
        ventana.ShowDialog()
        ' The series may have been edited in the modal dialog, so the filter combo is reloaded
        ' once it closes.
        RellenaSeries()
    End Sub
    ''' <summary>
    ''' Reverts one invoiced note to not invoiced by clearing Facturado and Factura. The ListView
    ''' row is then updated in place, not re-queried: column 5 becomes "No", column 6 is emptied,
    ''' and the green invoiced background is reset.
    ''' </summary>
    Private Sub MarcarFacturado()
        If Tabla.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        If Tabla.SelectedItems(0).SubItems(6).Text.Length <> 0 Then
            If MsgBox("¿Desea Marcar el Albarán como No Facturado?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                EjecutaSQL("UPDATE AlbaranesS SET Facturado='No', Factura='' WHERE Codigo='" & Replace(Tabla.SelectedItems(0).SubItems(1).Text, "'", "''") & "'", True)
                Tabla.SelectedItems(0).SubItems(5).Text = "No"
                Tabla.SelectedItems(0).SubItems(6).Text = ""
                Tabla.SelectedItems(0).BackColor = Color.White
            End If
        Else
            MsgBox("El albarán seleccionado no está facturado", MsgBoxStyle.Information)
        End If
    End Sub
#End Region

#Region "Formularios"
    ''' <summary>
    ''' Rebuilds on every activation so changes made in child windows opened from here appear on
    ''' return.
    ''' </summary>
    Private Sub frmAlbaranes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        GeneraTabla()
    End Sub
    Private Sub frmAlbaranes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        Evento = False
        Tabla.ListViewItemSorter = OrdenarFilas

        ' Default start date: from March onward it is 1 January of the current year; in January or
        ' February it is two months back, reaching into the previous year.
        If Now.Month > 2 Then
            dpDesde.Value = ("01/01/" & Now.Year)
        Else
            dpDesde.Value = Now.AddMonths(-2)
        End If

        RellenaSeries()
        Evento = True
        GeneraTabla()
        ' No row is selected after the first load, so every action button starts disabled.
        Bloquear()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the current filters and restores the previously selected note by its
    ''' code when it is still present. Each row shows a 1-based counter, then code, client, client
    ''' name, date, Facturado, invoice and the line total formatted with two decimals.
    ''' </summary>
    Public Sub GeneraTabla()
        If Not Evento Then Exit Sub

        Dim RegistroActual As String
        If Tabla.SelectedItems.Count > 0 Then RegistroActual = Tabla.SelectedItems(0).SubItems(1).Text Else RegistroActual = ""

        Dim strSQL As String
        Dim DS As New DataSet
        Dim strFecha As String
        Dim strSerie As String
        Dim StrCliente As String
        Dim strAlbaran As String
        Dim contador As Integer
        Dim row As DataRow

        ' "<Todas>" is the combo entry RellenaSeries adds; any other entry filters on the code's
        ' first character, upper-cased.
        Select Case cmbSerie.Text
            Case "<Todas>"
                strSerie = " "
            Case Else
                strSerie = " AND left(AlbaranesS.Codigo,1)='" & Replace(UCase(cmbSerie.Text), "'", "''") & "' "
        End Select

        ' The client filter applies only once lblCliente holds a name, that is, after a
        ' five-character client code has been looked up.
        If ckCliente.Checked = True And Len(lblCliente.Text) > 0 Then
            StrCliente = " AND AlbaranesS.Cliente='" & Replace(txtCliente.Text, "'", "''") & "'"
        Else
            StrCliente = " "
        End If

        ' The note filter applies only to a complete ten-character code; shorter text is ignored.
        If ckAlbaran.Checked = True And Len(txtAlbaran.Text) = 10 Then
            strAlbaran = " AND AlbaranesS.Codigo ='" & Replace(txtAlbaran.Text, "'", "''") & "'"
        Else
            strAlbaran = " "
        End If


        Tabla.BeginUpdate()
        ' The sorter is detached while filling so each added item stays at index contador; with
        ' sorting active, Items(contador) could point at a different row.
        Tabla.ListViewItemSorter = Nothing

        ' The LEFT JOIN on lines keeps notes with no lines (their total defaults to 0). When
        ' SeriesOcultas is set, notes whose series is missing from SeriesAlbaranes count as
        ' visible through ISNULL(IsVis, 1).
        strSQL = "SELECT AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado,AlbaranesS.Factura,SUM(AlbaranesLineasS.Importe) " & _
                  "FROM AlbaranesS INNER JOIN Clientes ON AlbaranesS.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente LEFT OUTER JOIN AlbaranesLineasS ON AlbaranesS.Codigo = AlbaranesLineasS.CodAlbaran " & _
                  "LEFT OUTER JOIN SeriesAlbaranes ON LEFT(AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie WHERE " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & " (AlbaranesS.Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & "') " & _
                  strSerie & StrCliente & strAlbaran & " GROUP BY AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado,AlbaranesS.Factura"

        ConsultaSQL(strSQL, DS)

        contador = 0
        Tabla.Items.Clear()

        For Each row In DS.Tables(0).Rows
            Tabla.Items.Add(contador + 1)
            Tabla.Items(contador).SubItems.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
            Tabla.Items(contador).SubItems.Add(ExtraeCampo(row(1), "", "dd/MM/yy"))
            Tabla.Items(contador).SubItems.Add(ExtraeCampo(row(2), "", "dd/MM/yy"))
            Tabla.Items(contador).SubItems.Add(ExtraeCampo(row(3), "", "dd/MM/yy"))
            Tabla.Items(contador).SubItems.Add(ExtraeCampo(row(4), "", "dd/MM/yy"))
            Tabla.Items(contador).SubItems.Add(ExtraeCampo(row(5), "", "dd/MM/yy"))
            Tabla.Items(contador).SubItems.Add(Format(ExtraeCampo(row(6), 0, "dd/MM/yy"), "0.00"))

            ' Invoiced notes are tinted light green; MarcarFacturado resets this colour to white
            ' when it reverts a note.
            If UCase(ExtraeCampo(row(4), "No", "dd/MM/yy")) = "SI" Then
                Tabla.Items(contador).BackColor = Color.FromArgb(&HFFD0FFD0)
            End If

            contador = contador + 1
        Next
        ' Clearing the items drops the selection, so buttons are reset first; re-selecting the
        ' saved row below is expected to raise SelectedIndexChanged and set them again.
        Bloquear()
        If RegistroActual <> "" Then
            Dim CNumeros As Integer
            For CNumeros = 0 To Tabla.Items.Count - 1
                If Tabla.Items(CNumeros).SubItems(1).Text = RegistroActual Then
                    Tabla.Items(CNumeros).Selected = True
                    Tabla.Items(CNumeros).Focused = True
                    Tabla.Items(CNumeros).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        Tabla.ListViewItemSorter = OrdenarFilas
        Tabla.EndUpdate()
        ' Focus moves to the list after each rebuild, which is why the filter handlers give focus
        ' back to their own control afterwards.
        SetFocus2(Tabla)
    End Sub
    Private Sub frmAlbaranes_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the list panel stretched to the form's height with fixed margins, and the ListView
        ' 47 pixels shorter than its panel.
        Tabla1.Height = Me.Height - Tabla1.Top - 36
        Tabla.Height = Tabla1.Height - 47
        Me.ControlBox = False
    End Sub
    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If Not EventoCombo Then Exit Sub
        GeneraTabla()
    End Sub
    Private Sub frmAlbaranes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows Enter everywhere except txtObservaciones, where the key is allowed through.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Select Case ActiveControl.Name
                Case "txtObservaciones"
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' One selected row enables every action, and MarcarFacturado only when column 6 holds an
    ''' invoice number. Several rows allow only delete and archive, and no selection disables all
    ''' four. NAlbaran is set only for exactly one row.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count <= 0 Then
            NAlbaran = ""
            btnEliminar.Enabled = False
            btnArchivar.Enabled = False
            btnCambioNum.Enabled = False
            btnMarcarFacturado.Enabled = False
        Else
            If Tabla.SelectedItems.Count = 1 Then
                NAlbaran = Tabla.SelectedItems(0).SubItems(1).Text
                btnEliminar.Enabled = True
                btnArchivar.Enabled = True
                btnCambioNum.Enabled = True
                'Solo se puede marcar como no facturado si está facturado
                If Tabla.SelectedItems(0).SubItems(6).Text.Length <> 0 Then
                    btnMarcarFacturado.Enabled = True
                Else
                    btnMarcarFacturado.Enabled = False
                End If
            Else
                NAlbaran = ""
                btnEliminar.Enabled = True
                btnArchivar.Enabled = True
                btnCambioNum.Enabled = False
                btnMarcarFacturado.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets to the no-selection state: NAlbaran empty and the four selection-dependent buttons
    ''' disabled.
    ''' </summary>
    Private Sub Bloquear()
        NAlbaran = ""
        btnEliminar.Enabled = False
        btnArchivar.Enabled = False
        btnCambioNum.Enabled = False
        btnMarcarFacturado.Enabled = False
    End Sub
    Private Sub RellenaSeries()
        ' Blocks cmbSerie_SelectedIndexChanged while the combo is refilled, so the refill does not
        ' rebuild the list on every change.
        EventoCombo = False
        Dim sqlQuery As String

        If SeriesOcultas Then
            sqlQuery = "SELECT Serie FROM SeriesAlbaranes WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            sqlQuery = "SELECT Serie FROM SeriesAlbaranes ORDER BY Serie"
        End If

        ComboSQL3(sqlQuery, cmbSerie, "<Todas>")
        EventoCombo = True
    End Sub
    ''' <summary>
    ''' Returns the client's name, taking the last row if several match, or "" for an empty code or
    ''' an unknown client.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        If NCliente = "" Then Return ""
        Dim DS As New DataSet
        ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            Dim I As DataRow
            For Each I In DS.Tables(0).Rows
                LeerNombreCli = ExtraeCampo(I(0), "", "dd/MM/yy")
            Next
        Else
            Return ""
        End If
    End Function
    Private Sub btnBuscarCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub
    Private Sub frmAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Each shortcut is checked against its button's Enabled state, so the keys follow the
            ' same selection rules as the toolbar.
            Case Keys.F2 : If btnVer.Enabled Then VerAlbaran()
            Case Keys.F4 : If btnEliminar.Enabled Then Eliminar()
            Case Keys.F6 : If btnCambioNum.Enabled Then CambioNum()
            Case Keys.F7 : If btnArchivar.Enabled Then Archivar()
            Case Keys.F8 : If btnArchivadas.Enabled Then Archivadas()
            Case Keys.F9 : If btnSeries.Enabled Then SeriesAlbaranes()
            Case Keys.F11 : If btnMarcarFacturado.Enabled Then MarcarFacturado()
            Case Keys.Escape : Me.Close()
            ' Enter advances through SendEnter except in txtObservaciones and in Tabla, whose own
            ' KeyDown opens the selected note.
            Case Keys.Enter
                Select Case ActiveControl.Name
                    Case "txtObservaciones", "Tabla"
                    Case Else : SendEnter(Me)
                End Select
        End Select
    End Sub
    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        VerAlbaran()
    End Sub
    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter And Tabla.SelectedItems.Count = 1 Then
            VerAlbaran()
        End If
    End Sub
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        ' Showing the client panel does not refresh; unchecking drops the client filter and so
        ' rebuilds at once.
        If ckCliente.Checked Then
            pClientes.Visible = True
        Else
            pClientes.Visible = False
            GeneraTabla()
        End If
    End Sub
    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        FormatoTextBox(sender, 1)
        ' A five-character code triggers the name lookup and a rebuild; any other length clears
        ' lblCliente, which turns the client filter off in GeneraTabla.
        If Len(txtCliente.Text) = 5 Then
            lblCliente.Text = LeerNombreCli(txtCliente.Text)
            GeneraTabla()
            txtCliente.Focus()
        Else
            lblCliente.Text = ""
        End If
    End Sub
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim ventana As New dlgBuscarCliente
        ventana.Owner = Me
        ventana.ShowDialog()
        ' Setting the text raises TextChanged, which looks up the name and refreshes when the code
        ' has five characters; the dialog's name then overwrites the label.
        txtCliente.Text = ventana.NCliente
        lblCliente.Text = ventana.Nombre
    End Sub
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Pads numeric input to five digits, for example "42" becomes "00042"; that text change
        ' then reaches the five-character lookup in TextChanged.
        If IsNumeric(txtCliente.Text) Then txtCliente.Text = Format(CInt(txtCliente.Text), "00000")
    End Sub
    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub
    Private Sub ckAlbaran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAlbaran.CheckedChanged
        ' As with the client filter, only unchecking refreshes, since an empty or partial number
        ' is ignored anyway.
        If ckAlbaran.Checked Then
            pAlbaranes.Visible = True
        Else
            pAlbaranes.Visible = False
            GeneraTabla()
        End If
    End Sub
    Private Sub txtAlbaran_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        FormatoTextBox(sender, 56)
        ' Rebuilds only at ten characters, the same length GeneraTabla needs before it applies the
        ' note filter.
        If Len(txtAlbaran.Text) = 10 Then
            GeneraTabla()
            txtAlbaran.Focus()
        End If
    End Sub
    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        ' Focus is put back on the picker because GeneraTabla ends by focusing the list.
        GeneraTabla()
        dpDesde.Focus()
    End Sub
    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        GeneraTabla()
        dpHasta.Focus()
    End Sub
    Private Sub Tabla_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' OrdenarListView works with the shared OrdenarFilas comparer, which GeneraTabla
        ' reattaches after every rebuild so the chosen sort holds.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub
#End Region
End Class
