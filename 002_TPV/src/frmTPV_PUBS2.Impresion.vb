' Recovers parked tickets, prints tickets as raw text, opens the cash drawer, and handles the
' actions, no-charge, modify and park buttons of the table-service sale form. The sale lives in
' lstTicket, whose rows carry nine sub-items; a row's back colour also holds state: pale pink
' (255,192,192) rows print at zero and are left out of the tax breakdown, and pale yellow rows are
' those whose ninth sub-item is "Si". Labels double as state: the table code is read from
' btnMesa.Text at character 15, the waiter from btnVendedor.Text at character 18, and the ticket
' number from lbNTicket.Text at character 11. btnVenta.Text is cut to 23 characters to drop the
' shown total. Edits to the list are followed by Calcular and GuardarTicket, and printing and the
' drawer share one way of choosing and remembering the ticket printer.
Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only to pick a printer name; the ticket and drawer codes are sent as raw strings by
    ''' RawPrinterHelper, never through this dialog's document.
    ''' </summary>
    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Declared WithEvents so RecuperarTicket can call PerformClick on it and park the current
    ''' ticket exactly as a user click would.
    ''' </summary>
    Friend WithEvents btnAparcar As System.Windows.Forms.Button

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'PROPOSITO: RECUPERAR UN TICKET APARCADO
    '                                                               
    'LLAMADA:  
    '
    'PARAMETROS: 
    '
    'REMARKS: 
    '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub RecuperarTicket()
        ' The dialog keeps the chosen parked ticket after it closes: its table, its number
        ' (NumTicket), its rows (lstTicket) and the selected entry in Tabla, whose second column
        ' is the ticket number shown in the label.
        Dim CajActual As New dlgAparcadosPubs
        Dim CodMesa As String
        Dim NomMesa As String
        Dim I As Integer
        Dim NewMesa As dlgAsignarMesa
        ' Receives the PVP column of the chosen table or group, which sets ListaPrecios below.
        Dim Agrup As New DataSet
        Dim Respuesta As MsgBoxResult
        Dim J As Integer
        Dim AntiguoColor As System.Drawing.Color
        '
        CajActual.Owner = Me
        '
        CajActual.ShowDialog()
        '
        If CajActual.Aceptar = True AndAlso CajActual.Tabla.SelectedItems.Count = 1 Then
            ' The table dialog starts from the parked ticket's table and may change it; an empty
            ' CodMesa after it closes ends the recovery without changes.
            NewMesa = New dlgAsignarMesa
            NewMesa.CodMesa = CajActual.CodMesa
            NewMesa.NomMesa = CajActual.NomMesa
            NewMesa.Owner = Me
            '
            NewMesa.ShowDialog()
            CodMesa = NewMesa.CodMesa
            NomMesa = NewMesa.NomMesa
            '
            If CodMesa <> "" Then
                '
                If lstTicket.Items.Count > 0 And Mid(btnMesa.Text, 15, 3) = CodMesa Then
                    '
                    Respuesta = MsgBox("¿DESEA AÑADIR AL TICKET ACTUAL LOS CONCEPTOS DEL TICKET DESAPARCADO?" & vbCrLf & "PULSE NO PARA APARCAR EL TICKET ACTUAL Y CARGAR EL TICKET DESAPARCADO", MsgBoxStyle.YesNoCancel)
                    '
                    If Respuesta = MsgBoxResult.No Then
                        ' "No" parks the current ticket through the park button, including its
                        ' waiter and ticket-number checks, before the parked rows are loaded;
                        ' DoEvents lets pending messages run first. "Yes" merges into the current
                        ' ticket, and "Cancel" leaves everything untouched.
                        btnAparcar.PerformClick()
                        '
                        System.Windows.Forms.Application.DoEvents()
                        '
                    ElseIf Respuesta = MsgBoxResult.Cancel Then
                        Exit Sub
                        '                       
                    End If
                    '                    
                End If
                '
                If Mid(btnMesa.Text, 15, 3) = CodMesa Then
                    '
                    If lstTicket.Items.Count <= 0 Then lbNTicket.Text = "VENTA Nº: " & CajActual.Tabla.SelectedItems(0).SubItems(1).Text
                    '
                ElseIf Mid(btnMesa.Text, 15, 3) <> CodMesa Then
                    '
                    'Cargamos la nueva mesa
                    btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                    '
                    If Mid(CodMesa, 1, 1) = "G" Then
                        '
                        '16/10/2008
                        ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(CodMesa, "'", "''") & "'", Agrup)
                        '
                    Else
                        ' Codes starting with "G" are looked up as a grouping (CodAgrupacion) and
                        ' other codes as a single table; quotes are doubled so a code can't break
                        ' the SQL string.
                        ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(CodMesa, "'", "''") & "'", Agrup)
                    End If
                    '
                    If Agrup.Tables(0).Rows.Count > 0 Then
                        '
                        '16/10/2008
                        ListaPrecios = CInt(ExtraeCampo(Agrup.Tables(0).Rows(0)("PVP"), 0, "dd/MM/yy"))
                    Else
                        ' With no matching row the form falls back to price list 0.
                        ListaPrecios = 0
                    End If
                    '
                    btnMesa.Text = "    MESA(F3): " & Rellena(CodMesa, 3) & " - " & NomMesa
                    '22102006
                    btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                    '
                    '26/02/07
                    CargarTicket()
                    '
                    If lstTicket.Items.Count > 0 Then
                        '
                        Respuesta = MsgBox("¿DESEA AÑADIR AL TICKET DE LA MESA SELECCIONADA LOS CONCEPTOS DEL TICKET DESAPARCADO?" & vbCrLf & "PULSE NO PARA APARCAR EL TICKET ACTUAL Y CARGAR EL TICKET DESAPARCADO", MsgBoxStyle.YesNoCancel)
                        '
                        If Respuesta = MsgBoxResult.No Then
                            ' Same choice as above, but now against the ticket that CargarTicket
                            ' loaded for the new table.
                            btnAparcar.PerformClick()
                            '
                            System.Windows.Forms.Application.DoEvents()
                            '
                        ElseIf Respuesta = MsgBoxResult.Cancel Then
                            Exit Sub
                            '
                        End If
                        '                        
                    End If
                    '
                    If lstTicket.Items.Count <= 0 Then lbNTicket.Text = "VENTA Nº: " & CajActual.Tabla.SelectedItems(0).SubItems(1).Text
                    '   
                End If
                '                
                I = lstTicket.Items.Count
                '
                For J = 0 To CajActual.lstTicket.Items.Count - 1
                    '
                    lstTicket.Items.Add(CajActual.lstTicket.Items(J).Text)
                    '
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(1).Text)
                    ' Sub-items 1 to 9 are copied in order, so both lists must keep the same
                    ' column layout.
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(2).Text)
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(3).Text)
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(4).Text)
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(5).Text)
                    '
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(6).Text)
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(7).Text)
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(8).Text)
                    lstTicket.Items(I).SubItems.Add(CajActual.lstTicket.Items(J).SubItems(9).Text)
                    '
                    lstTicket.Items(I).BackColor = IIf(CajActual.lstTicket.Items(J).SubItems(9).Text = "Si", System.Drawing.Color.FromArgb(255, 255, 160), System.Drawing.Color.White)
                    '
                    'Si en el ticket aparcado existe un concepto al que le han aplicado un precio especial
                    'debemos dejar el precio especial al pasarlo al ticket madre
                    lstTicket.Items(I).BackColor = IIf(CajActual.lstTicket.Items(J).BackColor.Name = System.Drawing.Color.FromArgb(255, 192, 192).Name, CajActual.lstTicket.Items(J).BackColor, lstTicket.Items(I).BackColor)
                    '
                    I = I + 1
                    '
                Next J
                '
                'Ahora borramos el ticket desaparcado
                If Len(CajActual.NumTicket) = 13 Then
                    ' Lines and header of the parked ticket are deleted only for a 13-character
                    ' number, the same length btnAparcar_Click requires when parking; rows are
                    ' deleted before the header.
                    EjecutaSQL("Delete FROM TicketsAparc WHERE NTicket='" & Replace(CajActual.NumTicket, "'", "''") & "'", True)
                    EjecutaSQL("Delete FROM CabTicketAparc WHERE NTicket='" & Replace(CajActual.NumTicket, "'", "''") & "'", True)
                End If
                '
                Calcular()
                ' Totals are recomputed and the merged ticket is saved at once, so the recovered
                ' rows don't live only on screen.
                GuardarTicket()
                '
            End If
            '
        End If
        '
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'PROPOSITO: IMPRIMIR EL TICKET
    '                                                               
    'LLAMADA:  
    '
    'PARAMETROS: 
    '
    'REMARKS: 
    '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub ImprimirTicket(ByVal TablaVenta As System.Windows.Forms.ListView, ByVal ImpDetIva As Boolean)
        ' Builds the whole ticket as one string of lines for a 40-column printer. The rows come
        ' from TablaVenta, and ImpDetIva adds a tax breakdown grouped by rate.
        Dim Ticket As String
        Dim I As Integer
        Dim Linea As String
        Dim L2 As String
        Dim L3 As String
        Dim ImpPVP() As Impues
        Dim J As Integer
        Dim Imp As String
        Dim Impres As Microsoft.Win32.RegistryKey
        '13/01/06 
        Ticket = " " & vbCrLf & " " & vbCrLf & Comun.Ticket.CabLin1 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin2 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin3 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin4 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin5 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin6 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin7 & vbCrLf & " " & vbCrLf & "TICKET Nº: " & Mid(lbNTicket.Text, 11) & vbCrLf & " " & vbCrLf & _
            "CANT. PRODUCTO" & Space(13) & "PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf
        '
        For I = 0 To TablaVenta.Items.Count - 1
            '
            'Rellenamos las cantidades con espacios
            Linea = TablaVenta.Items(I).Text
            ' Each item line is 4 + 1 + 20 + 1 + 6 + 1 + 7 = 40 characters (quantity, product cut
            ' to 20, unit price, line total), matching the dashed rule.
            Linea = RellenaCar(Linea, 4, " ")
            Ticket = Ticket & Linea & " "
            '
            L2 = Mid(TablaVenta.Items(I).SubItems(1).Text, 1, 20)
            'Rellenamos el producto con espacios
            L2 = RellenaCar2(L2, 20, " ")
            Ticket = Ticket & L2 & " "
            '
            'Rellenamos el importe con espacios
            L3 = Format(CDbl(IIf(TablaVenta.Items(I).BackColor.Name = System.Drawing.Color.FromArgb(255, 192, 192).Name, "0", IIf(IsNumeric(TablaVenta.Items(I).SubItems(2).Text), TablaVenta.Items(I).SubItems(2).Text, "0"))), DecimVenta)
            L3 = RellenaCar(L3, 6, " ")
            Ticket = Ticket & L3 & " "
            '
            'Rellenamos el IVA con espacios
            Imp = Format(CDbl(IIf(TablaVenta.Items(I).BackColor.Name = System.Drawing.Color.FromArgb(255, 192, 192).Name, "0", IIf(IsNumeric(TablaVenta.Items(I).SubItems(3).Text), TablaVenta.Items(I).SubItems(3).Text, "0"))), DecimVenta)
            ' The line total is sub-item 3, the same value later split into base and tax.
            Imp = RellenaCar(Imp, 7, " ")
            Ticket = Ticket & Imp & vbCrLf
            '
        Next I
        '
        '03/04/2006
        'PreImpresion de Tickets de Venta
        If PreImpresion Then
            '
            '26/04/2007
            Ticket = Ticket & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Mid(btnVenta.Text, 24), 14, ".") & vbCrLf
            '
        Else
            ' A pre-print shows the total held in btnVenta.Text after character 23, because the
            ' sale is not yet paid. A final ticket prints total, cash given and change, each
            ' padded with dots so every line is 38 characters (e.g. "CAMBIO: " 8 + 30).
            Ticket = Ticket & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(ResulVenta.Total, 14, ".") & vbCrLf & _
                "ENTREGA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 29, ".") & vbCrLf & _
                "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbCrLf
            '
            If ResulVenta.Pago = 1 Then
                '
                Ticket = Ticket & "PAGO: EFECTIVO" & vbCrLf
                '
            ElseIf ResulVenta.Pago = 2 Then
                '
                Ticket = Ticket & "PAGO: TARJETA(" & ResulVenta.Tarjeta & ")" & vbCrLf
                '
            End If
            '
        End If
        '
        If ImpDetIva = True Then
            '
            Ticket = Ticket & "----------------------------------------" & vbCrLf & " " & vbCrLf
            '
            Ticket = Ticket & "            DETALLE DE IVA" & vbCrLf & "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & vbCrLf
            '
            ReDim ImpPVP(10)
            '
            For I = 0 To TablaVenta.Items.Count - 1
                '
                If TablaVenta.Items(I).BackColor.Name = System.Drawing.Color.FromArgb(255, 192, 192).Name Then Continue For
                '
                J = 0
                '
                Do
                    '
                    Imp = PrecioSinIVA(TablaVenta.Items(I).SubItems(4).Text, TablaVenta.Items(I).SubItems(8).Text)
                    '
                    If IsNothing(ImpPVP(J).Impuestos) Then
                        '
                        ImpPVP(J).Impuestos = Imp
                        ' Each rate gets a slot: the first empty slot, or the one already holding
                        ' that rate. Base is total / (1 + rate/100), so a 12.10 total at 10 gives
                        ' base 11.00 and tax 1.10. Slots fill in order, so the first empty one
                        ' ends the search. Only indices 0 to 9 are searched, so at most ten
                        ' distinct rates are grouped.
                        ImpPVP(J).BaseImp = CDbl(TablaVenta.Items(I).SubItems(3).Text) / (1 + (CDbl(ImpPVP(J).Impuestos) / 100))
                        ImpPVP(J).Total = CDbl(TablaVenta.Items(I).SubItems(3).Text)
                        ImpPVP(J).CuotaIVA = CDbl(ImpPVP(J).Total) - CDbl(ImpPVP(J).BaseImp)
                        '
                        Exit Do
                        '
                    ElseIf ImpPVP(J).Impuestos = Imp Then
                        '
                        ImpPVP(J).BaseImp = CDbl(ImpPVP(J).BaseImp) + (CDbl(TablaVenta.Items(I).SubItems(3).Text) / (1 + (CDbl(ImpPVP(J).Impuestos) / 100)))
                        ' A repeated rate adds its base and total to the slot, and the tax is
                        ' rebuilt as their difference, so rounding is not carried line by line.
                        ImpPVP(J).Total = CDbl(ImpPVP(J).Total) + CDbl(TablaVenta.Items(I).SubItems(3).Text)
                        ImpPVP(J).CuotaIVA = CDbl(ImpPVP(J).Total) - CDbl(ImpPVP(J).BaseImp)
                        '
                        Exit Do
                        '
                    End If
                    '
                    J = J + 1
                    '
                Loop While J <= 9
                '
            Next I
            '
            J = 0
            '
            Do
                '
                If Not IsNothing(ImpPVP(J).Impuestos) Then
                    '
                    ImpPVP(J).BaseImp = RellenaCar(CDbl(TextoNumerico(ImpPVP(J).BaseImp, "0", -1)).ToString("0.00"), 8, " ")
                    Ticket = Ticket & ImpPVP(J).BaseImp & "   "
                    '
                    ImpPVP(J).Impuestos = RellenaCar(CDbl(TextoNumerico(ImpPVP(J).Impuestos, "0", -1)).ToString("0.00"), 6, " ")
                    Ticket = Ticket & ImpPVP(J).Impuestos & "   "
                    '
                    ImpPVP(J).CuotaIVA = RellenaCar(CDbl(TextoNumerico(ImpPVP(J).CuotaIVA, "0", -1)).ToString("0.00"), 8, " ")
                    Ticket = Ticket & ImpPVP(J).CuotaIVA & "   "
                    '
                    ImpPVP(J).Total = RellenaCar(CDbl(TextoNumerico(ImpPVP(J).Total, "0", -1)).ToString("0.00"), 8, " ")
                    ' Printing stops at the first empty slot, the same order in which the slots
                    ' were filled.
                    Ticket = Ticket & ImpPVP(J).Total & vbCrLf
                    '
                Else
                    '
                    Exit Do
                    '
                End If
                '
                J = J + 1
                '
            Loop While J <= 9
            '
        End If
        '
        Ticket = Ticket & "----------------------------------------" & vbCrLf & " " & vbCrLf
        '
        If Comun.Ticket.Vendedor = True Then
            '
            Ticket = Ticket & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbCrLf
            '
        End If
        '
        If Comun.Ticket.FechaHora = True Then
            '
            Ticket = Ticket & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf
            '
        End If
        '
        '03/04/2006
        'Impresión del Cliente en PreImpresion de Tickets
        If PreImpresion = False Then
            '
            '05/11/2005
            If Len(ResulVenta.Cliente) = 5 Then
                '
                Ticket = Ticket & "CLIENTE: " & ResulVenta.NomCliente & vbCrLf
                '
            End If
            '
        End If
        '
        '05/11/2005
        Ticket = Ticket & " " & vbCrLf & Comun.Ticket.Publicidad & vbCrLf & " " & vbCrLf & Comun.Ticket.Despedida & vbCrLf & " " & vbCrLf & _
        " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf
        '
        Ticket = QuitarAcentos(Ticket)
        '
        If Comun.Ticket.Cortador = True Then
            '
            Ticket = Ticket & Chr(CInt(Trim(Comun.Ticket.Corta1))) & Chr(CInt(Trim(Comun.Ticket.Corta2))) & Chr(CInt(Trim(Comun.Ticket.Corta3))) & Chr(CInt(Trim(Comun.Ticket.Corta4)))
            '
        End If
        '
        Err.Number = 0
        ' From here any failure, in the registry, the dialog or the printer, is skipped and the
        ' method simply ends.
        On Error Resume Next
        '
        If IsNothing(ImpresorasDef.Tickets) Then
            '
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            ' With no ticket printer set, the user picks one; cancelling prints nothing. A choice
            ' is saved under the current user's registry key (created if missing) and in
            ' ImpresorasDef.Tickets, so later calls skip the dialog.
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                '
                Impres = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                '
                If Impres Is Nothing Then
                    Impres = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                '
                If Impres IsNot Nothing Then
                    Impres.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Impres.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                '
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Ticket)
                '
            End If
            '
        Else
            '
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Ticket)
            '
        End If
        '
        On Error GoTo 0
        '
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'PROPOSITO: ABRIR EL CAJON
    '                                                               
    'LLAMADA:  
    '
    'PARAMETROS: 
    '
    'REMARKS: 
    '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub AbrirCajon()
        ' Builds the ten configured drawer codes into one string and sends it raw to the ticket
        ' printer.
        Dim Cajon As String
        Dim Impres As Microsoft.Win32.RegistryKey
        '
        '05/11/2005
        Cajon = Chr(CInt(Comun.Ticket.CodCajon1)) & Chr(CInt(Comun.Ticket.CodCajon2)) & Chr(CInt(Comun.Ticket.CodCajon3)) & Chr(CInt(Comun.Ticket.CodCajon4)) & Chr(CInt(Comun.Ticket.CodCajon5)) & Chr(CInt(Comun.Ticket.CodCajon6)) & Chr(CInt(Comun.Ticket.CodCajon7)) & Chr(CInt(Comun.Ticket.CodCajon8)) & Chr(CInt(Comun.Ticket.CodCajon9)) & Chr(CInt(Comun.Ticket.CodCajon10))
        '
        On Error Resume Next
        '
        If IsNothing(ImpresorasDef.Tickets) Then
            '
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            ' Same printer choice and storage as in ImprimirTicket. Here the codes are converted
            ' with CInt before the error handler is set, so a non-numeric code raises to the
            ' caller.
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                '
                Impres = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                '
                If Impres Is Nothing Then
                    Impres = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                '
                If Impres IsNot Nothing Then
                    Impres.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Impres.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                '
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Cajon)
                '
            End If
            '
        Else
            '
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Cajon)
            '
        End If
        '
        On Error GoTo 0
        '
    End Sub

    
    ''' <summary>
    ''' Opens the operations dialog for the current waiter. If that dialog changed CajaActual, the
    ''' on-screen ticket belonged to the old till, so the list is cleared, the shown total dropped,
    ''' a new number taken from SacarTicket and that till's ticket loaded.
    ''' </summary>
    Private Sub btnAcciones_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ----------------------------------------------------------------------------------------------------------------------------------------
        '
        '080303
        Dim CajaInicial As String
        Dim Oper As dlgOperTPVPub
        '
        '04/11/2005[DiscoTPV 2.02.11.00]
        CajaInicial = CajaActual
        '
        Oper = New dlgOperTPVPub
        '
        Oper.Owner = Me
        '
        '04/11/2005[DiscoTPV 2.02.11.00]
        Oper.Camarero = Mid(btnVendedor.Text, 18)
        '
        Oper.ShowDialog()
        '
        '04/11/2005[DiscoTPV 2.02.11.00]
        If CajaInicial <> CajaActual Then
            '
            If lstTicket.Items.Count > 0 Then
                lstTicket.Items.Clear()
            End If
            '
            '22102006
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)
            '
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargarTicket()
            '
        End If
    End Sub

    
    ''' <summary>
    ''' Toggles the pink no-charge mark on the one selected row; the waiter check reads two
    ''' characters after "   CAMARERO(F1): ". Colours are compared by Name, because a FromArgb
    ''' colour is not Equal to a named colour with the same ARGB. Calcular and GuardarTicket run
    ''' even when no single row is selected.
    ''' </summary>
    Private Sub btnNoCobrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ----------------------------------------------------------------------------------------------------------------------------------------
        '
        Dim Color As System.Drawing.Color
        ' ----------------------------------------------------------------------------------------------------------------------------------------
        '
        If lstTicket.SelectedItems.Count = 1 Then
            '
            '04/10/2005
            If Mid(btnVendedor.Text, 18, 2) = "" Then
                '
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
                '
            End If
            '
            Color = lstTicket.SelectedItems(0).BackColor
            '
            '[DiscoTPV 1.03]
            If Color.Name = System.Drawing.Color.FromArgb(255, 192, 192).Name Then
                ' Removing the mark restores the same colour rule used when rows are recovered:
                ' pale yellow when sub-item 9 is "Si", otherwise white.
                lstTicket.SelectedItems(0).BackColor = IIf(lstTicket.SelectedItems(0).SubItems(9).Text = "Si", System.Drawing.Color.FromArgb(255, 255, 160), System.Drawing.Color.White)
            Else
                lstTicket.SelectedItems(0).BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
            End If
            '
        End If
        '
        Calcular()
        GuardarTicket()
        '
    End Sub

    
    ''' <summary>
    ''' Switches the button between Navy and Brown, so its colour serves as a mode flag; any colour
    ''' other than Navy becomes Navy.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ----------------------------------------------------------------------------------------------------------------------------------------
        '
        Dim ValBtn As System.Drawing.Color
        '
        ValBtn = btnModificar.BackColor
        '[DiscoTPV 1.03]
        If ValBtn.Name = System.Drawing.Color.Navy.Name Then
            '
            btnModificar.BackColor = System.Drawing.Color.Brown
            '
        Else
            '
            btnModificar.BackColor = System.Drawing.Color.Navy
            '
        End If
    End Sub

    
    ''' <summary>
    ''' Parks the current ticket under the waiter code, then gives the form a fresh ticket number
    ''' and drops the shown total.
    ''' </summary>
    Private Sub btnAparcar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ----------------------------------------------------------------------------------------------------------------------------------------
        '
        '04/10/2005
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            '
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            ' An empty waiter label has nothing after character 17, so Mid returns "" and parking
            ' is refused.
            Exit Sub
            '
        End If
        '
        'Quitamos el If y ponemos el código dentro.
        If lstTicket.Items.Count > 0 Then
            '
            '100703
            If IsNumeric(Mid(btnVendedor.Text, 18, 2)) And Len(Mid(lbNTicket.Text, 11)) = 13 Then
                '
                AparcarTicket(CInt(Mid(btnVendedor.Text, 18, 2)), Mid(lbNTicket.Text, 11))
                ' The waiter code must be two numeric characters, e.g. "   CAMARERO(F1): 07 - ..."
                ' gives 7, and the ticket number after "VENTA Nº: " must be 13 characters, the
                ' length RecuperarTicket checks before deleting a parked ticket.
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                '
            Else
                '
                MsgBox("EL Nº DE CAMARERO O DE TICKET NO SON CORRECTOS", MsgBoxStyle.Exclamation)
                '
            End If
            '
        Else
            '
            MsgBox("NO SE PUEDE APARCAR UN TICKET SIN CONCEPTOS", MsgBoxStyle.Exclamation)
            '
        End If
    End Sub

End Class
