' Keeps the schedule of invoice due dates (Vencimientos) in a grid loaded by a joined SQL query,
' filtered by paid state, client, invoice number and date range. The date, amount and
' negotiation-date cells can be edited and written back in one transaction. Each loaded cell keeps
' its loaded value in Tag, and CambiosRealizados compares Value with Tag to detect unsaved edits
' before a rebuild or close. Bloq stops GeneraTabla from re-entering while controls change, and
' Guardado lets one rebuild skip the save prompt. Other actions delete selected dues, mark a due
' paid or unpaid (splitting a partial payment into a new due), and fill report datasets for a
' listing or a single receipt.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Public Class dlgVencimientos
    'Variables para el Calendario incrustado en el datagrid
    Dim Guardado As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for GeneraTabla. While True, any call to GeneraTabla (from combo, checkbox
    ''' or Guardar) returns at once.
    ''' </summary>
    Dim Bloq As Boolean = False

    ''' <summary>
    ''' Editing control of the Total column, kept so that CellEndEdit can detach the TextChanged
    ''' handler added when editing began.
    ''' </summary>
    Dim TextodgVencimientos As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Date editing control of the negotiation-date column. CellEndEdit reads its Checked state to
    ''' decide whether the cell becomes DBNull; it is Nothing whenever another column is being
    ''' edited.
    ''' </summary>
    Dim DatePickerdgVencimientos As CalendarEditingControl

#Region "Declaraciones de cabcefac"
    'Cargar Cabecera de factura
    Public Structure CabecFac
        Dim Activa As Boolean      'Cargar la cabecera de factura
        Dim Logo As Boolean           'Cargar logotipo
        Dim RutaImagen As String      'Ruta del logotipo
        Dim Cabecera1 As String       'Cabeceras
        Dim Cabecera2 As String
        Dim Cabecera3 As String
        Dim Cabecera4 As String
        Dim Cabecera5 As String
        Dim Cabecera6 As String
        Dim Cabecera7 As String
        Dim PiePagina As String        'Pie de página
    End Structure
#End Region

    ''' <summary>
    ''' Buttons are chosen by their position in the toolbar, so inserting or reordering buttons in
    ''' the designer changes which action each position runs. Positions not listed do nothing.
    ''' </summary>
    Private Sub Barra_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        Select Case Me.Barra.Buttons.IndexOf(e.Button)
            Case 1                      'Cerrar
                Me.Close()
            Case 3                      'Guardar
                Me.Guardar()
            Case 4                      'Cancelar
                Me.Cancelar()
            Case 5                      'Eliminar
                Me.Eliminar()
            Case 7                      'Imprimir
                Me.Imprimir()
            Case 8
                Me.ImprimirRecibo()
            Case 10
                Me.Cobrado()
        End Select
    End Sub

    ''' <summary>
    ''' Shows the client search modally, then copies its NCliente and Nombre. Setting
    ''' txtCliente.Text raises txtCliente_TextChanged, which looks the name up again and may rebuild
    ''' the grid.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim NuevoDlgCliente As dlgBuscarCliente
        NuevoDlgCliente = New TPV.dlgBuscarCliente
        NuevoDlgCliente.Owner = Me
        NuevoDlgCliente.ShowDialog()

        txtCliente.Text = NuevoDlgCliente.NCliente
        lblCliente.Text = NuevoDlgCliente.Nombre
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        FormatoTextBox(sender, 1)
        ' Only a five-character code is looked up, matching the padding done in
        ' txtCliente_LostFocus. Any other length clears the name label, and the grid is rebuilt
        ' only while the client filter is on.
        If Len(txtCliente.Text) = 5 Then
            lblCliente.Text = LeerNombreCli(txtCliente.Text)
            If ckCliente.Checked Then GeneraTabla()
        Else
            lblCliente.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil. A Nothing value becomes an empty string through Convert.ToString.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function

    ''' <summary>
    ''' Returns the client's Nombre, or an empty string when the code is empty (no query is run) or
    ''' no client matches.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        Dim RdoCliente As DataSet
        Dim DR As DataRow

        If NCliente = "" Then
            Return ""
        End If

        RdoCliente = New DataSet
        Call ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", RdoCliente)
        If RdoCliente.Tables(0).Rows.Count > 0 Then
            ' Each matching row overwrites the result, so with duplicate client codes the last row
            ' returned wins.
            For Each DR In RdoCliente.Tables(0).Rows
                LeerNombreCli = CStr(ExtraeCampo(DR(0), "", "dd/MM/yy"))
            Next
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the database with the current filters, first offering to save pending
    ''' edits, then refreshes the totals labels.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim RdoTabla As DataSet
        Dim FiltroFactura As String, FiltroCobrado As String
        Dim Respuesta As MsgBoxResult
        Dim NuevaFila As DataRow
        Dim Indx As Integer

        'Para evitar eventos con el cambio en los combos
        If Bloq Then Exit Sub
        ' Held for the whole rebuild so the events it raises, and Guardar's own call back into
        ' GeneraTabla, return at once. Every exit path below clears it again.
        Bloq = True

        ' If the user answers Yes, the edits are saved. Guardar's own call to GeneraTabla returns
        ' at once because Bloq is still set, so the grid is rebuilt with the new filter below.
        ' Answering No falls through and discards the edits.
        If Not Guardado Then
            If CambiosRealizados() Then
                'Preguntamos si quiere salvar los cambios realizados antes de seguir y por ello perderlos
                Respuesta = MsgBox("Se ha modificado la tabla de vencimientos. ¿Desea guardar los cambios efectuados antes de regenerar la tabla? (Si pulsa 'No' perdera todos los cambios)", MsgBoxStyle.YesNoCancel)
                Select Case Respuesta
                    Case MsgBoxResult.Yes
                        Call Guardar()
                        ' Guardar leaves Guardado False when it fails, so the rebuild is abandoned
                        ' and the unsaved edits stay in the grid.
                        If Not Guardado Then
                            Bloq = False
                            Exit Sub
                        End If
                    Case MsgBoxResult.Cancel
                        Bloq = False
                        Exit Sub
                End Select
            End If
        End If

        ' Reset so that the next rebuild asks about unsaved edits again.
        Guardado = False

        ' Rows are cleared here, so any edits not saved above are lost from this point.
        dgVencimientos.Rows.Clear()
        FiltroFactura = ""

        '0 -> Todo, 1 -> No Cobrados, 2 -> Cobrados
        Select Case Me.cmbMostrar.SelectedIndex
            Case 0
                FiltroCobrado = ""
            Case 1
                FiltroCobrado = " AND isnull(Vencimientos.Cobrado,0) = 0 "
            Case 2
                FiltroCobrado = " AND isnull(Vencimientos.Cobrado,0) = 1 "
            ' SelectedIndex -1 (nothing chosen) is treated like "all".
            Case Else
                FiltroCobrado = ""
        End Select


        If ckCliente.Checked = True Then
            ' Exact match on the client code typed in txtCliente.
            FiltroFactura &= " AND Facturas.Cliente = '" & Replace(txtCliente.Text, "'", "''") & "' "
        End If

        If ckFactura.Checked = True Then
            ' The series letter and the typed number are joined and matched anywhere in NFactura.
            ' For example, series A with text 12 matches any invoice code containing A12.
            FiltroFactura &= " AND Vencimientos.NFactura like '%" & Replace(cmbSerie.Text & txtFactura.Text, "'", "''") & "%' "
        End If

        If ckFecha.Checked = True Then
            ' BETWEEN includes both ends of the range. Both dates are sent as dd/MM/yy text.
            FiltroFactura &= " AND (Vencimientos.Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & "') "
        End If

        RdoTabla = New DataSet
        ' The LEFT joins keep dues whose invoice or client row is missing, leaving Cliente and
        ' Nombre null. The series is the first character of NFactura. When SeriesOcultas is set,
        ' dues of series flagged hidden are dropped, except series R and series with no
        ' SeriesFacturacion row (ISNULL counts them as visible).
        Call ConsultaSQL("SELECT Vencimientos.NFactura as NFactura, Facturas.Cliente as Cliente,Clientes.Nombre as Nombre,Vencimientos.Indice as Numero,Vencimientos.Fecha as Fecha,Vencimientos.Total as Total, Vencimientos.FechaNegociacion as FechaNegociacion, Vencimientos.FechaCobro as FechaCobro " & _
                         "FROM Vencimientos LEFT OUTER JOIN " & _
                                "Facturas ON Vencimientos.NFactura=Facturas.Codigo LEFT OUTER JOIN " & _
                                "Clientes ON Facturas.Cliente=Clientes.NCliente " & _
                                " LEFT OUTER JOIN SeriesFacturacion ON LEFT(Vencimientos.NFactura, 1) = SeriesFacturacion.Serie " & _
                         "WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Vencimientos.NFactura, 1)='R') ", " 1=1 ") & FiltroCobrado & FiltroFactura, RdoTabla)

        If RdoTabla.Tables(0).Rows.Count > 0 Then
            For Each NuevaFila In RdoTabla.Tables(0).Rows
                Indx = dgVencimientos.Rows.Add

                ' Numero and Fecha come from Vencimientos.Indice and Vencimientos.Fecha. Guardar,
                ' Eliminar and Cobrado use NFactura and Indice together as the key of a due.
                dgVencimientos.Rows(Indx).Cells(cFactura.Name).Value = ExtraeCampo(NuevaFila("NFactura"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cNCliente.Name).Value = ExtraeCampo(NuevaFila("Cliente"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cNomCliente.Name).Value = ExtraeCampo(NuevaFila("Nombre"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cVencimNumero.Name).Value = ExtraeCampo(NuevaFila("Numero"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cVencimFecha.Name).Value = ExtraeCampo(NuevaFila("Fecha"), "", "dd/MM/yyyy")
                ' The total is shown with two decimals, e.g. 40 becomes 40.00.
                dgVencimientos.Rows(Indx).Cells(cVencimTotal.Name).Value = Format(ExtraeCampo(NuevaFila("Total"), 0, "dd/MM/yy"), "0.00")
                dgVencimientos.Rows(Indx).Cells(cFNegociacion.Name).Value = ExtraeCampo(NuevaFila("FechaNegociacion"), DBNull.Value, "dd/MM/yyyy")
                dgVencimientos.Rows(Indx).Cells(cFCobro.Name).Value = ExtraeCampo(NuevaFila("FechaCobro"), DBNull.Value, "dd/MM/yyyy")
                ' A due counts as paid when it has a collection date. The row is green if paid and
                ' coral if not; CalcularTotales uses the same test on the cell.
                If ExtraeCampo(NuevaFila("FechaCobro"), "", "dd/MM/yyyy") <> "" Then
                    dgVencimientos.Rows(Indx).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    dgVencimientos.Rows(Indx).DefaultCellStyle.BackColor = Color.LightCoral
                End If

                ' Tags receive exactly the values written above. CambiosRealizados compares Value
                ' with Tag, so if these differ from the Value lines, unchanged rows would look
                ' modified.
                dgVencimientos.Rows(Indx).Cells(cFactura.Name).Tag = ExtraeCampo(NuevaFila("NFactura"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cNCliente.Name).Tag = ExtraeCampo(NuevaFila("Cliente"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cNomCliente.Name).Tag = ExtraeCampo(NuevaFila("Nombre"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cVencimNumero.Name).Tag = ExtraeCampo(NuevaFila("Numero"), "", "dd/MM/yy")
                dgVencimientos.Rows(Indx).Cells(cVencimFecha.Name).Tag = ExtraeCampo(NuevaFila("Fecha"), "", "dd/MM/yyyy")
                dgVencimientos.Rows(Indx).Cells(cVencimTotal.Name).Tag = Format(ExtraeCampo(NuevaFila("Total"), 0, "dd/MM/yy"), "0.00")
                dgVencimientos.Rows(Indx).Cells(cFNegociacion.Name).Tag = ExtraeCampo(NuevaFila("FechaNegociacion"), DBNull.Value, "dd/MM/yyyy")
                dgVencimientos.Rows(Indx).Cells(cFCobro.Name).Tag = ExtraeCampo(NuevaFila("FechaCobro"), DBNull.Value, "dd/MM/yyyy")
            Next
        End If

        ' Totals are recomputed after every rebuild, including an empty result, which sets all
        ' three labels to 0.00.
        CalcularTotales()

        Bloq = False
    End Sub

    ''' <summary>
    ''' Bloq is set first so that setting cmbMostrar and the date pickers does not trigger rebuilds.
    ''' Guardado is then set so the first GeneraTabla skips the unsaved-changes check on the still
    ''' empty grid.
    ''' </summary>
    Private Sub dlgVencimientos2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Bloq = True

        If Me.cmbMostrar.SelectedIndex < 0 Then Me.cmbMostrar.SelectedIndex = 0
        ' The default range is one month either side of now, set only when the date filter does
        ' not start checked.
        If Not ckFecha.Checked Then
            Me.dpDesde.Value = Now.AddMonths(-1)
            Me.dpHasta.Value = Now.AddMonths(1)
        End If

        RellenaSeries()

        Bloq = False
        Guardado = True
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Fills cmbSerie with the series codes, only the visible ones when SeriesOcultas is set. R is
    ''' added last so it can be chosen like in GeneraTabla's visibility rule. The list stays empty
    ''' when the query returns no rows.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim RdoSeries As DataSet
        Dim DR As DataRow

        RdoSeries = New DataSet
        If SeriesOcultas Then
            Call ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", RdoSeries)
        Else
            Call ConsultaSQL("SELECT Serie FROM SeriesFacturacion ORDER BY Serie", RdoSeries)
        End If
        Me.cmbSerie.Items.Clear()
        If RdoSeries.Tables(0).Rows.Count > 0 Then
            For Each DR In RdoSeries.Tables(0).Rows
                Me.cmbSerie.Items.Add(ExtraeCampo(DR(0), "", "dd/MM/yy"))
            Next
            Me.cmbSerie.Items.Add("R")
            ' Selecting the first item raises cmbSerie_SelectedIndexChanged, which starts Timer1.
            If Me.cmbSerie.Items.Count > 0 Then Me.cmbSerie.SelectedIndex = 0
        End If
    End Sub

    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        ' Each change restarts Timer1, so the rebuild only runs once the dates have stopped
        ' changing for one timer interval. This happens only while the date filter is on; stopping
        ' and re-enabling resets the countdown.
        Application.DoEvents()
        If Me.ckFecha.Checked Then
            Me.Timer1.Stop()
            Me.Timer1.Enabled = False
            Me.Timer1.Enabled = True
            Me.Timer1.Start()
        End If
    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        ' Same debounce as dpDesde_ValueChanged, sharing Timer1, so a change to either date
        ' postpones the single pending rebuild.
        Application.DoEvents()
        If Me.ckFecha.Checked Then
            Me.Timer1.Stop()
            Me.Timer1.Enabled = False
            Me.Timer1.Enabled = True
            Me.Timer1.Start()
        End If
    End Sub

    Private Sub cmbMostrar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMostrar.SelectedIndexChanged
        ' A change of the paid-state filter rebuilds at once, without the timer.
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Writes Fecha, Total and FechaNegociacion of every grid row back to the Vencimientos row with
    ''' the same NFactura and Indice, all in one ReadCommitted transaction on the shared Conexion.
    ''' Conexion is opened here and closed in Finally, so it must be closed on entry. Other columns
    ''' are never written here.
    ''' </summary>
    Private Sub Guardar()
        Dim MrSql As String
        Dim rdoupd As SqlCommand
        Dim ctatrans As SqlTransaction
        Dim Fila As System.Windows.Forms.DataGridViewRow

        rdoupd = Conexion.CreateCommand

        Conexion.Open()

        ctatrans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        rdoupd.Connection = Conexion
        rdoupd.Transaction = ctatrans

        Try
            ' Commits the cell being edited so its new value is included in the update.
            dgVencimientos.EndEdit()
            If dgVencimientos.Rows.Count > 0 Then
                For Each Fila In dgVencimientos.Rows
                    MrSql = "UPDATE Vencimientos SET Fecha=@Fecha, Total=@Total, FechaNegociacion=@FechaNegociacion WHERE NFactura=@NFactura AND Indice=@Indice"
                    rdoupd.CommandText = MrSql
                    ' The same command is reused for each row, so its parameters are cleared
                    ' before being added again.
                    rdoupd.Parameters.Clear()
                    ' An empty due date is sent as the text 01/01/00.
                    rdoupd.Parameters.AddWithValue("@Fecha", Convert.ToString(ExtraeCampo(Fila.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")))
                    ' The cell text becomes a Double through TextoNumerico and CDbl. Str then
                    ' writes it with a period as decimal separator and a leading space for
                    ' non-negative values, e.g. 12.5 becomes " 12.5".
                    rdoupd.Parameters.AddWithValue("@Total", Str(CDbl(TextoNumerico(ExtraeCampo(Fila.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))))
                    ' An empty negotiation date is stored as NULL instead of text.
                    rdoupd.Parameters.AddWithValue("@FechaNegociacion", IIf(ExtraeCampo(Fila.Cells(cFNegociacion.Name).Value, "", "dd/MM/yy") <> "", Convert.ToString(ExtraeCampo(Fila.Cells(cFNegociacion.Name).Value, "", "dd/MM/yy")), DBNull.Value))
                    rdoupd.Parameters.AddWithValue("@NFactura", Convert.ToString(ExtraeCampo(Fila.Cells(cFactura.Name).Value, "", "dd/MM/yy")))
                    rdoupd.Parameters.AddWithValue("@Indice", Convert.ToString(ExtraeCampo(Fila.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy")))
                    rdoupd.ExecuteNonQuery()
                Next Fila
            End If
            ' Guardado is set only after a successful commit, and the grid is then reloaded so the
            ' Tags match what was saved. When Guardar was called from GeneraTabla, Bloq makes that
            ' reload return at once and the caller rebuilds instead.
            ctatrans.Commit()
            Guardado = True
            Call GeneraTabla()
        Catch Ex As Exception
            'Si hay un error en la actualización deshacemos todos los cambios.
            Try 'Intentamos hacer rollback
                ' A failure on any row undoes every row already updated in this call. A rollback
                ' error is reported only when the transaction still has a connection.
                ctatrans.Rollback("Transaccion")
            Catch sqlEx2 As SqlException 'Pasa si está la conexion cerrada
                If ctatrans.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & sqlEx2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error: " & Ex.Message & vbCrLf & "No se han podido guardar los cambios realizados en los vencimientos", MsgBoxStyle.Critical)
        Finally
            ' Runs on success and on failure, so the shared connection is closed again for the
            ' next caller.
            Conexion.Close()
        End Try
    End Sub

    Private Sub Cancelar()
        ' Marks the grid as saved so GeneraTabla reloads without asking, discarding any edits.
        Guardado = True

        GeneraTabla()
    End Sub

    Private Sub Eliminar()
        ' Works on whole selected rows (row headers), not on selected cells.
        If dgVencimientos.SelectedRows.Count <= 0 Then
            MsgBox("debe seleccionar un vencimiento pulsando en la cabecera de la fila correspondiente", MsgBoxStyle.Information)
        Else
            If MsgBox("¿Esta seguro de eliminar el vencimiento seleccionado?" & vbCrLf & "Si continua deberá modificar los vencimientos restantes de la misma factura.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' Each pass deletes and removes SelectedRows(0); removing the row also drops it
                ' from the selection, so the loop ends once every selected row is gone. Each
                ' DELETE runs on its own, and the remaining dues of the invoice are left
                ' unchanged.
                While dgVencimientos.SelectedRows.Count > 0
                    EjecutaSQL("DELETE FROM Vencimientos WHERE NFactura='" & TextoSQL(ExtraeCampo(dgVencimientos.SelectedRows(0).Cells(cFactura.Name).Value, "", "dd/MM/yy")) & _
                                "' AND Indice='" & TextoSQL(ExtraeCampo(dgVencimientos.SelectedRows(0).Cells(cVencimNumero.Name).Value, "", "dd/MM/yy")) & "'", True)
                    dgVencimientos.Rows.Remove(dgVencimientos.SelectedRows(0))
                End While
                CalcularTotales()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies every grid row into the Vencimientos3 table of a Dataset1, adds a text describing the
    ''' active filters and the three totals, and shows the ListaVencimientos report in dlgImprimir.
    ''' </summary>
    Private Sub Imprimir()
        Dim Listado As ListaVencimientos
        Dim DlgImpri As dlgImprimir
        Dim Datos As Dataset1 = New Dataset1
        Dim FilaDg As DataGridViewRow
        Dim TextoReport As String
        Dim SFCobro As String
        Dim SFNegociacion As String

        Try
            For Each FilaDg In dgVencimientos.Rows
                ' A DBNull date prints as "Sin Determinar", a date prints as dd/MM/yy, and any
                ' other value prints blank.
                If IsDBNull(FilaDg.Cells(cFCobro.Name).Value) Then
                    SFCobro = "Sin Determinar"
                ElseIf IsDate(FilaDg.Cells(cFCobro.Name).Value) Then
                    SFCobro = Format(CDate(FilaDg.Cells(cFCobro.Name).Value), "dd/MM/yy")
                Else
                    SFCobro = ""
                End If
                If IsDBNull(FilaDg.Cells(cFNegociacion.Name).Value) Then
                    SFNegociacion = "Sin Determinar"
                ElseIf IsDate(FilaDg.Cells(cFNegociacion.Name).Value) Then
                    SFNegociacion = Format(CDate(FilaDg.Cells(cFNegociacion.Name).Value), "dd/MM/yy")
                Else
                    SFNegociacion = ""
                End If

                Datos.Vencimientos3.AddVencimientos3Row(ExtraeCampo(FilaDg.Cells(cFactura.Name).Value, "", "dd/MM/yy"), _
                                                        ExtraeCampo(FilaDg.Cells(cNCliente.Name).Value, "", "dd/MM/yy"), _
                                                        ExtraeCampo(FilaDg.Cells(cNomCliente.Name).Value, "", "dd/MM/yy"), _
                                                        CInt(TextoNumerico(ExtraeCampo(FilaDg.Cells(cVencimNumero.Name).Value, "0", "dd/MM/yy"), "0", -1)), _
                                                        CDate(ExtraeCampo(FilaDg.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")), _
                                                        CDbl(TextoNumerico(ExtraeCampo(FilaDg.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)), _
                                                        SFNegociacion, SFCobro)
            Next FilaDg

            'Ahora generamos el texto
            TextoReport = "Vencimientos "
            Select Case Me.cmbMostrar.SelectedIndex
                Case 1
                    TextoReport = TextoReport & "No Cobrados "
                Case 2
                    TextoReport = TextoReport & "Cobrados "
                Case Else
                    TextoReport = "Todos los " & TextoReport
            End Select

            If Me.ckCliente.Checked Then
                TextoReport = TextoReport & vbCrLf & "del Cliente '" & Me.txtCliente.Text & " - " & Me.lblCliente.Text & "' "
            End If
            If Me.ckFactura.Checked Then
                ' Only the typed number is printed here; the series letter chosen in cmbSerie is
                ' left out.
                TextoReport = TextoReport & vbCrLf & "Con el Nº de Factura '" & Me.txtFactura.Text & "' "
            End If
            If Me.ckFecha.Checked Then
                TextoReport = TextoReport & vbCrLf & "Entre las fechas " & Format(Me.dpDesde.Value, "dd/MM/yy") & " y " & Format(Me.dpHasta.Value, "dd/MM/yy")
            End If

            Datos.Condiciones.AddCondicionesRow(TextoReport)

            'En el encabezado de las condiciones del listado
            Datos.TotalVencim.AddTotalVencimRow(CDbl(TextoNumerico(Me.lblTotalCobrado.Text, "0", -1)), CDbl(TextoNumerico(Me.lblTotalNoCobrado.Text, "0", -1)), CDbl(TextoNumerico(Me.lblTotal.Text, "0", -1)))

        Catch ex As Exception
            ' A failed row conversion is reported, but the report below is still shown with the
            ' rows added before the failure.
            MsgBox("Error cargando datos en el listado", MsgBoxStyle.Critical)
        End Try

        DlgImpri = New dlgImprimir
        DlgImpri.Owner = Me
        Listado = New ListaVencimientos
        Listado.SetDataSource(Datos)
        DlgImpri.Impresora.ReportSource = Listado
        DlgImpri.Impresora.Refresh()
        DlgImpri.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints a receipt for the row of the first selected cell. It gathers the place name from the
    ''' registry, the series visibility, and invoice and client data from the database. The due
    ''' number, date and amount come from the grid row. Nothing is printed when the invoice is not
    ''' found.
    ''' </summary>
    Private Sub ImprimirRecibo()
        If Me.dgVencimientos.SelectedCells.Count < 1 Then Exit Sub

        Dim Datos As Dataset1 = New Dataset1
        Dim RdoFacturas As DataSet
        Dim SSQL As String
        Dim NFactura As String
        Dim NCliente As String
        Dim NomCliente As String
        Dim MiDirec As String
        Dim MiCP As String
        Dim MiPob As String
        Dim MiPais As String
        Dim MiCif As String
        Dim MiProvincia As String
        Dim FechaF As Date
        Dim DC As String
        Dim Cuenta As String
        Dim Entidad As String
        Dim Oficina As String
        Dim NumVenc As Integer
        Dim FVenc As Date
        Dim ImpVenc As Double
        Dim IsVisible As Boolean = True
        Dim Lugar As String
        Dim KeyRegistro As RegistryKey

        Dim i As Integer

        i = Me.dgVencimientos.SelectedCells(0).RowIndex

        ' The key is opened writable under the current user. When missing, it is created with an
        ' empty Lugar so the read below always finds a value.
        KeyRegistro = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura", True)
        If KeyRegistro Is Nothing Then
            ' Si la clave no está se crea.
            KeyRegistro = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura")
            KeyRegistro.SetValue("Lugar", "")
        End If

        Lugar = CStr(KeyRegistro.GetValue("Lugar", ""))
        KeyRegistro.Close()

        NFactura = ExtraeCampo(Me.dgVencimientos.Rows(i).Cells(cFactura.Name).Value, "", "dd/MM/yy")

        'Comprobar si la serie es visible
        RdoFacturas = New DataSet
        ' The series is the first character of the invoice code. With no SeriesFacturacion row,
        ' IsVisible keeps its default True.
        Call ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" & TextoSQL(Mid(NFactura, 1, 1)) & "'", RdoFacturas)
        If RdoFacturas.Tables(0).Rows.Count > 0 Then
            IsVisible = ExtraeCampo(RdoFacturas.Tables(0).Rows(0)("IsVis"), True, "dd/MM/yy")
        End If

        SSQL = "SELECT Facturas.Codigo AS NFactura, Facturas.Cliente AS NCliente, Clientes.Nombre AS Nombre, Clientes.Direccion, Clientes.CPostal, Clientes.CIF, Clientes.Poblacion, Clientes.Provincia, Clientes.Pais, Facturas.Fecha AS Fecha, Facturas.FPago AS FPago, Facturas.Entidad, Facturas.Oficina, Facturas.DC, Facturas.Cuenta FROM Facturas LEFT OUTER JOIN Clientes ON Facturas.Cliente = Clientes.NCliente WHERE Facturas.Codigo='" & TextoSQL(NFactura) & "'"

        RdoFacturas = New DataSet
        Call ConsultaSQL(SSQL, RdoFacturas)

        If RdoFacturas.Tables(0).Rows.Count > 0 Then

            ' The filter is on the invoice code; if several rows came back, the values of the last
            ' one would be used.
            For Each DR As DataRow In RdoFacturas.Tables(0).Rows
                NCliente = ExtraeCampo(DR("NCliente"), "", "dd/MM/yy")
                NomCliente = ExtraeCampo(DR("Nombre"), "", "dd/MM/yy")
                MiDirec = ExtraeCampo(DR("Direccion"), "", "dd/MM/yy")
                MiCP = ExtraeCampo(DR("CPostal"), "", "dd/MM/yy")
                MiCif = ExtraeCampo(DR("CIF"), "", "dd/MM/yy")
                MiPob = ExtraeCampo(DR("Poblacion"), "", "dd/MM/yy")
                MiProvincia = ExtraeCampo(DR("Provincia"), "", "dd/MM/yy")
                MiPais = ExtraeCampo(DR("Pais"), "", "dd/MM/yy")
                Entidad = ExtraeCampo(DR("Entidad"), "", "dd/MM/yy")
                Oficina = ExtraeCampo(DR("Oficina"), "", "dd/MM/yy")
                DC = ExtraeCampo(DR("DC"), "", "dd/MM/yy")
                Cuenta = ExtraeCampo(DR("Cuenta"), "", "dd/MM/yy")
                ' An empty invoice date becomes the text 01/01/00 before CDate.
                FechaF = CDate(ExtraeCampo(DR("Fecha"), "01/01/00", "dd/MM/yy"))
            Next

            ' The due's number, date and amount are taken from the grid row as shown, which may
            ' include unsaved edits.
            NumVenc = CInt(TextoNumerico(ExtraeCampo(Me.dgVencimientos.Rows(i).Cells(cVencimNumero.Name).Value, "", "dd/MM/yy"), "0", -1))
            FVenc = CDate(ExtraeCampo(Me.dgVencimientos.Rows(i).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy"))
            ImpVenc = CDbl(TextoNumerico(ExtraeCampo(Me.dgVencimientos.Rows(i).Cells(cVencimTotal.Name).Value, "", "dd/MM/yy"), "0", -1))

            'Ahora ya solo falta añadir la información del recibo al dataset y crear el recibo pasándole el DS y el bool de la cabecera.

            MiDirec = NomCliente & vbCrLf & MiDirec & vbCrLf & MiCP & " " & MiPob _
            & " (" & MiProvincia & ")" & vbCrLf & MiPais & vbCrLf & MiCif
            ' DC is reused to hold the full account text, e.g. entity 1234, office 5678, control
            ' 90 and account 0123456789 give "1234 - 5678 - 90 - 0123456789".
            DC = Entidad & " - " & Oficina & " - " & DC & " - " & Cuenta

            ' The amount also appears in words, from Moneda_A_Letras, prefixed with "LA CANTIDAD
            ' DE " and upper-cased.
            Datos.Recibo.AddReciboRow(NFactura, MiDirec, UCase("LA CANTIDAD DE " & Moneda_A_Letras(ImpVenc)), CStr(NumVenc), ImpVenc, FVenc, DC, FechaF, Lugar)

            'Se carga la cabecera del recibo.
            CargarDatosCabecera(Datos, IsVisible)

            Dim DlgImpri As dlgImprimir = New dlgImprimir
            DlgImpri.Owner = Me
            Dim Report As Recibo = New Recibo

            Report.SetDataSource(Datos)
            DlgImpri.Impresora.ReportSource = Report

            DlgImpri.Impresora.Refresh()
            DlgImpri.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Opens dlgCobrarVencimiento with the row's due date, amount and collection date. If the
    ''' dialog is accepted, the due and its invoice are updated in the database. An empty collection
    ''' date marks the due unpaid. A partial payment adds a new unpaid due for the rest, and a full
    ''' payment marks the invoice paid once no unpaid due remains.
    ''' </summary>
    Private Sub Cobrado()
        If Me.dgVencimientos.SelectedCells.Count < 1 Then Exit Sub

        Dim NuevoDlg As dlgCobrarVencimiento
        Dim Fila As Integer = Me.dgVencimientos.SelectedCells(0).RowIndex
        Dim RdoVto As DataSet
        Dim RdoVn As DataSet

        Dim NumVenc As Integer
        Dim indiceblanco As String
        Dim i As Integer

        NuevoDlg = New dlgCobrarVencimiento
        NuevoDlg.Owner = Me

        NuevoDlg.FechaVto = Format(CDate(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")), "dd/MM/yy")
        NuevoDlg.ImporteVto = CDbl(TextoNumerico(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
        NuevoDlg.FechaCobro = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFCobro.Name).Value, "", "dd/MM/yy")

        NuevoDlg.ShowDialog()

        If NuevoDlg.Aceptar Then
            ' A collection date is re-formatted as dd/MM/yy and quoted. An empty one becomes NULL,
            ' and the invoice is marked unpaid at once.
            If NuevoDlg.FechaCobro <> "" Then
                indiceblanco = "'" & Format(CDate(NuevoDlg.FechaCobro), "dd/MM/yy") & "'"
            Else
                indiceblanco = " NULL "
                'Si estamos desmarcando el vencimiento cobrado marcamos la factura no cobrada
                EjecutaSQL("UPDATE Facturas SET Cobrada='No' WHERE Codigo='" & TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")) & "'", True)
            End If

            ' Cobrado becomes 1 when a collection date was given and 0 otherwise. Total keeps
            ' ImporteVto for an unpaid due, or takes CantidadCobrada for a paid one, with commas
            ' turned into periods (e.g. 60,5 becomes 60.5). The due date is the one returned by
            ' the dialog.
            EjecutaSQL("UPDATE Vencimientos SET Cobrado='" & IIf(NuevoDlg.FechaCobro = "", 0, 1) & "'," & _
                            "Total='" & Replace(IIf(NuevoDlg.FechaCobro = "", NuevoDlg.ImporteVto, NuevoDlg.CantidadCobrada), ",", ".") & "'," & _
                            "Fecha='" & TextoSQL(NuevoDlg.FechaVto) & "' ," & _
                            "FechaCobro=" & indiceblanco & " WHERE NFactura='" & TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")) & "' AND " & _
                                "Indice='" & TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cVencimNumero.Name).Value, "0", "dd/MM/yy")) & "'", True)

            ' A collection date with Cobrado False means a partial payment. The new due gets the
            ' next Indice of the invoice (dues 1, 2 and 3 give 4). Its Total is the rest, e.g. 100
            ' due and 60 collected leave 40, and it is stored unpaid.
            If Not NuevoDlg.Cobrado And NuevoDlg.FechaCobro <> "" Then
                'Nuevo indice y nuevo registro
                ConsultaSQL("SELECT ISNULL(MAX(Indice),0)+1 as Num FROM Vencimientos WHERE NFactura='" + TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")) + "'", RdoVn)
                If RdoVn.Tables(0).Rows.Count > 0 Then NumVenc = CInt(RdoVn.Tables(0).Rows(0)("Num"))

                EjecutaSQL("INSERT INTO Vencimientos (NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado) VALUES ('" + TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")) + "'," + _
                                    "'" & NumVenc & "','" & TextoSQL(NuevoDlg.FechaVto) & "','" & "0" & "','" & "" & "','" & Replace(CStr(NuevoDlg.ImporteVto - NuevoDlg.CantidadCobrada), ",", ".") & "','0')", True)

                'Generar una fila con el resto
                If Fila = dgVencimientos.Rows.Count - 1 Then
                    i = Me.dgVencimientos.Rows.Add()
                Else
                    Me.dgVencimientos.Rows.Insert(Fila + 1, 1)
                    i = Fila + 1
                End If

                Me.dgVencimientos.Rows(i).Cells(cFactura.Name).Value = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cNCliente.Name).Value = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cNCliente.Name).Value, "", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cNomCliente.Name).Value = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cNomCliente.Name).Value, "", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cVencimNumero.Name).Value = CStr(NumVenc)
                Me.dgVencimientos.Rows(i).Cells(cVencimFecha.Name).Value = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cVencimTotal.Name).Value = Format((NuevoDlg.ImporteVto - NuevoDlg.CantidadCobrada), "0.00")
                Me.dgVencimientos.Rows(i).Cells(cFNegociacion.Name).Value = System.DBNull.Value
                Me.dgVencimientos.Rows(i).Cells(cFCobro.Name).Value = System.DBNull.Value
                dgVencimientos.Rows(i).DefaultCellStyle.BackColor = Color.LightCoral

                ' Tags equal the values just written, so CambiosRealizados treats the new row as
                ' unchanged.
                Me.dgVencimientos.Rows(i).Cells(cFactura.Name).Tag = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cNCliente.Name).Tag = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cNCliente.Name).Value, "", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cNomCliente.Name).Tag = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cNomCliente.Name).Value, "", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cVencimNumero.Name).Tag = CStr(NumVenc)
                Me.dgVencimientos.Rows(i).Cells(cVencimFecha.Name).Tag = ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")
                Me.dgVencimientos.Rows(i).Cells(cVencimTotal.Name).Tag = Format((NuevoDlg.ImporteVto - NuevoDlg.CantidadCobrada), "0.00")
                Me.dgVencimientos.Rows(i).Cells(cFNegociacion.Name).Tag = System.DBNull.Value
                Me.dgVencimientos.Rows(i).Cells(cFCobro.Name).Tag = System.DBNull.Value

                CalcularTotales()
            ElseIf NuevoDlg.FechaCobro <> "" Then
                'Si hemos marcado el vencimiento como cobrado miramos si ha quedado algún otro sin cobrar
                ConsultaSQL("SELECT * FROM Vencimientos WHERE isnull(Cobrado,0)=0 AND NFactura='" & TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")) & "'", RdoVto)
                If RdoVto.Tables(0).Rows.Count <= 0 Then
                    'No hay más vencimientos no cobrados, así que marcamos la factura como cobrada.
                    EjecutaSQL("UPDATE Facturas SET Cobrada='Si' WHERE Codigo='" & TextoSQL(ExtraeCampo(Me.dgVencimientos.Rows(Fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")) & "'", True)
                End If
                CalcularTotales()
            End If
        End If

        ' These lines run after the dialog closes whether or not it was accepted. The row shows
        ' the paid amount with the picker's date in green, or the original amount with no date in
        ' coral, following the same rule as GeneraTabla.
        Me.dgVencimientos.Rows(Fila).Cells(cVencimTotal.Name).Value = IIf(NuevoDlg.FechaCobro = "", NuevoDlg.ImporteVto, NuevoDlg.CantidadCobrada)
        Me.dgVencimientos.Rows(Fila).Cells(cFCobro.Name).Value = IIf(NuevoDlg.FechaCobro <> "", NuevoDlg.dtFechaCobro.Value, System.DBNull.Value)
        dgVencimientos.Rows(Fila).DefaultCellStyle.BackColor = CType(IIf(NuevoDlg.FechaCobro <> "", Color.LightGreen, Color.LightCoral), Color)
        CalcularTotales()
    End Sub

    Private Sub dlgVencimientos2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Each function key runs its action only while the matching toolbar button is enabled.
        Select Case e.KeyCode
            Case Keys.F4                         'Guardar
                If Me.btnGuardar.Enabled Then Me.Guardar()
            Case Keys.F3
                If Me.btnCancelar.Enabled Then Me.Cancelar()
            Case Keys.F5
                If Me.btnEliminar.Enabled Then Me.Eliminar()
            Case Keys.F6
                If Me.btnImprimir.Enabled Then Me.Imprimir()
            Case Keys.F7
                If Me.btnImprimirRecibo.Enabled Then Me.ImprimirRecibo()
            Case Keys.F8
                If Me.btnCobrado.Enabled Then Me.Cobrado()
            Case Keys.Escape 'Cerrar
                Me.Close()
            ' Enter moves focus to the next control, except in txtObservaciones and in the grid,
            ' where Enter keeps its normal behaviour.
            Case Keys.Enter 'Si se pulsa Return se va al siguiente campo
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = dgVencimientos.Name Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True as soon as one row's due date, total or negotiation date differs from its Tag.
    ''' Other columns are not compared. Empty values become 01/01/00 or 0 on both sides, so two
    ''' empties are equal. Totals compare as numbers, so 12.50 equals 12.5. When no row differs it
    ''' returns the default False.
    ''' </summary>
    Private Function CambiosRealizados() As Boolean
        Dim Fila As DataGridViewRow

        dgVencimientos.EndEdit()

        For Each Fila In dgVencimientos.Rows
            If CDate(ExtraeCampo(Fila.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")) <> CDate(ExtraeCampo(Fila.Cells(cVencimFecha.Name).Tag, "01/01/00", "dd/MM/yy")) Then Return True
            If CDbl(TextoNumerico(ExtraeCampo(Fila.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)) <> CDbl(TextoNumerico(ExtraeCampo(Fila.Cells(cVencimTotal.Name).Tag, "0", "dd/MM/yy"), "0", -1)) Then Return True
            If CDate(ExtraeCampo(Fila.Cells(cFNegociacion.Name).Value, "01/01/00", "dd/MM/yy")) <> CDate(ExtraeCampo(Fila.Cells(cFNegociacion.Name).Tag, "01/01/00", "dd/MM/yy")) Then Return True
        Next
    End Function

    Private Sub dlgVencimientos2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Respuesta As MsgBoxResult
        ' Yes saves before closing, Cancel keeps the form open, and No closes without saving.
        If CambiosRealizados() Then
            'Preguntamos si quiere salvar los cambios realizados antes de seguir y por ello perderlos
            Respuesta = MsgBox("Se ha modificado la tabla de vencimientos. ¿Desea guardar los cambios efectuados antes de regenerar la tabla? (Si pulsa 'No' perdera todos los cambios)", MsgBoxStyle.YesNoCancel)
            Select Case Respuesta
                Case MsgBoxResult.Yes
                    Call Guardar()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sums the Total column of every row into paid (rows with a collection date), unpaid and
    ''' overall amounts, and writes them with two decimals. For example, a paid 100 and an unpaid 40
    ''' give 100.00, 40.00 and 140.00; the overall total always equals paid plus unpaid.
    ''' </summary>
    Private Sub CalcularTotales()
        Dim Fila As DataGridViewRow
        Dim Total As Double
        Dim Importe As Double
        Dim TC, TNC As Double
        Dim FC As Object

        TC = 0
        TNC = 0
        Total = 0
        Importe = 0
        If dgVencimientos.Rows.Count > 0 Then
            For Each Fila In dgVencimientos.Rows
                Importe = CDbl(TextoNumerico(ExtraeCampo(Fila.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
                FC = ExtraeCampo(Fila.Cells(cFCobro.Name).Value, "", "dd/MM/yy")
                If FC <> "" Then
                    TC += Importe
                Else
                    TNC += Importe
                End If
                Total += Importe
            Next Fila
        End If

        Me.lblTotalCobrado.Text = Format(TC, "0.00")
        Me.lblTotalNoCobrado.Text = Format(TNC, "0.00")
        Me.lblTotal.Text = Format(Total, "0.00")
    End Sub

    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Pads a numeric code to five digits, e.g. 42 becomes 00042. That raises
        ' txtCliente_TextChanged with a length of 5, which triggers the name lookup.
        If IsNumeric(txtCliente.Text) Then
            txtCliente.Text = Format(CDbl(txtCliente.Text), "00000")
        End If
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control.
            SendEnter(Me)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopped before the rebuild so that each debounce period gives exactly one rebuild.
        Timer1.Stop()
        Me.Timer1.Enabled = False

        GeneraTabla()
    End Sub

    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        ' The client panel shows only while the filter is on. The grid is rebuilt in both cases,
        ' so unchecking drops the filter.
        If ckCliente.Checked = True Then
            pClientes.Visible = True
        Else
            pClientes.Visible = False
        End If

        GeneraTabla()
    End Sub

    Private Sub ckFactura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFactura.CheckedChanged
        ' Same as the client filter: the panel follows the checkbox and the grid is rebuilt either
        ' way.
        If ckFactura.Checked = True Then
            pFacturas.Visible = True
        Else
            pFacturas.Visible = False
        End If

        GeneraTabla()
    End Sub

    Private Sub ckFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFecha.CheckedChanged
        ' Same as the other filters for the date range; turning it on rebuilds at once with the
        ' current picker values.
        If ckFecha.Checked = True Then
            PanelFecha.Visible = True
        Else
            PanelFecha.Visible = False
        End If

        GeneraTabla()
    End Sub

    Private Sub txtFactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFactura.TextChanged
        'Para no filtrar a cada tecla pulsada hacemos que pase un poco de tiempo
        'sin pulsar una tecla antes de la cosulta.
        FormatoTextBox(sender, 1)

        ' The timer restarts whenever the checkbox is visible, not only when it is checked. Timer1
        ' is shared with the date pickers, so any of these changes postpones the same single
        ' rebuild.
        If Me.ckFactura.Visible Then
            'Reutilizamos Timer1 pero podríamos crear otro
            Me.Timer1.Enabled = False
            Me.Timer1.Enabled = True
            Me.Timer1.Start()
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        'Para no filtrar a cada tecla pulsada hacemos que pase un poco de tiempo
        'sin pulsar una tecla antes de la cosulta.
        If Me.ckFactura.Visible Then
            'Reutilizamos Timer1 pero podríamos crear otro
            Me.Timer1.Enabled = False
            Me.Timer1.Enabled = True
            Me.Timer1.Start()
        End If
    End Sub

    Private Sub dgVencimientos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos.CellEndEdit
        ' Removes the handler added in EditingControlShowing, so handlers do not pile up on an
        ' editing control that the grid reuses.
        If TextodgVencimientos IsNot Nothing Then RemoveHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        If DatePickerdgVencimientos IsNot Nothing Then
            ' An unchecked date picker means the user cleared the negotiation date, so the cell
            ' becomes DBNull. The reference is then dropped so a later edit in another column is
            ' not affected.
            If DatePickerdgVencimientos.Checked = False Then dgVencimientos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = DBNull.Value
        End If
        DatePickerdgVencimientos = Nothing

        ' Only an edit in the Total column changes the totals, so only that column recalculates
        ' them.
        If dgVencimientos.Columns(e.ColumnIndex).Name = cVencimTotal.Name Then CalcularTotales()
    End Sub

    ''' <summary>
    ''' The column is taken from the first selected cell. In the Total column, FormatoTextBox mode 6
    ''' is applied to each keystroke. In the negotiation-date column, the picker shows a checkbox
    ''' that starts unchecked when the cell is empty, so an empty date stays empty unless the user
    ''' ticks it.
    ''' </summary>
    Private Sub dgVencimientos_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVencimientos.EditingControlShowing
        If Me.dgVencimientos.SelectedCells.Count > 0 Then
            If Me.dgVencimientos.Columns(dgVencimientos.SelectedCells(0).ColumnIndex).Name = cVencimTotal.Name Then
                TextodgVencimientos = CType(e.Control, DataGridViewTextBoxEditingControl)
                AddHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
            ElseIf Me.dgVencimientos.Columns(dgVencimientos.SelectedCells(0).ColumnIndex).Name = cFNegociacion.Name Then
                DatePickerdgVencimientos = CType(e.Control, CalendarEditingControl)
                DatePickerdgVencimientos.ShowCheckBox = True
                If ExtraeCampo(Me.dgVencimientos.SelectedCells(0).Value, "", "dd/MM/yy") = "" Then
                    DatePickerdgVencimientos.Checked = False
                Else
                    DatePickerdgVencimientos.Checked = True
                End If
            End If
        End If
    End Sub

    Private Sub dgVencimientos_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVencimientos.RowValidating
    End Sub

    ''' <summary>
    ''' Applies FormatoTextBox mode 6 to the text of the Total cell being edited.
    ''' </summary>
    Private Sub TextodgTextoVencimientos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub dgVencimientos_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos.CellContentClick

    End Sub
End Class
