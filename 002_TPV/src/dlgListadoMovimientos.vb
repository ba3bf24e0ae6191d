Imports System.Windows.Forms

Public Class dlgListadoMovimientos

    Private Sub dlgListadoMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)
        RellenaTerminales()
        RellenaVendedores()

    End Sub
    Private Sub RellenaTerminales()
        Dim dsTabla As DataSet
        Dim drTabla As DataRow

        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local" & " - " & CodigoTerminal)
        ' The local terminal is left out here because it was already added at index 1.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & Replace(CodigoTerminal, "'", "''") & "' Order BY Descripcion", dsTabla)
        If dsTabla.Tables(0).Rows.Count > 0 Then
            For Each drTabla In dsTabla.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(drTabla("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(drTabla("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTerminales.SelectedIndex = 0
    End Sub
    Private Sub RellenaVendedores()
        Dim dsTabla As DataSet
        Dim drTabla As DataRow

        cmbVendedor.Items.Clear()
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", dsTabla)
        If dsTabla.Tables(0).Rows.Count > 0 Then
            cmbVendedor.Items.Add("<Todos>")
            For Each drTabla In dsTabla.Tables(0).Rows
                ' The code comes last so that btnAceptar can take it from the right-hand end of
                ' the item text.
                cmbVendedor.Items.Add(ExtraeCampo(drTabla("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(drTabla("Codigo"), "", "dd/MM/yy"))
            Next
            cmbVendedor.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Choosing "today" ignores dtInicio and dtFinal, so their panel is disabled to match.
    ''' </summary>
    Private Sub OptHoy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptHoy.CheckedChanged

        If OptHoy.Checked = True Then
            PanelFecha.Enabled = False
        Else
            PanelFecha.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds the caption text and the query from the current choices, loads the rows into a fresh
    ''' Dataset1, and rebinds a new report to the viewer.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim cSentencia As String
        Dim cLocal As String
        Dim cVendedor As String
        Dim Codigo As String
        Dim CodigoVendedor As String
        Dim Condiciones As String
        Dim Rpt As ListadoMovimientos
        Dim Ds1 As New Dataset1

        If OptHoy.Checked = True Then
            Condiciones = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & _
            "Vendedor: " & cmbVendedor.SelectedItem & vbCrLf & _
            "A fecha: " & Format(Now(), "dd/MM/yy")
        Else
            Condiciones = "Terminal: " & cmbTerminales.SelectedItem & vbCrLf & _
            "Vendedor: " & cmbVendedor.SelectedItem & vbCrLf & _
            "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbCrLf & _
            "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")
        End If

        If OptHoy.Checked = True Then
            ' The upper bound is the day after, so movements at any time on the last day fall
            ' inside BETWEEN.
            cSentencia = "SELECT Fila,CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Venta' WHEN '5' THEN 'Devolución' ELSE '' END as Operacion,Ticket,Concepto,Fecha,CodVendedor,Saldo,CodTerminal FROM Movimientos WHERE (Fecha BETWEEN '" & Format(Now(), "dd/MM/yy") & "' AND '" & Format(Now().AddDays(1), "dd/MM/yy") & "') "
        Else
            ' Example: a range from 01/03/24 to 15/03/24 gives BETWEEN '01/03/24' AND '16/03/24'.
            ' The query compares dates as text in dd/MM/yy form.
            cSentencia = "SELECT Fila,CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Venta' WHEN '5' THEN 'Devolución' ELSE '' END as Operacion,Ticket,Concepto,Fecha,CodVendedor,Saldo,CodTerminal FROM Movimientos WHERE (Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') "
        End If
        If cmbTerminales.SelectedIndex <= 0 Then
            cLocal = ""
        Else
            ' The code is read as the last two characters of "Descripcion - NTerminal", so this
            ' only works while terminal codes are two characters long.
            Codigo = Strings.Right(cmbTerminales.SelectedItem, 2)
            cLocal = " AND CodTerminal= '" & Replace(Codigo, "'", "''") & "'"
        End If
        If cmbVendedor.SelectedIndex <= 0 Then
            cVendedor = ""
        Else
            ' The seller code is likewise taken as the last two characters of "Nombre - Codigo".
            CodigoVendedor = Strings.Right(cmbVendedor.SelectedItem, 2)
            cVendedor = " AND CodVendedor= '" & Replace(CodigoVendedor, "'", "''") & "'"
        End If

        ' The optional filters are appended after the date clause, and ORDER BY must come last.
        cSentencia = cSentencia & cLocal & cVendedor & " ORDER BY Fecha"
        ' The table name "Movimientos" is passed along with the typed dataset.
        ConsultaSQL2(cSentencia, Ds1, "Movimientos")

        ' This single row carries the filter text that the report shows with the results.
        Ds1.Condiciones.AddCondicionesRow(Condiciones)
        ' The previous report is detached from the viewer before it is closed and disposed, so the
        ' viewer never points at a disposed report. Each click then holds only one report
        ' instance.
        If TypeOf Informe1.ReportSource Is ListadoMovimientos Then
            Rpt = CType(Informe1.ReportSource, ListadoMovimientos)
            Informe1.ReportSource = Nothing
            Rpt.Close()
            Rpt.Dispose()
        End If
        Rpt = New ListadoMovimientos
        ' The new report gets both the movement rows and the single Condiciones row from Ds1.
        Rpt.SetDataSource(Ds1)
        Informe1.ReportSource = Rpt
        Informe1.Refresh()
    End Sub

    ''' <summary>
    ''' Closes the dialog without producing a report.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
