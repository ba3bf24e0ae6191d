' Builds and displays a price-list report of articles, filtered by the family, brand, supplier,
' text and date criteria picked on this dialog. On load, the family, brand and supplier combos are
' filled, each with a catch-all entry at index 0 that means "no filter". The accept button turns
' the selections into one SQL query and loads the results into a Dataset1 with a text summary of
' the criteria. It then binds a report class chosen by the grouping combo to the Informe1 viewer.
' The supplier combo and the supplier code box keep each other in step through shared values and a
' change handler.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class dlgListadoTarifas


    Private Sub dlgListadoVentas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos must be filled before their indices are set, since each Genera/Rellena call
        ' clears its list and selects index 0 itself.
        CambiarEstilo(Me)

        GeneraMarcas()
        GeneraFamilias()
        RellenaProveedor()
        cmbValorar.SelectedIndex = 0
        cmbNombreArticulo.SelectedIndex = 0
        cmbOrdenar.SelectedIndex = 0
        cmbAgrupar.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Each item is "code - name", and index 0 is "&lt;TODAS&gt;". btnAceptar_Click relies on both:
    ''' it reads the code back from the first four characters and treats index 0 or less as no
    ''' family filter.
    ''' </summary>
    Private Sub GeneraFamilias()
        Dim Data As New DataSet, Fila As DataRow

        ConsultaSQL("SELECT Codigo,Familia FROM Familias ORDER BY Familia", Data)

        cbFamilias.Items.Clear()
        cbFamilias.Items.Add("<TODAS>")
        For Each Fila In Data.Tables(0).Rows
            cbFamilias.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila(1), "", "dd/MM/yy"))
        Next

        cbFamilias.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same layout as the family list: "&lt;TODAS&gt;" at index 0, then "code - brand". The first
    ''' four characters are later taken as the brand code.
    ''' </summary>
    Private Sub GeneraMarcas()
        Dim Data As New DataSet, Fila As DataRow

        ConsultaSQL("SELECT Codigo,Marca FROM Marcas ORDER BY Marca", Data)

        cbMarcas.Items.Clear()
        cbMarcas.Items.Add("<TODAS>")
        For Each Fila In Data.Tables(0).Rows
            cbMarcas.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila(1), "", "dd/MM/yy"))
        Next

        cbMarcas.SelectedIndex = 0
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Consulta As String
        Dim Consulta1, Consulta2, Consulta3, Condiciones, CriterioOrden, txtCondiciones, txtCondiciones2 As String
        Dim CodigoProveedor, ConsultaOpcional, ConsultaFecha, ConultaFechaEntrada As String
        Dim opciones As New Dataset1

        ' A readable summary of the chosen criteria, joined with CR+LF. It is added as a row to
        ' the Condiciones table so the report can print what was filtered.
        Condiciones = "Valorado Por: " & cmbValorar.SelectedItem & Chr(13) & Chr(10) & _
                "Familia: " & cbFamilias.SelectedItem & Chr(13) & Chr(10) & _
                "Marca: " & cbMarcas.SelectedItem & Chr(13) & Chr(10) & _
                "Proveedor: " & cbProveedor.SelectedItem & Chr(13) & Chr(10) & _
                "Creados: " & IIf(OptSinFecha.Checked, "en cualquier fecha", ("entre el '" & Format(dtInicio.Value, "dd/MM/yy") & "' y el '" & Format(dtFinal.Value, "dd/MM/yy") & "'")) & Chr(13) & Chr(10) & _
                "Con Entrada: " & IIf(opTodasEntradas.Checked, "en cualquier fecha", "entre el '" & Format(dtIniEntrada.Value, "dd/MM/yy") & "' y el '" & Format(dtFinEntrada.Value, "dd/MM/yy") & "'")

        If cbFamilias.SelectedIndex <= 0 Then
            Consulta1 = ""
        Else
            ' The code is the first four characters of the item, so "0012 - Bebidas" filters on
            ' '0012'. Any single quote is doubled to stay inside the SQL literal.
            Consulta1 = " AND Articulos.CodigoFam like '" & Replace(Mid(cbFamilias.SelectedItem, 1, 4), "'", "''") & "'"
        End If

        If cbMarcas.SelectedIndex <= 0 Then
            Consulta2 = ""
        Else
            Consulta2 = " AND Articulos.CodigoMarca like '" & Replace(Mid(cbMarcas.SelectedItem, 1, 4), "'", "''") & "'"
        End If

        ' This clause and the next two are always added. With an empty box the pattern becomes
        ' '%%', which still excludes rows where the column is NULL.
        Consulta3 = " AND Articulos.CodigoBarras like '%" & Replace(txtCodigo.Text, "'", "''") & "%'"

        txtCondiciones = " AND Articulos.Nombre like '%" & Replace(txtArticulo.Text, "'", "''") & "%'"

        txtCondiciones2 = " AND Articulos.RefFab like '%" & Replace(txtRefFab.Text, "'", "''") & "%'"

        ' The supplier filter is used only when the code box holds exactly five characters and a
        ' real supplier is selected. Otherwise no supplier condition is added.
        If Len(txtCodProveedor.Text) <> 5 Or cbProveedor.SelectedIndex <= 0 Then
            CodigoProveedor = ""
            Select Case cmbAgrupar.SelectedIndex
                Case 1
                    ' A single space marks "no supplier join". The SELECT and GROUP BY below test
                    ' ConsultaOpcional <> " " to decide whether to include the supplier columns,
                    ' so this exact value must be kept.
                    ConsultaOpcional = " "
                Case 2
                    ConsultaOpcional = " "
                Case 3
                    ' Grouping option 3 groups by supplier, so the supplier tables are joined even
                    ' without a supplier filter.
                    ConsultaOpcional = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
                Case Else
                    ConsultaOpcional = " "
            End Select
        Else
            CodigoProveedor = " AND ProveedoresArt.NProveedor like '%" & Replace(txtCodProveedor.Text, "'", "''") & "%'"
            ConsultaOpcional = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
        End If

        If OptSinFecha.Checked Then
            ConsultaFecha = ""
        Else
            ConsultaFecha = " AND (Articulos.FechaAlta BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' and '" & Format(dtFinal.Value, "dd/MM/yy") & "') "
        End If

        If opTodasEntradas.Checked Then
            ConultaFechaEntrada = ""
        Else
            ' The end date is moved one day forward. Because only the day is formatted, entries
            ' made at any time on the last chosen day still fall before the upper bound.
            ConultaFechaEntrada = " AND (Albaranes.Fecha BETWEEN '" & Format(dtIniEntrada.Value, "dd/MM/yy") & "' and '" & Format(dtFinEntrada.Value.AddDays(1), "dd/MM/yy") & "') "
        End If


        ' With no sort option chosen, the choice of CriterioOrden is skipped and control jumps
        ' straight to building the query.
        If cmbOrdenar.SelectedIndex < 0 Then
            GoTo execute
        End If

        Select Case cmbOrdenar.SelectedIndex
            Case 0
                CriterioOrden = "Articulos.CodigoBarras"
            Case 1
                ' Sort option 1 sorts by whichever text column the name combo chose for the
                ' report's Nombre field.
                CriterioOrden = IIf(cmbNombreArticulo.SelectedIndex <= 0, "Articulos.Nombre", "Articulos.Descripcion")
            Case 2
                CriterioOrden = "Articulos.CodigoBarras"
        End Select
Execute:
        ' Index 0 of cmbValorar values each article at its base price (Precio, or the container's
        ' BaseImpVenta when VersionTPV is 3). Any other index uses the sale price chosen by
        ' Articulos.PrecioActual.
        If cmbValorar.SelectedIndex <= 0 Then
            ' The GROUP BY lists every selected column. It must be changed whenever the SELECT
            ' changes. It also merges the repeated rows that the delivery-note joins produce, one
            ' per matching line, into one row per article. When VersionTPV is 3, each container
            ' gets its own row, with its code appended to the name.
            Consulta = "SELECT Articulos.CodArticulo AS CodArticulo," & IIf(cmbNombreArticulo.SelectedIndex <= 0, "Articulos.Nombre ", "Articulos.Descripcion ") & IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & " as Nombre, Articulos.CodigoBarras as CodPropio,Articulos.RefFab as RefFab, " & _
                        "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & IIf(ConsultaOpcional <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & "," & IIf(VersionTPV = 3, "isnull(PreciosEnvases.BaseImpVenta,Articulos.Precio)", "Articulos.Precio") & " as ValorUnitario FROM Articulos LEFT OUTER JOIN " & _
                        "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                        "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(opFechaEntrada.Checked, "LEFT OUTER JOIN AlbaranesLineas ON Articulos.CodArticulo = AlbaranesLineas.CodArticulo LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran ", "") & IIf(VersionTPV = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase", "") & ConsultaOpcional & "WHERE Left(Articulos.CodArticulo,1)<>' ' " & Consulta1 & Consulta2 & Consulta3 & txtCondiciones & txtCondiciones2 & CodigoProveedor & ConsultaFecha & ConultaFechaEntrada & " GROUP BY Articulos.Codarticulo" & IIf(cmbNombreArticulo.SelectedIndex <= 0, ",Articulos.Nombre", ",Articulos.Descripcion") & IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoBarras,Articulos.RefFab,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca" & IIf(ConsultaOpcional <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & IIf(VersionTPV = 3, ",PreciosEnvases.BaseImpVenta", "") & ",Articulos.Precio " & " Order by " & CriterioOrden
        Else
            ' Same query as above except for the price. PrecioActual picks among PVP, PVP1, PVP2
            ' and PVP3, and every column used by the CASE must appear in the GROUP BY. When
            ' VersionTPV is 3, the container price is used if present and the article price
            ' otherwise.
            Consulta = "SELECT Articulos.CodArticulo AS CodArticulo," & IIf(cmbNombreArticulo.SelectedIndex <= 0, "Articulos.Nombre ", "Articulos.Descripcion ") & IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & " as Nombre, Articulos.CodigoBarras as CodPropio,Articulos.RefFab as RefFab, " & _
           "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & IIf(ConsultaOpcional <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & "," & _
           IIf(VersionTPV = 3, "CASE Articulos.PrecioActual WHEN 1 THEN ISNULL(PreciosEnvases.PVP1,Articulos.PVP1) WHEN 2 THEN ISNULL(PreciosEnvases.PVP2,Articulos.PVP2) WHEN 3 THEN ISNULL(PreciosEnvases.PVP3,Articulos.PVP3) ELSE ISNULL(PreciosEnvases.PVP,Articulos.PVP) END", "CASE Articulos.PrecioActual WHEN 0 THEN Articulos.PVP WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3  END") & _
            " as ValorUnitario " & _
           "FROM Articulos LEFT OUTER JOIN " & _
           "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
           "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(opFechaEntrada.Checked, "LEFT OUTER JOIN AlbaranesLineas ON Articulos.CodArticulo = AlbaranesLineas.CodArticulo LEFT OUTER JOIN Albaranes ON AlbaranesLineas.CodAlbaran=Albaranes.CodAlbaran ", "") & IIf(VersionTPV = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase", "") & ConsultaOpcional & "WHERE Left(Articulos.CodArticulo,1)<>' ' " & Consulta1 & Consulta2 & Consulta3 & txtCondiciones & txtCondiciones2 & CodigoProveedor & ConsultaFecha & ConultaFechaEntrada & " GROUP BY Articulos.Codarticulo" & IIf(cmbNombreArticulo.SelectedIndex <= 0, ",Articulos.Nombre", ",Articulos.Descripcion") & IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoBarras,Articulos.RefFab,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca" & IIf(ConsultaOpcional <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & IIf(VersionTPV = 3, ",Articulos.PrecioActual,PreciosEnvases.PVP1,Articulos.PVP1,PreciosEnvases.PVP2,Articulos.PVP2,PreciosEnvases.PVP3,Articulos.PVP3,PreciosEnvases.PVP,Articulos.PVP", ",Articulos.PrecioActual,Articulos.PVP,Articulos.PVP1,Articulos.PVP2,Articulos.PVP3") & " Order by " & CriterioOrden
        End If

        ' The rows go into the ListaArticulos3 table of the typed dataset that the report classes
        ' are bound to.
        ConsultaSQL2(Consulta, opciones, "ListaArticulos3")
        opciones.Condiciones.AddCondicionesRow(Condiciones)

        ' The previous report is detached from the viewer, then closed and disposed before a new
        ' one is created, so repeated runs do not keep old report documents open.
        If TypeOf Informe1.ReportSource Is ReportDocument Then
            Dim InformeAnterior As ReportDocument = CType(Informe1.ReportSource, ReportDocument)
            Informe1.ReportSource = Nothing
            InformeAnterior.Close()
            InformeAnterior.Dispose()
        End If

        ' The grouping combo picks the report layout. Option 3 pairs with the supplier join chosen
        ' earlier, and any other index uses the plain ListadoTarifa.
        Select Case cmbAgrupar.SelectedIndex
            Case 1
                Dim InformeGrupo As New ListadoTarifa2()


                InformeGrupo.SetDataSource(opciones)
                Informe1.ReportSource = InformeGrupo
                Informe1.Refresh()
            Case 2
                Dim InformeGrupo As New ListadoTarifa3()
                InformeGrupo.SetDataSource(opciones)
                Informe1.ReportSource = InformeGrupo
                Informe1.Refresh()
            Case 3
                Dim InformeGrupo As New ListadoTarifa4()
                InformeGrupo.SetDataSource(opciones)
                Informe1.ReportSource = InformeGrupo
                Informe1.Refresh()
            Case Else
                Dim Informe As New ListadoTarifa
                Informe.SetDataSource(opciones)
                Informe1.ReportSource = Informe
                Informe1.Refresh()
        End Select
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' Opens the article search as a modal dialog and reads its result from the shared
    ''' BuscaArticulo values.
    ''' </summary>
    Public Sub BuscarArticulo()

        Dim frmBuscar As New frmBusArt1

        frmBuscar.Owner = Me

        frmBuscar.ShowDialog()

        ' Only the article's own code (CodPropio) is copied, since it feeds the CodigoBarras LIKE
        ' filter.
        If BuscaArticulo.CodArticulo <> "" Then txtCodigo.Text = BuscaArticulo.CodPropio

        ' The shared result is cleared so that a later search cancelled without a choice does not
        ' reuse this article.
        BuscaArticulo.CodArticulo = ""

    End Sub

    Private Sub btnBuscaProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click

        ' The search dialog returns its choice through the shared NProveedor_ and NombreProveedor
        ' values, read after it closes. An empty NProveedor_ means nothing was chosen.
        Dim Proveedor As New dlgBuscarProveedor

        Proveedor.Owner = Me
        Proveedor.ShowDialog()
        Proveedor.Dispose()

        If NProveedor_ = "" Then
            Exit Sub
        End If

        txtCodProveedor.Text = NProveedor_
        ' Changing the selection raises cbProveedor_SelectedIndexChanged, which rewrites the code
        ' box from the database. If the name is not found, FindStringExact gives -1 and the
        ' handler clears the code just set.
        cbProveedor.SelectedIndex = cbProveedor.FindStringExact(NombreProveedor)
        cbProveedor.Focus()
    End Sub


    Sub RellenaProveedor()
        Dim Data As New DataSet, Fila As DataRow

        ConsultaSQL("SELECT Nombre FROM proveedores ORDER BY Nombre", Data)

        cbProveedor.Items.Clear()
        cbProveedor.Items.Add("<TODOS>")
        For Each Fila In Data.Tables(0).Rows
            cbProveedor.Items.Add(ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy"))
        Next

        cbProveedor.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Keeps the supplier code box matching the selected name. Index 0 or no selection clears it.
    ''' Otherwise the code comes from the first supplier row whose name matches exactly, and the box
    ''' is left as it was if none matches.
    ''' </summary>
    Private Sub cbProveedor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProveedor.SelectedIndexChanged
        Dim Data As DataSet

        If cbProveedor.SelectedIndex <= 0 Then
            txtCodProveedor.Text = ""
        Else
            ConsultaSQL("Select * from proveedores where nombre='" & Replace(cbProveedor.Text, "'", "''") & "'", Data)
            If Data.Tables(0).Rows.Count > 0 Then
                txtCodProveedor.Text = Data.Tables(0).Rows(0)("NProveedor")
            End If
            Data.Clear()
        End If

    End Sub

    ''' <summary>
    ''' The creation-date range panel is shown only while the between-dates option is checked.
    ''' </summary>
    Private Sub OptEntreFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptEntreFechas.CheckedChanged
        If OptEntreFechas.Checked Then
            PanelFecha.Visible = True
        Else
            PanelFecha.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The delivery-date panel follows opFechaEntrada. The same option also adds the delivery-note
    ''' joins to the query.
    ''' </summary>
    Private Sub opFechaEntrada_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opFechaEntrada.CheckedChanged
        If opFechaEntrada.Checked Then
            PanelEntrada.Visible = True
        Else
            PanelEntrada.Visible = False
        End If
    End Sub
End Class
