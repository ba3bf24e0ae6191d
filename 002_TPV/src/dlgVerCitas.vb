''' <summary>
''' Shows one day's appointments from CitasAgenda in a ListView split into fixed time slots, and
''' lets the user add, edit, delete, toggle visited, move, print a ticket for, or browse to a
''' neighbouring day. GeneraTabla rebuilds the list, and each action that changes data, the day or
''' the view ends by calling it, often with an appointment ID to reselect. LeerRegistro must run
''' before it, because it sets VistaActual, which fixes the slot length. Each row's Tag holds the
''' appointment ID, or 0 for blank filler rows. CambiarCita carries a pending move: the first press
''' stores an ID and closes the form, and a form that loads with it non-zero offers to paste that
''' appointment onto its day.
''' </summary>
Public Class dlgVerCitas
    ''' <summary>
    ''' Client number handed to the add dialog as its default client.
    ''' </summary>
    Public NCliente As String = ""
    ''' <summary>
    ''' Day being shown; only its date part is used for the query and the slot starts, and the
    ''' previous and next buttons move it one day at a time.
    ''' </summary>
    Public DiaCitas As DateTime
    ''' <summary>
    ''' 0 means no move is pending; otherwise it is the ID of the appointment to move, set before
    ''' Close so it stays on this instance.
    ''' </summary>
    Public CambiarCita As Integer = 0

    ''' <summary>
    ''' Must match one of the four labels in GeneraTabla's Select Case; any other text leaves the
    ''' 15-minute defaults in place.
    ''' </summary>
    Dim VistaActual As String = "CUARTOS DE HORA"

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim frmA As New dlgAñadirCita
        frmA.Owner = Me
        frmA.NCliente = NCliente
        frmA.dtFecha.Value = DiaCitas
        ' With exactly one row selected, start and end are both preset to that row's slot start,
        ' which is the HH:mm text GeneraTabla puts in cHora2. For a 09:30 slot this yields the
        ' shown day at 09:30, provided the current culture reads dd/MM/yyyy. Otherwise both fields
        ' default to now.
        If Tabla.SelectedItems.Count = 1 Then
            frmA.dtHora.Value = CDate(DiaCitas.ToString("dd/MM/yyyy") & " " & Tabla.SelectedItems(0).SubItems(cHora2.Index).Text)
            frmA.dtFin.Value = CDate(DiaCitas.ToString("dd/MM/yyyy") & " " & Tabla.SelectedItems(0).SubItems(cHora2.Index).Text)

        Else
            frmA.dtHora.Value = Now
            frmA.dtFin.Value = Now
        End If

        If frmA.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Rebuilding with the new ID selects and scrolls to the appointment just created.
            GeneraTabla(frmA.IDCita)
            Tabla.Focus()
        End If
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Dim Item As ListViewItem
        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("¿Está seguro de eliminar las citas seleccionadas?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' One open and close wraps the whole batch; each selected row's Tag supplies the
                ' ID.
                Conexion.Open()
                For Each Item In Tabla.SelectedItems
                    EjecutaSQL("DELETE FROM CitasAgenda WHERE ID='" & Item.Tag & "'", False)
                Next
                Conexion.Close()
                ' Called with no ID, so nothing is reselected and the list scrolls towards the
                ' current time.
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ' Tag 0 marks a blank filler row, so editing is allowed only on a real appointment.
        If Tabla.SelectedItems.Count = 1 AndAlso Tabla.SelectedItems(0).Tag <> 0 Then
            Dim frmA As New dlgAñadirCita
            frmA.Owner = Me
            frmA.NCliente = Tabla.SelectedItems(0).SubItems(cNCliente.Index).Text
            frmA.dtFecha.Value = DiaCitas
            frmA.dtHora.Value = CDate(Format(DiaCitas, "dd/MM/yy") & " " & Tabla.SelectedItems(0).SubItems(cFecha.Index).Text)
            frmA.IDCita = Tabla.SelectedItems(0).Tag
            frmA.txtConcepto.Text = Tabla.SelectedItems(0).SubItems(cConcepto.Index).Text
            ' GeneraTabla fills cFin with full "dd/MM/yy HH:mm" text, using the start when
            ' FechaFin is null, so it always parses to a full date and time.
            frmA.dtFin.Value = CDate(Tabla.SelectedItems(0).SubItems(cFin.Index).Text)
            frmA.NUsuario = Tabla.SelectedItems(0).SubItems(cVendedor.Index).Text
            frmA.Modificar = True
            If frmA.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The selection is unchanged at this point, so Tag still gives the edited
                ' appointment's ID to reselect.
                GeneraTabla(Tabla.SelectedItems(0).Tag)
            End If
            Tabla.Focus()
        End If
    End Sub

    Private Sub btnVisitado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisitado.Click
        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("¿Quiere marcar las citas seleccionadas como visitadas?" & vbCrLf & _
                "Las citas seleccionadas que estén como visitadas pasarán a no visitadas", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Conexion.Open()
                Dim Item As ListViewItem
                For Each Item In Tabla.SelectedItems
                    ' Each row toggles on its own colour. A LightGreen row, which is how
                    ' GeneraTabla marks a visited one, is set to 0 and white. Any other row,
                    ' including one tinted with its user's colour, is set to 1 and green.
                    EjecutaSQL("UPDATE CitasAgenda SET Visitado='" & IIf(Item.BackColor.Name = Color.LightGreen.Name, "0", "1") & "' WHERE ID='" & Item.Tag & "'", False)
                    Item.BackColor = IIf(Item.BackColor.Name = Color.LightGreen.Name, Color.White, Color.LightGreen)
                Next
                Conexion.Close()
            End If
        End If
    End Sub

    Private Sub btnCambiarCita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarCita.Click
        ' A move takes two presses: here the ID is stored and the form closes, and a later
        ' instance loaded with CambiarCita set performs the paste below.
        If CambiarCita = 0 Then
            If Tabla.SelectedItems.Count = 1 Then
                CambiarCita = Tabla.SelectedItems(0).Tag
                Me.Close()
            End If

        Else
            If MsgBox("¿Esta seguro de mover la cita seleccionada anteriormente a este dia?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim Ds As New DataSet
                ConsultaSQL("SELECT Fecha,FechaFin FROM CitasAgenda WHERE ID='" & CambiarCita & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    Dim F As DateTime = Ds.Tables(0).Rows(0)("Fecha")
                    ' Only the date changes: an appointment at 10:45 becomes the shown day at
                    ' 10:45.
                    EjecutaSQL("UPDATE CitasAgenda SET Fecha='" & Format(DiaCitas, "dd/MM/yy") & " " & Format(F, "HH:mm") & "' WHERE ID='" & CambiarCita & "'", True)
                    ' The end moves by as many days as the start, keeping its time.
                    If Not IsDBNull(Ds.Tables(0).Rows(0)("FechaFin")) Then
                        Dim Cmd As SqlClient.SqlCommand = Conexion.CreateCommand
                        Cmd.CommandText = "UPDATE CitasAgenda SET FechaFin=@FechaFin WHERE ID=@ID"
                        ' The end keeps its offset from the start's midnight. For example, a start
                        ' on day D with an end on D+1 at 02:00 gives an offset of one day and two
                        ' hours, so the new end is the shown day plus one day at 02:00.
                        Cmd.Parameters.AddWithValue("@FechaFin", DiaCitas.Date.Add(CDate(Ds.Tables(0).Rows(0)("FechaFin")) - F.Date))
                        Cmd.Parameters.AddWithValue("@ID", CambiarCita)
                        Conexion.Open()
                        Cmd.ExecuteNonQuery()
                        Conexion.Close()
                    End If
                    GeneraTabla(CambiarCita)
                End If
                ' Paste mode is cleared even when the stored ID no longer exists.
                CambiarCita = 0
                btnCambiarCita.Text = "Mover &Cita"
                btnCambiarCita.BackColor = Color.White
                Tabla.Focus()
            End If
        End If
    End Sub

    Private Sub btnVerCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerCliente.Click
        If Tabla.SelectedItems.Count = 1 Then
            ' Opens the client window positioned on the selected row's client number.
            Dim Frm As New frmClientes
            Frm.Owner = Me
            Frm.NClienteIni = Tabla.SelectedItems(0).SubItems(cNCliente.Index).Text
            Frm.ShowDialog()
        End If
        Tabla.Focus()
    End Sub

    ''' <summary>
    ''' ID selects and scrolls to that appointment. When ID is 0, the list scrolls instead to the
    ''' slot holding the current time.
    ''' </summary>
    Private Sub GeneraTabla(Optional ByVal ID As Integer = 0)
        Dim Ds As New DataSet
        Dim Fila As DataRow
        Dim Dv As New DataView
        ' DiaFin times Minutos always covers 1440 minutes; for example, 48 slots of 30 minutes.
        Dim DiaFin As Integer = 96
        Dim Minutos As Integer = 15
        Tabla.BeginUpdate()
        Tabla.Items.Clear()
        Select Case VistaActual
            Case "CUARTOS DE HORA"
                DiaFin = 96
                Minutos = 15
            Case "MEDIAS HORAS"
                DiaFin = 48
                Minutos = 30
            Case "HORAS"
                DiaFin = 24
                Minutos = 60
            Case "2 HORAS"
                DiaFin = 12
                Minutos = 120
        End Select
        ' Loads the day's rows together with the client name and the user's colour. The per-slot
        ' filter below keeps only rows from the day's midnight up to, but not including, the next
        ' day's midnight.
        ConsultaSQL("SELECT CitasAgenda.FechaFin,CitasAgenda.Nusuario,Usuarios.Color,CitasAgenda.ID,CitasAgenda.Fecha,CitasAgenda.NCliente as NCliente,Clientes.Nombre as NomCliente,CitasAgenda.Concepto,CitasAgenda.Visitado FROM CitasAgenda  LEFT OUTER JOIN Clientes ON CitasAgenda.NCliente=Clientes.NCliente left outer join usuarios on usuarios.codigo=citasagenda.nusuario WHERE Fecha BETWEEN '" &
                    Format(DiaCitas, "dd/MM/yy") & "' AND '" & Format(DiaCitas.AddDays(1), "dd/MM/yy") & "'  ORDER BY CitasAgenda.Fecha,Clientes.Nombre", Ds)
        Dim Num As Integer
        Dim I As Integer
        Dim FechaI As DateTime
        Dv = New DataView(Ds.Tables(0))
        Num = 1
        FechaI = DiaCitas.Date
        For I = 0 To DiaFin - 1
            Dim Contador As Integer = 0
            ' Each slot takes rows with FechaI <= Fecha < FechaI + Minutos; a 15-minute slot at
            ' 09:00 takes 09:00:00 up to 09:14:59.
            Dv.RowFilter = "Fecha >= '" & FechaI.ToString("dd/MM/yyyy HH:mm:ss") & "' AND Fecha < '" & FechaI.AddMinutes(Minutos).ToString("dd/MM/yyyy HH:mm:ss") & "'"
            Dv.Sort = "Fecha,ID"
            Dim Dt As DataTable = Dv.ToTable
            If Dt.Rows.Count > 0 Then
                For Each Fila In Dt.Rows
                    ' Only a slot's first row carries the slot time label, while Num numbers every
                    ' row across the whole day.
                    Dim I1 As ListViewItem = Tabla.Items.Add(CStr(IIf(Contador = 0, FechaI.ToString("HH:mm"), "")))
                    I1.SubItems.Add(Num)
                    I1.SubItems.Add(CStr(ExtraeCampo(Fila("Fecha"), "", "HH:mm")))
                    I1.SubItems.Add(ExtraeCampo(Fila("NCliente"), "", "dd/MM/yy"))
                    I1.SubItems.Add(ExtraeCampo(Fila("NomCliente"), "", "dd/MM/yy"))
                    I1.SubItems.Add(ExtraeCampo(Fila("Concepto"), "", "dd/MM/yy"))
                    I1.SubItems.Add(FechaI.ToString("HH:mm"))
                    ' When FechaFin is null, the start formatted as "dd/MM/yy HH:mm" is used as
                    ' the end.
                    I1.SubItems.Add(CStr(ExtraeCampo(Fila("FechaFin"), CStr(ExtraeCampo(Fila("Fecha"), "", "dd/MM/yy HH:mm")), "dd/MM/yy HH:mm")))
                    I1.SubItems.Add(ExtraeCampo(Fila("NUsuario"), "", "dd/MM/yy"))
                    I1.Tag = ExtraeCampo(Fila("ID"), 0, "dd/MM/yy")

                    ' Visited green takes priority; otherwise a non-zero Usuarios.Color is applied
                    ' as an ARGB value over white.
                    If ExtraeCampo(Fila("Visitado"), False, "dd/MM/yy") Then
                        I1.BackColor = Color.LightGreen
                    Else
                        I1.BackColor = Color.White
                        If ExtraeCampo(Fila("Color"), 0, "dd/MM/yy") <> 0 Then
                            I1.BackColor = Color.FromArgb(Fila("Color"))
                        End If
                    End If
                    Num = Num + 1
                    ' Selects the requested appointment and keeps it in view.
                    If ID <> 0 AndAlso I1.Tag = ID Then
                        I1.Selected = True
                        I1.EnsureVisible()
                    End If
                    I1 = Nothing
                    Contador = Contador + 1
                Next
            End If
            ' Each slot is padded to at least three rows, so a slot with one appointment gets two
            ' blank rows and one with four gets none. A quarter-hour view therefore has at least
            ' 288 rows. Filler rows have Tag 0 and no end or user columns.
            Do While Contador < 3
                Dim I1 As ListViewItem = Tabla.Items.Add(IIf(Contador = 0, FechaI.ToString("HH:mm"), ""))
                I1.SubItems.Add(Num)
                I1.SubItems.Add("")
                I1.SubItems.Add("")
                I1.SubItems.Add("")
                I1.SubItems.Add("")
                I1.SubItems.Add(FechaI.ToString("HH:mm"))
                I1.Tag = 0
                I1.BackColor = Color.White
                Num = Num + 1
                I1 = Nothing
                Contador = Contador + 1
            Loop


            FechaI = FechaI.AddMinutes(Minutos)
        Next
        ' Auto-scroll runs only when no ID was requested and the list is long. It stops at the
        ' first row whose slot end is at or after the current time of day, for example the 14:15
        ' slot at 14:20. Both sides use the shown day's date, so only time of day counts. Jumping
        ' 20 rows ahead and then calling EnsureVisible on the row scrolls back just enough to show
        ' it, with later rows in view.
        If ID <= 0 AndAlso Tabla.Items.Count > 30 Then
            For Each I1 As ListViewItem In Tabla.Items
                If DateTime.Compare(CDate(DiaCitas.ToString("dd/MM/yyyy") & " " & I1.SubItems(cHora2.Index).Text).AddMinutes(Minutos), CDate(DiaCitas.ToString("dd/MM/yyyy") & " " & Now.ToString("HH:mm"))) >= 0 Then
                    If I1.Index < Tabla.Items.Count - 20 Then
                        Tabla.TopItem = Tabla.Items(I1.Index + 20)
                        I1.EnsureVisible()
                    Else
                        Tabla.TopItem = Tabla.Items(Tabla.Items.Count - 1)
                        I1.EnsureVisible()
                    End If
                    Exit For
                End If
            Next
        End If
        Tabla.EndUpdate()
    End Sub

    ''' <summary>
    ''' One selection enables every action, and several allow only delete and visited. While a move
    ''' is pending, the move button stays enabled so the paste remains possible.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnVisitado.Enabled = True
            btnCambiarCita.Enabled = True
            btnVerCliente.Enabled = True
            btnImprimir.Enabled = True
        ElseIf Tabla.SelectedItems.Count > 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = False
            btnVisitado.Enabled = True
            If CambiarCita = 0 Then
                btnCambiarCita.Enabled = False
            End If
            btnVerCliente.Enabled = False
            btnImprimir.Enabled = False
        Else
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
            btnVisitado.Enabled = False
            If CambiarCita = 0 Then
                btnCambiarCita.Enabled = False
            End If
            btnVerCliente.Enabled = False
            btnImprimir.Enabled = False
        End If

    End Sub

    Private Sub dlgVerCitas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LeerRegistro must run before GeneraTabla so the list is built with the saved slot
        ' length.
        lblDia.Text = DiaCitas.Date.ToString("D")
        LeerRegistro()
        GeneraTabla()
        ' A pending move switches the button into paste mode.
        If CambiarCita <> 0 Then
            btnCambiarCita.BackColor = Color.LightCoral
            btnCambiarCita.Text = "Pegar &Cita"
            btnCambiarCita.Enabled = True
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            ' A real row opens for editing; a blank row starts a new appointment at its slot time.
            If Tabla.SelectedItems(0).Tag <> 0 Then
                btnModificar.PerformClick()
            Else
                btnAñadir.PerformClick()
            End If
        End If

    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub

    Private Sub dlgVerCitas_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select

    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Dim bRES As String
        If Tabla.SelectedItems.Count <> 1 Then Exit Sub
        ' Builds a plain-text ticket: blank lines, seven header lines from Ticket, a title, then
        ' client, date, time and reason, all taken from the selected row.
        bRES = " " & vbCrLf & " " & vbCrLf & Ticket.CabLin1 _
        & vbCrLf & Ticket.CabLin2 _
        & vbCrLf & Ticket.CabLin3 _
        & vbCrLf & Ticket.CabLin4 _
        & vbCrLf & Ticket.CabLin5 _
        & vbCrLf & Ticket.CabLin6 _
        & vbCrLf & Ticket.CabLin7 & vbCrLf & " " & vbCrLf & "TICKET DE CITA" & vbCrLf & "----------------------------------------" & vbCrLf & " " &
        vbCrLf & "CLIENTE: " & vbCrLf & Tabla.SelectedItems(0).SubItems(cCliente.Index).Text & vbCrLf & " " & vbCrLf & "FECHA:     " _
        & Format(DiaCitas, "dd/MM/yy") & vbCrLf & "HORA:      " _
        & Tabla.SelectedItems(0).SubItems(cFecha.Index).Text & vbCrLf & " " & vbCrLf & "MOTIVO DE LA CITA: " & vbCrLf _
        & Tabla.SelectedItems(0).SubItems(cConcepto.Index).Text & vbCrLf & " " & vbCrLf & "----------------------------------------" & vbCrLf
        ' Trailing blank lines feed paper past the print head.
        bRES = bRES & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

        bRES = QuitarAcentos(bRES)
        If Ticket.Cortador = True Then
            ' Each Corta setting is trimmed and passed to Chr as a character code, and the four
            ' resulting characters are appended only when Cortador is on.
            bRES = bRES & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
        End If

        Err.Number = 0
        ' From here on, any runtime error is skipped, so a failed printer choice, registry write
        ' or send shows no message.
        On Error Resume Next
        ' With no default ticket printer, the user picks one and it is saved under the current
        ' user's registry. Later tickets then skip this dialog and go to the saved printer.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
                Dim key As Microsoft.Win32.RegistryKey
                key = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If key Is Nothing Then
                    key = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not key Is Nothing Then
                    key.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    key.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, bRES)
            End If

        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, bRES)
        End If
        On Error GoTo 0
    End Sub

    Private Sub btnAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnterior.Click
        ' A pending move survives day changes, so it can be pasted onto another day.
        DiaCitas = DiaCitas.AddDays(-1)
        lblDia.Text = DiaCitas.Date.ToString("D")
        GeneraTabla()
    End Sub

    Private Sub btnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguiente.Click
        DiaCitas = DiaCitas.AddDays(1)
        lblDia.Text = DiaCitas.Date.ToString("D")
        GeneraTabla()
    End Sub

    Private Sub btnConfigVista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigVista.Click
        Dim frmC As New dlgConfigVistaAgenda
        frmC.Owner = Me
        If frmC.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Re-reads the saved view before rebuilding, so a new slot length takes effect at
            ' once.
            LeerRegistro()
            Tabla.Items.Clear()
            GeneraTabla()

        End If
    End Sub

    ''' <summary>
    ''' Opens the view key for writing, creating it if it is absent, and reads "Vista", falling back
    ''' to quarter hours when the value is missing.
    ''' </summary>
    Private Sub LeerRegistro()
        Dim key As Microsoft.Win32.RegistryKey
        key = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VISTAAGENDA", True)
        If key Is Nothing Then
            key = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\VISTAAGENDA")
        End If
        If Not key Is Nothing Then
            ' The stored text is not checked here; unrecognised text ends up as 15-minute slots in
            ' GeneraTabla.
            VistaActual = key.GetValue("Vista", "CUARTOS DE HORA")
        End If
        key.Close()
    End Sub


End Class
