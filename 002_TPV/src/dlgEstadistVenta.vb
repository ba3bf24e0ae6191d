''' <summary>
''' Builds a per-article sales statistics report from ticket lines and from invoice lines in the
''' current database and in the DataBaseTPV2 database. On load the form fills the terminal,
''' warehouse, brand and family combos, each with a catch-all entry at index 0, and may then lock
''' the origin combo. btnAceptar_Click turns each combo selection into an SQL fragment, using either
''' its index or code text cut from the start or end of the item. It joins the chosen sources with
''' UNION ALL into a derived table, sums the rows per article and pack, and loads them into
''' Dataset1. The cmbAgrupar index then picks which report class is bound to Informe1.
''' </summary>
Public Class dlgEstadistVenta

    ''' <summary>
    ''' Only shows or hides the article filter panel; the same ckArticulo flag decides in
    ''' btnAceptar_Click whether the code and name text boxes are added to the query at all.
    ''' </summary>
    Private Sub ckArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckArticulo.CheckedChanged
        If ckArticulo.Checked = True Then
            PanelArticulo.Visible = True
        Else
            PanelArticulo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The combos are filled before their SelectedIndex is set, because setting an index on an
    ''' empty combo would fail. AplicarCambiosVersion runs last so that it can override the origin
    ''' index of 0 set just above.
    ''' </summary>
    Private Sub dlgEstadistVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaTerminales()
        GeneraAlmacenes()
        GeneraMarcas()
        GeneraFamilias()
        cmbOrigen.SelectedIndex = 0
        cmbOrdenar.SelectedIndex = 0
        cmbAgrupar.SelectedIndex = 0

        AplicarCambiosVersion()
    End Sub

    ''' <summary>
    ''' When TipoVersionTPV is 5, origin index 1 is forced and the combo is locked. btnAceptar_Click
    ''' then builds only the ticket query and never touches either invoice table.
    ''' </summary>
    Private Sub AplicarCambiosVersion()
        If TipoVersionTPV = 5 Then
            cmbOrigen.SelectedIndex = 1
            cmbOrigen.Enabled = False
        End If
    End Sub

    Private Sub RellenaTerminales()
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        Dim Rs As DataSet
        ' The local terminal is filtered out here because it was already added by hand as index 1;
        ' otherwise it would appear twice.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' Order BY Descripcion", Rs)
        If Rs.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Rs.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(row.Item("Descripcion")) & " - " & ExtraeCampo(row.Item("NTerminal")))
            Next
        End If
        cmbTerminales.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Unlike the terminal list, warehouses are ordered by Codigo. The two fixed entries sit at
    ''' indices 0 and 1, and btnAceptar_Click maps them to "no filter" and "empty warehouse code".
    ''' Every later item begins with the warehouse code, from which the first two characters are cut
    ''' later.
    ''' </summary>
    Private Sub GeneraAlmacenes()
        Dim Sql As String
        Dim Rs As New DataSet

        Sql = "SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo"
        ConsultaSQL(Sql, Rs)
        cbAlmacenes.Items.Clear()
        cbAlmacenes.Items.Add("<TODOS>")
        cbAlmacenes.Items.Add("<SIN ALMACEN>")
        For Each row As DataRow In Rs.Tables(0).Rows
            cbAlmacenes.Items.Add(ExtraeCampo(row.Item(0)) & " - " & ExtraeCampo(row.Item(1)))
        Next
        cbAlmacenes.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Index 0 "&lt;TODAS&gt;" means no family filter. Every other item begins with the family
    ''' code, because btnAceptar_Click cuts the first four characters of the item to build its LIKE
    ''' condition.
    ''' </summary>
    Private Sub GeneraFamilias()
        Dim Sql As String
        Dim Rs As New DataSet

        Sql = "SELECT Codigo,Familia FROM Familias ORDER BY Familia"
        ConsultaSQL(Sql, Rs)
        cbFamilias.Items.Clear()
        cbFamilias.Items.Add("<TODAS>")
        For Each row As DataRow In Rs.Tables(0).Rows
            cbFamilias.Items.Add(ExtraeCampo(row.Item(0)) & " - " & ExtraeCampo(row.Item(1)))
        Next
        cbFamilias.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Built in the same way as the family list: index 0 means no brand filter, and the following
    ''' items begin with the brand code, whose first four characters become the LIKE pattern.
    ''' </summary>
    Private Sub GeneraMarcas()
        Dim Sql As String
        Dim Rs As New DataSet

        Sql = "SELECT Codigo,Marca FROM Marcas ORDER BY Marca"
        ConsultaSQL(Sql, Rs)
        cbMarcas.Items.Clear()
        cbMarcas.Items.Add("<TODAS>")
        For Each row As DataRow In Rs.Tables(0).Rows
            cbMarcas.Items.Add(ExtraeCampo(row.Item(0)) & " - " & ExtraeCampo(row.Item(1)))
        Next
        cbMarcas.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Builds one SQL statement from the filters, runs it and adds one EstadVentas row for each
    ''' result row that has an article code. It also adds a Condiciones row with a readable summary
    ''' of the filters, then binds the report chosen in cmbAgrupar. Every filter fragment starts
    ''' with " AND ", so it can be appended directly after the closing parenthesis of each source's
    ''' date WHERE clause.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Dataset1 As New Dataset1
        Dim Rs As New DataSet
        Dim CodTerminal As String
        Dim SqlTicket As String
        Dim SqlFactura As String
        Dim SqlFactura2 As String
        Dim Sql As String
        Dim WhereTerminal1 As String
        Dim WhereTerminal2 As String
        Dim WhereTerminal3 As String
        Dim condiciones As String
        Dim WhereAlmacen1 As String
        Dim WhereAlmacen2 As String
        Dim WhereAlmacen3 As String
        Dim Articulo1 As String
        Dim Articulo2 As String
        Dim Familia As String
        Dim Marca As String
        Dim Orden As String
        Dim Cantidad As Double
        Dim CodArt As String
        Dim NomArt As String
        Dim SeccionArt As String
        Dim NomFam As String
        Dim CodMarca As String
        Dim NomMarca As String
        Dim Importe As Double
        Dim Beneficio As Double
        Dim Porcentaje As Double
        Dim BeneficioPor As Double
        Dim Where As String
        Dim gSQL As String
        Dim ImporteTotal As Double
        Dim ImporteIva As Double

        ' Plain text summary of the selections stored in the Condiciones table for the report. The
        ' dates are shown as dd/MM/yy, the same format used in the SQL date literals below.
        condiciones = "Terminal: " & cmbTerminales.SelectedItem _
                & vbCrLf & "Origen: " & cmbOrigen.SelectedItem _
                & vbCrLf & "Almacen: " & cbAlmacenes.SelectedItem _
                & vbCrLf & "Familia: " & cbFamilias.SelectedItem _
                & vbCrLf & "Marca: " & cbMarcas.SelectedItem _
                & vbCrLf & "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") _
                & vbCrLf & "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")

        ' Example: for the item "Caja - 03" the code is "03", and the pattern '___03' matches
        ' ticket or invoice numbers whose fourth and fifth characters are "03", with any first
        ' three. All three sources get the same code, but each uses the column that holds its
        ' document number.
        If cmbTerminales.SelectedIndex > 0 Then
            CodTerminal = Microsoft.VisualBasic.Right(cmbTerminales.SelectedItem, 2)
            WhereTerminal1 = " AND LEFT(Tickets.NTicket,5) like '___" & CodTerminal & "'"
            WhereTerminal2 = " AND LEFT(Facturas.Codigo,5) like '___" & CodTerminal & "'"
            WhereTerminal3 = " AND LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5) like '___" & CodTerminal & "'"
        Else
            WhereTerminal1 = ""
            WhereTerminal2 = ""
            WhereTerminal3 = ""
        End If

        ' Index 1 ("<SIN ALMACEN>") compares with LIKE against an empty pattern, so only rows with
        ' an empty warehouse code pass. Higher indices use the first two characters of the item:
        ' "01 - Central" gives '01'.
        If cbAlmacenes.SelectedIndex <= 0 Then
            WhereAlmacen1 = ""
            WhereAlmacen2 = ""
            WhereAlmacen3 = ""
        Else
            If cbAlmacenes.SelectedIndex = 1 Then
                WhereAlmacen1 = " AND Tickets.CodAlmacen like '" & "" & "'"
                WhereAlmacen2 = " AND DetalleFacturas.CodAlmacen like '" & "" & "'"
                WhereAlmacen3 = " AND " & DataBaseTPV2 & "..DetalleFacturas.CodAlmacen like '" & "" & "'"
            Else
                WhereAlmacen1 = " AND Tickets.CodAlmacen like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
                WhereAlmacen2 = " AND DetalleFacturas.CodAlmacen like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
                WhereAlmacen3 = " AND " & DataBaseTPV2 & "..DetalleFacturas.CodAlmacen like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
            End If
        End If

        If cbFamilias.SelectedIndex <= 0 Then
            Familia = ""
        Else
            ' Mid with length 4 cuts the code from the start of the item, so "0012 - Bebidas"
            ' becomes the pattern '0012'. Since there is no wildcard, LIKE acts here as an
            ' equality test.
            Familia = " AND Articulos.CodigoFam like '" & Mid(cbFamilias.SelectedItem, 1, 4) & "'"
        End If

        If cbMarcas.SelectedIndex <= 0 Then
            Marca = ""
        Else
            Marca = " AND Articulos.CodigoMarca like '" & Mid(cbMarcas.SelectedItem, 1, 4) & "'"
        End If

        ' Both conditions apply together, with % on each side. An empty text box therefore gives
        ' '%%', which leaves that condition open to any non-null value. Single quotes are doubled
        ' so that typed names stay inside the string literal.
        If ckArticulo.Checked = True Then
            Articulo1 = " AND Articulos.CodArticulo like '%" & Replace(txtCodigo.Text, "'", "''") & "%'"
            Articulo2 = " AND Articulos.Nombre like '%" & Replace(txtArticulo.Text, "'", "''") & "%'"
        Else
            ' A single space keeps the concatenation below valid when the article filter is off.
            Articulo1 = " "
            Articulo2 = " "
        End If

        ' The sort keys are columns of the outer query, so descending sorts by quantity, amount or
        ' profit apply after the rows for each article are summed. Index 0 and any index not
        ' listed sort by article code.
        Select Case cmbOrdenar.SelectedIndex
            Case 1 : Orden = "Nombre"
            Case 2 : Orden = "Cantidad DESC "
            Case 3 : Orden = "Importe DESC "
            Case 4 : Orden = "Beneficio DESC "
            Case 5 : Orden = "BeneficioPor DESC "
            Case Else : Orden = "CodArticulo"
        End Select

        ' Outer query over the derived table T1. Beneficio is (Importe / Cantidad - Coste) *
        ' Cantidad, and BeneficioPor is that value as a percentage of Importe. Example: Importe
        ' 100, Cantidad 10, Coste 6 gives (10 - 6) * 10 = 40, then 40 / 100 * 100 = 40. The Envase
        ' columns use the same formulas with baseimpcompra instead of Coste. The CASE on zero
        ' avoids division by zero.
        gSQL = "SELECT CodArticulo, Nombre, SUM(Cantidad)as Cantidad,SUM(Importe) as Importe, CodFamilia, NomFamilia, CodMarca, NomMarca,Coste, " _
                 & "CASE isnull(SUM(Cantidad), 0) WHEN 0 THEN 0 ELSE ((isnull(SUM(Importe), 0) / " _
                 & " isnull(SUM(Cantidad), 0)) - isnull(Coste, 0)) * isnull(SUM(Cantidad), 0) END AS Beneficio, " _
                 & "CASE isnull(SUM(Importe), 0) WHEN 0  THEN 0 ELSE CASE " _
                 & "isnull(SUM(Cantidad), 0) WHEN 0 THEN 0 ELSE (((isnull(SUM(Importe), 0) / " _
                 & "isnull(SUM(Cantidad), 0)) -  isnull(Coste, 0)) * isnull(SUM(Cantidad), 0) / SUM(Importe)) " _
                 & "* 100 END END AS BeneficioPor, " _
                 & "CASE isnull(SUM(Cantidad), 0) WHEN 0 THEN 0 ELSE ((isnull(SUM(Importe), 0) / " _
                 & " isnull(SUM(Cantidad), 0)) - isnull(baseimpcompra, 0)) * isnull(SUM(Cantidad), 0) END AS BeneficioEnvase, " _
                 & "CASE isnull(SUM(Importe), 0) WHEN 0  THEN 0 ELSE CASE " _
                 & "isnull(SUM(Cantidad), 0) WHEN 0 THEN 0 ELSE (((isnull(SUM(Importe), 0) / " _
                 & "isnull(SUM(Cantidad), 0)) -  isnull(baseimpcompra, 0)) * isnull(SUM(Cantidad), 0) / SUM(Importe)) " _
                 & "* 100 END END AS BeneficioPorEnvase, " _
                 & "SUM(ImporteIva) as ImporteIva ,codEnvase, descripcion, baseimpcompra " _
                 & "FROM "
        ' This closes the derived table T1. Its GROUP BY must list every non-aggregated column of
        ' gSQL, and every inner SELECT must return the same columns in the same order, because
        ' UNION ALL matches columns by position.
        Dim gSQL2 As String = " T1 GROUP BY CodArticulo, Nombre, CodFamilia, NomFamilia, CodMarca, " _
         & "NomMarca, Coste, codEnvase, descripcion,baseimpcompra "

        ' Ticket lines whose cobrar is not 1 still add to Cantidad but add 0 to Importe. Lines of a
        ' return ('D' ticket) count negative. In this query Importe and ImporteIva are the same sum.
        SqlTicket = "SELECT Tickets.CodArticulo, Articulos.Nombre, SUM((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) AS Cantidad, " _
                 & "SUM(((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * case when cobrar=1 then  Tickets.PVP else 0 end)) AS Importe, ISNULL(Articulos.CodigoFam, N'') AS CodFamilia, " _
                 & "ISNULL(Familias.Familia, N'<Sin Familia>') AS NomFamilia,  " _
                 & "ISNULL(Articulos.CodigoMarca, N'') AS CodMarca, ISNULL(Marcas.Marca, " _
                 & "N'<Sin Marca>') AS NomMarca, Articulos.CosteR AS Coste,  " _
                 & "SUM((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * case when cobrar=1 then  Tickets.PVP else 0 end) AS ImporteIva, " _
                 & "PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra " _
                 & "FROM Envases INNER JOIN " _
                 & "PreciosEnvases ON Envases.CodEnvase = PreciosEnvases.CodEnvase AND " _
                 & "Envases.CodArticulo = PreciosEnvases.CodArticulo RIGHT OUTER JOIN " _
                 & "Tickets LEFT OUTER JOIN " _
                 & "Articulos ON Tickets.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " _
                 & "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " _
                 & "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN " _
                 & "CabTicket ON Tickets.NTicket = CabTicket.NTicket ON " _
                 & "PreciosEnvases.CodEnvase = Tickets.CodEnvase AND  " _
                 & "PreciosEnvases.CodArticulo = Tickets.CodArticulo " _
                 & "WHERE (Cabticket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" _
                 & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' The invoice source date range is Fecha >= start and Fecha < the day after the end, so
        ' the whole end day is included. ImporteIva multiplies each line by 1 plus
        ' Articulos.Impuestos / 100, with 16 used when the article has no tax value.
        SqlFactura = "SELECT DetalleFacturas.CodArticulo, Articulos.Nombre, SUM(DetalleFacturas.Cantidad) AS Cantidad, " _
                   & "SUM(DetalleFacturas.Importe) AS Importe,  ISNULL(Articulos.CodigoFam, '') AS CodFamilia, " _
                   & "ISNULL(Familias.Familia, '<Sin Familia>') AS NomFamilia, " _
                   & "ISNULL(Articulos.CodigoMarca, '')  AS CodMarca, ISNULL(Marcas.Marca, " _
                   & "'<Sin Marca>') AS NomMarca, Articulos.CosteR AS Coste,  SUM(DetalleFacturas.Importe * (1 + " _
                   & "ISNULL(Articulos.Impuestos, 16) / 100)) AS ImporteIva, PreciosEnvases.CodEnvase, " _
                   & "Envases.Descripcion,  PreciosEnvases.baseimpcompra " _
                   & "FROM DetalleFacturas LEFT OUTER JOIN " _
                   & "Envases ON DetalleFacturas.CodEnvase = Envases.CodEnvase AND " _
                   & "DetalleFacturas.CodArticulo = Envases.CodArticulo LEFT OUTER JOIN " _
                   & "PreciosEnvases ON DetalleFacturas.CodArticulo = PreciosEnvases.CodArticulo AND  " _
                   & "DetalleFacturas.CodEnvase = PreciosEnvases.CodEnvase LEFT OUTER JOIN " _
                   & "Articulos ON DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " _
                   & "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " _
                   & "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN " _
                   & "Facturas ON DetalleFacturas.Codigo = Facturas.Codigo " _
                   & "WHERE (Facturas.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") _
                   & "' AND Facturas.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' Same query as SqlFactura, but the invoice header and line tables are qualified with
        ' DataBaseTPV2 through the database..table form. Articulos, Familias, Marcas, Envases and
        ' PreciosEnvases stay unqualified and therefore come from the current database.
        SqlFactura2 = "SELECT " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo, Articulos.Nombre, SUM(" & DataBaseTPV2 & "..DetalleFacturas.Cantidad) AS Cantidad, " _
                   & " SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe) AS Importe, " _
                   & "ISNULL(Articulos.CodigoFam, '') AS CodFamilia, ISNULL(Familias.Familia, '<Sin Familia>')  AS NomFamilia, " _
                   & "ISNULL(Articulos.CodigoMarca, '') AS CodMarca, ISNULL(Marcas.Marca, " _
                   & "'<Sin Marca>') AS NomMarca, Articulos.CosteR AS Coste,  SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe * (1 + " _
                   & "ISNULL(Articulos.Impuestos, 16) / 100)) AS ImporteIva, PreciosEnvases.CodEnvase,  " _
                   & "Envases.Descripcion, PreciosEnvases.baseimpcompra " _
                   & "FROM " & DataBaseTPV2 & "..DetalleFacturas LEFT OUTER JOIN " _
                   & "Envases ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo = Envases.CodArticulo AND  " _
                   & DataBaseTPV2 & "..DetalleFacturas.CodEnvase = Envases.CodEnvase LEFT OUTER JOIN " _
                   & "PreciosEnvases ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo = PreciosEnvases.CodArticulo AND " _
                   & DataBaseTPV2 & "..DetalleFacturas.CodEnvase = PreciosEnvases.CodEnvase LEFT OUTER JOIN " _
                   & "Articulos ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " _
                   & "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " _
                   & "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN " _
                   & DataBaseTPV2 & "..Facturas ON " & DataBaseTPV2 & "..DetalleFacturas.Codigo = " & DataBaseTPV2 & "..Facturas.Codigo " _
                   & "WHERE (" & DataBaseTPV2 & "..Facturas.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") _
                   & "' AND " & DataBaseTPV2 & "..Facturas.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' Index 0, or -1 when nothing is selected, joins all three sources; index 1 uses tickets
        ' only; any other index uses both invoice sources. The ticket GROUP BY also includes
        ' Tickets.Cobrar, so one article can produce two inner rows, and the outer GROUP BY of T1
        ' merges them again.
        If cmbOrigen.SelectedIndex <= 0 Then
            Sql = gSQL _
                & "((" & SqlTicket & "" & WhereTerminal1 & "" & WhereAlmacen1 & "" & Familia & "" & Marca & "" & Articulo1 & "" & Articulo2 & " GROUP BY Tickets.CodArticulo,Tickets.Cobrar,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Articulos.CosteR,PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra ) UNION ALL (" _
                & SqlFactura & "" & WhereTerminal2 & "" & WhereAlmacen2 & "" & Familia & "" & Marca & "" & Articulo1 & "" & Articulo2 & " GROUP BY DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Articulos.CosteR,PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra ) UNION ALL (" _
                & SqlFactura2 & "" & WhereTerminal3 & "" & WhereAlmacen3 & "" & Familia & "" & Marca & "" & Articulo1 & "" & Articulo2 & " GROUP BY " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Articulos.CosteR,PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra ))" & gSQL2 & " ORDER BY " & Orden
        ElseIf cmbOrigen.SelectedIndex = 1 Then
            Sql = gSQL _
                & "(" & SqlTicket & "" & WhereTerminal1 & "" & WhereAlmacen1 & "" & Familia & "" & Marca & "" & Articulo1 & "" & Articulo2 & " GROUP BY Tickets.CodArticulo,Tickets.Cobrar,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Articulos.CosteR,PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra )" & gSQL2 & " ORDER BY " & Orden
        Else
            Sql = gSQL _
                & "((" & SqlFactura & "" & WhereTerminal2 & "" & WhereAlmacen2 & "" & Familia & "" & Marca & "" & Articulo1 & "" & Articulo2 & " GROUP BY DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Articulos.CosteR,PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra ) UNION ALL (" _
                & SqlFactura2 & "" & WhereTerminal3 & "" & WhereAlmacen3 & "" & Familia & "" & Marca & "" & Articulo1 & "" & Articulo2 & " GROUP BY " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Articulos.CosteR,PreciosEnvases.CodEnvase, Envases.Descripcion, PreciosEnvases.baseimpcompra ))" & gSQL2 & " ORDER BY " & Orden
        End If
        ' The same Rs is read twice. The first pass sums ImporteIva over every row, including rows
        ' without an article code, which the second pass skips. Each share is therefore measured
        ' against that full total.
        ConsultaSQL(Sql, Rs)
        Where = ""
        ImporteTotal = 0
        If Rs.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Rs.Tables(0).Rows
                ImporteTotal += ExtraeCampo(row.Item("ImporteIva"), 0)
            Next
            For Each row As DataRow In Rs.Tables(0).Rows
                CodArt = ExtraeCampo(row.Item(0))
                If CodArt <> "" Then
                    Cantidad = ExtraeCampo(row.Item(2), 0)
                    Importe = ExtraeCampo(row.Item(3), 0)
                    ImporteIva = ExtraeCampo(row.Item("ImporteIva"), 0)
                    ' Example: ImporteIva 25 out of an ImporteTotal of 200 gives a Porcentaje of
                    ' 12.5. A zero total, such as when returns cancel out sales, sets the value to
                    ' 0 instead of dividing.
                    If ImporteTotal <> 0 Then
                        Porcentaje = (ImporteIva / ImporteTotal) * 100
                    Else
                        Porcentaje = 0
                    End If
                    NomArt = ExtraeCampo(row.Item(1))
                    ' -1 is the fallback passed to ExtraeCampo for codEnvase. Any other value
                    ' marks a row sold in a pack, and the pack description is then added to the
                    ' article name, so the same article can appear once per pack.
                    If ExtraeCampo(row.Item("codEnvase"), -1) <> -1 Then
                        NomArt = NomArt & " - " & ExtraeCampo(row.Item("Descripcion"))
                    End If
                    SeccionArt = ExtraeCampo(row.Item(4))
                    NomFam = ExtraeCampo(row.Item(5))
                    CodMarca = ExtraeCampo(row.Item(6))
                    NomMarca = ExtraeCampo(row.Item(7))
                    ' The article code goes into the first column of the EstadVentas row. The
                    ' variable name does not refer to any SQL clause.
                    Where = CodArt
                    ' The same pack test picks the profit pair. Pack rows take the
                    ' baseimpcompra-based BeneficioEnvase columns; other rows take the Coste-based
                    ' ones.
                    If ExtraeCampo(row.Item("codEnvase"), -1) <> -1 Then
                        Beneficio = ExtraeCampo(row.Item("BeneficioEnvase"), 0)
                        BeneficioPor = ExtraeCampo(row.Item("BeneficioPorEnvase"), 0)
                    Else
                        Beneficio = ExtraeCampo(row.Item("Beneficio"), 0)
                        BeneficioPor = ExtraeCampo(row.Item("BeneficioPor"), 0)
                    End If
                    Dataset1.EstadVentas.AddEstadVentasRow(Where, NomArt, Cantidad, Importe, ImporteIva, SeccionArt, NomFam, CodMarca, NomMarca, BeneficioPor, Beneficio, Porcentaje)
                End If
            Next
        End If
        ' Added even when the query returned no rows, so the report always shows the filter
        ' summary.
        Dataset1.Condiciones.AddCondicionesRow(condiciones)

        ' Each case creates its own report object, fills it from Dataset1 and binds it to the
        ' viewer. Index 0 and any unlisted index fall back to EstadistVentas; index 3 shows
        ' GraficoVentas.
        Select Case cmbAgrupar.SelectedIndex
            Case 1
                Dim prueba As New EstadistVentas2
                prueba.SetDataSource(Dataset1)
                Informe1.ReportSource = prueba
                Informe1.Refresh()
            Case 2
                Dim prueba1 As New EstadistVentas3
                prueba1.SetDataSource(Dataset1)
                Informe1.ReportSource = prueba1
                Informe1.Refresh()

            Case 3
                Dim prueba2 As New GraficoVentas
                prueba2.SetDataSource(Dataset1)
                Informe1.ReportSource = prueba2
                Informe1.Refresh()

            Case Else
                Dim prueba3 As New EstadistVentas
                prueba3.SetDataSource(Dataset1)
                Informe1.ReportSource = prueba3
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
    ''' Public, so it can be called from outside as well as from the button. It opens the search
    ''' dialog modally, so the code after ShowDialog runs only once that dialog closes.
    ''' BuscaArticulo.CodArticulo is then copied into txtCodigo only when it is not empty, so
    ''' cancelling the search keeps the earlier code.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim dlg As New frmBusArt1
        dlg.Owner = Me
        dlg.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then txtCodigo.Text = BuscaArticulo.CodArticulo
        ' The shared value is cleared after every use, so a later search cancelled without a
        ' choice does not bring back the previous article code.
        BuscaArticulo.CodArticulo = ""
    End Sub

End Class
