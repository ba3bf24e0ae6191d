''' <summary>
''' Dialog for managing the series letters in SeriesAlbEntrada: listing, adding, deleting, and
''' hiding or showing them. On load it styles the form and fills the Tabla list through GeneraTabla,
''' which each add, delete or filter change runs again so the list matches the table. The
''' SeriesOcultas flag decides whether hidden series (IsVis = 0) are left out, and Ctrl+Alt+N flips
''' it. Double-clicking a row switches IsVis, but only while SeriesOcultas is off.
''' </summary>
Public Class dlgSeriesAlbEntrada

    Private Sub dlgSeriesAlbaranes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        GeneraTabla()
    End Sub

    Private Sub GeneraTabla()
        Dim Dt As New DataSet
        ' With SeriesOcultas on, a null IsVis counts as visible, so only series explicitly set to
        ' 0 are dropped. Only this query is ordered.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE IsNull(IsVis,1)=1 ORDER BY Serie", Dt)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada", Dt)
        End If
        Me.Tabla.Items.Clear()

        If Dt.Tables(0).Rows.Count > 0 Then
            Dim Fila As DataRow
            For Each Fila In Dt.Tables(0).Rows
                ' Each row's first column becomes one list item, and the other handlers read that
                ' item's Text back as the series value.
                Me.Tabla.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        ' The input needs both a combo selection and exactly one character. For example, no
        ' selection or the text "AB" shows the message.
        If Me.cmbSerie.SelectedIndex < 0 Or Len(Me.cmbSerie.Text) <> 1 Then
            MsgBox("No se ha podido añadir, debe elegir una letra válida del desplegable, No se ha seleccionado ninguna")
            SetFocus2(Me.cmbSerie)
            Exit Sub
        End If
        Dim Dt As New DataSet
        ' Single quotes are doubled before the text goes into the SQL literal. Every query here
        ' that embeds a series does the same.
        ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE Serie='" + Replace(Me.cmbSerie.Text, "'", "''") + "'", Dt)
        If Dt.Tables(0).Rows.Count > 0 Then
            MsgBox("No se ha podido añadir, la letra '" + Me.cmbSerie.Text + "', ya existe en la base de datos", MsgBoxStyle.Information)
            SetFocus2(Me.cmbSerie)
        Else
            ' The value is passed already quoted for the Serie column. The list is then rebuilt so
            ' the new letter shows.
            GuardaDatos("SeriesAlbEntrada", "Serie", "'" + Replace(Me.cmbSerie.Text, "'", "''") + "'")
            GeneraTabla()
        End If
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If Me.Tabla.SelectedItems.Count > 0 Then
            Dim Result
            Result = MsgBox("Ha decidido eliminar la serie de albaranes '" + Me.Tabla.SelectedItems.Item(0).Text + "', Desea continuar", MsgBoxStyle.YesNo)
            If Result = MsgBoxResult.Yes Then
                Dim Dt As New DataSet
                ' The series is looked up in Albaranes, so deletion is refused while any albarán
                ' row still uses it.
                ConsultaSQL("SELECT Serie FROM Albaranes WHERE Serie='" + Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") + "'", Dt)
                If Dt.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar, la letra '" + Me.Tabla.SelectedItems.Item(0).Text + "', Existen albaranes de entrada creados con esta serie", MsgBoxStyle.Information)
                Else
                    ' This runs only after the user answers Yes and no albarán uses the letter.
                    EjecutaSQL("DELETE SeriesAlbEntrada WHERE Serie='" + Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") + "'", True)
                    GeneraTabla()
                End If
            End If
        End If
    End Sub

    Private Sub dlgSeriesAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape ' ESC
                Me.Close()
            Case Keys.F2 ' Añadir
                ' Function keys act only when the button is both visible and enabled, the same as
                ' a mouse click.
                If Me.btnAñadir.Visible = True And Me.btnAñadir.Enabled = True Then Me.btnAñadir.PerformClick()
            Case Keys.F3 ' Eliminar
                If Me.btnEliminar.Visible = True And Me.btnEliminar.Enabled = True Then Me.btnEliminar.PerformClick()
        End Select

        If e.Alt And e.Control Then
            If e.KeyCode = Keys.N Then
                If SeriesOcultas = True Then
                    SeriesOcultas = False
                Else
                    SeriesOcultas = True
                End If
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        ' Toggling is allowed only in the unfiltered view. The list is not rebuilt after the
        ' update.
        If Me.Tabla.SelectedItems.Count > 0 AndAlso Not SeriesOcultas Then
            Dim MiDs As New DataSet
            ConsultaSQL("SELECT ISNULL(IsVis,1) FROM SeriesAlbEntrada WHERE Serie='" + Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") + "'", MiDs)
            If MiDs.Tables(0).Rows.Count > 0 Then
                ' A null IsVis is read as True, so an unset series is offered for hiding and a 0
                ' is offered for showing.
                If CBool(ExtraeCampo(MiDs.Tables(0).Rows(0).Item(0), True, "dd/MM/yy")) Then
                    If MsgBox("¿Desea Ocultar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        EjecutaSQL("UPDATE SeriesAlbEntrada SET IsVis=0 WHERE Serie='" + Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") + "'", True)
                    End If
                Else
                    If MsgBox("¿Desea Mostrar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        EjecutaSQL("UPDATE SeriesAlbEntrada SET IsVis=1 WHERE Serie='" + Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") + "'", True)
                    End If
                End If
            End If
        End If
    End Sub
End Class
