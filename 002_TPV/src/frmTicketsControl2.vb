''' <summary>
''' Lists sale and return tickets from CabTicket in the Tabla list view for a date range, narrowed
''' by terminal, seller, series and customer or ticket-number filters. Each combo, date picker and
''' text box handler stores its SQL fragment in a private field, and GeneraTabla joins these
''' fragments into the query. GeneraTabla then refills the rows, reselects the previously selected
''' ticket and calls Calcular for the footer totals. Selecting a row enables the buttons, and
''' function keys, toolbar buttons and double-clicks lead to VerTicket, Eliminar and Contabilidad.
''' Evento holds back reloads while Load sets the combos, and annulling a ticket reverses its stock
''' effect before its rows are deleted.
''' </summary>
Public Class frmTicketsControl2

    ''' <summary>
    ''' Column expression placed after ORDER BY. cmbOrdenar sets it; Load's SelectedIndex = 0 gives
    ''' it CabTicket.NTicket before the first query runs.
    ''' </summary>
    Private OrdenarPor As String
    ''' <summary>
    ''' While False, GeneraTabla and the date handlers return at once. Load clears it so the change
    ''' handlers fired by filling the combos only set their filter fields and run no query.
    ''' </summary>
    Private Evento As Boolean = True
    ''' <summary>
    ''' Customer-code or ticket-number LIKE fragment. GeneraTabla adds it only when OpcionFiltrar is
    ''' checked.
    ''' </summary>
    Private Filtro As String
    ''' <summary>
    ''' Restricts rows by the first letter of the ticket number: T for tickets, D for returns, empty
    ''' for both.
    ''' </summary>
    Private FiltroSerie As String
    Private NTicket As String
    Private TotalTicket As String = ""
    Private EventoCombo As Boolean = True
    Private FiltroVendedor As String
    Private FiltroTerminal As String
    ''' <summary>
    ''' Taken from the first Terminal row in Load. GeneraTabla and the combo handlers declare their
    ''' own local Codigo, which hides this field inside them.
    ''' </summary>
    Private Codigo As String


    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens a non-modal dlgVerTicket for the single selected row, passing its ticket number from
    ''' subitem 1. A number starting with D is titled as a return.
    ''' </summary>
    Private Sub VerTicket()
        If Tabla.SelectedItems.Count <> 1 Then
            MsgBox("Seleccione un ticket para poder verlo", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim frm As New dlgVerTicket
        frm.Owner = Me
        frm.CodTicket = Tabla.SelectedItems(0).SubItems(1).Text
        If Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) = "D" Then
            frm.Text = "Devolución Nº " & Tabla.SelectedItems(0).SubItems(1).Text
        Else
            frm.Text = "Ticket Nº " & Tabla.SelectedItems(0).SubItems(1).Text
        End If
        frm.Show()

    End Sub
    Private Sub Eliminar()
        ' Acts only when exactly one row is selected and its ticket number is 13 characters long;
        ' otherwise it does nothing and shows no message.
        If Tabla.SelectedItems.Count = 1 And Len(Tabla.SelectedItems(0).SubItems(1).Text) = 13 Then
            Dim Res As MsgBoxResult = MsgBox("¿Está seguro de anular el ticket seleccionado?", MsgBoxStyle.YesNo)
            If Res = MsgBoxResult.Yes Then
                AnularTicket()
            End If
        End If
    End Sub
    Private Sub AnularTicket()
        ' Stock is adjusted first because RegularStock reads the ticket's lines from Tickets,
        ' which the DELETE below removes. A D prefix marks a return, so the stock is lowered
        ' instead of raised.
        RegularStock(Tabla.SelectedItems(0).SubItems(1).Text, IIf(Mid(Tabla.SelectedItems(0).SubItems(1).Text, 1, 1) = "D", True, False))
        EjecutaSQL("DELETE FROM CabTicket WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'")
        EjecutaSQL("DELETE FROM Tickets WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'")
        EjecutaSQL("DELETE FROM Movimientos WHERE Ticket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'")
        ' Reloads so the annulled ticket drops out of the list and out of the totals.
        Call GeneraTabla()
    End Sub
    ''' <summary>
    ''' For each line of the ticket, finds the stock row with the same article, warehouse, size
    ''' group, size, colour group and colour, and writes back its quantity adjusted by the line
    ''' quantity. For a sale the quantity goes back into stock; for a return it is taken out. With
    ''' stock 10 and a line of 2, annulling a sale gives 12 and annulling a return gives 8. Lines
    ''' with no matching stock row are skipped, and no stock row is created.
    ''' </summary>
    Public Sub RegularStock(ByVal AñaTicket As String, ByVal Devolucion As Boolean)
        Dim DATS As New DataSet
        Dim DATS1 As DataSet
        Dim Cantidad As Double
        ConsultaSQL("select * from Tickets where NTicket='" & TextoSQL(AñaTicket) & "' order by indice ", DATS1, 20)
        For Each DATF1 As DataRow In DATS1.Tables(0).Rows
            ' isnull on the column side makes a NULL size or colour match a line whose value is
            ' empty.
            ConsultaSQL("select * from stock where  codarticulo='" + TextoSQL(ExtraeCampo(DATF1("CodArticulo"), "", "dd/MM/yy")) + "' and codalmacen='" + TextoSQL(ExtraeCampo(DATF1("CodAlmacen"), "", "dd/MM/yy")) + "' and isnull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(DATF1("GrupoTallas"), "", "dd/MM/yy")) + "' and isnull(Talla,'')='" + TextoSQL(ExtraeCampo(DATF1("Talla"), "", "dd/MM/yy")) + "' and isnull(GrupoColores,'')='" + TextoSQL(ExtraeCampo(DATF1("GrupoColores"), "", "dd/MM/yy")) + "' and isnull(Color,'')='" + TextoSQL(ExtraeCampo(DATF1("Color"), "", "dd/MM/yy")) + "' ", DATS, 20)
            If DATS.Tables(0).Rows.Count > 0 Then
                If Devolucion Then
                    Cantidad = ExtraeCampo(DATS.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(DATF1("Cantidad"), 0, "dd/MM/yy")
                    ' The new quantity comes from the first matching row only, but the UPDATE uses
                    ' the same keys, so it writes to every matching row. Str always writes a point
                    ' as the decimal separator.
                    EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where  codarticulo='" + TextoSQL(ExtraeCampo(DATF1("CodArticulo"), "", "dd/MM/yy")) + "' and isnull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(DATF1("GrupoTallas"), "", "dd/MM/yy")) + "' and isnull(Talla,'')='" + TextoSQL(ExtraeCampo(DATF1("Talla"), "", "dd/MM/yy")) + "' and isnull(GrupoColores,'')='" + TextoSQL(ExtraeCampo(DATF1("GrupoColores"), "", "dd/MM/yy")) + "' and isnull(Color,'')='" + TextoSQL(ExtraeCampo(DATF1("Color"), "", "dd/MM/yy")) + "' and codalmacen='" + TextoSQL(ExtraeCampo(DATF1("CodAlmacen"), "", "dd/MM/yy")) + "' ")
                Else
                    Cantidad = ExtraeCampo(DATS.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(DATF1("Cantidad"), 0, "dd/MM/yy")
                    EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where  codarticulo='" + TextoSQL(ExtraeCampo(DATF1("CodArticulo"), "", "dd/MM/yy")) + "' and isnull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(DATF1("GrupoTallas"), "", "dd/MM/yy")) + "' and isnull(Talla,'')='" + TextoSQL(ExtraeCampo(DATF1("Talla"), "", "dd/MM/yy")) + "' and isnull(GrupoColores,'')='" + TextoSQL(ExtraeCampo(DATF1("GrupoColores"), "", "dd/MM/yy")) + "' and isnull(Color,'')='" + TextoSQL(ExtraeCampo(DATF1("Color"), "", "dd/MM/yy")) + "' and codalmacen='" + TextoSQL(ExtraeCampo(DATF1("CodAlmacen"), "", "dd/MM/yy")) + "' ")
                End If
            End If
            ' DATS is reused for every line, so it is cleared before the next line's stock lookup.
            DATS.Clear()

        Next
        DATS1.Clear()
    End Sub


    Private Sub frmTicketsControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DatosTer As New DataSet
        ConsultaSQL("SELECT * FROM Terminal", DatosTer, 20)
        If DatosTer.Tables(0).Rows.Count > 0 Then
            Codigo = ExtraeCampo(DatosTer.Tables(0).Rows(0)("Codigo"), "", "dd/MM/yy")
        End If
        ' Combos are filled and set to their first entries while Evento is False, so their
        ' handlers set OrdenarPor and the filter fields without running queries; then one
        ' GeneraTabla loads the list.
        Evento = False
        RellenaTerminales()
        RellenaVendedores()
        cmbSerie.SelectedIndex = 0
        cmbFiltro.SelectedIndex = 0
        cmbOrdenar.SelectedIndex = 0
        Evento = True
        GeneraTabla()
        ' Leaves the buttons disabled until the user selects a row.
        Bloquear()
        OpcionNinguno.Focus()
    End Sub

    ''' <summary>
    ''' Checking only shows the filter panel, and btnFiltrar applies it. Unchecking reloads at once
    ''' without Filtro.
    ''' </summary>
    Private Sub OpcionFiltrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionFiltrar.CheckedChanged
        If OpcionFiltrar.Checked Then
            pFiltro.Visible = True
        Else
            pFiltro.Visible = False
            GeneraTabla()
        End If
    End Sub
    ''' <summary>
    ''' Remembers the selected ticket, runs one of two queries built from the date pickers and
    ''' filter fields, and rebuilds every row. It then restores the selection and recalculates the
    ''' footer.
    ''' </summary>
    Public Sub GeneraTabla()
        Dim DatosFacturas As String
        Dim DatosT As DataSet
        Dim DatosC As DataSet
        Dim NomCliente As String
        Dim Codigo As Integer
        Dim SNTicket As String

        If Evento = False Then Exit Sub

        ' The ticket number is saved now because Items.Clear below drops the selection.
        If Tabla.SelectedItems.Count() > 0 Then
            SNTicket = Tabla.SelectedItems(0).SubItems(1).Text
        Else
            SNTicket = ""
        End If
        Tabla.BeginUpdate()
        If OpcionFiltrar.Checked Then
            ' The LEFT JOIN to Movimientos can repeat a header once per movement, and the GROUP BY
            ' folds those copies back into one row. CabTicket.Total is in the GROUP BY so ordering
            ' by it stays valid. The upper bound is dpHasta plus one day, so a Hasta of the 7th
            ' gives the 8th and includes times during the 7th. The last column shows PB, or
            ' TotalDescuento when PB is NULL.
            DatosFacturas = "SELECT CabTicket.Contabilizado,CabTicket.NTicket,CabTicket.Vendedor as Vendedor, Usuarios.Nombre as NomVendedor,CabTicket.Cliente as CodCliente, CabTicket.Fecha_Hora,CabTicket.TotalDescuento,CabTicket.Descuento,CabTicket.Cobrado,CabTicket.Pendiente,isnull(CabTicket.PB,CabTicket.TotalDescuento) FROM CabTicket LEFT OUTER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Usuarios ON Usuarios.Codigo = CabTicket.Vendedor WHERE (CabTicket.Fecha_Hora BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') " & FiltroTerminal & FiltroVendedor & FiltroSerie & Filtro & " GROUP BY CabTicket.Contabilizado, CabTicket.NTicket, CabTicket.Vendedor, Usuarios.Nombre, CabTicket.Cliente, CabTicket.Fecha_Hora, CabTicket.TotalDescuento, CabTicket.Descuento, CabTicket.Cobrado, CabTicket.Pendiente, CabTicket.PB, CabTicket.Total ORDER BY " & OrdenarPor
            ConsultaSQL(DatosFacturas, DatosT, 20)
        Else
            ' Unfiltered query: no Movimientos join, no grouping and no Filtro, but the terminal,
            ' seller and series fragments still apply.
            DatosFacturas = "SELECT CabTicket.Contabilizado,CabTicket.NTicket,CabTicket.Vendedor as Vendedor, Usuarios.Nombre as NomVendedor,CabTicket.Cliente as CodCliente, CabTicket.Fecha_Hora,CabTicket.TotalDescuento,CabTicket.Descuento,CabTicket.Cobrado,CabTicket.Pendiente,isnull(CabTicket.PB,CabTicket.TotalDescuento) FROM CabTicket LEFT OUTER JOIN Usuarios ON Usuarios.Codigo=CabTicket.Vendedor WHERE (Fecha_Hora BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') " & FiltroTerminal & FiltroVendedor & FiltroSerie & " ORDER BY " & OrdenarPor
            ConsultaSQL(DatosFacturas, DatosT, 20)
        End If
        ' Row index of the item just added; it matches Tabla.Items because the list is cleared
        ' first.
        Codigo = 0
        Tabla.Items.Clear()
        For Each DatosTi As DataRow In DatosT.Tables(0).Rows
            ' One Clientes query per ticket to show the customer's name; an unknown code shows an
            ' empty name.
            ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" + TextoSQL(ExtraeCampo(DatosTi("CodCliente"), "", "dd/MM/yy")) + "'", DatosC, 20)
            If DatosC.Tables(0).Rows.Count > 0 Then
                NomCliente = DatosC.Tables(0).Rows(0)("Nombre")
            Else
                NomCliente = ""
            End If
            ' Column 0 shows Si or No from Contabilizado.
            Tabla.Items.Add(IIf(ExtraeCampo(DatosTi(0), False, "dd/MM/yy"), "Si", "No"))
            Tabla.Items(Codigo).SubItems.Add(ExtraeCampo(DatosTi(1), "", "dd/MM/yy"))
            Tabla.Items(Codigo).SubItems.Add(ExtraeCampo(DatosTi(2), "", "dd/MM/yy"))
            Tabla.Items(Codigo).SubItems.Add(ExtraeCampo(DatosTi(3), "", "dd/MM/yy"))
            Tabla.Items(Codigo).SubItems.Add(ExtraeCampo(DatosTi(4), "", "dd/MM/yy"))
            Tabla.Items(Codigo).SubItems.Add(NomCliente)
            Tabla.Items(Codigo).SubItems.Add(ExtraeCampo2(DatosTi(5), ""))
            'Nuevo Dto
            Tabla.Items(Codigo).SubItems.Add(Format(TextoNumerico(ExtraeCampo(DatosTi(7), "", "dd/MM/yy"), "0", -1), "0.00"))
            ' Descuento (field 7) is added before TotalDescuento (field 6). Subitem 7 is therefore
            ' the discount, and subitems 8 to 11 are TotalDescuento, Cobrado, Pendiente and the PB
            ' column that Calcular sums.
            Tabla.Items(Codigo).SubItems.Add(Format(TextoNumerico(ExtraeCampo(DatosTi(6), "", "dd/MM/yy"), "0", -1), "0.00"))
            Tabla.Items(Codigo).SubItems.Add(Format(TextoNumerico(ExtraeCampo(DatosTi(8), "", "dd/MM/yy"), "0", -1), "0.00"))
            Tabla.Items(Codigo).SubItems.Add(Format(TextoNumerico(ExtraeCampo(DatosTi(9), "", "dd/MM/yy"), "0", -1), "0.00"))
            Tabla.Items(Codigo).SubItems.Add(Format(TextoNumerico(ExtraeCampo(DatosTi(10), "", "dd/MM/yy"), "0", -1), "0.00"))
            ' Image and colour follow Contabilizado. Contabilidad toggles the same pair, 22 for
            ' yes and 21 for no, and reads ImageIndex to decide which way to switch.
            If ExtraeCampo(DatosTi(0), False, "dd/MM/yy") Then
                Tabla.Items(Codigo).ImageIndex = 22
                Tabla.Items(Codigo).BackColor = Color.FromArgb(-20304)
            Else
                Tabla.Items(Codigo).ImageIndex = 21
                Tabla.Items(Codigo).BackColor = Color.FromArgb(-5177424)
            End If
            Codigo = Codigo + 1
        Next
        ' Clearing the list removed the selection, so the buttons are reset to match.
        Bloquear()
        Dim I As Integer
        ' Reselects the saved ticket by number. If it is no longer in the result, nothing is
        ' selected.
        If SNTicket <> "" Then
            For I = 0 To Tabla.Items.Count - 1
                If Tabla.Items(I).SubItems(1).Text = SNTicket Then
                    Tabla.Items(I).Selected = True
                    Tabla.Items(I).Focused = True
                    Tabla.Items(I).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        Tabla.EndUpdate()
        Calcular()

        SetFocus2(Tabla)
    End Sub

    ''' <summary>
    ''' Switches between customer and ticket-number filtering. Clearing the other text box fires its
    ''' TextChanged, which writes its own Filtro. The Filtro assignment after each clear is needed
    ''' so the chosen mode wins.
    ''' </summary>
    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        Dim Posicion As Integer
        Posicion = cmbFiltro.SelectedIndex
        Select Case Posicion
            Case 0 'Clientes
                pClientes.Visible = True
                pTickets.Visible = False
                txtTicket.Text = ""
                ' Prefix match: typing 001 matches every customer code that starts with 001, and
                ' empty text matches all.
                Filtro = " AND CabTicket.Cliente LIKE '" & Replace(txtCliente.Text, "'", "''") & "%'"
                Exit Select
            Case 1 'Tickets
                pClientes.Visible = False
                pTickets.Visible = True
                txtCliente.Text = ""
                Filtro = " AND CabTicket.NTicket LIKE '" & Replace(txtTicket.Text, "'", "''") & "%'"
                Exit Select
        End Select
    End Sub

    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim dlgBuscarCliente As New dlgBuscarCliente
        dlgBuscarCliente.Owner = Me
        dlgBuscarCliente.ShowDialog()
        ' Setting txtCliente fires TextChanged, which rebuilds Filtro and may reset lblCliente.
        ' The label is set afterwards so the dialog's name is kept.
        txtCliente.Text = dlgBuscarCliente.NCliente
        lblCliente.Text = dlgBuscarCliente.Nombre
    End Sub

    ''' <summary>
    ''' Hides the control box again on every resize.
    ''' </summary>
    Private Sub frmFacturar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Maps the sort combo index to a column and reloads. Any unexpected index falls back to the
    ''' ticket number.
    ''' </summary>
    Private Sub cmbOrdenar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrdenar.SelectedIndexChanged
        Select Case cmbOrdenar.SelectedIndex
            Case 0
                OrdenarPor = "CabTicket.NTicket"
            Case 1
                OrdenarPor = "Usuarios.Nombre"
            Case 2
                OrdenarPor = "CabTicket.Cliente"
            Case 3
                OrdenarPor = "CabTicket.Fecha_Hora"
            Case 4
                OrdenarPor = "CabTicket.Total"
            Case Else
                OrdenarPor = "CabTicket.NTicket"
        End Select

        Call GeneraTabla()
    End Sub

    Private Sub cmbVendedores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVendedores.SelectedIndexChanged
        If EventoCombo = False Then Exit Sub

        Dim Codigo As String
        Codigo = cmbVendedores.Text

        Select Case (Codigo)
            Case "<Todos>"
                FiltroVendedor = ""
            Case Else
                ' Entries read "Nombre - Codigo", and the code is taken as the last two
                ' characters: "X - 07" filters on Vendedor '07'.
                FiltroVendedor = " AND CabTicket.Vendedor='" & TextoSQL(Microsoft.VisualBasic.Right(cmbVendedores.Text, 2)) & "' "
        End Select
        Call GeneraTabla()
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If EventoCombo = False Then Exit Sub

        Dim Codigo As String
        Codigo = cmbSerie.Text

        Select Case (Codigo)
            Case "Tickets"
                ' Series is the first letter of the ticket number.
                FiltroSerie = " AND left(CabTicket.NTicket,1)='T' "
            Case "Devoluciones"
                FiltroSerie = " AND left(CabTicket.NTicket,1)='D' "
            Case Else
                FiltroSerie = ""
        End Select
        Call GeneraTabla()
    End Sub

    Private Sub frmTicketsControl_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks Enter as handled in every control except txtObservaciones.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
            e.Handled = True
        End If
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        Call FormatoTextBox(sender, 1)
        ' Filtro is rebuilt on every keystroke, but the list only reloads on btnFiltrar or when
        ' the option is unchecked.
        Filtro = " AND CabTicket.Cliente LIKE '" & Replace(txtCliente.Text, "'", "''") & "%'"
        ' The name is looked up only at five characters, which is the width LostFocus pads numeric
        ' codes to.
        If Len(txtCliente.Text) = 5 Then
            lblCliente.Text = LeerNombreCli(txtCliente.Text)
        Else
            lblCliente.Text = ""
        End If
    End Sub

    Private Sub txtTicket_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTicket.TextChanged
        Call FormatoTextBox(sender, 56)
        ' Same prefix match as the customer filter, applied to the ticket number.
        Filtro = " AND CabTicket.Nticket LIKE '" & Replace(txtTicket.Text, "'", "''") & "%'"
    End Sub

    Private Sub btnFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        Call GeneraTabla()
    End Sub

    ''' <summary>
    ''' Buttons are enabled only when exactly one row is selected; several selected rows disable
    ''' them, although btnPorcentaje accepts several.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count <= 0 Then
            NTicket = ""
            TotalTicket = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = False
            btnContabilizar.Enabled = False
            Exit Sub
        End If

        If Tabla.SelectedItems.Count = 1 Then
            NTicket = Tabla.SelectedItems(0).SubItems(1).Text
            TotalTicket = Tabla.SelectedItems(0).SubItems(6).Text
            btnVer.Enabled = True
            btnEliminar.Enabled = True
            btnContabilizar.Enabled = True
            Exit Sub
        Else
            NTicket = ""
            TotalTicket = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = False
            btnContabilizar.Enabled = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Clears the current ticket and disables the single-ticket buttons.
    ''' </summary>
    Private Sub Bloquear()
        NTicket = ""
        btnVer.Enabled = False
        btnEliminar.Enabled = False
        btnContabilizar.Enabled = False
    End Sub

    Private Sub RellenaVendedores()
        Dim DatosA1 As New DataSet()
        Dim Fila As System.Data.DataRow
        cmbVendedores.Items.Clear()
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", DatosA1, 20)

        If DatosA1.Tables(0).Rows.Count > 0 Then
            cmbVendedores.Items.Add("<Todos>")
            For Each Fila In DatosA1.Tables(0).Rows
                cmbVendedores.Items.Add(ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("Codigo"), "", "dd/MM/yy"))
            Next
            cmbVendedores.SelectedIndex = 0
        End If
    End Sub

    Private Sub RellenaTerminales()
        Dim DatosA1 As New DataSet()
        Dim Fila As System.Data.DataRow
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)

        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & TextoSQL(CodigoTerminal) & "' Order BY Descripcion", DatosA1, 20)
        If DatosA1.Tables(0).Rows.Count > 0 Then
            For Each Fila In DatosA1.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(Fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTerminales.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the name of the last matching customer, or an empty string for an empty code or no
    ''' match.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        If NCliente = "" Then
            LeerNombreCli = ""
            Exit Function
        End If
        Dim DatosC As New DataSet
        ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", DatosC, 20)
        If DatosC.Tables(0).Rows.Count > 0 Then
            For Each DatoCli As DataRow In DatosC.Tables(0).Rows
                LeerNombreCli = ExtraeCampo(DatoCli(0), "", "dd/MM/yy")
            Next
        Else
            LeerNombreCli = ""
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal: a'b becomes a''b.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

    Private Sub btnBuscarCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnBuscarCliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendEnter(Me)
        End If
    End Sub

    Private Sub frmFacturar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+Alt+N reveals the percentage button and the extra total; they stay visible until
        ' the form closes.
        If e.Alt And e.Control And e.KeyCode = Keys.N Then
            cTotalB.Width = 88
            btnPorcentaje.Visible = True
            Label12.Visible = True
            lbTotalB.Visible = True
        End If
        Select Case e.KeyCode
            Case Keys.F2
                ' Each function key acts only when its button is enabled, so it follows the same
                ' one-row selection rule.
                If btnVer.Enabled Then
                    VerTicket()
                End If
            Case Keys.F4
                If btnEliminar.Enabled Then
                    Eliminar()
                End If


            Case Keys.F10
                If btnContabilizar.Enabled Then
                    Call Contabilidad()
                End If

            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                ' Tabla handles Enter in its own KeyDown by opening the ticket, so Enter is not
                ' forwarded from Tabla.
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then Exit Sub
                Call SendEnter(Me)
        End Select
    End Sub


    Private Sub Tabla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            VerTicket()
        End If
    End Sub

    ''' <summary>
    ''' VerTicket itself shows a message when the selection is not exactly one row.
    ''' </summary>
    Private Sub Tabla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter Then
            VerTicket()
        End If
    End Sub
    ''' <summary>
    ''' Sums subitems 8 to 11 over every listed row, selected or not, and shows them to two
    ''' decimals. For example, values 10.00 and 5.50 give 15.50.
    ''' </summary>
    Private Sub Calcular()

        Dim I As Integer
        Dim TotalNeto As Double = 0
        Dim TotalInteresNeto As Double
        Dim TotalCobrado As Double = 0
        Dim TotalPendiente As Double = 0
        TotalInteresNeto = 0
        For I = 0 To Tabla.Items.Count - 1
            TotalNeto = TotalNeto + TextoNumerico(Tabla.Items(I).SubItems(8).Text, "0", -1)
            TotalCobrado = TotalCobrado + TextoNumerico(Tabla.Items(I).SubItems(9).Text, "0", -1)
            TotalPendiente = TotalPendiente + TextoNumerico(Tabla.Items(I).SubItems(10).Text, "0", -1)
            TotalInteresNeto = TotalInteresNeto + TextoNumerico(Tabla.Items(I).SubItems(11).Text, "0", -1)
        Next

        lblTotalNeto.Text = Format(TotalNeto, "0.00")
        lbTotalCobrado.Text = Format(TotalCobrado, "0.00")
        lbTotalPendiente.Text = Format(TotalPendiente, "0.00")
        lbTotalB.Text = Format(TotalInteresNeto, "0.00")


    End Sub

    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        If IsNumeric(txtCliente.Text) Then
            ' A numeric code is padded to five digits, so 42 becomes 00042. The change fires
            ' TextChanged, which then looks up the name.
            txtCliente.Text = Format(CInt(txtCliente.Text), "00000")
        End If
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendEnter(Me)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the accounted flag of the one selected ticket after confirmation. It writes
    ''' Contabilizado and sets Modificado, then updates the row's text, image and colour in place
    ''' without reloading.
    ''' </summary>
    Private Sub Contabilidad()
        If Tabla.SelectedItems.Count <> 1 Then Exit Sub

        If Tabla.SelectedItems(0).ImageIndex = 21 Then

            If MsgBox("¿Confirma marcar el ticket como contabilizado?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                EjecutaSQL("UPDATE CabTicket SET Modificado='1', Contabilizado='1' WHERE NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'")
                Tabla.SelectedItems(0).Text = "Si"
                Tabla.SelectedItems(0).ImageIndex = 22
                Tabla.SelectedItems(0).BackColor = Color.FromArgb(-20304)
            End If
        Else

            If MsgBox("¿Confirma marcar el ticket como no contabilizado?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                EjecutaSQL("UPDATE CabTicket SET Modificado='1', Contabilizado='0' where NTicket='" & TextoSQL(Tabla.SelectedItems(0).SubItems(1).Text) & "'")
                Tabla.SelectedItems(0).Text = "No"
                Tabla.SelectedItems(0).ImageIndex = 21
                Tabla.SelectedItems(0).BackColor = Color.FromArgb(-5177424)
            End If
        End If


    End Sub
    Private Sub dpDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        ' Date changes reload at once, except while Load has Evento cleared.
        If Evento = False Then Exit Sub
        Call GeneraTabla()
    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        If Evento = False Then Exit Sub
        Call GeneraTabla()
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Only buttons 1, 3, 4 and 6 do anything. These calls skip the enabled check, so
        ' VerTicket, Eliminar and Contabilidad rely on their own selection checks.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                VerTicket()
            Case 4
                Eliminar()
            Case 6
                Call Contabilidad()
        End Select
    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        If EventoCombo = False Then Exit Sub

        Dim Codigo As String
        Codigo = cmbTerminales.Text

        Select Case (Codigo)
            Case "<Todos>"
                FiltroTerminal = ""
            Case Else
                ' The three underscores are single-character wildcards, so the fragment matches
                ' ticket numbers whose fourth and fifth characters equal the last two characters
                ' of the combo entry.
                FiltroTerminal = " AND left(CabTicket.NTicket,5) like '___" & TextoSQL(Microsoft.VisualBasic.Right(cmbTerminales.Text, 2)) & "' "
        End Select
        Call GeneraTabla()
    End Sub

    ''' <summary>
    ''' Applies the chosen percentage to every selected ticket: PB = TotalDescuento - P *
    ''' TotalDescuento / 100, so 20 on 50.00 gives 40.00. Each line's PB is set from PVPDescuento
    ''' the same way, and the reload shows the new PB in the last column.
    ''' </summary>
    Private Sub btnPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPorcentaje.Click
        If Tabla.SelectedItems.Count = 0 Then Exit Sub
        Dim Elegir As New dlgElegirPorcentaje2
        Elegir.ShowDialog()
        If Elegir.Ok Then
            For Each LItem As ListViewItem In Tabla.SelectedItems
                EjecutaSQL("UPDATE CabTicket SET Modificado='1', PB=TotalDescuento - " & Elegir.Porcentaje & " * TotalDescuento / 100 WHERE NTicket='" & TextoSQL(LItem.SubItems(1).Text) & "'")
                EjecutaSQL("UPDATE Tickets SET  PB=PVPDescuento - " & Elegir.Porcentaje & " * PVPDescuento / 100  WHERE NTicket='" & TextoSQL(LItem.SubItems(1).Text) & "'")
            Next

            GeneraTabla()
        End If
    End Sub

End Class
