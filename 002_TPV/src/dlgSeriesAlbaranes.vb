''' <summary>
''' Lets the user keep the list of one-letter series in table SeriesAlbaranes: add a series, delete
''' it, or hide and show it. GeneraTabla reloads the list on load and after each add or delete. The
''' shared SeriesOcultas flag decides whether rows with IsVis=0 are left out, and Ctrl+Alt+N flips
''' it. F2 and F3 press the add and delete buttons. A series can't be deleted while any AlbaranesS
''' code in either database starts with its letter.
''' </summary>
Public Class dlgSeriesAlbaranes

    Private Sub dlgSeriesAlbaranes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        GeneraTabla()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch. When SeriesOcultas is True, only rows whose IsVis is NULL or
    ''' 1 are shown; otherwise every series is shown, sorted by letter.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim dr As DataRow
        Dim ds As New DataSet
        'Carga Tabla
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbaranes WHERE IsNull(IsVis,1)=1 ORDER BY Serie", ds)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbaranes ORDER BY Serie", ds)
        End If
        Tabla.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(dr(0)))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        ' The series must be picked from the drop-down and be exactly one character long, because
        ' AlbaranesS codes are matched on their first character only.
        If cmbSerie.SelectedIndex < 0 Or Len(cmbSerie.Text) <> 1 Then
            MsgBox("No se ha podido añadir, debe elegir una letra válida del desplegable, No se ha seleccionado ninguna")
            SetFocus2(cmbSerie)
            Exit Sub
        End If
        Dim dss As New DataSet
        ' Single quotes are doubled before the text goes into the SQL. A matching row means the
        ' letter already exists, so nothing is inserted.
        ConsultaSQL("SELECT Serie FROM SeriesAlbaranes WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "'", dss)
        If dss.Tables(0).Rows.Count > 0 Then
            MsgBox("No se ha podido añadir, la letra '" & cmbSerie.Text & "', ya existe en la base de datos", MsgBoxStyle.Information)
            SetFocus2(cmbSerie)
            Exit Sub
        End If
        GuardaDatos("SeriesAlbaranes", "Serie", "'" & Replace(cmbSerie.Text, "'", "''") & "'")
        GeneraTabla()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim Temp
        Temp = MsgBox("Ha decidido eliminar la serie de albaranes '" & Tabla.SelectedItems(0).Text & "', Desea continuar", MsgBoxStyle.YesNo)
        If Temp = MsgBoxResult.Yes Then
            Dim ds As New DataSet
            ' Looks for codes whose first character is the selected letter, in the current
            ' database and in the one named by DataBaseTPV2. One match in either is enough to
            ' block the delete.
            ConsultaSQL("SELECT Codigo FROM AlbaranesS WHERE left(Codigo,1)='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "' UNION SELECT Codigo FROM " & DataBaseTPV2 & "..AlbaranesS WHERE left(" & DataBaseTPV2 & "..AlbaranesS.Codigo,1)='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar, la letra '" & Tabla.SelectedItems(0).Text & "', Existen albaranes creadas con esta serie", MsgBoxStyle.Information)
                Exit Sub
            End If
            EjecutaSQL("DELETE SeriesAlbaranes WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
            GeneraTabla()
        End If
    End Sub

    Private Sub dlgSeriesAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F2
                If btnAñadir.Visible And btnAñadir.Enabled Then btnAñadir.PerformClick()
            Case Keys.F3
                If btnEliminar.Visible And btnEliminar.Enabled Then btnEliminar.PerformClick()
        End Select
        ' Ctrl+Alt+N flips the filter and reloads the list, so series with IsVis=0 appear or
        ' disappear.
        If e.Alt And e.Control Then
            If e.KeyCode = Keys.N Then 'Muestra u oculta las series ocultas
                If SeriesOcultas Then
                    SeriesOcultas = False
                Else
                    SeriesOcultas = True
                End If
                GeneraTabla()
            End If
        End If

    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        ' Hiding and showing work only when the list is unfiltered, so that hidden series are
        ' there to be double-clicked.
        If Not SeriesOcultas Then 'Oculta Muestra las Seris que no aparecen
            Dim ds As New DataSet
            ConsultaSQL("SELECT ISNULL(IsVis,1) FROM SeriesAlbaranes WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' ISNULL turns a missing IsVis into 1. For example, a series whose IsVis is NULL
                ' counts as visible, so the user is offered to hide it.
                If CBool(ExtraeCampo(ds.Tables(0).Rows(0)(0), True)) = True Then
                    If MsgBox("¿Desea Ocultar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then   'Oculta
                        EjecutaSQL("UPDATE SeriesAlbaranes SET IsVis=0 WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                    End If
                Else
                    If MsgBox("¿Desea Mostrar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then 'Muestra
                        EjecutaSQL("UPDATE SeriesAlbaranes SET IsVis=1 WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                    End If
                End If
            End If
        End If
    End Sub

End Class
