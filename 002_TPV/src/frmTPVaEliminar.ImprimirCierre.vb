' Builds and prints the cash-closing summary from the figures held in Cierre1. ImprimirCierre
' composes a fixed-width plain-text ticket and sends it raw to the ticket printer, asking the user
' for a printer and storing it when none is set. ImprimirCierre2 puts the same figures into one
' row of a typed dataset and shows them through a report dialog. Both branch on
' Cierre1.porcentaje: when it is nonzero, ImporteEfectivoB replaces the ticket cash sum, and the
' ticket total becomes that amount plus the card sum. The rest handles the price box formatting
' and an article search dialog that fills the article code box.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports TPV.ModuloComun


Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

    Private Evento As Boolean

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Used by ImprimirCierre only when no ticket printer is stored, so the user can pick one
    ''' before the ticket is sent.
    ''' </summary>
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    Friend WithEvents txtCodigoArt As System.Windows.Forms.TextBox
    Friend WithEvents txtCodBarras As System.Windows.Forms.TextBox
    Friend WithEvents txtCodPropio As System.Windows.Forms.TextBox
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents cmbMarca As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFamilia As System.Windows.Forms.ComboBox


#End Region

#Region "Impresión"
    ''' <summary>
    ''' Each data row is a fixed label followed by a value right-aligned in a 15-character field and
    ''' ended with CR LF. Errors raised before the On Error statement further down are not caught
    ''' here, so a failing CDbl on a value read without an IsNumeric check stops the method before
    ''' anything is printed.
    ''' </summary>
    Private Sub ImprimirCierre()
        Dim i As Integer

        ' Each header line CabLin1 to CabLin7 is added with its own CR LF only when it is
        ' non-empty, so blank header slots leave no empty lines. Then come the title, a 40-dash
        ' separator and the label of the first row.
        Dim Ticket As String = " " & IIf(ModuloComun.Ticket.CabLin1 <> "", ModuloComun.Ticket.CabLin1 & Chr(13) & Chr(10), "") & IIf(ModuloComun.Ticket.CabLin2 <> "", ModuloComun.Ticket.CabLin2 & Chr(13) & Chr(10), "") & IIf(ModuloComun.Ticket.CabLin3 <> "", ModuloComun.Ticket.CabLin3 & Chr(13) & Chr(10), "") & IIf(ModuloComun.Ticket.CabLin4 <> "", ModuloComun.Ticket.CabLin4 & Chr(13) & Chr(10), "") & IIf(ModuloComun.Ticket.CabLin5 <> "", ModuloComun.Ticket.CabLin5 & Chr(13) & Chr(10), "") & IIf(ModuloComun.Ticket.CabLin6 <> "", ModuloComun.Ticket.CabLin6 & Chr(13) & Chr(10), "") & IIf(ModuloComun.Ticket.CabLin7 <> "", ModuloComun.Ticket.CabLin7 & Chr(13) & Chr(10), "") & " " & Chr(13) & Chr(10) & "TICKET DE CIERRE:" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & "----------------------------------------" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & "ULTIMO CIERRE:      "
        Dim Salidas, Entradas, SaldoUltimo, SaldoActual As String
        Dim NumTickets, SumaTickets, CierreUltimo, NumDevoluciones, SumaDevoluciones, SumaDevEfectivo As String
        Dim SumaDevTarjeta, SaldoEfectivo, SaldoTarjeta As String
        Dim SumaTickEfectivo, SumaTickTarjeta As String

        CierreUltimo = Cierre1.Ultimo
        ' Left-pads to 15 characters, for example "12/03/24" (8 chars) gets 7 spaces. Longer
        ' values are not cut, so that row simply grows wider.
        While Len(CierreUltimo) < 15
            CierreUltimo = " " & CierreUltimo
        End While
        Ticket = Ticket & CierreUltimo & Chr(13) & Chr(10)
        Ticket = Ticket & "SALDO ULTIMO:       "
        ' A non-numeric or empty last balance prints as 0.00 instead of failing in CDbl.
        If IsNumeric(Cierre1.SalUltimo) Then
            SaldoUltimo = Format(CDbl(Cierre1.SalUltimo), "0.00")
        Else
            SaldoUltimo = "0.00"
        End If
        While Len(SaldoUltimo) < 15
            SaldoUltimo = " " & SaldoUltimo
        End While
        Ticket = Ticket & SaldoUltimo & Chr(13) & Chr(10)
        Ticket = Ticket & "Nº TICKETS COBR:  " ' 18 caracteres
        ' Non-numeric counts fall back to "0"; the "0" format prints a whole number, so 7 stays
        ' "7".
        NumTickets = Format(CDbl(IIf(IsNumeric(Cierre1.CountTickets), Cierre1.CountTickets, "0")), "0")
        While Len(NumTickets) < 15
            NumTickets = " " & NumTickets
        End While
        Ticket = Ticket & NumTickets & Chr(13) & Chr(10)
        Ticket = Ticket & "TOT. TICKETS COBR:  "
        ' This branch applies CDbl to SumTickets without the IsNumeric fallback the other rows
        ' use, so the value must be numeric here. With a nonzero porcentaje the total is
        ' ImporteEfectivoB plus the card sum, for example 80.00 + 20.50 = 100.50.
        If Cierre1.porcentaje = 0 Then
            SumaTickets = Format(CDbl(Cierre1.SumTickets), "0.00")
            While Len(SumaTickets) < 15
                SumaTickets = " " & SumaTickets
            End While
        Else
            SumaTickets = Format(CDbl(CDbl(Cierre1.ImporteEfectivoB) + CDbl(Cierre1.SumTicketsTarjeta)), "0.00")
            While Len(SumaTickets) < 15
                SumaTickets = " " & SumaTickets
            End While
        End If
        Ticket = Ticket & SumaTickets & Chr(13) & Chr(10)
        Ticket = Ticket & "TICKETS EFECTIVO:   "
        ' Uses the same switch as the total, so with a nonzero porcentaje the cash row shows
        ' ImporteEfectivoB and cash plus card still equals the printed total.
        If Cierre1.porcentaje = 0 Then
            SumaTickEfectivo = Format(CDbl(IIf(IsNumeric(Cierre1.SumTicketsEfectivo), Cierre1.SumTicketsEfectivo, "0")), "0.00")
            While Len(SumaTickEfectivo) < 15
                SumaTickEfectivo = " " & SumaTickEfectivo
            End While
        Else
            SumaTickEfectivo = Format(CDbl(IIf(IsNumeric(Cierre1.ImporteEfectivoB), Cierre1.ImporteEfectivoB, "0")), "0.00")
            While Len(SumaTickEfectivo) < 15
                SumaTickEfectivo = " " & SumaTickEfectivo
            End While
        End If
        Ticket = Ticket & SumaTickEfectivo & Chr(13) & Chr(10)
        Ticket = Ticket & "TICKETS TARJETA:    "
        ' The card row does not depend on porcentaje; only the cash figure is switched.
        SumaTickTarjeta = Format(CDbl(IIf(IsNumeric(Cierre1.SumTicketsTarjeta), Cierre1.SumTicketsTarjeta, "0")), "0.00")
        While Len(SumaTickTarjeta) < 15
            SumaTickTarjeta = " " & SumaTickTarjeta
        End While
        Ticket = Ticket & SumaTickTarjeta & Chr(13) & Chr(10)
        Ticket = Ticket & "Nº DEVOLUCIONES:    " ' 20 caracteres
        NumDevoluciones = Format(CDbl(IIf(IsNumeric(Cierre1.CountDevoluciones), Cierre1.CountDevoluciones, "0")), "0")
        While Len(NumDevoluciones) < 15
            NumDevoluciones = " " & NumDevoluciones
        End While
        Ticket = Ticket & NumDevoluciones & Chr(13) & Chr(10)
        Ticket = Ticket & "TOTAL DEVOLUCIONES: "
        SumaDevoluciones = Format(CDbl(IIf(IsNumeric(Cierre1.SumDevoluciones), Cierre1.SumDevoluciones, "0")), "0.00")
        While Len(SumaDevoluciones) < 15
            SumaDevoluciones = " " & SumaDevoluciones
        End While
        Ticket = Ticket & SumaDevoluciones & Chr(13) & Chr(10)
        Ticket = Ticket & "DEVOLUC. EFECTIVO:  "
        SumaDevEfectivo = Format(CDbl(IIf(IsNumeric(Cierre1.SumDevolucionesEfectivo), Cierre1.SumDevolucionesEfectivo, "0")), "0.00")
        While Len(SumaDevEfectivo) < 15
            SumaDevEfectivo = " " & SumaDevEfectivo
        End While
        Ticket = Ticket & SumaDevEfectivo & Chr(13) & Chr(10)
        Ticket = Ticket & "DEVOLUC. TARJETA:   "
        SumaDevTarjeta = Format(CDbl(IIf(IsNumeric(Cierre1.SumDevolucionesTarjeta), Cierre1.SumDevolucionesTarjeta, "0")), "0.00")
        While Len(SumaDevTarjeta) < 15
            SumaDevTarjeta = " " & SumaDevTarjeta
        End While
        Ticket = Ticket & SumaDevTarjeta & Chr(13) & Chr(10)
        Ticket = Ticket & "SALIDAS:            "
        Salidas = Format(CDbl(IIf(IsNumeric(Cierre1.Salidas), Cierre1.Salidas, "0")), "0.00")
        While Len(Salidas) < 15
            Salidas = " " & Salidas
        End While
        Ticket = Ticket & Salidas & Chr(13) & Chr(10)
        Ticket = Ticket & "ENTRADAS:           "
        Entradas = Format(CDbl(IIf(IsNumeric(Cierre1.Entradas), Cierre1.Entradas, "0")), "0.00")
        While Len(Entradas) < 15
            Entradas = " " & Entradas
        End While
        Ticket = Ticket & Entradas & Chr(13) & Chr(10)
        Ticket = Ticket & "SALDO EN EFECTIVO:  "
        If Cierre1.porcentaje = 0 Then
            ' Cash balance is cash tickets minus cash returns, for example 150.00 - 20.00 =
            ' 130.00. A negative result keeps its minus sign, which counts toward the 15-character
            ' width.
            SaldoEfectivo = Format(CDbl(TextoNumerico(Cierre1.SumTicketsEfectivo, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), "0.00")
            While Len(SaldoEfectivo) < 15
                SaldoEfectivo = " " & SaldoEfectivo
            End While
            Ticket = Ticket & SaldoEfectivo & Chr(13) & Chr(10)
        Else
            ' Same subtraction, but starting from ImporteEfectivoB so it matches the cash row
            ' printed above.
            SaldoEfectivo = Format(CDbl(TextoNumerico(Cierre1.ImporteEfectivoB, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), "0.00")
            While Len(SaldoEfectivo) < 15
                SaldoEfectivo = " " & SaldoEfectivo
            End While
            Ticket = Ticket & SaldoEfectivo & Chr(13) & Chr(10)
        End If

        Ticket = Ticket & "SALDO EN TARJETA:   "
        ' Card balance is card tickets minus card returns and is computed the same way in both
        ' modes.
        SaldoTarjeta = Format(CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)), "0.00")
        While Len(SaldoTarjeta) < 15
            SaldoTarjeta = " " & SaldoTarjeta
        End While
        Ticket = Ticket & SaldoTarjeta & Chr(13) & Chr(10)
        Ticket = Ticket & "SALDO ACTUAL:       "
        If IsNumeric(Cierre1.SalActual) Then
            SaldoActual = Format(CDbl(IIf(IsNumeric(Cierre1.SalActual), Cierre1.SalActual, "0")), "0.00")
        Else
            SaldoActual = "0.00"
        End If
        While Len(SaldoActual) < 15
            SaldoActual = " " & SaldoActual
        End While
        Ticket = Ticket & SaldoActual & Chr(13) & Chr(10)
        Ticket = Ticket & " " & Chr(13) & Chr(10)
        Ticket = Ticket & "----------------------------------------" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
        ' Mid from position 18 drops the first 17 characters of the seller button text. A caption
        ' of 17 characters or fewer yields an empty name.
        Ticket = Ticket & "Cierre realizado por: " & Mid(btnVendedor.Text, 18) & Chr(13) & Chr(10)
        Ticket = Ticket & "Fecha / Hora: " & Format(Now, "dd/MM/yy HH:mm") & Chr(13) & Chr(10)

        ' The loop runs LinFin + 1 times because both bounds are included, for example LinFin = 3
        ' adds four blank lines. A negative LinFin adds none.
        For i = 0 To ModuloComun.Ticket.LinFin
            Ticket = Ticket & " " & Chr(13) & Chr(10)
        Next
        ' Accents are removed before the cutter characters are appended, so those control
        ' characters are never passed through QuitarAcentos.
        Ticket = QuitarAcentos(Ticket)

        If ModuloComun.Ticket.Cortador Then
            ' Each Corta value is trimmed text turned into one character by Chr, so it must hold a
            ' numeric character code.
            Ticket = Ticket & Chr(Trim(ModuloComun.Ticket.Corta1)) & Chr(Trim(ModuloComun.Ticket.Corta2)) & Chr(Trim(ModuloComun.Ticket.Corta3)) & Chr(Trim(ModuloComun.Ticket.Corta4)) ' avance cortador y corte
        End If

        ' Resetting Err here means the check after printing only sees errors raised while choosing
        ' the printer or sending the ticket.
        Err.Number = 0
        ' From here on any error in choosing the printer or writing the registry is ignored. An
        ' error sending the ticket is shown to the user, and the method still goes on to return
        ' focus to the search box.
        On Error Resume Next

        ' A fresh PrinterSettings is assigned so the dialog starts from the system default printer
        ' rather than from an earlier choice.
        If IsNothing(ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
                Dim Reg As Microsoft.Win32.RegistryKey
                ' The key is opened writable and created if it does not exist. The chosen name is
                ' then saved both in the registry and in ImpresorasDef.Tickets, so later closings
                ' print without asking.
                Reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras", True)
                If Reg Is Nothing Then Reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras")
                If Not Reg Is Nothing Then
                    Reg.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Reg.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If

                ' Clears any registry error so that only a failure in sending the ticket produces
                ' the message below. If the dialog is cancelled, nothing is printed and no message
                ' appears.
                Err.Clear()
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Ticket)

            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Ticket)
        End If
        ' Err.Description still holds the text of the printing error because Resume Next keeps the
        ' error object.
        If Err.Number <> 0 Then
            MsgBox("NO SE HA PODIDO IMPRIMIR EL TICKET DE CIERRE: " & Err.Description, MsgBoxStyle.Exclamation)
        End If
        On Error GoTo 0
        ' Focus goes back to the code search box whether or not printing succeeded.
        SetFocus2((txtBuscarCodigo))

    End Sub

    ''' <summary>
    ''' Builds one Cierre row in the typed dataset, binds it to the FichaCierre report and shows it
    ''' modally in dlgImprimir. Both objects are disposed once the dialog closes.
    ''' </summary>
    Private Sub ImprimirCierre2()
        Dim Dia As New Dataset1 'dataset donde metemos los datos
        Dim DiaTabla As New DataSet
        Dim denominacion As String
        Dim saldoUltimo, saldoActual As Double
        Dim fechaact As Date
        Dim impr As FichaCierre
        Dim frmpr As dlgImprimir
        ' An empty last-closing value becomes the fixed date CDate("01/01/00"). Any other text is
        ' parsed by CDate and must be a valid date.
        If Cierre1.Ultimo = "" Then
            fechaact = CDate("01/01/00")
        Else
            fechaact = CDate(Cierre1.Ultimo)
        End If

        ' Single quotes in the terminal code are doubled so the value stays inside the SQL string
        ' literal. If no row comes back, denominacion is left unset for the report.
        ConsultaSQL("SELECT Descripcion FROM Terminal WHERE Codigo='" & Replace(CodigoTerminal, "'", "''") & "'", DiaTabla, 20)
        If DiaTabla.Tables(0).Rows.Count > 0 Then
            denominacion = CodigoTerminal & " - " & ExtraeCampo(DiaTabla.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
        End If
        saldoUltimo = 0
        saldoActual = 0
        ' Non-numeric balances are stored as 0 so the Double columns always receive a number.
        If IsNumeric(Cierre1.SalUltimo) Then
            saldoUltimo = CDbl(Cierre1.SalUltimo)
        Else
            saldoUltimo = 0
        End If
        If IsNumeric(Cierre1.SalActual) Then
            saldoActual = CDbl(Cierre1.SalActual)
        Else
            saldoActual = 0
        End If
        If Cierre1.porcentaje = 0 Then
            ' Arguments follow the column order of the Cierre table. The last two are the cash and
            ' card balances, computed exactly as on the text ticket.
            Dia.Cierre.AddCierreRow( _
                fechaact, _
                saldoUltimo, _
                CInt(TextoNumerico(Cierre1.CountTickets, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumTickets, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumTicketsEfectivo, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)), _
                CInt(TextoNumerico(Cierre1.CountDevoluciones, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumDevoluciones, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.Salidas, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.Entradas, "0", -1)), _
                saldoActual, _
                Now, _
                Trim(Mid(btnVendedor.Text, 18)), _
                denominacion, CDbl(TextoNumerico(Cierre1.SumTicketsEfectivo, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)))
        Else
            ' With a nonzero porcentaje the total column becomes ImporteEfectivoB plus card, for
            ' example 80 + 20.5 = 100.5. The cash column and the cash balance also use
            ' ImporteEfectivoB.
            Dia.Cierre.AddCierreRow( _
                fechaact, _
                saldoUltimo, _
                CInt(TextoNumerico(Cierre1.CountTickets, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.ImporteEfectivoB, "0", -1)) + CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.ImporteEfectivoB, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)), _
                CInt(TextoNumerico(Cierre1.CountDevoluciones, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumDevoluciones, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.Salidas, "0", -1)), _
                CDbl(TextoNumerico(Cierre1.Entradas, "0", -1)), _
                saldoActual, _
                Now, _
                Trim(Mid(btnVendedor.Text, 18)), _
                denominacion, CDbl(TextoNumerico(Cierre1.ImporteEfectivoB, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)) - CDbl(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)))
        End If

        impr = New FichaCierre
        impr.SetDataSource(Dia)

        frmpr = New dlgImprimir
        ' Refresh is called before ShowDialog so the report is loaded with the dataset just bound.
        frmpr.Impresora.ReportSource = impr
        frmpr.Impresora.Refresh()
        frmpr.ShowDialog()
        frmpr.Dispose()
        impr.Dispose()

    End Sub
