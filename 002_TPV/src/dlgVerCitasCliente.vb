' Shows one customer's appointments from CitasAgenda and lets the user add, modify, delete, mark
' as visited, open the customer record or print an appointment ticket. A customer number in
' txtNCliente that reaches five characters is looked up in Clientes; a match fills lblNombre and
' restarts Timer1. The timer's tick calls GeneraTabla, which rebuilds the list only while
' lblNombre is not empty. The filter checkboxes restart the same timer, and every action that
' changes data calls GeneraTabla again, sometimes with an appointment ID to reselect. The
' selection count in Tabla decides which action buttons are enabled.
Option Explicit On
Option Strict Off

Public Class dlgVerCitasCliente
    ''' <summary>
    ''' Set by the caller before the form is shown; on Load a non-empty value is copied into
    ''' txtNCliente, which starts the lookup through TextChanged.
    ''' </summary>
    Public NCliente As String

    Private Sub dlgVerCitasCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If NCliente <> "" Then txtNCliente.Text = NCliente
    End Sub


    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        Dim DSC As New DataSet
        Dim DR As DataRow

        FormatoTextBox(sender, 1)

        ' The lookup runs only at exactly five characters, the width that KeyUp and LostFocus pad
        ' numbers to: typing 42 and pressing Enter gives 00042, which triggers it. Any other
        ' length clears the name and the list, and the empty lblNombre then stops GeneraTabla from
        ' filling anything.
        If Len(txtNCliente.Text) = 5 Then
            ' Single quotes in the typed text are doubled so they stay inside the SQL string
            ' literal.
            ConsultaSQL("Select Nombre FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", DSC)
            If DSC.Tables(0).Rows.Count > 0 Then
                ' If several customers share the number, the label ends up with the last row's
                ' name.
                For Each DR In DSC.Tables(0).Rows
                    lblNombre.Text = ExtraeCampo(DR(0))
                    ' Stopping and starting the timer restarts its countdown, so the list is
                    ' rebuilt on the tick after the last change instead of inside this handler.
                    Timer1.Stop()
                    Timer1.Enabled = False
                    Timer1.Enabled = True
                    Timer1.Start()
                Next
            Else
                lblNombre.Text = ""
                Tabla.Items.Clear()
            End If
        Else
            lblNombre.Text = ""
            Tabla.Items.Clear()
        End If
    End Sub

    Private Sub txtNCliente_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyUp
        If e.KeyCode = Keys.Right Then SetFocus2(btnBuscar)
        If e.KeyCode = Keys.Enter Then
            If IsNumeric(txtNCliente.Text) Then
                ' Numeric text is converted and padded to five digits, so 7 becomes 00007 and
                ' reaches the length that triggers the lookup.
                txtNCliente.Text = Format(CType(txtNCliente.Text, Integer), "00000")
            End If
        End If
    End Sub


    Private Sub txtNCliente_LostFocus(sender As Object, e As System.EventArgs) Handles txtNCliente.LostFocus
        ' Applies the same five-digit padding when focus leaves the box, for numbers typed without
        ' pressing Enter.
        If IsNumeric(txtNCliente.Text) Then
            txtNCliente.Text = Format(CType(txtNCliente.Text, Integer), "00000")
        End If
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim dlg As New dlgBuscarCliente

        dlg.Owner = Me
        dlg.ShowDialog()
        ' An empty NCliente from the search dialog means nothing was chosen; otherwise setting the
        ' text runs the TextChanged lookup.
        If dlg.NCliente <> "" Then
            txtNCliente.Text = dlg.NCliente
            SetFocus2(txtNCliente)
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer acts as one-shot: it is stopped on its first tick so GeneraTabla runs once per
        ' restart.
        Timer1.Stop()
        Timer1.Enabled = False

        GeneraTabla()
    End Sub
    Private Sub btnAñadir_Click(sender As Object, e As EventArgs) Handles btnAñadir.Click
        Dim dlg As New dlgAñadirCita

        dlg.Owner = Me
        ' The new appointment uses the customer number shown in txtNCliente.
        dlg.NCliente = txtNCliente.Text
        ' A new appointment's date, time and end all start at the current moment.
        dlg.dtFecha.Value = Now
        dlg.dtHora.Value = Now
        dlg.dtFin.Value = Now

        If dlg.ShowDialog = DialogResult.OK Then
            ' The new appointment's ID is passed so its row is selected and scrolled into view
            ' after the reload.
            GeneraTabla(dlg.IDCita)
            Tabla.Focus()
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim SubItem As ListViewItem
        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("¿Está seguro de eliminar las citas seleccionadas?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Conexion is opened once for all the deletes and closed before the list is
                ' reloaded; each row's ID comes from the Tag set in GeneraTabla.
                Conexion.Open()
                For Each SubItem In Tabla.SelectedItems
                    EjecutaSQL("DELETE FROM CitasAgenda WHERE ID='" & SubItem.Tag & "'")
                Next
                Conexion.Close()
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Dim dlg As dlgAñadirCita
        ' Acts only on a single selection; a double-click on the list also arrives here through
        ' PerformClick.
        If Tabla.SelectedItems.Count = 1 Then
            dlg = New dlgAñadirCita
            dlg.Owner = Me
            ' Values are read from the row's subitems by the column headers' indexes, in the order
            ' GeneraTabla adds them: date, customer number, name, concept, end, user.
            dlg.NCliente = Tabla.SelectedItems(0).SubItems(cNCliente.Index).Text
            dlg.dtFecha.Value = CType(Tabla.SelectedItems(cFecha.Index).Text, Date)
            dlg.dtHora.Value = CType(Tabla.SelectedItems(cFecha.Index).Text, Date)
            dlg.IDCita = Tabla.SelectedItems(0).Tag
            dlg.txtConcepto.Text = Tabla.SelectedItems(0).SubItems(cConcepto.Index).Text
            dlg.NUsuario = Tabla.SelectedItems(0).SubItems(cVendedor.Index).Text
            dlg.dtFin.Value = (Tabla.SelectedItems(0).SubItems(cFin.Index).Text)
            dlg.Modificar = True
            If dlg.ShowDialog = DialogResult.OK Then
                ' The edited row's Tag is passed so the same appointment is selected again after
                ' the reload.
                GeneraTabla(Tabla.SelectedItems(0).Tag)
            End If
            Tabla.Focus()
        End If
    End Sub

    Private Sub btnVisitado_Click(sender As Object, e As EventArgs) Handles btnVisitado.Click
        Dim SubItem As ListViewItem

        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("¿Quiere marcar las citas seleccionadas como visitadas?" & vbNewLine & _
                      "Las citas seleccionadas que estén como visitadas pasarán a no visitadas", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Conexion.Open()
                For Each SubItem In Tabla.SelectedItems
                    ' The background colour stands for the current state: LightGreen, which
                    ' GeneraTabla gives to visited rows, writes 0, and any other colour writes 1.
                    ' A row shown in a user's colour therefore counts as not visited and becomes
                    ' visited.
                    EjecutaSQL("UPDATE CitasAgenda SET Visitado='" & IIf(SubItem.BackColor.Name = Color.LightGreen.Name, "0", "1") & "' WHERE ID='" & SubItem.Tag & "'")
                    SubItem.BackColor = IIf(SubItem.BackColor.Name = Color.LightGreen.Name, Color.White, Color.LightGreen)
                    GeneraTabla()
                Next
                Conexion.Close()
            End If
        End If
    End Sub

    Private Sub btnVerCliente_Click(sender As Object, e As EventArgs) Handles btnVerCliente.Click
        If Tabla.SelectedItems.Count = 1 Then
            Dim frm As New frmClientes

            frm.Owner = Me
            ' Subitem 1 is the customer number column in GeneraTabla's order.
            frm.NClienteIni = Tabla.SelectedItems(0).SubItems(1).Text

            frm.ShowDialog()
        End If
        Tabla.Focus()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tabla.SelectedIndexChanged
        ' One selected row enables every action; several leave only delete and visited, which loop
        ' over the selection; none disables all of them.
        If Tabla.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnVisitado.Enabled = True
            btnVerCliente.Enabled = True
            btnImprimir.Enabled = True
        ElseIf Tabla.SelectedItems.Count > 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = False
            btnVisitado.Enabled = True
            btnVerCliente.Enabled = False
            btnImprimir.Enabled = False
        Else
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
            btnVisitado.Enabled = False
            btnVerCliente.Enabled = False
            btnImprimir.Enabled = False
        End If
    End Sub

    Private Sub Tabla_DoubleClick(sender As Object, e As EventArgs) Handles Tabla.DoubleClick
        btnModificar.PerformClick()
    End Sub
    ''' <summary>
    ''' Rebuilds the list for the customer in txtNCliente using the date and visited filters; a
    ''' non-zero ID selects the row whose Tag matches it.
    ''' </summary>
    Private Sub GeneraTabla(Optional ID As Integer = 0)
        Dim DS As New DataSet
        Dim DR As DataRow

        If lblNombre.Text <> "" Then
            Dim Filtro, Fechas, Vis As String
            Dim FechasVis As Boolean

            FechasVis = ckFechas.Checked
            ' The upper bound is one day past dtFinal so appointments with a time on the final day
            ' still fall inside BETWEEN: a final date on the 5th sends the 6th.
            Fechas = IIf(FechasVis, " AND (CitasAgenda.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') ", " ")
            Filtro = " CitasAgenda.NCliente='" & Replace(txtNCliente.Text, "'", "''") & "' "
            ' Unless ckVisitadas is checked, only appointments whose Visitado is null or 0 are
            ' listed.
            Vis = IIf(ckVisitadas.Checked, "", " AND ISNULL(CitasAgenda.Visitado,0)=0 ")
            ' BeginUpdate and EndUpdate keep the list from repainting while it is cleared and
            ' refilled.
            Tabla.BeginUpdate()
            Tabla.Items.Clear()
            ' The left joins keep appointments whose customer or user has no matching row;
            ' Usuarios.Color supplies the row colour and rows are ordered by date, then customer
            ' name.
            ConsultaSQL("SELECT Usuarios.Color,CitasAgenda.FechaFin,CitasAgenda.NUsuario,CitasAgenda.ID,CitasAgenda.Fecha,CitasAgenda.NCliente as NCliente,Clientes.Nombre  " & _
                        "as NomCliente,CitasAgenda.Concepto,CitasAgenda.Visitado " & _
                                 "FROM CitasAgenda LEFT OUTER JOIN Clientes ON CitasAgenda.NCliente=Clientes.NCliente " & _
                                 " left outer join usuarios on usuarios.codigo=citasagenda.nusuario " & _
                                 "WHERE " & Filtro & Vis & Fechas & " ORDER BY CitasAgenda.Fecha,Clientes.Nombre", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR In DS.Tables(0).Rows
                    With Tabla.Items.Add(ExtraeCampo(DR("Fecha"), , "dd/MM/yy HH:mm"))
                        .SubItems.Add(ExtraeCampo(DR("NCliente"), , "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR("NomCliente"), , "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(DR("Concepto"), , "dd/MM/yy"))
                        ' The formatted start date goes in ExtraeCampo's second argument, the
                        ' place where other calls pass 0 or False, so an appointment without
                        ' FechaFin can show its start instead.
                        .SubItems.Add(ExtraeCampo((DR("FechaFin")), ExtraeCampo((DR("Fecha")), , "dd/MM/yy HH:mm"), "dd/MM/yy HH:mm"))
                        .SubItems.Add(ExtraeCampo(DR("NUsuario"), , "dd/MM/yy"))
                        ' The Tag holds the appointment ID used by delete, visited, modify and
                        ' reselection.
                        .Tag = ExtraeCampo(DR("ID"), 0, "dd/MM/yy")
                        ' Visited rows are LightGreen; other rows are white unless their user has
                        ' a non-zero Color, which is turned into a colour with FromArgb.
                        If ExtraeCampo(DR("Visitado"), False, "dd/MM/yy") Then
                            .BackColor = Color.LightGreen
                        Else
                            .BackColor = Color.White
                            If ExtraeCampo(DR("Color"), 0, "dd/MM/yy") <> 0 Then
                                .BackColor = Color.FromArgb(CInt(DR("Color")))
                            End If
                        End If
                        If ID <> 0 AndAlso .Tag = ID Then
                            .Selected = True
                            .EnsureVisible()
                        End If
                    End With
                Next
            End If
            Tabla.EndUpdate()
        End If
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        'Imprimimos ticket de cita

        If Tabla.SelectedItems.Count = 1 Then
            Dim Txt As String

            ' The ticket body takes the header lines from Ticket, the customer name from subitem
            ' 2, date and time parsed from the row's main text, and the concept from subitem 3.
            Txt = " " & vbNewLine & _
                           " " & vbNewLine & _
                           Ticket.CabLin1 & vbNewLine & _
                           Ticket.CabLin2 & vbNewLine & _
                           Ticket.CabLin3 & vbNewLine & _
                           Ticket.CabLin4 & vbNewLine & _
                           Ticket.CabLin5 & vbNewLine & _
                           Ticket.CabLin6 & vbNewLine & _
                           Ticket.CabLin7 & vbNewLine & _
                           " " & vbNewLine & _
                           "TICKET DE CITA" & vbNewLine & _
                           "----------------------------------------" & vbNewLine & _
                           " " & vbNewLine & _
                           "CLIENTE: " & vbNewLine & _
                           Tabla.SelectedItems(0).SubItems(2).Text & vbNewLine & _
                           " " & vbNewLine & _
                           "FECHA:     " & Format(CType(Tabla.SelectedItems(0).Text, Date), "dd/MM/yy") & vbNewLine & _
                           "HORA:      " & Format(CType(Tabla.SelectedItems(0).Text, Date), "HH:mm") & vbNewLine & _
                           " " & vbNewLine & _
                           "MOTIVO DE LA CITA: " & vbNewLine & _
                           Tabla.SelectedItems(0).SubItems(3).Text & vbNewLine & _
                           " " & vbNewLine & _
                           "----------------------------------------" & vbNewLine

            ' Blank lines are appended after the ticket body.
            Txt += " " & vbNewLine & _
                   " " & vbNewLine & _
                   " " & vbNewLine & _
                   " " & vbNewLine & _
                   " " & vbNewLine & _
                   " " & vbNewLine & _
                   " " & vbNewLine

            ' Accents are removed once the full text is built and before any control characters
            ' are appended.
            Txt = QuitarAcentos(Txt)

            If Ticket.Cortador = True Then
                ' When Ticket.Cortador is set, four characters are appended, each taken from the
                ' trimmed integer code in Ticket.Corta1 to Corta4.
                Txt += Chr(CInt(Trim(Ticket.Corta1))) & Chr(CInt(Trim(Ticket.Corta2))) & Chr(CInt(Trim(Ticket.Corta3))) & Chr(CInt(Trim(Ticket.Corta4)))
            End If

            Err.Number = 0
            ' From here to On Error GoTo 0, errors while choosing, saving or printing are skipped
            ' silently.
            On Error Resume Next

            ' With no ticket printer stored, the user picks one; its name is saved as the Tickets
            ' value under the current user's registry key and in ImpresorasDef.Tickets, so later
            ' tickets go straight to it. Cancelling the dialog prints nothing.
            If IsNothing(ImpresorasDef.Tickets) Then
                Impresoras.PrinterSettings = New Drawing.Printing.PrinterSettings
                MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
                If Impresoras.ShowDialog(Me) = DialogResult.OK Then
                    Dim regKey As Microsoft.Win32.RegistryKey
                    'Grabamos en el registro la impresora de tickets por defecto
                    regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                    ("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                    If regKey Is Nothing Then
                        regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey _
                        ("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                    End If
                    If regKey IsNot Nothing Then
                        regKey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                        regKey.Close()
                        ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                    End If
                    ' The text is sent to the printer as raw data through RawPrinterHelper.
                    RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Txt)
                End If
            Else
                RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Txt)
            End If
            On Error GoTo 0
        End If
    End Sub

    Private Sub ckFechas_CheckedChanged(sender As Object, e As EventArgs) Handles ckFechas.CheckedChanged
        If ckFechas.Checked = True Then
            PanelFechas.Visible = True
        Else
            PanelFechas.Visible = False
        End If

        ' Changing the date filter restarts the timer so the list reloads with the new range.
        Timer1.Stop()
        Timer1.Enabled = False

        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub dlgVerCitasCliente_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ckVisitadas_CheckedChanged(sender As Object, e As EventArgs) Handles ckVisitadas.CheckedChanged
        ' Changing the visited filter restarts the timer so the list reloads.
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Start()
    End Sub
End Class
