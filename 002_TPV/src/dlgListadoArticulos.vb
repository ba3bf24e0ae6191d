' A Windows Forms dialog that filters the article catalogue and shows a stock listing report. On
' load it fills the warehouse, brand, family and supplier combo boxes from the database. On accept
' it builds one SQL query from the filters, the valuation mode and the ordering, and then rebuilds
' the rows into a new typed dataset. In that step, a composite article's quantity is worked out
' from its components' stock. The dataset is then bound to one of four report classes. The accept
' handler depends on the combo layout set up at load (fixed first entries, then "code - name"
' text), and the search dialogs pass their results back through shared module values.
Option Strict Off
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class dlgListadoArticulos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each filter combo is filled and then the valuation, ordering and grouping combos are set to
    ''' index 0. This means the accept handler always finds a valid index and an order column even
    ''' if the user changes nothing.
    ''' </summary>
    Private Sub dlgListadoVentas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)
        GeneraAlmacenes()
        GeneraMarcas()
        GeneraFamilias()
        RellenaProveedor()
        cmbValorar.SelectedIndex = 0
        cmbOrdenar.SelectedIndex = 0
        cmbAgrupar.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Index 0 means all warehouses and index 1 means no warehouse, so real warehouses start at
    ''' index 2 as "code - name". The accept handler takes the first two characters of the item as
    ''' the code, so it expects two-character warehouse codes.
    ''' </summary>
    Private Sub GeneraAlmacenes()
        Dim rsAux As New DataSet
        Dim reg As DataRow

        ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo", rsAux)
        cbAlmacenes.Items.Clear()
        cbAlmacenes.Items.Add("<TODOS>")
        cbAlmacenes.Items.Add("<SIN ALMACEN>")

        For Each reg In rsAux.Tables(0).Rows
            cbAlmacenes.Items.Add(ExtraeCampo(reg.Item(0)) & " - " & ExtraeCampo(reg.Item(1)))
        Next

        cbAlmacenes.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Families are sorted by name, but each item still starts with its code. The accept handler
    ''' takes the first four characters of the selected item as the family code.
    ''' </summary>
    Private Sub GeneraFamilias()
        Dim rsAux As New DataSet
        Dim reg As DataRow

        ConsultaSQL("SELECT Codigo,Familia FROM Familias ORDER BY Familia", rsAux)
        cbFamilias.Items.Clear()
        cbFamilias.Items.Add("<TODAS>")

        For Each reg In rsAux.Tables(0).Rows
            cbFamilias.Items.Add(ExtraeCampo(reg.Item(0)) & " - " & ExtraeCampo(reg.Item(1)))
        Next

        cbFamilias.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Brands are sorted by name and shown as "code - brand". The accept handler reads the code
    ''' back from the first two or four characters of the item.
    ''' </summary>
    Private Sub GeneraMarcas()
        Dim rsAux As New DataSet
        Dim reg As DataRow

        ConsultaSQL("SELECT Codigo,Marca FROM Marcas ORDER BY Marca", rsAux)
        cbMarcas.Items.Clear()
        cbMarcas.Items.Add("<TODAS>")

        For Each reg In rsAux.Tables(0).Rows
            cbMarcas.Items.Add(ExtraeCampo(reg.Item(0)) & " - " & ExtraeCampo(reg.Item(1)))
        Next

        cbMarcas.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The query is built in steps: a WHERE fragment from the filters, an optional supplier join,
    ''' the price expression for the chosen valuation, and the order column. The results are then
    ''' copied into a new dataset, composite articles are recalculated, and the report is chosen by
    ''' grouping.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAceptar.Click

        Dim sSQL, sSQLCondiciones, sCampoOrdenacion As String
        Dim sDescripcionCondiciones As String
        Dim sCondicionesAdicionales As String = ""
        Dim sSQLIncompleto As String
        Dim rsDatosCompuesto As DataSet
        Dim reg As DataRow
        Dim bEsCompuesto As Boolean
        Dim aArtCompuesto() As String
        Dim codArticulo, cantidad As String
        Dim minActual, cantArt As Integer
        Dim iMinimo As Integer

        ' This text goes into the report's Condiciones table so the printed listing shows which
        ' filters were used.
        sDescripcionCondiciones = "Valorado Por: " & cmbValorar.SelectedItem & vbCrLf &
                                  "Almacen: " & cbAlmacenes.SelectedItem & vbCrLf &
                                  "Familia: " & cbFamilias.SelectedItem & vbCrLf &
                                  "Marca: " & cbMarcas.SelectedItem & vbCrLf &
                                  "Proveedor: " & cbProveedor.SelectedItem & vbCrLf & IIf(ckVerArticulosStock.Checked, "Ver Solo Artículos con Stock", "")


        ' Index 0 adds no warehouse filter. Index 1 keeps rows whose stock warehouse is null or
        ' empty, which includes articles with no Stock row through the LEFT JOIN. Any other index
        ' uses the item's code, e.g. "03 - Central" gives "03".
        If cbAlmacenes.SelectedIndex <= 0 Then
            sSQLCondiciones = ""
        Else
            If cbAlmacenes.SelectedIndex = 1 Then
                sSQLCondiciones = " AND isnull(Stock.CodAlmacen,'') like ''"
            Else
                sSQLCondiciones = " AND isnull(Stock.CodAlmacen,'') like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
            End If
        End If
        ' Family codes are four characters long, e.g. "0012 - Bebidas" gives "0012". A LIKE with
        ' no wildcard works as an equality test.
        If cbFamilias.SelectedIndex <= 0 Then
            sSQLCondiciones = sSQLCondiciones & ""
        Else
            sSQLCondiciones = sSQLCondiciones & " AND Articulos.CodigoFam like '" & Mid(cbFamilias.SelectedItem, 1, 4) & "'"
        End If
        If cbMarcas.SelectedIndex <= 0 Then
            sSQLCondiciones = sSQLCondiciones & ""
        Else
            ' A dash within the first four characters means a two-character code, e.g. "07 -
            ' Marca" gives "07 -", which contains "-", so "07" is compared with "=". Otherwise the
            ' first four characters are matched with LIKE.
            If Mid(cbMarcas.SelectedItem, 1, 4).Contains("-") Then
                sSQLCondiciones = sSQLCondiciones & " AND Articulos.CodigoMarca = '" & Mid(cbMarcas.SelectedItem, 1, 2) & "'"
            Else
                sSQLCondiciones = sSQLCondiciones & " AND Articulos.CodigoMarca like '" & Mid(cbMarcas.SelectedItem, 1, 4) & "'"
            End If
        End If

        ' These three conditions are always added, and doubling the quotes keeps the typed text
        ' inside the SQL string literal. Empty text gives '%%', which matches any value that is
        ' not null. A row with a NULL in one of these columns does not satisfy LIKE and so is
        ' dropped.
        sSQLCondiciones = sSQLCondiciones & " AND Articulos.CodigoBarras like '%" & Replace(txtCodigo.Text, "'", "''") & "%'"
        sSQLCondiciones = sSQLCondiciones & " AND Articulos.Nombre like '%" & Replace(txtArticulo.Text, "'", "''") & "%'"
        sSQLCondiciones = sSQLCondiciones & " AND Articulos.RefFab like '%" & Replace(txtRefFab.Text, "'", "''") & "%'"
        ' The supplier filter applies only when the code box holds exactly five characters and a
        ' supplier is selected. In every other case the supplier joins are added only for grouping
        ' index 3, and a single space acts as the "no join" marker. The SELECT tests for that
        ' marker to choose between real supplier columns and empty literal ones.
        If Len(txtCodProveedor.Text) <> 5 Or cbProveedor.SelectedIndex <= 0 Then
            sSQLCondiciones = sSQLCondiciones & ""
            Select Case cmbAgrupar.SelectedIndex
                Case 1
                    sSQLIncompleto = " "
                Case 2
                    sSQLIncompleto = " "
                Case 3
                    sSQLIncompleto = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
                Case Else
                    sSQLIncompleto = " "
            End Select
        Else
            ' An article linked to several suppliers can appear once for each joined supplier row,
            ' because of the join on ProveedoresArt.
            sSQLCondiciones = sSQLCondiciones & " AND ProveedoresArt.NProveedor like '%" & txtCodProveedor.Text & "%'"
            sSQLIncompleto = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
        End If

        ' Composite articles are kept even without their own stock, because their quantity is
        ' calculated later from their components. The loop below then removes any that come to
        ' zero.
        If ckVerArticulosStock.Checked = True Then
            sCondicionesAdicionales = " AND (isnull(Stock.Cantidad,0) > 0 or Articulos.Compuesto=1)"
        End If

        ' The ordering index maps to a column, and the warehouse code is always added as a second
        ' sort key.
        If cmbOrdenar.SelectedIndex >= 0 Then
            Select Case cmbOrdenar.SelectedIndex
                Case 0
                    sCampoOrdenacion = "Articulos.CodigoBarras"
                Case 1
                    sCampoOrdenacion = "Articulos.Nombre"
                Case 2
                    sCampoOrdenacion = "Articulos.RefFab"
            End Select
        End If

        ' Every condition fragment begins with " AND", so it follows straight after the fixed
        ' WHERE clause.
        sSQLCondiciones = sSQLCondiciones & sCondicionesAdicionales

        ' The three queries have the same column list and joins and differ only in the price used.
        ' Index 0 or below uses cost: CosteR, or the container purchase base when VersionTPV is 3.
        ' Valor is the unit price times the stock quantity, with missing stock counted as 0; for
        ' example, CosteR 2.5 with stock 4 gives 10. With VersionTPV 3, Envases and PreciosEnvases
        ' are joined, the container code is added to the name, and container prices fall back to
        ' the article's own price. Codes that start with a space are excluded.
        If cmbValorar.SelectedIndex <= 0 Then
            sSQL = "SELECT Articulos.Compuesto,Articulos.CodArticulo AS CodArticulo, Articulos.CodigoBarras AS CodPropio," & _
                   "Articulos.Nombre" & IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & " as Nombre,isnull(Almacenes.Nombre,'<SIN ALMACEN>') as Almacen, isnull(Stock.Cantidad,0) as Cantidad," & _
            "(" & IIf(VersionTPV = 3, "isnull(PreciosEnvases.BaseImpCompra,Articulos.CosteR)", "Articulos.CosteR") & " * isnull(Stock.Cantidad,0)) as Valor, Articulos.RefFab as RefFab, " & _
                   "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & _
                   IIf(sSQLIncompleto <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & "," & _
                   IIf(VersionTPV = 3, "isnull(PreciosEnvases.BaseImpCompra,Articulos.CosteR)", "Articulos.CosteR") & " as ValorUnitario FROM Articulos LEFT OUTER JOIN " & _
                   "Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN " & _
                   "Almacenes ON Stock.CodAlmacen = Almacenes.Codigo LEFT OUTER JOIN " & _
                   "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                   "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(VersionTPV = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo AND Stock.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase", "") & sSQLIncompleto & _
                   "WHERE Left(Articulos.CodArticulo,1)<>' ' " & sSQLCondiciones & " Order by " & sCampoOrdenacion & ",Stock.CodAlmacen "
        Else
            ' Index 1 uses the sale base price, Precio or the container BaseImpVenta, in both
            ' Valor and ValorUnitario.
            If cmbValorar.SelectedIndex = 1 Then
                sSQL = "SELECT Articulos.compuesto,Articulos.CodArticulo AS CodArticulo, Articulos.CodigoBarras AS CodPropio," & _
                       "Articulos.Nombre" & IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & " as Nombre,isnull(Almacenes.Nombre,'<SIN ALMACEN>') as Almacen, isnull(Stock.Cantidad,0) as Cantidad," & _
                "(" & IIf(VersionTPV = 3, "isnull(PreciosEnvases.BaseImpVenta,Articulos.Precio)", "Articulos.Precio") & " * isnull(Stock.Cantidad,0)) as Valor, Articulos.RefFab as RefFab, " & _
                       "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & _
                       IIf(sSQLIncompleto <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & "," & _
                       IIf(VersionTPV = 3, "isnull(PreciosEnvases.BaseImpVenta,Articulos.Precio)", "Articulos.Precio") & " as ValorUnitario FROM Articulos LEFT OUTER JOIN " & _
                       "Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN " & _
                       "Almacenes ON Stock.CodAlmacen = Almacenes.Codigo LEFT OUTER JOIN " & _
                       "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                       "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(VersionTPV = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo AND Stock.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase", "") & sSQLIncompleto & _
                       "WHERE Left(Articulos.CodArticulo,1)<>' ' " & sSQLCondiciones & " Order by " & sCampoOrdenacion & ",Stock.CodAlmacen "
            Else
                ' Other indexes use the retail price chosen by PrecioActual. In the non-3 CASE
                ' there is no ELSE, so a PrecioActual outside 0–3 gives a NULL price. The
                ' VersionTPV 3 CASE falls back to PVP for any other value.
                sSQL = "SELECT Articulos.compuesto,Articulos.CodArticulo AS CodArticulo, Articulos.CodigoBarras AS CodPropio," & _
                       "Articulos.Nombre" & IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & " as Nombre,isnull(Almacenes.Nombre,'<SIN ALMACEN>') as Almacen, isnull(Stock.Cantidad,0) as Cantidad," & _
                "(" & IIf(VersionTPV = 3, "CASE Articulos.PrecioActual WHEN 1 THEN ISNULL(PreciosEnvases.PVP1,Articulos.PVP1) WHEN 2 THEN ISNULL(PreciosEnvases.PVP2,Articulos.PVP2) WHEN 3 THEN ISNULL(PreciosEnvases.PVP3,Articulos.PVP3) ELSE ISNULL(PreciosEnvases.PVP,Articulos.PVP) END", "CASE Articulos.PrecioActual WHEN 0 THEN Articulos.PVP WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3  END") & " * isnull(Stock.Cantidad,0)) as Valor, Articulos.RefFab as RefFab, " & _
                       "isnull(Articulos.CodigoFam,'- - -') as CodFamilia,isnull(Familias.Familia,'<Sin Familia>') as NomFamilia,isnull(Articulos.CodigoMarca,'- - -') as CodMarca,isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & _
                       IIf(sSQLIncompleto <> " ", "isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", "'' as NProveedor,'' as NomProveedor ") & "," & _
                       IIf(VersionTPV = 3, "CASE Articulos.PrecioActual WHEN 1 THEN ISNULL(PreciosEnvases.PVP1,Articulos.PVP1) WHEN 2 THEN ISNULL(PreciosEnvases.PVP2,Articulos.PVP2) WHEN 3 THEN ISNULL(PreciosEnvases.PVP3,Articulos.PVP3) ELSE ISNULL(PreciosEnvases.PVP,Articulos.PVP) END", "CASE Articulos.PrecioActual WHEN 0 THEN Articulos.PVP WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3  END") & " as ValorUnitario FROM Articulos LEFT OUTER JOIN " & _
                       "Stock ON Articulos.CodArticulo = Stock.CodArticulo LEFT OUTER JOIN " & _
                       "Almacenes ON Stock.CodAlmacen = Almacenes.Codigo LEFT OUTER JOIN " & _
                       "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                       "Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & IIf(VersionTPV = 3, "FULL OUTER JOIN Envases ON Articulos.CodArticulo = Envases.CodArticulo AND Stock.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN  PreciosEnvases ON Envases.CodArticulo = PreciosEnvases.CodArticulo AND Envases.CodEnvase = PreciosEnvases.CodEnvase", "") & sSQLIncompleto & _
                       "WHERE Left(Articulos.CodArticulo,1)<>' ' " & sSQLCondiciones & " Order by " & sCampoOrdenacion & ",Stock.CodAlmacen "
            End If
        End If

        ' ConsultaSQL2 loads the raw query into the typed table ListaArticulos. objListado is a
        ' separate empty Dataset1 that receives the rows the report will actually use.
        Dim rs As Dataset1
        rs = New Dataset1
        ConsultaSQL2(sSQL, rs, "ListaArticulos")
        Dim objListado As New Dataset1

        ' Ordinary articles are copied unchanged. For a composite, each component's stock is
        ' summed across all warehouses and divided with integer division by the required quantity,
        ' and the smallest result is the number of units that can be assembled. For example,
        ' component A needs 2 and has 9 in stock, giving 4, while B needs 1 and has 3, giving 3,
        ' so the result is 3. Every listing row of the same composite gets the same figure.
        For Each reg In rs.Tables("ListaArticulos").Rows
            If ExtraeCampo(reg.Item("Compuesto"), False) Then
                rsDatosCompuesto = New DataSet
                ' -1 means no component has been processed yet, so a composite with an empty
                ' component list is left out.
                iMinimo = -1
                ' LstCompuesto is not part of the listing query, so the article row is read again
                ' to get the component list, in the form "code$qty|code$qty".
                ConsultaSQL("Select * from articulos where codarticulo='" & reg.Item("CodArticulo") & "'", rsDatosCompuesto)
                If rsDatosCompuesto.Tables(0).Rows.Count > 0 Then
                    bEsCompuesto = ExtraeCampo(rsDatosCompuesto.Tables(0).Rows(0).Item("Compuesto"), False)
                    aArtCompuesto = ExtraeCampo(rsDatosCompuesto.Tables(0).Rows(0).Item("LstCompuesto"), "").split("|")
                End If
                For Each sArtCompuesto As String In aArtCompuesto
                    If sArtCompuesto <> "" Then
                        ' Each entry is split into the component code and the quantity per
                        ' composite unit. Option Strict Off lets the quantity text be used
                        ' directly in the integer division below.
                        codArticulo = sArtCompuesto.Split("$")(0)
                        cantidad = sArtCompuesto.Split("$")(1)
                        ' This counts stock in every warehouse, whatever warehouse filter was
                        ' chosen. The INNER JOIN counts only stock rows whose warehouse exists in
                        ' Almacenes.
                        ConsultaSQL("SELECT Almacenes.Nombre AS Almacen, Stock.Cantidad as Cantidad,Stock.CantidadMin as  Minimo,(isnull(stock.cantidad,0)-isnull(stock.CantidadMin,0)) as Diferencia " & _
                                    " FROM Stock INNER JOIN " & _
                                    " Almacenes ON Stock.CodAlmacen = Almacenes.Codigo " & _
                                    " WHERE CodArticulo='" & codArticulo & "'", rsDatosCompuesto)
                        cantArt = 0
                        For Each regSubArticulo As DataRow In rsDatosCompuesto.Tables(0).Rows
                            cantArt += ExtraeCampo(regSubArticulo.Item("Cantidad"), 0)
                        Next
                        ' Integer division drops the remainder, e.g. 9 \ 2 = 4.
                        minActual = cantArt \ cantidad
                        ' The first component sets the starting value through the -1 check, and
                        ' each later component can only lower it.
                        If minActual < iMinimo Or iMinimo = -1 Then iMinimo = minActual
                    End If
                Next
                ' If the stock-only filter is off, composites are listed even with 0 units. If it
                ' is on, only those with a positive count are kept. Valor is recalculated as count
                ' × ValorUnitario.
                If iMinimo <> -1 Then
                    If ckVerArticulosStock.Checked = False Then
                        objListado.ListaArticulos.AddListaArticulosRow(reg.Item("CodArticulo"), reg.Item("Nombre"), reg.Item("Almacen"), iMinimo, iMinimo * reg.Item("Valorunitario"), reg.Item("RefFab"), reg.Item("CodFamilia"), reg.Item("NomFamilia"), reg.Item("CodMarca"), reg.Item("NomMarca"), reg.Item("NProveedor"), reg.Item("NomProveedor"), reg.Item("ValorUnitario"), reg.Item("CodPropio"))
                    ElseIf iMinimo > 0 Then
                        objListado.ListaArticulos.AddListaArticulosRow(reg.Item("CodArticulo"), reg.Item("Nombre"), reg.Item("Almacen"), iMinimo, iMinimo * reg.Item("Valorunitario"), reg.Item("RefFab"), reg.Item("CodFamilia"), reg.Item("NomFamilia"), reg.Item("CodMarca"), reg.Item("NomMarca"), reg.Item("NProveedor"), reg.Item("NomProveedor"), reg.Item("ValorUnitario"), reg.Item("CodPropio"))
                    End If
                End If
            Else
                ' The arguments follow the column order of the typed ListaArticulos table, so the
                ' three AddListaArticulosRow calls must be changed together.
                objListado.ListaArticulos.AddListaArticulosRow(reg.Item("CodArticulo"), reg.Item("Nombre"), reg.Item("Almacen"), reg.Item("Cantidad"), reg.Item("Valor"), reg.Item("RefFab"), reg.Item("CodFamilia"), reg.Item("NomFamilia"), reg.Item("CodMarca"), reg.Item("NomMarca"), reg.Item("NProveedor"), reg.Item("NomProveedor"), reg.Item("ValorUnitario"), reg.Item("CodPropio"))
            End If
        Next
        ' The rebuilt dataset replaces the raw one, so the report shows the recalculated composite
        ' quantities together with the description of the filters.
        rs = objListado

        rs.Condiciones.AddCondicionesRow(sDescripcionCondiciones)

        ' Grouping index 1 uses ListadoArticulos2, 2 uses ListadoArticulos3 and 3 uses
        ' ListadoArticulos4. Index 3 is the only grouping whose query joined the supplier tables.
        ' Any other index uses ListadoArticulos.
        Select Case cmbAgrupar.SelectedIndex

            Case 1
                Dim Informe As New ListadoArticulos2
                Informe.SetDataSource(rs)
                Me.Informe1.ReportSource = Informe
                Me.Informe1.Refresh()
            Case 2
                Dim Informe As New ListadoArticulos3
                Informe.SetDataSource(rs)
                Me.Informe1.ReportSource = Informe
                Me.Informe1.Refresh()
            Case 3
                Dim Informe As New ListadoArticulos4
                Informe.SetDataSource(rs)
                Me.Informe1.ReportSource = Informe
                Me.Informe1.Refresh()
            Case Else
                Dim Informe As New ListadoArticulos
                Informe.SetDataSource(rs)
                Me.Informe1.ReportSource = Informe
                Me.Informe1.Refresh()

        End Select

    End Sub

    Private Sub btnCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub
    ''' <summary>
    ''' The modal search form returns its choice in BuscaArticulo.CodArticulo. That value is cleared
    ''' afterwards so a later search that is cancelled does not reuse an old code. The code is put
    ''' into txtCodigo, which the listing matches against CodigoBarras.
    ''' </summary>
    Sub BuscarArticulo()
        Dim dlgBuscArt As New frmBusArt1

        dlgBuscArt.Owner = Me
        dlgBuscArt.ShowDialog()

        If BuscaArticulo.CodArticulo <> "" Then
            Me.txtCodigo.Text = BuscaArticulo.CodArticulo
        End If
        BuscaArticulo.CodArticulo = ""
    End Sub
    ''' <summary>
    ''' The search dialog returns NProveedor_ and NombreProveedor. Setting SelectedIndex starts
    ''' cbProveedor_SelectedIndexChanged, which looks the code up again by name and overwrites
    ''' txtCodProveedor. If FindStringExact finds no match it returns -1, and the handler then
    ''' clears the code.
    ''' </summary>
    Private Sub btnBuscaProveedor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim dlgBuscProv As New dlgBuscarProveedor
        dlgBuscProv.Owner = Me
        dlgBuscProv.ShowDialog()
        dlgBuscProv.Dispose()
        If NProveedor_ = "" Then Exit Sub
        txtCodProveedor.Text = NProveedor_
        cbProveedor.SelectedIndex = cbProveedor.FindStringExact(NombreProveedor)
        cbProveedor.Focus()
    End Sub
    Sub RellenaProveedor()
        Dim reg As DataRow
        Dim rsAux As DataSet

        rsAux = New DataSet
        ConsultaSQL("SELECT Nombre FROM proveedores ORDER BY Nombre", rsAux)
        cbProveedor.Items.Clear()
        cbProveedor.Items.Add("<TODOS>")

        For Each reg In rsAux.Tables(0).Rows
            cbProveedor.Items.Add(ExtraeCampo(reg.Item("Nombre")))
        Next

        cbProveedor.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' The code is copied from the first supplier row whose name matches the selected text. Quotes
    ''' in the name are doubled so the SQL literal stays intact.
    ''' </summary>
    Private Sub cbProveedor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbProveedor.SelectedIndexChanged
        Dim rs As DataSet
        If cbProveedor.SelectedIndex <= 0 Then
            txtCodProveedor.Text = ""
        Else
            ConsultaSQL("Select * from proveedores where nombre='" & Replace(cbProveedor.Text, "'", "''") & "'", rs)
            If rs.Tables(0).Rows.Count > 0 Then
                txtCodProveedor.Text = rs.Tables(0).Rows(0).Item("NProveedor")
            End If
            rs.Clear()
        End If
    End Sub
End Class
