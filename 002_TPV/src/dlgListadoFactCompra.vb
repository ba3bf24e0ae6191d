' Builds and shows a purchase-invoice listing report for a date range, optionally narrowed by
' supplier, article and series. On load the form fills the article code and name combos and the
' series combo. The check boxes show or hide panels. btnAceptar_Click then builds a SQL query from
' the panels and controls, fills a Dataset1 through ConsultaSQL2, adds a header row and binds one
' of three report classes to Informe1 according to cmbAgrupar. The two article combos hold
' parallel lists, so one index links a code to its name, and the Combo flag decides whether typing
' in the code combo runs BuscaCombo.
Option Explicit On 

Imports CrystalDecisions.CrystalReports.Engine
Public Class dlgListadoFactCompra
    ''' <summary>
    ''' While False, cmbCodArticulos_TextChanged returns before calling BuscaCombo. RellenaArticulo
    ''' holds it False during the fill, the KeyDown handler sets it False for Back and Delete so
    ''' deleting characters does not trigger a lookup, and any other key sets it True.
    ''' </summary>
    Dim Combo As Boolean

    ''' <summary>
    ''' btnAceptar_Click tests PanelProveedor.Visible, not the check box, so this handler is what
    ''' turns the supplier filter on and off.
    ''' </summary>
    Private Sub ckProveedor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckProveedor.CheckedChanged
        If ckProveedor.Checked = True Then
            PanelProveedor.Visible = True
        Else
            PanelProveedor.Visible = False
        End If
    End Sub

    Private Sub ckArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckArticulo.CheckedChanged
        If ckArticulo.Checked = True Then
            PanelArticulo.Visible = True
        Else
            PanelArticulo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Setting cmbAgrupar to index 0 makes btnAceptar_Click pick the first report layout unless the
    ''' user changes it.
    ''' </summary>
    Private Sub dlgListadoTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)

        RellenaArticulo()
        RellenaSeries()
        cmbAgrupar.SelectedIndex = 0
    End Sub

    Private Sub RellenaArticulo()
        Dim Rs As New DataSet
        Dim row As DataRow

        'llenamos el rs de codigo y nombre
        ConsultaSQL("SELECT CodArticulo, Nombre FROM Articulos ORDER BY Nombre", Rs)
        Combo = False
        CmbArticulo.Items.Clear()
        Me.cmbCodArticulos.Items.Clear()

        ' Each row adds its code and its name to the two combos at the same position, so index n
        ' means the same article in both; the SelectedIndexChanged handlers depend on that
        ' pairing. The codes therefore follow name order.
        For Each row In Rs.Tables(0).Rows
            Me.cmbCodArticulos.Items.Add(ExtraeCampo(row("CodArticulo"), "", "dd/MM/yy"))
            CmbArticulo.Items.Add(ExtraeCampo(row("Nombre"), "", "dd/MM/yy"))
        Next
        ' Clearing the text while Combo is still False keeps the resulting TextChanged from
        ' calling BuscaCombo.
        Me.cmbCodArticulos.Text = ""
        Combo = True
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Cod As String
        Dim i As String

        Dim Dts As New Dataset1

        'Cabecera del Informe
        Dim CADENACAB As String
        ' The header row goes into the Condiciones table and shows the dates in the same dd/MM/yy
        ' format that the query uses.
        CADENACAB = "Proveedor: " & IIf(ckProveedor.Checked, lblProveedor.Text, "<Todos>") & vbCrLf & _
            "Articulo: " & IIf(ckArticulo.Checked, CmbArticulo.SelectedItem, "<Todos>") & vbCrLf & _
            "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbCrLf & _
            "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")
        Dim strInforme As Object
        ' Importe is the unit price times the quantity, reduced by the sum of both discounts as a
        ' percentage. For example, 10 × 3 with discounts of 5 and 10 gives 30 × (1 − 15/100) =
        ' 25.5. Codigo joins Serie and Codigo. SeriesFacProveedor is joined only when
        ' SeriesOcultas is set, so the IsVis condition can be appended.
        strInforme = "SELECT FacturasPro.Serie + FacturasPro.Codigo AS Codigo, FacturasPro.Factura AS Factura, FacturasPro.Proveedor AS CodProveedor," & _
        "FacturasPro.Fecha AS Fecha, DetalleFacturasPro.CodArticulo AS CodArticulo, DetalleFacturasPro.Cantidad AS Cantidad," & _
        " DetalleFacturasPro.CodAlmacen AS CodAlmacen, DetalleFacturasPro.PrecioUni AS Precio," & _
        " (DetalleFacturasPro.PrecioUni * DetalleFacturasPro.Cantidad)*(1 - ((DetalleFacturasPro.Descuento1+DetalleFacturasPro.Descuento2) / 100)) AS Importe," & _
        "Proveedores.Nombre AS Proveedor, DetalleFacturasPro.Concepto AS Articulo" & _
        " FROM Proveedores RIGHT OUTER JOIN DetalleFacturasPro LEFT OUTER JOIN FacturasPro ON" & _
        " DetalleFacturasPro.Codigo = FacturasPro.Codigo AND DetalleFacturasPro.Serie = FacturasPro.Serie ON Proveedores.NProveedor = FacturasPro.Proveedor " & IIf(SeriesOcultas, " LEFT OUTER JOIN SeriesFacProveedor ON DetalleFacturasPro.Serie=SeriesFacProveedor.Serie ", "") & "WHERE (FacturasPro.Fecha >= '" & _
        Format(dtInicio.Value, "dd/MM/yy") & "' AND FacturasPro.Fecha < '"
        Dim strInforme2 As String
        Dim strInforme3 As String
        Dim Codigo As String
        Dim ReportDoc As ListadoFacturasPro
        Dim ReportDoc2 As ListadoFacturasPro2
        Dim ReportDoc3 As ListadoFacturasPro3

        ' The upper bound is the day after the chosen end date and is exclusive, so lines stamped later than
        ' midnight on the final day still fall inside the range. Example: an end date of 05/03/24 is
        ' sent as '06/03/24'.
        Cod = strInforme & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') " & IIf(SeriesOcultas, "AND isnull(SeriesFacProveedor.IsVis,1)=1 ", "")

        ' The supplier condition is added only if the panel is visible, LeerNombrePro found a name
        ' and the code is exactly 5 characters. Otherwise every supplier is listed. Single quotes
        ' are doubled before being embedded.
        If Not PanelProveedor.Visible Then
            strInforme2 = ""
        ElseIf Not lblProveedor.Text = "" And Len(txtProveedor.Text) = 5 Then
            strInforme2 = " AND FacturasPro.Proveedor='" & Replace(txtProveedor.Text, "'", "''") & "'"
        Else
            strInforme2 = ""
        End If

        ' The filter always uses the code combo. A name picked in CmbArticulo still works through
        ' the index sync. Text that matches no item leaves SelectedIndex at -1, and no article
        ' condition is added.
        If Not PanelArticulo.Visible Then
            Codigo = ""
        ElseIf Me.cmbCodArticulos.SelectedIndex >= 0 Then
            i = CType(cmbCodArticulos.SelectedItem, String)
            Codigo = " AND DetalleFacturasPro.CodArticulo = '" & Replace(i, "'", "''") & "'"
        Else
            Codigo = ""
        End If

        ' Unlike the other filters, this one reads the check box directly and uses whatever text
        ' cmbSerie shows.
        If ckSerie.Checked = True Then
            strInforme3 = " AND DetalleFacturasPro.Serie='" & Replace(cmbSerie.Text, "'", "''") & "'"
        Else
            strInforme3 = ""
        End If

        ' The optional conditions follow the date and visibility clause. ORDER BY Fecha refers to
        ' the column alias.
        Cod = Cod & strInforme2 & Codigo & strInforme3 & " ORDER BY Fecha"

        ConsultaSQL2(Cod, Dts, "FacturaCompra")

        'Añadimos la cabecera del informe
        Dts.Condiciones.AddCondicionesRow(CADENACAB)

        ' Index 0, and -1 if nothing is selected, give the first layout, 1 gives the second and
        ' any other index gives the third.
        If Me.cmbAgrupar.SelectedIndex <= 0 Then
            ReportDoc = New ListadoFacturasPro
            ReportDoc.SetDataSource(Dts)
            Informe1.ReportSource = ReportDoc
            Informe1.Refresh()
        ElseIf Me.cmbAgrupar.SelectedIndex = 1 Then
            ReportDoc2 = New ListadoFacturasPro2
            ReportDoc2.SetDataSource(Dts)
            Informe1.ReportSource = ReportDoc2
            Informe1.Refresh()
        Else
            ReportDoc3 = New ListadoFacturasPro3
            ReportDoc3.SetDataSource(Dts)
            Informe1.ReportSource = ReportDoc3
            Informe1.Refresh()
        End If

    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' After the search dialog closes, BuscaArticulo.CodArticulo holds the chosen code, or "" if
    ''' none was chosen. FindStringExact returns -1 when there is no exact match, which clears the
    ''' selection. The code is reset to "" so a later call cannot reuse an old pick.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim BuscarArt As New frmBusArt1
        BuscarArt.Owner = Me
        BuscarArt.ShowDialog()

        'Si se ha seleccionado algún elemento
        If BuscaArticulo.CodArticulo <> "" Then
            Me.cmbCodArticulos.SelectedIndex = cmbCodArticulos.FindStringExact(BuscaArticulo.CodArticulo)
            Me.CmbArticulo.SelectedIndex = Me.CmbArticulo.FindStringExact(BuscaArticulo.Nombre)
        End If
        BuscaArticulo.CodArticulo = ""
    End Sub

    ''' <summary>
    ''' Typed text clears the name selection. That fires CbArticulos_SelectedIndexChanged, which
    ''' sets this combo's index to -1 and wipes its text, so the text and caret are saved and
    ''' restored. Combo is held False meanwhile so the nested TextChanged skips BuscaCombo.
    ''' </summary>
    Private Sub cmbCodArticulos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCodArticulos.TextChanged
        If Me.cmbCodArticulos.Text <> Me.cmbCodArticulos.SelectedItem Then
            Dim Texto As String = Me.cmbCodArticulos.Text
            Dim Pos As Integer = Me.cmbCodArticulos.SelectionStart
            Dim Previo As Boolean = Combo
            Combo = False
            Me.CmbArticulo.SelectedIndex = -1
            Me.cmbCodArticulos.Text = Texto
            Me.cmbCodArticulos.SelectionStart = Pos
            Combo = Previo
        End If
        If Not Combo Then Exit Sub
        BuscaCombo(Me.cmbCodArticulos)
        ' If BuscaCombo did not land on an item matching the text, the name combo stays cleared.
        If Me.cmbCodArticulos.Text <> Me.cmbCodArticulos.SelectedItem Then Me.CmbArticulo.SelectedIndex = -1
    End Sub

    Private Sub cbCdArticulos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCodArticulos.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Combo = False
        Else
            Combo = True
        End If
    End Sub

    Private Sub cbCdArticulos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCodArticulos.KeyPress
        Tabular(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' These two handlers mirror each other. The ping-pong stops because assigning an unchanged
    ''' SelectedIndex raises no further event.
    ''' </summary>
    Private Sub cbCdArticulos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCodArticulos.SelectedIndexChanged
        Me.CmbArticulo.SelectedIndex = Me.cmbCodArticulos.SelectedIndex
    End Sub

    Private Sub CbArticulos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbArticulo.SelectedIndexChanged
        Me.cmbCodArticulos.SelectedIndex = Me.CmbArticulo.SelectedIndex
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ckSerie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSerie.CheckedChanged
        If ckSerie.Checked = True Then
            PanelSerie.Visible = True
        Else
            PanelSerie.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' When SeriesOcultas is set, only series whose IsVis is null or 1 are offered, matching the
    ''' IsVis condition in the report query.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim Rs As New DataSet
        Dim row As DataRow

        'Si las series ocultas están ocultas no las mostramos
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Rs)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor ORDER BY Serie", Rs)
        End If

        Me.cmbSerie.Items.Clear()

        If Rs.Tables(0).Rows.Count > 0 Then

            For Each row In Rs.Tables(0).Rows
                Me.cmbSerie.Items.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
            Next

            If Me.cmbSerie.Items.Count > 0 Then
                ' Preselecting the first series means checking ckSerie filters by that series
                ' without further input.
                Me.cmbSerie.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting txtProveedor.Text raises txtProveedor_TextChanged, which sets the label from
    ''' LeerNombrePro or clears it. The next line then overwrites the label with NombreProveedor.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim Buscar As New dlgBuscarProveedor
        Buscar.Owner = Me
        Buscar.ShowDialog()
        Buscar.Dispose()
        txtProveedor.Text = NProveedor_
        lblProveedor.Text = NombreProveedor

    End Sub

    ''' <summary>
    ''' Only a 5-character code is looked up. Any other length empties the label, and an empty label
    ''' stops btnAceptar_Click from adding the supplier condition.
    ''' </summary>
    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        FormatoTextBox(sender, 1)
        If Len(txtProveedor.Text) = 5 Then
            lblProveedor.Text = LeerNombrePro(txtProveedor.Text)
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for an empty code or when no row matches. If several rows match, each one
    ''' overwrites the result, so the last row's name is returned.
    ''' </summary>
    Private Function LeerNombrePro(ByVal NProveedor As String) As String
        Dim Rs As DataSet
        Dim row As DataRow
        If NProveedor = "" Then
            LeerNombrePro = ""
        Else
            Rs = New DataSet
            ConsultaSQL("SELECT Nombre FROM Proveedores  WHERE NProveedor='" & Replace(NProveedor, "'", "''") & "'", Rs)
            If Rs.Tables(0).Rows.Count > 0 Then
                For Each row In Rs.Tables(0).Rows
                    LeerNombrePro = CType(ExtraeCampo(row(0), "", "dd/MM/yy"), String)
                Next
            Else
                LeerNombrePro = ""
            End If
        End If
    End Function
End Class
