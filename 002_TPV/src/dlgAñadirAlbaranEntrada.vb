''' <summary>
''' Lists the delivery notes of the supplier in NProveedor that have no invoice yet, so the user can
''' pick some to add, and reports success through Añadido. Load fills the series combo and the sort
''' order while Evento is off, then GeneraTabla queries the database and rebuilds the ListView. The
''' sort, filter and Filtrar controls call GeneraTabla again, and it reads OrdenarPor and Filtro,
''' which the combo and text handlers keep current. Rows whose series plus code appear in EnFactura
''' are tinted, and Añadir uses the tints to ask before keeping such rows selected. Añadido stays
''' False unless Añadir runs to the end.
''' </summary>
Public Class dlgAñadirAlbaranEntrada
    Inherits System.Windows.Forms.Form

    Private OrdenarPor As String
    Private Evento As Boolean = True
    Private Filtro As String
    Private FiltroSerie As String
    Private Serie As String
    Private EventoCombo As Boolean = True
    Public Añadido As Boolean = False

    Public NProveedor As String
    Public EnFactura(0) As String

    Private Sub BarraFacturar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        ' Dispatches on the button's position in the toolbar: position 1 closes without adding,
        ' position 3 runs Añadir, and any other position does nothing.
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Añadir()
        End Select
    End Sub

    Private Sub Añadir()
        Dim n0 As Int32
        Dim n As Object

        ' The upper bound is fixed when the loop starts, but deselecting shrinks SelectedItems.
        ' The guard below therefore stops early, and the index steps back to re-check the item
        ' that slides into the current slot. For example, with 3 selected, answering No at index 0
        ' leaves 2, and n0 returns to 0 for the next one.
        For n0 = 0 To Tabla.SelectedItems.Count - 1
            If n0 > Tabla.SelectedItems.Count - 1 Then Exit For
            ' A FromArgb color's Name is its ARGB hex, so this matches the tint GeneraTabla gives
            ' rows already in the current invoice.
            If Tabla.SelectedItems(n0).BackColor.Name = Drawing.Color.FromArgb(CType(-12080, Int64)).Name Then
                n = MsgBox(("Está intentando añadir el albarán " & Tabla.SelectedItems(n0).SubItems(1).Text & Tabla.SelectedItems(n0).SubItems(2).Text & " ya introducido en la factura actual." & vbNewLine & "¿Quiere volver a introducir este albarán?"), CType(MsgBoxStyle.YesNoCancel, MsgBoxStyle), Nothing)
                ' Yes keeps the row selected; Cancel abandons the whole add without setting
                ' Añadido.
                If n = MsgBoxResult.Yes Then
                ElseIf n = MsgBoxResult.No Then
                    Tabla.SelectedItems(n0).Selected = False
                    n0 = n0 - 1
                Else
                    Exit Sub
                End If
            End If
        Next

        ' This second pass uses the same scheme for rows with the other tint, and it only sees
        ' rows still selected after the first pass.
        For n0 = 0 To Tabla.SelectedItems.Count - 1
            If n0 > Tabla.SelectedItems.Count - 1 Then Exit For
            If Tabla.SelectedItems(n0).BackColor.Name = Drawing.Color.FromArgb(CType(-3080240, Int64)).Name Then
                n = MsgBox(("Está intentando añadir el albarán " & Tabla.SelectedItems(n0).SubItems(1).Text & Tabla.SelectedItems(n0).SubItems(2).Text & " ya facturado." & vbNewLine & "¿Quiere introducir este albarán?"), CType(MsgBoxStyle.YesNoCancel, MsgBoxStyle), Nothing)
                If n = MsgBoxResult.Yes Then
                ElseIf n = MsgBoxResult.No Then
                    Tabla.SelectedItems(n0).Selected = False
                    n0 = n0 - 1
                Else
                    Exit Sub
                End If
            End If
        Next

        ' Reached only if no prompt was cancelled; whatever is still selected in Tabla is the
        ' user's final choice.
        Añadido = True
        Me.Close()
    End Sub

    Private Sub frmAlbaranes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)
        'El evento SelectedIndexChanged del Combo de Ordenar se dispara a pesar de estar también en el 
        'load por lo que está desactivado.
        Evento = False
        ' Selecting the first series here also builds Filtro through cmbSerie's handler.
        RellenaSeries()
        ' Fires cmbOrdenar's handler, which sets OrdenarPor for the ORDER BY clause; its own
        ' GeneraTabla call is skipped because Evento is still False.
        cmbOrdenar.SelectedIndex = 0
        Evento = True
        GeneraTabla()
        Bloquear()

        OpcionNinguno.Focus()

    End Sub

    Private Sub OpcionFiltrar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpcionFiltrar.CheckedChanged
        ' Checking only shows the filter panel, and the filtered list loads when Filtrar or F8 is
        ' used. Unchecking reloads the unfiltered list at once.
        If OpcionFiltrar.Checked = True Then
            pFiltro.Visible = True
        Else
            pFiltro.Visible = False
            GeneraTabla()
        End If
    End Sub

    Public Sub GeneraTabla()

        Dim SQL As String
        Dim Datos As New DataSet
        Dim Posi As String
        Dim Pos As Int32
        Dim DTRow As DataRow
        Dim Indice As Int32
        Dim Encontrado As Integer

        ' Lets Load set its controls without querying before OrdenarPor is ready.
        If Evento = False Then Exit Sub

        ' Remembers the first selected row by series plus code, so it can be reselected after the
        ' rebuild.
        If Tabla.SelectedItems.Count > 0 Then
            Posi = Tabla.SelectedItems(0).SubItems(1).Text & Tabla.SelectedItems(0).SubItems(2).Text
        Else
            Posi = ""
        End If
        Tabla.BeginUpdate()

        ' Both queries keep only this supplier's notes whose Factura is NULL or empty. The
        ' filtered query adds Filtro's series and code prefix plus a date range formatted
        ' dd/MM/yy. The LEFT JOIN keeps notes without lines, whose total comes back NULL.
        If OpcionFiltrar.Checked Then
            SQL = "SELECT Albaranes.Serie,Albaranes.CodAlbaran, Albaranes.CodProveedor,Proveedores.Nombre, " & _
                "Albaranes.AlbaranProveedor,Albaranes.Fecha,SUM(AlbaranesLineas.Importe) " & _
                "FROM Albaranes INNER JOIN Proveedores ON Albaranes.CodProveedor COLLATE Modern_Spanish_CI_AS = Proveedores.NProveedor " & _
                "LEFT OUTER JOIN AlbaranesLineas ON Albaranes.CodAlbaran = AlbaranesLineas.CodAlbaran and Albaranes.Serie=AlbaranesLineas.Serie WHERE " & _
                "Albaranes.CodProveedor='" & Replace(NProveedor, "'", "''") & "' AND ISNULL(Albaranes.Factura,'')='' AND " & _
                Filtro & "  AND (Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & _
                Format(dpHasta.Value, "dd/MM/yy") & "') " & _
                "GROUP BY Albaranes.Serie,Albaranes.CodAlbaran, Albaranes.CodProveedor,Proveedores.Nombre,Albaranes.AlbaranProveedor,Albaranes.Fecha " & _
                "ORDER BY " & OrdenarPor

            ConsultaSQL(SQL, Datos)
        Else
            ConsultaSQL("SELECT Albaranes.Serie,Albaranes.CodAlbaran, Albaranes.CodProveedor,Proveedores.Nombre, " & _
                "Albaranes.AlbaranProveedor,Albaranes.Fecha,SUM(AlbaranesLineas.Importe) " & _
                "FROM Albaranes INNER JOIN Proveedores ON Albaranes.CodProveedor COLLATE Modern_Spanish_CI_AS = Proveedores.NProveedor " & _
                "LEFT OUTER JOIN AlbaranesLineas ON Albaranes.CodAlbaran = AlbaranesLineas.CodAlbaran and Albaranes.Serie=AlbaranesLineas.Serie " & _
                "WHERE Albaranes.CodProveedor='" & Replace(NProveedor, "'", "''") & "' AND ISNULL(Albaranes.Factura,'')='' " & _
                "GROUP BY Albaranes.Serie,Albaranes.CodAlbaran, Albaranes.CodProveedor,Proveedores.Nombre,Albaranes.AlbaranProveedor,Albaranes.Fecha " & _
                "ORDER BY " & OrdenarPor, Datos)
        End If

        Indice = 0
        Tabla.Items.Clear()
        For Each DTRow In Datos.Tables(0).Rows
            ' The item text is the running row number, so SubItems(1) and SubItems(2) hold series
            ' and code, the pair used as the key throughout this form.
            Tabla.Items.Add(CStr(Indice + 1))
            Tabla.Items(Indice).SubItems.Add(ExtraeCampo(DTRow(0), "", "dd/MM/yy"))
            Tabla.Items(Indice).SubItems.Add(ExtraeCampo(DTRow(1), "", "dd/MM/yy"))
            Tabla.Items(Indice).SubItems.Add(ExtraeCampo(DTRow(2), "", "dd/MM/yy"))
            Tabla.Items(Indice).SubItems.Add(ExtraeCampo(DTRow(3), "", "dd/MM/yy"))
            Tabla.Items(Indice).SubItems.Add(ExtraeCampo(DTRow(4), "", "dd/MM/yy"))
            Tabla.Items(Indice).SubItems.Add(ExtraeCampo(DTRow(5), "", "dd/MM/yy"))
            ' A NULL total falls back to 0 and shows as 0.00.
            Tabla.Items(Indice).SubItems.Add(Format(ExtraeCampo(DTRow(6), 0, "dd/MM/yy"), "0.00"))
            If UCase(ExtraeCampo(DTRow(5), "No", "dd/MM/yy")) = "SI" Then
                Tabla.Items(Indice).BackColor = Drawing.Color.FromArgb(CType(-3080240, Int64))
            End If
            Indice = Indice + 1
        Next

        ' Walks indexes 0 to UBound-1, so with the declared one-slot array no entry is checked.
        For Indice = 0 To UBound(EnFactura) - 1
            ' Only 8-character keys are compared; a match tints the first row with that series
            ' plus code, replacing any earlier tint.
            If Len(EnFactura(Indice)) = 8 Then
                For Encontrado = 0 To Tabla.Items.Count - 1
                    If Tabla.Items(Encontrado).SubItems(1).Text & Tabla.Items(Encontrado).SubItems(2).Text = EnFactura(Indice) Then
                        Tabla.Items(Encontrado).BackColor = Drawing.Color.FromArgb(CType(-12080, Int64))
                        Exit For
                    End If
                Next

            End If
        Next

        ' Disables the add button until a selection change enables it again.
        Bloquear()

        If Posi <> "" Then
            For Indice = 0 To Tabla.Items.Count - 1
                If Tabla.Items(Indice).SubItems(1).Text & Tabla.Items(Indice).SubItems(2).Text = Posi Then
                    Tabla.Items(Indice).Selected = True
                    Tabla.Items(Indice).Focused = True
                    Tabla.Items(Indice).EnsureVisible()
                    Exit For
                End If
            Next
        End If

        Tabla.EndUpdate()
        SetFocus2(Tabla)

    End Sub

    Private Sub cmbOrdenar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrdenar.SelectedIndexChanged
        ' Any index other than 1 or 2 sorts by code, and the chosen column goes straight into
        ' ORDER BY.
        Select Case cmbOrdenar.SelectedIndex
            Case 0
                OrdenarPor = ("Albaranes.CodAlbaran")
            Case 1
                OrdenarPor = ("Albaranes.AlbaranProveedor")
            Case 2
                OrdenarPor = ("Albaranes.Fecha")
            Case Else
                OrdenarPor = ("Albaranes.CodAlbaran")
        End Select
        GeneraTabla()
    End Sub

    Private Sub frmAlbaranes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks Enter as handled everywhere except the notes box, so it is not passed on as a
        ' keypress.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
            e.Handled = True
        End If
    End Sub

    Private Sub txtAlbaran_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        FormatoTextBox(sender, 56)
        ' Rebuilds the filter fragment from the series combo and the typed text, used as a code
        ' prefix. Single quotes are doubled so the values stay inside the SQL strings. The change
        ' takes effect only on the next GeneraTabla.
        Filtro = " Albaranes.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND Albaranes.Codigo LIKE '" & Replace(txtAlbaran.Text, "'", "''") & "%'"
    End Sub
    Private Sub btnFiltrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        GeneraTabla()
    End Sub
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' The add button follows the selection: off with none selected, on with one or more.
        If Tabla.SelectedItems.Count <= 0 Then
            Serie = ""
            btnAñadir.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            btnAñadir.Enabled = True
        Else
            btnAñadir.Enabled = True
        End If
    End Sub

    Private Sub Bloquear()
        btnAñadir.Enabled = False
    End Sub

    Private Sub btnBuscarCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Return) Then SendEnter(Me)
    End Sub

    Private Sub frmAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 acts like the add button, but only while it is enabled, that is, while
                ' something is selected.
                If btnAñadir.Enabled Then Añadir()
            Case Keys.F8
                If btnFiltrar.Enabled And btnFiltrar.Visible Then btnFiltrar.PerformClick()
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                ' Enter in the notes box or the list is left alone; anywhere else SendEnter is
                ' called.
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub
    
    Private Sub RellenaSeries()

        Dim Tbl As New DataSet
        Dim DTRow As DataRow

        ' With SeriesOcultas set, only series whose IsVis is 1 or NULL are offered.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Tbl)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada ORDER BY Serie", Tbl)
        End If

        cmbSerie.Items.Clear()

        If Tbl.Tables(0).Rows.Count > 0 Then
            For Each DTRow In Tbl.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(DTRow(0), "", "dd/MM/yy"))
            Next
            ' Selecting the first series triggers cmbSerie_SelectedIndexChanged, which builds
            ' Filtro.
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        ' Keeps Filtro in step when the series changes, using the same fragment the text box
        ' builds.
        Filtro = " Albaranes.Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND Albaranes.Codigo LIKE '" & Replace(txtAlbaran.Text, "'", "''") & "%'"
    End Sub
End Class
