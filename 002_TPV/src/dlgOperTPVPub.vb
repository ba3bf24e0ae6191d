' Operations dialog for the point-of-sale screen. Most buttons first require a waiter or user in
' Camarero, then open a modal sub-dialog; one button instead sends a drawer-open code to the
' ticket printer. The first two characters of Camarero serve as the code passed to movements and
' credit. A till close copies the close dialog's label texts into the shared Cierre1 record and
' logs the movements. It then hands Cierre1 to one of two print routines: a raw 40-column ticket,
' or a report built from a typed DataSet. Which buttons are visible is set on load from the
' version settings.
#Region " IMPORTS "

Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Drawing.Printing

#End Region

''' <summary>
''' The caller must assign Camarero and PantallaTPV before use, because this class never sets either
''' of them.
''' </summary>
Public Class dlgOperTPVPub

#Region " STRUCTURES "
    ''' <summary>
    ''' The full text is printed on tickets and labels. Mid(Camarero, 1, 2) is the code passed to
    ''' movements and credit, and an empty or Nothing value blocks most operations.
    ''' </summary>
    Public Camarero As String
    ''' <summary>
    ''' Holds the close-of-till figures as the label texts of frmCierre, so both print routines
    ''' re-parse them. Numeric fields may hold non-numeric text, and each routine falls back to zero
    ''' in that case.
    ''' </summary>
    Public Structure Cierre
        Dim Ultimo As String
        Dim SalUltimo As String
        Dim CountTickets As String
        Dim SumTickets As String
        Dim SumTicketsEfectivo As String
        Dim SumTicketsTarjeta As String
        Dim CountDevoluciones As String
        Dim SumDevoluciones As String
        Dim SumDevolucionesEfectivo As String
        Dim SumDevolucionesTarjeta As String
        Dim Entradas As String
        Dim Salidas As String
        Dim SalActual As String
        Dim TotalRecaudado As String
        Dim TotalBase As String
        ''' <summary>
        ''' Holds a reference to the close dialog's ListView, not a copy. Its rows are read after
        ''' that dialog closes, which works because a form shown with ShowDialog is hidden rather
        ''' than disposed on close. Subitems 1 to 5 are printed under the headings base, rate, tax
        ''' amount and total, and subitem 3 is appended to the rate when non-zero.
        ''' </summary>
        Dim TablaIva As ListView
        ''' <summary>
        ''' Comes from lblNumCierre.Tag, so the close number is whatever the dialog stored in that
        ''' tag, converted with CStr.
        ''' </summary>
        Dim NumCierre As String
    End Structure

    ''' <summary>
    ''' Only btnCierre_Click fills it, and ImprimirCierre and ImprimirCierre2 read it, so those two
    ''' must run after the copy from frmCierre.
    ''' </summary>
    Dim Cierre1 As Cierre
    ''' <summary>
    ''' Main touch screen. btnDevolucion_Click dereferences it when a return becomes an exchange, so
    ''' it must be assigned first.
    ''' </summary>
    Public PantallaTPV As frmTPVTactil
#End Region

#Region "Botones de Operaciones "

    ''' <summary>
    ''' Runs the till close. It checks that a waiter or user is set and shows frmCierre modally.
    ''' Only if the shared SaldoCierre comes back non-empty does it copy the results into Cierre1,
    ''' record the close movement, optionally print and, when configured, empty the till.
    ''' </summary>
    Private Sub btnCierre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCierre.Click

        'Realiza el cierre de caja registradora
        Dim frm As New frmCierre
        ' Comparing the first two characters with "" is true for both an empty string and Nothing.
        ' A missing waiter stops here with a message whose wording depends on VersionTPV: 3 says
        ' waiter, other versions say user.
        If Mid(Camarero, 1, 2) = "" Then
            If VersionTPV = 3 Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR EL CIERRE", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR EL CIERRE", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' Cleared before the dialog so a value left from an earlier close cannot be taken for a
        ' completed one. frmCierre, or code it calls, must set it for the close to go ahead.
        SaldoCierre = ""

        ' Owner is set so the modal close window stays above this dialog.
        frm.Owner = Me    'Donde soy el Tpv el padre

        'Carga el control de Vendedor
        If VersionTPV = 3 Then
            frm.lbVendedor.Text = "CAMARERO: " & Camarero                 'Mostramos el control Vendedor
        Else
            frm.lbVendedor.Text = "USUARIO:  " & Camarero                 'Mostramos el control Vendedor
        End If

        'Mostramos la pantalla
        frm.ShowDialog()

        'Codigo para el cierre de caja
        If SaldoCierre <> "" Then
            ' Copied before any printing, because both print routines read only Cierre1 and never
            ' frmCierre directly.
            Cierre1.Ultimo = frm.lbUltimo.Text
            Cierre1.SalUltimo = frm.lbSalUltimo.Text
            Cierre1.CountTickets = frm.lbCountTickets.Text
            Cierre1.SumTickets = frm.lbSumTickets.Text
            Cierre1.SumTicketsEfectivo = frm.lbCobradoEfectivo.Text
            Cierre1.SumTicketsTarjeta = frm.lbCobradoTarjeta.Text
            Cierre1.CountDevoluciones = frm.lbCountDevoluciones.Text
            Cierre1.SumDevoluciones = frm.lbSumDevoluciones.Text
            Cierre1.SumDevolucionesEfectivo = frm.lbDevolucionEfectivo.Text
            Cierre1.SumDevolucionesTarjeta = frm.lbDevolucionTajeta.Text
            Cierre1.Salidas = frm.lbSalidas.Text
            Cierre1.Entradas = frm.lbEntradas.Text
            Cierre1.SalActual = frm.lbSalActual.Text
            Cierre1.TotalBase = frm.lblBase.Text
            Cierre1.TotalRecaudado = frm.lblTotal.Text
            Cierre1.TablaIva = frm.lstIVA
            Cierre1.NumCierre = CStr(frm.lblNumCierre.Tag)
            ' Close movement of type "3", with the close number as reference, the two-character
            ' waiter code, and the closing balance in SaldoCierre as the amount.
            Movimientos(Now, "3", CStr(frm.lblNumCierre.Tag), "CIERRE DE CAJA", (Mid(Camarero, 1, 2)), CDbl(TextoNumerico(SaldoCierre, "0", -1)), "C", 0, 0, 0, "")
            'Imprimir si esta marcado el check
            If frm.Imprimir = True Then
                'Primero lo confirmamos con el usuario
                Dim dlgImp As New dlgImpCierre
                dlgImp.Owner = Me
                dlgImp.ShowDialog()

                ' TipoCierre 1 chooses the report layout of ImprimirCierre2; any other value
                ' prints the raw 40-column ticket.
                If dlgImp.TipoCierre = 1 Then
                    ImprimirCierre2()
                Else
                    ImprimirCierre()
                End If

            End If

            ' With CajaACeroCierre, the whole closing balance is booked out as type "1" and the
            ' configured CambioEnCaja is booked as change in the till as type "2". Both are logged
            ' after the close movement and after printing.
            If Ticket.CajaACeroCierre = True Then
                Movimientos(Now, "1", "", "SALIDA DEL SALDO EN CAJA", Mid(Camarero, 1, 2), CDbl(TextoNumerico(SaldoCierre, "0", -1)), "C", 0, 0, 0, "")
                Movimientos(Now, "2", "", "CAMBIO EN CAJA", Mid(Camarero, 1, 2), CDbl(TextoNumerico(CStr(CambioEnCaja), "0", -1)), "C", 0, 0, 0, "")
            End If
            ' Cleared again so the next close starts from an empty balance.
            SaldoCierre = ""
        End If

    End Sub

    ''' <summary>
    ''' Builds the whole close as one plain text string for a 40-column ticket printer and sends it
    ''' raw. Each figure line is a 20-character label followed by a value right-aligned in 15
    ''' characters.
    ''' </summary>
    Private Sub ImprimirCierre()

        'Impresion en la impresora de tickets de 40 columnas
        'Cabecera 
        Dim Total1 As String

        Dim Entradas As String
        Dim Salidas As String
        Dim SalActual As String

        Dim CountTickets As String
        Dim SumTickets As String
        Dim CountDevoluciones As String
        Dim SumDevoluciones As String

        Dim SumTicketsEfectivo As String
        Dim SumTicketsTarjeta As String
        Dim SumDevolucionesEfectivo As String
        Dim SumDevolucionesTarjeta As String

        'Declaramos el formato del ticket
        Dim FormatoTicket As String


        'Formateamos los datos del ticket
        FormatoTicket = " " & vbCr _
        & " " & vbCr _
        & Ticket.CabLin1 & vbCr _
        & Ticket.CabLin2 & vbCr _
        & Ticket.CabLin3 & vbCr _
        & Ticket.CabLin4 & vbCr _
        & Ticket.CabLin5 & vbCr _
        & Ticket.CabLin6 & vbCr _
        & Ticket.CabLin7 & vbCr & " " & vbCr _
        & "TICKET DE CIERRE Nº: " & Cierre1.NumCierre & vbCr _
        & "CAJA: " & CodigoCajon & "   SERIE: " & CajaActual & vbCr & " " & vbCr _
        & "----------------------------------------" & vbCr & " " & vbCr _
        & "ULTIMO CIERRE:      "

        'Ultimo Cierre

        With Cierre1
            ' The last close date is printed as text and only right-aligned; unlike the amounts,
            ' it is not reformatted.
            Total1 = .Ultimo
            ' Left-pads with spaces to 15 characters, and a value already that long is left
            ' unchanged. Example: "12.50" is 5 long, gets ten leading spaces, and with its
            ' 20-character label fills 35 columns.
            While Len(Total1) < 15
                Total1 = " " & Total1
            End While
            FormatoTicket = FormatoTicket & Total1 & vbCr

            FormatoTicket = FormatoTicket & "SALDO ULTIMO:       "
            ' Non-numeric text, such as an empty label, prints as 0.00 instead of letting CDbl
            ' throw.
            If IsNumeric(.SalUltimo) Then
                Total1 = Format(CDbl(.SalUltimo), "0.00")
            Else
                Total1 = "0.00"
            End If

            While Len(Total1) < 15
                Total1 = " " & Total1
            End While
            FormatoTicket = FormatoTicket & Total1 & vbCr

            'Numero de Tickets Cobrados
            FormatoTicket = FormatoTicket & "Nº TICKETS COBR:    "
            ' IIf evaluates both arms, which is harmless here since both are strings. Non-numeric
            ' counts become "0" before CDbl, and the "0" format drops decimals.
            CountTickets = Format(CDbl(IIf(IsNumeric(.CountTickets), .CountTickets, "0")), "0")
            While Len(CountTickets) < 15
                CountTickets = " " & CountTickets
            End While

            FormatoTicket = FormatoTicket & CountTickets & vbCr

            'Total de Tickets Cobrados
            FormatoTicket = FormatoTicket & "TOT. TICKETS COBR:  "
            ' Amounts use the same fallback but with two decimals, so "7" prints as "7.00".
            SumTickets = Format(CDbl(IIf(IsNumeric(.SumTickets), .SumTickets, "0")), "0.00")
            While Len(SumTickets) < 15
                SumTickets = " " & SumTickets
            End While

            FormatoTicket = FormatoTicket & SumTickets & vbCr

            'Tickets Cobrados en efectivo
            FormatoTicket = FormatoTicket & "TICKETS EFECTIVO:   "
            SumTicketsEfectivo = Format(CDbl(IIf(IsNumeric(.SumTicketsEfectivo), .SumTicketsEfectivo, "0")), "0.00")
            While Len(SumTicketsEfectivo) < 15
                SumTicketsEfectivo = " " & SumTicketsEfectivo
            End While

            FormatoTicket = FormatoTicket & SumTicketsEfectivo & vbCr

            'Tickets Cobrados en Tarjeta
            FormatoTicket = FormatoTicket & "TICKETS TARJETA:    "
            SumTicketsTarjeta = Format(CDbl(IIf(IsNumeric(.SumTicketsTarjeta), .SumTicketsTarjeta, "0")), "0.00")
            While Len(SumTicketsTarjeta) < 15
                SumTicketsTarjeta = " " & SumTicketsTarjeta
            End While

            FormatoTicket = FormatoTicket & SumTicketsTarjeta & vbCr

            'Imprimimos las Devoluciones
            FormatoTicket = FormatoTicket & "Nº DEVOLUCIONES:    "

            ' The count of returns follows the tickets pattern: whole number, zero when the text
            ' isn't numeric.
            CountDevoluciones = Format(CDbl(IIf(IsNumeric(.CountDevoluciones), .CountDevoluciones, "0")), "0")
            While Len(CountDevoluciones) < 15
                CountDevoluciones = " " & CountDevoluciones
            End While

            FormatoTicket = FormatoTicket & CountDevoluciones & vbCr

            'Total de Devoluciones
            FormatoTicket = FormatoTicket & "TOTAL DEVOLUCIONES: "
            SumDevoluciones = Format(CDbl(IIf(IsNumeric(.SumDevoluciones), .SumDevoluciones, "0")), "0.00")
            While Len(SumDevoluciones) < 15
                SumDevoluciones = " " & SumDevoluciones
            End While

            FormatoTicket = FormatoTicket & SumDevoluciones & vbCr

            FormatoTicket = FormatoTicket & "DEVOLUC. EFECTIVO:  "
            SumDevolucionesEfectivo = Format(CDbl(IIf(IsNumeric(.SumDevolucionesEfectivo), .SumDevolucionesEfectivo, "0")), "0.00")
            While Len(SumDevolucionesEfectivo) < 15
                SumDevolucionesEfectivo = " " & SumDevolucionesEfectivo
            End While

            FormatoTicket = FormatoTicket & SumDevolucionesEfectivo & vbCr

            'Tickets Devoluciones Tarjeta
            FormatoTicket = FormatoTicket & "DEVOLUC. TARJETA:   "
            SumDevolucionesTarjeta = Format(CDbl(IIf(IsNumeric(.SumDevolucionesTarjeta), .SumDevolucionesTarjeta, "0")), "0.00")
            While Len(SumDevolucionesTarjeta) < 15
                SumDevolucionesTarjeta = " " & SumDevolucionesTarjeta
            End While

            FormatoTicket = FormatoTicket & SumDevolucionesTarjeta & vbCr

            'Imprimimos las Entradas y Salidas :
            FormatoTicket = FormatoTicket & "SALIDAS:            "

            ' Cash taken out is printed before cash put in, the reverse of the field order in
            ' Cierre.
            Salidas = Format(CDbl(IIf(IsNumeric(.Salidas), .Salidas, "0")), "0.00")
            While Len(Salidas) < 15
                Salidas = " " & Salidas
            End While

            FormatoTicket = FormatoTicket & Salidas & vbCr

            'Entradas 
            FormatoTicket = FormatoTicket & "ENTRADAS:           "
            Entradas = Format(CDbl(IIf(IsNumeric(.Entradas), .Entradas, "0")), "0.00")
            While Len(Entradas) < 15
                Entradas = " " & Entradas
            End While

            FormatoTicket = FormatoTicket & Entradas & vbCr

            FormatoTicket = FormatoTicket & "SALDO ACTUAL:       "
            ' The current balance gets the same zero fallback as the last balance.
            If IsNumeric(.SalActual) Then
                SalActual = Format(CDbl(IIf(IsNumeric(.SalActual), .SalActual, "0")), "0.00")
            Else
                SalActual = "0.00"
            End If
            While Len(SalActual) < 15
                SalActual = " " & SalActual
            End While

            FormatoTicket = FormatoTicket & SalActual & vbCr
        End With

        ' Blank line, a 40-dash rule and a blank line; the rule matches the printer's 40-column
        ' width.
        FormatoTicket = FormatoTicket & " " & vbCr & "----------------------------------------" & vbCr & " " & vbCr

        'Imprimimos los importes sobre el IVA
        FormatoTicket = FormatoTicket & "      DESGLOSE DEL TOTAL RECAUDADO" & vbCr & _
                                        "BASE IMP.  IVA(%)   CUOTA IVA     TOTAL" & vbCr


        'Rellenamos la tabla de Bases e Iva
        For Each Fila As ListViewItem In Cierre1.TablaIva.Items
            ' Each rate row is padded by RellenaCar to widths 9, 6, 9 and 9, with gaps of two,
            ' two, two and one space, 40 characters in all.
            FormatoTicket = FormatoTicket & RellenaCar(Fila.SubItems(1).Text, 9, " ") & "  "
            ' When subitem 3 is non-zero it is appended to the rate after a plus sign, so "21" and
            ' "5.2" give "21+5.2" in the 6-wide column.
            FormatoTicket = FormatoTicket & RellenaCar(Fila.SubItems(2).Text & IIf(CDbl(TextoNumerico(Fila.SubItems(3).Text, "0", -1)) <> 0, "+" & Fila.SubItems(3).Text, ""), 6, " ") & "  "
            FormatoTicket = FormatoTicket & RellenaCar(Fila.SubItems(4).Text, 9, " ") & "  "
            FormatoTicket = FormatoTicket & RellenaCar(Fila.SubItems(5).Text, 9, " ") & " "
        Next

        FormatoTicket = FormatoTicket & " " & vbCr & "----------------------------------------" & vbCr & " " & vbCr

        'Pie 
        FormatoTicket = FormatoTicket & "Cierre realizado por: " & Camarero & vbCr & _
                                        "Fecha / Hora: " & Format(Now, "dd/MM/yy HH:mm") & vbCr & " " & vbCr & " " & vbCr & " " & vbCr & " " & vbCr & " " & vbCr & " " & vbCr & " " & vbCr

        'Debido a que no existe en el juego de caracteres de la impresora las dos eñes, las vocales acentuadas, el signo numero y el del euro
        'los sustituimos por caracteres que si esten disponibles.
        FormatoTicket = QuitarAcentos(FormatoTicket)

        'Cortar el papel ahora los codigos del cortador son variables
        If Ticket.Cortador = True Then
            ' Each of the four configured cutter codes is trimmed, converted with CInt and turned
            ' into one character with Chr. A non-numeric code raises here, before error trapping
            ' is switched on.
            FormatoTicket = FormatoTicket & Chr(CInt(Trim(Ticket.Corta1))) & Chr(CInt(Trim(Ticket.Corta2))) & Chr(CInt(Trim(Ticket.Corta3))) & Chr(CInt(Trim(Ticket.Corta4)))
        End If

        ' From here until On Error GoTo 0, any runtime error is ignored and execution moves to the
        ' next statement. A failed printer choice or send therefore ends with no ticket and no
        ' message.
        Err.Number = 0
        On Error Resume Next

        ' With no default ticket printer, the user picks one. Only an OK result stores the choice
        ' in the registry and in ImpresorasDef.Tickets, so later prints skip the prompt, and only
        ' then is the ticket sent; Cancel prints nothing.
        If IsNothing(ImpresorasDef.Tickets) = True Then
            'Seleccionamos impresora
            Impresoras.PrinterSettings = New PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = DialogResult.OK Then
                'Grabamos la impresora en el registro
                Dim regkey As RegistryKey
                ' Opens the key writable, or creates it if it is missing.
                regkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If regkey Is Nothing Then
                    regkey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                If Not regkey Is Nothing Then
                    regkey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    regkey.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If

                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, FormatoTicket)
            End If

        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, FormatoTicket)

        End If
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Report version of the close. It loads Cierre1 into one Cierre row of the typed Dataset1,
    ''' plus one DetCierre row per rate line, then shows the report modally in dlgImprimir.
    ''' </summary>
    Private Sub ImprimirCierre2()

        'Creamos un nuevo DataSet
        Dim DsImpCierre2 As New Dataset1
        Dim DsDatos As New DataSet

        Dim Fila As ListViewItem
        Dim Terminal As String
        Dim TicketFin As String
        Dim TicketIni As String
        Dim KilometrosReales As Double
        Dim UltimoKilometrajeReal As Double
        Dim RangoTickets As String

        Dim FechaUltier As Date

        ' An empty last-close text uses a fixed fallback date. Any other text must be something
        ' CDate accepts, since this routine has no error trapping.
        If Cierre1.Ultimo = "" Then
            FechaUltier = CDate("01/01/00")
        Else
            FechaUltier = CDate(Cierre1.Ultimo)
        End If

        ' Looks up the terminal description, with single quotes doubled so the code cannot break
        ' the SQL literal. If no row is found, Terminal stays Nothing.
        ConsultaSQL("SELECT Descripcion FROM Terminal WHERE Codigo='" & Replace(CodigoTerminal, "'", "''") & "'", DsDatos)
        If DsDatos.Tables(0).Rows.Count > 0 Then
            Terminal = CodigoTerminal & " - " & ExtraeCampo(DsDatos.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
        End If
        UltimoKilometrajeReal = 0
        KilometrosReales = 0

        ' The previous and current balances go into the variables named UltimoKilometrajeReal and
        ' KilometrosReales, and non-numeric label text becomes 0.
        If IsNumeric(Cierre1.SalUltimo) Then
            UltimoKilometrajeReal = CDbl(Cierre1.SalUltimo)
        Else
            UltimoKilometrajeReal = 0
        End If

        If IsNumeric(Cierre1.SalActual) Then
            KilometrosReales = CDbl(Cierre1.SalActual)
        Else
            KilometrosReales = 0
        End If

        'Obtenemos el primer y el ultimo ticket del cierre
        ObtenerTicketsIniFinCierre(Cierre1.NumCierre, CodigoTerminal, CajaActual, CodigoCajon, TicketIni, TicketFin)
        ' The first and last ticket numbers are joined with a dash, so 120 and 185 give "120-185".
        RangoTickets = TicketIni & "-" & TicketFin

        'Añadimos la informacion del ticket
        DsImpCierre2.Cierre.AddCierreRow(FechaUltier, UltimoKilometrajeReal, CInt(TextoNumerico(Cierre1.CountTickets, "0", -1)), CDbl(TextoNumerico(Cierre1.SumTickets, "0", -1)), _
            CDbl(TextoNumerico(Cierre1.SumTicketsEfectivo, "0", -1)), CDbl(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)), CInt(TextoNumerico(Cierre1.CountDevoluciones, "0", -1)), _
            CDbl(TextoNumerico(Cierre1.SumDevoluciones, "0", -1)), CDbl(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), CDbl(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)), _
            CDbl(TextoNumerico(Cierre1.Salidas, "0", -1)), CDbl(TextoNumerico(Cierre1.Entradas, "0", -1)), KilometrosReales, Now, Camarero, Terminal, CodigoCajon, Cierre1.NumCierre, RangoTickets)

        'Añadimos el desglose de bases e iva
        For Each Fila In Cierre1.TablaIva.Items
            ' Arguments in order: time, total from subitem 5, subitem 2 plus subitem 3 (21 + 5.2 =
            ' 26.2), base from subitem 1, tax amount from subitem 4, subitem 3 alone, and False.
            DsImpCierre2.DetCierre.AddDetCierreRow(Now, CDbl(TextoNumerico(Fila.SubItems(5).Text, "0", -1)), _
                CDbl(TextoNumerico(Fila.SubItems(2).Text, "0", -1)) + CDbl(TextoNumerico(Fila.SubItems(3).Text, "0", -1)), _
                CDbl(TextoNumerico(Fila.SubItems(1).Text, "0", -1)), CDbl(TextoNumerico(Fila.SubItems(4).Text, "0", -1)), _
                CDbl(TextoNumerico(Fila.SubItems(3).Text, "0", -1)), False)
        Next

        'Mostramos el informe
        If CajaActual = "R" Then
            ' CajaActual "R" selects FichaCierre2 and any other series selects FichaCierre. Both
            ' receive the same DataSet and are refreshed before the viewer is shown.
            Dim Informe2 As New FichaCierre2
            Informe2.SetDataSource(DsImpCierre2)
            Dim dlgImp2 As New dlgImprimir
            dlgImp2.Impresora.ReportSource = Informe2
            dlgImp2.Impresora.Refresh()
            dlgImp2.ShowDialog()
        Else
            Dim Informe As New FichaCierre
            Informe.SetDataSource(DsImpCierre2)
            Dim dlgImp As New dlgImprimir
            dlgImp.Impresora.ReportSource = Informe
            dlgImp.Impresora.Refresh()
            dlgImp.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Opens the ticket breakdown dialog once a waiter or user is selected; nothing is read back
    ''' from it.
    ''' </summary>
    Private Sub btnTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTickets.Click

        'Desglose del importe cobrado con tickets (Efectivo/Tarjeta)
        'Desglose del importe devuelto por tickets (Efectivo/Tarjeta)
        If Mid(Camarero, 1, 2) = "" Then
            If VersionTPV = 3 Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        'Lanzamos la búsqueda de la ficha
        Dim frm As New dlgTickets
        frm.Owner = Me
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Opens frmDevolucion. Afterwards, an exchange in versions 5 and 6 copies the returned lines
    ''' into the main ticket.
    ''' </summary>
    Private Sub btnDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevolucion.Click

        If Mid(Camarero, 1, 2) = "" Then
            If VersionTPV = 3 Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        'Lanzamos la búsqueda de la ficha
        Dim frm As New frmDevolucion
        frm.Owner = Me
        frm.ShowDialog()


        'Ya tenemos el ticket de devolucion debemos rellenar los productos del nuevo ticket y desaparecer

        If frm.Cambio = True And (VersionTPV = 5 Or VersionTPV = 6) Then
            ' For each returned line the quantity text is negated, so "2" becomes "-2" and must be
            ' numeric for CDbl. Subitems 1, 2, 4 to 7 and 9 are passed through unchanged.
            For I As Integer = 0 To frm.lstDevolucion.Items.Count - 1
                PantallaTPV.AñadirLinTicket(CStr(-CDbl(frm.lstDevolucion.Items(I).Text)), frm.lstDevolucion.Items(I).SubItems(1).Text, _
                    frm.lstDevolucion.Items(I).SubItems(2).Text, frm.lstDevolucion.Items(I).SubItems(4).Text, frm.lstDevolucion.Items(I).SubItems(5).Text, _
                    frm.lstDevolucion.Items(I).SubItems(6).Text, frm.lstDevolucion.Items(I).SubItems(7).Text, "", CDbl(TextoNumerico(frm.lstDevolucion.Items(I).SubItems(9).Text, "0", -1)))

                ' After each add, the row at the end of lstTicket is shaded yellow.
                PantallaTPV.lstTicket.Items(PantallaTPV.lstTicket.Items.Count - 1).BackColor = Color.Yellow

            Next I
            ' Closes this dialog so the user returns to the main screen with the exchange lines.
            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Invoice search, unlike most operations here, needs no waiter or user.
    ''' </summary>
    Private Sub btnBuscarFac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarFac.Click

        Dim frm As New dlgBuscarFactura2
        frm.Owner = Me
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Requires a waiter or user, then shows the till movements dialog.
    ''' </summary>
    Private Sub btnMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovimientos.Click

        'Visualiza todos los movimientos de la caja registradora
        If Mid(Camarero, 1, 2) = "" Then
            If VersionTPV = 3 Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        Dim frm As New frmMovimientos
        frm.Owner = Me
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Esc also reaches this handler through the keyboard shortcuts.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' The current-till view is also shown without a waiter check.
    ''' </summary>
    Private Sub btnCajaActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCajaActual.Click

        'muestra la situacion de la caja registradora en ese momento
        Dim frm As New dlgCajaActualPubs
        frm.Owner = Me
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' The credit dialog receives the two-character waiter code as its Vendedor.
    ''' </summary>
    Private Sub btnCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCredito.Click

        If Mid(Camarero, 1, 2) = "" Then
            If VersionTPV = 3 Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        'Lanzamos la búsqueda de la ficha
        Dim frm As New dlgCredito
        frm.Owner = Me
        frm.Vendedor = Mid(Camarero, 1, 2)
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Maps keys to buttons through PerformClick, so each shortcut runs the same checks as a click.
    ''' The keys are F10 close, F7 tickets, F9 movements, F4 invoice search, F2 current till and Esc
    ''' exit.
    ''' </summary>
    Private Sub dlgOperTPVPub_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        'Añadimos las teclas rápidas
        Select Case e.KeyCode

            Case Keys.F10
                btnCierre.PerformClick()

            Case Keys.F7
                btnTickets.PerformClick()

            Case Keys.F9
                btnMovimientos.PerformClick()

            Case Keys.F4
                btnBuscarFac.PerformClick()

            Case Keys.F2
                btnCajaActual.PerformClick()

            Case Keys.Escape
                btnSalir.PerformClick()

        End Select

    End Sub
    Private Sub btnAbrirCajon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrirCajon.Click

        'Abrira el cajon 
        If Mid(Camarero, 1, 2) = "" Then
            If VersionTPV = 3 Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                MsgBox("SELECCIONE UN USUARIO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Logs a movement of type "6" with amount 0 before sending the code. This one uses
        ' CodVendedor rather than the code taken from Camarero.
        Movimientos(Now, "6", "", "ABRIR CAJON", CodVendedor, 0, "C", 0, 0, 0, "")
        AbrirCajon()

    End Sub
    ''' <summary>
    ''' Builds the drawer command from ten configured codes, each converted with CInt and Chr, and
    ''' sends it raw to the ticket printer. The conversion runs before error trapping, so a bad code
    ''' raises to the caller.
    ''' </summary>
    Private Sub AbrirCajon()

        'Abrir cajon
        Dim Cajon As String

        Cajon = Chr(CInt(Ticket.CodCajon1)) & Chr(CInt(Ticket.CodCajon2)) & Chr(CInt(Ticket.CodCajon3)) & Chr(CInt(Ticket.CodCajon4)) & Chr(CInt(Ticket.CodCajon5)) & _
            Chr(CInt(Ticket.CodCajon6)) & Chr(CInt(Ticket.CodCajon7)) & Chr(CInt(Ticket.CodCajon8)) & Chr(CInt(Ticket.CodCajon9)) & Chr(CInt(Ticket.CodCajon10))

        Err.Number = 0
        On Error Resume Next

        If IsNothing(ImpresorasDef.Tickets) = True Then

            'Seleccionamos impresora de tickets
            Impresoras.PrinterSettings = New PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            ' Unlike ImprimirCierre, any result other than Cancel goes on to save the printer and
            ' send the code.
            If Impresoras.ShowDialog(Me) <> DialogResult.Cancel Then

                Dim regkey As RegistryKey
                regkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If regkey Is Nothing Then
                    regkey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                If Not regkey Is Nothing Then
                    regkey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    regkey.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If

                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Cajon)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Cajon)

        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The clock-in dialog is shown without a waiter check.
    ''' </summary>
    Private Sub btnFichador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFichador.Click


        ' Abre la ventana de Fichar
        Dim frm As New dlgFichador
        frm.Owner = Me
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Order matters: the version-based visibility is set first and AplicarCambiosVersion runs
    ''' last. A TipoVersionTPV of 5 therefore hides clock-in, agenda and history even when they were
    ''' made visible above.
    ''' </summary>
    Private Sub dlgOperTPVPub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Si solo tenemos que fichar cuando abrimos o cerramos el tpv en cualquier caso
        If ConfigTPV.FicharJornada = True Then
            btnFichador.Visible = True
        Else
            btnFichador.Visible = False
        End If

        If VersionTPV = 3 Then
            btnDevolucion.Visible = False
        Else
            btnDevolucion.Visible = True
        End If

        If VersionTPV = 5 Then
            btnHistorial.Visible = True
            btnAgenda.Visible = True
        Else
            btnAgenda.Visible = False
            btnHistorial.Visible = False

        End If
        'Aplicamos los cambios necesarios dependiendo del tipo de versión con la que estemos trabajando
        AplicarCambiosVersion()
    End Sub
    ''' <summary>
    ''' Only TipoVersionTPV 5 changes anything; other values keep the visibility set in the Load
    ''' handler.
    ''' </summary>
    Private Sub AplicarCambiosVersion()
        'Una vez definida una versión que no tiene algunas de las opciones por defecto lo que hacemos es
        ' ocultar todos los botones que no están permitidos en una versión común
        If TipoVersionTPV = 5 Then
            btnBuscarFac.Visible = False
            btnFichador.Visible = False
            btnCredito.Visible = False
            btnAgenda.Visible = False
            btnHistorial.Visible = False
            btnBuscarFac.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Agenda and client history are reachable only when VersionTPV is 5 and TipoVersionTPV is not
    ''' 5.
    ''' </summary>
    Private Sub btnAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgenda.Click

        Dim frm As New dlgAgenda
        frm.Owner = Me
        frm.ShowDialog()
    End Sub
    Private Sub btnHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistorial.Click
        Dim frm As New dlgHistorialCliente
        frm.Owner = Me
        frm.ShowDialog()

    End Sub
#End Region

End Class
