''' <summary>
''' Lists records not yet marked as accounted (issued invoices, supplier invoices, and either
''' tickets or cash closings) in four ListViews, filtered by date pickers and combos, and then
''' writes an accounting entries file from the checked rows. Load fills the combos and reads the
''' saved file paths and the accounting mode. It then sets the start dates, and those value changes
''' trigger the first table loads. Accepting the form checks the paths. GenerarFichero closes the
''' shared Conexion, shows dlgSubCuentas and calls Contabilizar. If the export fails, one of the
''' Descontabilizar functions reopens Conexion and resets Contabilizado to 0 for the checked rows of
''' the selected tab.
''' </summary>
Public Class dlgContabilidad
    ''' <summary>
    ''' Starts as "T" and is set again in Load from SubCuentas. "T" keeps the tickets tab, makes
    ''' GeneraTablaCierres return at once and chooses DescontabilizarTickets. "C" keeps the closings
    ''' tab and chooses DescontabilizarCierres. Because the value stays "T" until Load reads it, the
    ''' combo selections made earlier in Load do not load closings.
    ''' </summary>
    Dim TipoContabilidad As String = "T"

    'Declaraciones para ordenar las tablas
    Private OrdenarIngresos As New ListViewColumnSorter
    ''' <summary>
    ''' Each sorter belongs to one list. The Genera routines detach it while they fill the list and
    ''' attach it again afterwards, and the ColumnClick handlers pass it to OrdenarListView.
    ''' </summary>
    Private OrdenarGastos As New ListViewColumnSorter
    Private OrdenarTickets As New ListViewColumnSorter
    Private OrdenarCierres As New ListViewColumnSorter
#Region "Carga la Tabla de Ingresos,Tickets,Cierres y Gastos"
    ''' <summary>
    ''' Lists invoices whose Contabilizado is null or 0 within the date range. When cmbSeries has a
    ''' selection above index 0, it keeps only codes whose first character equals the combo text.
    ''' The bounds are sent as dd/MM/yy strings, so the server's reading of that text decides the
    ''' range.
    ''' </summary>
    Private Sub GeneraTablaIngresos()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow
        Dim Registros As Integer

        ' Repainting is suspended and the sorter is removed before clearing. With a sorter
        ' attached, Add would insert rows in sorted position, and Items(Registros) would then
        ' address a different row than the one just added.
        TablaIngresos.BeginUpdate()
        TablaIngresos.ListViewItemSorter = Nothing
        TablaIngresos.Items.Clear()
        'Obtenemos el Listado
        Sql = "SELECT Facturas.Codigo, Facturas.Fecha," & _
                    "Clientes.Nombre,Facturas.BaseImponible, Facturas.Total " & _
                    "FROM Facturas LEFT OUTER JOIN Clientes ON " & _
                    "Facturas.Cliente = Clientes.NCliente " & _
                    "WHERE (isnull(Facturas.Contabilizado,0)=0) AND (Facturas.Fecha BETWEEN '" & _
                    Format(dpDesdeIngresos.Value, "dd/MM/yy") & _
                    "' AND '" & Format(dpHastaIngresos.Value, "dd/MM/yy") & _
                    "') " & IIf(cmbSeries.SelectedIndex <= 0, " ", "AND LEFT(Facturas.Codigo,1)='" & cmbSeries.Text & "' ") & _
                    "ORDER BY Facturas.Codigo"
        ConsultaSQL(Sql, Tabla)
        Registros = 0
        For Each Fila In Tabla.Tables(0).Rows
            ' The first column is the 1-based row number as text (the third row shows "3"). This
            ' puts Codigo in SubItems(1), which is the column DescontabilizarIngresos uses as the
            ' key.
            TablaIngresos.Items.Add(CStr(Registros + 1))
            TablaIngresos.Items(Registros).SubItems.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            TablaIngresos.Items(Registros).SubItems.Add(ExtraeCampo(Fila(1), "", "dd/MM/yy"))
            TablaIngresos.Items(Registros).SubItems.Add(ExtraeCampo(Fila(2), "", "dd/MM/yy"))
            TablaIngresos.Items(Registros).SubItems.Add(Format(ExtraeCampo(Fila(3), 0, "dd/MM/yy"), "0.00"))
            TablaIngresos.Items(Registros).SubItems.Add(Format(ExtraeCampo(Fila(4), 0, "dd/MM/yy"), "0.00"))
            ' Every loaded row starts checked. The Descontabilizar functions act only on checked
            ' rows, so unchecking a row keeps it out of the rollback.
            TablaIngresos.Items(Registros).Checked = True
            Registros = Registros + 1
        Next

        ' Reattaching the sorter after the fill keeps any later column sort working on the
        ' complete list.
        TablaIngresos.ListViewItemSorter = OrdenarIngresos
        TablaIngresos.EndUpdate()

    End Sub
    ''' <summary>
    ''' Lists tickets not yet accounted. The upper bound is the Hasta day plus one, so tickets timed
    ''' during the Hasta day itself fall inside the BETWEEN range. Terminal is taken as the 2
    ''' characters starting at position 4 of NTicket. In SQL Server a missing Usuarios row gives a
    ''' null name, and with the default null-concatenation setting the whole vendor text becomes
    ''' null.
    ''' </summary>
    Private Sub GeneraTablaTickets()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow
        Dim Registros As Integer

        TablaTickets.BeginUpdate()
        TablaTickets.ListViewItemSorter = Nothing
        TablaTickets.Items.Clear()
        'Obtenemos el Listado
        Sql = "SELECT CabTicket.NTicket, CabTicket.Fecha_Hora,SubString(CabTicket.Nticket,4,2) AS Terminal,Usuarios.Nombre + ' - ' + CabTicket.Vendedor as NomVendedor, CabTicket.Total " & _
                "FROM CabTicket LEFT OUTER JOIN " & _
                "Usuarios ON CabTicket.Vendedor = Usuarios.Codigo " & _
                "WHERE (isnull(CabTicket.Contabilizado,0)=0) AND (CabTicket.Fecha_Hora BETWEEN '" & Format(dpDesdeTicket.Value, "dd/MM/yy") & _
                "' AND '" & Format(dpHastaTicket.Value.AddDays(1), "dd/MM/yy") & "') ORDER BY CabTicket.NTicket"
        ConsultaSQL(Sql, Tabla)
        Registros = 0
        For Each Fila In Tabla.Tables(0).Rows
            TablaTickets.Items.Add(CStr(Registros + 1))
            TablaTickets.Items(Registros).SubItems.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            TablaTickets.Items(Registros).SubItems.Add(ExtraeCampo(Fila(1), "", "dd/MM/yy"))
            TablaTickets.Items(Registros).SubItems.Add(ExtraeCampo(Fila(2), "", "dd/MM/yy"))
            TablaTickets.Items(Registros).SubItems.Add(ExtraeCampo(Fila(3), "", "dd/MM/yy"))
            TablaTickets.Items(Registros).SubItems.Add(Format(ExtraeCampo(Fila(4), 0, "dd/MM/yy"), "0.00"))
            TablaTickets.Items(Registros).Checked = True
            Registros = Registros + 1
        Next
        TablaTickets.ListViewItemSorter = OrdenarTickets
        TablaTickets.EndUpdate()

    End Sub
    ''' <summary>
    ''' Builds one row per unaccounted closing (Operacion '3') for the selected Caja, cajón and
    ''' optional terminal. Its total is the sum of Operacion '4' Saldo minus the sum of Operacion
    ''' '5' Saldo between the previous closing's Fila and this one. For example, with earlier
    ''' closings at Fila 100 and listed closings at 120 and 150, the windows are 100&lt;Fila&lt;120
    ''' and 120&lt;Fila&lt;150.
    ''' </summary>
    Private Sub GeneraTablaCierres()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow
        Dim Registros As Integer
        Dim SaldoCobros As Double
        Dim SaldoPagos As Double
        Dim SaldoFinal As Double
        Dim Tabla2 As New DataSet
        Dim Fila2 As DataRow
        Dim FilaInicio As Integer
        Dim FiltroTerminales As String

        ' In tickets mode the closings tab has been removed, so there is nothing to load.
        If TipoContabilidad = "T" Then Exit Sub

        lstCierres.BeginUpdate()
        lstCierres.ListViewItemSorter = Nothing
        lstCierres.Items.Clear()
        'Obtenemos los terminales si procede del combo
        If Len(cmbTermCierres.Text) > 3 Then
            FiltroTerminales = " AND (Movimientos.CodTerminal='" & Microsoft.VisualBasic.Right(cmbTermCierres.Text, 2) & "') "
        End If
        ' Null Caja counts as 'T' and null CodCajon counts as '01', both here and in the window
        ' queries, so rows with no value still match the default selections. The end date has one
        ' day added for the same reason as in GeneraTablaTickets.
        Sql = "SELECT isnull(Movimientos.Contabilizado,0) as Contabilizado, Movimientos.Fila as Fila, Movimientos.Fecha as Fecha," & _
              "Movimientos.CodTerminal AS Terminal,ISNULL(Movimientos.Caja,'T') as Caja,ISNULL(CodCajon,'01') AS CodCajon, Usuarios.Nombre + ' - ' + Movimientos.CodVendedor as NomVendedor " & _
              "FROM Movimientos LEFT OUTER JOIN Usuarios ON " & _
              "Movimientos.CodVendedor = Usuarios.Codigo " & _
              "WHERE Movimientos.Operacion='3' AND ISNULL(Movimientos.Caja,'T')='" & cmbSeriesCierres.Text & _
              "' AND (isnull(CodCajon,'01')='" & cmbCajon.Text & "') AND (Movimientos.Fecha BETWEEN '" & Format(dpDesdeCierres.Value, "dd/MM/yy") & _
              "' AND '" & Format(dpHastaCierres.Value.AddDays(+1), "dd/MM/yy") & "') " & FiltroTerminales & _
              "  ORDER BY Movimientos.Fila"
        ConsultaSQL(Sql, Tabla)
        Registros = 0
        For Each Fila In Tabla.Tables(0).Rows

            ' Registros grows only when a row is listed. Until the first unaccounted closing is
            ' listed, this lookup runs for each row and finds the nearest earlier closing with the
            ' same filters, including closings dated before the range.
            If Registros <= 0 Then
                ' Buscamos la fila de inicio del movimiento (la del cierre de la anterior)
                ConsultaSQL("SELECT top 1  Fila FROM Movimientos WHERE Operacion='3' " & FiltroTerminales & _
                            " AND isnull(Caja,'T')='" & cmbSeriesCierres.Text & "' AND ISNULL(CodCajon,'01')='" & cmbCajon.Text & "' " & _
                            "AND Fila < " & ExtraeCampo(Fila("Fila"), 0, "dd/MM/yy") & _
                            " ORDER BY Fila DESC", _
                     Tabla2)
                ' If no earlier closing exists, FilaInicio is 0, so the first window starts from
                ' the lowest movement.
                FilaInicio = 0
                For Each Fila2 In Tabla2.Tables(0).Rows
                    FilaInicio = Fila2("Fila")
                Next
            End If
            ' Closings that are already accounted produce no list row, but they still move
            ' FilaInicio forward at the end of the loop, so the next window starts after them.
            If Not ExtraeCampo(Fila("Contabilizado"), False, "dd/MM/yy") Then

                'Obtenemos la suma de los cobros entre el cierre actual y el anterior
                ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & CStr(FilaInicio) & "' AND Fila<'" & ExtraeCampo(Fila("Fila"), 0, "dd/MM/yy") & "' AND operacion='4' " & FiltroTerminales & " AND isnull(Caja,'T')='" & cmbSeriesCierres.Text & "' AND isnull(CodCajon,'01')='" & _
                    cmbCajon.Text & "'", Tabla2)
                ' SUM over no matching rows still returns a row holding null, so the value is read
                ' through ExtraeCampo and rounded to 2 decimals. Resetting to 0 first covers a
                ' result with no rows.
                SaldoCobros = 0
                For Each Fila2 In Tabla2.Tables(0).Rows
                    SaldoCobros = Math.Round(ExtraeCampo(Fila2(0), 0, "dd/MM/yy"), 2)
                Next
                ' Tabla2 is reused for the pagos query, so the cobros rows are cleared before it
                ' is filled again.
                Tabla2.Clear()

                'Obtenemos la suma de los Pagos entre el cierre actual y el anterior
                ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & CStr(FilaInicio) & "' AND Fila<'" & ExtraeCampo(Fila("Fila"), 0, "dd/MM/yy") & "' AND operacion='5' " & FiltroTerminales & " AND isnull(Caja,'T')='" & cmbSeriesCierres.Text & "' AND isnull(CodCajon,'01')='" & _
                    cmbCajon.Text & "'", Tabla2)
                ' Only the first column, the sum, is used. The count of tickets in the same query
                ' is not read.
                SaldoPagos = 0

                For Each Fila2 In Tabla2.Tables(0).Rows
                    SaldoPagos = Math.Round(ExtraeCampo(Fila2(0), 0, "dd/MM/yy"), 2)
                Next

                ' For example, cobros 350.25 and pagos 50.10 give 300.15, which is shown with two
                ' decimals in the current culture's format.
                SaldoFinal = SaldoCobros - SaldoPagos

                ' SubItems(1) holds Fila, which DescontabilizarCierres uses as the key when
                ' resetting Contabilizado.
                lstCierres.Items.Add(IIf(ExtraeCampo(Fila("Contabilizado"), False, "dd/MM/yy"), "Si", "No"))  'Columna Contabilizado
                lstCierres.Items(Registros).SubItems.Add(ExtraeCampo(Fila("Fila"), "", "dd/MM/yy"))           'Columna Movimiento (Fila)
                lstCierres.Items(Registros).SubItems.Add(ExtraeCampo(Fila("Fecha"), "", "dd/MM/yy"))           'Columna Fecha del Cierre
                lstCierres.Items(Registros).SubItems.Add(ExtraeCampo(Fila("Terminal"), "", "dd/MM/yy"))        'Columna del Terminal
                lstCierres.Items(Registros).SubItems.Add(ExtraeCampo(Fila("Caja"), "", "dd/MM/yy"))        'Columna de la Serie
                ' The cajón column shows the combo text rather than the row value; they are equal
                ' because the query filters on that text.
                lstCierres.Items(Registros).SubItems.Add(ExtraeCampo(cmbCajon.Text, "", "dd/MM/yy"))        'Columna del Cajon
                lstCierres.Items(Registros).SubItems.Add(ExtraeCampo(Fila("NomVendedor"), "", "dd/MM/yy"))            'Columna Vendedor
                lstCierres.Items(Registros).SubItems.Add(Format(SaldoFinal, "0.00"))                            'Columna total del Cierre
                lstCierres.Items(Registros).Checked = True                                                      'Lo marcamos


                If ExtraeCampo(Fila(0), False, "dd/MM/yy") Then
                    lstCierres.Items(Registros).ImageIndex = 22   'Imagen Check ON
                    lstCierres.Items(Registros).BackColor = Color.FromArgb(-20304)           'Fondo
                Else
                    lstCierres.Items(Registros).ImageIndex = 21   'Imagen Check OFF
                    lstCierres.Items(Registros).BackColor = Color.FromArgb(-5177424)           'Fondo
                End If
                Registros = Registros + 1
            End If
            ' Advances the window start to this closing, whether or not it was listed.
            FilaInicio = ExtraeCampo(Fila("Fila"), 0, "dd/MM/yy")
        Next

        lstCierres.ListViewItemSorter = OrdenarCierres
        lstCierres.EndUpdate()

    End Sub


    ''' <summary>
    ''' Lists supplier invoices of the serie chosen in cmbSerie that are not yet accounted. The code
    ''' column joins Serie and Codigo, for example "A" and "0012" give "A0012".
    ''' DescontabilizarGastos splits that text back, taking the first character as the serie. The
    ''' COLLATE clause makes the join compare both columns under one collation.
    ''' </summary>
    Private Sub GeneraTablaGastos()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow
        Dim Registros As Integer


        TablaGastos.BeginUpdate()
        TablaGastos.ListViewItemSorter = Nothing
        TablaGastos.Items.Clear()
        'Obtenemos el Listado
        Sql = "SELECT FacturasPro.Serie + FacturasPro.Codigo as Codigo,FacturasPro.Fecha, " & _
              "Proveedores.Nombre AS NomPro,FacturasPro.Importe, FacturasPro.Total " & _
              "FROM FacturasPro LEFT OUTER JOIN Proveedores ON " & _
              "FacturasPro.Proveedor COLLATE Modern_Spanish_CI_AS = Proveedores.NProveedor " & _
              "WHERE FacturasPro.Serie='" & cmbSerie.Text & "' AND (isnull(FacturasPro.Contabilizado,0)=0) AND (FacturasPro.Fecha BETWEEN '" & _
              Format(dpDesdeGastos.Value, "dd/MM/yy") & "' AND '" & Format(dpHastaGastos.Value, "dd/MM/yy") & "') ORDER BY FacturasPro.Serie,FacturasPro.Codigo"
        ConsultaSQL(Sql, Tabla)
        Registros = 0
        For Each Fila In Tabla.Tables(0).Rows
            TablaGastos.Items.Add(CStr(Registros + 1))
            TablaGastos.Items(Registros).SubItems.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            TablaGastos.Items(Registros).SubItems.Add(ExtraeCampo(Fila(1), "", "dd/MM/yy"))
            TablaGastos.Items(Registros).SubItems.Add(ExtraeCampo(Fila(2), "", "dd/MM/yy"))
            TablaGastos.Items(Registros).SubItems.Add(Format(ExtraeCampo(Fila(3), 0, "dd/MM/yy"), "0.00"))
            TablaGastos.Items(Registros).SubItems.Add(Format(ExtraeCampo(Fila(4), 0, "dd/MM/yy"), "0.00"))
            TablaGastos.Items(Registros).Checked = True
            Registros = Registros + 1
        Next
        TablaGastos.ListViewItemSorter = OrdenarGastos
        TablaGastos.EndUpdate()

    End Sub
