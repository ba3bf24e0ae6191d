''' <summary>
''' Shows clock-in records (fichajes) for a date range, and optionally for one user, in a list with
''' a running total of hours, and lets the user add, delete, edit and print them. GeneraTabla is the
''' single refresh path: the load event, the date pickers, the user checkbox and a valid user code
''' all call it, and it rebuilds the list from the database. The user filter needs three pieces of
''' shared state to agree: the checkbox, a two-character code in txtUsuario and a non-empty
''' lblUsuario, which is set only when that code is found in Usuarios.
''' </summary>
Public Class dlgControlFichador
    Inherits System.Windows.Forms.Form

    Private Sub dlgControlFichador_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GeneraTabla()

    End Sub

    ''' <summary>
    ''' Button positions 1, 3, 4, 5 and 7 run the same actions as Escape, F2, F3, F4 and F6 in the
    ''' form's KeyDown handler.
    ''' </summary>
    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick

        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : Añadir()
            Case 4 : Eliminar()
            Case 5 : Modificar()
            Case 7 : Imprimir()
        End Select

    End Sub

    Private Sub Añadir()

        Dim dlg As New dlgAñadirFichaje

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Dates are written as text in dd/MM/yy HH:mm:ss, the same pattern the range filters
            ' and the UPDATE in Modificar use.
            EjecutaSQL("INSERT INTO Fichajes (Usuario,FechaIni,FechaFin) VALUES ('" & Replace(dlg.Usuario, "'", "''") & "','" & Format(dlg.FechaIni, "dd/MM/yy HH:mm:ss") & "','" & Format(dlg.FechaFin, "dd/MM/yy HH:mm:ss") & "')", True)
            GeneraTabla()
        End If

    End Sub

    Private Sub Eliminar()

        Dim it As ListViewItem

        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("¿Está seguro de eliminar las fichadas seleccionadas?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each it In Tabla.SelectedItems
                    ' Each row is identified by its user code and its start time taken from column
                    ' 2 of the list, so the delete matches on the text shown there.
                    EjecutaSQL("DELETE FROM Fichajes WHERE Usuario='" & Replace(it.Text, "'", "''") & "' AND FechaIni='" & Replace(it.SubItems(2).Text, "'", "''") & "'", True)
                Next
                ' Items are removed one at a time from index 0 because each removal shrinks
                ' SelectedItems.
                Do While Tabla.SelectedItems.Count > 0
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                Loop
            End If
        End If

    End Sub

    Private Sub Modificar()

        Dim dlg As dlgAñadirFichaje

        If Tabla.SelectedItems.Count = 1 Then
            Dim ds As New DataSet

            dlg = New dlgAñadirFichaje
            dlg.Owner = Me
            dlg.Usuario = Tabla.SelectedItems(0).Text
            dlg.FechaIni = CDate(Tabla.SelectedItems(0).SubItems(2).Text)

            ' An empty end column marks a record that is still open. Its default end time keeps
            ' the start date and takes the current time of day.
            If Tabla.SelectedItems(0).SubItems(3).Text = "" Then
                dlg.FichadaFinalizada = False
                dlg.FechaFin = CDate(Format(dlg.FechaIni, "dd/MM/yy") & " " & Format(Now, "HH:mm:ss"))
            Else
                dlg.FichadaFinalizada = True
                dlg.FechaFin = CDate(Tabla.SelectedItems(0).SubItems(3).Text)
            End If

            dlg.Modificar = True

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The WHERE clause uses the selected row's original user and start time, so both
                ' can change. FechaFin is written only when the dialog reports the record as
                ' finished, otherwise the column is left as it is.
                EjecutaSQL("UPDATE Fichajes SET Usuario='" & Replace(dlg.Usuario, "'", "''") & "',FechaIni='" & Format(dlg.FechaIni, "dd/MM/yy HH:mm:ss") & "'" & IIf(dlg.FichadaFinalizada, ",FechaFin='" & Format(dlg.FechaFin, "dd/MM/yy HH:mm:ss") & "'", "") & " WHERE Usuario='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "' AND FechaIni='" & Replace(Tabla.SelectedItems(0).SubItems(2).Text, "'", "''") & "'", True)
                GeneraTabla()
            End If
        End If

    End Sub

    Private Sub Imprimir()

        Dim str As String = ""

        ' Same user filter rule as in GeneraTabla, so the printout matches the rows on screen.
        If ckUsuario.Checked And Len(txtUsuario.Text) = 2 And lblUsuario.Text <> "" Then str = " AND Fichajes.Usuario='" & Replace(txtUsuario.Text, "'", "''") & "'"

        With New dlgListadoFichadas
            .Owner = Me
            ' The extra Fecha column cuts FechaIni to its day by joining day, month and year as
            ' text and casting it back to datetime.
            .Consulta = "SELECT Fichajes.Usuario,Usuarios.Nombre,Fichajes.FechaIni,Fichajes.FechaFin,DATEDIFF(s,Fichajes.FechaIni,isnull(Fichajes.FechaFin,Fichajes.FechaIni))/3600.0 as Horas,cast((cast(day(Fichajes.FechaINI) as varchar(10)) + '/' + cast(month(Fichajes.FechaINI) as varchar(10)) + '/' + cast(year(Fichajes.FechaINI) as varchar(10)))as datetime) as Fecha FROM Fichajes LEFT OUTER JOIN Usuarios ON Fichajes.Usuario=Usuarios.Codigo WHERE (FechaIni Between '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') " & str & " ORDER BY Usuarios.Nombre,Fichajes.FechaIni"
            .Condiciones = IIf(ckUsuario.Checked, "Usuario: " & txtUsuario.Text & " - " & lblUsuario.Text, "Todos los Usuarios") & vbCrLf & "Fecha desde " & Format(dpDesde.Value, "dd/MM/yy") & " Hasta " & Format(dpHasta.Value, "dd/MM/yy")
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' The upper date bound is one day past dpHasta with no time part, so records from any time on
    ''' the Hasta day are included. Hours come from DATEDIFF in seconds divided by 3600.0, so 9000
    ''' seconds show as 2.50. An open record has no end time, so its start time is used in place of
    ''' the end and it counts as 0 hours.
    ''' </summary>
    Private Sub GeneraTabla()

        Dim ds As New DataSet
        Dim rw As DataRow
        Dim Horas As Double = 0
        Dim str As String = ""

        If ckUsuario.Checked And Len(txtUsuario.Text) = 2 And lblUsuario.Text <> "" Then str = " AND Fichajes.Usuario='" & Replace(txtUsuario.Text, "'", "''") & "'"

        Tabla.BeginUpdate()
        Tabla.Items.Clear()

        ConsultaSQL("SELECT Fichajes.Usuario,Usuarios.Nombre,Fichajes.FechaIni,Fichajes.FechaFin,DATEDIFF(s,Fichajes.FechaIni,isnull(Fichajes.FechaFin,Fichajes.FechaIni))/3600.0 as Horas FROM Fichajes LEFT OUTER JOIN Usuarios ON Fichajes.Usuario=Usuarios.Codigo WHERE (FechaIni Between '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') " & str & " ORDER BY Usuarios.Nombre,Fichajes.FechaIni", ds)

        For Each rw In ds.Tables(0).Rows
            With Tabla.Items.Add(ExtraeCampo(rw("Usuario"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(rw("Nombre"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo3(rw("FechaIni"), ""))
                .SubItems.Add(ExtraeCampo3(rw("FechaFin"), ""))
                .SubItems.Add(Format(ExtraeCampo(rw("Horas"), 0, "dd/MM/yy"), "0.00"))
            End With
            ' The label total is the sum of the same per-row values shown in the Horas column.
            Horas += ExtraeCampo(rw("Horas"), 0, "dd/MM/yy")
        Next

        lblHoras.Text = Format(Horas, "0.00")

        Tabla.EndUpdate()

    End Sub

    Private Sub ckUsuario_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckUsuario.CheckedChanged

        ' Checking the box only shows the user panel. The list is filtered later, once a valid
        ' code is typed. Unchecking refreshes at once to drop the filter.
        If ckUsuario.Checked Then
            pUsuario.Visible = True
        Else
            pUsuario.Visible = False
            GeneraTabla()
        End If

    End Sub

    Private Sub txtUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged

        ' A lookup runs only for exactly two characters. If the code is not found, lblUsuario is
        ' cleared, which turns the user filter off.
        If Len(txtUsuario.Text) = 2 Then
            Dim ds As New DataSet
            ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & Replace(txtUsuario.Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                lblUsuario.Text = ExtraeCampo(ds.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                GeneraTabla()
            Else
                lblUsuario.Text = ""
            End If
        Else
            lblUsuario.Text = ""
        End If

    End Sub

    Private Sub txtUsuario_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.LostFocus

        If txtUsuario.Text <> "" Then
            ' A single digit such as "7" becomes "07". The change in Text fires TextChanged, which
            ' then looks up the padded code.
            txtUsuario.Text = txtUsuario.Text.PadLeft(2, "0"c)
        End If

    End Sub

    Private Sub txtUsuario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUsuario.KeyDown

        If e.KeyCode = Keys.Enter Then
            If txtUsuario.Text <> "" Then
                txtUsuario.Text = txtUsuario.Text.PadLeft(2, "0"c)
            End If
        End If

    End Sub

    Private Sub dlgControlFichador_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
            Case Keys.F2 : Añadir()
            Case Keys.F3 : Eliminar()
            Case Keys.F4 : Modificar()
            Case Keys.F6 : Imprimir()
        End Select

    End Sub

    Private Sub dpDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged

        GeneraTabla()

    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged

        GeneraTabla()

    End Sub

    Private Sub btnBuscarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarUsuario.Click

        Dim dlg As New dlgBuscador

        dlg.Owner = Me
        dlg.TipoBuscador = "USUARIOS"
        dlg.ShowDialog()

        If dlg.Codigo <> "" Then
            ' Assigning the chosen code fires TextChanged, which looks up the name and refreshes
            ' the list.
            txtUsuario.Text = dlg.Codigo
        End If

    End Sub

End Class
