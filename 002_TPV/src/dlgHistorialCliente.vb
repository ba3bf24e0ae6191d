''' <summary>
''' Shows a client's history and photos, filtered by date range and treatment, and lets the user
''' add, edit, delete, view and print them, or choose a treatment and comment for the client. Typing
''' or finding a five-character client number starts a lookup in the TextChanged handler, which
''' fills the name label and the treatment list. Each filter change restarts Timer1, and its Tick
''' rebuilds both lists through GeneraTablaHistorial, so a burst of changes produces one reload.
''' Edits write to the database first and then update the visible ListView rows instead of
''' reloading. Callers can set NCliente before showing the form and read cargarTratamiento,
''' codCliente, codTratamiento and Comentario after it closes.
''' </summary>
Public Class dlgHistorialCliente
    ''' <summary>
    ''' Client number the caller may set before Load to preselect a client; Button1_Click also
    ''' writes the confirmed number back here.
    ''' </summary>
    Public NCliente As String = ""
    ''' <summary>
    ''' True while CargarTratamientos rebuilds the treatment list; GeneraTablaHistorial does nothing
    ''' while it is set.
    ''' </summary>
    Private Bloqueo As Boolean = False
    ''' <summary>
    ''' Set to True only by Button1_Click after the client's treatment has been saved, so the caller
    ''' can tell a confirmed close from Escape or Salir.
    ''' </summary>
    Public cargarTratamiento As Boolean = False
    ''' <summary>
    ''' Filled by Button1_Click with the client number and the cdTratamiento value read for the
    ''' selected description.
    ''' </summary>
    Public codCliente, codTratamiento As String
    ''' <summary>
    ''' Text copied from txtComentario when Button1_Click confirms.
    ''' </summary>
    Public Comentario As String

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function EscapaSQL(ByVal Texto As String) As String
        Return Replace(Texto, "'", "''")
    End Function

    ''' <summary>
    ''' Copying a preset NCliente into the text box fires TextChanged, which does the client lookup.
    ''' Checking ckFechas and moving dtInicio two months back then restart Timer1 through their
    ''' change handlers, so the first history load happens on the timer tick with that default
    ''' range.
    ''' </summary>
    Private Sub dlgHistorialCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If NCliente <> "" Then
            txtNCliente.Text = NCliente
        End If
        CargarTratamientos(txtNCliente.Text)
        ckFechas.Checked = True
        dtInicio.Value = Now.AddMonths(-2)
    End Sub

    ''' <summary>
    ''' Only a five-character number is looked up. Any other length, or a number with no client row,
    ''' clears the name label and the history list. Because CargarTratamientos ignores numbers that
    ''' are not five characters long, the treatment combo keeps its items.
    ''' </summary>
    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        Dim dts As New DataSet

        FormatoTextBox(sender, 1)

        If Len(txtNCliente.Text) = 5 Then
            ConsultaSQL("Select clientes.Nombre,CLIENTES.comentariotratamiento,tratamientos.descripcion FROM Clientes left outer join tratamientos on tratamientos.cdtratamiento = clientes.cdtratamiento WHERE clientes.NCliente='" & EscapaSQL(txtNCliente.Text) & "'", dts)
            If dts.Tables(0).Rows.Count > 0 Then
                For Each r As DataRow In dts.Tables(0).Rows
                    ' The list is rebuilt before the client's treatment is selected, so that
                    ' setting the text below can match an item.
                    CargarTratamientos(txtNCliente.Text)
                    If ExtraeCampo(r.Item("descripcion"), "", "dd/MM/yy") <> "" Then
                        cmbTratamiento.Text = ExtraeCampo(r.Item("descripcion"), "", "dd/MM/yy")
                    Else
                        cmbTratamiento.SelectedIndex = 0
                    End If
                    lblNombre.Text = ExtraeCampo(r.Item("Nombre"), "", "dd/MM/yy")
                    ' Stopping and restarting Timer1 resets its countdown, so the history reload
                    ' runs once after the last change rather than on every keystroke. The same
                    ' sequence appears in every filter handler.
                    Timer1.Stop()
                    Timer1.Enabled = False
                    Timer1.Enabled = True
                    Timer1.Start()
                Next
            Else
                CargarTratamientos("")
                lblNombre.Text = ""
                Tabla.Items.Clear()
            End If
        Else
            CargarTratamientos("")
            lblNombre.Text = ""
            Tabla.Items.Clear()
        End If
    End Sub
    Private Sub CargarTratamientos(ByVal NCli As String)
        Dim III As String
        Dim dts As DataSet
        If Len(NCli) = 5 Then
            III = ""
            III = cmbTratamiento.Text
            dts = New DataSet
            ' Raised before clearing so that the SelectedIndexChanged events fired by Clear and by
            ' the reselection cannot let GeneraTablaHistorial run against a half-built list.
            Bloqueo = True
            cmbTratamiento.Items.Clear()
            cmbTratamiento.Items.Add("<Todos>")
            ConsultaSQL("SELECT Descripcion FROM Tratamientos ORDER BY Descripcion", dts)
            For Each r As DataRow In dts.Tables(0).Rows
                cmbTratamiento.Items.Add(ExtraeCampo(r.Item("Descripcion"), "", "dd/MM/yy"))
            Next
            If III <> "" Then
                ' FindStringExact returns -1 when the previous text is no longer in the list, and
                ' the next check turns that into index 0.
                cmbTratamiento.SelectedIndex = cmbTratamiento.FindStringExact(III)
            End If
            If cmbTratamiento.SelectedIndex < 0 Then
                cmbTratamiento.SelectedIndex = 0
            End If
            Bloqueo = False
        End If
    End Sub

    ''' <summary>
    ''' Right arrow jumps to the search button. Enter zero-pads a numeric entry to five digits, e.g.
    ''' "42" becomes "00042", whose length of 5 then triggers the lookup in TextChanged.
    ''' </summary>
    Private Sub txtNCliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyUp
        If e.KeyCode = Keys.Right Then
            SetFocus2(btnBuscar)
        End If
        If e.KeyCode = Keys.Enter Then
            If IsNumeric(txtNCliente.Text) Then
                txtNCliente.Text = Format(CInt(txtNCliente.Text), "00000")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same padding as on Enter, so leaving the box with "7" yields "00007"; non-numeric text is
    ''' left as typed.
    ''' </summary>
    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        If IsNumeric(txtNCliente.Text) Then
            txtNCliente.Text = Format(CInt(txtNCliente.Text), "00000")
        End If
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads both lists for the current client and is run from Timer1's Tick. Conditions are
    ''' appended to "WHERE 1=1" so each optional filter can start with AND, and a blank string
    ''' simply drops it. Skipped when no client name is shown or while Bloqueo is set.
    ''' </summary>
    Private Sub GeneraTablaHistorial()
        Dim dts As New DataSet
        Dim sWHERE As String
        Dim sWHERE2 As String
        Dim sWHERE3 As String
        If lblNombre.Text <> "" And Bloqueo = False Then
            '--- filtro fechas
            sWHERE2 = IIf(ckFechas.Checked = True, " AND (HistorialClientes.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value, "dd/MM/yy") & "') ", " ")
            '--- Filtra por Cliente
            sWHERE = " AND HistorialClientes.NCliente='" & EscapaSQL(txtNCliente.Text) & "' "
            sWHERE3 = IIf(cmbTratamiento.SelectedIndex <= 0, " ", " AND Tratamientos.Descripcion='" & EscapaSQL(cmbTratamiento.Text) & "' ")
            '--- Historial
            Tabla.BeginUpdate()
            ' Clearing between BeginUpdate and EndUpdate lets the list repaint once, after all
            ' rows are added.
            Tabla.Items.Clear()
            ' Rows come newest line number first. isnull turns a missing CodArticulo into an empty
            ' string for the colour test below.
            ConsultaSQL("SELECT isnull(HistorialClientes.CodArticulo,'') as codArticulo,HistorialClientes.NLinea, " & _
                        " HistorialClientes.Fecha,HistorialClientes.Concepto,HistorialClientes.Comentario,HistorialClientes.NTratamiento, " & _
                        " Tratamientos.Descripcion as NomTratamiento" & _
                        " FROM HistorialClientes LEFT OUTER JOIN" & _
                        " Tratamientos ON  HistorialClientes.NTratamiento=Tratamientos.cdTratamiento " & _
                        " WHERE 1=1 " & sWHERE2 & sWHERE & sWHERE3 & _
                        "   ORDER BY HistorialClientes.NLinea desc", dts)
            For Each r As DataRow In dts.Tables(0).Rows
                ' The column order here (line number, date, concept, comment, treatment code,
                ' treatment name) is what the edit, delete and print handlers read back through
                ' SubItems indexes 0 to 5.
                With Tabla.Items.Add(ExtraeCampo(r.Item("NLinea"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(r.Item("Fecha"), "", "dd/MM/yyyy"))
                    .SubItems.Add(ExtraeCampo(r.Item("Concepto"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(r.Item("Comentario"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(r.Item("NTratamiento"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(r.Item("NomTratamiento"), "", "dd/MM/yy"))
                    ' Rows with no article code are shown in salmon, rows with one in green.
                    If ExtraeCampo(r.Item("codArticulo"), "", "dd/MM/yy") = "" Then
                        .backcolor = System.Drawing.Color.LightSalmon
                    Else
                        .backcolor = System.Drawing.Color.LightGreen
                    End If
                End With

            Next
            Tabla.EndUpdate()

            '--- filtro fechas
            sWHERE2 = IIf(ckFechas.Checked = True, " AND (FotografiasClientes.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value, "dd/MM/yy") & "') ", " ")
            '--- Filtra por Cliente
            sWHERE = " AND FotografiasClientes.NCliente='" & EscapaSQL(txtNCliente.Text) & "' "
            '--- Fotografías
            lstFotografias.BeginUpdate()
            lstFotografias.Items.Clear()
            ' Photos use the same client and date filters but no treatment filter, ordered by date
            ' ascending.
            ConsultaSQL("SELECT FotografiasClientes.NFotografia,FotografiasClientes.Descripcion,FotografiasClientes.Fecha,FotografiasClientes.Imagen" & _
                        " FROM FotografiasClientes" & _
                        " WHERE 1=1 " & sWHERE2 & sWHERE & _
                        " ORDER BY FotografiasClientes.Fecha", dts)
            For Each r As DataRow In dts.Tables(0).Rows
                With lstFotografias.Items.Add(CStr(ExtraeCampo(r.Item("NFotografia"), "", "dd/MM/yy")))
                    .SubItems.Add(ExtraeCampo(r.Item("Descripcion"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(r.Item("Fecha"), "", "dd/MM/yyyy"))
                    Dim b As Byte()
                    Dim bounds As Integer
                    Dim stm As IO.MemoryStream
                    Dim emailImage As Image
                    ' The stored bytes are decoded into an Image kept in the item's Tag for
                    ' viewing, editing and printing. A null column, or bytes that are not a
                    ' readable image, end in the Catch and leave the Tag as Nothing.
                    Try
                        b = Nothing
                        b = CType(r.Item("Imagen"), Byte())
                        bounds = Nothing
                        bounds = b.GetUpperBound(0)
                        stm = New IO.MemoryStream(b)
                        emailImage = Image.FromStream(stm)
                    Catch exn As Exception
                        emailImage = Nothing
                    End Try
                    .Tag = emailImage
                End With
            Next
            lstFotografias.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Shows the date pickers only while date filtering is on, and restarts Timer1 so the lists
    ''' reload with or without the range.
    ''' </summary>
    Private Sub ckFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFechas.CheckedChanged
        If ckFechas.Checked = True Then
            PanelFechas.Visible = True
        Else
            PanelFechas.Visible = False
        End If
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Moving the end date restarts Timer1, so the lists reload once the timer fires; the
    ''' start-date handler below does the same.
    ''' </summary>
    Private Sub dtFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFinal.ValueChanged
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub dtInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtInicio.ValueChanged
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Opens the client search modally. A returned number is written to the text box, whose
    ''' TextChanged handler then loads that client.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim dlgBuscarCliente As New dlgBuscarCliente

        dlgBuscarCliente.Owner = Me
        dlgBuscarCliente.ShowDialog()
        If dlgBuscarCliente.NCliente <> "" Then
            Me.txtNCliente.Text = dlgBuscarCliente.NCliente
            SetFocus2(Me.txtNCliente)
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer first so the reload runs once per burst of changes; a later filter change
    ''' starts it again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Timer1.Enabled = False
        GeneraTablaHistorial()
    End Sub

    ''' <summary>
    ''' Adds a history line only when a client has been found, meaning a five-character number and a
    ''' name shown.
    ''' </summary>
    Private Sub btnAñadirHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirHistorial.Click
        '-- comprobaciones
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            Dim dlgAñadirHistorialTPV As New dlgAñadirHistorialTPV

            dlgAñadirHistorialTPV.Owner = Me
            dlgAñadirHistorialTPV.NCliente = txtNCliente.Text
            dlgAñadirHistorialTPV.dpFecha.Value = Now
            If dlgAñadirHistorialTPV.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim dts As New DataSet
                Dim NHistorial As String

                ConsultaSQL("SELECT isnull(max(NLinea),0) + 1 as NHistorial FROM HistorialClientes WHERE NCliente='" & EscapaSQL(txtNCliente.Text) & "'", dts)
                If dts.Tables(0).Rows.Count > 0 Then
                    NHistorial = ExtraeCampo(dts.Tables(0).Rows(0).Item("NHistorial"), 1, "dd/MM/yy")
                Else
                    NHistorial = "1"
                End If

                ' NTicket is stored empty for lines added here, and the treatment number passes
                ' through TextoNumerico before insertion.
                EjecutaSQL("INSERT INTO HistorialClientes (NCLiente,NLinea,NTicket,Fecha,Concepto,Comentario,NTratamiento)" & _
                           " VALUES ('" & EscapaSQL(txtNCliente.Text) & "','" & NHistorial & "','','" & dlgAñadirHistorialTPV.dpFecha.Value.ToString("dd/MM/yyyy") & "','" & EscapaSQL(dlgAñadirHistorialTPV.txtConcepto.Text) & "','" & EscapaSQL(dlgAñadirHistorialTPV.txtComentario.Text) & "','" & TextoNumerico(dlgAñadirHistorialTPV.NTratamiento, "0", -1) & "')", True)
                ' The new row is appended to the visible list directly, selected and scrolled into
                ' view, without rerunning GeneraTablaHistorial.
                With Tabla.Items.Add(NHistorial)
                    .SubItems.Add(dlgAñadirHistorialTPV.dpFecha.Value.ToString("dd/MM/yyyy"))
                    .SubItems.Add(dlgAñadirHistorialTPV.txtConcepto.Text)
                    .SubItems.Add(dlgAñadirHistorialTPV.txtComentario.Text)
                    .SubItems.Add(dlgAñadirHistorialTPV.NTratamiento)
                    .SubItems.Add(dlgAñadirHistorialTPV.NomTratamiento)
                    .Selected = True
                    .EnsureVisible()
                End With
                ' Rebuilds the treatment combo while keeping its current selection.
                CargarTratamientos(txtNCliente.Text)


            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected history line after one confirmation. Each pass removes the first
    ''' selected item from the list, which shrinks SelectedItems, so the loop ends when none remain.
    ''' Rows are matched by client and line number.
    ''' </summary>
    Private Sub btnEliminarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarHistorial.Click
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            If Tabla.SelectedItems.Count > 0 AndAlso MsgBox("¿Está seguro de eliminar el historial seleccionado?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                While Tabla.SelectedItems.Count > 0
                    EjecutaSQL("DELETE FROM HistorialClientes WHERE NCliente='" & EscapaSQL(txtNCliente.Text) & "' AND NLinea='" & EscapaSQL(Tabla.SelectedItems(0).Text) & "'", True)
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits exactly one selected line. The dialog is prefilled from the row's columns; on OK, the
    ''' database row with the same client and line number is updated and the visible row is changed
    ''' to match. The treatment combo is rebuilt whether or not the dialog was accepted.
    ''' </summary>
    Private Sub btnModificarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarHistorial.Click
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            If Tabla.SelectedItems.Count = 1 Then
                Dim dlgAñadirHistorialTPV As New dlgAñadirHistorialTPV

                dlgAñadirHistorialTPV.Owner = Me
                dlgAñadirHistorialTPV.NCliente = txtNCliente.Text
                ' The date column text is parsed back with CDate using the current culture.
                dlgAñadirHistorialTPV.dpFecha.Value = CDate(Tabla.SelectedItems(0).SubItems(1).Text)
                dlgAñadirHistorialTPV.txtConcepto.Text = Tabla.SelectedItems(0).SubItems(2).Text
                dlgAñadirHistorialTPV.txtComentario.Text = Tabla.SelectedItems(0).SubItems(3).Text
                dlgAñadirHistorialTPV.NTratamiento = Tabla.SelectedItems(0).SubItems(4).Text
                dlgAñadirHistorialTPV.NomTratamiento = Tabla.SelectedItems(0).SubItems(5).Text

                If dlgAñadirHistorialTPV.ShowDialog = Windows.Forms.DialogResult.OK Then
                    EjecutaSQL("UPDATE HistorialClientes SET Fecha='" & dlgAñadirHistorialTPV.dpFecha.Value.ToString("dd/MM/yyyy") & "',Concepto='" & EscapaSQL(dlgAñadirHistorialTPV.txtConcepto.Text) & "',Comentario='" & EscapaSQL(dlgAñadirHistorialTPV.txtComentario.Text) & "',NTratamiento='" & EscapaSQL(dlgAñadirHistorialTPV.NTratamiento) & "' WHERE NCliente='" & EscapaSQL(txtNCliente.Text) & "' AND NLinea='" & EscapaSQL(Tabla.SelectedItems(0).Text) & "'", True)
                    Tabla.SelectedItems(0).SubItems(1).Text = Format(dlgAñadirHistorialTPV.dpFecha.Value, "dd/MM/yyyy")
                    Tabla.SelectedItems(0).SubItems(2).Text = dlgAñadirHistorialTPV.txtConcepto.Text
                    Tabla.SelectedItems(0).SubItems(3).Text = dlgAñadirHistorialTPV.txtComentario.Text
                    Tabla.SelectedItems(0).SubItems(4).Text = dlgAñadirHistorialTPV.NTratamiento
                    Tabla.SelectedItems(0).SubItems(5).Text = dlgAñadirHistorialTPV.NomTratamiento
                End If
                CargarTratamientos(txtNCliente.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a photo for a found client. The dialog's image is encoded as JPEG in memory and
    ''' inserted with parameters for its number and bytes; the other columns are built into the SQL
    ''' text.
    ''' </summary>
    Private Sub btnAñadirFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirFoto.Click
        '-- comprobaciones
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            Dim dlgAñadirFotoCliente As New dlgAñadirFotoCliente

            dlgAñadirFotoCliente.Owner = Me
            dlgAñadirFotoCliente.dpFecha.Value = Now
            If dlgAñadirFotoCliente.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim sConsulta As String
                Dim dts As New DataSet
                Dim NFotografia As String
                Dim cmAddFoto As SqlClient.SqlCommand
                Dim cTextoBinario As Byte()
                Dim pIDFoto As SqlClient.SqlParameter
                Dim pFoto As SqlClient.SqlParameter
                Dim oMemoryStream As IO.MemoryStream

                ' Same numbering rule as history lines: the client's highest NFotografia plus one,
                ' starting at 1.
                ConsultaSQL("SELECT isnull(max(NFotografia),0) + 1 as NFotografia FROM FotografiasClientes WHERE NCliente='" & EscapaSQL(txtNCliente.Text) & "'", dts)
                If dts.Tables(0).Rows.Count > 0 Then
                    NFotografia = ExtraeCampo(dts.Tables(0).Rows(0).Item("NFotografia"), 1, "dd/MM/yy")
                Else
                    NFotografia = "1"
                End If


                Try
                    oMemoryStream = New IO.MemoryStream
                    dlgAñadirFotoCliente.Imagen1.Save(oMemoryStream, System.Drawing.Imaging.ImageFormat.Jpeg)
                    ' VB array bounds are upper bounds, so Length - 1 gives an array exactly
                    ' Length bytes long. The position is reset to 0 before reading because Save
                    ' leaves it at the end.
                    cTextoBinario = New Byte(oMemoryStream.Length - 1) {}
                    oMemoryStream.Position = 0
                    oMemoryStream.Read(cTextoBinario, 0, oMemoryStream.Length)

                    pIDFoto = New SqlClient.SqlParameter("@NFotografia", SqlDbType.Int)
                    pFoto = New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
                    sConsulta = "INSERT INTO FotografiasClientes (NCliente,NFotografia,Descripcion,Fecha,Imagen)" & _
                               " VALUES ('" & EscapaSQL(txtNCliente.Text) & "',@NFotografia,'" & EscapaSQL(dlgAñadirFotoCliente.txtDescripcion.Text) & "','" & dlgAñadirFotoCliente.dpFecha.Value.ToString("dd/MM/yyyy") & "',@Imagen)"
                    pFoto.Value = cTextoBinario
                    pIDFoto.Value = CInt(NFotografia)
                    ' The shared connection is opened here and closed in Finally whether the
                    ' insert succeeds or fails.
                    Comun.Conexion.Open()
                    cmAddFoto = New SqlClient.SqlCommand(sConsulta, Comun.Conexion)
                    cmAddFoto.Parameters.Add(pFoto)
                    cmAddFoto.Parameters.Add(pIDFoto)
                    cmAddFoto.ExecuteNonQuery()
                    With lstFotografias.Items.Add(NFotografia)
                        .SubItems.Add(dlgAñadirFotoCliente.txtDescripcion.Text)
                        .SubItems.Add(dlgAñadirFotoCliente.dpFecha.Value.ToString("dd/MM/yyyy"))
                        ' The Tag keeps the dialog's Image object, so viewing and printing use it
                        ' without reading from the database again.
                        .Tag = dlgAñadirFotoCliente.Imagen1
                    End With
                Catch ex As Exception
                    ' Failures up to and including the insert occur before the list item is added,
                    ' so the list then shows no new photo.
                    MsgBox("Error Guardando fotografias del cliente." & vbCrLf & ex.Message, MsgBoxStyle.Critical)

                Finally
                    Comun.Conexion.Close()
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same confirm-then-loop pattern as btnEliminarHistorial_Click, matching photos by client and
    ''' NFotografia.
    ''' </summary>
    Private Sub btnEliminarFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarFoto.Click
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            If lstFotografias.SelectedItems.Count > 0 AndAlso MsgBox("¿Está seguro de eliminar las fotografías seleccionadas?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                While lstFotografias.SelectedItems.Count > 0
                    EjecutaSQL("DELETE FROM FotografiasClientes WHERE NCliente='" & EscapaSQL(txtNCliente.Text) & "' AND NFotografia='" & EscapaSQL(lstFotografias.SelectedItems(0).Text) & "'", True)
                    lstFotografias.Items.Remove(lstFotografias.SelectedItems(0))
                End While
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the viewer non-modally with the Image stored in the item's Tag, plus the client's name
    ''' and the photo's description and date.
    ''' </summary>
    Private Sub btnVerFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerFoto.Click
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            If lstFotografias.SelectedItems.Count = 1 Then
                Dim dlgVerFotoCliente As New dlgVerFotoCliente

                dlgVerFotoCliente.Imagen1 = lstFotografias.SelectedItems(0).Tag
                dlgVerFotoCliente.NomCliente = lblNombre.Text
                dlgVerFotoCliente.lblDescripcion.Text = lstFotografias.SelectedItems(0).SubItems(1).Text
                dlgVerFotoCliente.lblFecha.Text = lstFotografias.SelectedItems(0).SubItems(2).Text
                dlgVerFotoCliente.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces one photo by deleting its row and inserting a new one with the same NFotografia
    ''' inside a single transaction. Either both statements take effect or, on error, the rollback
    ''' keeps the old row.
    ''' </summary>
    Private Sub btnModificarFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarFoto.Click
        If txtNCliente.Text.Length = 5 And lblNombre.Text <> "" Then
            If lstFotografias.SelectedItems.Count = 1 Then
                Dim dlgAñadirFotoCliente As New dlgAñadirFotoCliente
                dlgAñadirFotoCliente.Owner = Me
                dlgAñadirFotoCliente.txtDescripcion.Text = lstFotografias.SelectedItems(0).SubItems(1).Text
                ' The date column text is assigned to the picker's DateTime value through implicit
                ' conversion.
                dlgAñadirFotoCliente.dpFecha.Value = lstFotografias.SelectedItems(0).SubItems(2).Text
                dlgAñadirFotoCliente.Imagen1 = lstFotografias.SelectedItems(0).Tag
                If dlgAñadirFotoCliente.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim sConsulta As String
                    Dim cmAddFoto As SqlClient.SqlCommand
                    Dim cTextoBinario As Byte()
                    Dim pIDFoto As SqlClient.SqlParameter
                    Dim pFoto As SqlClient.SqlParameter
                    Dim oMemoryStream As IO.MemoryStream
                    Dim tr As SqlClient.SqlTransaction = Nothing

                    Try
                        sConsulta = "DELETE FROM FotografiasClientes WHERE NCliente='" & EscapaSQL(txtNCliente.Text) & "' AND NFotografia='" & EscapaSQL(lstFotografias.SelectedItems(0).Text) & "'"
                        ' The same command object is reused for the insert by swapping CommandText
                        ' and adding parameters, and it stays bound to the transaction.
                        cmAddFoto = New SqlClient.SqlCommand(sConsulta, Comun.Conexion)
                        Comun.Conexion.Open()
                        tr = Comun.Conexion.BeginTransaction()
                        cmAddFoto.Transaction = tr
                        cmAddFoto.ExecuteNonQuery()

                        oMemoryStream = New IO.MemoryStream
                        dlgAñadirFotoCliente.Imagen1.Save(oMemoryStream, System.Drawing.Imaging.ImageFormat.Jpeg)
                        cTextoBinario = New Byte(oMemoryStream.Length - 1) {}
                        oMemoryStream.Position = 0
                        oMemoryStream.Read(cTextoBinario, 0, oMemoryStream.Length)

                        pIDFoto = New SqlClient.SqlParameter("@NFotografia", SqlDbType.Int)
                        pFoto = New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
                        sConsulta = "INSERT INTO FotografiasClientes (NCliente,NFotografia,Descripcion,Fecha,Imagen)" & _
                                   " VALUES ('" & EscapaSQL(txtNCliente.Text) & "',@NFotografia,'" & EscapaSQL(dlgAñadirFotoCliente.txtDescripcion.Text) & "','" & dlgAñadirFotoCliente.dpFecha.Value.ToString("dd/MM/yyyy") & "',@Imagen)"
                        pFoto.Value = cTextoBinario
                        pIDFoto.Value = CInt(lstFotografias.SelectedItems(0).Text)
                        cmAddFoto.Parameters.Add(pFoto)
                        cmAddFoto.Parameters.Add(pIDFoto)
                        cmAddFoto.CommandText = sConsulta
                        cmAddFoto.ExecuteNonQuery()
                        ' The visible row is updated only after the commit, so a failure leaves
                        ' the list showing the old data.
                        tr.Commit()

                        lstFotografias.SelectedItems(0).SubItems(1).Text = dlgAñadirFotoCliente.txtDescripcion.Text
                        lstFotografias.SelectedItems(0).SubItems(2).Text = Format(dlgAñadirFotoCliente.dpFecha.Value, "dd/MM/yyyy")
                        lstFotografias.SelectedItems(0).Tag = dlgAñadirFotoCliente.Imagen1
                    Catch ex As Exception
                        ' Rollback is attempted only when the transaction was started and is still
                        ' attached to a connection.
                        If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
                        MsgBox("Error Guardando fotografias del cliente." & vbCrLf & ex.Message, MsgBoxStyle.Critical)

                    Finally
                        Comun.Conexion.Close()
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form without setting cargarTratamiento, the same as btnSalir.
    ''' </summary>
    Private Sub dlgHistorialCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Besides restarting Timer1, fills txtComentario with the comment of the client's most recent
    ''' history line (by fecha) for the selected treatment description, or with empty text when
    ''' there is none.
    ''' </summary>
    Private Sub cmbTratamiento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTratamiento.SelectedIndexChanged
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
        Dim dts As New DataSet

        ConsultaSQL("Select top 1 comentario from HistorialClientes left outer join tratamientos on HistorialClientes.ntratamiento=tratamientos.cdtratamiento  where tratamientos.descripcion='" & EscapaSQL(cmbTratamiento.Text) & "' and HistorialClientes.ncliente='" & EscapaSQL(txtNCliente.Text) & "' order by fecha desc", dts)

        If dts.Tables(0).Rows.Count > 0 Then
            txtComentario.Text = ExtraeCampo(dts.Tables(0).Rows(0).Item("comentario"), "", "dd/MM/yy")
        Else
            txtComentario.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Prints what the list currently shows. A conditions row describes the client, the date range
    ''' and the treatment filter; each visible row is then copied into ListaHistorial, and the
    ''' report is shown in dlgImprimir.
    ''' </summary>
    Private Sub btnImprimirHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirHistorial.Click
        Dim dlgImprimir As dlgImprimir
        Dim Lista As ListaHistorial
        Dim ds As New Dataset1

        ds.Condiciones.AddCondicionesRow("Cliente: " & txtNCliente.Text & " - " & lblNombre.Text & vbCrLf & IIf(ckFechas.Checked = True, "Entre las Fechas: " & dtInicio.Value.ToString("dd/MM/yyyy") & " - " & dtFinal.Value.ToString("dd/MM/yyyy"), "Cualquier Fecha") & vbCrLf & IIf(cmbTratamiento.SelectedIndex <= 0, "Todos los Tratamientos", "Tratamiento: " & cmbTratamiento.Text))
        For Each fila As ListViewItem In Tabla.Items
            ' Line numbers go through TextoNumerico before CInt, and the date is parsed back from
            ' column 1.
            ds.ListaHistorial.AddListaHistorialRow(CInt(TextoNumerico(fila.Text, "0", -1)), fila.SubItems(2).Text, fila.SubItems(3).Text, CDate(fila.SubItems(1).Text), fila.SubItems(5).Text)
        Next

        dlgImprimir = New dlgImprimir
        dlgImprimir.Owner = Me
        Lista = New ListaHistorial
        Lista.SetDataSource(ds)
        dlgImprimir.Impresora.ReportSource = Lista
        dlgImprimir.Impresora.Refresh()
        dlgImprimir.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the photo report from the current photo list. Each image is scaled to fit within 300
    ''' by 250 pixels, keeping its proportions, then re-encoded as JPEG bytes and added to
    ''' ListaFotos.
    ''' </summary>
    Private Sub btnImprimirFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirFotos.Click
        Dim dlgImprimir As dlgImprimir
        Dim Lista As ListaFotografias
        Dim ds As New Dataset1

        ds.Condiciones.AddCondicionesRow("Cliente: " & txtNCliente.Text & " - " & lblNombre.Text & vbCrLf & IIf(ckFechas.Checked = True, "Entre las Fechas: " & dtInicio.Value.ToString("dd/MM/yyyy") & " - " & dtFinal.Value.ToString("dd/MM/yyyy"), "Cualquier Fecha"))
        For Each fila As ListViewItem In lstFotografias.Items
            ' Any failure for an item, including one whose Tag holds no image, is swallowed by the
            ' empty Catch, and that photo is left out of the report.
            Try
                Dim aImage As Bitmap
                Dim emailImage As Image
                Dim b As Byte()
                Dim oMemoryStream As IO.MemoryStream
                oMemoryStream = New IO.MemoryStream
                emailImage = CType(fila.Tag, Image)
                Dim myCallBack As Image.GetThumbnailImageAbort = Nothing
                If emailImage.Width > 300 Or emailImage.Height > 250 Then
                    ' The side that overflows more decides the scale. For example, 600x400:
                    ' 600/300=2 exceeds 400/250=1.6, so the thumbnail is 300 wide and
                    ' 300/600*400=200 high. For 400x500, 1.33 is less than 2, so it is 250 high
                    ' and 250/500*400=200 wide.
                    If emailImage.Width / 300 > emailImage.Height / 250 Then
                        aImage = CType(emailImage.GetThumbnailImage(300, 300 / emailImage.Width * emailImage.Height, myCallBack, IntPtr.Zero), Bitmap)
                    Else
                        aImage = CType(emailImage.GetThumbnailImage(250 / emailImage.Height * emailImage.Width, 250, myCallBack, IntPtr.Zero), Bitmap)
                    End If
                Else
                    ' Images that already fit the box are used as they are, without resizing.
                    aImage = CType(emailImage, Bitmap)
                End If
                aImage.Save(oMemoryStream, System.Drawing.Imaging.ImageFormat.Jpeg)
                b = New Byte(oMemoryStream.Length - 1) {}
                oMemoryStream.Position = 0
                oMemoryStream.Read(b, 0, oMemoryStream.Length)

                ds.ListaFotos.AddListaFotosRow(CInt(TextoNumerico(fila.Text, "0", -1)), fila.SubItems(1).Text, CDate(fila.SubItems(2).Text), b)
            Catch ex As Exception
            End Try
        Next

        dlgImprimir = New dlgImprimir
        dlgImprimir.Owner = Me
        Lista = New ListaFotografias
        Lista.SetDataSource(ds)
        dlgImprimir.Impresora.ReportSource = Lista
        dlgImprimir.Impresora.Refresh()
        dlgImprimir.ShowDialog()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Confirms a treatment for the client. It requires a number and a selected index other than 0,
    ''' looks up the treatment's code by description, stores that code and txtComentario on the
    ''' client row, fills the public result fields and closes. If either check fails, it shows a
    ''' message and leaves the form open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If txtNCliente.Text <> "" And cmbTratamiento.SelectedIndex <> 0 Then
            Dim dts As New DataSet

            cargarTratamiento = True
            codCliente = txtNCliente.Text
            NCliente = txtNCliente.Text
            Comentario = txtComentario.Text
            '--- saco el codigo del tratamiento
            ConsultaSQL("Select * from tratamientos where descripcion = '" & EscapaSQL(cmbTratamiento.Text) & "'", dts)
            If dts.Tables(0).Rows.Count > 0 Then
                ' The first treatment row with that exact description supplies the code.
                codTratamiento = dts.Tables(0).Rows(0).Item("cdTratamiento")
                EjecutaSQL("Update clientes set ComentarioTratamiento='" & EscapaSQL(txtComentario.Text) & "',cdTratamiento='" & EscapaSQL(codTratamiento) & "' where ncliente='" & EscapaSQL(codCliente) & "' ", True)
            Else
                MsgBox("El tratamiento no se ha encontrado", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            MsgBox("Debe seleccionar un cliente y un tratamiento válidos", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Close()
    End Sub

End Class
