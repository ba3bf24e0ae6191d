''' <summary>
''' Builds a yearly VAT summary for the year picked in dpAño, split into four quarters. Clicking
''' Aceptar sums output tax per month from customer invoices in the current database and in the one
''' named by Comun.DataBaseTPV2, then input tax per month from supplier invoices, folding each month
''' into its quarter in one Año value. The totals, their differences and the year go into one IVA
''' row of a Dataset1 that feeds a new ListadoIVA report shown in Informe1.
''' </summary>
Public Class dlgListadoIVASopRep
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Suffix 1 covers months 1 to 3, 2 covers 4 to 6, 3 covers 7 to 9 and 4 covers 10 to 12. Being
    ''' a structure, setting it to Nothing zeroes every field, so the += sums start from zero.
    ''' </summary>
    Public Structure Año
        Dim Soportado1 As Double
        Dim Repercutido1 As Double
        Dim Diferencia1 As Double
        Dim Soportado2 As Double
        Dim Repercutido2 As Double
        Dim Diferencia2 As Double
        Dim Soportado3 As Double
        Dim Repercutido3 As Double
        Dim Diferencia3 As Double
        Dim Soportado4 As Double
        Dim Repercutido4 As Double
        Dim Diferencia4 As Double
    End Structure

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters: both queries must be summed before the differences are taken, and the report
    ''' is bound only after the row is added.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim rpt As ListadoIVA
        Dim strSQL As String
        Dim strSQL2 As String


        Dim dataSet As New DataSet()
        Dim Cursor As New Dataset1

        Dim Periodo As Año
        Dim Fila As DataRow


        'Incialización del record
        Periodo = Nothing

        'Calculamos el IVA repercutido
        strSQL = "SELECT (SUM(Total) - SUM(BaseImponible)) as IVA,MONTH(Fecha) FROM Facturas " &
            "LEFT OUTER JOIN SeriesFacturacion ON LEFT(Facturas.Codigo, 1) = SeriesFacturacion.Serie " &
            "WHERE " & IIf(Comun.SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Facturas.Codigo, 1)='R') AND ", "") &
            "ISNULL(FacRectificativa,'')='' AND YEAR(Facturas.Fecha)='" & CStr(dpAño.Value.Year) & "'"

        ' Same output-tax query against the second database; only the Facturas columns carry the
        ' database prefix, so series visibility is still read from the current database's
        ' SeriesFacturacion. With Comun.SeriesOcultas set, series missing from that table count as
        ' visible through ISNULL(...,1), and codes starting with R are always kept. Invoices with
        ' a FacRectificativa value are left out.
        strSQL2 = "SELECT (SUM(" & Comun.DataBaseTPV2 & "..Facturas.Total) - SUM(" & Comun.DataBaseTPV2 & "..Facturas.BaseImponible)) as IVA,MONTH(" & Comun.DataBaseTPV2 & "..Facturas.Fecha) FROM " &
            Comun.DataBaseTPV2 & "..Facturas " &
            "LEFT OUTER JOIN SeriesFacturacion ON LEFT(" & Comun.DataBaseTPV2 & "..Facturas.Codigo, 1) = SeriesFacturacion.Serie " &
            "WHERE " & IIf(Comun.SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(" & Comun.DataBaseTPV2 & "..Facturas.Codigo, 1)='R') AND ", "") &
            "ISNULL(" & Comun.DataBaseTPV2 & "..Facturas.FacRectificativa,'')='' AND YEAR(" & Comun.DataBaseTPV2 & "..Facturas.Fecha)='" & CStr(dpAño.Value.Year) & "'"

        ' UNION ALL keeps rows from both databases, so a month can come back twice; that is why
        ' the loop below adds rather than assigns.
        strSQL = strSQL & " GROUP BY MONTH(Fecha) UNION ALL " & strSQL2 & " GROUP BY MONTH(Fecha)"

        ConsultaSQL(strSQL, dataSet)

        For Each Fila In dataSet.Tables(0).Rows()
            ' Column 1 holds the month; a value outside 1 to 12 matches no case and its row is
            ' skipped. For example, a row for month 5 with IVA 210 adds 210 to Repercutido2.
            Select Case CInt(ExtraeCampo(Fila.Item(1), 0, "dd/MM/yy"))
                Case 1
                    Periodo.Repercutido1 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 2
                    Periodo.Repercutido1 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 3
                    Periodo.Repercutido1 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 4
                    Periodo.Repercutido2 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 5
                    Periodo.Repercutido2 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 6
                    Periodo.Repercutido2 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 7
                    Periodo.Repercutido3 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 8
                    Periodo.Repercutido3 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 9
                    Periodo.Repercutido3 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 10
                    Periodo.Repercutido4 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 11
                    Periodo.Repercutido4 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 12
                    Periodo.Repercutido4 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
            End Select
        Next

        'Calculamos el Iva soportado
        strSQL = "SELECT SUM(CuotaIVA) as IVA,MONTH(Fecha) FROM FacturasPro " &
            "LEFT OUTER JOIN SeriesFacProveedor ON FacturasPro.Serie = SeriesFacProveedor.Serie " &
            "WHERE " & IIf(Comun.SeriesOcultas, "ISNULL(SeriesFacProveedor.IsVis, 1) = '1' AND ", "") &
            " YEAR(Fecha)='" & CStr(dpAño.Value.Year) & "' GROUP BY MONTH(Fecha)"

        ' Input tax is the summed CuotaIVA of supplier invoices of the same year, with the same
        ' hidden-series rule but no rectification filter and only the current database.
        ConsultaSQL(strSQL, dataSet)

        ' Same month-to-quarter folding, into the Soportado fields.
        For Each Fila In dataSet.Tables(0).Rows()
            Select Case CInt(ExtraeCampo(Fila.Item(1), 0, "dd/MM/yy"))
                Case 1
                    Periodo.Soportado1 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 2
                    Periodo.Soportado1 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 3
                    Periodo.Soportado1 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 4
                    Periodo.Soportado2 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 5
                    Periodo.Soportado2 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 6
                    Periodo.Soportado2 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 7
                    Periodo.Soportado3 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 8
                    Periodo.Soportado3 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 9
                    Periodo.Soportado3 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 10
                    Periodo.Soportado4 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 11
                    Periodo.Soportado4 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Case 12
                    Periodo.Soportado4 += ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
            End Select
        Next

        'Calculamos la diferencia
        Periodo.Diferencia1 = Periodo.Repercutido1 - Periodo.Soportado1
        ' Output minus input tax per quarter; e.g. Repercutido2 900 and Soportado2 1100 give
        ' Diferencia2 -200, more tax paid than charged.
        Periodo.Diferencia2 = Periodo.Repercutido2 - Periodo.Soportado2
        Periodo.Diferencia3 = Periodo.Repercutido3 - Periodo.Soportado3
        Periodo.Diferencia4 = Periodo.Repercutido4 - Periodo.Soportado4

        'Insertamos los datos obtenidos
        Cursor.IVA.AddIVARow(Periodo.Repercutido1, Periodo.Repercutido2,
                             Periodo.Repercutido3, Periodo.Repercutido4,
                             Periodo.Soportado1, Periodo.Soportado2,
                             Periodo.Soportado3, Periodo.Soportado4,
                             Periodo.Diferencia1, Periodo.Diferencia2,
                             Periodo.Diferencia3, Periodo.Diferencia4,
                             CStr(Me.dpAño.Value.Year))

        ' The previous report is fetched first and disposed only after Informe1 points to the new
        ' one, so the viewer never holds a disposed source.
        Dim rptAnterior As ListadoIVA = TryCast(Informe1.ReportSource, ListadoIVA)
        rpt = New ListadoIVA
        rpt.SetDataSource(Cursor)
        Informe1.ReportSource = rpt
        If rptAnterior IsNot Nothing Then rptAnterior.Dispose()

        'Actualizamos la vista con el report
        Informe1.Refresh()
    End Sub

    ''' <summary>
    ''' Closes without running any query.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
