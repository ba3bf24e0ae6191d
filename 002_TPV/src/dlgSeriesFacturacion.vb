''' <summary>
''' Dialog for maintaining the single-letter invoicing series in the SeriesFacturacion table: it
''' lists them, adds new letters, deletes letters no invoice uses, and toggles each letter's IsVis
''' flag. GeneraTabla is the one place that fills the list, and it runs on load and after each add
''' or delete. The shared SeriesOcultas flag decides whether that list is filtered to visible
''' series. The flag also decides whether double-click may change visibility.
''' </summary>
Public Class dlgSeriesFacturacion

    Private Sub dlgSeriesFacturacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        GeneraTabla()
    End Sub
    Private Sub GeneraTabla()
        Dim ds As New DataSet
        If SeriesOcultas Then
            ' A null IsVis counts as visible, so only rows explicitly set to 0 are left out; the
            ' unfiltered query below has no ORDER BY.
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE IsNull(IsVis,1)=1 ORDER BY Serie", ds)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion", ds)
        End If

        ' Clearing first keeps repeated reloads from duplicating entries.
        Tabla.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            Dim Fila As DataRow
            For Each Fila In ds.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(Fila(0)))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click

        ' Only a dropdown choice whose text is exactly one character passes; "A" is accepted,
        ' while "" or "AB" is rejected.
        If cmbSerie.SelectedIndex < 0 Or Len(cmbSerie.Text) <> 1 Then
            MsgBox("No se ha podido añadir, debe elegir una letra válida del desplegable, No se ha seleccionado ninguna")
            SetFocus2(cmbSerie)
            Exit Sub
        End If

        Dim ds As New DataSet

        ' Looking the letter up first turns a duplicate into a message instead of a second row.
        ConsultaSQL("SELECT Serie FROM SeriesFacturacion WHERE Serie='" & cmbSerie.Text & "'", ds)

        If ds.Tables(0).Rows.Count > 0 Then
            MsgBox("No se ha podido añadir, la letra '" & cmbSerie.Text & "', ya existe en la base de datos", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            SetFocus2(cmbSerie)
            Exit Sub
        End If

        ' The letter is passed already wrapped in quotes as a SQL string literal, then the list is
        ' rebuilt to show it.
        GuardaDatos("SeriesFacturacion", "Serie", "'" & cmbSerie.Text & "'")

        GeneraTabla()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ' With no selection this does nothing; only the first selected item is ever used.
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        Dim Res As Object
        Res = MsgBox("Ha decidido eliminar la serie de facturacion '" & Tabla.SelectedItems.Item(0).Text & "', Desea continuar", MsgBoxStyle.YesNo)
        If Res = MsgBoxResult.Yes Then
            Dim ds As New DataSet
            ' A series is in use if any invoice Codigo starts with its letter in either the
            ' current database or the one named by DataBaseTPV, e.g. "A0001" blocks deleting "A".
            ConsultaSQL("SELECT Codigo FROM Facturas WHERE left(Codigo,1)='" & Tabla.SelectedItems.Item(0).Text & "' UNION SELECT Codigo FROM " & DataBaseTPV & "..Facturas WHERE left(" & DataBaseTPV & "..Facturas.Codigo,1)='" & Tabla.SelectedItems.Item(0).Text & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar, la letra '" & Tabla.SelectedItems.Item(0).Text & "', Existen facturas creadas con esta serie", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            EjecutaSQL("DELETE SeriesFacturacion WHERE Serie='" & Tabla.SelectedItems.Item(0).Text & "'", True)
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' F2 and F3 only act when the matching button is both visible and enabled.
    ''' </summary>
    Private Sub dlgSeriesFacturacion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F2
                If btnAñadir.Visible And btnAñadir.Enabled Then btnAñadir.PerformClick()
            Case Keys.F3
                If btnEliminar.Visible And btnEliminar.Enabled Then btnEliminar.PerformClick()
        End Select
        ' Ctrl+Alt+N flips SeriesOcultas and reloads, switching between the visible-only and full
        ' list.
        If (e.Alt And e.Control) AndAlso e.KeyCode = Keys.N Then
            If SeriesOcultas Then
                SeriesOcultas = False
            Else
                SeriesOcultas = True
            End If
            GeneraTabla()
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        ' Visibility can only be changed while the full list is shown.
        If Tabla.SelectedItems.Count > 0 AndAlso Not SeriesOcultas Then
            Dim ds As New DataSet
            ConsultaSQL("SELECT ISNULL(IsVis,1) FROM SeriesFacturacion WHERE Serie='" & Tabla.SelectedItems.Item(0).Text & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Because of ISNULL, a never-set IsVis reads as visible, so the user is offered to
                ' hide it (IsVis=0); otherwise to show it (IsVis=1).
                If ExtraeCampo(ds.Tables(0).Rows(0).Item(0), True) Then
                    If MsgBox("¿Desea Ocultar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        EjecutaSQL("UPDATE SeriesFacturacion SET IsVis=0 WHERE Serie='" & Tabla.SelectedItems.Item(0).Text & "'", True)
                    End If
                Else
                    If MsgBox("¿Desea Mostrar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        EjecutaSQL("UPDATE SeriesFacturacion SET IsVis=1 WHERE Serie='" & Tabla.SelectedItems.Item(0).Text & "'", True)
                    End If
                End If
            End If
        End If
    End Sub
End Class
