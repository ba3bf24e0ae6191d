''' <summary>
''' Dialog that lists the albaranes of one customer (NCliente) that have no Factura yet, so the user
''' can choose some to add. GeneraTabla builds the list from SQL. Its series condition, code
''' condition and ORDER BY come from FiltroSerie, Filtro and OrdenarPor, which the combo, text box
''' and option handlers set before calling it. Rows marked Facturado and rows whose code is in
''' EnFactura get their own background colors, and Añadir reads those colors back to ask for
''' confirmation. The caller sets NCliente and EnFactura before showing the form and reads Añadido
''' afterwards. Evento and EventoCombo stop handlers from querying while the form loads and the
''' series combo fills.
''' </summary>
Public Class dlgAñadirAlbaran
    Inherits System.Windows.Forms.Form

    Private OrdenarPor As String
    ''' <summary>
    ''' When False, GeneraTabla returns at once. Load clears it while it sets cmbOrdenar, whose
    ''' change handler would otherwise query before the series combo is filled.
    ''' </summary>
    Private Evento As Boolean = True
    Private Filtro As String = ""
    Private FiltroSerie As String
    Private NAlbaran As String
    ''' <summary>
    ''' When False, cmbSerie_SelectedIndexChanged ignores the changes that ComboSQL3 causes while
    ''' RellenaSeries refills the combo.
    ''' </summary>
    Dim EventoCombo As Boolean = True

    ''' <summary>
    ''' Set True only when Añadir gets through both confirmation passes without Cancel; closing by
    ''' button or Escape leaves it False.
    ''' </summary>
    Public Añadido As Boolean = False
    ''' <summary>
    ''' Must be set before the form loads, because both queries in GeneraTabla keep only albaranes
    ''' whose Cliente equals it.
    ''' </summary>
    Public NCliente As String
    ''' <summary>
    ''' Codes already in the current invoice. GeneraTabla marks only the rows whose code matches an
    ''' entry of exactly 8 characters.
    ''' </summary>
    Public EnFactura(0) As String


    Private Sub BarraFacturar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        ' Button indexes 1, 3 and 5 close, view and add; any other index does nothing.
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                VerAlbaran()
            Case 5
                Añadir()
        End Select
    End Sub

    ''' <summary>
    ''' Runs two passes over the selection: first rows painted with the EnFactura color, then rows
    ''' painted with the Facturado color. For each such row, Yes keeps it selected, No deselects it,
    ''' and Cancel leaves without setting Añadido.
    ''' </summary>
    Private Sub Añadir()
        Dim i As Integer
        Dim Res
        For i = 0 To Tabla.SelectedItems.Count - 1
            ' The For bound is fixed when the loop starts, so after deselections the index can
            ' pass the shrunken SelectedItems count; this guard stops the loop there.
            If i > Tabla.SelectedItems.Count - 1 Then Exit For
            ' Compares color names because the row color is the only marker GeneraTabla leaves;
            ' FromArgb(-12080) is the color it gives codes found in EnFactura.
            If Tabla.SelectedItems(i).BackColor.Name = Color.FromArgb(-12080).Name Then
                Res = MsgBox("Está intentando añadir el albarán " & Tabla.SelectedItems(i).SubItems(1).Text & " ya introducido en la factura actual." & vbCrLf & "¿Quiere volver a introducir este albarán?", MsgBoxStyle.YesNoCancel)
                If Res = MsgBoxResult.Yes Then

                ElseIf Res = MsgBoxResult.No Then
                    Tabla.SelectedItems(i).Selected = False
                    ' Deselecting removes the item from SelectedItems and the next item moves into
                    ' index i, so i is stepped back to examine it. Example: with three selected,
                    ' No on index 0 leaves two, and i returns to 0.
                    i = i - 1
                Else
                    Exit Sub
                End If
            End If
        Next
        For i = 0 To Tabla.SelectedItems.Count - 1
            If i > Tabla.SelectedItems.Count - 1 Then Exit For
            ' Same pattern as the first pass, now for the color GeneraTabla gives rows whose
            ' Facturado is "SI".
            If Tabla.SelectedItems(i).BackColor.Name = Color.FromArgb(-3080240).Name Then
                Res = MsgBox("Está intentando añadir el albarán " & Tabla.SelectedItems(i).SubItems(1).Text & " ya facturado." & vbCrLf & "¿Quiere introducir este albarán?", MsgBoxStyle.YesNoCancel)
                If Res = MsgBoxResult.Yes Then

                ElseIf Res = MsgBoxResult.No Then
                    Tabla.SelectedItems(i).Selected = False
                    i = i - 1
                Else
                    Exit Sub
                End If
            End If
        Next
        Añadido = True
        Me.Close()
    End Sub

    Private Sub VerAlbaran()
        Dim Fac As New dlgAlbaran
        Fac.Owner = Me
        ' NAlbaran is empty when no row or several rows are selected, and then dlgAlbaran opens to
        ' create a new albarán.
        If NAlbaran = "" Then
            Fac.Nuevo = True
        Else
            Fac.Nuevo = False
            Fac.NAlbaran = NAlbaran
        End If
        Fac.ShowDialog()
        ' Reloads the list after the dialog closes so that changes show; GeneraTabla reselects the
        ' previous row by code.
        GeneraTabla()
    End Sub

    Private Sub frmAlbaranes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Setting SelectedIndex fires cmbOrdenar's handler, which here only sets OrdenarPor.
        ' GeneraTabla then runs once at the end, after the series are loaded and Evento is back
        ' on.
        Evento = False
        cmbOrdenar.SelectedIndex = 0
        RellenaSeries()
        Evento = True
        GeneraTabla()
        Bloquear()
        OpcionNinguno.Focus()
    End Sub

    Private Sub OpcionFiltrar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpcionFiltrar.CheckedChanged
        If OpcionFiltrar.Checked = True Then
            pFiltro.Visible = True
            ' Filtro is built as soon as the panel shows, but the list refreshes only through
            ' btnFiltrar. Unchecking hides the panel and reloads without the code and date
            ' conditions.
            Filtro = " AlbaranesS.Codigo LIKE '" & Replace(txtAlbaran.Text, "'", "''") & "%'"
        Else
            pFiltro.Visible = False
            GeneraTabla()
        End If
    End Sub

    Public Sub GeneraTabla()
        ' *************************************************************************************************
        ' Funcion		: Rutina que rellena  el listview	
        ' *************************************************************************************************
        Dim sql As String
        Dim Rs As New DataSet
        Dim montador As DataRow
        Dim NoCod As String
        Dim I, Index As Integer

        If Evento = False Then Exit Sub

        'Comprueba si hay un registro seleccinado
        If Tabla.SelectedItems.Count > 0 Then
            NoCod = Tabla.SelectedItems(0).SubItems(1).Text
        Else
            NoCod = ""
        End If

        Tabla.BeginUpdate()

        ' The filtered branch adds the code prefix (Filtro) and a date range from dpDesde to
        ' dpHasta as dd/MM/yy text. Its INNER JOIN drops albaranes with no Clientes row, which the
        ' unfiltered branch keeps with a null Nombre. Both branches keep only NCliente's albaranes
        ' with an empty or null Factura and sum line amounts per albarán. When SeriesOcultas is
        ' on, they hide series not marked visible.
        If OpcionFiltrar.Checked Then
            sql = "SELECT AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado,SUM(AlbaranesLineasS.Importe) " & _
                  "FROM AlbaranesS " & _
                      "INNER JOIN Clientes " & _
                          "ON AlbaranesS.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                      "LEFT OUTER JOIN AlbaranesLineasS " & _
                          "ON AlbaranesS.Codigo = AlbaranesLineasS.CodAlbaran " & _
                      "LEFT OUTER JOIN SeriesAlbaranes " & _
                          "ON LEFT(AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie " & _
                  "WHERE " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & FiltroSerie & IIf(FiltroSerie <> "", " AND ", "") & Filtro & " " & _
                  " AND (Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & "') " & _
                  "AND AlbaranesS.Cliente='" & Replace(NCliente, "'", "''") & "' " & _
                  "AND ISNULL(AlbaranesS.Factura,'')='' " & _
                  "GROUP BY AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado " & _
                  "ORDER BY " & OrdenarPor

            ConsultaSQL(sql, Rs)
        Else
            ConsultaSQL("SELECT AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado,SUM(AlbaranesLineasS.Importe) " & _
                        "FROM AlbaranesS " & _
                            "LEFT OUTER JOIN Clientes " & _
                                "ON AlbaranesS.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                            "LEFT OUTER JOIN AlbaranesLineasS " & _
                                "ON AlbaranesS.Codigo = AlbaranesLineasS.CodAlbaran " & _
                            "LEFT OUTER JOIN SeriesAlbaranes " & _
                                "ON LEFT(AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie " & _
                        "WHERE " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & "AlbaranesS.Cliente='" & Replace(NCliente, "'", "''") & "' AND ISNULL(AlbaranesS.Factura,'')='' " & IIf(Len(FiltroSerie) <> 0, " AND ", "") & FiltroSerie & " " & _
                        "GROUP BY AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado " & _
                        "ORDER BY " & OrdenarPor, Rs)
        End If
        'Colorea los albaranes que estan facturados
        I = 0

        Tabla.Items.Clear()
        For Each montador In Rs.Tables(0).Rows
            ' Column 0 is a 1-based row number. Columns 1 to 6 hold code, client, name, date,
            ' Facturado and total in query order; SubItems(1), the code, is what every lookup by
            ' code uses.
            Tabla.Items.Add(I + 1)
            Tabla.Items(I).SubItems.Add(ModuloComun.ExtraeCampo(montador(0), , "dd/MM/yy"))
            Tabla.Items(I).SubItems.Add(ModuloComun.ExtraeCampo(montador(1), , "dd/MM/yy"))
            Tabla.Items(I).SubItems.Add(ModuloComun.ExtraeCampo(montador(2), , "dd/MM/yy"))
            Tabla.Items(I).SubItems.Add(ModuloComun.ExtraeCampo(montador(3), , "dd/MM/yy"))
            Tabla.Items(I).SubItems.Add(ModuloComun.ExtraeCampo(montador(4), , "dd/MM/yy"))
            ' An albarán with no lines gets a null SUM from the outer join, shown as 0. Totals
            ' print with two decimals, so 12.5 becomes "12.50".
            Tabla.Items(I).SubItems.Add(Format(ModuloComun.ExtraeCampo(montador(5), 0, "dd/MM/yy"), "0.00"))
            ' "SI" in Facturado, in any case, paints the row. A null value defaults to "No" and
            ' leaves the row uncolored.
            If UCase(ModuloComun.ExtraeCampo(montador(4), "No", "dd/MM/yy")) = "SI" Then
                Tabla.Items(I).BackColor = Color.FromArgb(-3080240)
            End If
            I = I + 1
        Next
        'Colorea los albaranes ya introducidos en la factura actual
        For I = 0 To UBound(EnFactura) - 1
            If Len(EnFactura(I)) = 8 Then
                For Index = 0 To Tabla.Items.Count - 1
                    If Tabla.Items(Index).SubItems(1).Text = EnFactura(I) Then
                        Tabla.Items(Index).BackColor = Color.FromArgb(-12080)
                        Exit For
                    End If
                Next
            End If
        Next
        ' Resets NAlbaran and btnAñadir because the rebuilt list starts with nothing selected.
        ' Reselecting below fires Tabla_SelectedIndexChanged, which sets them again.
        Bloquear()
        If NoCod <> "" Then
            'Recupera el elemento seleccionado
            For I = 0 To Tabla.Items.Count - 1
                If Tabla.Items(I).SubItems(1).Text = NoCod Then
                    Tabla.Items(I).Selected = True
                    Tabla.Items(I).Focused = True
                    Tabla.Items(I).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        Tabla.EndUpdate()
        SetFocus2(Tabla)
    End Sub

    ''' <summary>
    ''' Maps the combo index to the ORDER BY column, and any other index falls back to the code.
    ''' GeneraTabla does nothing while Evento is False, as during Load.
    ''' </summary>
    Private Sub cmbOrdenar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrdenar.SelectedIndexChanged
        Select Case cmbOrdenar.SelectedIndex
            Case 0
                OrdenarPor = "AlbaranesS.Codigo"
            Case 1
                OrdenarPor = "Clientes.Nombre"
            Case 2
                OrdenarPor = "AlbaranesS.Fecha"
            Case 3
                OrdenarPor = "AlbaranesS.Facturado"
            Case Else
                OrdenarPor = "AlbaranesS.Codigo"
        End Select
        GeneraTabla()
    End Sub


    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        Dim Serie As String
        If Not EventoCombo Then Exit Sub
        Serie = cmbSerie.Text
        If Serie = "<Todas>" Then
            FiltroSerie = ""
        Else
            ' The series is the first character of the code, compared in upper case; "<Todas>"
            ' removes the condition.
            FiltroSerie = " left(AlbaranesS.Codigo,1)='" & UCase(Replace(cmbSerie.Text, "'", "''")) & "' "
        End If
        GeneraTabla()
    End Sub


    Private Sub frmAlbaranes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' *************************************************************************************************
        ' Evento		: KeyPress del formulario
        ' Observaciones : Evita que al pulsar Return se cierre el formulario
        ' Recibe        :	KeyAscii : código de la tecla pulsada
        ' *************************************************************************************************

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then
                Exit Sub
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtAlbaran_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        FormatoTextBox(sender, 8 * 7)
        ' Builds a prefix match, so the text "A00" keeps codes beginning with A00. The list
        ' refreshes only on btnFiltrar or F8.
        Filtro = " AlbaranesS.Codigo LIKE '" & Replace(txtAlbaran.Text, "'", "''") & "%'"
    End Sub


    Private Sub btnFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        GeneraTabla()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' With several rows selected, NAlbaran is emptied, so viewing opens a new albarán, while
        ' adding stays enabled for the whole selection.
        If Tabla.SelectedItems.Count <= 0 Then
            NAlbaran = ""
            btnAñadir.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            NAlbaran = Tabla.SelectedItems(0).SubItems(1).Text
            btnAñadir.Enabled = True
        Else
            NAlbaran = ""
            btnAñadir.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears the selection-dependent state; called at Load and after each reload.
    ''' </summary>
    Private Sub Bloquear()
        NAlbaran = ""
        btnAñadir.Enabled = False
    End Sub


    Private Sub RellenaSeries()
        Dim sql As String
        EventoCombo = False
        ' With SeriesOcultas on, the combo offers only series whose IsVis is 1 or null, matching
        ' the condition GeneraTabla applies.
        If SeriesOcultas Then
            sql = "SELECT Serie FROM SeriesAlbaranes WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            sql = "SELECT Serie FROM SeriesAlbaranes ORDER BY Serie"
        End If
        ComboSQL3(sql, cmbSerie, "<Todas>")
        EventoCombo = True
    End Sub

    Private Function LeerNombreCli(ByVal NCliente As String) As String
        Dim Mconsulta As DataSet
        Dim montador As DataRow
        If NCliente = "" Then Return ""
        Mconsulta = New DataSet
        ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", Mconsulta)
        If Mconsulta.Tables(0).Rows.Count > 0 Then
            For Each montador In Mconsulta.Tables(0).Rows
                LeerNombreCli = ExtraeCampo(montador(0), , "dd/MM/yy")
            Next
        Else
            Return ""
        End If
    End Function

    Private Sub btnBuscarCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' *************************************************************************************************
        ' Evento		: Keydown del campo Cliente Normal
        ' Observaciones : Si se pulsa return se manda un tabulador
        ' *************************************************************************************************

        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
            Exit Sub
        End If
    End Sub

    Private Sub frmAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' *************************************************************************************************
        ' Evento		: Keydown del formulario
        ' *************************************************************************************************
        Select Case e.KeyCode
            Case Keys.F2
                If btnVer.Enabled Then VerAlbaran()
            Case Keys.F3
                If btnAñadir.Enabled Then Añadir()
            Case Keys.F8
                If btnFiltrar.Enabled And btnFiltrar.Visible Then btnFiltrar.PerformClick()
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                ' Tabla handles Enter itself in Tabla_KeyDown, and other controls pass it to
                ' SendEnter.
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            VerAlbaran()
        End If
    End Sub
    ''' <summary>
    ''' Enter on a single selected row opens it, like a double click.
    ''' </summary>
    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter And Tabla.SelectedItems.Count = 1 Then
            VerAlbaran()
        End If
    End Sub
End Class
