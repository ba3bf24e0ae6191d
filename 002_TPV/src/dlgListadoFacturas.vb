''' <summary>
''' Builds an invoice listing filtered by terminal, client, series and date range, and shows it in a
''' report viewer. Loading the form fills the terminal, client and series combos, and the check
''' boxes show or hide the client and series panels. btnAceptar_Click turns the visible filters into
''' SQL fragments and runs one query that joins the local Facturas with the same query over the
''' DataBaseTPV2 database through UNION ALL. It loads the rows and a line of filter text into a
''' Dataset1 and binds them to ListadoFacturas or ListadoFacturas2, depending on ConfigTPV.IvaUnico.
''' The client filter reads the code from lblCliente, which the client combo's selection handler and
''' the search dialog both write.
''' </summary>
Public Class dlgListadoFacturas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The query builder tests PanelCliente.Visible rather than the check box, so showing or hiding
    ''' the panel here is what switches the client filter on or off.
    ''' </summary>
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked = True Then
            PanelCliente.Visible = True
        Else
            PanelCliente.Visible = False
        End If
    End Sub
    Private Sub dlgListadoTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaTerminales()
        RellenaCliente()
        RellenaSeries()
    End Sub

    ''' <summary>
    ''' Only names are loaded into the combo, sorted by name; the matching client code is looked up
    ''' by name later in cbcliente_SelectedIndexChanged. With no clients the combo stays empty.
    ''' </summary>
    Private Sub RellenaCliente()

        Dim ds As DataSet
        Dim dr As DataRow

        cmbCliente.Items.Clear()
        ConsultaSQL("SELECT Nombre FROM Clientes Order BY Nombre", ds)

        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows
                cmbCliente.Items.Add(ExtraeCampo(dr("Nombre"), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each filter is built twice: without a prefix for the local half of the union, and prefixed
    ''' with DataBaseTPV2 for the second half. An empty fragment means no filter on that field.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim sequel As String, sequel2 As String
        Dim Clientes As String
        Dim ClientesSeleccion As String
        Dim Nserie As String
        Dim nSerieSeleccion As String
        Dim sCodTerminal As String, NTerminal As String
        Dim Condiciones As String

        Dim ds As New Dataset1
        Dim codigo2 As String
        Dim informe As ListadoFacturas
        Dim informe2 As ListadoFacturas2

        ' The report header text takes its values from the check boxes and combos, not from the
        ' fragments below. The dates are formatted the same way as in the WHERE clauses.
        Condiciones = "Terminal: " & CStr(cmbTerminales.SelectedItem) & _
                        vbCrLf & "Cliente: " & CStr(IIf(ckCliente.Checked = True, cmbCliente.SelectedItem, "<Todos>")) & _
                        vbCrLf & "Serie: " & CStr(IIf(ckSerie.Checked = True, cmbSerie.SelectedItem, "<Todos>")) & _
                        vbCrLf & "Desde la fecha: " & CStr(Format(dtInicio.Value, "dd/MM/yy")) & _
                        vbCrLf & "Hasta la fecha: " & CStr(Format(dtFinal.Value, "dd/MM/yy"))


        'clientes
        If PanelCliente.Visible = False Then
            Clientes = ""
            ClientesSeleccion = ""
        Else
            ' The client filter needs both a selected name and a five-character code in
            ' lblCliente. If either is missing, every client is listed.
            If cmbCliente.SelectedIndex >= 0 And Len(lblCliente.Text) = 5 Then
                Clientes = " AND Cliente='" & lblCliente.Text & "'"
                ' Only Facturas is prefixed, because Clientes in the second half of the union is
                ' read from the current database.
                ClientesSeleccion = " AND " & DataBaseTPV2 & "..Facturas.Cliente='" & lblCliente.Text & "'"
            Else
                Clientes = ""
                ClientesSeleccion = ""
            End If
        End If

        'series
        If PanelSerie.Visible = False Then
            Nserie = ""
            nSerieSeleccion = ""
        Else
            ' A series is the first character of Facturas.Codigo, so choosing "A" keeps only
            ' invoices whose code starts with "A".
            If cmbSerie.SelectedIndex >= 0 Then
                Nserie = " AND LEFT(Facturas.Codigo,1)='" & cmbSerie.Text & "'"
                nSerieSeleccion = " AND LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,1)='" & cmbSerie.Text & "'"
            Else
                Nserie = ""
                nSerieSeleccion = ""
            End If
        End If

        'terminales
        If cmbTerminales.SelectedIndex <= 0 Then
            sCodTerminal = ""
            NTerminal = ""
        Else
            'Seleccion de los leters para la select
            codigo2 = Microsoft.VisualBasic.Right(CStr(cmbTerminales.SelectedItem), 2)
            ' codigo2 is the last two characters of the combo text, which ends with " - " and the
            ' terminal code. The pattern '___' plus codigo2 on the first five characters of Codigo
            ' matches codes whose fourth and fifth characters equal those two, e.g. an item ending
            ' "- 07" matches codes with "07" in those positions.
            sCodTerminal = " AND LEFT(Facturas.Codigo,5) like '___" & codigo2 & "'"
            NTerminal = " AND LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5) like '___" & codigo2 & "'"

        End If

        ' With IvaUnico, the amounts come straight from the invoice header, giving one row per
        ' invoice. Otherwise the amounts are summed from the detail lines, split by VAT rate.
        If ConfigTPV.IvaUnico = True Then
            ' When SeriesOcultas is set, an invoice is kept if its series is visible, has no row
            ' in SeriesFacturacion (ISNULL gives 1), or has a code starting with 'R'. The end
            ' bound is the day after dtFinal with a strict "<", so every invoice from the final
            ' day is included whatever its time.
            sequel = "SELECT " & _
                    "Facturas.Codigo AS Codigo, " & _
                    "Facturas.Cliente AS NCliente, " & _
                    "Clientes.Nombre AS Nombre, " & _
                    "Facturas.Fecha AS Fecha, " & _
                    "Facturas.Cobrada AS Cobrada," & _
                    "Facturas.FacRectificada AS Rectificada, " & _
                    "Facturas.FacRectificativa AS Rectificativa, " & _
                    "Facturas.BaseImponible AS BaseImponible, " & _
                    "Facturas.Total AS Total," & _
                    "Facturas.IVA AS TipoIva," & _
                    "isnull(Facturas.Recargo,0) as Recargo," & _
                    "Facturas.CuotaIva," & _
                    "Facturas.TipoRetension as TipoRetencion," & _
                    "Facturas.CuotaRetension as CuotaRetencion " & _
                    "FROM Facturas LEFT OUTER JOIN " & _
                    "Clientes ON Facturas.Cliente = Clientes.NCliente " & _
                    "LEFT OUTER JOIN SeriesFacturacion ON LEFT(Facturas.Codigo, 1) = SeriesFacturacion.Serie " & _
                    "WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Facturas.Codigo, 1)='R') AND ", "") & _
                    " (Fecha >= '" & CStr(Format(dtInicio.Value, "dd/MM/yy")) & "' AND Fecha < '" & _
                   CStr(Format(dtFinal.Value.AddDays(1), "dd/MM/yy")) & "') " & Clientes & Nserie & sCodTerminal

            ' The columns and aliases must match sequel in number and order for UNION ALL to
            ' combine them. Only the Facturas references point at DataBaseTPV2; Clientes and
            ' SeriesFacturacion stay in the current database.
            sequel2 = "SELECT " & _
                    DataBaseTPV2 & _
                   "..Facturas.Codigo AS Codigo, " & _
                   DataBaseTPV2 & _
                   "..Facturas.Cliente AS NCliente, " & _
                   "Clientes.Nombre AS Nombre, " & _
                 DataBaseTPV2 & _
                "..Facturas.Fecha AS Fecha, " & _
                  DataBaseTPV2 & _
                "..Facturas.Cobrada AS Cobrada," & _
                "" & _
                      DataBaseTPV2 & _
                "..Facturas.FacRectificada AS Rectificada, " & _
                       DataBaseTPV2 & _
                "..Facturas.FacRectificativa AS Rectificativa, " & _
                        DataBaseTPV2 & _
                "..Facturas.BaseImponible AS BaseImponible, " & _
                              DataBaseTPV2 & _
                "..Facturas.Total AS Total," & _
                       DataBaseTPV2 & _
                "..Facturas.IVA as TipoIva," & _
                 "isnull(" & _
                      DataBaseTPV2 & _
                "..Facturas.Recargo,0) as Recargo," & _
                DataBaseTPV2 & _
                "..Facturas.CuotaIva," & DataBaseTPV2 & "..Facturas.TipoRetension as TipoRetencion," & DataBaseTPV2 & "..Facturas.CuotaRetension as CuotaRetencion " & _
                "FROM " & _
                       DataBaseTPV2 & _
                "..Facturas LEFT OUTER JOIN " & _
                        "Clientes ON " & _
                        DataBaseTPV2 & _
                "..Facturas.Cliente = Clientes.NCliente " & _
                "LEFT OUTER JOIN SeriesFacturacion ON LEFT(" & _
                                DataBaseTPV2 & _
                "..Facturas.Codigo, 1) = SeriesFacturacion.Serie WHERE " & _
                IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(" & DataBaseTPV2 & "..Facturas.Codigo, 1)='R') AND ", "") & _
                " (" & _
                        DataBaseTPV2 & _
                "..Facturas.Fecha >= '" & CStr(Format(dtInicio.Value, "dd/MM/yy")) & "' AND " & DataBaseTPV2 & "..Facturas.Fecha < '" & _
               CStr(Format(dtFinal.Value.AddDays(1), "dd/MM/yy")) & "') " & ClientesSeleccion & nSerieSeleccion & NTerminal
        Else
            ' The LEFT OUTER JOIN to DetalleFacturas keeps invoices with no lines, and their sums
            ' come out null. Because TipoIva is in the GROUP BY, an invoice with lines at two
            ' rates gives two rows, e.g. lines of 100 and 50 at one rate and 30 at another give
            ' BaseImponible 150 and 30.
            sequel = "SELECT " & _
                    "Facturas.Codigo AS Codigo, " & _
                    "Facturas.Cliente AS NCliente, " & _
                    "Clientes.Nombre AS Nombre, " & _
                    "Facturas.Fecha AS Fecha, " & _
                    "Facturas.Cobrada AS Cobrada," & _
                    "Facturas.FacRectificada AS Rectificada, " & _
                    "Facturas.FacRectificativa AS Rectificativa, " & _
                    "sum(DetalleFacturas.Importe) AS BaseImponible, " & _
                    "sum(DetalleFacturas.Total) AS Total," & _
                    "DetalleFacturas.TipoIva," & _
                    "isnull(Facturas.Recargo,0) as Recargo," & _
                    "Facturas.CuotaIVA as CuotaIva," & _
                    "Facturas.TipoRetension as TipoRetencion," & _
                    "Facturas.CuotaRetension as CuotaRetencion " & _
                    "FROM Facturas LEFT OUTER JOIN " & _
                    "Clientes ON Facturas.Cliente = Clientes.NCliente " & _
                    "LEFT OUTER JOIN SeriesFacturacion ON LEFT(Facturas.Codigo, 1) = SeriesFacturacion.Serie " & _
                    "LEFT OUTER JOIN DetalleFacturas ON Facturas.Codigo = DetalleFacturas.Codigo " & _
                    "WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Facturas.Codigo, 1)='R') AND ", "") & _
                    " (Fecha >= '" & CStr(Format(dtInicio.Value, "dd/MM/yy")) & "' AND Fecha < '" & _
                   CStr(Format(dtFinal.Value.AddDays(1), "dd/MM/yy")) & "') " & Clientes & Nserie & sCodTerminal & _
                   " GROUP BY Facturas.Codigo,Facturas.CuotaIVA , Facturas.Cliente, Clientes.Nombre, Facturas.Fecha, Facturas.Cobrada," & _
                   "Facturas.FacRectificada, Facturas.FacRectificativa,DetalleFacturas.TipoIva,isnull(Facturas.Recargo,0),Facturas.TipoRetension,Facturas.CuotaRetension "

            ' This mirrors the local grouped query against DataBaseTPV2 tables. The GROUP BY lists
            ' the same columns in a different order, which does not change the grouping.
            sequel2 = "SELECT " & _
                    DataBaseTPV2 & _
                   "..Facturas.Codigo AS Codigo, " & _
                   DataBaseTPV2 & _
                   "..Facturas.Cliente AS NCliente, " & _
                   "Clientes.Nombre AS Nombre, " & _
                 DataBaseTPV2 & _
                "..Facturas.Fecha AS Fecha, " & _
                  DataBaseTPV2 & _
                "..Facturas.Cobrada AS Cobrada," & _
                "" & _
                      DataBaseTPV2 & _
                "..Facturas.FacRectificada AS Rectificada, " & _
                       DataBaseTPV2 & _
                "..Facturas.FacRectificativa AS Rectificativa, " & _
                         "sum(" & _
                       DataBaseTPV2 & _
                "..DetalleFacturas.Importe) AS BaseImponible, sum(" & _
                              DataBaseTPV2 & _
                "..DetalleFacturas.Total) AS Total," & _
                       DataBaseTPV2 & _
                "..DetalleFacturas.TipoIVA,isnull(" & _
                 DataBaseTPV2 & _
                "..Facturas.Recargo,0) as Recargo," & _
                DataBaseTPV2 & _
                "..Facturas.CuotaIVA  as CuotaIva," & DataBaseTPV2 & "..Facturas.TipoRetension as TipoRetencion," & DataBaseTPV2 & "..Facturas.CuotaRetension as CuotaRetencion " & _
                "FROM " & _
                       DataBaseTPV2 & _
                "..Facturas LEFT OUTER JOIN " & _
                        "Clientes ON " & _
                        DataBaseTPV2 & _
                "..Facturas.Cliente = Clientes.NCliente " & _
                "LEFT OUTER JOIN SeriesFacturacion ON LEFT(" & _
                                DataBaseTPV2 & _
                "..Facturas.Codigo, 1) = SeriesFacturacion.Serie " & _
                "LEFT OUTER JOIN " & DataBaseTPV2 & "..DetalleFacturas ON " & DataBaseTPV2 & "..Facturas.Codigo = " & DataBaseTPV2 & "..DetalleFacturas.Codigo " & _
                "WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(" & DataBaseTPV2 & "..Facturas.Codigo, 1)='R') AND ", "") & _
                " (" & _
                        DataBaseTPV2 & _
                "..Facturas.Fecha >= '" & CStr(Format(dtInicio.Value, "dd/MM/yy")) & "' AND " & DataBaseTPV2 & "..Facturas.Fecha < '" & _
               CStr(Format(dtFinal.Value.AddDays(1), "dd/MM/yy")) & "') " & ClientesSeleccion & nSerieSeleccion & NTerminal & _
               " GROUP BY " & DataBaseTPV2 & "..Facturas.CuotaIVA," & DataBaseTPV2 & "..Facturas.Codigo, " & DataBaseTPV2 & "..Facturas.Cliente, Clientes.Nombre, " & DataBaseTPV2 & "..Facturas.Fecha, " & DataBaseTPV2 & _
                "..Facturas.Cobrada," & DataBaseTPV2 & _
                "..Facturas.FacRectificada, " & DataBaseTPV2 & "..Facturas.FacRectificativa," & DataBaseTPV2 & "..DetalleFacturas.TipoIva,isnull(" & DataBaseTPV2 & "..Facturas.Recargo,0)," & DataBaseTPV2 & "..Facturas.TipoRetension," & DataBaseTPV2 & "..Facturas.CuotaRetension "
        End If

        'Monto la select
        sequel = sequel & " UNION ALL " & sequel2 & " ORDER BY Fecha"

        ' UNION ALL keeps rows from both databases even when they repeat, and ORDER BY Fecha sorts
        ' the combined result by the shared alias. The rows are loaded into the Facturas table of
        ' the typed dataset, and the filter text is added to Condiciones as the report header.
        ConsultaSQL2(sequel, ds, "Facturas")
        'Rellenando los datos de la cabecera del informe
        ds.Condiciones.AddCondicionesRow(Condiciones)

        ' The report class must match the query shape chosen above: ListadoFacturas for header
        ' amounts, ListadoFacturas2 for per-rate sums.
        If ConfigTPV.IvaUnico = True Then
            informe = New ListadoFacturas
            ' The data source is set after both tables are filled, so the report gets the rows and
            ' the header text together.
            informe.SetDataSource(ds)
            Me.Informe1.ReportSource = informe
            Me.Informe1.Refresh()
        Else
            informe2 = New ListadoFacturas2
            informe2.SetDataSource(ds)
            Me.Informe1.ReportSource = informe2
            Me.Informe1.Refresh()
        End If
    End Sub

    Private Sub btnBuscaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaCliente.Click
        Using dialogoBuscar As New dlgBuscarCliente
        With dialogoBuscar
            .Owner = Me
            .ShowDialog()
            ' An empty NCliente from the dialog leaves the current selection and code as they are.
            If .NCliente = "" Then Exit Sub
            ' FindStringExact returns -1 if the name is not listed, which clears the selection.
            ' Setting SelectedIndex raises SelectedIndexChanged, which looks the code up again by
            ' name, so the chosen code is set afterwards.
            Me.cmbCliente.SelectedIndex = Me.cmbCliente.FindStringExact(.Nombre)
            Me.lblCliente.Text = .NCliente
            Me.cmbCliente.Focus()
        End With
        End Using
    End Sub

    ''' <summary>
    ''' The displayed name is looked up with single quotes doubled, and the first match's NCliente
    ''' goes into lblCliente. If no client matches, lblCliente keeps its previous code. If two
    ''' clients share a name, the first row returned wins.
    ''' </summary>
    Private Sub cbcliente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCliente.SelectedIndexChanged
        Dim dsClientes As DataSet
        ConsultaSQL("Select * from Clientes where Nombre='" & Replace(cmbCliente.Text, "'", "''") & "'", dsClientes)
        If dsClientes.Tables(0).Rows.Count > 0 Then
            lblCliente.Text = CStr(dsClientes.Tables(0).Rows(0)("NCliente"))
        End If
        dsClientes.Clear()
    End Sub

    ''' <summary>
    ''' When SeriesOcultas is set, hidden series are left out of the list, in line with the
    ''' visibility condition in the listing queries.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim vSQL As String
        If SeriesOcultas = True Then vSQL = "SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie" Else vSQL = "SELECT Serie FROM SeriesFacturacion ORDER BY Serie"
        'cargo combo
        ComboSQL3(vSQL, cmbSerie, "")
        ' "R" is always added, matching the queries, which keep 'R' invoices even when their
        ' series is hidden.
        cmbSerie.Items.Add("R")
    End Sub

    Private Sub RellenaTerminales()
        Dim ds As DataSet
        Dim dr As DataRow

        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)

        ' The local terminal is excluded here because it is already listed as the second item.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' Order BY Descripcion", ds)

        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(dr("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(dr("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTerminales.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' As with the client panel, PanelSerie.Visible is what the query builder checks to apply the
    ''' series filter.
    ''' </summary>
    Private Sub ckSerie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSerie.CheckedChanged
        If ckSerie.Checked = True Then PanelSerie.Visible = True Else PanelSerie.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the form without running a query.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
