' Turns the current sale into raw text for the ticket printer, sends drawer-opening codes, and
' handles the cash-register buttons on this night-bar form: changing till, marking lines as not
' charged, parking and recovering tickets, and filling the product button grid. ImprimirTicket and
' AbrirCajon find the printer the same way. When ImpresorasDef.Tickets is Nothing, the user picks
' a printer. Its name is saved in the current-user registry and in ImpresorasDef.Tickets, so later
' calls skip the dialog. A sale line whose BackColor matches Color.FromArgb(-16192) counts as not
' charged; btnNoCobrar_Click toggles that colour and ImprimirTicket reads it.
Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the last product button filled by CargarArticulosNoche, or -1 when the query
    ''' returns no rows.
    ''' </summary>
    Private MaxArticulo As Integer
    ''' <summary>
    ''' Index of the first product button filled by CargarArticulosNoche; it is always set to 0.
    ''' </summary>
    Private MinArticulo As Integer
    ''' <summary>
    ''' Holds the rows returned by the article query in CargarArticulosNoche, in the same order as
    ''' the buttons.
    ''' </summary>
    Private DatosArticulos As DataSet

    Friend WithEvents Impresoras As System.Windows.Forms.PrintDialog
    Friend WithEvents lbProductos As System.Windows.Forms.Label
    Friend WithEvents PanelArticulos As System.Windows.Forms.Panel

    ''' <summary>
    ''' Each sale line is one 40-character row: quantity (4) + space + product (20) + space + price
    ''' (6) + space + total (7) = 40. That matches the width of the header and the dashed rules.
    ''' SubItems(0) to (3) hold quantity, product, price and line total; SubItems(4) and (8) feed
    ''' the VAT grouping.
    ''' </summary>
    Private Sub ImprimirTicket(ByVal TablaVenta As ListView, ByVal ImpDetIva As Boolean)
        ' Rutina para imprimir el Ticket

        Dim Texto As String
        Dim i As Integer
        Dim arti As String
        Dim pre As String
        Dim tot As String
        Dim Impues() As Impues
        Dim indice As Integer
        Dim baseImp As String
        Dim K As Microsoft.Win32.RegistryKey


        Texto = " " & vbCrLf & " " & vbCrLf
        Texto = Texto & Ticket.CabLin1 & vbCrLf
        Texto = Texto & Ticket.CabLin2 & vbCrLf
        Texto = Texto & Ticket.CabLin3 & vbCrLf
        Texto = Texto & Ticket.CabLin4 & vbCrLf
        Texto = Texto & Ticket.CabLin5 & vbCrLf
        Texto = Texto & Ticket.CabLin6 & vbCrLf
        Texto = Texto & Ticket.CabLin7 & vbCrLf _
            & " " & vbCrLf & "TICKET Nº: " & Mid(lbNTicket.Text, 11) _
            & vbCrLf & " " & vbCrLf & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf _
            & "----------------------------------------" & vbCrLf

        For i = 0 To TablaVenta.Items.Count - 1
            ' Obtener el artículo
            arti = TablaVenta.Items(i).Text
            arti = RellenaCar(arti, 4, " ")
            'Obtener el producto
            Texto = Texto & arti & " "
            ' The product name is cut to 20 characters first, so a long name cannot push the price
            ' and total columns out of line.
            pre = Mid(TablaVenta.Items(i).SubItems(1).Text, 1, 20)
            pre = RellenaCar2(pre, 20, " ")
            Texto = Texto & pre & " "


            ' Lines that are not charged print a price of 0. Non-numeric text also becomes 0
            ' instead of making CDbl throw.
            tot = Format(CDbl(IIf(TablaVenta.Items(i).BackColor.Name = (Color.FromArgb(-16192)).Name, "0", IIf(IsNumeric(TablaVenta.Items(i).SubItems(2).Text), TablaVenta.Items(i).SubItems(2).Text, "0"))), DecimVenta)

            tot = RellenaCar(tot, 6, " ")
            Texto = Texto & tot & " "

            tot = Format(CDbl(IIf(TablaVenta.Items(i).BackColor.Name = (Color.FromArgb(-16192)).Name, "0", IIf(IsNumeric(TablaVenta.Items(i).SubItems(3).Text), TablaVenta.Items(i).SubItems(3).Text, "0"))), DecimVenta)

            tot = RellenaCar(tot, 7, " ")
            Texto = Texto & tot & vbCrLf

        Next
        ' In a pre-print only the total is shown, read from btnVenta.Text after its fixed
        ' 23-character label. The label "TOTAL CON IVA INCLUIDO: " (24) plus a 14-character field
        ' gives 38. "ENTREGA: " (9) + 29 and "CAMBIO: " (8) + 30 also give 38, so the three values
        ' end in the same column.
        If PreImpresion Then
            Texto = Texto & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(Mid(btnVenta.Text, 24), 14, ".") & vbCrLf
        Else
            Texto = Texto & " " & vbCrLf & "TOTAL CON IVA INCLUIDO: " & RellenaCar(ResulVenta.Total, 14, ".") & vbCrLf _
                & "ENTREGA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00"), 29, ".") & vbCrLf _
                & "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbCrLf
            ' Pago 1 prints cash and 2 prints the card name; any other value prints no payment
            ' line.
            If ResulVenta.Pago = 1 Then
                Texto = Texto & "PAGO: EFECTIVO" & vbCrLf
            ElseIf ResulVenta.Pago = 2 Then
                Texto = Texto & "PAGO: TARJETA(" & ResulVenta.Tarjeta & ")" & vbCrLf
            End If
        End If

        If ImpDetIva Then
            Texto = Texto & "----------------------------------------" & vbCrLf & " " & vbCrLf
            Texto = Texto & "            " & "DETALLE DE IVA" & vbCrLf
            Texto = Texto & "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & vbCrLf
            ' Ciclo para calcular los distintos impuestos.
            ReDim Impues(10)
            For i = 0 To TablaVenta.Items.Count - 1
                ' Uncharged lines print as 0 and are left out of the summary.
                If TablaVenta.Items(i).BackColor.Name = (Color.FromArgb(-16192)).Name Then Continue For
                'Obtener Estado de Impuesto
                For indice = 0 To 9
                    ' The value from PrecioSinIVA is the rate that is stored in Impuestos and
                    ' matched against; it prints under IVA(%).
                    baseImp = PrecioSinIVA(TablaVenta.Items(i).SubItems(4).Text, TablaVenta.Items(i).SubItems(8).Text)
                    If IsNothing(Impues(indice).Impuestos) Then
                        Impues(indice).Impuestos = baseImp
                        ' The base is taken out of the VAT-inclusive total: a total of 12.10 at
                        ' rate 21 gives 12.10 / 1.21 = 10.00, so the tax amount is 2.10.
                        Impues(indice).BaseImp = CDbl(TablaVenta.Items(i).SubItems(3).Text) / (1 + (CDbl(Impues(indice).Impuestos) / 100))
                        Impues(indice).Total = CDbl(TablaVenta.Items(i).SubItems(3).Text)
                        Impues(indice).CuotaIVA = CDbl(Impues(indice).Total) - CDbl(Impues(indice).BaseImp)
                        Exit For
                    ElseIf Impues(indice).Impuestos = baseImp Then
                        ' Base and total build up per rate, and the tax amount is worked out again
                        ' from the sums each time.
                        Impues(indice).BaseImp = CDbl(Impues(indice).BaseImp) + (CDbl(TablaVenta.Items(i).SubItems(3).Text) / (1 + (CDbl(Impues(indice).Impuestos) / 100)))
                        Impues(indice).Total = CDbl(Impues(indice).Total) + CDbl(TablaVenta.Items(i).SubItems(3).Text)
                        Impues(indice).CuotaIVA = CDbl(Impues(indice).Total) - CDbl(Impues(indice).BaseImp)
                        Exit For
                    End If
                Next
            Next
            ' Slots fill in order, so the first empty slot marks the end of the list. Each field
            ' is replaced by its padded text (widths 8, 6, 8, 8) before it is added.
            For indice = 0 To 9
                If Not IsNothing(Impues(indice).Impuestos) Then
                    Impues(indice).BaseImp = RellenaCar(CDbl(TextoNumerico(Impues(indice).BaseImp, "0", -1)).ToString("0.00"), 8, " ")
                    Texto = Texto & Impues(indice).BaseImp & "   "
                    Impues(indice).Impuestos = RellenaCar(CDbl(TextoNumerico(Impues(indice).Impuestos, "0", -1)).ToString("0.00"), 6, " ")
                    Texto = Texto & Impues(indice).Impuestos & "   "
                    Impues(indice).CuotaIVA = RellenaCar(CDbl(TextoNumerico(Impues(indice).CuotaIVA, "0", -1)).ToString("0.00"), 8, " ")
                    Texto = Texto & Impues(indice).CuotaIVA & "   "
                    Impues(indice).Total = RellenaCar(CDbl(TextoNumerico(Impues(indice).Total, "0", -1)).ToString("0.00"), 8, " ")
                    Texto = Texto & Impues(indice).Total & vbCrLf
                Else
                    Exit For
                End If
            Next
        End If

        Texto = Texto & "----------------------------------------" & vbCrLf & " " & vbCrLf
        If Ticket.Vendedor Then
            Texto = Texto & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbCrLf
        End If
        If Ticket.FechaHora Then
            Texto = Texto & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf
        End If
        If Not PreImpresion Then
            ' The customer name prints only when the customer code is exactly five characters
            ' long.
            If Len(ResulVenta.Cliente) = 5 Then
                Texto = Texto & "CLIENTE: " & ResulVenta.NomCliente & vbCrLf
            End If
        End If
        ' The trailing blank lines feed the paper past the tear or cut position.
        Texto = Texto & " " & vbCrLf & Ticket.Publicidad & vbCrLf & " " & vbCrLf & Ticket.Despedida & vbCrLf _
            & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf
        ' si hay que cortar el papel, siempre al final, mandaremos el comando de cortado.
        Texto = QuitarAcentos(Texto)
        ' The cut codes are added after QuitarAcentos, so the accent removal cannot change the
        ' control bytes. Each Corta field is a decimal code turned into one character.
        If Ticket.Cortador Then
            Texto = Texto & Chr(CInt(Trim(Ticket.Corta1))) & Chr(CInt(Trim(Ticket.Corta2))) & Chr(CInt(Trim(Ticket.Corta3))) & Chr(CInt(Trim(Ticket.Corta4)))
        End If
        ' From here on, any registry or printing error is ignored and the method just ends; the
        ' caller gets no signal.
        Err.Number = 0
        ' Mandamos imprimir.
        On Error Resume Next
        ' If the user cancels the dialog, nothing prints and the setting stays Nothing, so the
        ' next print asks again.
        If IsNothing(ImpresorasDef.Tickets) Then
            ' Elegir impresora de tickets
            Impresoras.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                K = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If K Is Nothing Then
                    K = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not K Is Nothing Then
                    K.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    K.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' The printer name that was chosen goes to SendStringToPrinter directly; it is not
                ' read back from the registry.
                Comun.RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Texto)
            End If
        Else
            Comun.RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sends ten configured codes raw to the ticket printer, using the same printer search and
    ''' registry saving as ImprimirTicket. A change to one copy of that logic must be made in both.
    ''' </summary>
    Private Sub AbrirCajon()
        ' Este procedimiento lo que hace es enviar a la impresora de Tickets un comando de codigo ASCII para que se abra el cajón.
        Dim Texto As String
        Dim K As Microsoft.Win32.RegistryKey

        ' CInt runs before error trapping is turned on, so a code that is not numeric raises to
        ' the caller and nothing is sent.
        Texto = Chr(CInt(Ticket.CodCajon1)) & Chr(CInt(Ticket.CodCajon2)) & Chr(CInt(Ticket.CodCajon3)) & Chr(CInt(Ticket.CodCajon4)) & Chr(CInt(Ticket.CodCajon5)) & Chr(CInt(Ticket.CodCajon6)) & Chr(CInt(Ticket.CodCajon7)) & Chr(CInt(Ticket.CodCajon8)) & Chr(CInt(Ticket.CodCajon9)) & Chr(CInt(Ticket.CodCajon10))

        ' Mandamos imprimir.
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            ' Elegir impresora de tickets
            Impresoras.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                K = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If K Is Nothing Then
                    K = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not K Is Nothing Then
                    K.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    K.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                Comun.RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Texto)
            End If
        Else
            Comun.RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

    ' Abre el módulo central
    Private Sub btnAcciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcciones.Click
        ' The till is saved before the dialog so the code can tell whether the dialog switched it.
        Dim CajaAntes As String
        CajaAntes = Comun.CajaActual
        Dim axOperTPV As New dlgOperTPVPub
        With axOperTPV
            .Owner = Me
            .Camarero = Mid(btnVendedor.Text, 18)
            .ShowDialog()
        End With
        ' After a till change the ticket in progress is dropped, its amount is cut from btnVenta,
        ' and a new number is fetched and loaded.
        If CajaAntes <> Comun.CajaActual Then
            ' Limpiamos ticket
            If lstTicket.Items.Count > 0 Then
                lstTicket.Items.Clear()
            End If
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargarTicket()
        End If
    End Sub

    ''' <summary>
    ''' Runs only with exactly one line selected and a waiter shown from character 18 of
    ''' btnVendedor. Calcular and GuardarTicket run even when nothing is selected.
    ''' </summary>
    Private Sub btnNoCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoCobrar.Click
        Dim Pintar As Color

        If lstTicket.SelectedItems.Count = 1 Then
            If Mid(btnVendedor.Text, 18, 2) = "" Then
                MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Pintar = lstTicket.SelectedItems(0).BackColor
            If Pintar.Name = (Color.FromArgb(-16192)).Name Then
                ' When a line is marked charged again, it gets the Color.FromArgb(-96) colour if
                ' SubItems(9) is "Si", otherwise white.
                lstTicket.SelectedItems(0).BackColor = IIf(lstTicket.SelectedItems(0).SubItems(9).Text = "Si", Color.FromArgb(-96), Color.White)
            Else
                lstTicket.SelectedItems(0).BackColor = Color.FromArgb(-16192)
            End If

        End If
        Calcular()
        GuardarTicket()
    End Sub

    Private Sub btnAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lstTicket.Items.Count > 0 Then
            ' Parking needs a numeric two-character waiter code and a ticket number of exactly 13
            ' characters. The label then moves on to a new number.
            If IsNumeric(Mid(btnVendedor.Text, 18, 2)) And Len(Mid(lbNTicket.Text, 11)) = 13 Then
                AparcarTicket(CInt(Mid(btnVendedor.Text, 18, 2)), Mid(lbNTicket.Text, 11))
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Else
                MsgBox("EL Nº DE CAMARERO O DE TICKET NO SON CORRECTOS", MsgBoxStyle.Exclamation)
            End If

        Else
            MsgBox("NO SE PUEDE APARCAR UN TICKET SIN CONCEPTOS", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnDesAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim tieneTickets As Boolean = False
        Dim Tickets As DataSet = New DataSet
        ' A parked ticket belongs to this till when the first character of its number equals
        ' CajaActual; quotes are doubled so the value cannot break the SQL string.
        ConsultaSQL("SELECT Nticket FROM CabTicketAparc WHERE SUBSTRING(Nticket,1,1)='" & Replace(CajaActual, "'", "''") & "'", Tickets)
        If Tickets.Tables(0).Rows.Count > 0 Then
            tieneTickets = True
        End If
        If Not tieneTickets Then
            MsgBox("NO HAY TICKETS APARCADOS", MsgBoxStyle.Information)
        Else
            RecuperarTicket()
        End If
    End Sub

    ''' <summary>
    ''' Fills the panel's buttons in panel child order with active night articles, sorted by trimmed
    ''' name. It stops when the buttons run out, so rows past the last button are not shown.
    ''' </summary>
    Private Sub CargarArticulosNoche()
        lbProductos.Text = "PRODUCTOS"
        Dim VueltaArt As Integer
        Dim img As Image
        Dim drT As DataRow

        Dim Cadena As String
        Cadena = ""
        lbProductos.Text = lbProductos.Text
        ConsultaSQL("SELECT LTRIM(Articulos.Nombre),Articulos.CodArticulo,ImagenesArt.Imagen,Articulos.CFondoBoton,Articulos.CTextoBoton FROM Articulos LEFT OUTER JOIN ImagenesArt ON Articulos.CodArticulo = ImagenesArt.CodArticulo WHERE IsNull(Descatalogado,0)=0 AND Articulos.noche='1' ORDER BY LTRIM(Articulos.Nombre)", DatosArticulos)
        OcultarBotonesArticulos()
        VueltaArt = 0
        MinArticulo = VueltaArt
        For Each drT In DatosArticulos.Tables(0).Rows
            PanelArticulos.Controls(VueltaArt).Text = ExtraeCampo(drT(0))
            PanelArticulos.Controls(VueltaArt).Tag = ExtraeCampo(drT(1))
            ' If a colour field is empty, the value passed to ExtraeCampo as its second argument
            ' (-1 for the background, -16777216 for the text) is used instead.
            PanelArticulos.Controls(VueltaArt).BackColor = Color.FromArgb(ExtraeCampo(drT(3), -1))
            PanelArticulos.Controls(VueltaArt).ForeColor = Color.FromArgb(ExtraeCampo(drT(4), CType(-16777216, Integer)))
            ' recuperar Imagen
            img = LeerImagenSQL(drT(2))
            If Not img Is Nothing Then
                Try
                    ' Images are scaled to 60 by 65. If scaling or assigning fails, the button
                    ' keeps its text and no image.
                    img = TamañoImagen(img, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(VueltaArt).Name, img)
                Catch ex As Exception

                End Try
            End If
            PanelArticulos.Controls(VueltaArt).Visible = True
            VueltaArt = VueltaArt + 1
            If VueltaArt = PanelArticulos.Controls.Count Then
                Exit For
            End If
        Next
        ' If no rows are returned, VueltaArt is still 0 here, so MaxArticulo becomes -1.
        MaxArticulo = VueltaArt - 1
    End Sub
End Class
