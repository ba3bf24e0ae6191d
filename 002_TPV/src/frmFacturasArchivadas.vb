' Lists the invoices stored in the tables of the database named by DataBaseTPV2, lets the user
' open one, and moves selected ones back into the tables of the current connection. The list can
' be filtered by date range, series, client and invoice-code prefix. GeneraTabla rebuilds the
' ListView when the form activates, when the filter button is pressed and when the series changes,
' and it reselects the invoice that was selected before. The selection handler keeps NFactura and
' the button states in step, and VerFactura and Devolver read them. The Evento and EventoCombo
' flags stop rebuilds while the filters are being set up.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Public Class frmFacturasArchivadas
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When False, GeneraTabla returns at once. Load clears it while it sets the dates and series,
    ''' so those changes run no queries before the filters are ready.
    ''' </summary>
    Dim Evento As Boolean = True
    Dim Filtro As String
    Dim FiltroSerie As String
    ''' <summary>
    ''' Code of the single selected invoice, or "" when no rows or several rows are selected.
    ''' VerFactura does nothing while it is empty.
    ''' </summary>
    Dim NFactura As String
    ''' <summary>
    ''' Lowered by RellenaSeries while it refills cmbSerie, so SelectedIndexChanged does not rebuild
    ''' the table for each item added.
    ''' </summary>
    Private EventoCombo As Boolean = True
    ''' <summary>
    ''' Sorter shared with OrdenarListView. GeneraTabla detaches it during a refill and attaches it
    ''' again afterwards.
    ''' </summary>
    Private OrdenarFilas As New ListViewColumnSorter()

