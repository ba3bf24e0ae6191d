''' <summary>
''' A dialog that builds a profit listing of sold articles and shows it in the report viewer
''' Informe1. On load it fills the filter combos from the client database, and when Refrescar is set
''' it produces the listing straight away. btnAceptar builds up to three grouped SQL queries over
''' the same article tables: tickets, local invoices, and the invoices held in the DataBaseTPV2
''' database. It combines them according to cmbOrigen and merges consecutive result rows that share
''' article, name, size and colour into Ventas rows of a Dataset1. It then adds one Condiciones row
''' describing the filters and binds one of eight report classes, chosen by rbPVP and cmbAgrupar.
''' The supplier combo and the supplier code box are kept in step through the shared NProveedor_ and
''' NombreProveedor values and the combo's selection handler.
''' </summary>
Public Class dlgListadoBeneficios
  ''' <summary>
  ''' Must be set by the caller before the form loads; when True, Load ends by clicking btnAceptar
  ''' so the report appears with the default filters and no user action.
  ''' </summary>
  Public Refrescar As Boolean = False
  ''' <summary>
  ''' The order matters: combos are filled first, then the fixed combos are reset, then
  ''' AplicarCambiosVersion may override cmbOrigen, and only then is the automatic click fired, so
  ''' the click sees the final filter values.
  ''' </summary>
  Private Sub dlgListadoVentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    CambiarEstilo(Me)

    ' RellenaProveedor, called last, sets cbProveedor to index 0, which raises
    ' cbProveedor_SelectedIndexChanged and empties txtCodProveedor.
    Call RellenaTerminales()
    Call GeneraAlmacenes()
    Call GeneraMarcas()
    Call GeneraTemporadas()
    Call GeneraFamilias()
    RellenaProveedor()


    ' Index 0 is the default each of these has in btnAceptar: all three origins, order by article
    ' code, the base report, and no sex filter.
    cmbOrigen.SelectedIndex = 0
    cmbOrdenar.SelectedIndex = 0
    cmbAgrupar.SelectedIndex = 0
    cmbSexo.SelectedIndex = 0

    ' Runs after cmbOrigen has been reset to 0, otherwise the forced origin would be overwritten.
    Call AplicarCambiosVersion()

    If Refrescar = True Then
      btnAceptar.PerformClick()
    End If

  End Sub
  ''' <summary>
  ''' When TipoVersionTPV is "4", the origin is fixed to index 1, which btnAceptar treats as tickets
  ''' only, and the user cannot change it.
  ''' </summary>
  Private Sub AplicarCambiosVersion()

    If TipoVersionTPV = "4" Then
      cmbOrigen.SelectedIndex = 1
      cmbOrigen.Enabled = False
    End If

  End Sub

  Private Sub RellenaTerminales()
    Dim tb As DataSet = New DataSet
    Dim r As DataRow

    cmbTerminales.Items.Clear()
    cmbTerminales.Items.Add("<Todos>")
    cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)

    ' The local terminal is excluded here because it is already added at index 1; single quotes in
    ' CodigoTerminal are doubled so the literal stays closed.
    Call ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & Replace(CodigoTerminal, "'", "''") & "' Order BY Descripcion", tb, TipoConexion.Cliente)
    ' With no other terminals the combo keeps just its two fixed entries.
    If tb.Tables(0).Rows.Count > 0 Then
      For Each r In tb.Tables(0).Rows
        cmbTerminales.Items.Add(ExtraeCampo(r.Item("Descripcion")) & " - " & ExtraeCampo(r.Item("NTerminal")))
      Next
    End If

    cmbTerminales.SelectedIndex = 0

  End Sub

  'Metodo que rellena el combo de almacenes
  Private Sub GeneraAlmacenes()
    Dim tb As DataSet = New DataSet
    Dim r As DataRow

    ' Rows come ordered by code, and each entry is "Codigo - Nombre".
    Call ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo", tb, TipoConexion.Cliente)

    cbAlmacenes.Items.Clear()
    ' Index 0 means no warehouse filter and index 1 selects lines with an empty CodAlmacen; from
    ' index 2 on, btnAceptar uses the first two characters of the text, so "01 - Central" filters
    ' on '01'.
    cbAlmacenes.Items.Add("<TODOS>")
    cbAlmacenes.Items.Add("<SIN ALMACEN>")
    For Each r In tb.Tables(0).Rows
      cbAlmacenes.Items.Add(ExtraeCampo(r.Item("Codigo")) & " - " & ExtraeCampo(r.Item("Nombre")))
    Next

    cbAlmacenes.SelectedIndex = 0
  End Sub

  'Método que rellena el combo de familias
  Private Sub GeneraFamilias()
    Dim tb As DataSet = New DataSet
    Dim r As DataRow

    ' btnAceptar takes everything before the first " - " of the selected entry as the family code,
    ' so family codes of any length are matched.
    Call ConsultaSQL("SELECT Codigo,Familia FROM Familias ORDER BY Familia", tb, TipoConexion.Cliente)

    cbFamilias.Items.Clear()
    cbFamilias.Items.Add("<TODAS>")
    For Each r In tb.Tables(0).Rows
      cbFamilias.Items.Add(ExtraeCampo(r.Item("Codigo")) & " - " & ExtraeCampo(r.Item("Familia")))
    Next

    cbFamilias.SelectedIndex = 0
  End Sub

  'Método que rellena el combo de marcas
  Private Sub GeneraMarcas()
    Dim tb As DataSet = New DataSet
    Dim r As DataRow

    ' btnAceptar filters on the first four characters of the selected entry, for example "0012 -
    ' Marca" gives '0012'.
    Call ConsultaSQL("SELECT Codigo,Marca FROM Marcas ORDER BY Marca", tb, TipoConexion.Cliente)

    cbMarcas.Items.Clear()
    cbMarcas.Items.Add("<TODAS>")
    For Each r In tb.Tables(0).Rows
      cbMarcas.Items.Add(ExtraeCampo(r.Item("Codigo")) & " - " & ExtraeCampo(r.Item("Marca")))
    Next

    cbMarcas.SelectedIndex = 0

  End Sub

  'Metodo que rellena el combo de temporadas
  Private Sub GeneraTemporadas()
    Dim tb As DataSet = New DataSet
    Dim r As DataRow

    ' btnAceptar filters on the first three characters of the selected entry as the season code.
    Call ConsultaSQL("SELECT Codigo,Temporada FROM Temporadas ORDER BY Temporada", tb, TipoConexion.Cliente)

    cmbTemporada.Items.Clear()
    cmbTemporada.Items.Add("<TODAS>")
    For Each r In tb.Tables(0).Rows
      cmbTemporada.Items.Add(ExtraeCampo(r.Item("Codigo")) & " - " & ExtraeCampo(r.Item("Temporada")))
    Next

    cmbTemporada.SelectedIndex = 0

  End Sub

  ''' <summary>
  ''' With "today" checked, the date pickers are disabled because btnAceptar then uses the current
  ''' date instead of dtInicio and dtFinal.
  ''' </summary>
  Private Sub OptHoy_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles OptHoy.CheckedChanged
    If OptHoy.Checked Then
      PanelFecha.Enabled = False
    Else
      PanelFecha.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Builds the filter description, the per-source queries and their filter clauses, runs the
  ''' combined query, merges the rows into dsCabecera.Ventas and binds the chosen report; every run
  ''' creates a new Dataset1, so earlier results are not kept.
  ''' </summary>
  Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
    ' Sql reads Tickets with CabTicket, SqlTPV2 reads the local Facturas and DetalleFacturas, and
    ' SqlTicket reads the same invoice tables prefixed with DataBaseTPV2. All three end in an open
    ' WHERE so the later filter strings can be appended with AND before the GROUP BY.
    Dim Sql As String, SqlTPV2 As String, SqlTicket As String
    Dim ds As DataSet = New DataSet
    Dim r As DataRow, Condiciones As String
    Dim CodArticulo As String, NombreArticulo As String
    Dim CondiAlmacenDF As String, CondiAlmacen As String, CondiAlmacenTicket As String
    Dim CodFamilia As String, CodMarca As String, condiFamilia As String, condiMarca As String, CondiArticulo As String, CondiNombre As String, CondiOrden As String
    Dim NomFamilia As String, NomMarca As String, CodigoBarras As String, RefFab As String
    Dim CodNProv As String, CondiProv As String, CodNomProv As String, CodNomProvTPV2 As String
    Dim Terminal As String, CondiTerminal As String, CondiTerminalTPV2 As String, CondiTerminalTicket As String
    Dim CondiTemporada As String, CondiSexo As String
    ' Ticket quantities are signed: lines whose NTicket starts with 'D' count as negative, so a
    ' sale of 3 and a 'D' line of 1 sum to 2; invoice quantities are summed as stored.
    Dim CantidadActual As Double
    ' For tickets, ImporteConIVA is the signed quantity times PVP less the header discount, and
    ' Importe divides that by 1 plus Impuestos/100, with 18 used when Impuestos is null. For
    ' example, 2 × 10 with a 10% discount gives 18, and with Impuestos 21 Importe is 18 / 1.21 ≈
    ' 14.88. For invoices, Importe is taken as stored and ImporteConIVA multiplies it by 1 plus
    ' IVA/100, so 100 with IVA 21 gives 121.
    Dim ImporteActual As Double
    ' The query's coste is Articulos.Coster times the signed quantity and costeConIVA uses
    ' Articulos.Coste; for example, Coster 4 and a quantity of 2 give 8.
    Dim CosteActual As Double


    ' Typed dataset passed to the report; it receives the merged Ventas rows and exactly one
    ' Condiciones row.
    Dim dsCabecera As New Dataset1
    'Primero Comprobamos que condiciones haya puesto el usuario
    If OptHoy.Checked Then
      ' Multi-line text (CR LF separated) shown on the report; in today mode only the current date
      ' is printed.
      Condiciones = "Terminal: " & cmbTerminales.SelectedItem & Chr(13) & Chr(10) & _
                    "Origen: " & cmbOrigen.SelectedItem & Chr(13) & Chr(10) & _
                    "Temporada: " & cmbTemporada.SelectedItem & Chr(13) & Chr(10) & _
                    "Almacen: " & cbAlmacenes.SelectedItem & Chr(13) & Chr(10) & _
                    "Familia: " & cbFamilias.SelectedItem & Chr(13) & Chr(10) & _
                    "Marca: " & cbMarcas.SelectedItem & Chr(13) & Chr(10) & "Sexo: " & cmbSexo.SelectedItem & Chr(13) & Chr(10) & _
                    "A fecha: " & Format(Now, "dd/MM/yy")
    Else
      ' Prints dtFinal as chosen, although the SQL bound uses the day after it.
      Condiciones = "Terminal: " & cmbTerminales.SelectedItem & Chr(13) & Chr(10) & _
                    "Origen: " & cmbOrigen.SelectedItem & Chr(13) & Chr(10) & _
                    "Temporada: " & cmbTemporada.SelectedItem & Chr(13) & Chr(10) & _
                    "Almacen: " & cbAlmacenes.SelectedItem & Chr(13) & Chr(10) & _
                    "Familia: " & cbFamilias.SelectedItem & Chr(13) & Chr(10) & _
                    "Marca: " & cbMarcas.SelectedItem & Chr(13) & Chr(10) & _
                    "Sexo: " & cmbSexo.SelectedItem & Chr(13) & Chr(10) & _
                    "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & Chr(13) & Chr(10) & _
                    "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")
    End If

    'Comprobamos si filtra por proveedor
    If Len(txtCodProveedor.Text) <> 5 Or cbProveedor.SelectedIndex <= 0 Then
      'Ha seleccionado a  TODOS los proveedores.
      CondiProv = ""
      ' With no supplier filter, supplier joins are added only for grouping index 3. CodNProv = "
      ' " is the marker that the later IIf tests use to output empty supplier columns and leave
      ' the supplier columns out of GROUP BY, so it must stay exactly one space.
      Select Case cmbAgrupar.SelectedIndex
        Case 1, 2
          CodNProv = " "
        Case 3
          CodNProv = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
        Case Else
          CodNProv = " "
      End Select
    Else
      ' Filtering needs both a five-character code in txtCodProveedor and a selected supplier. The
      ' code is matched with LIKE and wildcards on both sides, and the supplier joins are always
      ' added because the condition refers to ProveedoresArt.
      CondiProv = " AND ProveedoresArt.NProveedor like '" & "%" & Replace(txtCodProveedor.Text, "'", "''") & "%" & "'"
      CodNProv = " LEFT OUTER JOIN ProveedoresArt ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN Proveedores ON ProveedoresArt.NProveedor=Proveedores.NProveedor "
    End If

    'Aqui filtramos  por las ventas de hoy
    If OptHoy.Checked = True Then
      'ACTUALES
      Sql = "SELECT Tickets.CodArticulo AS CodArticulo,Articulos.Nombre,SUM(CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) AS Cantidad," & _
             "SUM(((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * (Tickets.PVP * (1-(cabticket.descuento/100)) ))/((isnull(Articulos.Impuestos,18)/100) + 1)) AS Importe," & _
             "SUM(((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * (Tickets.PVP * (1-(cabticket.descuento/100)))))  AS ImporteConIVA, " & _
             "isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca,Tickets.Talla,Tickets.Color,Articulos.CodigoBarras,Articulos.RefFab " & _
             IIf(CodNProv <> " ", ",isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", ",'' as NProveedor,'' as NomProveedor ") & ",sum(Articulos.Coster*(CASE LEFT(Tickets.NTicket, 1) WHEN 'D' THEN ((- 1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) as coste,sum(Articulos.Coste*(CASE LEFT(Tickets.NTicket, 1) WHEN 'D' THEN ((- 1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) as costeConIVA " & _
             "FROM Tickets LEFT OUTER JOIN " & _
             "Articulos ON Tickets.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
             "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN CabTicket ON Tickets.NTicket = CabTicket.NTicket " & CodNProv & _
             "WHERE (CabTicket.Fecha_Hora Between '" & Format(Now, "dd/MM/yy") & "' AND '" & Format(Now.AddDays(1), "dd/MM/yy") & "')"
      'TAQUILLA
      SqlTPV2 = "SELECT DetalleFacturas.CodArticulo AS CodArticulo,Articulos.Nombre,SUM(DetalleFacturas.Cantidad) AS Cantidad,SUM(DetalleFacturas.Importe) AS Importe,SUM(DetalleFacturas.Importe * (1+(Facturas.IVA/100))) AS ImporteConIVA, " & _
                " isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca,DetalleFacturas.Talla,DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab " & _
                IIf(CodNProv <> " ", ",isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", ",'' as NProveedor,'' as NomProveedor ") & ",sum(Articulos.Coster*DetalleFacturas.cantidad) as coste,sum(Articulos.Coste*DetalleFacturas.cantidad) as costeConIVA " & _
                "FROM DetalleFacturas LEFT OUTER JOIN " & _
                "Articulos ON DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Facturas ON DetalleFacturas.Codigo = Facturas.Codigo " & CodNProv & _
                "WHERE (Facturas.Fecha >= '" & Format(Now, "dd/MM/yy") & "' AND Facturas.Fecha < '" & Format(Now.AddDays(1), "dd/MM/yy") & "') "

      ' This is the same invoice query as SqlTPV2, but its DetalleFacturas and Facturas are read
      ' from the DataBaseTPV2 database while the article tables stay local. The date upper bound
      ' is the day after and is exclusive, so the whole last day is included and nothing of the
      ' next day.
      SqlTicket = "SELECT " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo AS CodArticulo,Articulos.Nombre,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Cantidad) AS Cantidad,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe) AS Importe,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe * (1+(" & DataBaseTPV2 & "..Facturas.IVA/100))) AS ImporteConIVA, " & _
                  " isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & DataBaseTPV2 & "..DetalleFacturas.Talla," & DataBaseTPV2 & "..DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab " & _
                  IIf(CodNProv <> " ", ",isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", ",'' as NProveedor,'' as NomProveedor ") & ",sum(Articulos.Coster*" & DataBaseTPV2 & "..DetalleFacturas.cantidad) as coste ,sum(Articulos.Coste*" & DataBaseTPV2 & "..DetalleFacturas.cantidad) as costeConIVA " & _
                  "FROM " & DataBaseTPV2 & "..DetalleFacturas LEFT OUTER JOIN " & _
                  "Articulos ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                  "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                  "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN " & _
                  "" & DataBaseTPV2 & "..Facturas ON " & DataBaseTPV2 & "..DetalleFacturas.Codigo = " & DataBaseTPV2 & "..Facturas.Codigo " & CodNProv & _
                  "WHERE (" & DataBaseTPV2 & "..Facturas.Fecha >= '" & Format(Now, "dd/MM/yy") & "' AND " & DataBaseTPV2 & "..Facturas.Fecha < '" & Format(Now.AddDays(1), "dd/MM/yy") & "') "

    Else

      'Actuales
      Sql = "SELECT Tickets.CodArticulo AS CodArticulo,Articulos.Nombre,SUM((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) AS Cantidad," & _
            "SUM(((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * (Tickets.PVP * (1-(cabticket.descuento/100)) ))/((isnull(Articulos.Impuestos,18)/100) + 1)) AS Importe," & _
            "SUM(((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * (Tickets.PVP * (1-(cabticket.descuento/100)))))  AS ImporteConIVA, " & _
            "isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca,Tickets.Talla,Tickets.Color,Articulos.CodigoBarras,Articulos.RefFab " & _
            IIf(CodNProv <> " ", ",isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", ",'' as NProveedor,'' as NomProveedor ") & ",sum(Articulos.Coster*(CASE LEFT(Tickets.NTicket, 1) WHEN 'D' THEN ((- 1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) as coste,sum(Articulos.Coste*(CASE LEFT(Tickets.NTicket, 1) WHEN 'D' THEN ((- 1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) as costeConIVA " & _
            "FROM Tickets LEFT OUTER JOIN Articulos ON Tickets.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
            "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
            "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN CabTicket ON Tickets.NTicket = CabTicket.NTicket " & CodNProv & _
            "WHERE (Cabticket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "
      'TPV2
      SqlTPV2 = "SELECT DetalleFacturas.CodArticulo AS CodArticulo,Articulos.Nombre,SUM(DetalleFacturas.Cantidad) AS Cantidad,SUM(DetalleFacturas.Importe) AS Importe,SUM(DetalleFacturas.Importe * (1+(Facturas.IVA/100))) AS ImporteConIVA, " & _
                " isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca,DetalleFacturas.Talla,DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab " & _
                IIf(CodNProv <> " ", ",isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", ",'' as NProveedor,'' as NomProveedor ") & ",sum(Articulos.Coster*DetalleFacturas.cantidad) as coste,sum(Articulos.Coste*DetalleFacturas.cantidad) as costeConIVA " & _
                "FROM DetalleFacturas LEFT OUTER JOIN Articulos ON DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Facturas ON DetalleFacturas.Codigo = Facturas.Codigo " & CodNProv & _
                "WHERE (Facturas.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND Facturas.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

      'TPV2
      SqlTicket = "SELECT " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo AS CodArticulo,Articulos.Nombre,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Cantidad) AS Cantidad,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe) AS Importe,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe * (1+(" & DataBaseTPV2 & "..Facturas.IVA/100))) AS ImporteConIVA, " & _
                  " isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca," & DataBaseTPV2 & "..DetalleFacturas.Talla," & DataBaseTPV2 & "..DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab " & _
                  IIf(CodNProv <> " ", ",isnull(ProveedoresArt.NProveedor,'- - -') as NProveedor,isnull(Proveedores.Nombre,'<Sin Proveedor>') as NomProveedor ", ",'' as NProveedor,'' as NomProveedor ") & ",sum(Articulos.Coster*" & DataBaseTPV2 & "..DetalleFacturas.cantidad) as coste ,sum(Articulos.Coste*" & DataBaseTPV2 & "..DetalleFacturas.cantidad) as costeConIVA " & _
                  "FROM " & DataBaseTPV2 & "..DetalleFacturas LEFT OUTER JOIN " & _
                  "Articulos ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                  "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN " & _
                  "" & DataBaseTPV2 & "..Facturas ON " & DataBaseTPV2 & "..DetalleFacturas.Codigo = " & DataBaseTPV2 & "..Facturas.Codigo " & CodNProv & _
                  "WHERE (" & DataBaseTPV2 & "..Facturas.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND " & DataBaseTPV2 & "..Facturas.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "


    End If

    ' The terminal code is the last two characters of the selected entry and is matched against
    ' the 4th and 5th characters of the ticket number or invoice code, because '___' accepts any
    ' three leading characters. For example, '___07' matches codes whose first five characters are
    ' "XYZ07".
    If cmbTerminales.SelectedIndex <= 0 Then
      CondiTerminal = ""
      CondiTerminalTPV2 = ""
      CondiTerminalTicket = ""
    Else
      Terminal = Replace(Microsoft.VisualBasic.Right(cmbTerminales.SelectedItem, 2), "'", "''")
      CondiTerminal = " AND LEFT(Tickets.NTicket,5) like '___" & Terminal & "'"
      CondiTerminalTPV2 = " AND LEFT(Facturas.Codigo,5) like '___" & Terminal & "'"
      CondiTerminalTicket = " AND LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5) like '___" & Terminal & "'"

    End If

    ' Each warehouse condition exists in three versions because the column lives in Tickets, in
    ' DetalleFacturas or in DataBaseTPV2's DetalleFacturas.
    If cbAlmacenes.SelectedIndex <= 0 Then
      CondiAlmacen = ""
      CondiAlmacenDF = ""
      CondiAlmacenTicket = ""
    ElseIf cbAlmacenes.SelectedIndex = 1 Then
      ' LIKE '' matches only empty strings; rows with a NULL CodAlmacen do not satisfy it.
      CondiAlmacen = " AND Tickets.CodAlmacen like ''"
      CondiAlmacenDF = " AND DetalleFacturas.CodAlmacen like ''"
      CondiAlmacenTicket = " AND " & DataBaseTPV2 & "..DetalleFacturas.CodAlmacen like ''"
    Else
      CondiAlmacen = " AND Tickets.CodAlmacen like '" & Replace(Mid(cbAlmacenes.SelectedItem, 1, 2), "'", "''") & "'"
      CondiAlmacenDF = " AND DetalleFacturas.CodAlmacen like '" & Replace(Mid(cbAlmacenes.SelectedItem, 1, 2), "'", "''") & "'"
      CondiAlmacenTicket = " AND " & DataBaseTPV2 & "..DetalleFacturas.CodAlmacen like '" & Replace(Mid(cbAlmacenes.SelectedItem, 1, 2), "'", "''") & "'"

    End If

    'Comprobamos si se ha seleccionado algun tipo de Familia
    If cbFamilias.SelectedIndex <= 0 Then
      condiFamilia = ""
    Else
      'El código de la familia es lo que va antes de " - "
      condiFamilia = " AND Articulos.CodigoFam like '" & Replace(Split(cbFamilias.SelectedItem, " - ")(0), "'", "''") & "'"
    End If

    'Comprobamos si se ha seleccionao algun tipo de Sexo
    If cmbSexo.SelectedIndex <= 0 Then
      ' The whole selected text of cmbSexo is compared with Articulos.Sexo.
      CondiSexo = ""
    Else
      CondiSexo = " AND Articulos.Sexo like '" & Replace(cmbSexo.SelectedItem, "'", "''") & "'"
    End If

    'Comprobamos si se ha seleccionado alguna marca
    If cbMarcas.SelectedIndex <= 0 Then
      condiMarca = ""
    Else
      ' Takes the first four characters of the selected entry as the brand code.
      condiMarca = " AND Articulos.CodigoMarca like '" & Replace(Mid(cbMarcas.SelectedItem, 1, 4), "'", "''") & "'"
    End If

    'Comprobamos si se ha seleccionado alguna temporada
    If cmbTemporada.SelectedIndex <= 0 Then
      CondiTemporada = ""
    Else
      ' Takes the first three characters of the selected entry as the season code.
      CondiTemporada = " AND Articulos.CodigoTemporada like '" & Replace(Mid(cmbTemporada.SelectedItem, 1, 3), "'", "''") & "'"
    End If
    'Filtra por codigo o por nombre de articulo
    CondiArticulo = " AND Articulos.CodArticulo like '" & "%" & Replace(txtCodigo.Text, "'", "''") & "%" & "'"
    ' Both article conditions are always appended; with empty boxes they become LIKE '%%', which
    ' still drops rows whose article code or name is NULL, for example ticket lines with no
    ' matching Articulos row.
    CondiNombre = " AND Articulos.Nombre like '" & "%" & Replace(txtArticulo.Text, "'", "''") & "%" & "'"

    'En primer lugar miramos si quiere ordenar por codigo o por nombre
    Select Case cmbOrdenar.SelectedIndex
      Case 1
        CondiOrden = "Articulos.Nombre"
      Case Else
        CondiOrden = "CodArticulo"
    End Select

    ' Index 0 joins tickets, local invoices and the invoices in DataBaseTPV2. Index 1 uses tickets
    ' only, and any other index uses both invoice sources. UNION ALL keeps rows that are identical
    ' in every column. The ORDER BY applies to the whole combined result.
    If cmbOrigen.SelectedIndex <= 0 Then
      'Condicion para las ventas actuales y las de Taquilla
      Sql = "((" & Sql & CondiTerminal & CondiTemporada & CondiSexo & CondiAlmacen & condiFamilia & condiMarca & CondiArticulo & CondiNombre & CondiProv & _
            " GROUP BY Tickets.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Tickets.Talla,Tickets.Color,Articulos.CodigoBarras,Articulos.RefFab" & IIf(CodNProv <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & ")" & _
            " UNION ALL " & _
            "(" & SqlTPV2 & CondiTerminalTPV2 & CondiTemporada & CondiSexo & CondiAlmacenDF & condiFamilia & condiMarca & CondiArticulo & CondiNombre & CondiProv & " GROUP BY DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,DetalleFacturas.Talla,DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab" & IIf(CodNProv <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & ")" & _
              " UNION ALL " & _
            "(" & SqlTicket & CondiTerminalTicket & CondiTemporada & CondiSexo & CondiAlmacenTicket & condiFamilia & condiMarca & CondiArticulo & CondiNombre & CondiProv & " GROUP BY " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca," & DataBaseTPV2 & "..DetalleFacturas.Talla," & DataBaseTPV2 & "..DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab" & IIf(CodNProv <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & "))" & " ORDER BY " & CondiOrden


    ElseIf cmbOrigen.SelectedIndex = 1 Then
      ' Every branch appends the same filters in the same order. Each GROUP BY repeats the
      ' non-aggregated select columns, and supplier columns are included under the same CodNProv
      ' test as the select list, so a column added to one must be added to the other.
      Sql = "(" & Sql & CondiTerminal & CondiTemporada & CondiSexo & CondiAlmacen & condiFamilia & condiMarca & CondiArticulo & CondiNombre & CondiProv & _
            " GROUP BY Tickets.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Tickets.Talla,Tickets.Color,Articulos.CodigoBarras,Articulos.RefFab" & IIf(CodNProv <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & ")" & " ORDER BY " & CondiOrden
    Else
      ' Invoice sources only: local invoices followed by those in DataBaseTPV2.
      Sql = "((" & SqlTPV2 & CondiTerminalTPV2 & CondiTemporada & CondiSexo & CondiAlmacenDF & condiFamilia & condiMarca & CondiArticulo & CondiNombre & CondiProv & " GROUP BY DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,DetalleFacturas.Talla,DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab" & IIf(CodNProv <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & ")" & _
            " UNION ALL " & _
            "(" & SqlTicket & CondiTerminalTicket & CondiTemporada & CondiSexo & CondiAlmacenTicket & condiFamilia & condiMarca & CondiArticulo & CondiNombre & CondiProv & " GROUP BY " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo,Articulos.Nombre,Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca," & DataBaseTPV2 & "..DetalleFacturas.Talla," & DataBaseTPV2 & "..DetalleFacturas.Color,Articulos.CodigoBarras,Articulos.RefFab" & IIf(CodNProv <> " ", ",ProveedoresArt.NProveedor,Proveedores.Nombre", "") & "))" & " ORDER BY " & CondiOrden

    End If


    'Cogemos el SQL y traemos los datos
    Call ConsultaSQL(Sql, ds, TipoConexion.Cliente)

    'Rellenamos la tabla del Data Set con las dos sentencias
    Dim fecha As String = ""
    Dim Nombre As String
    ' These hold the key of the group being accumulated; fecha stores the previous article code,
    ' not a date.
    Dim TallaAnterior As String = ""
    Dim ColorAnterior As String = ""
    Dim Talla As String
    Dim Color As String

    ' With no rows, Ventas stays empty and only the Condiciones row is added; the final flush is
    ' inside this check so no blank Ventas row is written.
    If ds.Tables(0).Rows.Count > 0 Then
      For Each r In ds.Tables(0).Rows

        'Guardamos el nombre del articulo para trabajar con ello mas adelante
        CodArticulo = ExtraeCampo(r.Item("CodArticulo"))
        NombreArticulo = ExtraeCampo(r.Item("Nombre"))
        Talla = ExtraeCampo(r.Item("Talla"))
        Color = ExtraeCampo(r.Item("Color"))


        ' Rows whose extracted article code is empty are skipped and do not change the current
        ' group.
        If CodArticulo <> "" Then
          ' A row with the same code, name, size and colour as the previous one is added to the
          ' running totals. This joins the rows that the tickets and the two invoice queries
          ' return for the same key when they are adjacent. For example, a ticket row of 3 units
          ' and 30 followed by an invoice row of 1 unit and 12 gives one Ventas row of 4 units and
          ' 42.
          If CodArticulo = fecha And NombreArticulo = Nombre And Talla = TallaAnterior And Color = ColorAnterior Then
            CantidadActual += ExtraeCampo(r.Item("Cantidad"), 0)
            ' ckPreciosConIVA switches both the amount and the cost to their with-tax columns, so
            ' amount and cost are always taken on the same basis.
            If ckPreciosConIVA.Checked = False Then
              ImporteActual += ExtraeCampo(r.Item("Importe"), 0)
              CosteActual += ExtraeCampo(r.Item("Coste"), 0)
            Else
              ImporteActual += ExtraeCampo(r.Item("ImporteConIVA"), 0)
              CosteActual += ExtraeCampo(r.Item("CosteConIVA"), 0)
            End If
            ' When the running amount is exactly 0, for example a sale and a matching 'D' line,
            ' the running cost is cleared as well; a later row in the same group then adds its
            ' cost on top of 0.
            If ImporteActual = 0 Then
              CosteActual = 0
            End If
          Else
            ' A key change writes the previous group; on the first row fecha is still empty, so
            ' nothing is written.
            If fecha <> "" Then
              dsCabecera.Ventas.AddVentasRow(fecha, Nombre, CantidadActual, ImporteActual, CodFamilia, NomFamilia, CodMarca, NomMarca, ColorAnterior, TallaAnterior, CodNomProv, CodNomProvTPV2, CodigoBarras, RefFab, CosteActual)
            End If
            ' Starts the new group's totals from this row's values instead of adding to them.
            CantidadActual = ExtraeCampo(r.Item("Cantidad"), 0)
            If ckPreciosConIVA.Checked = False Then
              ImporteActual = ExtraeCampo(r.Item("Importe"), 0)
              CosteActual = ExtraeCampo(r.Item("Coste"), 0)
            Else
              ImporteActual = ExtraeCampo(r.Item("ImporteConIVA"), 0)
              CosteActual = ExtraeCampo(r.Item("CosteConIVA"), 0)
            End If
            If ImporteActual = 0 Then
              CosteActual = 0
            End If
          End If
          ' Descriptive fields are overwritten on every row, so a written group carries the
          ' family, brand, supplier, barcode and reference of its last row. Supplier code and name
          ' go into CodNomProv and CodNomProvTPV2 respectively.
          CodFamilia = ExtraeCampo(r.Item("CodFamilia"))
          NomFamilia = ExtraeCampo(r.Item("NomFamilia"))
          CodMarca = ExtraeCampo(r.Item("CodMarca"))
          NomMarca = ExtraeCampo(r.Item("NomMarca"))
          CodNomProv = ExtraeCampo(r.Item("NProveedor"))
          CodNomProvTPV2 = ExtraeCampo(r.Item("NomProveedor"))
          CodigoBarras = ExtraeCampo(r.Item("CodigoBarras"))
          RefFab = ExtraeCampo(r.Item("RefFab"))
          ' Records this row's key for the comparison on the next row.
          fecha = CodArticulo
          TallaAnterior = Talla
          ColorAnterior = Color
          Nombre = NombreArticulo
        End If

      Next

      'Esto es necesario hacerlo para que sume el ultimo articulo
      dsCabecera.Ventas.AddVentasRow(fecha, Nombre, CantidadActual, ImporteActual, CodFamilia, NomFamilia, CodMarca, NomMarca, ColorAnterior, TallaAnterior, CodNomProv, CodNomProvTPV2, CodigoBarras, RefFab, CosteActual)
    End If

    ' Added on every run, even when no sales were found, so the report always has its filter text.
    dsCabecera.Condiciones.AddCondicionesRow(Condiciones)

    ' rbPVP selects the ListadoBeneficios reports and otherwise the SobreCoste ones; cmbAgrupar
    ' index 1, 2 or 3 picks variant 2, 3 or 4, and any other index the base report. Index 3 is
    ' also the grouping for which the supplier joins are added when no supplier is filtered.
    If rbPVP.Checked Then
      Select Case cmbAgrupar.SelectedIndex
        Case 1
          ' Each case creates a new report object, gives it dsCabecera as data, attaches it to
          ' Informe1 and refreshes the viewer.
          Dim Ventas2ST As New ListadoBeneficios2
          Ventas2ST.SetDataSource(dsCabecera)
          Informe1.ReportSource = Ventas2ST
          Informe1.Refresh()
        Case 2
          Dim Ventas3ST As New ListadoBeneficios3
          Ventas3ST.SetDataSource(dsCabecera)
          Informe1.ReportSource = Ventas3ST
          Informe1.Refresh()
        Case 3
          Dim Ventas4ST As New ListadoBeneficios4
          Ventas4ST.SetDataSource(dsCabecera)
          Informe1.ReportSource = Ventas4ST
          Informe1.Refresh()
        Case Else
          Dim VentasST As New ListadoBeneficios
          VentasST.SetDataSource(dsCabecera)
          Informe1.ReportSource = VentasST
          Informe1.Refresh()
      End Select
    Else
      ' Same selection by grouping as above, using the SobreCoste report classes.
      Select Case cmbAgrupar.SelectedIndex
        Case 1
          Dim BeneficioST As New ListadoBeneficios2SobreCoste
          BeneficioST.SetDataSource(dsCabecera)
          Informe1.ReportSource = BeneficioST
          Informe1.Refresh()
        Case 2
          Dim BeneficioST As New ListadoBeneficios3SobreCoste
          BeneficioST.SetDataSource(dsCabecera)
          Informe1.ReportSource = BeneficioST
          Informe1.Refresh()
        Case 3
          Dim BeneficioST As New ListadoBeneficios4SobreCoste
          BeneficioST.SetDataSource(dsCabecera)
          Informe1.ReportSource = BeneficioST
          Informe1.Refresh()
        Case Else
          Dim BeneficioST As New ListadoBeneficiosSobreCoste
          BeneficioST.SetDataSource(dsCabecera)
          Informe1.ReportSource = BeneficioST
          Informe1.Refresh()
      End Select
    End If

  End Sub

  Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
    ' Closes the dialog without building any report.
    Me.Close()

  End Sub
  Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
    Call BuscarArticulo()
  End Sub

  ''' <summary>
  ''' Shows the article search modally and reads the result from the shared BuscaArticulo. The code
  ''' is cleared afterwards so a later search that ends without a choice does not bring back the
  ''' previous article.
  ''' </summary>
  Public Sub BuscarArticulo()
    Dim dlgBuscar As New frmBusArt1
    dlgBuscar.Owner = Me
    dlgBuscar.ShowDialog()
    ' An empty code means nothing was chosen, and the text boxes keep their values.
    If BuscaArticulo.CodArticulo <> "" Then
      txtCodigo.Text = BuscaArticulo.CodArticulo
      txtArticulo.Text = BuscaArticulo.Nombre
    End If
    BuscaArticulo.CodArticulo = ""

  End Sub

  'Metodo que rellena el combo de cbProveedores
  Public Sub RellenaProveedor()
    Dim dsProveedores As DataSet = New DataSet
    Dim r As DataRow

    ' Entries hold only supplier names; the supplier code is looked up by name in
    ' cbProveedor_SelectedIndexChanged, and setting index 0 at the end empties txtCodProveedor
    ' through that handler.
    Call ConsultaSQL("SELECT Nombre FROM PROVEEDORES ORDER BY Nombre", dsProveedores, TipoConexion.Cliente)

    cbProveedor.Items.Clear()
    cbProveedor.Items.Add("<TODOS>")
    For Each r In dsProveedores.Tables(0).Rows
      cbProveedor.Items.Add(ExtraeCampo(r.Item("Nombre")))
    Next

    cbProveedor.SelectedIndex = 0

  End Sub


  ''' <summary>
  ''' The search dialog returns its choice through the shared NProveedor_ and NombreProveedor, so it
  ''' can be disposed before they are read.
  ''' </summary>
  Private Sub btnBuscaProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
    Dim dlgBuscar As New dlgBuscarProveedor
    dlgBuscar.Owner = Me
    dlgBuscar.ShowDialog()
    dlgBuscar.Dispose()
    ' An empty NProveedor_ means no supplier was chosen and the filters are left as they were.
    If NProveedor_ = "" Then
      Exit Sub
    Else
      txtCodProveedor.Text = NProveedor_
      ' Setting the index raises cbProveedor_SelectedIndexChanged, which looks the code up again
      ' by name and overwrites the text just set. If the name is not in the list, FindStringExact
      ' returns -1 and the handler empties the code box.
      cbProveedor.SelectedIndex = cbProveedor.FindStringExact(NombreProveedor)
      cbProveedor.Focus()
    End If

  End Sub

  Private Sub cbProveedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProveedor.SelectedIndexChanged
    ' Keeps txtCodProveedor in step with the combo, since btnAceptar filters by supplier only when
    ' both a five-character code and an index above 0 are present.
    If cbProveedor.SelectedIndex <= 0 Then
      txtCodProveedor.Text = ""
    Else
      Dim dsProveedor As New DataSet
      ' Looks the supplier up by its exact name; if several share a name, the first row returned
      ' supplies the code.
      Call ConsultaSQL("Select * from proveedores where nombre='" & Replace(cbProveedor.Text, "'", "''") & "'", dsProveedor, TipoConexion.Cliente)
      ' When no supplier matches, the code box keeps its previous value.
      If dsProveedor.Tables(0).Rows.Count > 0 Then
        txtCodProveedor.Text = dsProveedor.Tables(0).Rows(0).Item("NProveedor")
      End If
      dsProveedor.Clear()

    End If

  End Sub

End Class