#End Region

    ''' <summary>
    ''' Fills the IVA combo used for closings, with the default type first (Defecto DESC) and then
    ''' by Valor, and selects the first entry. btnAceptar requires a selection in closings mode, and
    ''' its text is passed to Contabilizar.
    ''' </summary>
    Private Sub GeneraTipos()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow

        'Rellenamos el combo de tipos de iva
        Sql = "SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Valor"
        ConsultaSQL(Sql, Tabla)
        cmbTipoIvaCierre.Items.Clear()
        If Tabla.Tables(0).Rows.Count > 0 Then
            For Each Fila In Tabla.Tables(0).Rows
                cmbTipoIvaCierre.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            Next
            If cmbTipoIvaCierre.Items.Count > 0 Then cmbTipoIvaCierre.SelectedIndex = 0

        End If
    End Sub

    ''' <summary>
    ''' SeriesOcultas limits the list to series with IsVis null or 1. Selecting index 0 fires
    ''' cmbSerie_SelectedIndexChanged, which loads the supplier invoices table.
    ''' </summary>
    Private Sub RellenaSeriesFacPro()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow

        If SeriesOcultas Then
            Sql = "SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            Sql = "SELECT Serie FROM SeriesFacProveedor ORDER BY Serie"
        End If
        ConsultaSQL(Sql, Tabla)
        cmbSerie.Items.Clear()
        If Tabla.Tables(0).Rows.Count > 0 Then
            For Each Fila In Tabla.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
            Next
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0

        End If
    End Sub
    ''' <summary>
    ''' The local terminal always comes first and the other terminals follow as "Descripcion -
    ''' NTerminal", the format GeneraTablaCierres reads back. Selecting index 0 fires
    ''' GeneraTablaCierres, which returns at once during Load because TipoContabilidad is still "T".
    ''' </summary>
    Private Sub RellenaSeriesTerminales()
        Dim Sql As String
        Dim Tabla As DataSet
        Dim Fila As DataRow

        cmbTermCierres.Items.Clear()
        cmbTermCierres.Items.Add("Terminal Local - " & CodigoTerminal)

        Sql = "SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' Order BY Descripcion"
        ConsultaSQL(Sql, Tabla)

        If Tabla.Tables(0).Rows.Count > 0 Then
            For Each Fila In Tabla.Tables(0).Rows
                cmbTermCierres.Items.Add(ExtraeCampo(Fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTermCierres.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Offers each distinct cajón code found in Movimientos, with null treated as '01'. It selects
    ''' CodigoCajon if present. FindStringExact returns -1 when the code is missing, so the next
    ''' line then falls back to the first item. Each selection fires GeneraTablaCierres.
    ''' </summary>
    Private Sub RellenaCajones()
        Dim Sql As String
        Dim Tabla As New DataSet
        Dim Fila As DataRow

        cmbCajon.Items.Clear()
        Sql = "SELECT isnull(CodCajon,'01') as CodCajon FROM Movimientos GROUP BY isnull(CodCajon,'01') ORDER BY CodCajon"
        ConsultaSQL(Sql, Tabla)
        If Tabla.Tables(0).Rows.Count > 0 Then
            For Each Fila In Tabla.Tables(0).Rows
                cmbCajon.Items.Add(ExtraeCampo(Fila("CodCajon"), "01", "dd/MM/yy"))
            Next

        End If
        cmbCajon.SelectedIndex = cmbCajon.FindStringExact(CodigoCajon)
        'Seleccionamos el primero si no encontramos el codigo actual del cajon.
        If cmbCajon.Items.Count > 0 And cmbCajon.SelectedIndex < 0 Then cmbCajon.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' The order matters. The combos are filled while TipoContabilidad is still "T", so their
    ''' change events do not load closings. The mode is then read, and only after that are the start
    ''' dates set. Setting each date fires its ValueChanged handler, which does the first load of
    ''' every table, including the closings through TimerCierre.
    ''' </summary>
    Private Sub dlgContabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Tabla As New DataSet

        CambiarEstilo(Me)
        'Leemos el Registro del Path del Archivo de Asientos Contables
        LeerRegistro()
        RellenaSeries()
        'Rellenamos comboBox de series de facturas de proveedor
        RellenaSeriesFacPro()
        'Rellenamos combo de Serie Terminales
        RellenaSeriesTerminales()
        ' This fires GeneraTablaCierres, which still returns at once at this point.
        cmbSeriesCierres.SelectedIndex = 0

        ' Cargamos los tipos de cajones segun los cierres
        RellenaCajones()

        ' Cargamos el tipo de Tipos de contabilidad
        ConsultaSQL("SELECT TipoContabilidad FROM SubCuentas", Tabla)
        ' Only the first SubCuentas row counts. "C" selects closings mode; any other value, or an
        ' empty table, selects tickets mode. The tab page of the unused mode is removed.
        If Tabla.Tables(0).Rows.Count > 0 Then
            If ExtraeCampo(Tabla.Tables(0).Rows(0)("TipoContabilidad"), "T", "dd/MM/yy") = "C" Then
                TipoContabilidad = "C"
                TabControl1.TabPages.Remove(tpTickets)
            Else
                TipoContabilidad = "T"
                TabControl1.TabPages.Remove(tpCierres)
            End If
        Else
            TipoContabilidad = "T"
            TabControl1.TabPages.Remove(tpCierres)
        End If

        ' Each assignment that changes a picker value triggers its handler, so this loads the last
        ' month of data into each table.
        dpDesdeIngresos.Value = Now().AddMonths(-1)
        dpDesdeGastos.Value = Now().AddMonths(-1)
        dpDesdeTicket.Value = Now().AddMonths(-1)
        dpDesdeCierres.Value = Now().AddMonths(-1)
        ' Runs after the mode tab has been removed, so with version type 5 only the tickets or
        ' closings tab remains.
        AplicarCambiosVersion()

        'Rellenamos combo de tipos de iva para cierre
        GeneraTipos()

    End Sub

    Private Sub AplicarCambiosVersion()
        If TipoVersionTPV = 5 Then
            'Ocultamos los facturas emitidas y recibidas
            TabControl1.TabPages.Remove(tpIngresos)
            TabControl1.TabPages.Remove(tpGastos)
        End If
    End Sub
    ''' <summary>
    ''' The invoice and ticket pickers reload their table immediately on every change, unlike the
    ''' closings pickers, which wait for TimerCierre.
    ''' </summary>
    Private Sub dpDesdeGastos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpDesdeGastos.ValueChanged
        GeneraTablaGastos()
    End Sub

    Private Sub dpHastaGastos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpHastaGastos.ValueChanged
        GeneraTablaGastos()
    End Sub

    Private Sub dpDesdeIngresos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpDesdeIngresos.ValueChanged
        GeneraTablaIngresos()
    End Sub

    Private Sub dpHastaIngresos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpHastaIngresos.ValueChanged
        GeneraTablaIngresos()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The serie and IVA checks apply only in closings mode with the closings tab selected. Both
    ''' file paths must be set in every case. A missing entries file is created empty first, to
    ''' prove the path is writable. If that fails, the save dialog asks for a new path, which is
    ''' stored before generating. If the user cancels that dialog, nothing is generated.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'Verificamos la serie de cierres a traspasar(Sólo cuando tengamos contabilidad por cierres)
        If TipoContabilidad = "C" And TabControl1.SelectedTab.Name = tpCierres.Name Then
            If cmbSeriesCierres.SelectedIndex < 0 Then
                MsgBox("Seleccione la serie de los cierres que desee ver", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cmbTipoIvaCierre.SelectedIndex < 0 Then
                MsgBox("Seleccione un tipo de iva valido para poder crear el fichero de contablidad", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        sdGuardarFichero.RestoreDirectory = True
        If lblRuta.Text = "" Then
            MsgBox("Debe elegir la ruta donde guardar el fichero de asientos", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lblRuta2.Text = "" Then
            MsgBox("Debe elegir la ruta donde guardar el fichero de subcuentas", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IO.File.Exists(lblRuta.Text) Then
            Try
                ' Creating and closing the empty file right away releases it before Contabilizar
                ' opens the same path.
                Dim sw As IO.StreamWriter = IO.File.CreateText(lblRuta.Text)
                sw.Flush()
                sw.Close()
                GenerarFichero()
            Catch ex As Exception
                If sdGuardarFichero.ShowDialog = Windows.Forms.DialogResult.OK Then
                    lblRuta.Text = sdGuardarFichero.FileName
                    GuardarRegistro()
                    GenerarFichero()
                End If
            End Try
        Else
            GenerarFichero()
        End If

    End Sub
    ''' <summary>
    ''' Asks for confirmation, closes Conexion before showing dlgSubCuentas, and shows the group box
    ''' for the current mode. It passes all four lists to Contabilizar with one flag per tab, and
    ''' only the flag of the selected tab can be true. An empty return string means success. Any
    ''' other string is the error text, and the checked rows of the selected tab then get
    ''' Contabilizado reset to 0.
    ''' </summary>
    Private Sub GenerarFichero()
        Dim Traspasado As String
        Dim DesTrasp As Boolean
        Dim DesTrasp2 As Boolean
        Dim DesTrasp3 As Boolean
        If MsgBox("¿Desea generar el fichero de apuntes y marcar los registros seleccionados como contabilizados?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Owner ties the modal subaccount dialog to this form.
            Dim DialogoSub As New dlgSubCuentas
            DialogoSub.Owner = Me
            'Cerramos la conexion porque vamos a utilizar Microsoft.Office.Interop
            Conexion.Close()
            'Asignamos segun el tipo de contabilidad si toma los tickets o los cierres como base de calculo de los ingresos
            If TipoContabilidad = "T" Then
                DialogoSub.gbTickets.Visible = True
                DialogoSub.gbCierres.Visible = False
            Else
                DialogoSub.gbTickets.Visible = False
                DialogoSub.gbCierres.Visible = True
            End If

            DialogoSub.ShowDialog()
            ' If the subaccount dialog is not accepted, no file is written and no rows are
            ' touched.
            If DialogoSub.Aceptar Then

                'Generamos el archivo de asientos contables
                Traspasado = Contabilizar(TablaGastos, TablaIngresos, TablaTickets, lstCierres, _
                                          1, _
                                          lblRuta.Text, _
                                          IIf(TabControl1.SelectedTab.Name = tpGastos.Name, True, False), _
                                          IIf(TabControl1.SelectedTab.Name = tpIngresos.Name, True, False), _
                                          IIf(TabControl1.SelectedTab.Name = tpTickets.Name Or TabControl1.SelectedTab.Name = tpCierres.Name, True, False), _
                                          DialogoSub.txtSubEmitidas.Text, _
                                          DialogoSub.txtSubRecibidas.Text, _
                                          DialogoSub.txtSubTicketE.Text, _
                                          DialogoSub.txtSubTicketT.Text, DialogoSub.txtSubCierres.Text, DialogoSub.dsIvaVentas, _
                                          TipoContabilidad, _
                                          cmbSeriesCierres.Text, _
                                          cmbTipoIvaCierre.Text)
                ' On success the subaccounts file is written only for the issued invoices tab. The
                ' timestamp then goes to lblFecha and the registry.
                If Traspasado = "" Then
                    'Generamos las subcuentas para las facturas emitidas no contabilizadas
                    If IIf(TabControl1.SelectedTab.Name = tpIngresos.Name, True, False) Then
                        GenerarSubcuentas(TablaIngresos, lblRuta2.Text)
                    End If

                    lblFecha.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
                    GuardarRegistro()
                    MsgBox("El archivo ha sido generado con éxito", MsgBoxStyle.Information)
                Else
                    ' Se pasa a dessmarcar todos los elementos para que no vuelvan a ser contabilizados de nuevo al reintentar.


                    ' Marcamos todo como correcto; sólo se verifica la pestaña seleccionada
                    DesTrasp = True
                    ' DesTrasp covers supplier invoices, DesTrasp2 issued invoices, and DesTrasp3
                    ' tickets or closings. They all start True so that only the selected tab's
                    ' rollback can report a failure.
                    DesTrasp2 = True
                    DesTrasp3 = True

                    'Verificamos solo la pestaña seleccionada

                    Select Case TabControl1.SelectedTab.Name
                        Case tpIngresos.Name
                            DesTrasp = True
                            DesTrasp2 = DescontabilizarIngresos()
                            DesTrasp3 = True
                        Case tpTickets.Name, tpCierres.Name
                            DesTrasp = True
                            DesTrasp2 = True
                            If TipoContabilidad = "T" Then
                                DesTrasp3 = DescontabilizarTickets()
                            Else
                                DesTrasp3 = DescontabilizarCierres()
                            End If
                        Case tpGastos.Name
                            DesTrasp3 = True
                            DesTrasp2 = True
                            DesTrasp = DescontabilizarGastos()
                    End Select

                    ' Centralizamos los errores

                    If DesTrasp And DesTrasp2 And DesTrasp3 Then
                        MsgBox("No se ha podido generar el fichero de transpaso." & vbCrLf & "Error: " & Traspasado & "No se ha realizado ninguna acción.", MsgBoxStyle.Exclamation)
                    Else

                        If Not DesTrasp Then
                            MsgBox("No se ha podido generar el fichero de transpaso." & vbCrLf & "Error: " & Traspasado & "No se han podido deshacer los cambios para los gastos, revise los gastos contabilizados.", MsgBoxStyle.Critical)
                        End If
                        If Not DesTrasp2 Then
                            MsgBox("No se ha podido generar el fichero de transpaso." & vbCrLf & "Error: " & Traspasado & "No se han podido deshacer los cambios para los ingresos, revise los ingresos contabilizados.", MsgBoxStyle.Critical)
                        End If
                        If Not DesTrasp3 Then
                            MsgBox("No se ha podido generar el fichero de transpaso." & vbCrLf & "Error: " & Traspasado & "No se han podido deshacer los cambios para los tickets, revise los tickets contabilizados.", MsgBoxStyle.Critical)
                        End If
                    End If

                End If

            End If

        End If

    End Sub

    'Leemos el Registro para ver el Path que necesitamos del Archivo de Asientos Contables
    Private Sub LeerRegistro()
        ' Opens the per-user settings key for writing and creates it if it is missing. GetValue
        ' falls back to "", and btnAceptar refuses to run while either path is blank.
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Contabilidad", True)

        If reg Is Nothing Then
            reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Contabilidad")
        End If

        If reg IsNot Nothing Then
            lblRuta.Text = reg.GetValue("Ruta", "")
            lblRuta2.Text = reg.GetValue("Ruta2", "")
            lblFecha.Text = reg.GetValue("Fecha", "")
        End If
        reg.Close()
    End Sub

    ' Almacenamos la ruta y fechas de lugar donde se han guardando los asientos y en el registro
    Private Sub GuardarRegistro()
        ' Writes the entries path, the subaccounts path and the last generation time. It is called
        ' after a path is chosen and after a successful export, so LeerRegistro restores them the
        ' next time the form opens.
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Contabilidad", True)
        If reg Is Nothing Then reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Contabilidad")
        If reg IsNot Nothing Then
            'Almacenamos en el registro
            reg.SetValue("Ruta", lblRuta.Text)
            reg.SetValue("Ruta2", lblRuta2.Text)
            reg.SetValue("Fecha", lblFecha.Text)
            reg.Close()
        End If

    End Sub


    ''' <summary>
    ''' Reopens the shared Conexion that GenerarFichero closed. For each checked row it runs a
    ''' parameterised update keyed on the serie and code split from SubItems(1): "A0012" gives Serie
    ''' "A" and Codigo "0012". An exception stops the loop, leaves the rows already updated as they
    ''' are, and returns False. The connection is closed after the Try in both cases.
    ''' </summary>
    Private Function DescontabilizarGastos() As Boolean
        Dim Sql As String
        Dim Comando As New SqlClient.SqlCommand
        Dim Retorno As Boolean


        Comando.Connection = Conexion
        Conexion.Open()

        Try
            'Desmarcamos los registros como traspasados
            For I As Integer = 0 To TablaGastos.Items.Count - 1
                If TablaGastos.Items(I).Checked = True Then
                    Sql = "UPDATE FacturasPro SET Contabilizado=0 WHERE Serie=@Serie AND Codigo=@Codigo"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@Serie", Mid(TablaGastos.Items(I).SubItems(1).Text, 1, 1))
                    Comando.Parameters.AddWithValue("@Codigo", Mid(TablaGastos.Items(I).SubItems(1).Text, 2))
                    Comando.ExecuteNonQuery()
                End If
            Next
            Retorno = True
        Catch ex As Exception
            Retorno = False
        End Try
        Conexion.Close()
        Return Retorno

    End Function
    ''' <summary>
    ''' Same pattern for issued invoices, keyed on the Codigo held in SubItems(1).
    ''' </summary>
    Private Function DescontabilizarIngresos() As Boolean
        Dim Sql As String
        Dim Comando As New SqlClient.SqlCommand
        Dim Retorno As Boolean


        Comando.Connection = Conexion
        Conexion.Open()

        Try
            'Desmarcamos los registros como traspasados
            For I As Integer = 0 To TablaIngresos.Items.Count - 1
                If TablaIngresos.Items(I).Checked = True Then
                    Sql = "UPDATE Facturas SET Contabilizado=0 WHERE Codigo=@Codigo"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@Codigo", TablaIngresos.Items(I).SubItems(1).Text)
                    Comando.ExecuteNonQuery()
                End If
            Next
            Retorno = True
        Catch ex As Exception
            Retorno = False
        End Try
        Conexion.Close()
        Return Retorno

    End Function

    ''' <summary>
    ''' Same pattern for tickets, keyed on the NTicket held in SubItems(1).
    ''' </summary>
    Private Function DescontabilizarTickets() As Boolean
        Dim Sql As String
        Dim Comando As New SqlClient.SqlCommand
        Dim Retorno As Boolean


        Comando.Connection = Conexion
        Conexion.Open()

        Try
            'Desmarcamos los registros como traspasados
            For I As Integer = 0 To TablaTickets.Items.Count - 1
                If TablaTickets.Items(I).Checked = True Then
                    Sql = "UPDATE CabTicket SET Contabilizado=0 WHERE NTicket=@NTicket"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@NTicket", TablaTickets.Items(I).SubItems(1).Text)
                    Comando.ExecuteNonQuery()
                End If
            Next
            Retorno = True
        Catch ex As Exception
            Retorno = False
        End Try
        Conexion.Close()
        Return Retorno

    End Function

    ''' <summary>
    ''' Same pattern for closings, keyed on the Movimientos Fila held in SubItems(1).
    ''' </summary>
    Private Function DescontabilizarCierres() As Boolean
        Dim Sql As String
        Dim Comando As New SqlClient.SqlCommand
        Dim Retorno As Boolean


        Comando.Connection = Conexion
        Conexion.Open()

        Try
            'Desmarcamos los registros como traspasados
            For I As Integer = 0 To lstCierres.Items.Count - 1
                If lstCierres.Items(I).Checked = True Then
                    Sql = "UPDATE Movimientos SET Contabilizado=0 WHERE Fila=@Fila"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@Fila", lstCierres.Items(I).SubItems(1).Text)
                    Comando.ExecuteNonQuery()
                End If
            Next
            Retorno = True
        Catch ex As Exception
            Retorno = False
        End Try
        Conexion.Close()
        Return Retorno

    End Function


    ''' <summary>
    ''' The dialog is pre-filled only when the saved file still exists. The new path is stored at
    ''' once, so it survives even if no export follows.
    ''' </summary>
    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        If IO.File.Exists(lblRuta.Text) Then sdGuardarFichero.FileName = lblRuta.Text
        If sdGuardarFichero.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblRuta.Text = sdGuardarFichero.FileName
            GuardarRegistro()
        End If

    End Sub

    Private Sub dpDesdeTicket_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpDesdeTicket.ValueChanged
        GeneraTablaTickets()
    End Sub

    Private Sub dpHastaTicket_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpHastaTicket.ValueChanged
        GeneraTablaTickets()
    End Sub

    ''' <summary>
    ''' ComboSQL3 is given "&lt;Todas&gt;" along with the query. The "R" series is then appended by
    ''' hand because it does not come from SeriesFacturacion. In GeneraTablaIngresos, index 0 or no
    ''' selection means no series filter.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim Sql As String
        Sql = "SELECT Serie FROM SeriesFacturacion ORDER BY Serie"
        ComboSQL3(Sql, cmbSeries, "<Todas>")
        cmbSeries.Items.Add("R")
    End Sub

    Private Sub cmbSeries_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSeries.SelectedIndexChanged
        GeneraTablaIngresos()
    End Sub

    ''' <summary>
    ''' Restarting TimerCierre on each change means the closings reload runs once, on the first Tick
    ''' after the last change. Fast date edits then avoid repeating its per-closing queries.
    ''' </summary>
    Private Sub dpDesdeCierres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesdeCierres.ValueChanged
        'Reinicia el Timer
        TimerCierre.Stop()
        TimerCierre.Enabled = False
        'Inicia el Timer
        TimerCierre.Enabled = True
        TimerCierre.Start()
    End Sub

    Private Sub dpHastaCierres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHastaCierres.ValueChanged
        'Reinicia el Timer
        TimerCierre.Stop()
        TimerCierre.Enabled = False
        'Inicia el Timer
        TimerCierre.Enabled = True
        TimerCierre.Start()
    End Sub

    ''' <summary>
    ''' The serie, cajón and terminal combos reload the closings immediately, without the timer.
    ''' </summary>
    Private Sub cmbSeriesCierres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeriesCierres.SelectedIndexChanged
        GeneraTablaCierres()
    End Sub


    ''' <summary>
    ''' OrdenarListView receives the clicked column together with the list and the sorter that
    ''' belongs to it.
    ''' </summary>
    Private Sub TablaIngresos_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles TablaIngresos.ColumnClick
        ' Determinamos cual columna se ha pulsado
        OrdenarListView(e.Column, TablaIngresos, OrdenarIngresos)
    End Sub

    Private Sub TablaTickets_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles TablaTickets.ColumnClick
        ' Determinamos cual columna se ha pulsado
        OrdenarListView(e.Column, TablaTickets, OrdenarTickets)
    End Sub

    Private Sub lstCierres_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCierres.ColumnClick
        ' Determinamos cual columna se ha pulsado
        OrdenarListView(e.Column, lstCierres, OrdenarCierres)
    End Sub

    Private Sub TablaGastos_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles TablaGastos.ColumnClick
        ' Determinamos cual columna se ha pulsado
        OrdenarListView(e.Column, TablaGastos, OrdenarGastos)
    End Sub

    Private Sub btnExaminar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar2.Click
        If IO.File.Exists(lblRuta2.Text) Then sdGuardarFichero2.FileName = lblRuta2.Text
        If sdGuardarFichero2.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblRuta2.Text = sdGuardarFichero2.FileName
            GuardarRegistro()
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        GeneraTablaGastos()
    End Sub

    Private Sub cmbCajon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCajon.SelectedIndexChanged
        GeneraTablaCierres()
    End Sub

    Private Sub cmbTermCierres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTermCierres.SelectedIndexChanged
        GeneraTablaCierres()
    End Sub

    ''' <summary>
    ''' The timer is stopped before reloading so that each burst of date changes produces a single
    ''' reload.
    ''' </summary>
    Private Sub TimerCierre_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCierre.Tick
        TimerCierre.Stop()
        TimerCierre.Enabled = False
        GeneraTablaCierres()
    End Sub

    ''' <summary>
    ''' The control box is hidden again on every resize, so the form is closed only through
    ''' btnCerrar.
    ''' </summary>
    Private Sub dlgContabilidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Ocultamos el boton de cerrar
        ControlBox = False
    End Sub

    Private Sub TablaGastos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablaGastos.SelectedIndexChanged

    End Sub

End Class
