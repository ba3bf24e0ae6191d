Public Class dlgListadoCobros
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Both combos are filled here because btnAceptar_Click reads their SelectedIndex and
    ''' SelectedItem to build its filters.
    ''' </summary>
    Private Sub dlgListadoMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.RellenaTerminales()
        Me.RellenaVendedores()
    End Sub

    Private Sub RellenaTerminales()
        Dim DatasetTerminal As New DataSet
        Dim dr As DataRow

        cmbTerminales.Items.Clear()
        ' Index 0 means no terminal filter and index 1 is the local terminal, so the query below
        ' excludes the local code to avoid listing it twice.
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & Replace(CStr(CodigoTerminal), "'", "''") & "'" & " Order BY Descripcion", DatasetTerminal, 20)
        If DatasetTerminal.Tables(0).Rows.Count > 0 Then 'Hay registros
            For Each dr In DatasetTerminal.Tables(0).Rows
                ' The code goes last, after " - ", so btnAceptar_Click can recover it from the end
                ' of the item text.
                cmbTerminales.Items.Add(ExtraeCampo(dr("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(dr("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        cmbTerminales.SelectedIndex = 0
    End Sub

    Private Sub RellenaVendedores()
        Dim Dataset1 As New DataSet, dr As DataRow

        cmbVendedor.Items.Clear()
        Call ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", Dataset1, 20)
        ' If Usuarios has no rows the combo stays empty with SelectedIndex -1, which
        ' btnAceptar_Click treats as "all" because its test is <= 0.
        If Dataset1.Tables(0).Rows.Count > 0 Then 'Hay registros
            cmbVendedor.Items.Add("<Todos>")
            For Each dr In Dataset1.Tables(0).Rows
                cmbVendedor.Items.Add(ExtraeCampo(dr("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(dr("Codigo"), "", "dd/MM/yy"))
            Next
            cmbVendedor.SelectedIndex = 0
        End If
    End Sub

    Private Sub OptHoy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptHoy.CheckedChanged
        ' In today mode the date pickers are not read, so their panel is disabled.
        If OptHoy.Checked = True Then
            PanelFecha.Enabled = False
        Else
            PanelFecha.Enabled = True
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Informe As ListadoCobros, SQL As String, Terminal As String = "", Vendedor As String = "", Condiciones As String
        Dim Dataset1 As New Dataset1, Dataset2 As New DataSet

        ' This text is printed on the report, one condition per line, with lines separated by CR
        ' LF.
        If Me.OptHoy.Checked = True Then
            Condiciones = "Terminal: " & cmbTerminales.SelectedItem & Chr(13) & Chr(10) & _
                            "Vendedor: " & cmbVendedor.SelectedItem & Chr(13) & Chr(10) & _
                            "A fecha: " & Format(Now, "dd/MM/yy")
        Else
            Condiciones = "Terminal: " & cmbTerminales.SelectedItem & Chr(13) & Chr(10) & _
                            "Vendedor: " & cmbVendedor.SelectedItem & Chr(13) & Chr(10) & _
                            "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & Chr(13) & Chr(10) & _
                            "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")
        End If

        If Me.cmbTerminales.SelectedIndex <= 0 Then
            Terminal = ""
        Else
            ' Keeps only the last two characters of the item text, so "Caja norte - 03" gives
            ' "03".
            Terminal = Microsoft.VisualBasic.Right(CStr(cmbTerminales.SelectedItem), 2)
            ' The fragment starts with AND so it can be appended straight after the WHERE
            ' conditions of both the listing and the total queries.
            Terminal = " AND CodTerminal= '" & Replace(Terminal, "'", "''") & "'"
        End If

        If cmbVendedor.SelectedIndex <= 0 Then
            Vendedor = ""
        Else
            Vendedor = Microsoft.VisualBasic.Right(CStr(cmbVendedor.SelectedItem), 2)
            Vendedor = " AND CodVendedor= '" & Replace(Vendedor, "'", "''") & "'"
        End If

        ' T is the total of all payments, e1 the cash total (Pago=1) and c the card total
        ' (Pago=2).
        Dim T As Double, e1 As Double, c As Double

        If Me.OptHoy.Checked = True Then
            ' Returns (Operacion 5) are negated so that they subtract: a sale of 10 and a return
            ' of 4 show as 10 and -4 and add up to 6. The upper bound is tomorrow, so movements at
            ' any time today fall inside BETWEEN.
            SQL = "SELECT Fila,CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Venta' WHEN '5' THEN 'Devolución' ELSE '' END as Operacion,Ticket,Concepto,Fecha,CodVendedor,CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo,CodTerminal, CASE Pago WHEN '1' THEN 'Efectivo' ELSE 'Tarjeta' END AS Pago FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND (Fecha BETWEEN '" & Format(Now, "dd/MM/yy") & "' AND '" & Format(Now.AddDays(+1), "dd/MM/yy") & "' AND Saldo<>0 ) "
            ' Calculos Totales
            ' Calcula Total días
            ConsultaSQL("SELECT SUM(SALDO) FROM (SELECT CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND (Fecha BETWEEN '" & Format(Now, "dd/MM/yy") & "' AND '" & Format(Now.AddDays(+1), "dd/MM/yy") & "'" & Terminal & Vendedor & "  )) Tabla ", Dataset2, 20)
            ' Only the first cell of the single-row SUM result is read.
            T = ExtraeCampo(Dataset2.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
            ' Calcula Efectivo
            ConsultaSQL("SELECT SUM(SALDO) FROM (SELECT CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND Pago=1 AND (Fecha BETWEEN '" & Format(Now, "dd/MM/yy") & "' AND '" & Format(Now.AddDays(+1), "dd/MM/yy") & "'" & Terminal & Vendedor & " )) Tabla ", Dataset2, 20)
            e1 = ExtraeCampo(Dataset2.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
            ' Calcula Tarjetas
            ConsultaSQL("SELECT SUM(SALDO) FROM (SELECT CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND Pago=2 AND (Fecha BETWEEN '" & Format(Now, "dd/MM/yy") & "' AND '" & Format(Now.AddDays(+1), "dd/MM/yy") & "'" & Terminal & Vendedor & " )) Tabla ", Dataset2, 20)
            c = ExtraeCampo(Dataset2.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
        Else
            ' Same listing as in today mode, but the bounds come from the pickers, and the upper
            ' bound is the day after dtFinal so movements on the final day are included.
            SQL = "SELECT Fila,CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Venta' WHEN '5' THEN 'Devolución' ELSE '' END as Operacion,Ticket,Concepto,Fecha,CodVendedor,CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo ,CodTerminal,CASE Pago WHEN '1' THEN 'Efectivo' ELSE 'Tarjeta' END AS Pago FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND (Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yy") & "' AND Saldo<>0) "
            ' Calculos Totales
            ' Calcula Total días
            Call ConsultaSQL("SELECT SUM(SALDO) FROM (SELECT CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND (Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yy") & "'" & Terminal & Vendedor & " )) Tabla ", Dataset2, 20)
            T = ExtraeCampo(Dataset2.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
            ' Calcula Efectivo
            Call ConsultaSQL("SELECT SUM(SALDO) FROM (SELECT CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND Pago=1 AND (Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yy") & "'" & Terminal & Vendedor & " )) Tabla ", Dataset2, 20)
            e1 = ExtraeCampo(Dataset2.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
            ' Calcula Tarjetas
            Call ConsultaSQL("SELECT SUM(SALDO) FROM (SELECT CASE Operacion WHEN '5' THEN -Saldo ELSE Saldo END as Saldo FROM Movimientos WHERE (Operacion='4' OR Operacion='5') AND Pago=2 AND (Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yy") & "'" & Terminal & Vendedor & " )) Tabla ", Dataset2, 20)
            c = ExtraeCampo(Dataset2.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
        End If

        ' The terminal and seller filters must come before ORDER BY. They join the WHERE clause
        ' after the closing parenthesis of the date condition.
        SQL = SQL & Terminal & Vendedor & " ORDER BY Fecha"

        ' The listing rows go into the Movimientos table of the typed dataset, which the report
        ' reads along with Condiciones and TotalCobros.
        ConsultaSQL2(SQL, Dataset1, "Movimientos")
        Dataset1.Condiciones.AddCondicionesRow(Condiciones)
        ' A single row carries the three totals computed above.
        Dataset1.TotalCobros.AddTotalCobrosRow(T, e1, c)

        Informe = New ListadoCobros
        Informe.SetDataSource(Dataset1)

        ' The viewer gets a new report object on each click, so pressing accept again replaces the
        ' previous listing.
        Informe1.ReportSource = Informe
        Informe1.Refresh()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
