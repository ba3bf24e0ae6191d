Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class dlgListadoVentas
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' The combos are filled before their SelectedIndex is set, so index 0 exists when it is
    ''' assigned. The origin, ordering and grouping combos are set to 0 here and may be overridden
    ''' afterwards.
    ''' </summary>
    Private Sub dlgListadoVentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)

        ' Rellenamos las terminales
        RellenaTerminales()

        GeneraAlmacenes()

        GeneraMarcas()

        GeneraFamilias()

        cmbOrigen.SelectedIndex = 0

        cmbOrdenar.SelectedIndex = 0

        cmbAgrupar.SelectedIndex = 0

        ' This must run after cmbOrigen is set to 0 above, otherwise the default would overwrite
        ' the forced origin.
        AplicarCambiosVersion()
    End Sub

    Private Sub AplicarCambiosVersion()
        ' When TipoVersionTPV is 5, the origin is locked to index 1, which is the tickets-only
        ' branch of btnAceptar_Click.
        If TipoVersionTPV = 5 Then
            cmbOrigen.SelectedIndex = 1
            cmbOrigen.Enabled = False
        End If
    End Sub

    Private Sub RellenaTerminales()
        Dim Datos As DataSet
        Dim Fila As DataRow

        ' Se borra el combo para insertar todos los datos
        cmbTerminales.Items.Clear()

        ' Index 0 means no terminal filter. The local terminal is always index 1, and remote
        ' terminals follow.
        cmbTerminales.Items.Add("<Todos>")

        ' Se recorre la tabla de los terminales para añadirlos al combo
        cmbTerminales.Items.Add("Terminal Local - " + CodigoTerminal) ' terminal local

        ' The local terminal is excluded because it was already added above. Remote terminals are
        ' sorted by description.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" + CodigoTerminal + "' Order BY Descripcion", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            ' Each item ends with NTerminal, so Right(item, 2) in btnAceptar_Click recovers a
            ' two-character terminal code. For example, "Barra - 02" gives "02".
            For Each Fila In Datos.Tables(0).Rows
                ' Añadimos las terminales remotos
                cmbTerminales.Items.Add(ExtraeCampo(Fila("Descripcion")) & " - " & ExtraeCampo(Fila("NTerminal")))
            Next Fila
        End If

        'Seleccionamos el indice 0
        cmbTerminales.SelectedIndex = 0

    End Sub

    Private Sub GeneraAlmacenes()
        Dim Fila As DataRow
        Dim Datos As New DataSet
        Dim SQL As String = "SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo"

        ConsultaSQL(SQL, Datos)

        ' Añadimopos la opción "Todos" Vacia
        cbAlmacenes.Items.Clear()
        ' Index 0 applies no warehouse filter. Index 1 selects lines whose CodAlmacen is empty
        ' (LIKE ''), and real warehouses start at index 2.
        cbAlmacenes.Items.Add("<TODOS>")
        cbAlmacenes.Items.Add("<SIN ALMACEN>")

        For Each fila In Datos.Tables(0).Rows
            ' btnAceptar_Click uses the first two characters of this text as the warehouse code.
            ' For example, "01 - Central" gives "01".
            cbAlmacenes.Items.Add(ExtraeCampo(fila(0)) & " - " & ExtraeCampo(fila(1)))
        Next

        cbAlmacenes.SelectedIndex = 0

    End Sub

    Private Sub GeneraFamilias()
        Dim Fila As DataRow
        Dim Datos As New DataSet
        Dim SQL As String = "SELECT Codigo,Familia FROM Familias ORDER BY Familia"

        ConsultaSQL(SQL, Datos)

        ' Añadimopos la opción "Todas" Vacia
        cbFamilias.Items.Clear()
        ' Index 0 means no family filter.
        cbFamilias.Items.Add("<TODAS>")

        For Each fila In Datos.Tables(0).Rows
            ' btnAceptar_Click takes the first four characters of this text as the family code.
            cbFamilias.Items.Add(ExtraeCampo(fila(0)) & " - " & ExtraeCampo(fila(1)))
        Next

        ' Por defecto todas
        cbFamilias.SelectedIndex = 0

    End Sub

    Private Sub GeneraMarcas()
        Dim Fila As DataRow
        Dim Datos As New DataSet
        Dim SQL As String = "SELECT Codigo,Marca FROM Marcas ORDER BY Marca"

        ConsultaSQL(SQL, Datos)

        ' Añadimopos la opción "Todas" Vacia
        cbMarcas.Items.Clear()
        ' Index 0 means no brand filter.
        cbMarcas.Items.Add("<TODAS>")

        For Each fila In Datos.Tables(0).Rows
            ' As with families, btnAceptar_Click cuts the brand code back out as the first four
            ' characters.
            cbMarcas.Items.Add(ExtraeCampo(fila(0)) & " - " & ExtraeCampo(fila(1)))
        Next

        cbMarcas.SelectedIndex = 0

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim SQL As String
        Dim SQL2 As String
        Dim SQL3 As String

        Dim CodArticulo As String
        Dim Nombre As String
        Dim CodFamilia As String, CodTerminal As String, CodMarca As String
        Dim NomFamilia As String, NomMarca As String
        Dim Cantidad As Double, Importe As Double
        Dim CodigoEnvase As String

        ' Objetos para generar los Informes
        Dim Informe As New Dataset1

        ' Receives the final query result. Informe (Dataset1) is the typed dataset whose Ventas
        ' and Condiciones tables feed the report.
        Dim Datos As New DataSet

        Dim FiltroAlmacen As String
        Dim FiltroAlmacen2 As String
        Dim FiltroAlmacen3 As String
        Dim FiltroTerminales As String, FiltroTerminales2 As String, FiltroTerminales3 As String
        Dim FiltroFamilia As String
        Dim FiltroMarca As String
        Dim TablaDet As String
        Dim Nomcliente As String
        Dim FiltroNomCliente As String, FiltroNomCliente2 As String
        Dim FiltroCliente As String
        Dim Condiciones As String

        Dim FiltroNomArti As String
        Dim FiltroCodArti As String

        FiltroNomCliente2 = ""
        FiltroNomArti = ""
        FiltroNomCliente = ""
        FiltroCodArti = ""
        FiltroCliente = ""

        ' A readable summary of the chosen filters, stored in the Condiciones table for the report
        ' to print. The customer line appears only when ckCliente is checked.
        Condiciones = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & _
                      "Origen: " & cmbOrigen.SelectedItem & vbCrLf & _
                       "Almacen: " & cbAlmacenes.SelectedItem & vbCrLf & _
                       "Familia: " & cbFamilias.SelectedItem & vbCrLf & _
                       "Marca: " & cbMarcas.SelectedItem & vbCrLf & _
                       "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & _
                       "   Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy") & vbCrLf & _
                       IIf(ckCliente.Checked, "Cliente: " & txtNCliente.Text & " - " & lblNomCliente.Text, "")


        ' Ticket query. A ticket whose NTicket starts with 'D' counts with negative quantity, and
        ' the amount uses PVP only when cobrar = 1, otherwise 0. For example, a 'D' ticket with
        ' quantity 2, PVP 3 and cobrar 1 gives Cantidad -2 and Importe -6. The upper bound is the
        ' day after dtFinal, so the whole final day is included; BETWEEN also includes that bound
        ' itself. When VersionTPV is 3, the container code is appended to the name and Envases is
        ' joined.
        SQL = "SELECT Tickets.CodArticulo AS CodArticulo,Articulos.Nombre" & _
                IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & _
                " AS Nombre,SUM((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END)) AS Cantidad," & _
                "SUM(((CASE left(Tickets.NTicket,1) WHEN 'D' THEN ((-1) * Tickets.Cantidad) ELSE Tickets.Cantidad END) * case when cobrar=1 then  Tickets.PVP else 0 end)) AS Importe, " & _
                "isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca " & _
                "FROM Tickets LEFT OUTER JOIN Articulos ON Tickets.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN CabTicket ON Tickets.NTicket = CabTicket.NTicket " & _
                IIf(VersionTPV = 3, "LEFT OUTER JOIN Envases ON Tickets.CodArticulo=Envases.CodArticulo AND Tickets.CodEnvase=Envases.CodEnvase ", "") & _
                "WHERE (Cabticket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' Local invoice query. Quantity and amount are summed as stored, with no sign change. The
        ' date range is half-open: on or after the start and before the day after dtFinal.
        SQL2 = "SELECT DetalleFacturas.CodArticulo AS CodArticulo,Articulos.Nombre" & _
                IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & _
                " AS Nombre,SUM(DetalleFacturas.Cantidad) AS Cantidad,SUM(DetalleFacturas.Importe) AS Importe, " & _
                "isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca " & _
                "FROM DetalleFacturas LEFT OUTER JOIN Articulos ON DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN " & _
                "Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Facturas ON DetalleFacturas.Codigo = Facturas.Codigo " & _
                IIf(VersionTPV = 3, "LEFT OUTER JOIN Envases ON DetalleFacturas.CodArticulo=Envases.CodArticulo AND DetalleFacturas.CodEnvase=Envases.CodEnvase ", "") & _
                "WHERE (Facturas.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND Facturas.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' Same shape as SQL2, but the invoice tables are prefixed with DataBaseTPV2.. so they are
        ' read from that database. Articulos, Familias, Marcas and Envases are still taken from
        ' the current database.
        SQL3 = "SELECT " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo AS CodArticulo,Articulos.Nombre" & _
                IIf(VersionTPV = 3, " + ' ' + isnull(Envases.CodEnvase,'')", "") & _
                ",SUM(" & DataBaseTPV2 & "..DetalleFacturas.Cantidad) AS Cantidad,SUM(" & DataBaseTPV2 & "..DetalleFacturas.Importe) AS Importe, " & _
                "isnull(Articulos.CodigoFam,'') as CodFamilia, isnull(Familias.Familia,'<Sin Familia>') as NomFamilia, isnull(Articulos.CodigoMarca,'') as CodMarca, isnull(Marcas.Marca,'<Sin Marca>') as NomMarca " & _
                "FROM " & DataBaseTPV2 & "..DetalleFacturas LEFT OUTER JOIN " & _
                "Articulos ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN " & _
                "Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN " & _
                "" & DataBaseTPV2 & "..Facturas ON " & DataBaseTPV2 & "..DetalleFacturas.Codigo = " & DataBaseTPV2 & "..Facturas.Codigo " & _
                IIf(VersionTPV = 3, "LEFT OUTER JOIN Envases ON " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo=Envases.CodArticulo AND " & DataBaseTPV2 & "..DetalleFacturas.CodEnvase=Envases.CodEnvase ", "") & _
                "WHERE (" & DataBaseTPV2 & "..Facturas.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND " & DataBaseTPV2 & "..Facturas.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "

        ' Filtramos por terminales
        If cmbTerminales.SelectedIndex > 0 Then
            ' Takes the last two characters of the selected item, which is the terminal code in
            ' the "description - code" text built by RellenaTerminales.
            CodTerminal = Microsoft.VisualBasic.Strings.Right(cmbTerminales.SelectedItem, 2)
            ' Construimos los filtros por terminales
            FiltroTerminales = " AND LEFT(Tickets.NTicket,5) like '___" & CodTerminal & "'"
            ' LIKE '___' plus the code requires characters 4 and 5 of the ticket or invoice number
            ' to equal the terminal code, with any three characters before. For example, with code
            ' "02", a number beginning "T0102" matches.
            FiltroTerminales2 = " AND LEFT(Facturas.Codigo,5) like '___" & CodTerminal & "'"
            FiltroTerminales3 = " AND LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5) like '___" & CodTerminal & "'"
        Else
            ' Los filtros por terminales no filtran por nada
            FiltroTerminales = ""
            FiltroTerminales2 = ""
            FiltroTerminales3 = ""
        End If

        ' Filtramos por Almacen
        If cbAlmacenes.SelectedIndex > 0 Then
            ' Si el ítem seleccionado no es el primero, filtramos por almacén (los primeros 2 caracteres)
            If cbAlmacenes.SelectedIndex = 1 Then
                ' "<SIN ALMACEN>" is selected: LIKE '' matches only lines whose CodAlmacen is an
                ' empty string.
                FiltroAlmacen = " AND Tickets.CodAlmacen like ''"
                FiltroAlmacen2 = " AND DetalleFacturas.CodAlmacen like ''"
                FiltroAlmacen3 = " AND " & DataBaseTPV2 & "..DetalleFacturas.CodAlmacen like ''"
            Else
                ' Each source gets its own variant because the warehouse column lives in Tickets,
                ' DetalleFacturas or the DataBaseTPV2 DetalleFacturas.
                FiltroAlmacen = " AND Tickets.CodAlmacen like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
                FiltroAlmacen2 = " AND DetalleFacturas.CodAlmacen like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
                FiltroAlmacen3 = " AND " & DataBaseTPV2 & "..DetalleFacturas.CodAlmacen like '" & Mid(cbAlmacenes.SelectedItem, 1, 2) & "'"
            End If
        Else
            ' Si es el primer ítem, no filtramos por almacén.
            FiltroAlmacen = ""
            FiltroAlmacen2 = ""
            FiltroAlmacen3 = ""
        End If

        ' Filtramos por la familia
        If cbFamilias.SelectedIndex > 0 Then
            ' The family and brand filters are shared by all three queries, since each one joins
            ' Articulos under that name.
            FiltroFamilia = " AND Articulos.CodigoFam like '" & Mid(cbFamilias.SelectedItem, 1, 4) & "'"
        Else
            FiltroFamilia = ""
        End If

        ' Filtramos por marcas
        If cbMarcas.SelectedIndex > 0 Then
            FiltroMarca = " AND Articulos.CodigoMarca like '" & Mid(cbMarcas.SelectedItem, 1, 4) & "'"
        Else
            FiltroMarca = ""
        End If

        ' Si el check del Filtro de Código de Producto está marcado
        ' ponemos el filtro
        If ckArticulo.Checked Then
            ' Both filters apply when the box is checked, and each is a contains match with quotes
            ' doubled. An empty text box gives '%%', which matches any non-null value.
            FiltroCodArti = " AND Articulos.CodArticulo like '%" & txtCodigo.Text.Replace("'", "''") & "%'"
            FiltroNomArti = " AND Articulos.Nombre like '%" & txtArticulo.Text.Replace("'", "''") & "%'"
        End If

        If ckCliente.Checked Then
            ' One customer filter per source: FiltroCliente is for local invoices,
            ' FiltroNomCliente for DataBaseTPV2 invoices and FiltroNomCliente2 for tickets via
            ' CabTicket.
            FiltroCliente = " AND Facturas.Cliente like '%" & txtNCliente.Text.Replace("'", "''") & "%'"
            FiltroNomCliente = " AND " & DataBaseTPV2 & "..Facturas.Cliente like '%" & txtNCliente.Text.Replace("'", "''") & "%'"
            FiltroNomCliente2 = " AND CabTicket.Cliente like '%" & txtNCliente.Text.Replace("'", "''") & "%'"
        End If

        ' Index 1 orders by the Nombre output column; every other index orders by CodArticulo.
        Select Case cmbOrdenar.SelectedIndex
            Case 1
                TablaDet = "Nombre"
            Case Else
                TablaDet = "CodArticulo"
        End Select

        ' Cargamos los datos de la consulta
        If cmbOrigen.SelectedIndex <= 0 Then
            ' All origins: the tickets, the local invoices and the DataBaseTPV2 invoices are
            ' joined with UNION ALL, so a product gets one row per source rather than one merged row,
            ' even when two rows are identical in every column. The ticket part
            ' groups by Cobrar as well, so one product can give a charged row and an uncharged
            ' row.
            SQL = "((" & SQL & FiltroTerminales & FiltroAlmacen & FiltroFamilia & FiltroMarca & FiltroCodArti & FiltroNomArti & FiltroNomCliente2 & " GROUP BY Tickets.CodArticulo,Articulos.Nombre" & _
                    IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Cobrar ) UNION ALL " & _
                  "(" & SQL2 & FiltroTerminales2 & FiltroAlmacen2 & FiltroFamilia & FiltroMarca & FiltroCodArti & FiltroNomArti & FiltroCliente & " GROUP BY DetalleFacturas.CodArticulo,Articulos.Nombre" & _
                    IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca ) UNION ALL " & _
                  "(" & SQL3 & FiltroTerminales3 & FiltroAlmacen3 & FiltroFamilia & FiltroMarca & FiltroCodArti & FiltroNomArti & FiltroNomCliente & " GROUP BY " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo,Articulos.Nombre" & _
                    IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca ))" & _
                    " ORDER BY " & TablaDet
        ElseIf cmbOrigen.SelectedIndex = 1 Then
            ' Origin index 1: tickets only. Grouping includes Cobrar, so one product may still
            ' appear as two rows, one charged and one uncharged.
            SQL = "(" & SQL & FiltroTerminales & FiltroAlmacen & FiltroFamilia & FiltroMarca & FiltroCodArti & FiltroNomArti & FiltroNomCliente2 & " GROUP BY Tickets.CodArticulo,Articulos.Nombre" & _
                    IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca,Cobrar )" & _
                    " ORDER BY " & TablaDet
        Else
            ' Any origin index above 1: local and DataBaseTPV2 invoices are joined with UNION ALL,
            ' without tickets.
            SQL = "((" & SQL2 & FiltroTerminales2 & FiltroAlmacen2 & FiltroFamilia & FiltroMarca & FiltroCodArti & FiltroNomArti & FiltroCliente & " GROUP BY DetalleFacturas.CodArticulo,Articulos.Nombre" & _
                    IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca ) UNION ALL " & _
                  "(" & SQL3 & FiltroTerminales3 & FiltroAlmacen3 & FiltroFamilia & FiltroMarca & FiltroCodArti & FiltroNomArti & FiltroNomCliente & " GROUP BY " & DataBaseTPV2 & "..DetalleFacturas.CodArticulo,Articulos.Nombre" & _
                    IIf(VersionTPV = 3, ",Envases.CodEnvase", "") & ",Articulos.CodigoFam,Familias.Familia,Articulos.CodigoMarca,Marcas.Marca ))" & _
                    " ORDER BY " & TablaDet
        End If

        ' The report rows come only from the query chosen above. When no rows are returned, the
        ' report still gets the Condiciones row below.
        ConsultaSQL(SQL, Datos)


        CodArticulo = ""
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila As DataRow In Datos.Tables(0).Rows
                ' Columns are read by position in the SELECT order: code, name, quantity, amount,
                ' family code and name, brand code and name.
                CodigoEnvase = ExtraeCampo(Fila(0))
                Nomcliente = ExtraeCampo(Fila(1))

                ' Rows whose first column reads as empty are not added to the report; every other
                ' row is added as it comes, with no merging.
                If CodigoEnvase <> "" Then
                    ' Extraemos los datos
                    Cantidad = ExtraeCampo(Fila(2), 0)
                    Importe = ExtraeCampo(Fila(3), 0)
                    CodFamilia = ExtraeCampo(Fila(4))
                    NomFamilia = ExtraeCampo(Fila(5))
                    CodMarca = ExtraeCampo(Fila(6))
                    NomMarca = ExtraeCampo(Fila(7))

                    CodArticulo = CodigoEnvase
                    Nombre = Nomcliente

                    ' Añadimos el Registro en el Informe
                    Informe.Ventas.AddVentasRow(CodArticulo, Nombre, Cantidad, Importe, CodFamilia, NomFamilia, CodMarca, NomMarca)
                End If
            Next
        End If

        ' Añadimos las condiciones
        Informe.Condiciones.AddCondicionesRow(Condiciones)

        ' A continuación pasamos el listado en función de lo que contega el combo
        Select Case cmbAgrupar.SelectedIndex
            ' cmbAgrupar picks the report layout: index 1 uses ListadoVentas2, index 2 uses
            ' ListadoVentas3, and any other index uses ListadoVentas. All three receive the same
            ' Informe dataset.
            Case 1
                Dim Listado2 As New ListadoVentas2
                Listado2.SetDataSource(Informe)
                Informe1.ReportSource = Listado2
                Informe1.Refresh()
            Case 2
                Dim Listado3 As New ListadoVentas3
                Listado3.SetDataSource(Informe)
                Informe1.ReportSource = Listado3
                Informe1.Refresh()
            Case Else
                ' Informe Por Defecto
                Dim Listado1 As New ListadoVentas
                Listado1.SetDataSource(Informe)
                Informe1.ReportSource = Listado1
                Informe1.Refresh()
        End Select

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' No hace falta poner el Close() ya que el boton tiene el DialogResult puesto a Cancel y la forma ya lo cierra solo
        Me.Close()
    End Sub

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    ''' <summary>
    ''' Opens the article search modally with this form as owner, then reads its result from
    ''' BuscaArticulo.CodArticulo.
    ''' </summary>
    Public Sub BuscarArticulo()
        Dim frmAux As New frmBusArt1()

        frmAux.Owner = Me
        frmAux.ShowDialog()
        ' The code box is left as it was when the search returns no code. The shared value is then
        ' cleared so that a later search that picks nothing does not bring back this code.
        If BuscaArticulo.CodArticulo <> "" Then
            txtCodigo.Text = BuscaArticulo.CodArticulo
        End If
        ' Para inizializar para la proxima llamada
        BuscaArticulo.CodArticulo = ""
    End Sub

    Private Sub ckArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckArticulo.CheckedChanged
        ' The article filter panel is visible only while the check box is ticked; btnAceptar_Click
        ' reads ckArticulo.Checked itself.
        If ckArticulo.Checked Then
            PanelArticulo.Visible = True
        Else
            PanelArticulo.Visible = False
        End If
    End Sub

    Private Sub ckCliente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        ' The customer panel likewise follows ckCliente.
        If ckCliente.Checked Then
            PanelCliente.Visible = True
        Else
            PanelCliente.Visible = False
        End If
    End Sub

    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        ' The name lookup runs only once the text reaches MaxLength. For example, with MaxLength
        ' 6, typing five characters leaves lblNomCliente unchanged. An unknown number clears the
        ' label.
        If Len(txtNCliente.Text) = txtNCliente.MaxLength Then
            Dim Datos As New DataSet
            ConsultaSQL("SELECT Nombre FROM Clientes WHERE NCliente='" & txtNCliente.Text.Replace("'", "''") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                lblNomCliente.Text = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Nombre"))
            Else
                lblNomCliente.Text = ""
            End If
        End If
    End Sub

    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        ' The customer search dialog is modal. Its NCliente is copied only when it is not empty,
        ' and the copy fires txtNCliente_TextChanged, which may fill the name label.
        Dim frmAux As New dlgBuscarCliente

        frmAux.Owner = Me
        frmAux.ShowDialog()
        If frmAux.NCliente <> "" Then
            txtNCliente.Text = frmAux.NCliente
        End If
    End Sub

    Private Sub cmbOrigen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrigen.SelectedIndexChanged

    End Sub
End Class
