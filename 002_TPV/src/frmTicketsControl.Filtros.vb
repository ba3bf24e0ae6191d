' Builds the SQL filter fragments, keeps the button states in step with the selected rows, and
' carries out the accounting toggles and printing for a form with a tickets tab (0), a
' cash-closings tab (1) and an entries/exits tab. The combo and text handlers only write condition
' strings into shared fields such as Filtro, FiltroVendedor, FiltroSerie, FiltroTerminal,
' FiltroTerminal2, FiltroTerminal3 and FiltroVendedor3, which GeneraTabla reads. The list is
' reloaded when btnFiltrar is clicked, when the tab changes, or when the entries/exits vendor
' combo changes while EventoCombo is True. Selection handlers set NTicket, TotalTicket and the
' Ver/Eliminar/Contabilizar buttons. The toolbar and the function keys send the user to the same
' VerTicket, Eliminar, Contabilidad and Imprimir routines.
Imports Controles
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches between the client and ticket search panels and rebuilds the single shared Filtro
    ''' field for the chosen mode. Clearing the other box raises its TextChanged handler, which
    ''' writes its own Filtro, so the assignment after the clear must stay last to win.
    ''' </summary>
    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        Select Case cmbFiltro.SelectedIndex
            Case 0
                pClientes.Visible = True
                pTickets.Visible = False
                txtTicket.Text = ""
                ' Single quotes are doubled and a trailing % makes this a prefix match, so "00012"
                ' gives " AND CabTicket.Cliente LIKE '00012%'" and an empty box matches every
                ' client.
                Filtro = " AND CabTicket.Cliente LIKE '" & Replace(txtCliente.Text, "'", "''") & "%'"
            Case 1
                pClientes.Visible = False
                pTickets.Visible = True
                txtCliente.Text = ""
                Filtro = " AND CabTicket.NTicket LIKE '" & Replace(txtTicket.Text, "'", "''") & "%'"
        End Select
    End Sub

    ''' <summary>
    ''' Opens the client search dialog modally, then copies its client number and name back to the
    ''' form. Setting txtCliente.Text raises txtCliente_TextChanged, which rebuilds Filtro and may
    ''' look up the label text; the next line then replaces that label with the dialog's name.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim Formulario As New dlgBuscarCliente
        Formulario.Owner = Me
        Formulario.ShowDialog()
        txtCliente.Text = Formulario.NCliente
        lblCliente.Text = Formulario.Nombre
    End Sub

    Private Sub frmFacturar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize, so the control box stays hidden whatever the window state.
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' An empty FiltroVendedor means no vendor condition. Any other item is read as "Nombre -
    ''' Codigo", and its last two characters are the vendor code, so "Ana - 07" gives " AND
    ''' CabTicket.Vendedor='07' ".
    ''' </summary>
    Private Sub cmbVendedores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVendedores.SelectedIndexChanged
        Select Case cmbVendedores.Text
            Case "<Todos>"
                FiltroVendedor = ""
            Case Else
                FiltroVendedor = " AND CabTicket.Vendedor='" & Replace(Strings.Right(cmbVendedores.Text, 2), "'", "''") & "' "
        End Select
    End Sub

    ''' <summary>
    ''' Index 1, 2 or 3 restricts tickets to those whose number starts with T, D or R. Index 0, or
    ''' no selection (-1), clears the series filter.
    ''' </summary>
    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        Select Case cmbSerie.SelectedIndex
            Case 1
                FiltroSerie = " AND left(CabTicket.NTicket,1)='T' "
            Case 2
                FiltroSerie = " AND left(CabTicket.NTicket,1)='D' "
            Case 3
                FiltroSerie = " AND left(CabTicket.NTicket,1)='R' "
            Case Else
                FiltroSerie = ""
        End Select
    End Sub


    ''' <summary>
    ''' Swallows Enter keystrokes at form level so they make no default key handling, except while
    ''' txtObservaciones has focus, where Enter is let through.
    ''' </summary>
    Private Sub frmTicketsControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = System.Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then
                Exit Sub
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        ' Rebuilds the client prefix filter on each edit. The name lookup runs only at exactly
        ' five characters, the length txtCliente_LostFocus pads numeric input to; any other length
        ' blanks the label.
        FormatoTextBox(sender, 1)
        Filtro = " AND CabTicket.Cliente LIKE '" & Replace(txtCliente.Text, "'", "''") & "%'"
        If Len(txtCliente.Text) = 5 Then
            lblCliente.Text = LeerNombreCli(txtCliente.Text)
        Else
            lblCliente.Text = ""
        End If
    End Sub

    Private Sub txtTicket_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTicket.TextChanged
        ' Each edit of the ticket box rebuilds the same shared Filtro as a prefix match on the
        ' ticket number. This replaces any client filter written before it.
        FormatoTextBox(sender, 56)
        Filtro = " AND CabTicket.Nticket LIKE '" & Replace(txtTicket.Text, "'", "''") & "%'"
    End Sub

    Private Sub btnFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' With no selection, everything is disabled. With exactly one row, the ticket number (column
    ''' 1) and total (column 6) are stored and all actions are enabled. With several rows, NTicket
    ''' is cleared so only the multi-row actions, delete and accounting, stay enabled.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count <= 0 Then


            NTicket = ""
            TotalTicket = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = False
            btnContabilizar.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            NTicket = Tabla.SelectedItems(0).SubItems(1).Text
            TotalTicket = Tabla.SelectedItems(0).SubItems(6).Text
            btnVer.Enabled = True
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = True
        Else


            NTicket = ""
            TotalTicket = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the single-ticket selection state and disables the three action buttons. TotalTicket
    ''' is left as it is.
    ''' </summary>
    Private Sub Bloquear()
        NTicket = ""
        btnVer.Enabled = False
        btnEliminar.Enabled = False
        btnContabilizar.Enabled = False
    End Sub


    Private Sub RellenaVendedores()

        cmbVendedores.Items.Clear()
        cmbVendEntSal.Items.Clear()

        Dim ds As DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", ds)

        Dim fila As DataRow
        If ds.Tables(0).Rows.Count > 0 Then
            cmbVendedores.Items.Add("<Todos>")
            cmbVendEntSal.Items.Add("<Todos>")
            For Each fila In ds.Tables(0).Rows
                cmbVendedores.Items.Add(ExtraeCampo(fila("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(fila("Codigo"), "", "dd/MM/yy"))
                cmbVendEntSal.Items.Add(ExtraeCampo(fila("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(fila("Codigo"), "", "dd/MM/yy"))
            Next
            ' Selecting index 0 raises the SelectedIndexChanged handlers, which reset the vendor
            ' filters to empty. For cmbVendEntSal this also calls GeneraTabla when EventoCombo is
            ' True.
            cmbVendedores.SelectedIndex = 0
            cmbVendEntSal.SelectedIndex = 0
        End If

    End Sub

    Private Sub RellenaTerminales()

        cmbTerminales.Items.Clear()
        cmbTermCierres.Items.Clear()
        cmbTermEntSal.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTermEntSal.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        cmbTermCierres.Items.Add("Terminal Local - " & CodigoTerminal)
        cmbTermEntSal.Items.Add("Terminal Local - " & CodigoTerminal)

        Dim ds As DataSet
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' Order BY Descripcion", ds)

        Dim fila As DataRow
        If ds.Tables(0).Rows.Count > 0 Then


            For Each fila In ds.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(fila("NTerminal"), "", "dd/MM/yy"))
                cmbTermCierres.Items.Add(ExtraeCampo(fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(fila("NTerminal"), "", "dd/MM/yy"))
                cmbTermEntSal.Items.Add(ExtraeCampo(fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(fila("NTerminal"), "", "dd/MM/yy"))
            Next
        End If

        ' Safe on an empty query result because each combo already holds at least the local
        ' terminal item.
        cmbTerminales.SelectedIndex = 0
        cmbTermCierres.SelectedIndex = 0
        cmbTermEntSal.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Returns "" for an empty number or when no client matches. If several rows come back, the
    ''' loop leaves the name from the last row.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String


        If NCliente = "" Then
            LeerNombreCli = ""
        Else

            Dim ds As New DataSet
            ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", ds)

            Dim fila As DataRow
            If ds.Tables(0).Rows.Count > 0 Then
                For Each fila In ds.Tables(0).Rows
                    LeerNombreCli = ExtraeCampo(fila(0), "", "dd/MM/yy")
                Next
            Else
                LeerNombreCli = ""
            End If
        End If

    End Function

    Private Sub btnBuscarCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnBuscarCliente.KeyDown
        ' Key code 13 is Enter. It is passed to SendEnter instead of pressing the button.
        If e.KeyCode = 13 Then
            SendEnter(Me)
        End If
    End Sub


    ''' <summary>
    ''' Function-key shortcuts mirror the toolbar: F2 (113) views, F4 (115) deletes, F10 (121)
    ''' toggles accounting, Esc (27) closes, and Enter (13) goes to SendEnter. Each action runs only
    ''' when its button allows it. F10 checks only Enabled, but TabControl1_SelectedIndexChanged
    ''' disables btnContabilizar whenever it hides it.
    ''' </summary>
    Private Sub frmFacturar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case 113
                If btnVer.Enabled = True And btnVer.Visible = True Then
                    VerTicket()
                End If
            Case 115
                If btnEliminar.Enabled = True And btnEliminar.Visible = True Then
                    Eliminar()
                End If
            Case 121
                If btnContabilizar.Enabled = True Then
                    Contabilidad()
                End If

            Case 27
                Me.Close()
            Case 13
                ' Enter is left alone in txtObservaciones and in Tabla, whose own KeyDown handler
                ' opens the ticket.
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then
                    Exit Sub
                End If
                SendEnter(Me)
        End Select
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            VerTicket()
        End If
    End Sub


    Private Sub Tabla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        ' Opens the ticket on Enter whatever the number of selected rows.
        If e.KeyCode = 13 Then VerTicket()
    End Sub

    ''' <summary>
    ''' Adds up columns 8 to 11 of every row in Tabla, not only the selected ones. Text that is not
    ''' numeric counts as "0" through TextoNumerico. Each result is shown with two decimals, so 12.5
    ''' and 7.25 show as "19.75".
    ''' </summary>
    Private Sub Calcular()
        Dim i As Integer

        Dim Neto As Object = 0
        Dim Desc As Object = 0
        Dim Cob As Object = 0
        Dim Pend As Double = 0

        For i = 0 To Tabla.Items.Count - 1
            Neto += CDbl(TextoNumerico(Tabla.Items(i).SubItems(8).Text, "0", -1))
            Desc += CDbl(TextoNumerico(Tabla.Items(i).SubItems(9).Text, "0", -1))
            Cob += CDbl(TextoNumerico(Tabla.Items(i).SubItems(10).Text, "0", -1))
            Pend += CDbl(TextoNumerico(Tabla.Items(i).SubItems(11).Text, "0", -1))
        Next

        lblTotalNeto.Text = Format(Neto, "0.00")
        lbTotalDesc.Text = Format(Desc, "0.00")
        lbTotalCob.Text = Format(Cob, "0.00")
        lbTotalPend.Text = Format(Pend, "0.00")


    End Sub

    ''' <summary>
    ''' Pads a numeric client number to five digits, so "12" becomes "00012". The new text raises
    ''' TextChanged again, and at five characters that runs the name lookup.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        If IsNumeric(txtCliente.Text) = True Then
            txtCliente.Text = Format(CInt(txtCliente.Text), "00000")
        End If
    End Sub


    Private Sub txtCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = 13 Then
            SendEnter(Me)
        End If
    End Sub

    ''' <summary>
    ''' Flips the accounting flag of each selected row on the active tab (tickets in CabTicket by
    ''' NTicket, closings in Movimientos by Fila) after a Yes/No confirmation. The row's image index
    ''' is the state: 21 becomes Contabilizado '1' with "Si" and image 22, and any other index
    ''' becomes '0' with "No" and image 21. Rows are updated in place without reloading the list.
    ''' Other tabs do nothing.
    ''' </summary>
    Private Sub Contabilidad()

        If TabControl1.SelectedIndex = 0 Then


            If Tabla.SelectedItems.Count < 1 Then
                Exit Sub
            End If

            If MsgBox("¿Confirma marcar/Desmarcar los tickets como contabilizados?" & vbCrLf & "Los tickets contabilizados se marcaran como no contabilizados y viceversa.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                For Each ElemLista As ListViewItem In Tabla.SelectedItems
                    If ElemLista.ImageIndex = 21 Then

                        EjecutaSQL("UPDATE CabTicket SET Contabilizado='1' WHERE NTicket='" & Replace(ElemLista.SubItems(1).Text, "'", "''") & "'", True)
                        ElemLista.Text = "Si"
                        ElemLista.ImageIndex = 22
                        ElemLista.BackColor = Color.FromArgb(-20304)
                    Else
                        EjecutaSQL("UPDATE CabTicket SET Contabilizado='0' where NTicket='" & Replace(ElemLista.SubItems(1).Text, "'", "''") & "'", True)
                        ElemLista.Text = "No"
                        ElemLista.ImageIndex = 21
                        ElemLista.BackColor = Color.FromArgb(-5177424)
                    End If
                Next
            End If


        ElseIf TabControl1.SelectedIndex = 1 Then


            If lstCierres.SelectedItems.Count < 1 Then Exit Sub

            If MsgBox("¿Confirma marcar/Desmarcar los cierres de caja como contabilizados?" & vbCrLf & "Los cierres contabilizados se marcaran como no contabilizados y viceversa.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                For Each ElemLista As ListViewItem In lstCierres.SelectedItems

                    If ElemLista.ImageIndex = 21 Then

                        EjecutaSQL("UPDATE Movimientos SET Contabilizado='1' WHERE Fila='" & Replace(ElemLista.SubItems(1).Text, "'", "''") & "'", True)
                        ElemLista.Text = "Si"
                        ElemLista.ImageIndex = 22
                        ElemLista.BackColor = Color.FromArgb(-20304)

                    Else
                        EjecutaSQL("UPDATE Movimientos SET Contabilizado='0' where Fila='" & Replace(ElemLista.SubItems(1).Text, "'", "''") & "'", True)
                        ElemLista.Text = "No"
                        ElemLista.ImageIndex = 21
                        ElemLista.BackColor = Color.FromArgb(-5177424)
                    End If
                Next

            End If

        End If


    End Sub


    Private Sub Imprimir()
        ' Index 0, or -1 when no tab is selected, prints tickets; 1 prints closings; any other tab
        ' prints entries/exits.
        If TabControl1.SelectedIndex <= 0 Then
            ImprimirTickets()
        ElseIf TabControl1.SelectedIndex = 1 Then
            ImprimirCierres()
        Else
            ImprimirEntSal()
        End If

    End Sub

    ''' <summary>
    ''' Copies every row of Tabla, not only the selection, into the TicketsControl table of a new
    ''' Dataset1. It adds one Condiciones row describing the terminal and date range, then shows the
    ''' ListaTickets report modally in dlgImprimir. Column 6 must parse as a date and columns 9 to
    ''' 11 as numbers, or CDate/CDbl throw. Column 8 is not copied.
    ''' </summary>
    Private Sub ImprimirTickets()


        Dim Dataset As New Dataset1

        Dim Condicion As String = ""
        ' Dates are printed as dd/MM/yy, so the range reads like "Desde la fecha: 01/02/24" in the
        ' report header.
        Condicion = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & "Desde la fecha: " & Format(dpDesde.Value, "dd/MM/yy") & vbCrLf & "Hasta la fecha: " & Format(dpHasta.Value, "dd/MM/yy")

        For Each Elem As ListViewItem In Tabla.Items
            Dataset.TicketsControl.AddTicketsControlRow(Elem.SubItems(0).Text, Elem.SubItems(1).Text, Elem.SubItems(2).Text, Elem.SubItems(3).Text, Elem.SubItems(4).Text, Elem.SubItems(5).Text, CDate(Elem.SubItems(6).Text), CSng(TextoNumerico(Elem.SubItems(7).Text, "0", -1)), CSng(CDbl(Elem.SubItems(9).Text)), CSng(CDbl(Elem.SubItems(10).Text)), CSng(CDbl(Elem.SubItems(11).Text)))
        Next

        Dataset.Condiciones.AddCondicionesRow(Condicion)

        'Una vez cargado el dataset, pasamos a mostrar el informe

        Dim f As New dlgImprimir
        f.Owner = Me
        'Seleccionamos el informe a visualizar
        Dim r As New ListaTickets
        'asignamos el dataset cargado al informe
        r.SetDataSource(Dataset)
        'Asignamos el informe al visor
        f.Impresora.ReportSource = r
        'Refrescamos
        f.Impresora.Refresh()
        'Mostramos el resultado
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same flow as ImprimirTickets for lstCierres into CierresControl and the ListaCierres report.
    ''' It copies columns 0 to 3, 5, 6 and 8; column 2 must be a date and column 8 a number.
    ''' </summary>
    Private Sub ImprimirCierres()

        Dim Dataset As New Dataset1

        Dim Condicion As String = ""

        Condicion = "Terminal: " & cmbTermCierres.SelectedItem & vbCrLf & "Desde la fecha: " & Format(dpDesdeCierres.Value, "dd/MM/yy") & vbCrLf & "Hasta la fecha: " & Format(dpHastaCierres.Value, "dd/MM/yy")


        For Each Elem As ListViewItem In lstCierres.Items
            Dataset.CierresControl.AddCierresControlRow(Elem.SubItems(0).Text, Elem.SubItems(1).Text, CDate(Elem.SubItems(2).Text), Elem.SubItems(3).Text, Elem.SubItems(5).Text, Elem.SubItems(6).Text, CDbl(Elem.SubItems(8).Text))
        Next

        Dataset.Condiciones.AddCondicionesRow(Condicion)

        'Una vez cargado el dataset, pasamos a mostrar el informe
        Dim f As New dlgImprimir
        f.Owner = Me
        'Seleccionamos el informe a visualizar
        Dim r As New ListaCierres
        'asignamos el dataset cargado al informe
        r.SetDataSource(Dataset)
        'Asignamos el informe al visor
        f.Impresora.ReportSource = r
        'Refrescamos
        f.Impresora.Refresh()
        'Mostramos el resultado
        f.ShowDialog()

    End Sub


    ''' <summary>
    ''' Sums column 9 of lstEntSal: rows whose column 2 reads exactly "Entrada" count as entries,
    ''' and every other row counts as an exit. The balance is entries minus exits, so 100 in and 30
    ''' out show 70. The labels get the default number-to-text conversion, not the "0.00" format
    ''' used in Calcular.
    ''' </summary>
    Private Sub calculaTotales()
        Dim elem As ListViewItem
        Dim TotalE As Double
        Dim TotalS As Double
        For Each elem In lstEntSal.Items
            If elem.SubItems(2).Text = "Entrada" Then
                TotalE = TotalE + elem.SubItems(9).Text
            Else
                TotalS = TotalS + elem.SubItems(9).Text
            End If
        Next

        lbTotSal.Text = TotalS
        lbTotEnt.Text = TotalE
        lbSaldo.Text = TotalE - TotalS

    End Sub


    ''' <summary>
    ''' Same flow as ImprimirTickets for lstEntSal into MovimControl and the ListaMovimientos
    ''' report. It copies columns 1 to 7 and the amount in column 9; column 4 must parse as a date.
    ''' </summary>
    Private Sub ImprimirEntSal()

        Dim Dataset As New Dataset1

        Dim Condicion As String = ""

        Condicion = "Terminal: " & cmbTermEntSal.SelectedItem & vbCrLf & "Desde la fecha: " & Format(dpDesdeEntSal.Value, "dd/MM/yy") & vbCrLf & "Hasta la fecha: " & Format(dpHastaEntSal.Value, "dd/MM/yy")


        For Each Elem As ListViewItem In lstEntSal.Items
            Dataset.MovimControl.AddMovimControlRow(Elem.SubItems(1).Text, Elem.SubItems(2).Text, Elem.SubItems(3).Text, CDate(Elem.SubItems(4).Text), Elem.SubItems(5).Text, Elem.SubItems(6).Text, Elem.SubItems(7).Text, CDbl(Elem.SubItems(9).Text))
        Next

        Dataset.Condiciones.AddCondicionesRow(Condicion)

        'Una vez cargado el dataset, pasamos a mostrar el informe
        Dim f As New dlgImprimir
        f.Owner = Me
        'Seleccionamos el informe a visualizar
        Dim r As New ListaMovimientos
        'asignamos el dataset cargado al informe
        r.SetDataSource(Dataset)
        'Asignamos el informe al visor
        f.Impresora.ReportSource = r
        'Refrescamos
        f.Impresora.Refresh()
        'Mostramos el resultado
        f.ShowDialog()

    End Sub

    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged

    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged

    End Sub

    ''' <summary>
    ''' Maps toolbar button positions to actions: 1 closes, 3 views, 4 deletes, 6 toggles
    ''' accounting, 8 prints. Clicks at any other position are ignored. Unlike the function keys,
    ''' these run without checking the button's Enabled state.
    ''' </summary>
    Private Sub BarraTipo_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick

        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : VerTicket()
            Case 4 : Eliminar()
            Case 6 : Contabilidad()
            Case 8 : Imprimir()
        End Select
    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        Select Case cmbTerminales.Text
            Case "<Todos>"
                FiltroTerminal = ""
            Case Else
                ' Matches tickets whose fourth and fifth characters equal the terminal code: the
                ' three underscores accept any first three characters. For "Terminal Local - 02"
                ' the condition is left(NTicket,5) like '___02'.
                FiltroTerminal = " AND left(CabTicket.NTicket,5) like '___" & Replace(Strings.Right(cmbTerminales.Text, 2), "'", "''") & "' "
        End Select
    End Sub


    ''' <summary>
    ''' Every tab change clears the single-ticket state and disables the actions until a row is
    ''' selected again, then reloads the list for the new tab through GeneraTabla. View and
    ''' accounting are shown only on tabs 0 and 1; delete stays visible on every tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Or TabControl1.SelectedIndex = 1 Then
            btnVer.Visible = True
            btnContabilizar.Visible = True

            NTicket = ""
            TotalTicket = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = False
            btnContabilizar.Enabled = False

        Else
            btnVer.Visible = False

            NTicket = ""
            TotalTicket = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = False
            btnContabilizar.Visible = False
            btnContabilizar.Enabled = False
        End If

        GeneraTabla()
    End Sub

    Private Sub dpDesdeCierres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesdeCierres.ValueChanged

    End Sub

    Private Sub dpHastaCierres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHastaCierres.ValueChanged

    End Sub


    Private Sub cmbTermCierres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTermCierres.SelectedIndexChanged
        If Len(cmbTermCierres.Text) <= 3 Then Exit Sub
        FiltroTerminal2 = " AND Movimientos.CodTerminal='" & Replace(Strings.Right(cmbTermCierres.Text, 2), "'", "''") & "' "
    End Sub
    Private Sub cmbSeriesCierres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeriesCierres.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same button rules as Tabla, except NTicket and TotalTicket are not touched. Viewing needs
    ''' exactly one closing; delete and accounting work on one or more.
    ''' </summary>
    Private Sub lstCierres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCierres.SelectedIndexChanged
        If lstCierres.SelectedItems.Count <= 0 Then
            btnContabilizar.Enabled = False
            btnEliminar.Enabled = False
            btnVer.Enabled = False
        ElseIf lstCierres.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = True
            btnVer.Enabled = True
        Else
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = True
            btnVer.Enabled = False
        End If
    End Sub


    Private Sub dpDesdeEntSal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesdeEntSal.ValueChanged

    End Sub

    Private Sub dpHastaEntSal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHastaEntSal.ValueChanged

    End Sub

    Private Sub cmbTermEntSal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTermEntSal.SelectedIndexChanged
        Select Case cmbTERMentsal.Text
            Case "<Todos>"
                FiltroTerminal3 = ""
            Case Else
                FiltroTerminal3 = " AND Movimientos.CodTerminal='" & Replace(Strings.Right(cmbTermEntSal.Text, 2), "'", "''") & "' "
        End Select

    End Sub

    ''' <summary>
    ''' Builds the vendor condition for entries/exits the same way. Unlike the other filter combos,
    ''' it reloads the list at once, but only while EventoCombo is True.
    ''' </summary>
    Private Sub cmbVendEntSal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVendEntSal.SelectedIndexChanged
        Select Case cmbVendEntsal.Text
            Case "<Todos>"
                FiltroVendedor3 = ""
            Case Else
                FiltroVendedor3 = " AND Movimientos.CodVendedor='" & Replace(Strings.Right(cmbVendEntsal.Text, 2), "'", "''") & "' "
        End Select

        If EventoCombo = False Then Exit Sub

        GeneraTabla()
    End Sub

    Private Sub cmbSerieEntSal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerieEntsal.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only delete applies to entries/exits. It is enabled for any selection of one or more rows.
    ''' </summary>
    Private Sub lstEntSal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEntSal.SelectedIndexChanged
        If lstEntSal.SelectedItems.Count <= 0 Then
            btnEliminar.Enabled = False
        ElseIf lstEntSal.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
        Else
            btnEliminar.Enabled = True
        End If
    End Sub

End Class
