' Shows, edits, pays off and prints the due-date instalments (VencimCompra rows) of supplier
' invoices in a grid, filtered by paid state, supplier, invoice and date range. GeneraTabla builds
' the SQL from the filter controls and refills the grid, copying each loaded value into the cell's
' Tag as the saved snapshot. CambiosRealizados compares Value against Tag to find unsaved edits
' before a reload or close. Guardar writes the edited dates and totals back in one transaction.
' Eliminar and Cobrado write to the database at once. The Bloq and Guardado flags, together with
' Timer1 as a debounce, control when and how the grid is rebuilt.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Public Class dlgVencimCompra
    ''' <summary>
    ''' The first character is taken as the series and the rest as the invoice code, so "B0042"
    ''' selects series "B" and puts "0042" in txtFactura on load.
    ''' </summary>
    Public NFactura As String = ""     'Numero de la Factura de la que solo se mostraran los vencimientos
    ''' <summary>
    ''' When True, GeneraTabla skips the unsaved-changes prompt once and then resets the flag to
    ''' False; Load, Cancelar and a successful Guardar set it.
    ''' </summary>
    Private Guardado As Boolean = False '= True Si los Cambios hechos se han guardado
    ''' <summary>
    ''' Guard against re-entry: GeneraTabla returns at once while it is set, and Load sets it so
    ''' that its own control changes do not each rebuild the grid.
    ''' </summary>
    Private Bloq As Boolean = False     'Hay cambios En curso en la Tabla
    ''' <summary>
    ''' The toolbar button's position picks the action: 1 close, 3 save, 4 cancel, 5 delete, 7
    ''' print, 9 pay. Any other index does nothing.
    ''' </summary>
    Private Sub Barra_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Me.Guardar()
            Case 4
                Me.Cancelar()
            Case 5
                Me.Eliminar()
            Case 7
                Me.Imprimir()
            Case 9
                Me.Cobrado()
        End Select
    End Sub

    ''' <summary>
    ''' After the search dialog closes, it copies the values left in NProveedor_ and NombreProveedor
    ''' into the supplier box and label. Setting the text fires txtProveedor's TextChanged handler.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim dlg As New dlgBuscarProveedor
        dlg.Owner = Me
        dlg.ShowDialog()
        dlg.Dispose()
        txtProveedor.Text = NProveedor_
        lblProveedor.Text = NombreProveedor
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        ' The name lookup and a reload happen only for a complete five-character code. Any other
        ' length clears the label, so partial typing never queries the database.
        FormatoTextBox(sender, 1)
        If Len(txtProveedor.Text) = 5 Then
            lblProveedor.Text = LeerNombrePro(txtProveedor.Text)
            ' The grid is rebuilt only when the supplier filter is active, because otherwise the
            ' code plays no part in the query.
            If ckCliente.Checked Then GeneraTabla()
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' It returns "" for an empty code or when no supplier matches. If several rows came back, the
    ''' loop would keep the last name.
    ''' </summary>
    Private Function LeerNombrePro(ByVal NProveedor As String) As String
        If NProveedor = "" Then
            LeerNombrePro = ""
        Else
            Dim Ds As New DataSet
            ConsultaSQL("SELECT Nombre FROM Proveedores  WHERE NProveedor='" & Replace(NProveedor, "'", "''") & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In Ds.Tables(0).Rows
                    LeerNombrePro = ExtraeCampo(dr(0), "", "dd/MM/yy")
                Next
            Else
                LeerNombrePro = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the database using the current filters. If there are unsaved edits,
    ''' it first asks: Yes saves through Guardar, which reloads by itself, so this call ends there;
    ''' Cancel keeps the grid as it is; No falls through and discards the edits.
    ''' </summary>
    Private Sub GeneraTabla()
        If Bloq Then Exit Sub
        Bloq = True

        If Not Guardado Then             'Pregunta por los cambios realizados si Existen
            If CambiosRealizados() Then
                Select Case MsgBox("Se ha modificado la tabla de vencimientos. ¿Desea guardar los cambios efectuados antes de regenerar la tabla? (Si pulsa 'No' perdera todos los cambios)", MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        Bloq = False
                        Guardar()
                        Exit Sub
                    Case MsgBoxResult.Cancel
                        Bloq = False
                        Exit Sub
                End Select
            End If
        End If

        ' From here on a later reload will prompt again if the user edits something.
        Guardado = False                 'Valor Inicial de No Guardado
        dgVencimientos.Rows.Clear()      'Borramos la tabla actual para generar la nueva.

        'Componiendo la consulta
        Dim Where As String = ""         'Condicion global de la consuta
        ' With SeriesOcultas, the query joins SeriesFacProveedor and drops series whose IsVis is
        ' 0. A series with no row there, or a NULL IsVis, counts as visible.
        Dim WhereProveedor As String = IIf(SeriesOcultas, " AND ISNULL(SeriesFacProveedor.IsVis,1)=1", "")
        ' Index 0 shows all instalments, 1 those not yet paid (Cobrado NULL or 0), and 2 the paid
        ' ones. "1=1" lets every later condition start with AND.
        Select Case cmbMostrar.SelectedIndex
            Case 0
                Where = "WHERE 1=1 "
            Case 1
                Where = "WHERE isnull(VencimCompra.Cobrado,0) = 0 "
            Case 2
                Where = "WHERE isnull(VencimCompra.Cobrado,0) = 1 "
            Case Else
                Where = "WHERE 1=1 "
        End Select

        If ckCliente.Checked Then
            WhereProveedor = WhereProveedor & " AND FacturasPro.Proveedor = '" & Replace(txtProveedor.Text, "'", "''") & "' "
        End If

        If ckFactura.Checked Then
            ' The series must match exactly, while the invoice number is a substring match, so
            ' "42" also finds "0042" and "1420".
            WhereProveedor = WhereProveedor & " AND VencimCompra.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND VencimCompra.NFactura like '%" & Replace(txtFactura.Text, "'", "''") & "%' "
        End If
        ' The date range always applies and compares VencimCompra.Fecha against both pickers
        ' written as dd/MM/yy text.
        WhereProveedor = WhereProveedor & " AND (VencimCompra.Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & "') "


        'Lanzamos la consulta
        Dim Ds As New DataSet
        ' NFactura is returned as Serie + NFactura in a single column. Every later writer splits
        ' it back with Mid, first character versus the rest. The LEFT JOINs keep instalments whose
        ' invoice or supplier row is missing, with empty supplier cells.
        ConsultaSQL("SELECT VencimCompra.Serie + VencimCompra.NFactura as NFactura, FacturasPro.Proveedor as Proveedor," & _
                           "Proveedores.Nombre as Nombre,VencimCompra.Indice as Numero,VencimCompra.Fecha as Fecha," & _
                           "VencimCompra.Total as Total, VencimCompra.FechaNegociacion as FechaNegociacion, " & _
                           "VencimCompra.FechaCobro as FechaCobro FROM VencimCompra LEFT OUTER JOIN FacturasPro ON VencimCompra.NFactura=FacturasPro.Codigo AND VencimCompra.Serie=FacturasPro.Serie LEFT OUTER JOIN Proveedores ON FacturasPro.Proveedor=Proveedores.NProveedor " & IIf(SeriesOcultas, "LEFT OUTER JOIN SeriesFacProveedor ON VencimCompra.Serie=SeriesFacProveedor.Serie ", "") & Where & WhereProveedor, Ds)
        'Poniendo el resultado en el grid
        Dim Fila As Integer
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In Ds.Tables(0).Rows
                Fila = dgVencimientos.Rows.Add  'Añadimos una línea 
                'Rellenamos con la nueva información
                dgVencimientos.Rows.Item(Fila).Cells(cFactura.Name).Value = ExtraeCampo(dr("NFactura"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cNProveedor.Name).Value = ExtraeCampo(dr("Proveedor"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cNomProveedor.Name).Value = ExtraeCampo(dr("Nombre"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cVencimNumero.Name).Value = ExtraeCampo(dr("Numero"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cVencimFecha.Name).Value = ExtraeCampo(dr("Fecha"), "", "dd/MM/yyyy")
                ' The total is shown as text with two decimals, for example 1234.5 becomes
                ' "1234.50". Comparisons and sums go through TextoNumerico to get a number back.
                dgVencimientos.Rows.Item(Fila).Cells(cVencimTotal.Name).Value = Format(ExtraeCampo(dr("Total"), 0, "dd/MM/yy"), "0.00")
                dgVencimientos.Rows.Item(Fila).Cells(cFNegociacion.Name).Value = ExtraeCampo(dr("FechaNegociacion"), DBNull.Value, "dd/MM/yyyy")
                dgVencimientos.Rows.Item(Fila).Cells(cFCobro.Name).Value = ExtraeCampo(dr("FechaCobro"), DBNull.Value, "dd/MM/yyyy")
                ' Rows with a payment date are painted light green and the rest light coral.
                ' Cobrado repaints a row after a payment the same way.
                If ExtraeCampo(dr("FechaCobro"), "", "dd/MM/yyyy") <> "" Then
                    dgVencimientos.Rows.Item(Fila).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    dgVencimientos.Rows.Item(Fila).DefaultCellStyle.BackColor = Color.LightCoral
                End If
                'Marcando el estado actual (Estado de Guardado)
                dgVencimientos.Rows.Item(Fila).Cells(cFactura.Name).Tag = ExtraeCampo(dr("NFactura"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cNProveedor.Name).Tag = ExtraeCampo(dr("Proveedor"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cNomProveedor.Name).Tag = ExtraeCampo(dr("Nombre"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cVencimNumero.Name).Tag = ExtraeCampo(dr("Numero"), "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Fila).Cells(cVencimFecha.Name).Tag = ExtraeCampo(dr("Fecha"), "", "dd/MM/yyyy")
                dgVencimientos.Rows.Item(Fila).Cells(cVencimTotal.Name).Tag = Format(ExtraeCampo(dr("Total"), 0, "dd/MM/yy"), "0.00")
                dgVencimientos.Rows.Item(Fila).Cells(cFNegociacion.Name).Tag = ExtraeCampo(dr("FechaNegociacion"), DBNull.Value, "dd/MM/yyyy")
                dgVencimientos.Rows.Item(Fila).Cells(cFCobro.Name).Tag = ExtraeCampo(dr("FechaCobro"), DBNull.Value, "dd/MM/yyyy")
            Next
        End If

        'Sacando los totales
        CalcularTotales()
        Bloq = False
    End Sub

    ''' <summary>
    ''' Defaults are set while Bloq is on, so the mode combo's change event does not query. The date
    ''' pickers' ValueChanged still restarts Timer1.
    ''' </summary>
    Private Sub dlgVencimientos2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Bloq = True
        cmbMostrar.SelectedIndex = 0
        ' The default window runs from one month before today to two months after it.
        dpDesde.Value = Now.AddMonths(-1)
        dpHasta.Value = Now.AddMonths(2)
        Bloq = False

        ' The series must be loaded before a given invoice's series letter can be looked up in the
        ' combo.
        RellenaSeries()
        If NFactura <> "" Then
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(NFactura, 1, 1))
            txtFactura.Text = Mid(NFactura, 2)
        End If
        ' The grid is still empty, so there is nothing to ask about before the first load.
        Guardado = True
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Fills the series combo, hiding non-visible series when SeriesOcultas is set, and selects the
    ''' first one. Selecting it fires cmbSerie's change handler, which restarts the reload timer.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim Ds As New DataSet
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Ds)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor ORDER BY Serie", Ds)
        End If
        cmbSerie.Items.Clear()
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In Ds.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(dr(0), "", "dd/MM/yy"))
            Next
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Debounce: each change restarts Timer1, so that quick successive changes lead to a single
    ''' GeneraTabla call when the timer ticks.
    ''' </summary>
    Private Sub dpDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        Application.DoEvents()
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' The same debounce as the start date; the two pickers share Timer1.
    ''' </summary>
    Private Sub dpHasta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        Application.DoEvents()
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub cmbMostrar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMostrar.SelectedIndexChanged
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Writes the date, total and negotiation date of every grid row back to VencimCompra inside
    ''' one ReadCommitted transaction. Each row is located by Serie, NFactura and Indice. FechaCobro
    ''' is not written here because Cobrado saves it directly. On success it marks the state as
    ''' saved and reloads. On any error the whole batch is rolled back.
    ''' </summary>
    Private Sub Guardar()
        Dim Cmd As SqlCommand = Conexion.CreateCommand
        Dim tr As SqlTransaction
        Conexion.Open()
        tr = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Cmd.Connection = Conexion
        Cmd.Transaction = tr
        Try
            Dim Sql As String
            ' Commits any cell still being edited so its value is part of the save.
            dgVencimientos.EndEdit()
            If dgVencimientos.Rows.Count > 0 Then
                For Each dr As DataGridViewRow In dgVencimientos.Rows
                    ' An empty negotiation date is written as a literal Null instead of a
                    ' parameter, so clearing the date picker's checkbox clears the column.
                    Sql = "UPDATE VencimCompra SET Fecha=@Fecha, " & _
                                 "Total=@Total, " & _
                                 "FechaNegociacion=" & IIf(ExtraeCampo(dr.Cells(cFNegociacion.Name).Value, "", "dd/MM/yy") <> "", " @FechaNegociacion ", " Null ") & _
                                 " WHERE Serie=@Serie AND " & _
                                 "NFactura=@NFactura AND " & _
                                 "Indice=@Indice"

                    Cmd.CommandText = Sql
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@Fecha", CStr(ExtraeCampo(dr.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")))
                    ' The total text is turned into a number and then into Str text, which always
                    ' uses a dot as decimal separator.
                    Cmd.Parameters.AddWithValue("@Total", Str(CDbl(TextoNumerico(ExtraeCampo(dr.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))))
                    If ExtraeCampo(dr.Cells(cFNegociacion.Name).Value, "", "dd/MM/yy") <> "" Then
                        Cmd.Parameters.AddWithValue("@FechaNegociacion", CStr(ExtraeCampo(dr.Cells(cFNegociacion.Name).Value, "", "dd/MM/yy")))
                    End If
                    ' For the value "A00123", Serie becomes "A" and NFactura becomes "00123".
                    Cmd.Parameters.AddWithValue("@Serie", Mid(ExtraeCampo(dr.Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1))
                    Cmd.Parameters.AddWithValue("@NFactura", Mid(ExtraeCampo(dr.Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2))
                    Cmd.Parameters.AddWithValue("@Indice", CStr(ExtraeCampo(dr.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy")))
                    Cmd.ExecuteNonQuery()
                Next
            End If
            tr.Commit()
            Guardado = True
            ' Guardado is True at this point, so the reload skips the unsaved-changes prompt.
            GeneraTabla()
        Catch ex As Exception
            Try
                ' A failed rollback is only reported while the transaction still has a connection.
                ' In every case the user is then told that nothing was saved.
                tr.Rollback("Transaccion")
            Catch excx As SqlException
                If Not tr.Connection Is Nothing Then MsgBox("Hubo el siguiente error deshaciendo los cambios: " & excx.Message, MsgBoxStyle.Critical)
            End Try
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbCrLf & "No se han podido guardar los cambios realizados en los vencimientos", MsgBoxStyle.Critical)
        Finally
            ' The connection opened at the start is closed whether the save succeeded or failed.
            Conexion.Close()
        End Try
    End Sub

    'Cancelar y no guardar los cambios desde la ultima vez que gurdamos
    Private Sub Cancelar()
        ' Marking the state as saved makes GeneraTabla reload without asking, which throws away
        ' the grid edits.
        Guardado = True
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Deletes the selected instalments from the database one by one at the moment they are
    ''' confirmed, outside any transaction, and removes each from the grid. The other instalments of
    ''' the same invoice are not rebalanced.
    ''' </summary>
    Private Sub Eliminar()
        'Comprobando que se ha marcado una fila
        If dgVencimientos.SelectedRows.Count <= 0 Then
            MsgBox("debe seleccionar un vencimiento pulsando en la cabecera de la fila correspondiente", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Comprobando que queremos eliminarlo
        If MsgBox("¿Esta seguro de eliminar el vencimiento seleccionado?" & vbCrLf & "Si continua deberá modificar los vencimientos restantes de la misma factura.", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        'Eliminando
        While dgVencimientos.SelectedRows.Count > 0
            EjecutaSQL("DELETE FROM VencimCompra WHERE Serie='" & Replace(Mid(ExtraeCampo(dgVencimientos.SelectedRows(0).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") & "' AND " &
                           "NFactura='" & Replace(Mid(ExtraeCampo(dgVencimientos.SelectedRows(0).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & "' AND " &
                           "Indice='" & Replace(ExtraeCampo(dgVencimientos.SelectedRows(0).Cells(cVencimNumero.Name).Value, "", "dd/MM/yy"), "'", "''") & "'", True)

            dgVencimientos.Rows.Remove(dgVencimientos.SelectedRows(0))
        End While
    End Sub

    ''' <summary>
    ''' Copies the grid rows, a text describing the active filters, and the three total labels into
    ''' a Dataset1 instance. It then shows it through ListadoVencimCompra in the preview dialog. If
    ''' filling the data fails, the user is told, but the preview still opens with whatever was
    ''' added.
    ''' </summary>
    Private Sub Imprimir()
        'Dataset que se le pasara al listado
        Dim datos As Dataset1 = New Dataset1
        'Preparando Datos
        Try
            Dim Cobrado As String, Negociacion As String           'Strng De cobrado y negociacion
            For Each fila As DataGridViewRow In dgVencimientos.Rows  'Recuperamos las columnas necesarias del Gid
                'Preparando los campos (FCobro y FNegociacion)
                If IsDBNull(fila.Cells(cFCobro.Name).Value) Then      'Cobrado
                    Cobrado = "Sin Determinar"
                ElseIf IsDate(fila.Cells(cFCobro.Name).Value) Then
                    Cobrado = Format(CDate(fila.Cells(cFCobro.Name).Value), "dd/MM/yy")
                Else
                    Cobrado = ""
                End If
                If IsDBNull(fila.Cells(cFNegociacion.Name).Value) Then  'Negociacion
                    Negociacion = "Sin Determinar"
                ElseIf IsDate(fila.Cells(cFNegociacion.Name).Value) Then
                    Negociacion = Format(CDate(fila.Cells(cFNegociacion.Name).Value), "dd/MM/yy")
                Else
                    Negociacion = ""
                End If
                'Añadiendo fila a la tabla
                datos.Vencimientos3.AddVencimientos3Row( _
                             ExtraeCampo(fila.Cells(cFactura.Name).Value, "", "dd/MM/yy"), _
                             ExtraeCampo(fila.Cells(cNProveedor.Name).Value, "", "dd/MM/yy"), ExtraeCampo(fila.Cells(cNomProveedor.Name).Value, "", "dd/MM/yy"), _
                             TextoNumerico(ExtraeCampo(fila.Cells(cVencimNumero.Name).Value, "0", "dd/MM/yy"), "0", -1), ExtraeCampo(fila.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy"), _
                             TextoNumerico(ExtraeCampo(fila.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1), Negociacion, Cobrado)
            Next
            'Creando las condiciones
            Dim Condiciones As String
            Condiciones = "Vencimientos "
            Select Case cmbMostrar.SelectedIndex
                Case 1
                    Condiciones = Condiciones & "No Pagados "
                Case 2
                    Condiciones = Condiciones & "Pagados "
                Case Else
                    Condiciones = "Todos los " & Condiciones
            End Select
            If ckCliente.Checked Then
                Condiciones = Condiciones & vbCrLf & "del proveedor '" & txtProveedor.Text & " - " & lblProveedor.Text & "' "
            End If
            If ckFactura.Checked Then
                Condiciones = Condiciones & vbCrLf & "Con el Nº de Factura '" & txtFactura.Text & "' "
            End If
            Condiciones = Condiciones & vbCrLf & "Entre las fechas " & Format(dpDesde.Value, "dd/MM/yy") & " y " & Format(dpHasta.Value, "dd/MM/yy")
            datos.Condiciones.AddCondicionesRow(Condiciones)

            ' The totals come from the labels that CalcularTotales last filled, not from a new
            ' sum.
            datos.TotalVencim.AddTotalVencimRow(TextoNumerico(lblTotalCobrado.Text, "0", -1), TextoNumerico(lblTotalNoCobrado.Text, "0", -1), TextoNumerico(lblTotal.Text, "0", -1))
        Catch ex As Exception
            MsgBox("Error cargando datos en el listado", MsgBoxStyle.Critical)
        End Try

        'Llamamos a la ventan del previo
        Dim dlg As New dlgImprimir
        dlg.Owner = Me
        'Creamos el listado
        Dim l As New ListadoVencimCompra
        l.SetDataSource(datos)
        dlg.Impresora.ReportSource = l
        dlg.Impresora.Refresh()
        dlg.ShowDialog()
    End Sub

    'Proceso para pagar un vencimiento
    Private Sub Cobrado()
        'Comprobando que hay una fila seleccionada
        If dgVencimientos.SelectedCells.Count < 1 Then Exit Sub

        'Definiendo variables
        Dim fila As Integer = dgVencimientos.SelectedCells(0).RowIndex
        ' Works on the row of the first selected cell and opens the payment dialog preloaded with
        ' its due date, amount and any payment date.
        Dim dlg As New dlgPagarVencimiento

        'Rellenando Valores iniciales de la ventana
        dlg.Owner = Me
        dlg.FechaVto = Format(CDate(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")), "dd/MM/yy")
        dlg.ImporteVto = TextoNumerico(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)
        dlg.FechaCobro = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFCobro.Name).Value, "", "dd/MM/yy")

        'Lanzando la Ventana
        dlg.ShowDialog()

        'Guardando la información si se ha aceptado
        If dlg.Aceptar Then

            'Preparando informacion extra
            Dim lFCobro As String                               'String de cobro, segun si hay fecha de cobro o no
            ' Without a payment date, the instalment is stored unpaid with a NULL FechaCobro, and
            ' the whole invoice is marked Cobrada='No' at once.
            If dlg.FechaCobro <> "" Then                        'Insertamos la fecha de cobro si se ha cobrado
                lFCobro = "'" & Format(CDate(dlg.FechaCobro), "dd/MM/yy") & "'"
            Else                                                      'Dejamos en Null el campo si no esta cobrado
                lFCobro = " NULL "
                'Cambiamos el estado de cobrada de la F.P.
                EjecutaSQL("UPDATE FacturasPro SET Cobrada='No' " & _
                         "WHERE Serie='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") _
                         & "' AND Codigo='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & "'", True)
            End If

            'Actualizamos el Vencimiento Actual
            EjecutaSQL("UPDATE VencimCompra " & _
                       "SET Cobrado='" & IIf(dlg.FechaCobro = "", 0, 1) & "'," & _
                           "Total='" & Replace(IIf(dlg.FechaCobro = "", dlg.ImporteVto, dlg.CantidadCobrada), ",", ".") & "'," & _
                           "Fecha='" & Replace(dlg.FechaVto, "'", "''") & _
                                "' ,FechaCobro=" & lFCobro & _
                       " WHERE Serie='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") & _
                             "' AND NFactura='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & _
                             "' AND Indice='" & Replace(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cVencimNumero.Name).Value, "0", "dd/MM/yy"), "'", "''") & "'", True)

            Dim nnum As Integer
            ' A partial payment: the dialog reports a payment date but not a full payment. A new
            ' unpaid instalment for the rest is added, for example 100 due and 60 paid leaves this
            ' row at 60 and inserts 40.
            If dlg.Cobrado = False And dlg.FechaCobro <> "" Then
                Dim Ds As DataSet
                ' The new instalment takes the next free Indice of the invoice. With instalments 1
                ' to 3 it gets 4, and with none it gets 1.
                ConsultaSQL("SELECT ISNULL(MAX(Indice),0)+1 as Num FROM VencimCompra " & _
                            "WHERE Serie='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") & "' AND " & _
                                  "NFactura='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    nnum = Ds.Tables(0).Rows(0).Item("Num")
                End If
                EjecutaSQL("INSERT INTO VencimCompra (Serie,NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado) VALUES ('" & _
                           Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") & "','" & _
                           Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & "','" & _
                           nnum & "','" & Replace(dlg.FechaVto, "'", "''") & "','0','','" & Replace(dlg.ImporteVto - dlg.CantidadCobrada, ",", ".") & "','0')", True)

                'Agregando el vencimiento en la tabla
                Dim Row As Integer
                ' The remainder row is placed right after the paid one, or appended when the paid
                ' row is last. Its Tags are filled too, so it does not count as an unsaved change.
                If fila = dgVencimientos.Rows.Count - 1 Then
                    Row = dgVencimientos.Rows.Add
                Else
                    dgVencimientos.Rows.Insert(fila + 1, 1)
                    Row = fila + 1
                End If

                dgVencimientos.Rows.Item(Row).Cells(cFactura.Name).Value = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cNProveedor.Name).Value = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cNProveedor.Name).Value, "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cNomProveedor.Name).Value = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cNomProveedor.Name).Value, "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cVencimNumero.Name).Value = CStr(nnum)
                dgVencimientos.Rows.Item(Row).Cells(cVencimFecha.Name).Value = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cVencimTotal.Name).Value = Format(dlg.ImporteVto - dlg.CantidadCobrada, "0.00")
                dgVencimientos.Rows.Item(Row).Cells(cFNegociacion.Name).Value = DBNull.Value
                dgVencimientos.Rows.Item(Row).Cells(cFCobro.Name).Value = DBNull.Value

                dgVencimientos.Rows.Item(Row).DefaultCellStyle.BackColor = Color.LightCoral
                'Marcando el estado actual (Estado de Guardado)
                dgVencimientos.Rows.Item(Row).Cells(cFactura.Name).Tag = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cNProveedor.Name).Tag = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cNProveedor.Name).Value, "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cNomProveedor.Name).Tag = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cNomProveedor.Name).Value, "", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cVencimNumero.Name).Tag = CStr(nnum)
                dgVencimientos.Rows.Item(Row).Cells(cVencimFecha.Name).Tag = ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")
                dgVencimientos.Rows.Item(Row).Cells(cVencimTotal.Name).Tag = Format(dlg.ImporteVto - dlg.CantidadCobrada, "0.00")
                dgVencimientos.Rows.Item(Row).Cells(cFNegociacion.Name).Tag = DBNull.Value
                dgVencimientos.Rows.Item(Row).Cells(cFCobro.Name).Tag = DBNull.Value

                CalcularTotales()
            ElseIf dlg.FechaCobro <> "" Then
                Dim Ds As DataSet
                ConsultaSQL("SELECT * FROM VencimCompra WHERE isnull(Cobrado,0)=0 AND Serie='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") & "' AND NFactura='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & "'", Ds)
                If Ds.Tables(0).Rows.Count <= 0 Then
                    EjecutaSQL( _
                        "UPDATE FacturasPro SET Cobrada='Si' " & _
                            "WHERE Serie='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 1, 1), "'", "''") & "' AND " & _
                                  "Codigo='" & Replace(Mid(ExtraeCampo(dgVencimientos.Rows.Item(fila).Cells(cFactura.Name).Value, "", "dd/MM/yy"), 2), "'", "''") & "'", True)
                End If

                CalcularTotales()
            End If

        End If
        ' These lines run whether or not the dialog was accepted and copy the dialog's amount,
        ' payment date and colour into the grid row. The totals are then recalculated.
        dgVencimientos.Rows.Item(fila).Cells(cVencimTotal.Name).Value = IIf(dlg.FechaCobro = "", dlg.ImporteVto, dlg.CantidadCobrada)
        dgVencimientos.Rows.Item(fila).Cells(cFCobro.Name).Value = IIf(dlg.FechaCobro <> "", dlg.dtFechaCobro.Value, DBNull.Value)
        dgVencimientos.Rows.Item(fila).DefaultCellStyle.BackColor = IIf(dlg.FechaCobro <> "", Color.LightGreen, Color.LightCoral)
        CalcularTotales()

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts that mirror the toolbar, each run only while its button is enabled. F7
    ''' does nothing and Escape closes the form.
    ''' </summary>
    Private Sub dlgVencimientos2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F4          'Guardar
                If btnGuardar.Enabled Then Guardar()
            Case Keys.F3          'Cancelar
                If btnCancelar.Enabled Then Cancelar()
            Case Keys.F5          'Eliminar
                If btnEliminar.Enabled Then Eliminar()
            Case Keys.F6          'Imprimir
                If btnImprimir.Enabled Then Imprimir()
            Case Keys.F7
            Case Keys.F8
                If btnCobrado.Enabled Then Cobrado()
            Case Keys.Escape      'Cerrar
                Me.Close()
            Case Keys.Enter       'Eliminado Entrada '\n's en los comentarios
                ' Enter is left alone in the observations box and in the grid so it keeps its
                ' normal behaviour there. Elsewhere SendEnter is called.
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = dgVencimientos.Name Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub

    'Metodo que comprueba si se han realizado cambios en los vencimientos d esta tabla
    Private Function CambiosRealizados() As Boolean
        dgVencimientos.EndEdit()
        For Each fila As DataGridViewRow In dgVencimientos.Rows
            'Comparando las fechas
            If CDate(ExtraeCampo(fila.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")) <> _
                CDate(ExtraeCampo(fila.Cells(cVencimFecha.Name).Tag, "01/01/00", "dd/MM/yy")) Then
                Return True : Exit Function
            End If
            'Comparando totales
            If CDbl(TextoNumerico(ExtraeCampo(fila.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)) <> CDbl(TextoNumerico(ExtraeCampo(fila.Cells(cVencimTotal.Name).Tag, "0", "dd/MM/yy"), "0", -1)) Then
                Return True : Exit Function
            End If
            'Comparando Fecha de Negociación
            If CDate(ExtraeCampo(fila.Cells(cFNegociacion.Name).Value, "01/01/00", "dd/MM/yy")) <> _
                CDate(ExtraeCampo(fila.Cells(cFNegociacion.Name).Tag, "01/01/00", "dd/MM/yy")) Then
                Return True : Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Uses the same prompt as GeneraTabla. Yes saves and then closes, Cancel keeps the form open,
    ''' and No closes and discards the edits.
    ''' </summary>
    Private Sub dlgVencimientos2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If CambiosRealizados() = True Then
            Select Case MsgBox("Se ha modificado la tabla de vencimientos. ¿Desea guardar los cambios efectuados antes de regenerar la tabla? (Si pulsa 'No' perdera todos los cambios)", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    Me.Guardar()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    'Calculando los totales
    Private Sub CalcularTotales()
        Dim Total As Double = 0    'Total
        Dim TotalCobrado As Double = 0  'Total Cobrado
        Dim TotalNoCobrado As Double = 0    'Total No Cobrdo
        Dim FCobro As Object
        Dim importe As Double       'Importe del vencimiento

        'Recorremos cada fila suamndo el importe segun su estado
        If dgVencimientos.Rows.Count > 0 Then
            For Each Fila As DataGridViewRow In dgVencimientos.Rows
                importe = TextoNumerico(ExtraeCampo(Fila.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)
                FCobro = ExtraeCampo(Fila.Cells(cFCobro.Name).Value, "", "dd/MM/yy")
                If FCobro <> "" Then
                    TotalCobrado = TotalCobrado + importe
                Else
                    TotalNoCobrado = TotalNoCobrado + importe
                End If
                Total = Total + importe
            Next
        End If

        'Introduciendo los totales en los lables
        lblTotalCobrado.Text = Format(TotalCobrado, "0.00")
        lblTotalNoCobrado.Text = Format(TotalNoCobrado, "0.00")
        lblTotal.Text = Format(Total, "0.00")
    End Sub

    ''' <summary>
    ''' A numeric code is padded to five digits, so "42" becomes "00042". That length triggers the
    ''' name lookup in TextChanged.
    ''' </summary>
    Private Sub txtProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.LostFocus
        If IsNumeric(txtProveedor.Text) Then
            txtProveedor.Text = Format(CDbl(txtProveedor.Text), "00000")
        End If
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    ''' <summary>
    ''' The debounce ends here: the timer is stopped so it fires once, and then the grid is rebuilt.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Timer1.Enabled = False
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Shows or hides the supplier filter panel to match the checkbox and reloads, since the filter
    ''' is added only while the box is checked.
    ''' </summary>
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked = True Then
            pClientes.Visible = True
        Else
            pClientes.Visible = False
        End If
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Same as the supplier filter, for the series and invoice panel.
    ''' </summary>
    Private Sub ckFactura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFactura.CheckedChanged
        If ckFactura.Checked = True Then
            pFacturas.Visible = True
        Else
            pFacturas.Visible = False
        End If
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Typing restarts the debounce timer instead of querying on every key. The check is on the
    ''' checkbox's visibility, not on whether it is checked.
    ''' </summary>
    Private Sub txtFactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFactura.TextChanged
        FormatoTextBox(sender, 56)
        If ckFactura.Visible Then
            Timer1.Enabled = False
            Timer1.Enabled = True
            Timer1.Start()
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If ckFactura.Visible Then
            Timer1.Enabled = False
            Timer1.Enabled = True
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' The editing controls of the cell currently being edited, saved in EditingControlShowing and
    ''' used again in CellEndEdit.
    ''' </summary>
    Private TextodgVencimientos As DataGridViewTextBoxEditingControl
    Private DatePickerdgVencimientos As CalendarEditingControl

    Private Sub dgVencimientos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos.CellEndEdit
        'Desconectando el evento textchanged
        If Not TextodgVencimientos Is Nothing Then RemoveHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        'Chequeamos si hemos desmarcado el CHECKBOX de la fecha para ponerla en NULL 
        If Not DatePickerdgVencimientos Is Nothing Then
            ' An unticked date picker means the user cleared the negotiation date. The cell is set
            ' to DBNull, and Guardar then writes Null.
            If DatePickerdgVencimientos.Checked = False Then
                dgVencimientos.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value = DBNull.Value
            End If
        End If
        ' Cleared so a later edit of another column is not treated as a cleared date.
        DatePickerdgVencimientos = Nothing
        'Hay que calcular Total
        If dgVencimientos.Columns(e.ColumnIndex).Name = cVencimTotal.Name Then CalcularTotales()
    End Sub

    Private Sub dgVencimientos_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVencimientos.EditingControlShowing
        'Solo para el caso del importe de las retenciones Añadimos el evento TextChanged
        If dgVencimientos.SelectedCells.Count > 0 Then
            ' For the amount column, every keystroke in the cell's text box is passed to
            ' FormatoTextBox.
            If dgVencimientos.Columns(dgVencimientos.SelectedCells.Item(0).ColumnIndex).Name = cVencimTotal.Name Then
                TextodgVencimientos = e.Control
                AddHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
            End If
            ' For the negotiation date, the picker gets a checkbox, ticked only when the cell
            ' already holds a date, so the user can untick it to clear the date.
            If dgVencimientos.Columns(dgVencimientos.SelectedCells.Item(0).ColumnIndex).Name = cFNegociacion.Name Then
                DatePickerdgVencimientos = e.Control
                DatePickerdgVencimientos.ShowCheckBox = True
                If ExtraeCampo(dgVencimientos.SelectedCells(0).Value, "", "dd/MM/yy") = "" Then
                    DatePickerdgVencimientos.Checked = False
                Else
                    DatePickerdgVencimientos.Checked = True
                End If
            End If
        End If
    End Sub

    Private Sub dgVencimientos_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVencimientos.RowValidating
    End Sub

    Private Sub TextodgTextoVencimientos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 6)
    End Sub

End Class
