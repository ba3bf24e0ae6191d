' Builds a 40-column sales ticket as one plain-text string and sends it raw to the ticket printer,
' and handles the point-of-sale form's vendor, parking and mode buttons. The printing routine
' reads each row of lstTicket. A row whose BackColor equals FromArgb(-16192) counts as not
' charged: it prints with zero prices and is left out of the VAT breakdown. btnNoCobrar_Click
' toggles that colour and then recalculates. Most actions first read a two-character vendor code
' from position 18 of btnVendedor's caption, and stop when it is empty. The search box's KeyDown
' and KeyUp handlers share the EventoBuscar flag.
#Region " Imports "

Imports System.Math
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

#End Region

Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "

    ''' <summary>
    ''' Declared WithEvents so that PerformClick on it, as used by the search box's Enter handling,
    ''' raises its Click handler.
    ''' </summary>
    Friend WithEvents btnAñadir As System.Windows.Forms.Button

    ''' <summary>
    ''' Set by an Enter KeyDown in the search box and consumed by the following KeyUp. An Enter key
    ''' that went down before focus reached the box therefore does not add a product.
    ''' </summary>
    Private EventoBuscar As Boolean

    ''' <summary>
    ''' Builds the entire ticket text in memory and prints it in one call. Tickets is an optional
    ''' list of pending ticket numbers settled with this sale. The sign of CantidadCancelar picks
    ''' between the "collected" and "cancelled" wording. Totals and payment figures come from
    ''' ResulVenta.
    ''' </summary>
    Private Sub ImprimirTicketDet(ByVal Tickets() As String, ByVal CantidadCancelar As Double)

        ' ESTA FUNCION IMPRIME DIRECTAMENTE EL TICKET
        ' PARA ELLO ENVIA LA CADENA A LA IMPRESORA
        ' CON ESPACIOS PARA QUE QUEDEN ALINEADAS LAS COLUMNAS

        Dim MiTexto As String
        Dim Maylinea As String, Maycodigo As String, MayPVP, Cadena As String, Ak As String
        Dim Rstemporal As New DataSet, MiProducto() As frmTPVaEliminar.Impues
        Dim jj, kk As Integer
        Dim Multiplicador, EntregaEf, EntregaTj As String
        Dim objRegistryKey As Microsoft.Win32.RegistryKey
        Dim codbarras As String

        MiTexto = " " & vbNewLine & " " & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin1 & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin2 & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin3 & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin4 & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin5 & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin6 & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.CabLin7 & vbNewLine & " " & vbNewLine
        ' Mid from position 11 drops the ten-character "VENTA Nº: " prefix that this form writes
        ' into lbNTicket.
        MiTexto = MiTexto & "TICKET Nº: " & Mid(lbNTicket.Text, 11) & vbNewLine & " " & vbNewLine
        MiTexto = MiTexto & "CANT. PRODUCTO             PRECIO  TOTAL" & vbNewLine
        MiTexto = MiTexto & "----------------------------------------" & vbNewLine

        For jj = 0 To lstTicket.Items.Count - 1

            'Cantidad
            Maylinea = Me.lstTicket.Items.Item(jj).Text()
            ' Column widths 4 + 1 + 20 + 1 + 6 + 1 + 7 add up to 40, matching the dashed
            ' separator, so each product line fills exactly one printed row.
            Maylinea = ModuloComun.RellenaCar(Maylinea, 4, " ")
            MiTexto = MiTexto & Maylinea & " "

            ' Descripcion
            Maycodigo = Mid(Me.lstTicket.Items.Item(jj).SubItems(1).Text, 1, 20)
            Maycodigo = ModuloComun.RellenaCar2(Maycodigo, 20, " ")
            MiTexto = MiTexto & Maycodigo & " "

            ' Importe
            MayPVP = Format(CDbl(IIf(Me.lstTicket.Items.Item(jj).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", IIf(IsNumeric(Me.lstTicket.Items.Item(jj).SubItems(2).Text), Me.lstTicket.Items.Item(jj).SubItems(2).Text, "0"))), DecimVenta)
            MayPVP = ModuloComun.RellenaCar(MayPVP, 6, " ")
            MiTexto = MiTexto & MayPVP & " "
            ' IMPORTE FINAL
            Multiplicador = Format(CDbl(IIf(Me.lstTicket.Items.Item(jj).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", IIf(IsNumeric(Me.lstTicket.Items.Item(jj).SubItems(3).Text), Me.lstTicket.Items.Item(jj).SubItems(3).Text, "0"))), DecimVenta)
            Multiplicador = ModuloComun.RellenaCar(Multiplicador, 7, " ")
            MiTexto = MiTexto & Multiplicador & vbNewLine

            ' CONSULTA DE CODIGO DE BARRAS PARA TICKET
            Cadena = "SELECT * FROM CodigosBarrasT WHERE CodArticulo='" & Replace(Me.lstTicket.Items.Item(jj).SubItems(4).Text, "'", "''") & "' AND Talla='" & Replace(Me.lstTicket.Items.Item(jj).SubItems(7).Text, "'", "''") & "' AND Color='" & Replace(Me.lstTicket.Items.Item(jj).SubItems(9).Text, "'", "''") & "'"
            ModuloComun.ConsultaSQL(Cadena, Rstemporal, 20)
            ' The barcode sub-line is added only when a matching row exists. Otherwise the product
            ' has just its main line.
            If Rstemporal.Tables(0).Rows.Count > 0 Then
                codbarras = CStr(ModuloComun.ExtraeCampo(Rstemporal.Tables(0).Rows(0).Item("CodBarras"), "", "dd/MM/yy"))
                MiTexto = MiTexto & "     " & codbarras & " " & Me.lstTicket.Items.Item(jj).SubItems(7).Text & " " & Me.lstTicket.Items.Item(jj).SubItems(9).Text & vbNewLine
            End If

        Next
        ' FIN DE LINEA DE PRODUCTOS

        If ResulVenta.Pendiente > 0 Then
            If ResulVenta.Descuento > 0 Then
                MiTexto = MiTexto & " " & vbNewLine & "TOTAL CON IVA INCLUIDO: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & vbNewLine & "DESCUENTO: " & ModuloComun.RellenaCar(Format((ResulVenta.Total - ResulVenta.TotalDescuento), "0.00"), 27, ".") & vbNewLine & "TOTAL CON DESCUENTO: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & vbNewLine
            Else
                ' Without a discount, TotalDescuento is the figure printed as the total including
                ' VAT.
                MiTexto = MiTexto & " " & vbNewLine & "TOTAL CON IVA INCLUIDO: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & vbNewLine
            End If
        Else
            If ResulVenta.Descuento > 0 Then
                MiTexto = MiTexto & " " & vbNewLine & "TOTAL CON IVA INCLUIDO: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.Total), "0.00"), 14, ".") & vbNewLine & "DESCUENTO: " & ModuloComun.RellenaCar(Format((ResulVenta.Total - ResulVenta.TotalDescuento), "0.00"), 27, ".") & vbNewLine & "TOTAL CON DESCUENTO: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 17, ".") & vbNewLine
            Else
                MiTexto = MiTexto & " " & vbNewLine & "TOTAL CON IVA INCLUIDO: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.TotalDescuento), "0.00"), 14, ".") & vbNewLine
            End If
        End If

        MiTexto = MiTexto & "----------------------------------------" & vbNewLine & " " & vbNewLine
        MiTexto = MiTexto & "            DETALLE DE IVA" & vbNewLine
        MiTexto = MiTexto & "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & vbNewLine
        ' Eleven slots, indexes 0–10, though the loops below only use 0–9. Each filled slot holds
        ' one VAT rate with its accumulated base, tax and total.
        ReDim MiProducto(10)

        ' Groups the charged rows by VAT rate. Each row is matched against the slots in order
        ' until it finds its rate or an empty slot.
        For jj = 0 To lstTicket.Items.Count - 1
            ' Rows marked as not charged contribute nothing to the VAT summary, matching their
            ' zero prices above.
            If lstTicket.Items.Item(jj).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name Then Continue For
            kk = 0
            Do
                ' PrecioSinIVA receives the article, SubItems(6) and size, and its result is used
                ' as the rate key for grouping.
                Ak = PrecioSinIVA((lstTicket.Items.Item(jj).SubItems(4).Text), (lstTicket.Items.Item(jj).SubItems(6).Text), (lstTicket.Items.Item(jj).SubItems(7).Text))
                ' Slots are filled strictly in order, so the first empty slot means the rate has
                ' not been seen yet and the row opens a new group there.
                If IsNothing(MiProducto(kk).Impuestos) Then
                    ' Si la clase todavia no se ha rellenado
                    MiProducto(kk).Impuestos = Ak
                    ' The base is taken back out of a VAT-inclusive total. Example: a line total
                    ' of 121.00 at rate 21 gives a base of 121 / 1.21 = 100.00 and a tax of 21.00.
                    MiProducto(kk).BaseImp = Format(Math.Round(CType(lstTicket.Items.Item(jj).SubItems(3).Text, Double) / (1 + (CDbl(MiProducto(kk).Impuestos) / 100)), 2), "0.00")
                    MiProducto(kk).Total = Format(CType(lstTicket.Items.Item(jj).SubItems(3).Text, Double), "0.00")
                    MiProducto(kk).CuotaIVA = Format(Math.Round(CDbl(MiProducto(kk).Total) - CDbl(MiProducto(kk).BaseImp), 2), "0.00")
                    Exit Do
                Else
                    ' Si ya existe ese impuesto lo sumo a la clase
                    If MiProducto(kk).Impuestos = Ak Then
                        ' Adds the row's base to the group and rounds at each step. The tax is
                        ' recomputed as Total − Base, so base + tax always equals the printed
                        ' total.
                        MiProducto(kk).BaseImp = Format(Math.Round(CDbl(MiProducto(kk).BaseImp) + CType(lstTicket.Items.Item(jj).SubItems(3).Text, Double) / (1 + (CDbl(MiProducto(kk).Impuestos) / 100)), 2), "0.00")
                        MiProducto(kk).Total = Format(Math.Round(CDbl(MiProducto(kk).Total) + CType(lstTicket.Items.Item(jj).SubItems(3).Text, Double), 2), "0.00")
                        MiProducto(kk).CuotaIVA = Format(Math.Round(CDbl(MiProducto(kk).Total), 2) - CDbl(MiProducto(kk).BaseImp), "0.00")
                        Exit Do
                    End If
                End If
                ' If none of slots 0–9 match and none is empty, the loop ends without storing the
                ' row, and its amount is not counted in the VAT summary.
                kk = kk + 1
            Loop Until kk > 9
        Next

        ' Prints the groups in the order their rates first appeared. Printing stops at the first
        ' empty slot, which is valid because slots are filled contiguously.
        kk = 0
        Do
            If Not IsNothing(MiProducto(kk).Impuestos) Then
                ' The padded text overwrites the stored values. That is harmless here because
                ' MiProducto is local and is not read again after printing.
                MiProducto(kk).BaseImp = ModuloComun.RellenaCar(MiProducto(kk).BaseImp, 8, " ")
                MiTexto = MiTexto & MiProducto(kk).BaseImp & "   "
                MiProducto(kk).Impuestos = ModuloComun.RellenaCar(MiProducto(kk).Impuestos, 6, " ")
                MiTexto = MiTexto & MiProducto(kk).Impuestos & "   "
                MiProducto(kk).CuotaIVA = ModuloComun.RellenaCar(MiProducto(kk).CuotaIVA, 8, " ")
                MiTexto = MiTexto & MiProducto(kk).CuotaIVA & "   "
                MiProducto(kk).Total = ModuloComun.RellenaCar(MiProducto(kk).Total, 8, " ")
                MiTexto = MiTexto & MiProducto(kk).Total & vbNewLine
            Else
                Exit Do
            End If
            kk = kk + 1
        Loop Until kk > 9
        MiTexto = MiTexto & "----------------------------------------" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine

        ' When Tickets is Nothing, the whole settled-tickets section, including the amount line,
        ' is left out.
        If Not IsNothing(Tickets) Then
            MiTexto = MiTexto & "TICKETS PENDIENTES CANCELADOS: " & vbNewLine & _
            " " & vbNewLine & _
            "Nº TICKET                               " & vbNewLine & _
            "----------------------------------------" & vbNewLine

            For jj = 0 To Tickets.Length - 1
                Maylinea = Tickets(jj)
                MiTexto = MiTexto & Maylinea & vbNewLine
            Next

            ' A positive amount prints as collected. Zero or a negative amount goes to the
            ' cancelled line, where the negation prints it as a positive figure, so −15 shows as
            ' 15.00.
            If CantidadCancelar > 0 Then
                MiTexto += "IMPORTE COBRADO: " & ModuloComun.RellenaCar(Format(CantidadCancelar, "0.00"), 21, ".") & vbNewLine
            Else
                MiTexto += "IMPORTE CANCELADO: " & ModuloComun.RellenaCar(Format(-CantidadCancelar, "0.00"), 19, ".") & vbNewLine
            End If
            MiTexto = MiTexto & "----------------------------------------" & vbNewLine
        End If

        ' Saco el total con impuestos, el efectivo, la tarjeta y el cambio
        If ResulVenta.Pendiente > 0 Then
            ' Non-numeric cash or card entries print as 0.00 instead of failing in CDbl.
            EntregaEf = Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00")
            EntregaTj = Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00")
            MiTexto = MiTexto & "TOTAL A PAGAR: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & vbNewLine & "ENTREGA EFECTIVO: " & ModuloComun.RellenaCar(EntregaEf, 20, ".") & vbNewLine & "ENTREGA TARJETA: " & ModuloComun.RellenaCar(EntregaTj, 21, ".") & vbNewLine & "PENDIENTE: " & ModuloComun.RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Pendiente), ResulVenta.Pendiente, "0")), "0.00"), 27, ".") & vbNewLine
        Else
            EntregaEf = Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaEfectivo), ResulVenta.EntregaEfectivo, "0")), "0.00")
            EntregaTj = Format(CDbl(IIf(IsNumeric(ResulVenta.EntregaTarjeta), ResulVenta.EntregaTarjeta, "0")), "0.00")
            MiTexto = MiTexto & "TOTAL A PAGAR: " & ModuloComun.RellenaCar(Format(CDbl(ResulVenta.TotalPagar), "0.00"), 23, ".") & vbNewLine & "ENTREGA EFECTIVO: " & ModuloComun.RellenaCar(EntregaEf, 20, ".") & vbNewLine & "ENTREGA TARJETA: " & ModuloComun.RellenaCar(EntregaTj, 21, ".") & vbNewLine & "CAMBIO: " & ModuloComun.RellenaCar(Format(CDbl(IIf(IsNumeric(ResulVenta.Cambio), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbNewLine
        End If

        MiTexto = MiTexto & "----------------------------------------" & vbNewLine

        If Comun.Ticket.Vendedor Then
            ' Mid from position 18 to the end prints the vendor code and whatever follows it in
            ' the button caption.
            MiTexto = MiTexto & "LE ATENDIO: " & Mid(btnVendedor.Text, 18) & vbNewLine
        End If

        If Comun.Ticket.FechaHora Then
            MiTexto = MiTexto & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbNewLine
        End If

        ' Client details print only when the client code is exactly five characters long.
        If Len(ResulVenta.Cliente) = 5 Then
            MiTexto = MiTexto & "CLIENTE: " & ResulVenta.Cliente & vbNewLine
            MiTexto = MiTexto & ResulVenta.NomCliente & vbNewLine
        End If

        MiTexto = MiTexto & " " & vbNewLine & " " & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.Publicidad & vbNewLine & " " & vbNewLine
        MiTexto = MiTexto & Comun.Ticket.Despedida & vbNewLine & " " & vbNewLine
        MiTexto = MiTexto & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine

        ' Quitar caracteres extraños que me da la impresora
        ' ACENTOS Y CARACTERES ESPECIALES
        MiTexto = ModuloComun.QuitarAcentos(MiTexto)

        If Comun.Ticket.Cortador Then
            ' Each cutter setting is trimmed and converted with Chr, and the resulting characters
            ' are appended after all the printable text.
            MiTexto = MiTexto & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        Err.Number = 0
        ' From here to On Error GoTo 0, any error in the printer dialog, registry access or
        ' sending is ignored and execution moves to the next statement. A failed print gives no
        ' message.
        On Error Resume Next
        ' With no stored ticket printer, the user picks one. The choice is saved under the current
        ' user's registry key and in ImpresorasDef.Tickets, so later tickets print without asking.
        ' Cancelling the dialog prints nothing.
        If IsNothing(ImpresorasDef.Tickets) Then
            ' VOLVEMOS A PREGUNTAR POR LA IMPRESORA PORQUE SE HA LIADO
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = DialogResult.OK Then
                ' Opened writable because SetValue follows. When the key is missing it is created
                ' on the next line.
                objRegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras", True)
                ' SI NO EXISTE LA CLAVE DEL REGISTRO, CREARLA
                If objRegistryKey Is Nothing Then objRegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\Impresoras")
                If Not objRegistryKey Is Nothing Then
                    'GUARDAR LA NUEVA IMPRESORA EN EL REGISTRO
                    objRegistryKey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Call objRegistryKey.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' ENVIAR CADENA A LA IMPRESORA SELECCIONADA
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, MiTexto)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, MiTexto)
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Enter in the price field triggers the same action as pressing btnPasar.
    ''' </summary>
    Private Sub lbPrecio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbPrecio.KeyUp
        'Comprobamos si ha pulsado la tecla ENTER(13)
        If e.KeyCode = Keys.Enter Then btnPasar.PerformClick()
    End Sub

    Private Sub txtRefFab_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModuloComun.FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTickets.Click
        ' The vendor code sits at positions 18–19 of the button caption. An empty result means no
        ' vendor has been selected, and the tickets dialog is not opened.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' ABRIR LA VENTANA DE TICKETS

        Dim frmTickets As New dlgTickets
        frmTickets.Owner = Me
        frmTickets.ShowDialog()
        ' After the modal dialog closes, the label is rebuilt from SacarTicket, so it shows the
        ' current ticket number whatever the dialog did.
        lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub frmTPV_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'ABRIR LA VENTANA DE TICKETS
        Dim frmTickets As New dlgTickets
        frmTickets.Owner = Me
        frmTickets.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggling the marker colour changes how the row is priced. Calcular runs afterwards, and on
    ''' every click even when no single row is selected, so the totals always reflect the current
    ''' marks.
    ''' </summary>
    Private Sub btnNoCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoCobrar.Click

        ' ESTA FUNCION INVIERTE EL COLOR DE LA FILA SELECCIONADA
        ' PARA OPERAR O NO CON SU PRECIO

        Dim colorTexto As Color

        If Me.lstTicket.SelectedItems.Count = 1 Then
            If Mid(btnVendedor.Text, 18, 2) = "" Then
                MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'RECOJO ESE PUNTO, LEO EL NOMBRE DEL COLOR QUE TIENE
            colorTexto = Me.lstTicket.SelectedItems.Item(0).BackColor

            ' Colours are compared by Name. For colours built with FromArgb the name is derived
            ' from the ARGB value, so this compares the actual colour.
            If colorTexto.Name = Color.FromArgb(-16192).Name Then
                'ESTA MARCADA, LA PONEMOS EN BLANCO
                Me.lstTicket.SelectedItems.Item(0).BackColor = Color.FromArgb(-1)
            Else
                'NO ESTA MARCADA, LA MARCAMOS
                Me.lstTicket.SelectedItems.Item(0).BackColor = Color.FromArgb(-16192)
            End If
        End If

        Call Calcular()
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Navy is the "off" state of the four mode buttons, so this resets every mode and clears the
    ''' search box.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'BOTON CANCELAR LA OPERACION
        'BORRAR CAMPOS
        btnCantidad.BackColor = Color.Navy
        btnModificar.BackColor = Color.Navy
        btnAlmacen.BackColor = Color.Navy
        btnDescripcion.BackColor = Color.Navy
        txtBuscarCodigo.Text = ""
        txtBuscarCodigo.Focus()
    End Sub

    Private Sub btnCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Navy and Brown work as an off/on flag. Comparing by Name tests which of the two the
        ' button currently shows.
        If btnCantidad.BackColor.Name = Color.Navy.Name Then
            btnCantidad.BackColor = Color.Brown
        Else
            btnCantidad.BackColor = Color.Navy
        End If
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If btnModificar.BackColor.Name = Color.Navy.Name Then
            btnModificar.BackColor = Color.Brown
        Else
            btnModificar.BackColor = Color.Navy
        End If
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub txtBuscarCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModuloComun.FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtBuscarCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'LLAMADA DE LA RUTINA DE LECTOR

        'Comprobamos si ha pulsado la tecla ENTER(13)
        If e.KeyCode = Keys.Enter Then
            ' Both branches clear the flag. Only an Enter whose KeyDown set the flag reaches the
            ' add button, and e.Handled stops the key being processed further.
            If EventoBuscar = False Then
                EventoBuscar = False
            Else
                EventoBuscar = False
                e.Handled = True
                btnAñadir.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtBuscarCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Records that Enter went down inside this box so that the KeyUp handler will act on it.
        If e.KeyCode = Keys.Enter Then EventoBuscar = True
    End Sub

    Private Sub btnAlmacen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If btnAlmacen.BackColor.Name = Color.Navy.Name Then
            btnAlmacen.BackColor = Color.Brown
        Else
            btnAlmacen.BackColor = Color.Navy
        End If
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnDescripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If btnDescripcion.BackColor.Name = Color.Navy.Name Then
            btnDescripcion.BackColor = Color.Brown
        Else
            btnDescripcion.BackColor = Color.Navy
        End If
        ModuloComun.SetFocus2(txtBuscarCodigo)

    End Sub

    Private Sub btnAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lstTicket.Items.Count > 0 Then
            ' Parking needs a numeric vendor code and a 13-character ticket number, the part of
            ' lbNTicket after its prefix.
            If IsNumeric(Mid(btnVendedor.Text, 18, 2)) And Len(Mid(lbNTicket.Text, 11)) = 13 Then
                'EL APARCADO DE VENTA ANTES DE AÑADIR UN PRODUCTO A LA LISTA ES PORQUE HAY QUE
                'OTORGARLE EL NUMERO DE TICKET Y PARA ESO LO DA "BUSCARCODIGO". ADEMAS
                'AL BUSCAR CODIGO TAMBIEN HACE LECTURA DEL CONCEPTO Y LO INTRODUCE EN EL LISTBOX
                AparcarTicket(Mid(btnVendedor.Text, 18, 2), Mid(lbNTicket.Text, 11))
                ' Truncating to 33 characters drops whatever was appended to the sale button's
                ' caption beyond its base text.
                btnVenta.Text = Mid(btnVenta.Text, 1, 33)
                ' After parking, a fresh ticket number is fetched so the next sale does not reuse
                ' the parked one.
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Else
                'QUE AVISE DE QUE EL Nº DE VENDEDOR O DE TICKET NO ES CORRECTO
                MsgBox("EL Nº DE VENDEDOR O DE TICKET NO SON CORRECTOS", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("NO SE PUEDE APARCAR UN TICKET SIN CONCEPTOS", MsgBoxStyle.Exclamation)
        End If
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnDesAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'SI HAY ALGUNO APARCADO EN LA TABLA CABTICKETAPARC
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim StSql As String
        Dim ExisteAparc As Boolean, DsAparc As New DataSet

        ExisteAparc = False
        ' Only checks whether this vendor has any parked ticket. The retrieval itself happens in
        ' RecuperarTicket.
        StSql = "SELECT Nticket FROM CabTicketAparc WHERE Vendedor='" & Replace(Mid(btnVendedor.Text, 18, 2), "'", "''") & "'"
        ModuloComun.ConsultaSQL(StSql, DsAparc, 20)
        If DsAparc.Tables(0).Rows.Count > 0 Then ExisteAparc = True
        If ExisteAparc = False Then
            MsgBox("NO EXISTEN TICKETS APARCADOS PARA EL VENDEDOR '" & Mid(btnVendedor.Text, 18), MsgBoxStyle.Information)
            Exit Sub
        End If

        'DESAPARCAR EL TICKET DEL VENDEDOR
        If IsNumeric(Mid(btnVendedor.Text, 18, 2)) Then
            RecuperarTicket(Mid(btnVendedor.Text, 18, 2))
        End If

        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

#End Region

End Class