#End Region


    Private Sub lbPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPrecio.TextChanged
        ' Reformats the price box each time its text changes, passing 5 as the second argument.
        FormatoTextBox(sender, 5)
    End Sub

    ''' <summary>
    ''' Opens frmBusArt1 modally, owned by this form, and reads the chosen code from
    ''' BuscaArticulo.CodArticulo after it closes. An empty code means nothing was chosen, and then
    ''' the fields are left untouched.
    ''' </summary>
    Private Sub btnBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Cont As New frmBusArt1

        Cont.Owner = Me
        Cont.ShowDialog()

        If BuscaArticulo.CodArticulo <> "" Then
            txtArticulo.Text = ""
            txtRefFab.Text = ""
            txtCodBarras.Text = ""
            txtCodPropio.Text = ""
            ' Resetting the combos to index 0 requires each to hold at least one item, otherwise
            ' setting SelectedIndex throws.
            cmbFamilia.SelectedIndex = 0
            cmbMarca.SelectedIndex = 0

            txtCodigoArt.Text = BuscaArticulo.CodArticulo


        End If
        ' The shared code is cleared after each use, so a later search that is cancelled is not
        ' mistaken for the previous selection.
        BuscaArticulo.CodArticulo = ""
        Evento = False
    End Sub
End Class
