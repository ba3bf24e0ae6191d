''' <summary>
''' Lists the AlbaranesS rows kept in the DataBaseTPV2 database, filtered by date range, series,
''' client and code prefix. The user can open one row in dlgAlbaran, or copy the selected rows and
''' their lines back into the current database and delete them from DataBaseTPV2. Load sets the
''' start date and fills the series combo while Evento is False, then calls GeneraTabla once.
''' GeneraTabla rebuilds the ListView from one grouped query and reselects the code that was
''' selected before. Tabla_SelectedIndexChanged keeps NAlbaran and the two buttons in step with the
''' selection, and Devolver runs every move in one transaction before refreshing through
''' GeneraTabla.
''' </summary>
Public Class frmAlbaranesArchivados

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#Region "Declaraciones"
    Dim OrdenarPor$
    ''' <summary>
    ''' Sorter attached to Tabla; GeneraTabla detaches it while adding rows and reattaches it
    ''' afterwards.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter

    ''' <summary>
    ''' While False, GeneraTabla returns at once, so control events raised during Load do not run
    ''' queries.
    ''' </summary>
    Dim Evento As Boolean = True
    Dim Filtro$
    Dim FiltroSerie$
    ''' <summary>
    ''' Code of the single selected row; it is empty when no rows or several rows are selected, and
    ''' VerAlbaran then does nothing.
    ''' </summary>
    Dim NAlbaran$
#End Region
#Region "Eventos Sistema"
    Private Sub BarraFacturar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        ' The cases are positions in the Buttons collection, so reordering the toolbar buttons
        ' changes which action each click runs.
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : VerAlbaran()
            Case 5 : Devolver()
        End Select
    End Sub

    Private Sub VerAlbaran()
        If NAlbaran = "" Then Exit Sub
        Dim dlgAlb As New dlgAlbaran
        dlgAlb.NAlbaran = NAlbaran
        MDIGestion.AbrirForm(dlgAlb, "Albaran Emitido '" & NAlbaran & "'")
    End Sub
    ''' <summary>
    ''' For each selected code, the header row and then its lines are copied from DataBaseTPV2 and
    ''' deleted there, all in one transaction, so a failure on any code undoes every code. With
    ''' nothing selected, the loop is skipped and an empty transaction is committed.
    ''' </summary>
    Public Sub Devolver()
        Dim Resp
        Dim I As Integer
        Resp = MsgBox("Se van a desarchivar los albaranes seleccionados." & vbCrLf & "¿Desea continuar? ", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            Dim Comando As SqlClient.SqlCommand = Conexion.CreateCommand
            Dim Transaccion As SqlClient.SqlTransaction = Nothing
            Try
                Conexion.Open()
                ' The transaction name given here must match the one passed to Rollback below.
                Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                Comando.Connection = Conexion
                Comando.Transaction = Transaccion
                Dim SQL$
                For I = 0 To Tabla.SelectedItems.Count - 1
                    ' The single @Codigo parameter is rebuilt for each code and serves all four
                    ' statements of that code.
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@Codigo", Tabla.SelectedItems(I).SubItems(1).Text)
                    ' INSERT ... SELECT * needs both AlbaranesS tables to have the same columns in
                    ' the same order. The database name is concatenated because identifiers cannot
                    ' be sent as parameters.
                    SQL = "INSERT INTO AlbaranesS SELECT * From " & DataBaseTPV2 & "..AlbaranesS WHERE " & DataBaseTPV2 & "..AlbaranesS.Codigo=@Codigo"
                    Comando.CommandText = SQL
                    Comando.ExecuteNonQuery()
                    SQL = "DELETE FROM " & DataBaseTPV2 & "..AlbaranesS WHERE " & DataBaseTPV2 & "..AlbaranesS.Codigo=@Codigo"
                    Comando.CommandText = SQL
                    Comando.ExecuteNonQuery()

                    SQL = "INSERT INTO AlbaranesLineasS SELECT * From " & DataBaseTPV2 & "..AlbaranesLineasS WHERE " & DataBaseTPV2 & "..AlbaranesLineasS.CodAlbaran=@Codigo"
                    Comando.CommandText = SQL
                    Comando.ExecuteNonQuery()
                    SQL = "DELETE FROM " & DataBaseTPV2 & "..AlbaranesLineasS WHERE " & DataBaseTPV2 & "..AlbaranesLineasS.CodAlbaran=@Codigo"
                    Comando.CommandText = SQL
                    Comando.ExecuteNonQuery()
                Next
                ' The commit comes only after every selected code has been moved.
                Transaccion.Commit()
            Catch Excepcion As Exception
                'SI HA OCURRIDO ALGUN ERROR
                Try
                    ' Transaccion is still Nothing if Open or BeginTransaction failed, so there is
                    ' nothing to roll back then.
                    If Not Transaccion Is Nothing Then Transaccion.Rollback("Transaccion")
                Catch ex2 As SqlClient.SqlException
                    ' A rollback error is shown only while the transaction still has a connection,
                    ' meaning it has not already been ended.
                    If Not Transaccion.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                MsgBox("Ha ocurrido el siguiente error: " & Excepcion.Message & vbCrLf & _
                "No se han podido Desarchivar los Albaranes seleccionados", MsgBoxStyle.Critical)
            Finally
                Conexion.Close()
            End Try
            ' The list is refreshed whether or not the move succeeded, so rows that were moved
            ' disappear from it.
            GeneraTabla()
        End If

    End Sub
#End Region
#Region "Eventos Formulario"
    Private Sub frmAlbaranesArchivados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        Evento = False
        Tabla.ListViewItemSorter = OrdenarFilas

        ' From March on, the range starts on 1 January of the current year. In January or February
        ' it starts two months back, for example 15 February gives 15 December of the year before.
        If Now.Month > 2 Then
            dpDesde.Value = CDate("01/01/" & Now.Year)
        Else
            dpDesde.Value = Now.AddMonths(-2)
        End If
        ' The combo is filled while Evento is False, so a selection change it raises cannot query
        ' yet.
        RellenaSeries()
        Evento = True
        GeneraTabla()
        Bloquear()
    End Sub
#End Region
#Region "Procedimientos"

    ''' <summary>
    ''' Keeps the current selection, builds the filter fragments from the controls, runs one grouped
    ''' query and refills Tabla.
    ''' </summary>
    Sub GeneraTabla()
        Dim SQL$, Clientes$, albaranes$, series$
        Dim Ds As New DataSet
        If Evento = False Then Exit Sub
        Dim I As Integer
        Dim NumeroAlbaran As String
        ' The code in subitem 1 of the first selected row is kept so that row can be selected
        ' again after the rebuild.
        If Tabla.SelectedItems.Count > 0 Then
            NumeroAlbaran = Tabla.SelectedItems.Item(0).SubItems(1).Text
        Else
            NumeroAlbaran = ""
        End If


        Dim Dr As DataRow
        Select Case cmbSerie.Text
            ' "<Todas>" is the extra entry RellenaSeries adds. Any other value is compared,
            ' upper-cased and with quotes doubled, to the first character of Codigo.
            Case "<Todas>" : series = " "
            Case Else : series = " AND left(" & DataBaseTPV2 & "..AlbaranesS.Codigo,1)='" & Replace(UCase(cmbSerie.Text), "'", "''") & "' "
        End Select
        ' The client filter applies only when lblCliente holds a name, that is, when the typed
        ' code was found by LeerNombreCli or chosen in the search dialog.
        If ckCliente.Checked And Len(lblCliente.Text) > 0 Then
            Clientes = " AND " & DataBaseTPV2 & "..AlbaranesS.Cliente='" & Replace(txtCliente.Text, "'", "''") & "'"
        Else
            Clientes = " "
        End If


        If ckAlbaran.Checked = True Then
            albaranes = " AND " & DataBaseTPV2 & "..AlbaranesS.Codigo LIKE '" & Replace(txtAlbaran.Text, "'", "''") & "%'"
        Else
            albaranes = " "
        End If


        Tabla.BeginUpdate()
        ' The sorter is removed so adding rows does not re-sort the list on every Add.
        Tabla.ListViewItemSorter = Nothing


        ' The columns are code, client, name, date, a literal blank, Facturado and the sum of the
        ' line amounts. The left join keeps headers that have no lines, and those get a NULL sum.
        ' COLLATE lets the client codes be compared across the two databases. A series with no
        ' SeriesAlbaranes row counts as visible. The dates are sent as dd/MM/yy text, so the
        ' server must read them day-first.
        SQL = "SELECT " & DataBaseTPV2 & "..AlbaranesS.Codigo, " & _
            DataBaseTPV2 & "..AlbaranesS.Cliente,Clientes.Nombre, " & _
            DataBaseTPV2 & "..AlbaranesS.Fecha,"" """ & "," & _
            DataBaseTPV2 & "..AlbaranesS.Facturado,SUM(" & DataBaseTPV2 & "..AlbaranesLineasS.Importe) " & _
            "FROM " & DataBaseTPV2 & "..AlbaranesS INNER JOIN " & _
            "Clientes ON " & DataBaseTPV2 & "..AlbaranesS.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
            "LEFT OUTER JOIN " & DataBaseTPV2 & "..AlbaranesLineasS ON " & DataBaseTPV2 & "..AlbaranesS.Codigo = " & DataBaseTPV2 & "..AlbaranesLineasS.CodAlbaran " & _
            "LEFT OUTER JOIN SeriesAlbaranes ON LEFT(" & DataBaseTPV2 & "..AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie " & _
            "WHERE " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & " (" & DataBaseTPV2 & "..AlbaranesS.Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & "') " & Clientes & albaranes & series & _
            " GROUP BY " & """ """ & "," & DataBaseTPV2 & "..AlbaranesS.Codigo, " & DataBaseTPV2 & "..AlbaranesS.Cliente,Clientes.Nombre, " & DataBaseTPV2 & "..AlbaranesS.Fecha,""" & """ , " & DataBaseTPV2 & "..AlbaranesS.Facturado"
        ConsultaSQL(SQL, Ds)
        I = 0
        Tabla.Items.Clear()
        For Each Dr In Ds.Tables(0).Rows
            ' Column 0 is a 1-based row number, which is why the code is read from SubItems(1)
            ' everywhere else.
            Tabla.Items.Add(I + 1)
            Tabla.Items.Item(I).SubItems.Add(ExtraeCampo(Dr(0), "", "dd/MM/yy"))
            Tabla.Items.Item(I).SubItems.Add(ExtraeCampo(Dr(1), "", "dd/MM/yy"))
            Tabla.Items.Item(I).SubItems.Add(ExtraeCampo(Dr(2), "", "dd/MM/yy"))
            Tabla.Items.Item(I).SubItems.Add(ExtraeCampo(Dr(3), "", "dd/MM/yy"))
            Tabla.Items.Item(I).SubItems.Add(ExtraeCampo(Dr(4), "", "dd/MM/yy"))

            ' The sum is shown with two decimals, for example 1234.5 becomes "1234.50".
            Tabla.Items.Item(I).SubItems.Add(Format(CDbl(TextoNumerico(CStr(ExtraeCampo(Dr(5), "", "dd/MM/yy")), "0", -1)), "########0.00"))
            I += 1
        Next
        Tabla.ListViewItemSorter = OrdenarFilas
        Tabla.EndUpdate()
        ' The old selection is gone after Clear, so NAlbaran and the buttons are reset until the
        ' loop below selects a row again.
        Bloquear()

        If NumeroAlbaran <> "" Then
            For I = 0 To Tabla.Items.Count - 1
                If Tabla.Items.Item(I).SubItems(1).Text = NumeroAlbaran Then
                    ' Selecting the item raises SelectedIndexChanged, which sets NAlbaran and
                    ' enables the buttons again.
                    Tabla.Items.Item(I).Selected = True
                    Tabla.Items.Item(I).Focused = True
                    Tabla.Items.Item(I).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        SetFocus2(Tabla)
    End Sub

    Private Sub frmFacturar_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Tabla1 reaches down to 36 pixels above the bottom of the form, and Tabla is 47 pixels
        ' shorter than Tabla1.
        Tabla1.Height = Me.Height - Tabla1.Top - 36
        Tabla.Height = Tabla1.Height - 47
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Kept False while RellenaSeries fills cmbSerie, so filling the combo does not trigger a
    ''' refresh.
    ''' </summary>
    Dim EventoCombo As Boolean = True
    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If Me.EventoCombo = False Then Exit Sub
        GeneraTabla()
    End Sub
    Private Sub RellenaSeries()
        Me.EventoCombo = False
        ' When SeriesOcultas is set, only visible series are offered, the same rule the list query
        ' applies.
        Dim SQL As String = If(SeriesOcultas, "SELECT Serie FROM SeriesAlbaranes WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", "SELECT Serie FROM SeriesAlbaranes ORDER BY Serie")
        ComboSQL3(SQL, cmbSerie, "<Todas>")
        Me.EventoCombo = True
    End Sub

    Private Sub frmFacturar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' The shortcuts act only when the matching button is enabled, so they follow the
                ' same selection rules.
                If btnVer.Enabled = True Then VerAlbaran()
            Case Keys.F3
                If btnDevolver.Enabled = True Then Devolver()
            Case Keys.Escape : Me.Close()
            Case Keys.Enter
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                ' Enter moves on with SendEnter, except inside txtObservaciones.
                SendEnter(Me)
        End Select
    End Sub
#End Region

    Private Sub frmAlbaranesArchivadas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Tabla1.Height = Me.Height - Tabla1.Top - 36
        Tabla.Height = Tabla1.Height - 47
        Me.ControlBox = False
    End Sub
    Private Sub frmAlbaranesArchivados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
            ' The Enter character is swallowed here after KeyDown has already handled the key.
            e.Handled = True
        End If
    End Sub
    Private Sub btnFiltrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        GeneraTabla()
    End Sub
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' With none selected, both buttons are off. With one, both are on. With several, only
        ' Devolver stays on, because viewing needs a single code.
        If Tabla.SelectedItems.Count <= 0 Then
            NAlbaran = ""
            Me.btnVer.Enabled = False
            Me.btnDevolver.Enabled = False

        ElseIf Tabla.SelectedItems.Count = 1 Then
            NAlbaran = Tabla.SelectedItems(0).SubItems(1).Text
            Me.btnVer.Enabled = True
            Me.btnDevolver.Enabled = True
        Else
            NAlbaran = ""
            Me.btnVer.Enabled = False
            Me.btnDevolver.Enabled = True
        End If
    End Sub
    Private Sub Bloquear()
        NAlbaran = ""
        Me.btnVer.Enabled = False
        Me.btnDevolver.Enabled = False
    End Sub

    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        Me.pClientes.Visible = IIf(Me.ckCliente.Checked = True, True, False)
    End Sub

    Private Sub ckAlbaran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAlbaran.CheckedChanged
        Me.pAlbaranes.Visible = IIf(Me.ckAlbaran.Checked = True, True, False)
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        FormatoTextBox(sender, 1)
        ' The name is looked up only when the text has exactly 5 characters; otherwise the label
        ' is cleared, which also turns off the client filter.
        lblCliente.Text = If(Len(txtCliente.Text) = 5, LeerNombreCli(txtCliente.Text), "")
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = 13 Then SendEnter(Me)
    End Sub

    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        If IsNumeric(txtCliente.Text) Then
            ' Pads a numeric code to five digits, for example "42" becomes "00042", and this fires
            ' TextChanged again to look up the name.
            txtCliente.Text = Format(CInt(txtCliente.Text), "00000")
        End If
    End Sub

    ''' <summary>
    ''' Returns the Nombre of the last matching row, or an empty string when the code is empty or
    ''' not found.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        If NCliente = "" Then
            LeerNombreCli = ""
        Else
            Dim DsCli As New DataSet
            ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", DsCli)
            Dim Dr As DataRow
            If DsCli.Tables(0).Rows.Count > 0 Then
                For Each Dr In DsCli.Tables(0).Rows
                    LeerNombreCli = CStr(ExtraeCampo(Dr(0), "", "dd/MM/yy"))
                Next
            Else
                LeerNombreCli = ""
            End If
        End If
    End Function

    Private Sub txtAlbaran_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim dlgBuscar As New dlgBuscarCliente
        dlgBuscar.Owner = Me
        dlgBuscar.ShowDialog()
        ' Setting txtCliente runs its TextChanged lookup first, and the next line then puts the
        ' dialog's Nombre into the label.
        txtCliente.Text = dlgBuscar.NCliente
        lblCliente.Text = dlgBuscar.Nombre
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' Sorts by the clicked column using the same sorter that GeneraTabla detaches and
        ' reattaches.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub
End Class
