''' <summary>
''' Dialog that maintains the SeriesPedidos table of single-letter order series and lists them in
''' Tabla. Loading the form applies the shared style and fills the list through GeneraTabla, which
''' every add, delete or visibility change calls again to refresh. Adding needs a one-character item
''' from cmbSerie that is not already stored, and deleting is refused while any Pedidos row uses the
''' series. The shared SeriesOcultas flag decides whether hidden series are listed, and Ctrl+Alt+N
''' flips it. Double-clicking a series switches its IsVis flag, but only while hidden series are
''' being listed.
''' </summary>
Public Class dlgSeriesPedidos
    Private Sub dlgSeriesPedidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        GeneraTabla()
    End Sub
    Private Sub GeneraTabla()
        Dim DatasetErr As New DataSet()
        ' When SeriesOcultas is True, a row whose IsVis is null counts as visible, so only rows
        ' with IsVis set to 0 are left out.
        If SeriesOcultas = True Then
            ConsultaSQL("SELECT Serie FROM SeriesPedidos WHERE IsNull(IsVis,1)=1 ORDER BY Serie", DatasetErr)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesPedidos ORDER BY Serie", DatasetErr)
        End If
        ' The list is cleared and refilled from the query each time, so it always matches the
        ' table after a change.
        Tabla.Items.Clear()
        If DatasetErr.Tables(0).Rows.Count > 0 Then
            For Each Fila As DataRow In DatasetErr.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        ' Or evaluates both tests, so the add is rejected when no item is selected or when the
        ' text is not exactly one character long, as with "AB".
        If cmbSerie.SelectedIndex < 0 Or Len(cmbSerie.Text) <> 1 Then
            MsgBox("No se ha podido añadir, debe elegir una letra válida del desplegable, No se ha seleccionado ninguna")
            SetFocus2(cmbSerie)
            Exit Sub
        End If
        Dim DatasetErr As New DataSet()
        ConsultaSQL("SELECT Serie FROM SeriesPedidos WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "'", DatasetErr)

        ' The letter is looked up before inserting so that the same series is never stored twice.
        If DatasetErr.Tables(0).Rows.Count > 0 Then
            MsgBox("No se ha podido añadir, la letra '" & cmbSerie.Text & "', ya existe en la base de datos", MsgBoxStyle.Information)
            SetFocus2(cmbSerie)
            Exit Sub
        End If
        GuardaDatos("SeriesPedidos", "Serie", "'" & Replace(cmbSerie.Text, "'", "''") & "'")
        GeneraTabla()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If Tabla.SelectedItems.Count > 0 Then
            Select Case MsgBox("Ha decidido eliminar la serie de albaranes '" & Tabla.SelectedItems(0).Text & "', Desea continuar", MsgBoxStyle.YesNo)
                Case vbYes
                    Dim DatasetErr As New DataSet
                    ConsultaSQL("SELECT CodPedido FROM Pedidos WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", DatasetErr)
                    ' A series used by at least one order is kept; only unused series reach the
                    ' DELETE.
                    If DatasetErr.Tables(0).Rows.Count > 0 Then
                        MsgBox("No se puede eliminar, la letra '" & Tabla.SelectedItems(0).Text & "', Existen pedidos creados con esta serie", MsgBoxStyle.Information)
                    Else
                        EjecutaSQL("DELETE SeriesPedidos WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                        GeneraTabla()
                    End If
            End Select
        End If
    End Sub

    Private Sub dlgSeriesAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyDw As Keys
        KeyDw = e.KeyCode
        Select Case KeyDw
            Case Keys.Escape : Me.Close()
            Case Keys.F2 : If btnAñadir.Visible = True And btnAñadir.Enabled = True Then btnAñadir.PerformClick()
            Case Keys.F3 : If btnEliminar.Visible = True And btnEliminar.Enabled = True Then btnEliminar.PerformClick()
        End Select
        If e.Alt = True And e.Control = True Then
            Select Case e.KeyCode
                Case Keys.N
                    ' Flipping the flag changes both the filter in GeneraTabla and whether
                    ' double-click toggling works.
                    If SeriesOcultas = True Then SeriesOcultas = False Else SeriesOcultas = True
                    GeneraTabla()
            End Select
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count > 0 Then
            ' Toggling is allowed only when hidden series are listed, since a hidden series could
            ' not otherwise be selected to show it again.
            If SeriesOcultas = False Then
                Dim Data As New DataSet
                ConsultaSQL("SELECT ISNULL(IsVis,1) FROM SeriesPedidos WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", Data)
                If Data.Tables(0).Rows.Count > 0 Then
                    ' A null IsVis reads as 1, so a series that was never flagged is offered for
                    ' hiding, and one set to 0 is offered for showing.
                    If ExtraeCampo(Data.Tables(0).Rows(0).Item(0), True, "dd/MM/yy") Then
                        If MsgBox("¿Desea Ocultar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then EjecutaSQL("UPDATE SeriesPedidos SET IsVis=0 WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                    Else
                        If MsgBox("¿Desea Mostrar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then EjecutaSQL("UPDATE SeriesPedidos SET IsVis=1 WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                    End If
                End If
            End If
        End If
    End Sub
End Class
