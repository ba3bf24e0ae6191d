' Builds a yearly report of invoice amounts per month, optionally filtered by client, invoice
' series and terminal. On load the form fills the terminal, client and series combos. The accept
' button builds one SQL statement that sums base, total and tax per month from the unqualified
' Facturas table and from the Facturas table in the database named by DataBaseTPV2, joined with
' UNION ALL. It adds those rows into an Año value, computes yearly totals and loads one row into
' Dataset1. A second row holds a text summary of the filters, and the ListadoFactMes report is
' shown in Informe1.
Option Explicit On


Public Class FichaFacturacionMeses

    Public Structure Año
        Dim EneroB As Double
        Dim FebreroB As Double
        Dim MarzoB As Double
        Dim AbrilB As Double
        Dim MayoB As Double
        Dim JunioB As Double
        Dim JulioB As Double
        Dim AgostoB As Double
        Dim SeptiembreB As Double
        Dim OctubreB As Double
        Dim NoviembreB As Double
        Dim DiciembreB As Double

        Dim EneroN As Double
        Dim FebreroN As Double
        Dim MarzoN As Double
        Dim AbrilN As Double
        Dim MayoN As Double
        Dim JunioN As Double
        Dim JulioN As Double
        Dim AgostoN As Double
        Dim SeptiembreN As Double
        Dim OctubreN As Double
        Dim NoviembreN As Double
        Dim DiciembreN As Double

        Dim EneroI As Double
        Dim FebreroI As Double
        Dim MarzoI As Double
        Dim AbrilI As Double
        Dim MayoI As Double
        Dim JunioI As Double
        Dim JulioI As Double
        Dim AgostoI As Double
        Dim SeptiembreI As Double
        Dim OctubreI As Double
        Dim NoviembreI As Double
        Dim DiciembreI As Double

    End Structure


    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' btnAceptar_Click tests PanelCliente.Visible rather than the checkbox, so this handler
    ''' decides whether the client filter is applied.
    ''' </summary>
    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        If ckCliente.Checked Then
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
    ''' Loads client names in alphabetical order. Only names are shown; the client code used for
    ''' filtering is looked up from the chosen name in cbcliente_SelectedIndexChanged.
    ''' </summary>
    Private Sub RellenaCliente()
        Dim Row As DataRow, Ds As DataSet, Where As String


        With cmbCliente
            .Items.Clear()

            Call ConsultaSQL("SELECT Nombre FROM Clientes Order BY Nombre", Ds)

            If Ds.Tables(0).Rows.Count > 0 Then
                For Each Row In Ds.Tables(0).Rows
                    .Items.Add(ExtraeCampo(Row.Item("Nombre"), "", "dd/MM/yy"))
                Next
            End If

        End With
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim Sql As String, SqlProvincias As String, newRow As DataRow, Dt As New DataSet, Inf As ListadoFactMes, sqlCliente As String, SqlCliente2 As String
        Dim CondCliente As String, CondCliente2 As String, CondSerie As String, CondSerie2 As String, CondTerm As String, CondTerm2 As String
        Dim Mes As Integer, An As Año, TotalB As Double, TotalN As Double, TotalI As Double, Ds As New Dataset1, Cp As String, Terminales As String, Filtro As String
        Dim n As String

        ' Filtro becomes the single Condiciones row passed to the report, which describes the
        ' chosen filters in text.
        Filtro = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & "Ejercicio: " & dpAño.Value.Year & vbCrLf
        Filtro = Filtro & "Cliente: " & IIf(ckCliente.Checked, cmbCliente.SelectedItem, "<Todos>") & vbCrLf
        Filtro = Filtro & "Serie: " & IIf(ckSerie.Checked, cmbSerie.SelectedItem, "<Todos>")

        ' Keeps only invoices with an empty or NULL FacRectificativa in the selected year. The
        ' series is the first character of Codigo. When SeriesOcultas is set, it admits series
        ' whose IsVis is 1, codes with no SeriesFacturacion row (ISNULL gives 1), and codes
        ' starting with 'R'.
        Sql = "SELECT SUM(BaseImponible),SUM(Total),(SUM(Total)-SUM(BaseImponible)) as IVA,MONTH(Fecha) FROM Facturas LEFT OUTER JOIN SeriesFacturacion ON LEFT(Facturas.Codigo, 1) = SeriesFacturacion.Serie WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Facturas.Codigo, 1)='R') AND ", "") & "ISNULL(FacRectificativa,'')='' AND YEAR(Facturas.Fecha)='" & dpAño.Value.Year & "'"

        ' Same query as Sql, but every Facturas reference carries the DataBaseTPV2 database
        ' prefix. SeriesFacturacion stays unqualified, so both halves check series visibility
        ' against the same table.
        SqlCliente = "SELECT SUM(" & DataBaseTPV2 & "..Facturas.BaseImponible)," & _
              "SUM(" & DataBaseTPV2 & "..Facturas.Total)," & _
              "(SUM(" & DataBaseTPV2 & "..Facturas.Total)-SUM(" & DataBaseTPV2 & "..Facturas.BaseImponible)) as IVA," & _
              "MONTH(" & DataBaseTPV2 & "..Facturas.Fecha) " & _
              "FROM " & DataBaseTPV2 & "..Facturas " & _
              "LEFT OUTER JOIN SeriesFacturacion ON LEFT(" & DataBaseTPV2 & "..Facturas.Codigo, 1) = SeriesFacturacion.Serie WHERE " & IIf(SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(" & DataBaseTPV2 & "..Facturas.Codigo, 1)='R') AND ", "") & "ISNULL(" & DataBaseTPV2 & "..Facturas.FacRectificativa,'')='' AND YEAR(" & DataBaseTPV2 & "..Facturas.Fecha)='" & dpAño.Value.Year & "'"

        ' The client filter is added only when the panel is visible, an item is selected and
        ' lblCliente holds exactly five characters. In every other case the report covers all
        ' clients.
        If PanelCliente.Visible = False Then
            CondCliente = ""
            CondCliente2 = ""
        ElseIf cmbCliente.SelectedIndex >= 0 And Len(lblCliente.Text) = 5 Then
            CondCliente = " AND Cliente='" & Replace(lblCliente.Text, "'", "''") & "'"
            CondCliente2 = " AND " & DataBaseTPV2 & "..Facturas.Cliente='" & Replace(lblCliente.Text, "'", "''") & "'"
        Else
            CondCliente = ""
            CondCliente2 = ""
        End If

        ' Matches either the invoice's own series letter or the first letter of FacRectificada.
        ' Invoices that refer to an invoice of the chosen series are therefore counted under it as
        ' well.
        If PanelSerie.Visible = False Then
            CondSerie = ""
            CondSerie2 = ""

        ElseIf cmbSerie.SelectedIndex >= 0 Then

            CondSerie = " AND (LEFT(Facturas.Codigo,1)='" & Replace(cmbSerie.Text, "'", "''") & "' OR LEFT(Facturas.FacRectificada,1)='" & Replace(cmbSerie.Text, "'", "''") & "')"
            CondSerie2 = " AND (LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,1)='" & Replace(cmbSerie.Text, "'", "''") & "' OR LEFT(" & DataBaseTPV2 & "..Facturas.FacRectificada,1)='" & Replace(cmbSerie.Text, "'", "''") & "')"

        Else
            CondSerie = ""
            CondSerie2 = ""
        End If

        If cmbTerminales.SelectedIndex > 0 Then

            Cp = Strings.Right(cmbTerminales.SelectedItem, 2)

            CondTerm = " AND LEFT(Facturas.Codigo,5) like '___" & Replace(Cp, "'", "''") & "'"
            CondTerm2 = " AND LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5) like '___" & Replace(Cp, "'", "''") & "'"
        Else
            CondTerm = ""
            CondTerm2 = ""
        End If


        ' UNION ALL keeps the two databases' results separate per month, so a month can appear twice,
        ' once per database; the loop below adds those rows together.
        Sql = Sql & CondCliente & CondSerie & CondTerm & " GROUP BY MONTH(Fecha) UNION ALL "
        Sql = Sql & SqlCliente & CondCliente2 & CondSerie2 & CondTerm2 & " GROUP BY MONTH(Fecha)"

        ' The loop reads columns by position: 0 base, 1 total, 2 tax, 3 month. Reordering the
        ' SELECT columns would put figures in the wrong fields. Because a month can arrive once
        ' per database, values are added rather than assigned; March with base 100 in one database
        ' and 50 in the other gives MarzoB = 150. Months with no rows stay 0.
        Call ConsultaSQL(Sql, Dt)
        For Each newRow In Dt.Tables(0).Rows
            Mes = ExtraeCampo(newRow.Item(3))
            Select Case Mes

                Case 1
                    An.EneroB = An.EneroB + ExtraeCampo(newRow.Item(0))
                    An.EneroN = An.EneroN + ExtraeCampo(newRow.Item(1))
                    An.EneroI = An.EneroI + ExtraeCampo(newRow.Item(2))

                Case 2
                    An.FebreroB = An.FebreroB + ExtraeCampo(newRow.Item(0))
                    An.FebreroN = An.FebreroN + ExtraeCampo(newRow.Item(1))
                    An.FebreroI = An.FebreroI + ExtraeCampo(newRow.Item(2))

                Case 3
                    An.MarzoB = An.MarzoB + ExtraeCampo(newRow.Item(0))
                    An.MarzoN = An.MarzoN + ExtraeCampo(newRow.Item(1))
                    An.MarzoI = An.MarzoI + ExtraeCampo(newRow.Item(2))

                Case 4
                    An.AbrilB = An.AbrilB + ExtraeCampo(newRow.Item(0))
                    An.AbrilN = An.AbrilN + ExtraeCampo(newRow.Item(1))
                    An.AbrilI = An.AbrilI + ExtraeCampo(newRow.Item(2))

                Case 5
                    An.MayoB = An.MayoB + ExtraeCampo(newRow.Item(0))
                    An.MayoN = An.MayoN + ExtraeCampo(newRow.Item(1))
                    An.MayoI = An.MayoI + ExtraeCampo(newRow.Item(2))

                Case 6
                    An.JunioB = An.JunioB + ExtraeCampo(newRow.Item(0))
                    An.JunioN = An.JunioN + ExtraeCampo(newRow.Item(1))
                    An.JunioI = An.JunioI + ExtraeCampo(newRow.Item(2))

                Case 7
                    An.JulioB = An.JulioB + ExtraeCampo(newRow.Item(0))
                    An.JulioN = An.JulioN + ExtraeCampo(newRow.Item(1))
                    An.JulioI = An.JulioI + ExtraeCampo(newRow.Item(2))

                Case 8
                    An.AgostoB = An.AgostoB + ExtraeCampo(newRow.Item(0))
                    An.AgostoN = An.AgostoN + ExtraeCampo(newRow.Item(1))
                    An.AgostoI = An.AgostoI + ExtraeCampo(newRow.Item(2))

                Case 9
                    An.SeptiembreB = An.SeptiembreB + ExtraeCampo(newRow.Item(0))
                    An.SeptiembreN = An.SeptiembreN + ExtraeCampo(newRow.Item(1))
                    An.SeptiembreI = An.SeptiembreI + ExtraeCampo(newRow.Item(2))

                Case 10
                    An.OctubreB = An.OctubreB + ExtraeCampo(newRow.Item(0))
                    An.OctubreN = An.OctubreN + ExtraeCampo(newRow.Item(1))
                    An.OctubreI = An.OctubreI + ExtraeCampo(newRow.Item(2))

                Case 11
                    An.NoviembreB = An.NoviembreB + ExtraeCampo(newRow.Item(0))
                    An.NoviembreN = An.NoviembreN + ExtraeCampo(newRow.Item(1))
                    An.NoviembreI = An.NoviembreI + ExtraeCampo(newRow.Item(2))

                Case 12
                    An.DiciembreB = An.DiciembreB + ExtraeCampo(newRow.Item(0))
                    An.DiciembreN = An.DiciembreN + ExtraeCampo(newRow.Item(1))
                    An.DiciembreI = An.DiciembreI + ExtraeCampo(newRow.Item(2))

            End Select
        Next

        TotalB = 0 : TotalI = 0 : TotalN = 0

        ' Each yearly total sums the twelve monthly fields of its kind, so it covers both
        ' databases.
        TotalB = An.EneroB + An.FebreroB + An.MarzoB + An.AbrilB + An.MayoB + An.JunioB + An.JulioB + An.AgostoB + An.SeptiembreB + An.OctubreB + An.NoviembreB + An.DiciembreB
        TotalI = An.EneroI + An.FebreroI + An.MarzoI + An.AbrilI + An.MayoI + An.JunioI + An.JulioI + An.AgostoI + An.SeptiembreI + An.OctubreI + An.NoviembreI + An.DiciembreI
        TotalN = An.EneroN + An.FebreroN + An.MarzoN + An.AbrilN + An.MayoN + An.JunioN + An.JulioN + An.AgostoN + An.SeptiembreN + An.OctubreN + An.NoviembreN + An.DiciembreN

        ' Arguments must follow the column order of the FacturacionMeses table: twelve bases,
        ' year, twelve totals, TotalB, TotalN, twelve tax values, then TotalI. The fields are all
        ' Double, so swapping two of them still compiles but mislabels the figures.
        Ds.FacturacionMeses.AddFacturacionMesesRow(An.EneroB, An.FebreroB, An.MarzoB, An.AbrilB, An.MayoB, An.JunioB, An.JulioB, An.AgostoB, An.SeptiembreB, An.OctubreB, An.NoviembreB, An.DiciembreB, _
               dpAño.Value.Year, An.EneroN, An.FebreroN, An.MarzoN, An.AbrilN, An.MayoN, An.JunioN, An.JulioN, An.AgostoN, An.SeptiembreN, An.OctubreN, An.NoviembreN, An.DiciembreN, _
               TotalB, TotalN, _
                An.EneroI, An.FebreroI, An.MarzoI, An.AbrilI, An.MayoI, An.JunioI, An.JulioI, An.AgostoI, An.SeptiembreI, An.OctubreI, An.NoviembreI, An.DiciembreI, TotalI)
        Ds.Condiciones.AddCondicionesRow(Filtro)

        ' Each click builds a new Dataset1 and report, so earlier results are replaced, not
        ' appended.
        Inf = New ListadoFactMes
        Inf.SetDataSource(Ds)
        Me.Informe1.ReportSource = Inf
        Me.Informe1.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the search dialog modally. An empty NCliente afterwards leaves the current client
    ''' selection untouched.
    ''' </summary>
    Private Sub btnBuscaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaCliente.Click
        Dim Dialogo As New dlgBuscarCliente

        Dialogo.Owner = Me
        Dialogo.ShowDialog()

        If Dialogo.NCliente = "" Then Exit Sub

        ' FindStringExact returns -1 when the name is not in the list, which clears the selection.
        ' Setting SelectedIndex also triggers cbcliente_SelectedIndexChanged, which reloads
        ' lblCliente by name, so the chosen code is set afterwards.
        cmbCliente.SelectedIndex = cmbCliente.FindStringExact(Dialogo.Nombre)
        lblCliente.Text = Dialogo.NCliente

        cmbCliente.Focus()
    End Sub

    ''' <summary>
    ''' Finds the client code by exact name. If several clients share a name, the first row's
    ''' NCliente wins. If no row matches, for example after SelectedIndex is set to -1, lblCliente
    ''' keeps its previous text.
    ''' </summary>
    Private Sub cbcliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCliente.SelectedIndexChanged
        Dim Ds As DataSet


        Call ConsultaSQL("Select * from Clientes where Nombre='" & Replace(cmbCliente.Text, "'", "''") & "'", Ds)

        If Ds.Tables(0).Rows.Count > 0 Then
            lblCliente.Text = Ds.Tables(0).Rows(0).Item("NCliente")
        End If

        Ds.Clear()

    End Sub

    ''' <summary>
    ''' With SeriesOcultas set, only series with IsVis 1 or NULL are listed, which mirrors the
    ''' visibility rule in the report query.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim Sql As String = ""

        If SeriesOcultas Then
            Sql = "SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            Sql = "SELECT Serie FROM SeriesFacturacion ORDER BY Serie"
        End If

        ComboSQL3(Sql, cmbSerie)
        ' "R" is appended after the listed series so it can be chosen as a filter. The report
        ' query always admits codes starting with 'R' when SeriesOcultas is set.
        cmbSerie.Items.Add("R")

    End Sub

    ''' <summary>
    ''' Each item reads "Descripcion - NTerminal", and the local terminal comes first.
    ''' btnAceptar_Click takes the last two characters of the item as the terminal code. The query
    ''' excludes CodigoTerminal so the local terminal is not listed twice.
    ''' </summary>
    Private Sub RellenaTerminales()
        Dim Row As DataRow, Ds As DataSet, Where As String


        With cmbTerminales
            .Items.Clear()
            .Items.Add("<Todos>")
            .Items.Add("Terminal Local - " & CodigoTerminal)

            Call ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & Replace(CodigoTerminal, "'", "''") & "' Order BY Descripcion", Ds)

            If Ds.Tables(0).Rows.Count > 0 Then
                For Each Row In Ds.Tables(0).Rows
                    .Items.Add(ExtraeCampo(Row.Item("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Row.Item("NTerminal"), "", "dd/MM/yy"))
                Next
            End If
            cmbTerminales.SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as ckCliente: btnAceptar_Click checks PanelSerie.Visible to decide whether the
    ''' series filter applies.
    ''' </summary>
    Private Sub ckSerie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSerie.CheckedChanged
        If ckSerie.Checked Then
            PanelSerie.Visible = True
        Else
            PanelSerie.Visible = False
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
