' Handles the point-of-sale form's button and grid events: it toggles four mode buttons between
' Navy and Brown, marks ticket lines as not charged, parks and recovers tickets per seller, and
' wires the grid's editing text box to autocomplete or numeric handlers. Most operations first
' read the seller number from characters 18 and 19 of btnVendedor's text, and stop with a warning
' when that slice is empty. Changes to ticket lines end by calling Calcular. Most buttons then
' return focus to txtBuscarCodigo through SetFocus2 so typing can continue. The EventoBuscar flag
' links the search box's KeyDown and KeyUp handlers, and closing the form shuts the display and
' PDA ports when their settings are on.
Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'Utilizamos una variable para no detectar el control ENTER si viene del lector

#End Region

#Region "Controles"

#End Region

#Region "Eventos del Formulario"

    ''' <summary>
    ''' The grid reuses its editing control between cells, so the shared TextodgConceptos field is
    ''' refreshed here and both TextChanged handlers are removed before one is added again; without
    ''' the removals each edit would stack another subscription. Only the first selected cell's
    ''' column decides which handler is attached, and columns other than the four named get none.
    ''' </summary>
    Private Sub lstTicket1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles lstTicket1.EditingControlShowing
        'Utilizaremos esta propiedad para obtener el Control de texto del Datagrid
        If lstTicket1.Rows.Count >= 1 Then
            TextodgConceptos = e.Control
            RemoveHandler TextodgConceptos.TextChanged, AddressOf TextodgTextoConceptos_TextChanged
            RemoveHandler TextodgConceptos.TextChanged, AddressOf TextodgNumeroConceptos_TextChanged
            'Ejecutamos el evento cuando cambie el Texto
            If (lstTicket1.Columns(lstTicket1.SelectedCells.Item(0).ColumnIndex).Name = "cConcepto1") Then
                Dim dtsTodosConceptos As New DataSet
                AddHandler TextodgConceptos.TextChanged, AddressOf TextodgTextoConceptos_TextChanged
                TextodgConceptos.AutoCompleteSource = AutoCompleteSource.CustomSource
                TextodgConceptos.AutoCompleteMode = AutoCompleteMode.SuggestAppend

                Dim col As New AutoCompleteStringCollection()
                ' The suggestion list is rebuilt from the Nombre of every Articulos row each time
                ' an edit starts in the concept column.
                ModuloComun.ConsultaSQL("SELECT * FROM Articulos", dtsTodosConceptos)
                For Each fila As DataRow In dtsTodosConceptos.Tables(0).Rows
                    col.Add(fila.Item("Nombre"))
                Next
                TextodgConceptos.AutoCompleteCustomSource = col
                TextodgConceptos.Show()
            ElseIf lstTicket1.Columns(lstTicket1.SelectedCells.Item(0).ColumnIndex).Name = "cCantidad1" Or lstTicket1.Columns(lstTicket1.SelectedCells.Item(0).ColumnIndex).Name = "cDto1" Or lstTicket1.Columns(lstTicket1.SelectedCells.Item(0).ColumnIndex).Name = "cPVP1" Then
                ' Quantity, discount and price columns turn autocomplete off, because the same
                ' control may still carry the concept column's settings, and they get the numeric
                ' handler instead.
                TextodgConceptos.AutoCompleteMode = AutoCompleteMode.None
                AddHandler TextodgConceptos.TextChanged, AddressOf TextodgNumeroConceptos_TextChanged
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a seller like the other operations, then shows dlgTickets modally with this form as
    ''' owner and disposes it once it closes.
    ''' </summary>
    Private Sub frmTPV_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackgroundImageChanged

        ' Mid returns an empty string when btnVendedor's text is shorter than 18 characters, which
        ' is how a missing seller is detected.
        If Mid(Me.btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dialogoTicketS As New dlgTickets()
        dialogoTicketS.Owner = Me
        dialogoTicketS.ShowDialog()
        dialogoTicketS.Dispose()

    End Sub

    Private Sub btnNoCobrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoCobrar.Click

        ' Acts only when exactly one cell is selected; otherwise nothing is toggled, but Calcular
        ' and the refocus below still run.
        If lstTicket1.SelectedCells.Count <> 1 Then
            'No Hay Ninguna Linea Seleccionada
        Else
            If Mid(Me.btnVendedor.Text, 18, 2) = "" Then
                MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The row's background colour is the not-charged marker: a row with the -16192 colour
            ' goes back to -1, and any other colour becomes -16192, so each press flips the line.
            ' Colours are compared by Name.
            Select Case lstTicket1.Rows(lstTicket1.SelectedCells(0).RowIndex).DefaultCellStyle.BackColor.Name
                Case Is = Color.FromArgb(-16192).Name
                    lstTicket1.Rows(lstTicket1.SelectedCells(0).RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(-1)
                Case Else
                    lstTicket1.Rows(lstTicket1.SelectedCells(0).RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(-16192)
            End Select
        End If
        Calcular()

        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Same toggle as btnNoCobrar_Click but for an explicit row index, so callers need not change
    ''' the grid's selection; NLinea must be a valid row index.
    ''' </summary>
    Private Sub NoCobrarLinea(ByVal NLinea As Integer)
        If Mid(Me.btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Select Case lstTicket1.Rows(NLinea).DefaultCellStyle.BackColor.Name
            Case Is = Color.FromArgb(-16192).Name
                lstTicket1.Rows(NLinea).DefaultCellStyle.BackColor = Color.FromArgb(-1)
            Case Else
                lstTicket1.Rows(NLinea).DefaultCellStyle.BackColor = Color.FromArgb(-16192)
        End Select
        Calcular()

        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Resets all four mode buttons to Navy, their off state, and empties the search box.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        btnCantidad.BackColor = Color.Navy
        btnModificar.BackColor = Color.Navy
        btnAlmacen.BackColor = Color.Navy
        btnDescripcion.BackColor = Color.Navy
        txtBuscarCodigo.Text = ""

        txtBuscarCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Navy means off and Brown means on; any colour other than Navy counts as on, so a click turns
    ''' it back to Navy. btnModificar, btnAlmacen and btnDescripcion use the same toggle.
    ''' </summary>
    Private Sub btnCantidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCantidad.Click
        Select Case Me.btnCantidad.BackColor.Name
            Case Is = Color.Navy.Name
                Me.btnCantidad.BackColor = Color.Brown
            Case Else
                Me.btnCantidad.BackColor = Color.Navy
        End Select

        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Select Case Me.btnModificar.BackColor.Name
            Case Is = Color.Navy.Name
                Me.btnModificar.BackColor = Color.Brown
            Case Else
                Me.btnModificar.BackColor = Color.Navy
        End Select

        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub txtBuscarCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscarCodigo.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Enter only triggers btnAñadir when KeyDown in this same box set EventoBuscar first; the flag
    ''' is cleared in both branches, so the next Enter needs a fresh KeyDown.
    ''' </summary>
    Private Sub txtBuscarCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyUp
        If e.KeyCode = Keys.Enter Then
            If EventoBuscar = False Then
                EventoBuscar = False
            Else
                EventoBuscar = False
                e.Handled = True
                Me.btnAñadir.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtBuscarCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            EventoBuscar = True
        End If
    End Sub

    Private Sub btnAlmacen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlmacen.Click
        Select Case Me.btnAlmacen.BackColor.Name
            Case Is = Color.Navy.Name
                Me.btnAlmacen.BackColor = Color.Brown
            Case Else
                Me.btnAlmacen.BackColor = Color.Navy
        End Select

        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnDescripcion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDescripcion.Click
        Select Case Me.btnDescripcion.BackColor.Name
            Case Is = Color.Navy.Name
                Me.btnDescripcion.BackColor = Color.Brown
            Case Else
                Me.btnDescripcion.BackColor = Color.Navy
        End Select

        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnAparcar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAparcar.Click

        If Mid(Me.btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Requires more than one grid row, the same threshold the Closing handler uses to decide a
        ' ticket is in progress.
        If Me.lstTicket1.Rows.Count > 1 Then 'Tiene que haber algun concepto ya que no podemos aparcar un ticket en blanco
            ' lbNTicket holds the 10-character prefix "VENTA Nº: " followed by the number, so Mid
            ' from position 11 yields the number, which must be exactly 13 characters long; the
            ' seller slice must also be numeric.
            If IsNumeric(Mid(Me.btnVendedor.Text, 18, 2)) And Len(Mid(Me.lbNTicket.Text, 11)) = 13 Then
                AparcarTicket(CInt(Mid(Me.btnVendedor.Text, 18, 2)), Mid(Me.lbNTicket.Text, 11))
                ' After parking, btnVenta keeps only its first 33 characters and a new number from
                ' SacarTicket is shown, starting the next sale.
                Me.btnVenta.Text = Mid(Me.btnVenta.Text, 1, 33)
                Me.lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Else
                MsgBox("EL Nº DE VENDEDOR O DE TICKET NO SON CORRECTOS", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("NO SE PUEDE APARCAR UN TICKET SIN CONCEPTOS", MsgBoxStyle.Exclamation)
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnDesAparcar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesAparcar.Click

        If Mid(Me.btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim existe As Boolean = False
        Dim dtsTickets As New DataSet
        ' Single quotes in the seller slice are doubled so the value stays inside the SQL string
        ' literal; any row found means the seller has parked tickets.
        ModuloComun.ConsultaSQL("SELECT Nticket FROM CabTicketAparc WHERE Vendedor='" & Replace(Mid(Me.btnVendedor.Text, 18, 2), "'", "''") & "'", dtsTickets)
        If dtsTickets.Tables(0).Rows.Count > 0 Then
            existe = True
        End If
        If Not existe Then
            MsgBox("NO EXISTEN TICKETS APARCADOS PARA EL VENDEDOR '" & Mid(Me.btnVendedor.Text, 18), MsgBoxStyle.Information)
            Exit Sub
        Else
            ' RecuperarTicket takes the seller as an Integer, so a non-numeric slice skips
            ' recovery without any message.
            If IsNumeric(Mid(Me.btnVendedor.Text, 18, 2)) Then
                RecuperarTicket(CInt(Mid(Me.btnVendedor.Text, 18, 2)))
            End If
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Only a grid with more than one row asks for confirmation; answering No cancels the close and
    ''' leaves both ports as they are.
    ''' </summary>
    Private Sub frmTPV_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If lstTicket1.Rows.Count > 1 Then
            If MsgBox("¿Desea salir de la ventana de TPV y perder el ticket actual?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Each port is closed only when it is enabled in Comun.Ticket and currently open, so a
        ' port that was never opened is left alone.
        If Comun.Ticket.Visor Then
            If Me.ComVisor.PortOpen Then
                Me.ComVisor.PortOpen = False
            End If
        End If

        If Comun.Ticket.PDA Then
            If Me.ComPDA.PortOpen Then
                Me.ComPDA.PortOpen = False
            End If
        End If
    End Sub
#End Region

End Class
