''' <summary>
''' Shows the cash position of a point-of-sale terminal since its last closing, reading the
''' Movimientos table through ConsultaSQL. On load the terminal combo is filled and its first entry
''' selected, which fires the selection handler; that handler stores the chosen code in the shared
''' Terminal field and rebuilds every figure. RellenaDatos first finds the newest closing row, then
''' lists later movements and sums tickets, returns, withdrawals and deposits into labels. It then
''' derives the current balance from those labels.
''' </summary>
Public Class dlgControlCaja2
    Inherits System.Windows.Forms.Form

    Private Terminal As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub dlgControlCaja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaTerminales()
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Buttons are matched by their position in the toolbar, so reordering them changes what
        ' each click does; other positions do nothing.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1 'SALIR
                Me.Close()
            Case 3 'Imprimir
                Imprimir()
        End Select
    End Sub

    Private Sub RellenaDatos()

        Dim Ds As New DataSet
        Dim fila As Long = 0
        Dim TicketsTotales As Long
        Dim DevolTotales As Long
        Dim Tickets As DataRow
        Dim Dev As DataRow
        Dim Salidas As DataRow
        Dim Entradas As DataRow
        Dim SumEntradas As Double
        Dim SumSalidas As Double
        Dim SumTickets As Double
        Dim SumDev As Double

        'OBTENEMOS DATOS DEL ULTIMO CIERRE
        ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo FROM Movimientos WHERE Operacion='3' and CodTerminal='" & Terminal & "' ORDER BY Fila DESC", Ds, 20)
        ' These defaults stand when the terminal has no closing yet: fila stays 0, so every
        ' movement of the terminal counts, and the sentinel date is blanked at the end.
        lbUltimo.Text = "01/01/2000"
        lbSalUltimo.Text = "0"
        ' TOP 1 with ORDER BY Fila DESC means this loop runs at most once, for the newest closing.
        For Each Registro As DataRow In Ds.Tables(0).Rows
            ' Every later query takes only rows with Fila greater than this value, which marks the
            ' start of the current period.
            fila = Registro("Fila")
            lbUltimo.Text = Registro("Fecha")
            lbSalUltimo.Text = Registro("Saldo")
        Next
        ' Clearing the rows lets the same DataSet take the next query's results.
        Ds.Clear()

        'RELLENAMOS EL LISTVIEW
        ConsultaSQL("SELECT CASE Operacion WHEN '1' THEN 'Salida' WHEN '2' THEN 'Entrada' WHEN '3' THEN 'Cierre' WHEN '4' THEN 'Ticket' WHEN '5' THEN 'Devolucion' END as [Operación], Ticket,Concepto,Fecha,CodVendedor,Saldo FROM Movimientos WHERE Fila>'" & fila & "' AND CodTerminal='" & Terminal & "' ORDER BY Fecha DESC", Ds, 20)
        ListaData2(Ds, Tabla, 0, False)

        'HACEMOS LOS CALCULOS DEL NUMERO DE TICKETS HECHOS DESDE EL ULTIMO CIERRE
        ConsultaSQL("SELECT SUM(abs(Saldo)),count(Ticket) FROM movimientos WHERE Fila>'" & fila & "' AND operacion='4' AND CodTerminal='" & Terminal & "'", Ds, 20)

        ' An aggregate over no matching rows still returns one row, with a NULL sum, which is why
        ' each value is checked with IsDBNull and 0 is used instead. Sums use abs(Saldo), so
        ' stored signs are ignored and each kind is added or taken away only in the final formula.
        lbSumTickets.Text = "0"
        lbCountTickets.Text = "0"
        For Each Tickets In Ds.Tables(0).Rows
            SumTickets = Math.Round(IIf(IsDBNull(Tickets(0)), 0, Tickets(0)), 2)
            TicketsTotales = IIf(IsDBNull(Tickets(1)), 0, Tickets(1))
            lbSumTickets.Text = Math.Round(IIf(IsDBNull(Tickets(0)), 0, Tickets(0)), 2)
            lbCountTickets.Text = IIf(IsDBNull(Tickets(1)), 0, Tickets(1))
        Next
        Ds.Clear()

        'HACEMOS LOS CALCULOS DEL NUMERO DE DEVOLUCIONES HECHOS DESDE EL ULTIMO CIERRE
        ConsultaSQL("SELECT SUM(abs(Saldo)),count(Ticket) FROM movimientos WHERE Fila>'" & fila & "' AND operacion='5' AND CodTerminal='" & Terminal & "'", Ds, 20)
        lbSumDevoluciones.Text = "0"
        lbCountDevoluciones.Text = "0"
        For Each Dev In Ds.Tables(0).Rows
            SumDev = Math.Round(IIf(IsDBNull(Dev(0)), 0, Dev(0)), 2)
            DevolTotales = IIf(IsDBNull(Dev(1)), 0, Dev(1))
            lbSumDevoluciones.Text = Math.Round(IIf(IsDBNull(Dev(0)), 0, Dev(0)), 2)
            lbCountDevoluciones.Text = IIf(IsDBNull(Dev(1)), 0, Dev(1))
        Next
        Ds.Clear()

        'HACEMOS LOS CALCULOS DEL TOTAL DE SALIDAS DESDE EL ULTIMO CIERRE
        ConsultaSQL("SELECT SUM(abs(Saldo)) FROM Movimientos WHERE Fila>'" & fila & "' AND Operacion='1' AND CodTerminal='" & Terminal & "'", Ds, 20)
        lbSalidas.Text = "0"
        For Each Salidas In Ds.Tables(0).Rows
            SumSalidas = Math.Round(IIf(IsDBNull(Salidas(0)), 0, Salidas(0)), 2)
            lbSalidas.Text = Math.Round(IIf(IsDBNull(Salidas(0)), 0, Salidas(0)), 2)
        Next
        Ds.Clear()

        'HACEMOS LOS CALCULOS DEL TOTAL DE ENTRADAS DESDE EL ULTIMO CIERRE
        ConsultaSQL("SELECT SUM(abs(Saldo)) FROM Movimientos WHERE Fila>'" & fila & "' AND Operacion='2' AND CodTerminal='" & Terminal & "'", Ds, 20)
        lbEntradas.Text = "0"
        For Each Entradas In Ds.Tables(0).Rows
            SumEntradas = Math.Round(IIf(IsDBNull(Entradas(0)), 0, Entradas(0)), 2)
            lbEntradas.Text = Math.Round(IIf(IsDBNull(Entradas(0)), 0, Entradas(0)), 2)
        Next
        Ds.Clear()

        'REALIZAMOS LA GRAN SUMA
        lbSalActual.Text = CStr(Math.Round(CDbl(lbSalUltimo.Text) + CDbl(lbSumTickets.Text) + CDbl(lbEntradas.Text) - CDbl(lbSalidas.Text), 2)) - lbSumDevoluciones.Text

        If lbUltimo.Text = "01/01/2000" Then
            lbUltimo.Text = ""
        End If

    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
        ' Index 0 is the "(Local)" entry and -1 means nothing is selected; both use
        ' CodigoTerminal.
        If cmbTerminales.SelectedIndex <= 0 Then
            Terminal = CodigoTerminal
        Else
            ' Items are built as "Descripcion - NTerminal", so this takes the last two characters
            ' as the terminal code, which assumes codes two characters long.
            Terminal = Microsoft.VisualBasic.Right(cmbTerminales.SelectedItem, 2)
        End If
        RellenaDatos()
    End Sub

    Private Sub RellenaTerminales()
        Dim Ds As New DataSet
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("(Local)")
        ConsultaSQL("SELECT * FROM lstTerminales Order BY Descripcion", Ds, 20)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Fila As DataRow In Ds.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(Fila("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        ' Selecting index 0 after the list was cleared fires SelectedIndexChanged, which loads the
        ' local terminal's data.
        cmbTerminales.SelectedIndex = 0
    End Sub

    Private Sub Imprimir()

    End Sub
End Class
