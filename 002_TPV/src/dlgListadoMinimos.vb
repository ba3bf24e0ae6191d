''' <summary>
''' A Windows form that lists articles whose stock is below its minimum and shows the list as a
''' report. On load it styles itself and fills the warehouse, brand, family and supplier combo boxes
''' from the database, each led by an "all" entry at index 0. The accept button builds one SQL query
''' from the filters. It loads the rows and a text summary of the filters into a Dataset1, then
''' binds one of four report classes to the Informe1 viewer according to the grouping choice. The
''' search buttons open modal dialogs and read their result from shared values
''' (BuscaArticulo.CodArticulo, NProveedor_, NombreProveedor). Changing the supplier combo keeps
''' txtCodProveedor in step with the selected name.
''' </summary>
Public Class dlgListadoMinimos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combos must be filled before their SelectedIndex is set, and btnAceptar_Click depends on
    ''' index 0 of each combo meaning "no filter".
    ''' </summary>
    Private Sub dlgListadoVentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        GeneraAlmacenes()
        GeneraMarcas()
        GeneraFamilias()
        RellenaProveedor()
        cmbValorar.SelectedIndex = 0
        cmbOrdenar.SelectedIndex = 0
        cmbAgrupar.SelectedIndex = 0
    End Sub

    Private Sub GeneraAlmacenes()
        Dim dSet As New DataSet
        Dim registro As DataRow
        ModuloComun.consultaSQL("SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo", dSet)
        cbAlmacenes.Items.Clear()
        cbAlmacenes.Items.Add("<TODOS>")
        cbAlmacenes.Items.Add("<SIN ALMACEN>")
        For Each registro In dSet.Tables(0).Rows
            ' btnAceptar_Click takes only the first two characters of this text as the warehouse
            ' code, so a code longer than two characters would be cut short in the filter.
            cbAlmacenes.Items.Add(ExtraeCampo(registro.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(registro.Item(1), "", "dd/MM/yy"))
        Next
        cbAlmacenes.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Families are ordered by name, not code, and "&lt;TODAS&gt;" sits at index 0; the filter
    ''' later reads the first four characters of the chosen item as the family code.
    ''' </summary>
    Private Sub GeneraFamilias()
        Dim dSet As New DataSet
        Dim registro As DataRow
        ModuloComun.consultaSQL("SELECT Codigo,Familia FROM " & _
                                "Familias " & _
                                "ORDER BY Familia", dSet)
        cbFamilias.Items.Clear()
        cbFamilias.Items.Add("<TODAS>")
        For Each registro In dSet.Tables(0).Rows
            cbFamilias.Items.Add(ExtraeCampo(registro.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(registro.Item(1), "", "dd/MM/yy"))
        Next
        cbFamilias.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same layout as the family list: "&lt;TODAS&gt;" at index 0, then "Codigo - Marca" ordered by
    ''' brand name, with the first four characters used as the brand code.
    ''' </summary>
    Private Sub GeneraMarcas()
        Dim dSet As New DataSet
        Dim registro As DataRow
        ModuloComun.consultaSQL("SELECT Codigo,Marca FROM " & _
                                "Marcas " & _
                                "ORDER BY Marca", dSet)
        cbMarcas.Items.Clear()
        cbMarcas.Items.Add("<TODAS>")
        For Each registro In dSet.Tables(0).Rows
            cbMarcas.Items.Add(ExtraeCampo(registro.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(registro.Item(1), "", "dd/MM/yy"))
        Next
        cbMarcas.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the filter fragments, picks the value column and the supplier join, runs the query
    ''' into the typed dataset and shows the chosen report layout; each fragment starts with " AND "
    ''' so they can simply be appended after the fixed WHERE clause.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim ds As Dataset1 = New Dataset1
        Dim Condiciones As String

        Dim Condicion2 As String, CondicionArticulo As String, CondicionAlmacen As String, CondicionFamilia As String, CondicionMarca As String
        Dim CondicionRefFab As String, CondicionProveedor As String, Join As String
        Dim Ordenar As String

        Dim Pendientes As String


        ' Plain-text summary of the chosen options, stored in the dataset below rather than used
        ' in the query.
        Condiciones = "Valorado Por: " & cmbValorar.SelectedItem & vbNewLine & _
                        "Almacen: " & cbAlmacenes.SelectedItem & vbNewLine & _
                        "Familia: " & cbFamilias.SelectedItem & vbNewLine & _
                        "Marca: " & cbMarcas.SelectedItem & vbNewLine & _
                        "Proveedor: " & cbProveedor.SelectedItem

        ' ALMACENES
        If cbAlmacenes.SelectedIndex <= 0 Then
            CondicionAlmacen = ""
        ElseIf cbAlmacenes.SelectedIndex = 1 Then
            ' "<SIN ALMACEN>" keeps articles with no stock row or an empty warehouse code, since
            ' isnull turns a missing code into '' before the comparison.
            CondicionAlmacen = " AND isnull(Stock.CodAlmacen,'') like ''"
        Else
            ' For an item like "01 - Central" Mid(…,1,2) yields "01", quotes are doubled for the
            ' SQL literal, and LIKE without wildcards then acts as an equality test.
            CondicionAlmacen = " AND isnull(Stock.CodAlmacen,'') like '" & Mid(cbAlmacenes.SelectedItem, 1, 2).Replace("'", "''") & "'"
        End If

        ' FAMILIAS
        If cbFamilias.SelectedIndex <= 0 Then
            CondicionFamilia = ""
        Else
            ' The first four characters of "0001 - Tools" give "0001"; the same rule applies to
            ' brands below.
            CondicionFamilia = " AND Articulos.CodigoFam like '" & Mid(cbFamilias.SelectedItem, 1, 4).Replace("'", "''") & "'"
        End If

        ' MARCAS
        If cbMarcas.SelectedIndex <= 0 Then
            CondicionMarca = ""
        Else
            CondicionMarca = " AND Articulos.CodigoMarca like '" & Mid(cbMarcas.SelectedItem, 1, 4).Replace("'", "''") & "'"
        End If

        ' CODIGO ARTICULO
        CondicionArticulo = " AND Articulos.CodArticulo like '%" & txtCodigo.Text.Replace("'", "''") & "%'"

        ' DESCRIPCION ARTICULO
        Condicion2 = " AND Articulos.Descripcion like '%" & txtArticulo.Text.Replace("'", "''") & "%'"

        ' REFERENCIA DE FABRICANTE
        CondicionRefFab = " AND Articulos.RefFab like '%" & txtRefFab.Text.Replace("'", "''") & "%'"

        ' The supplier filter is used only when the code box holds exactly five characters and a
        ' real supplier is chosen; otherwise no supplier condition is added.
        If Len(txtCodProveedor.Text) <> 5 Or cbProveedor.SelectedIndex <= 0 Then
            CondicionProveedor = ""
            ' The supplier tables are joined without a filter only for grouping index 3, the
            ' layout that groups by supplier. A Join of a single space marks "no supplier join"
            ' for the IIf in the SELECT lists.
            Select Case cmbAgrupar.SelectedIndex
                Case 1
                    Join = " "
                Case 2
                    Join = " "
                Case 3
                    Join = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
                Case Else
                    Join = " "
            End Select
        Else
            ' The code is matched with surrounding wildcards, so it also matches longer supplier
            ' numbers that contain it.
            CondicionProveedor = " AND ProveedoresArt.NProveedor like '%" & txtCodProveedor.Text.Replace("'", "''") & "%'"
            Join = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
        End If

        ' Indices 0, 1 and 2 sort by code, description and manufacturer reference; stock rows of
        ' the same article are then ordered by warehouse.
        If cmbOrdenar.SelectedIndex >= 0 Then
            Select Case cmbOrdenar.SelectedIndex
                Case 0
                    Ordenar = "Articulos.CodArticulo"
                Case 1
                    Ordenar = "Articulos.Descripcion"
                Case 2
                    Ordenar = "Articulos.RefFab"
            End Select
        End If

        ' The three queries differ only in the Valor column. Index 0 or less uses cost (CosteR),
        ' index 1 uses sale price (Precio), and any other index uses the PVP picked by
        ' Articulos.PrecioActual. When versiontpv is 3, each query also joins Envases and
        ' PreciosEnvases, takes the price from the container first, and appends the container code
        ' to the name.
        If cmbValorar.SelectedIndex <= 0 Then
            ' CantidadPedir is CantidadMin minus Cantidad, but a negative stock counts as zero:
            ' with a minimum of 10 and a stock of 3 it is 7, and with a stock of -4 it is 10. The
            ' WHERE keeps only rows where stock minus minimum is below zero, so 3-10 = -7 is
            ' listed and 10-10 = 0 is not. Articles without a stock row become 0-0 and are left
            ' out. Codes beginning with a space are also excluded.
            Pendientes = "SELECT Articulos.CodArticulo AS CodArticulo," & IIf(versiontpv = 3, "Articulos.Nombre + ' ' + isnull(Envases.CodEnvase,'')", "Articulos.Descripcion") & " as Nombre,Stock.CodAlmacen as Almacen, isnull(Stock.Cantidad,0) as Cantidad," & IIf(versiontpv = 3, "isnull(PreciosEnvases.BaseImpCompra,Articulos.CosteR)", "Articulos.CosteR") & " as Valor, Articulos.RefFab as RefFab, isnull(Stock.CantidadMin,0) as CantidadMin, CASE WHEN isnull(Stock.Cantidad, 0) < 0 THEN isnull(Stock.CantidadMin, 0) ELSE isnull(Stock.CantidadMin, 0) - isnull(Stock.Cantidad, 0) END AS CantidadPedir, " & _
                          "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & IIf(Join <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & _
                          "FROM Articulos LEFT OUTER JOIN " & _
                          "Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN " & _
                          "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                          "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(versiontpv = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo AND Stock.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase ", "") & Join & _
                          "WHERE Left(Articulos.CodArticulo,1)<>' ' AND isnull(Stock.Cantidad,0) - isnull(stock.CantidadMin,0) < 0 " & _
                          CondicionAlmacen & CondicionFamilia & CondicionMarca & CondicionArticulo & Condicion2 & CondicionRefFab & CondicionProveedor & _
                          " Order by " & Ordenar & ",Stock.CodAlmacen "
        ElseIf cmbValorar.SelectedIndex = 1 Then
            ' Same query as above with the sale price as Valor.
            Pendientes = "SELECT Articulos.CodArticulo AS CodArticulo," & IIf(versiontpv = 3, "Articulos.Nombre + ' ' + isnull(Envases.CodEnvase,'')", "Articulos.Descripcion") & " as Nombre,Stock.CodAlmacen as Almacen, isnull(Stock.Cantidad,0) as Cantidad," & IIf(versiontpv = 3, "isnull(PreciosEnvases.BaseImpVenta,Articulos.Precio)", "Articulos.Precio") & " as Valor, Articulos.RefFab as RefFab, isnull(Stock.CantidadMin,0) as CantidadMin, CASE WHEN isnull(Stock.Cantidad, 0) < 0 THEN isnull(Stock.CantidadMin, 0) ELSE isnull(Stock.CantidadMin, 0) - isnull(Stock.Cantidad, 0) END AS CantidadPedir, " & _
                          "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & IIf(Join <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & _
                          "FROM Articulos LEFT OUTER JOIN " & _
                          "Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN " & _
                          "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                          "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(versiontpv = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo AND Stock.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase ", "") & Join & _
                          "WHERE Left(Articulos.CodArticulo,1)<>' ' AND isnull(Stock.Cantidad,0) - isnull(stock.CantidadMin,0) < 0 " & _
                          CondicionAlmacen & CondicionFamilia & CondicionMarca & CondicionArticulo & Condicion2 & CondicionRefFab & CondicionProveedor & _
                          " Order by " & Ordenar & ",Stock.CodAlmacen "
        Else
            ' Without container pricing, a PrecioActual outside 0 to 3 yields a null Valor. With
            ' versiontpv 3, any value other than 1 to 3 falls back to PVP.
            Pendientes = "SELECT Articulos.CodArticulo AS CodArticulo," & IIf(versiontpv = 3, "Articulos.Nombre + ' ' + isnull(Envases.CodEnvase,'')", "Articulos.Descripcion") & " as Nombre,Stock.CodAlmacen as Almacen, isnull(Stock.Cantidad,0) as Cantidad," & IIf(versiontpv = 3, "CASE Articulos.PrecioActual WHEN 1 THEN ISNULL(PreciosEnvases.PVP1,Articulos.PVP1) WHEN 2 THEN ISNULL(PreciosEnvases.PVP2,Articulos.PVP2) WHEN 3 THEN ISNULL(PreciosEnvases.PVP3,Articulos.PVP3) ELSE ISNULL(PreciosEnvases.PVP,Articulos.PVP) END", "CASE Articulos.PrecioActual WHEN 0 THEN Articulos.PVP WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3  END") & " as Valor, Articulos.RefFab as RefFab, isnull(Stock.CantidadMin,0) as CantidadMin, CASE WHEN isnull(Stock.Cantidad, 0) < 0 THEN isnull(Stock.CantidadMin, 0) ELSE isnull(Stock.CantidadMin, 0) - isnull(Stock.Cantidad, 0) END AS CantidadPedir, " & _
                          "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & IIf(Join <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & _
                          "FROM Articulos LEFT OUTER JOIN " & _
                          "Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN " & _
                          "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                          "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(versiontpv = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo AND Stock.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase ", "") & Join & _
                          "WHERE Left(Articulos.CodArticulo,1)<>' ' AND isnull(Stock.Cantidad,0) - isnull(stock.CantidadMin,0) < 0 " & _
                          CondicionAlmacen & CondicionFamilia & CondicionMarca & CondicionArticulo & Condicion2 & CondicionRefFab & CondicionProveedor & _
                          " Order by " & Ordenar & ",Stock.CodAlmacen "
        End If

        ' Rows go into the ListaArticulos2 table of the typed dataset, which the report classes
        ' below receive as their data source.
        ConsultaSQL2(Pendientes, ds, "ListaArticulos2")

        ' The summary is stored as a row of the Condiciones table in the same dataset handed to
        ' the report.
        ds.Condiciones.AddCondicionesRow(Condiciones)

        Select Case cmbAgrupar.SelectedIndex
            Case 1
                Dim Listado As New ListadoMinimos2
                Listado.SetDataSource(ds)
                Me.Informe1.ReportSource = Listado
                Me.Informe1.Refresh()
            Case 2
                Dim Listado As New ListadoMinimos3
                Listado.SetDataSource(ds)
                Me.Informe1.ReportSource = Listado
                Me.Informe1.Refresh()
            ' This layout matches grouping index 3, the only case where the supplier columns are
            ' filled without a supplier filter.
            Case 3
                Dim Listado As New ListadoMinimos4
                Listado.SetDataSource(ds)
                Me.Informe1.ReportSource = Listado
                Me.Informe1.Refresh()
            ' Index 0 and any unexpected index use the ungrouped layout.
            Case Else
                Dim Listado As New ListadoMinimos
                Listado.SetDataSource(ds)
                Me.Informe1.ReportSource = Listado
                Me.Informe1.Refresh()
        End Select

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' The search window hands back its choice through the shared BuscaArticulo.CodArticulo rather
    ''' than a return value.
    ''' </summary>
    Sub BuscarArticulo()
        Dim VentanaListar As frmBusArt1
        VentanaListar = New frmBusArt1
        VentanaListar.Owner = Me
        VentanaListar.ShowDialog()
        ' An empty code means nothing was chosen, so the typed code is kept.
        If BuscaArticulo.CodArticulo <> "" Then
            txtCodigo.Text = BuscaArticulo.CodArticulo
        End If
        ' Resetting the shared value stops a later search that is cancelled from reusing this
        ' result.
        BuscaArticulo.CodArticulo = ""
    End Sub

    ''' <summary>
    ''' The supplier dialog reports its choice through the shared NProveedor_ and NombreProveedor
    ''' values, which are read after it is disposed.
    ''' </summary>
    Private Sub btnBuscaProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim PideArticulo As dlgBuscarProveedor
        PideArticulo = New dlgBuscarProveedor
        PideArticulo.Owner = Me
        PideArticulo.ShowDialog()
        PideArticulo.Dispose()
        If NProveedor_ = "" Then Exit Sub
        Me.txtCodProveedor.Text = NProveedor_
        ' Changing the index runs cbProveedor_SelectedIndexChanged, which overwrites
        ' txtCodProveedor with the code found for that name. If the name is not in the list,
        ' FindStringExact gives -1 and the handler clears the code just set.
        Me.cbProveedor.SelectedIndex = Me.cbProveedor.FindStringExact(NombreProveedor)
        Me.cbProveedor.Focus()
    End Sub

    ''' <summary>
    ''' Only names are loaded, so the supplier code is looked up by name whenever the selection
    ''' changes.
    ''' </summary>
    Public Sub RellenaProveedor()
        Dim dSet As New DataSet
        Dim registro As DataRow

        ModuloComun.consultaSQL("SELECT Nombre " & _
                                "FROM proveedores " & _
                                "ORDER BY Nombre", dSet)

        Me.cbProveedor.Items.Clear()
        cbProveedor.Items.Add("<TODOS>")
        For Each registro In dSet.Tables(0).Rows
            Me.cbProveedor.Items.Add(ExtraeCampo(registro.Item("Nombre"), "", "dd/MM/yy"))
        Next
        Me.cbProveedor.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Keeps txtCodProveedor in step with the combo, which btnAceptar_Click needs because it
    ''' filters on the code, not the name.
    ''' </summary>
    Private Sub cbProveedor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProveedor.SelectedIndexChanged
        Dim dSet As DataSet
        If cbProveedor.SelectedIndex <= 0 Then
            Me.txtCodProveedor.Text = ""
            Exit Sub
        End If
        ' Quotes in the name are doubled for the SQL literal. If several suppliers share a name,
        ' the first row returned supplies the code.
        ModuloComun.consultaSQL("Select * from proveedores where nombre='" & cbProveedor.Text.Replace("'", "''") & "'", dSet)
        If dSet.Tables(0).Rows.Count > 0 Then
            Me.txtCodProveedor.Text = (dSet.Tables(0).Rows(0).Item("NProveedor"))
        End If
        dSet.Clear()
    End Sub
End Class
