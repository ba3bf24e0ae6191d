''' <summary>
''' Operations dialog of the point-of-sale terminal. Its buttons and the F2–F5 and Escape keys open
''' the client, supplier and list dialogs, or open the cash drawer, which needs an operator. Two
''' routines print a closing report from the `Cierre1` totals. `ImprimirCierre` builds a fixed-width
''' text ticket, saves it to a file and sends it raw to the ticket printer. `ImprimirCierre2` shows
''' a report form in a print dialog. When the list dialog returns lines, they are kept in
''' `lineasTicket` and the form closes, so the opener can read them after it returns.
''' </summary>
Public Class dlgOperTPV
    Public Camarero As String
    Public Operario As String
    Private Cierre1 As Cierre
    ''' <summary>
    ''' Filled only by `btnListas_Click`, which takes the list dialog's own ArrayList in place of
    ''' this one when that list has at least one line.
    ''' </summary>
    Public lineasTicket As New ArrayList

    ''' <summary>
    ''' Every total is kept as a String. The printing code checks each value with IsNumeric and uses
    ''' zero when the check fails, so empty or non-numeric fields still print.
    ''' </summary>
    Structure Cierre
        Dim Ultimo As String
        Dim SalUltimo As String
        Dim CountTickets As String
        Dim SumTickets As String
        Dim CountDevoluciones As String
        Dim SumDevoluciones As String
        Dim Entradas As String
        Dim Salidas As String
        Dim SalActual As String
    End Structure

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub btnCierre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientes.Click
        Dim dlg As New frmClientes
        dlg.Owner = Me
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each value line is a 20-character label followed by a value right-aligned to 15 characters,
    ''' giving 35-character rows. For example, a `SalUltimo` of "123.4" becomes "123.40" and gets 9
    ''' leading spaces.
    ''' </summary>
    Private Sub ImprimirCierre()
        Dim aux, CountT, CountD, SalUlt, SalAct, sumT, sumD, Sal, Ent As String

        Dim ReportString As String

        ReportString = " " & Chr(13) & Chr(10) _
                    & " " & Chr(13) & Chr(10) _
                    & Ticket.CabLin1 & Chr(13) & Chr(10) _
                    & Ticket.CabLin2 & Chr(13) & Chr(10) _
                    & Ticket.CabLin3 & Chr(13) & Chr(10) _
                    & Ticket.CabLin4 & Chr(13) & Chr(10) _
                    & Ticket.CabLin5 & Chr(13) & Chr(10) _
                    & Ticket.CabLin6 & Chr(13) & Chr(10) _
                    & Ticket.CabLin7 & Chr(13) & Chr(10) _
                    & " " & Chr(13) & Chr(10) _
                    & "TICKET DE CIERRE:" & Chr(13) & Chr(10) _
                    & " " & Chr(13) & Chr(10) _
                    & "----------------------------------------" & Chr(13) & Chr(10) _
                    & " " & Chr(13) & Chr(10) _
                    & "ULTIMO CIERRE:      "
        aux = Cierre1.Ultimo
        ' `Ultimo` is printed as stored, with no number formatting. A value already 15 characters
        ' or longer is left as is.
        Do While Len(aux) < 15
            aux = " " & aux
        Loop

        ReportString = ReportString & aux & Chr(13) & Chr(10)
        ReportString = ReportString & "SALDO ULTIMO:       "
        If IsNumeric(Cierre1.SalUltimo) Then
            SalUlt = Format(CDbl(Cierre1.SalUltimo), "0.00")
        Else : SalUlt = "0.00"
        End If
        Do While Len(SalUlt) < 15
            SalUlt = " " & SalUlt
        Loop
        ReportString = ReportString & SalUlt & Chr(13) & Chr(10)

        ReportString = ReportString & "Nº TICKETS:         "
        ' Non-numeric counts fall back to "0". The "0" format drops decimals, so "12.0" prints as
        ' "12".
        CountT = Format(CDbl(IIf(IsNumeric(Cierre1.CountTickets), Cierre1.CountTickets, "0")), "0")
        Do While Len(CountT) < 15
            CountT = " " & CountT
        Loop
        ReportString = ReportString & CountT & Chr(13) & Chr(10)

        ReportString = ReportString & "TOTAL TICKETS:      "
        ' Sums use the "0.00" format, so "5" prints as "5.00" and a non-numeric value prints as
        ' "0.00".
        sumT = Format(CDbl(IIf(IsNumeric(Cierre1.SumTickets), Cierre1.SumTickets, "0")), "0.00")
        Do While Len(sumT) < 15
            sumT = " " & sumT
        Loop
        ReportString = ReportString & sumT & Chr(13) & Chr(10)

        ReportString = ReportString & "Nº DEVOLUCIONES:    "
        CountD = Format(CDbl(IIf(IsNumeric(Cierre1.CountDevoluciones), Cierre1.CountDevoluciones, "0")), "0")
        Do While Len(CountD) < 15
            CountD = " " & CountD
        Loop
        ReportString = ReportString & CountD & Chr(13) & Chr(10)

        ReportString = ReportString & "TOTAL DEVOLUCIONES: "
        sumD = Format(CDbl(IIf(IsNumeric(Cierre1.SumDevoluciones), Cierre1.SumDevoluciones, "0")), "0.00")
        Do While Len(sumD) < 15
            sumD = " " & sumD
        Loop
        ReportString = ReportString & sumD & Chr(13) & Chr(10)

        ReportString = ReportString & "SALIDAS:            "
        Sal = Format(CDbl(IIf(IsNumeric(Cierre1.Salidas), Cierre1.Salidas, "0")), "0.00")
        Do While Len(Sal) < 15
            Sal = " " & Sal
        Loop
        ReportString = ReportString & Sal & Chr(13) & Chr(10)

        ReportString = ReportString & "ENTRADAS:           "
        Ent = Format(CDbl(IIf(IsNumeric(Cierre1.Entradas), Cierre1.Entradas, "0")), "0.00")
        Do While Len(Ent) < 15
            Ent = " " & Ent
        Loop
        ReportString = ReportString & Ent & Chr(13) & Chr(10)


        ReportString = ReportString & "SALDO ACTUAL:       "
        If IsNumeric(Cierre1.SalActual) Then
            SalAct = Format(CDbl(IIf(IsNumeric(Cierre1.SalActual), Cierre1.SalActual, "0")), "0.00")
        Else : SalAct = "0.00"
        End If
        Do While Len(SalAct) < 15
            SalAct = " " & SalAct
        Loop
        ReportString = ReportString & SalAct & Chr(13) & Chr(10)

        ReportString = ReportString & " " & Chr(13) & Chr(10)
        ReportString = ReportString & "----------------------------------------" & Chr(13) & Chr(10)
        ReportString = ReportString & " " & Chr(13) & Chr(10)
        ReportString = ReportString & "Cierre realizado por: " & Camarero & Chr(13) & Chr(10)
        ' The date uses the dd/MM/yy HH:mm pattern. The blank lines that follow add paper after
        ' the text.
        ReportString = ReportString & "Fecha / Hora: " & Format(Now, "dd/MM/yy HH:mm") & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & _
                Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & _
                Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & _
                Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)

        ' `QuitarAcentos` runs before the cutter characters are added, so they do not pass through
        ' it.
        ReportString = QuitarAcentos(ReportString)

        If Ticket.Cortador Then
            ' Each of the four `Corta` settings is trimmed, parsed as an integer and appended as
            ' one character. A setting that is not an integer raises an error here, before the
            ' error trap further down is set.
            ReportString = ReportString & _
                Chr(CInt(Trim(Ticket.Corta1))) & _
               Chr(CInt(Trim(Ticket.Corta2))) & _
               Chr(CInt(Trim(Ticket.Corta3))) & _
               Chr(CInt(Trim(Ticket.Corta4)))
        End If


        ' OpenMode.Output replaces the file each time, so Imp.txt holds only the latest ticket. It
        ' is written even when nothing reaches a printer.
        FileOpen(1, "Imp.txt", OpenMode.Output, OpenAccess.Write)
        Print(1, ReportString)
        FileClose(1)

        Err.Number = 0
        ' From here to `On Error GoTo 0`, any failure is skipped and execution continues. This
        ' covers the printer dialog, registry access and the raw send.
        On Error Resume Next
        ' With no stored ticket printer, the user picks one. If they cancel the dialog, nothing is
        ' printed.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = DialogResult.OK Then
                ' The key is opened writable and created if it is missing. The chosen name is
                ' saved under "Tickets" and copied to `ImpresorasDef.Tickets`, so later calls
                ' print directly without asking.
                Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras", True)

                If key Is Nothing Then
                    key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras")
                End If

                If Not key Is Nothing Then
                    key.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    key.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If

                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, ReportString)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, ReportString)
        End If
        On Error GoTo 0
    End Sub

    Private Sub ImprimirCierre2()

        Dim dsPrintCierre As New Dataset1, dsAux As New DataSet
        Dim Imp As dlgImprimir, frmInforme As FichaCierre
        Dim mensaje As String, Sal As Double, fecha As Date

        ' An empty `Ultimo` becomes the date 01/01/00. Any other value must parse as a date, or
        ' `CDate` raises an error.
        If Cierre1.Ultimo = "" Then
            fecha = CDate("01/01/00")
        Else
            fecha = CDate(Cierre1.Ultimo)
        End If

        ' Single quotes in the terminal code are doubled before it is placed in the SQL literal.
        ConsultaSQL("SELECT Descripcion FROM Terminal WHERE Codigo='" & Replace(CodigoTerminal, "'", "''") & "'", dsAux, 20)

        If dsAux.Tables(0).Rows.Count > 0 Then
            ' `mensaje` is set only when the terminal row exists. Otherwise it keeps its default
            ' value.
            mensaje = CodigoTerminal & " - " & ExtraeCampo(dsAux.Tables(0).Rows(0)(0), "", "dd/MM/yy")
        End If

        Sal = 0

        Dim SalActual As Double = 0

        ' Both balances fall back to 0 when the stored text is not numeric, matching the text
        ' ticket.
        If IsNumeric(Cierre1.SalUltimo) Then
            Sal = CDbl(Cierre1.SalUltimo)
        Else
            Sal = 0
        End If

        If IsNumeric(Cierre1.SalActual) Then
            SalActual = CDbl(Cierre1.SalActual)
        Else
            SalActual = 0
        End If


        ' The report is bound to `dsPrintCierre`, a freshly created Dataset1, and is then shown
        ' modally through `dlgImprimir`.
        frmInforme = New FichaCierre
        frmInforme.SetDataSource(dsPrintCierre)


        Imp = New dlgImprimir
        Imp.Impresora.ReportSource = frmInforme
        Imp.Impresora.Refresh()
        Imp.ShowDialog()

    End Sub

    Private Sub btnTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProveedores.Click
        Dim dlg As New frmProveedores
        dlg.Owner = Me
        dlg.ShowDialog()
    End Sub

    Private Sub btnDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' In VB a Nothing string compares equal to "", so this blocks both an unset and an empty
        ' `Camarero`.
        If Mid(Camarero, 1, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dlgDevoluciones As New frmDevolucion
        dlgDevoluciones.Owner = Me
        dlgDevoluciones.ShowDialog()
    End Sub

    Private Sub btnBuscarFac_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCajon.Click
        If Operario = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The movement is recorded with code "6" and the text "ABRIR CAJON" under the operator's
        ' name before the drawer opens. An empty or Nothing `Operario` returns earlier, so the
        ' movement is not written.
        Comun.Movimientos(Now, "6", "", "ABRIR CAJON", Operario, 0, "C", 0, 0, 0, "")
        AbrirCajon()


    End Sub

    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub dlgOperTPV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The keys trigger the buttons through PerformClick, so they go through the same handlers
        ' and checks as a mouse click.
        Select Case e.KeyCode

            Case Keys.Escape
                btnSalir.PerformClick()

            Case Keys.F2
                btnClientes.PerformClick()

            Case Keys.F3
                btnProveedores.PerformClick()

            Case Keys.F4
                btnCajon.PerformClick()

            Case Keys.F5
                btnListas.PerformClick()

        End Select
    End Sub

    Private Sub btnListas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListas.Click
        Dim dlgNew As New frmListas
        dlgNew.Owner = Me
        ' `desdeTPV` is set to False before the dialog opens.
        dlgNew.desdeTPV = False
        dlgNew.ShowDialog()
        ' An empty result leaves this form open with its current `lineasTicket`.
        If dlgNew.lineasTicket.Count > 0 Then
            lineasTicket = dlgNew.lineasTicket
            Me.Close()
        End If

    End Sub

End Class
