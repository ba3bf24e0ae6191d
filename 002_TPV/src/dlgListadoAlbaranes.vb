''' <summary>
''' A report dialog for listing delivery notes. The user picks a date range and, optionally, a
''' customer. Accept builds one UNION query over the delivery-note tables in the current database
''' and in the database named by DataBaseTPV2. It loads the result, plus a row describing the chosen
''' conditions, into a Dataset1 and shows it through a ListadoAlbaranes report. The customer combo
''' is filled on load. Choosing a customer, either in the combo or through the search dialog, puts
''' its code in lblCliente, which the query filter reads.
''' </summary>
Public Class dlgListadoAlbaranes

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only the panel's visibility matters later: btnAceptar decides whether to filter by customer
    ''' from PanelCliente.Visible, not from the checkbox.
    ''' </summary>
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked Then
            PanelCliente.Visible = True
        Else
            PanelCliente.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Handles this form's Load event, so the customer list is loaded once each time the dialog
    ''' opens.
    ''' </summary>
    Private Sub dlgListadoTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaCliente()
    End Sub

    ''' <summary>
    ''' The combo holds names only, in the order given by ORDER BY Nombre; the customer code is
    ''' looked up by name when the selection changes.
    ''' </summary>
    Private Sub RellenaCliente()
        Dim dt As DataRow
        Dim ds As DataSet

        cmbCliente.Items.Clear()
        ConsultaSQL("SELECT Nombre FROM Clientes Order BY Nombre", ds)
        ' With no customers the combo stays empty and the filter can never apply.
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dt In ds.Tables(0).Rows
                cmbCliente.Items.Add(ExtraeCampo(dt.Item("Nombre"), "", "dd/MM/yy"))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Both halves of the query share the same column list, joins and date test. The end date gets
    ''' one day added and is compared with a strict less-than, so the whole last day is included: a
    ''' final date of 15/03 yields Fecha &lt; '16/03/yy'. When SeriesOcultas is set, a note is
    ''' dropped if the series for its first Codigo character has IsVis other than 1; notes whose
    ''' series has no row count as visible through ISNULL. Notes with no lines are kept by the LEFT
    ''' JOIN, with a NULL Total.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dsInf As New Dataset1
        Dim f As ListadoAlbaranes
        Dim stSqlLinea As String, stSql As String, stCondiciones As String
        ' There are two customer filters because the second half of the union must name the column
        ' with the DataBaseTPV2 prefix.
        Dim stWhereCliente As String, stWhereCliente2 As String


        ' <<tabla de cabeceras>>
        stSqlLinea = "SELECT AlbaranesS.Fecha AS Fecha, " & _
                 "AlbaranesS.Codigo AS Codigo, " & _
                 "AlbaranesS.Cliente AS NCliente, Clientes.Nombre AS Nombre, " & _
                 "AlbaranesS.Facturado AS Facturado,SUM(AlbaranesLineasS.Importe) as Total " & _
                 "FROM AlbaranesS LEFT OUTER JOIN " & _
                 "Clientes ON AlbaranesS.Cliente = Clientes.NCliente " & _
                 "LEFT OUTER JOIN " & _
                 "AlbaranesLineasS ON " & _
                 "AlbaranesS.Codigo = AlbaranesLineasS.CodAlbaran " & _
                 "LEFT OUTER JOIN SeriesAlbaranes ON LEFT(AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie " & _
                 "WHERE " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & " (Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND Fecha < '" & _
                                                       Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "
        ' <<Tabla de resumen>>

        stSql = "SELECT " & DataBaseTPV2 & "..AlbaranesS.Fecha AS Fecha, " & _
                     DataBaseTPV2 & "..AlbaranesS.Codigo AS Codigo, " & _
                    "" & DataBaseTPV2 & "..AlbaranesS.Cliente AS NCliente, Clientes.Nombre AS Nombre, " & _
                    "" & DataBaseTPV2 & "..AlbaranesS.Facturado AS Facturado,SUM(" & DataBaseTPV2 & "..AlbaranesLineasS.Importe) as Total " & _
                    "FROM " & DataBaseTPV2 & "..AlbaranesS LEFT OUTER JOIN " & _
                    "Clientes ON " & DataBaseTPV2 & "..AlbaranesS.Cliente = Clientes.NCliente " & _
                    "LEFT OUTER JOIN " & _
                     DataBaseTPV2 & "..AlbaranesLineasS ON " & _
                    "" & DataBaseTPV2 & "..AlbaranesS.Codigo = " & DataBaseTPV2 & "..AlbaranesLineasS.CodAlbaran " & _
                    "LEFT OUTER JOIN SeriesAlbaranes ON LEFT(" & DataBaseTPV2 & "..AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie " & _
                    "WHERE " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & " (" & DataBaseTPV2 & "..AlbaranesS.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND " & DataBaseTPV2 & "..AlbaranesS.Fecha < '" & _
                                                           Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        'set condiciones
        stCondiciones = "Terminal: " & IIf(ckCliente.Checked, cmbCliente.SelectedItem, "<Todos>") & vbCrLf & "Desde la fecha: " & _
                        Format(dtInicio.Value, "dd/MM/yy") & vbCrLf & _
                        "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")

        ' filtro cliente
        If Not PanelCliente.Visible Then
            stWhereCliente = ""
            stWhereCliente2 = ""
        ElseIf cmbCliente.SelectedIndex >= 0 And Len(lblCliente.Text) = 5 Then
            ' A customer filter is added only when a combo item is selected and lblCliente holds
            ' exactly 5 characters. Otherwise every customer is listed, even with the panel
            ' showing. Doubling quotes keeps the code inside the SQL literal.
            stWhereCliente = " AND Cliente='" & Replace(lblCliente.Text, "'", "''") & "'"
            stWhereCliente2 = " AND " & DataBaseTPV2 & "..AlbaranesS.Cliente='" & Replace(lblCliente.Text, "'", "''") & "'"
        Else
            stWhereCliente = ""
            stWhereCliente2 = ""
        End If

        ' Each filter must sit before its own GROUP BY. The final ORDER BY Fecha sorts the whole
        ' union, and UNION removes rows that are identical in both databases.
        stSqlLinea &= stWhereCliente & " GROUP BY AlbaranesS.Codigo, AlbaranesS.Cliente,Clientes.Nombre, AlbaranesS.Fecha,AlbaranesS.Facturado  UNION " & stSql & stWhereCliente2 & _
                      " GROUP BY " & DataBaseTPV2 & "..AlbaranesS.Codigo, " & DataBaseTPV2 & "..AlbaranesS.Cliente,Clientes.Nombre, " & DataBaseTPV2 & "..AlbaranesS.Fecha," & DataBaseTPV2 & "..AlbaranesS.Facturado ORDER BY Fecha"

        ConsultaSQL2(stSqlLinea, dsInf, "Albaranes")
        'grabar rowcondiciones
        dsInf.Condiciones.AddCondicionesRow(stCondiciones)


        f = New ListadoAlbaranes

        ' The report reads both the Albaranes and Condiciones tables from dsInf. Refresh redraws
        ' the viewer with the new source.
        f.SetDataSource(dsInf)
        Informe1.ReportSource = f

        Informe1.Refresh()

    End Sub

    ''' <summary>
    ''' The search dialog is modal; an empty NCliente after it closes leaves the current selection
    ''' untouched.
    ''' </summary>
    Private Sub btnBuscaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaCliente.Click
        Dim f2 As New dlgBuscarCliente
        Dim stMsg As String

        f2.Owner = Me
        f2.ShowDialog()

        stMsg = f2.NCliente

        If stMsg = "" Then
            Exit Sub
        Else

            ' Setting SelectedIndex raises SelectedIndexChanged, which looks the code up by name;
            ' lblCliente is set afterwards so the chosen code is kept. If the name is not in the
            ' list, the index becomes -1 and no customer filter is used.
            ' El combo hay que posicionarlo
            cmbCliente.SelectedIndex = cmbCliente.FindStringExact(f2.Nombre)
            lblCliente.Text = f2.NCliente
            cmbCliente.Focus()

        End If
    End Sub

    Private Sub cbcliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCliente.SelectedIndexChanged
        Dim ds As DataSet

        ' Matches on the exact combo text. If no customer has that name, lblCliente keeps its
        ' previous value.
        ConsultaSQL("Select * from Clientes where Nombre='" & Replace(cmbCliente.Text, "'", "''") & "'", ds)

        If ds.Tables(0).Rows.Count > 0 Then
            lblCliente.Text = ds.Tables(0).Rows(0).Item("NCliente")
        End If
        ' Only the local result set is cleared; lblCliente keeps the copied code.
        ds.Clear()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes the dialog without building a report.
        Me.Close()
    End Sub
End Class
