''' <summary>
''' Builds and shows a report of supplier delivery-note lines, filtered by supplier, article, series
''' and date range. On load it fills the supplier and series combos and selects the first grouping.
''' The checkboxes show or hide filter panels, and the accept handler reads that panel visibility to
''' decide which filters join the SQL. The supplier code reaches lblProveedor either from the combo
''' selection or from the search dialog. The query rows and a text summary of the chosen conditions
''' fill Dataset1, and cmbAgrupar picks one of three report layouts.
''' </summary>
Public Class dlgListadoEntradas
    Dim Combo As Boolean

    Private Sub ckProveedor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckProveedor.CheckedChanged
        If ckProveedor.Checked Then
            PanelProveedor.Visible = True
        Else
            PanelProveedor.Visible = False
        End If
    End Sub

    Private Sub ckArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckArticulo.CheckedChanged
        If ckArticulo.Checked Then
            PanelArticulo.Visible = True
        Else
            PanelArticulo.Visible = False
        End If
    End Sub

    Private Sub dlgListadoTickets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaProveedor()
        RellenaSeries()
        cmbAgrupar.SelectedIndex = 0
    End Sub

    Private Sub RellenaProveedor()
        cmbProveedor.Items.Clear()
        Dim ds As DataSet
        ' Names come back sorted, so the combo lists suppliers alphabetically.
        ConsultaSQL("SELECT Nombre FROM Proveedores Order BY Nombre", ds)
        Dim dr As DataRow
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows
                cmbProveedor.Items.Add(ExtraeCampo(dr("Nombre"), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim SqlComercial As String
        Dim SqlCondiciones As String
        Dim Ds As New Dataset1
        SqlCondiciones = "Proveedor: " & IIf(ckProveedor.Checked, cmbProveedor.SelectedItem, "<Todos>") & vbCrLf & _
                         "Articulo: " & IIf(ckArticulo.Checked, txtNArticulo.Text & " - " & txtNomArticulo.Text, "<Todos>") & vbCrLf & _
                         "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbCrLf & _
                         "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")

        ' The end date is moved one day forward so that notes timed during the last chosen day
        ' still fall inside the range, which stops before that next day. Serie is joined to CodAlbaran so notes with the same number
        ' in different series stay apart. Hidden prices become a literal 0, so the report still
        ' gets Precio and Importe columns. With SeriesOcultas, a series with no IsVis value counts
        ' as visible.
        SqlComercial = "SELECT Albaranes.Serie + Albaranes.CodAlbaran AS CodAlbaran, Albaranes.AlbaranProveedor AS AlbaranProveedor, " & _
                             "Albaranes.CodProveedor AS CodProveedor,Albaranes.Fecha AS Fecha, AlbaranesLineas.CodArticulo AS CodArticulo, " & _
                             "AlbaranesLineas.Cantidad AS Cantidad, AlbaranesLineas.CodAlmacen AS CodAlmacen, " & _
                             "" & IIf(ckOcultarPrecios.Checked, "0", "AlbaranesLineas.Precio") & " AS Precio, " & _
                             "" & IIf(ckOcultarPrecios.Checked, "0", "AlbaranesLineas.Importe") & " AS Importe," & _
                             "Proveedores.Nombre AS Proveedor, Articulos.Nombre AS Articulo,Articulos.RefFab AS Descripcion " & _
                      "FROM Proveedores RIGHT OUTER JOIN " & _
                             "Articulos RIGHT OUTER JOIN " & _
                             "AlbaranesLineas LEFT OUTER JOIN " & _
                             "Albaranes ON AlbaranesLineas.CodAlbaran = Albaranes.CodAlbaran AND AlbaranesLineas.Serie = Albaranes.Serie ON Articulos.CodArticulo = AlbaranesLineas.CodArticulo ON " & _
                             "Proveedores.NProveedor = Albaranes.CodProveedor " & IIf(SeriesOcultas, " LEFT OUTER JOIN SeriesAlbEntrada ON AlbaranesLineas.Serie=SeriesAlbEntrada.Serie ", "") & _
                      "WHERE (Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') " & IIf(SeriesOcultas, "AND isnull(SeriesAlbEntrada.IsVis,1)=1 ", "")

        Dim SqlArt, SqlProv, SqlSerie As String

        ' The filters depend on panel visibility rather than on the checkboxes directly. This
        ' works because each CheckedChanged handler keeps the panel in step with its box.
        If Not PanelProveedor.Visible Then
            SqlProv = ""
        ElseIf cmbProveedor.SelectedIndex >= 0 And Len(lblProveedor.Text) = 5 Then
            SqlProv = " AND CodProveedor='" & Replace(lblProveedor.Text, "'", "''") & "'"
        Else
            SqlProv = ""
        End If

        If Not PanelArticulo.Visible Then
            SqlArt = ""
        Else
            ' Both LIKE conditions are added together. An empty box becomes '%%', which matches
            ' any non-null value, so typing only a code still filters by code. Lines whose article
            ' has no name are then left out.
            If (txtNArticulo.Text <> "") Or (txtNomArticulo.Text <> "") Then
                SqlArt = " AND AlbaranesLineas.CodArticulo like '%" & Replace(txtNArticulo.Text, "'", "''") & "%' AND Articulos.Nombre like '%" & Replace(txtNomArticulo.Text, "'", "''") & "%'"
            Else
                SqlArt = ""
            End If
        End If

        If ckSerie.Checked Then
            ' The series filter uses the combo's text, which RellenaSeries preselects, so it is
            ' not empty when series exist.
            SqlSerie = " AND AlbaranesLineas.Serie='" & Replace(cmbSerie.Text, "'", "''") & "'"
        Else
            SqlSerie = ""
        End If

        ' ORDER BY must come last, after every optional AND condition has been appended.
        SqlComercial = SqlComercial & SqlProv & SqlArt & SqlSerie & " ORDER BY Fecha"

        ConsultaSQL2(SqlComercial, Ds, "Entradas")
        Ds.Condiciones.AddCondicionesRow(SqlCondiciones)

        ' An index of 0, or -1 when nothing is selected, uses ListadoEntradas; an index of 1 uses
        ' ListadoEntradas2; any higher index uses ListadoEntradas3. All three layouts receive the
        ' same dataset.
        If cmbAgrupar.SelectedIndex <= 0 Then
            Dim rpt As New ListadoEntradas
            rpt.SetDataSource(Ds)
            Informe1.ReportSource = rpt
            Informe1.Refresh()
        ElseIf cmbAgrupar.SelectedIndex = 1 Then
            Dim rpt As New ListadoEntradas2
            rpt.SetDataSource(Ds)
            Informe1.ReportSource = rpt
            Informe1.Refresh()
        Else
            Dim rpt As New ListadoEntradas3
            rpt.SetDataSource(Ds)
            Informe1.ReportSource = rpt
            Informe1.Refresh()
        End If
    End Sub

    Private Sub btnBuscaProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim dlg As dlgBuscarProveedor
        dlg = New dlgBuscarProveedor
        dlg.Owner = Me
        dlg.ShowDialog()
        dlg.Dispose()
        ' An empty NProveedor_ after the dialog closes means no supplier was picked, and the
        ' current selection is kept.
        If NProveedor_ = "" Then Exit Sub
        lblProveedor.Text = NProveedor_
        ' Selecting by name raises SelectedIndexChanged, which looks the code up again and
        ' rewrites lblProveedor from the database.
        cmbProveedor.SelectedIndex = cmbProveedor.FindStringExact(NombreProveedor)
        cmbProveedor.Focus()
    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    Public Sub BuscarArticulo()
        Dim dlg As New frmBusArt1
        dlg.Owner = Me
        dlg.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            txtNArticulo.Text = BuscaArticulo.CodArticulo
            txtNomArticulo.Text = BuscaArticulo.Nombre
        End If
        ' BuscaArticulo.CodArticulo is reset after each search, so a dialog closed without a
        ' choice cannot copy a stale code from an earlier search.
        BuscaArticulo.CodArticulo = ""
    End Sub

    Private Sub cbProveedor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProveedor.SelectedIndexChanged
        Dim ds As DataSet
        ' Quotes are doubled so that names containing apostrophes still match. If no row matches,
        ' lblProveedor keeps its previous code.
        ConsultaSQL("Select * from proveedores where nombre='" & Replace(cmbProveedor.Text, "'", "''") & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            lblProveedor.Text = ds.Tables(0).Rows(0).Item("NProveedor")
        End If
        ds.Clear()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ckSerie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSerie.CheckedChanged
        If ckSerie.Checked Then
            PanelSerie.Visible = True
        Else
            PanelSerie.Visible = False
        End If
    End Sub

    Private Sub RellenaSeries()
        Dim DsSeries As New DataSet
        ' When SeriesOcultas is set, series marked hidden are left out, and a null IsVis counts as
        ' visible, the same rule the report query applies.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", DsSeries)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada ORDER BY Serie", DsSeries)
        End If
        cmbSerie.Items.Clear()

        Dim Dr As DataRow
        If DsSeries.Tables(0).Rows.Count > 0 Then
            For Each Dr In DsSeries.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Dr(0), "", "dd/MM/yy"))
            Next
            ' The first series is preselected so that cmbSerie.Text holds a real series when the
            ' series filter is switched on.
            If cmbSerie.Items.Count > 0 Then
                cmbSerie.SelectedIndex = 0
            End If
        End If
    End Sub

End Class