#Region "Facturas"

    Private Sub BarraFacturar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        ' Only toolbar positions 1, 3 and 5 act; any other button index is ignored.
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                VerFactura()
            Case 5
                Devolver()
        End Select
    End Sub

    Private Sub VerFactura()
        If NFactura = "" Then Exit Sub
        ' ConfigTPV.IvaUnico chooses which dialog type shows the invoice. Both receive the invoice
        ' code through lblFactura before they are opened.
        If ConfigTPV.IvaUnico Then
            Dim dFactura As New dlgVerFacturaArc
            dFactura.lblFactura.Text = NFactura
            MDIGestion.AbrirForm(dFactura, "Factura Emitida '" & NFactura & "'")
        Else
            Dim dFactura As New dlgVerFacturaArcDesgloseIVA
            dFactura.lblFactura.Text = NFactura
            MDIGestion.AbrirForm(dFactura, "Factura Emitida '" & NFactura & "'")
        End If
    End Sub

    ''' <summary>
    ''' For each selected invoice, copies its header, its detail lines and its Vencimientos rows
    ''' from the DataBaseTPV2 tables into the same-named local tables, then deletes them from the
    ''' source. Everything runs in one transaction, so a failure on any invoice leaves both
    ''' databases as they were.
    ''' </summary>
    Sub Devolver() 'Public
        Dim tran As SqlTransaction
        Dim cmd As SqlCommand
        Dim sql As String
        Dim Opc As Object

        Dim i As Integer
        Opc = MsgBox("Se van a desarchivar las facturas seleccionadas." & vbNewLine & "¿Desea continuar? ", MsgBoxStyle.YesNo)
        If Opc = vbYes Then
            cmd = Conexion.CreateCommand()
            Try
                Conexion.Open()
                ' The transaction name given here is the one passed to Rollback below.
                tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                cmd.Connection = Conexion
                cmd.Transaction = tran
                ' Iterates over every selected row, not only NFactura, because btnDevolver stays
                ' enabled when several rows are selected.
                For i = 0 To Tabla.SelectedItems.Count - 1
                    ' Cleared each pass so that @Codigo is added once per invoice instead of
                    ' piling up duplicate parameters.
                    cmd.Parameters.Clear()
                    ' SubItems(1) holds the invoice code, because column 0 is only the row
                    ' counter.
                    cmd.Parameters.AddWithValue("@Codigo", Tabla.SelectedItems.Item(i).SubItems(1).Text)
                    ' INSERT ... SELECT * needs the source and target tables to have the same
                    ' columns in the same order.
                    sql = "INSERT INTO Facturas SELECT * From " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo=@Codigo"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    sql = "DELETE FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo=@Codigo"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    sql = "INSERT INTO DetalleFacturas SELECT * From " & DataBaseTPV2 & "..DetalleFacturas WHERE " & DataBaseTPV2 & "..DetalleFacturas.Codigo=@Codigo"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    sql = "DELETE FROM " & DataBaseTPV2 & "..DetalleFacturas WHERE " & DataBaseTPV2 & "..DetalleFacturas.Codigo=@Codigo"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ' Vencimientos rows are linked to the invoice through NFactura instead of
                    ' Codigo.
                    sql = "INSERT INTO Vencimientos SELECT * From " & DataBaseTPV2 & "..Vencimientos WHERE " & DataBaseTPV2 & "..Vencimientos.NFactura=@Codigo"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    sql = "DELETE FROM " & DataBaseTPV2 & "..Vencimientos WHERE " & DataBaseTPV2 & "..Vencimientos.NFactura=@Codigo"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next

                tran.Commit()
            Catch ex As Exception
                ' lo intentamos deshacer
                Try
                    ' tran is still Nothing if opening the connection or starting the transaction
                    ' failed.
                    If Not tran Is Nothing Then tran.Rollback("Transaccion")
                Catch ex2 As SqlException
                    ' A failed rollback is reported only while the transaction still has a
                    ' connection. The original error is reported below in every case.
                    If tran.Connection Is Nothing Then
                    Else
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & _
                           ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine & "No se han podido Desarchivar las facturas seleccionadas", MsgBoxStyle.Critical)
            Finally
                ' Closes the shared Conexion whether the commit succeeded or not.
                Conexion.Close()
            End Try
            ' Rebuilds the list even after a failure, so it shows what the database really holds.
            Call GeneraTabla()
        End If
    End Sub


    Private Sub frmFacturasArchivadas_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Re-queries each time the form regains focus, so changes made in other windows appear.
        Call GeneraTabla()
    End Sub


    Private Sub frmFacturar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call CambiarEstilo(Me)
        Evento = False
        Tabla.ListViewItemSorter = OrdenarFilas

        ' From March on, the start date is 1 January of the current year. In January and February
        ' it is two months back, e.g. on 15 February it becomes 15 December of the previous year.
        If Now.Month > 2 Then
            dpDesde.Value = CDate("01/01/" & Now.Year)
        Else
            dpDesde.Value = Now.AddMonths(-2)
        End If

        Call RellenaSeries()
        ' Evento is restored before this single explicit rebuild.
        Evento = True
        Call GeneraTabla()
        Call Bloquear()

    End Sub

    Sub GeneraTabla() 'Public
        Dim sql As String
        Dim Datos As New DataSet
        Dim LinCab As DataRow
        Dim j, i As Integer
        Dim SerieS, FechaS, ClienteS, FacturaS As String
        Dim NumFactu As String
        If Evento = False Then Exit Sub

        ' Remembers the code of the first selected row so that it can be selected again after the
        ' refill.
        If Tabla.SelectedItems.Count > 0 Then
            NumFactu = Tabla.SelectedItems(0).SubItems(1).Text
        Else
            NumFactu = ""
        End If

        ' "<Todas>" applies no series filter. Any other value is compared with the first character
        ' of the invoice code, uppercased and with quotes doubled.
        Select Case cmbSerie.Text
            Case "<Todas>"
                SerieS = " "
            Case Else
                SerieS = " AND left(" & DataBaseTPV2 & "..Facturas.Codigo,1)='" & Replace(UCase(cmbSerie.Text), "'", "''") & "' "
        End Select

        ' The client filter applies only while lblCliente shows a name, which means txtCliente
        ' resolved to an existing client. The filter compares against txtCliente's text.
        If ckCliente.Checked And Len(lblCliente.Text) > 0 Then
            ClienteS = " AND " & DataBaseTPV2 & "..Facturas.Cliente='" & Replace(txtCliente.Text, "'", "''") & "'"
        Else
            ClienteS = " "
        End If
        ' Prefix match: "A12" matches A12, A120 and A1234.
        If ckFactura.Checked Then
            FacturaS = " AND " & DataBaseTPV2 & "..Facturas.Codigo LIKE '" & Replace(txtFactura.Text, "'", "''") & "%'"
        Else
            FacturaS = " "
        End If

        Tabla.BeginUpdate()
        ' Detached so that items are not re-sorted on insertion. This keeps Tabla.Items(j)
        ' pointing at the row that was just added.
        Tabla.ListViewItemSorter = Nothing
        ' Joins Clientes for the name and SeriesFacturacion on the first character of the code,
        ' with COLLATE reconciling the two databases. When SeriesOcultas is set, invoices whose
        ' series is marked not visible are dropped. Series with no SeriesFacturacion row, and
        ' codes starting with R, are kept. Dates are sent as dd/MM/yy literals, so the server must
        ' read that format.
        sql = "SELECT " & DataBaseTPV2 & "..Facturas.Codigo, " & DataBaseTPV2 & "..Facturas.Cliente," & _
                "Clientes.Nombre, " & DataBaseTPV2 & "..Facturas.Fecha," & "" & DataBaseTPV2 & "..Facturas.BaseImponible, " & DataBaseTPV2 & "..Facturas.Total," & _
                DataBaseTPV2 & "..Facturas.FacRectificativa, " & DataBaseTPV2 & "..Facturas.FacRectificada " & _
                "FROM " & DataBaseTPV2 & "..Facturas LEFT OUTER JOIN " & _
                "Clientes ON " & DataBaseTPV2 & "..Facturas.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                "LEFT OUTER JOIN SeriesFacturacion ON LEFT(" & _
                DataBaseTPV2 & "..Facturas.Codigo, 1)  COLLATE Modern_Spanish_CI_AS= SeriesFacturacion.Serie WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(" & DataBaseTPV2 & "..Facturas.Codigo, 1)='R') AND ", "") & " (" & DataBaseTPV2 & _
                "..Facturas.Fecha BETWEEN '" & Format$(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format$(dpHasta.Value, "dd/MM/yy") & "') " & ClienteS & FacturaS & SerieS
        ConsultaSQL(sql, Datos)
        j = 0
        Tabla.Items.Clear()
        For Each LinCab In Datos.Tables(0).Rows
            ' Column 0 is a 1-based counter. The next columns follow the SELECT order: code,
            ' client, name, date, base, total, FacRectificativa and FacRectificada.
            Tabla.Items.Add((j + 1))
            Tabla.Items(j).SubItems.Add(ExtraeCampo(LinCab(0), "", "dd/MM/yy"))
            Tabla.Items(j).SubItems.Add(ExtraeCampo(LinCab(1), "", "dd/MM/yy"))
            Tabla.Items(j).SubItems.Add(ExtraeCampo(LinCab(2), "", "dd/MM/yy"))
            Tabla.Items(j).SubItems.Add(ExtraeCampo(LinCab(3), "", "dd/MM/yy"))
            ' Amounts are shown with two decimals and no thousands separator, e.g. 1234.5 becomes
            ' "1234.50".
            Tabla.Items(j).SubItems.Add(Format$(CDbl(TextoNumerico(ExtraeCampo(LinCab(4), "", "dd/MM/yy"), "0", -1)), "########0.00"))
            Tabla.Items(j).SubItems.Add(Format$(CDbl(TextoNumerico(ExtraeCampo(LinCab(5), "", "dd/MM/yy"), "0", -1)), "########0.00"))
            Tabla.Items(j).SubItems.Add(ExtraeCampo(LinCab(6), "", "dd/MM/yy"))
            Tabla.Items(j).SubItems.Add(ExtraeCampo(LinCab(7), "", "dd/MM/yy"))
            j = j + 1
        Next

        'Restauramos el objeto ListViewItemSorter que anteriormente se había establecido como Nothing:
        Tabla.ListViewItemSorter = OrdenarFilas
        Tabla.EndUpdate()

        ' Clears NFactura and disables the buttons. Reselecting a row below raises
        ' SelectedIndexChanged, which enables them again when the old invoice is still listed.
        Call Bloquear()
        If NumFactu <> "" Then
            For i = 0 To Tabla.Items.Count - 1
                ' Stops at the first row whose code matches.
                If Tabla.Items(i).SubItems(1).Text = NumFactu Then
                    Tabla.Items(i).Selected = True
                    Tabla.Items(i).Focused = True
                    Tabla.Items(i).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        Call SetFocus2(Tabla)
    End Sub

    Private Sub frmFacturar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Hides the control box on every resize.
        Me.ControlBox = False
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If EventoCombo = False Then Exit Sub
        Call GeneraTabla()
    End Sub

    Private Sub frmFacturasArchivadas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled, except in txtObservaciones. Field navigation is done by
        ' SendEnter in the KeyDown handler.
        If e.KeyChar = Convert.ToChar(13) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
            e.Handled = True
        End If
    End Sub

    Private Sub btnFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        Call GeneraTabla()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' No rows selected disables both buttons. One row enables viewing and returning. Several
        ' rows enable only returning.
        If Tabla.SelectedItems.Count <= 0 Then
            NFactura = ""
            btnVer.Enabled = False
            btnDevolver.Enabled = False
        Else
            If Tabla.SelectedItems.Count = 1 Then
                NFactura = Tabla.SelectedItems(0).SubItems(1).Text
                btnVer.Enabled = True
                btnDevolver.Enabled = True
            Else
                NFactura = ""
                btnVer.Enabled = False
                btnDevolver.Enabled = True
            End If
        End If
    End Sub

    Private Sub Bloquear()
        NFactura = ""
        btnVer.Enabled = False
        btnDevolver.Enabled = False
    End Sub

    Private Sub RellenaSeries()
        Dim Sql2 As String
        EventoCombo = False
        ' When SeriesOcultas is set, only visible series are offered, which matches the filter in
        ' GeneraTabla's query.
        If SeriesOcultas Then
            Sql2 = "SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            Sql2 = "SELECT Serie FROM SeriesFacturacion ORDER BY Serie"
        End If
        ComboSQL3(Sql2, cmbSerie, "<Todas>")
        ' "R" is always appended because the query keeps codes starting with R even when series
        ' are hidden.
        cmbSerie.Items.Add("R")
        EventoCombo = True
    End Sub

    Private Sub frmFacturar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 and F3 check whether the buttons are enabled, so the keyboard follows the
                ' same selection rules as the buttons.
                If btnVer.Enabled = True Then Call VerFactura()
            Case Keys.F3
                If btnDevolver.Enabled = True Then Call Devolver()
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                Call SendEnter(Me)
        End Select
    End Sub


    Private Sub frmFacturasArchivadas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.ControlBox = False
    End Sub

    Private Sub Tabla_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tabla.DoubleClick
        ' Double-click opens an invoice only when exactly one row is selected.
        If Tabla.SelectedItems.Count <> 1 Then Exit Sub
        Call VerFactura()
    End Sub

    Private Sub ckCliente_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked Then
            pClientes.Visible = True
        Else
            pClientes.Visible = False
        End If
    End Sub

    Private Sub ckFactura_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckFactura.CheckedChanged
        If ckFactura.Checked Then
            pFacturas.Visible = True
        Else
            pFacturas.Visible = False
        End If
    End Sub

    Private Sub txtCliente_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCliente.TextChanged
        Call FormatoTextBox(eventSender, 1)
        ' The name is looked up only for a five-character code. Otherwise the label is cleared,
        ' which also turns off the client filter.
        If Len(txtCliente.Text) = 5 Then
            lblCliente.Text = LeerNombreCli(txtCliente.Text)
        Else
            lblCliente.Text = ""
        End If
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call SendEnter(Me)
        End If
    End Sub

    Private Sub txtCliente_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCliente.LostFocus
        If IsNumeric(txtCliente.Text) Then
            ' Pads numeric codes to five digits, e.g. "42" becomes "00042". The resulting
            ' TextChanged then performs the name lookup.
            txtCliente.Text = Format(CInt(txtCliente.Text), "00000")
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for an empty code or an unknown client. If several rows match, the last one wins.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        Dim Datos As DataSet
        Dim LinCab As DataRow
        Dim Cs1 As String
        If NCliente = "" Then
            LeerNombreCli = ""
        Else
            Datos = New DataSet
            Cs1 = "SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'"
            ConsultaSQL(Cs1, Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each LinCab In Datos.Tables(0).Rows
                    LeerNombreCli = ExtraeCampo(LinCab(0), "", "dd/MM/yy")
                Next
            Else
                LeerNombreCli = ""
            End If
        End If
    End Function

    Private Sub txtFactura_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFactura.TextChanged
        Call FormatoTextBox(eventSender, 56)
    End Sub

    Private Sub btnBuscarCliente_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBuscarCliente.Click
        Dim dCliente As New dlgBuscarCliente
        dCliente.Owner = Me
        dCliente.ShowDialog()
        ' Setting txtCliente raises TextChanged, which may overwrite the label. The next line then
        ' sets the name the dialog returned.
        txtCliente.Text = dCliente.NCliente
        lblCliente.Text = dCliente.Nombre
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' Sorts with the same sorter that GeneraTabla reattaches after each refill.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub

#End Region

End Class
