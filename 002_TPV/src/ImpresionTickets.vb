' Turns sales stored in the database into fixed-width plain-text receipts for a 40-column ticket
' printer and sends them as raw text. Each public printing routine follows the same steps: it
' optionally prints the logo through PruebaCabecera, then queries header, line and payment rows
' with ConsultaSQL and pads each field into columns. It then adds the shop header, advertising,
' farewell and blank lines from Comun.Ticket, strips accents, appends the cutter codes and hands
' the string to RawPrinterHelper.SendStringToPrinter. The ticket printer name is shared state in
' ImpresorasDef.Tickets; when it is Nothing the user picks a printer, and the choice is written to
' the current user's registry and to ImpresorasDef.Tickets so later calls print without asking.
' The logo goes through CargarImagen, TamañoImagenTicket and ImprimirCabeceraTicket as a separate
' PrintDocument job that starts before the text job.
Imports System.Drawing.Printing
Imports Microsoft.Win32

Module ImpresionTickets
    ''' <summary>
    ''' Holds the logo last decoded by CargarImagen; every call replaces it, and it is Nothing when
    ''' the configuration has no readable picture.
    ''' </summary>
    Dim Imagen1 As Image

    ''' <summary>
    ''' Rescales Imagen into a new bitmap of Ancho by Alto pixels that the caller owns. The
    ''' parameters come height first while Bitmap takes width first, so ImprimirCabeceraTicket's
    ''' (110, 220) gives a picture 220 pixels wide and 110 high. The input is copied and the copy
    ''' disposed; the input image itself is left to the caller.
    ''' </summary>
    Public Function TamañoImagenTicket(ByVal Imagen As Image, ByVal Alto As Integer, ByVal Ancho As Integer) As Image

            'Guardar el tamaño de la imagen original
            Dim Imagen2 As New Bitmap(Imagen)
            'Crear una imagen del tamaño indicado en los parámetros
            Dim b As New Bitmap(Ancho, Alto)
            'Crear un objeto graphics tomando como base la imagen creada
            Dim g As Graphics = Graphics.FromImage(b)
            'Dibujar la imagen codificada sobre el objeto graphic
            'para cambiar el tamaño mediante la función drawimage
            g.DrawImage(Imagen2, 0, 0, b.Width + 1, b.Height + 1)
            ' The Graphics object and the temporary copy are released here; only the new bitmap b
            ' survives and is returned.
            g.Dispose()
            Imagen2.Dispose()

            Return b

        End Function

    ''' <summary>
    ''' Reads the logo bytes from the first row of the configuracion table and decodes them into
    ''' Imagen1. It returns Nothing when the table has no rows, or when reading or decoding fails,
    ''' in which case the user is also told.
    ''' </summary>
    Private Function CargarImagen() As Image

        Dim dtConf As New DataSet()

        ' The whole configuracion row set is fetched, but only column Imagen of the first row is
        ' used below.
        ConsultaSQL("SELECT * FROM configuracion ", dtConf)

        ' An empty configuracion table gives Nothing without any message to the user.
        If dtConf.Tables(0).Rows.Count > 0 Then
            ' Lets the window process pending messages before the decode starts.
            Application.DoEvents()
            'Coger la imagen del registro actual
            Dim imagen As Byte()
            Try
                Dim dimen As Integer
                ' A DBNull or non-byte value makes this cast throw, which lands in the Catch and
                ' ends as a Nothing logo.
                imagen = CType(dtConf.Tables(0).Rows(0).Item("Imagen"), Byte())

                dimen = imagen.GetUpperBound(0)

                ' The MemoryStream is left open because an image built with Image.FromStream needs
                ' its stream for as long as the image is used.
                Dim ms As New System.IO.MemoryStream(imagen)

                Imagen1 = Image.FromStream(ms)
            Catch ex As Exception
                ' After this message the caller still goes on and prints the text ticket, just
                ' without a logo.
                MsgBox("No se ha podido cargar la imagen del articulo", MsgBoxStyle.Information)
                Imagen1 = Nothing
            End Try
        Else
            Imagen1 = Nothing
        End If

        If Imagen1 Is Nothing Then
            Imagen1 = Nothing
        End If

        Return Imagen1

    End Function

    ''' <summary>
    ''' PrintPage handler for the logo job: it loads the logo afresh on each page event and draws it
    ''' scaled to 220 by 110 pixels at the top-left corner. HasMorePages is never set, so the job
    ''' has one page; with no logo the page is left empty.
    ''' </summary>
    Private Sub ImprimirCabeceraTicket(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim Imagen As Image
        Imagen = CargarImagen()
        If Not Imagen Is Nothing Then
            Imagen = TamañoImagenTicket(Imagen, 110, 220)
            e.Graphics.DrawImage(Imagen, 0, 0)
        End If
    End Sub

    Private Function CalcularRegalo(ByVal NArticulo As String, ByVal NCliente As String) As Integer
        Dim I As Integer
        Dim Total As Integer
        Dim Resto As Integer
        Dim Artis As New DataSet
        Dim Tickets As New DataSet
        Dim Valor As Integer

        If NArticulo <> "" Then
            ' Quotes inside the code are doubled so the value stays one SQL string literal; every
            ' query in this module builds its filter the same way.
            ConsultaSQL("Select Regalar,CantidadRegalar from articulos where codarticulo='" & Replace(NArticulo, "'", "''") & "'", Artis)
            If ExtraeCampo(Artis.Tables(0).Rows(0).Item("Regalar"), False) = True Then
                I = ExtraeCampo(Artis.Tables(0).Rows(0).Item("CantidadRegalar"), 1)
                ' Sums quantities over all ticket lines of this article whose header belongs to
                ' the client, so the count covers the client's whole history, not only the current
                ' ticket.
                ConsultaSQL("Select sum(Cantidad) as Cantidad from Tickets left outer join CabTicket on Cabticket.nticket=tickets.nticket where CodArticulo='" & Replace(NArticulo, "'", "''") & "' and Cabticket.Cliente='" & Replace(NCliente, "'", "''") & "'", Tickets)
                If Tickets.Tables(0).Rows.Count > 0 Then
                    If ExtraeCampo(Tickets.Tables(0).Rows(0).Item("Cantidad"), 0) <> 0 Then
                        Total = ExtraeCampo(Tickets.Tables(0).Rows(0).Item("Cantidad"), 0)
                    End If
                    If Total > 0 Then
                        ' The divisor is one more than CantidadRegalar, so each cycle is
                        ' CantidadRegalar + 1 units long.
                        I = I + 1
                        Do Until Total Mod I = 0
                            Total = Total + 1
                            Valor = Valor + 1
                        Loop
                        Return Valor
                    Else
                        Return -1
                    End If
                Else
                    Return -1
                End If

            Else
                Return -1
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Prints the logo as its own PrintDocument job on the ticket printer, first asking for a
    ''' printer and saving it when none is set. Because the choice goes into ImpresorasDef.Tickets,
    ''' the text job that follows uses the same printer without asking again. If the user cancels,
    ''' nothing is printed and the text job asks once more.
    ''' </summary>
    Private Sub PruebaCabecera()
        Dim Doc As New PrintDocument
        AddHandler Doc.PrintPage, AddressOf ImprimirCabeceraTicket
        ' Err is cleared and On Error Resume Next switched on, so any failure from here up to On
        ' Error GoTo 0, such as an unknown printer name or a registry error, is skipped and the
        ' next statement runs.
        Err.Number = 0
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            Dim Dialogo As New PrintDialog
            Dialogo.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Dialogo.ShowDialog() = DialogResult.OK Then

                Dim Registro As Microsoft.Win32.RegistryKey '&H80000001

                ' The key is opened writable under the current user's hive; when it does not exist
                ' yet it is created, so the printer name can be stored on first use.
                Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Registro Is Nothing Then
                    Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                If Not Registro Is Nothing Then

                    ' The name is stored in the registry and in ImpresorasDef.Tickets together, so
                    ' later calls in this session skip the dialog.
                    Registro.SetValue("Tickets", Dialogo.PrinterSettings.PrinterName)
                    Registro.Close()

                    ImpresorasDef.Tickets = Dialogo.PrinterSettings.PrinterName
                End If
                ' The job is pointed at ImpresorasDef.Tickets, which holds the chosen name only
                ' when the registry step above went through.
                Doc.PrinterSettings.PrinterName = ImpresorasDef.Tickets
                Doc.Print()
            End If


        Else
            Doc.PrinterSettings.PrinterName = ImpresorasDef.Tickets
            Doc.Print()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds and prints the main receipt for NTicket. Tickets whose number starts with "D" print
    ''' absolute header amounts, priced lines and a refund amount. Other tickets print either a
    ''' priced sale with totals, payments and settled pending tickets or, when Regalo is True, a
    ''' gift list of quantities and products only. DetalleIva appends a tax breakdown per rate, and
    ''' CantidadCancelar is added to the printed total.
    ''' </summary>
    Public Sub ImprimirTicketGeneral(ByVal NTicket As String, ByVal DetalleIva As Boolean, Optional ByVal Regalo As Boolean = False, Optional ByVal dtTicketsPendientes As Dataset1.TicketsPendientesDataTable = Nothing, Optional ByVal CantidadCancelar As Double = 0)
        ' The logo job is started before any text is built, so it reaches the printer ahead of the
        ' receipt text.
        If Comun.Ticket.verImagen = True Then PruebaCabecera()
        Dim Lin As Integer
        Dim Texto As String
        Dim Entrega As String
        Dim Pendiente As String, Cambio As String
        Dim Descuento As String
        Dim Mis As DataSet
        Dim Fecha As String
        Dim Pago As String, Pro As Integer
        Dim Tarjeta As String
        Dim Ticket As DataRow
        Dim TotalSin As String
        Dim Total As String
        Dim TotalLineas As Decimal
        Dim Adelanto As String
        Dim TotalP As String
        Dim Cliente As Integer
        Dim Usuario As String
        Dim VerImpuestos() As Impues
        Dim X As Integer
        Dim Concepto As String
        Dim Color As String
        Dim Talla As String
        Dim CodArticulo As String
        Dim Cantidad As String
        Dim Cobrar As Boolean
        Dim pvp As Double
        Dim Preciolin As String
        Dim Totallin As String

        'imprimir # de ticket y cabecera de ticket
        If Mid$(NTicket, 1, 1) = "D" Then
            ' Header values come from CabTicket; if several rows matched, the last one wins
            ' because each pass overwrites the same variables. Totals go through Math.Abs, so a
            ' negative stored total prints as positive.
            ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,  Fecha_Hora,Vendedor,Descuento,Cobrado,Pendiente,TotalSinDescuento  FROM CabTicket WHERE NTicket='" & Replace(NTicket, "'", "''") & "'", Mis)
            If Mis.Tables(0).Rows.Count > 0 Then
                For Each Ticket In Mis.Tables(0).Rows
                    TotalSin = Format(Math.Abs(ExtraeCampo(Ticket.Item("TotalSinDescuento"), 0)), "#,##0.00")
                    Total = Format(Math.Abs(ExtraeCampo(Ticket.Item("Total"), 0)), "#,##0.00")
                    Cambio = Format(ExtraeCampo(Ticket.Item("Cambio"), 0), "#,##0.00")
                    Entrega = Format(ExtraeCampo(Ticket.Item("Entrega"), 0), "#,##0.00")
                    Pro = ExtraeCampo(Ticket.Item("Pago"), 0)
                    Fecha = ExtraeCampo2(Ticket.Item("Fecha_Hora"), "")
                    Usuario = ExtraeCampo2(Ticket.Item("Vendedor"), "")
                    Descuento = Format(ExtraeCampo(Ticket.Item("Descuento"), ""), "0.00")
                    Adelanto = Format(Math.Abs(ExtraeCampo(Ticket.Item("Cobrado"), "")), "0.00")
                    Pendiente = Format(Math.Abs(ExtraeCampo(Ticket.Item("Pendiente"), "")), "0.00")
                Next
            End If
            ' Builds TotalP as the seller code followed by the seller's name from Usuarios; it
            ' feeds the LE ATENDIO line, which shows nothing after the label when no user row
            ' matches.
            ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & Replace(Usuario, "'", "''") & "'", Mis)
            If Mis.Tables(0).Rows.Count > 0 Then
                For Each Ticket In Mis.Tables(0).Rows
                    TotalP = Usuario + " " + ExtraeCampo(Ticket.Item(0), "")
                Next
            End If
            ' The heading joins the configured lines CabLin1 to CabLin7, skipping empty ones, then
            ' adds the ticket number and the column titles. The title row and the dash rule are 40
            ' characters, the width the item lines below are padded to.
            Texto = IIf(Comun.Ticket.CabLin1 <> "", Comun.Ticket.CabLin1 & vbCrLf, "") & IIf(Comun.Ticket.CabLin2 <> "", Comun.Ticket.CabLin2 & vbCrLf, "") & IIf(Comun.Ticket.CabLin3 <> "", Comun.Ticket.CabLin3 & vbCrLf, "") & IIf(Comun.Ticket.CabLin4 <> "", Comun.Ticket.CabLin4 & vbCrLf, "") & IIf(Comun.Ticket.CabLin5 <> "", Comun.Ticket.CabLin5 & vbCrLf, "") & IIf(Comun.Ticket.CabLin6 <> "", Comun.Ticket.CabLin6 & vbCrLf, "") & IIf(Comun.Ticket.CabLin7 <> "", Comun.Ticket.CabLin7 & vbCrLf, "") & " " & vbCrLf & NTicket & vbCrLf & "" & vbCrLf & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf
            ' Lines come in Tickets.Indice order; the LEFT OUTER JOIN on code, size and colour
            ' keeps lines that have no barcode row, and a line that matches several barcode rows
            ' appears once per match.
            ConsultaSQL(" SELECT Tickets.Cantidad, Tickets.Concepto, Tickets.PVP, Tickets.Cobrar, Tickets.CodArticulo, Tickets.Talla, Tickets.Color,  CodigosBarrasT.CodBarras FROM Tickets LEFT OUTER JOIN  CodigosBarrasT ON Tickets.CodArticulo = CodigosBarrasT.CodArticulo AND Tickets.Talla = CodigosBarrasT.Talla AND   Tickets.Color = CodigosBarrasT.Color  WHERE (Tickets.NTicket = '" & Replace(NTicket, "'", "''") & "')  ORDER BY Tickets.Indice", Mis)
            If Mis.Tables(0).Rows.Count > 0 Then
                For Each Ticket In Mis.Tables(0).Rows
                    ' Cantidad is a String holding the converted quantity, so it can be padded as
                    ' text and turned back into a number with CDbl.
                    Cantidad = CDbl(ExtraeCampo(Ticket.Item("Cantidad"), 0))
                    Concepto = ExtraeCampo(Ticket.Item("Concepto"), "")
                    pvp = ExtraeCampo(Ticket.Item("PVP"), 0)
                    ' The unit price is first rounded through the DecimVenta format, and the line
                    ' total is computed from that rounded text, so the printed price times
                    ' quantity matches the printed total. With a two-decimal DecimVenta, PVP 1.996
                    ' and quantity 5 print 2.00 and 10.00 rather than a total of 9.98.
                    Preciolin = pvp.ToString(DecimVenta)
                    pvp = CDbl(Preciolin) * CDbl(Cantidad)
                    Totallin = pvp.ToString(DecimVenta)
                    Cobrar = ExtraeCampo(Ticket.Item("Cobrar"), True)
                    CodArticulo = ExtraeCampo(Ticket.Item("CodArticulo"), "")
                    Talla = ExtraeCampo(Ticket.Item("Talla"), "")
                    Color = ExtraeCampo(Ticket.Item("Color"), "")
                    ' Column widths 4, 20, 6 and 7 plus three separating spaces make the 40
                    ' characters of the heading; the concept is cut to 20 characters first so a
                    ' long name cannot shift the columns.
                    Cantidad = RellenaCar(Cantidad, 4, " ")
                    Texto = Texto & Cantidad & " "
                    Concepto = Mid$(Concepto, 1, 20)
                    Concepto = RellenaCar2(Concepto, 20, " ")
                    Texto = Texto & Concepto & " "
                    ' Lines with Cobrar False print 0 as price and total, whatever their PVP.
                    Preciolin = Format(CDbl(TextoNumerico(IIf(Cobrar = False, "0", Preciolin), "0")), DecimVenta)
                    Preciolin = RellenaCar(Preciolin, 6, " ")
                    Texto = Texto & Preciolin & " "
                    Totallin = Format(CDbl(TextoNumerico(IIf(Cobrar = False, "0", Totallin), "0")), DecimVenta)
                    Totallin = RellenaCar(Totallin, 7, " ")
                    Texto = Texto & Totallin & vbCrLf
                Next
            End If
            ' With a pending amount, the refund line appears only when something was collected;
            ' with no pending amount it always appears, even when Adelanto is 0.00. The
            ' 20-character label and the width of 18 passed to RellenaCar add up to 38.
            If CDbl(Pendiente) > 0 Then
                If CDbl(Adelanto) > 0 Then
                    Texto = Texto & " " & vbCrLf & "IMPORTE DEVOLUCION: " & RellenaCar(Format(CDbl(TextoNumerico(Adelanto, "0")), "#,##0.00"), 18, ".") & vbCrLf
                End If
            Else
                Texto = Texto & " " & vbCrLf & "IMPORTE DEVOLUCION: " & RellenaCar(Format(CDbl(TextoNumerico(Adelanto, "0")), "#,##0.00"), 18, ".") & vbCrLf
            End If

        Else
            ' The non-"D" path reads the same header columns; Pendiente, Adelanto, Descuento and
            ' the prefix of NTicket later choose which totals block is printed.
            ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,  Fecha_Hora,Vendedor,Descuento,Cobrado,Pendiente,TotalSinDescuento  FROM CabTicket WHERE NTicket='" & Replace(NTicket, "'", "''") & "'", Mis)
            If Mis.Tables(0).Rows.Count > 0 Then
                For Each Ticket In Mis.Tables(0).Rows
                    TotalSin = Format(Math.Abs(ExtraeCampo(Ticket.Item("TotalSinDescuento"), 0)), "#,##0.00")
                    Total = Format(Math.Abs(ExtraeCampo(Ticket.Item("Total"), 0)), "#,##0.00")
                    Cambio = Format(ExtraeCampo(Ticket.Item("Cambio"), 0), "#,##0.00")
                    Entrega = Format(ExtraeCampo(Ticket.Item("Entrega"), 0), "#,##0.00")
                    Pro = ExtraeCampo(Ticket.Item("Pago"), 0)
                    Fecha = ExtraeCampo2(Ticket.Item("Fecha_Hora"), "")
                    Usuario = ExtraeCampo2(Ticket.Item("Vendedor"), "")
                    Descuento = Format(ExtraeCampo(Ticket.Item("Descuento"), ""), "0.00")
                    Adelanto = Format(Math.Abs(ExtraeCampo(Ticket.Item("Cobrado"), "")), "0.00")
                    Pendiente = Format(Math.Abs(ExtraeCampo(Ticket.Item("Pendiente"), "")), "0.00")
                Next
            End If

            ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & Replace(Usuario, "'", "''") & "'", Mis)
            If Mis.Tables(0).Rows.Count > 0 Then
                For Each Ticket In Mis.Tables(0).Rows
                    TotalP = Usuario + " " + ExtraeCampo(Ticket.Item(0), "")
                Next
            End If

            Dim ImporteTotal As Double = 0
            Dim ImporteTarjeta As Double = 0

            ' Payments are summed per Pago value from Movimientos, with a missing Pago counted as
            ' "1". The "2" group becomes the card amount and any other group the cash amount; a
            ' later non-"2" group replaces an earlier one.
            ConsultaSQL("SELECT isnull(pago,'1') as Pago, SUM(Saldo) as Total FROM  Movimientos WHERE Ticket='" & Replace(NTicket, "'", "''") & "' GROUP BY ISNULL(Pago,'1')", Mis)

            If Mis.Tables(0).Rows.Count > 0 Then
                For Each Ticket In Mis.Tables(0).Rows
                    If ExtraeCampo(Ticket.Item("pago"), "") = "2" Then
                        ImporteTarjeta = ExtraeCampo(Ticket.Item("Total"), 0)
                    Else
                        ImporteTotal = ExtraeCampo(Ticket.Item("Total"), 0)
                    End If
                Next
            End If


            ' Only the normal receipt prices and totals its lines; the Else branch prints the gift
            ' version without amounts.
            If Not Regalo Then
                Texto = IIf(Comun.Ticket.CabLin1 <> "", Comun.Ticket.CabLin1 & vbCrLf, "") & IIf(Comun.Ticket.CabLin2 <> "", Comun.Ticket.CabLin2 & vbCrLf, "") & IIf(Comun.Ticket.CabLin3 <> "", Comun.Ticket.CabLin3 & vbCrLf, "") & IIf(Comun.Ticket.CabLin4 <> "", Comun.Ticket.CabLin4 & vbCrLf, "") & IIf(Comun.Ticket.CabLin5 <> "", Comun.Ticket.CabLin5 & vbCrLf, "") & IIf(Comun.Ticket.CabLin6 <> "", Comun.Ticket.CabLin6 & vbCrLf, "") & IIf(Comun.Ticket.CabLin7 <> "", Comun.Ticket.CabLin7 & vbCrLf, "") & " " & vbCrLf & "" & NTicket & vbCrLf & " " & vbCrLf & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf


                ConsultaSQL(" SELECT Tickets.Cantidad, Tickets.Concepto, Tickets.PVP, Tickets.Cobrar, Tickets.CodArticulo, Tickets.Talla, Tickets.Color, CodigosBarrasT.CodBarras  FROM Tickets LEFT OUTER JOIN  CodigosBarrasT ON Tickets.CodArticulo = CodigosBarrasT.CodArticulo AND Tickets.Talla = CodigosBarrasT.Talla AND   Tickets.Color = CodigosBarrasT.Color  WHERE (Tickets.NTicket = '" & Replace(NTicket, "'", "''") & "')   ORDER BY Tickets.Indice", Mis)
                If Mis.Tables(0).Rows.Count > 0 Then
                    For Each Ticket In Mis.Tables(0).Rows
                        Cantidad = CDbl(ExtraeCampo(Ticket.Item("Cantidad"), 0))
                        Concepto = ExtraeCampo(Ticket.Item("Concepto"), "")
                        pvp = ExtraeCampo(Ticket.Item("PVP"), 0)
                        Preciolin = pvp.ToString(DecimVenta)
                        pvp = CDbl(Preciolin) * CDbl(Cantidad)
                        Totallin = pvp.ToString(DecimVenta)
                        Cobrar = ExtraeCampo(Ticket.Item("Cobrar"), True)
                        CodArticulo = ExtraeCampo(Ticket.Item("CodArticulo"), "")
                        Talla = ExtraeCampo(Ticket.Item("Talla"), "")
                        Color = ExtraeCampo(Ticket.Item("Color"), "")
                        Cantidad = RellenaCar(Cantidad, 4, " ")
                        Texto = Texto & Cantidad & " "
                        Concepto = Mid$(Concepto, 1, 20)
                        Concepto = RellenaCar2(Concepto, 20, " ")
                        Texto = Texto & Concepto & " "
                        Preciolin = Format(CDbl(TextoNumerico(IIf(Cobrar = False, "0", Preciolin), "0")), DecimVenta)
                        Preciolin = RellenaCar(Preciolin, 6, " ")
                        Texto = Texto & Preciolin & " "
                        Totallin = Format(CDbl(TextoNumerico(IIf(Cobrar = False, "0", Totallin), "0")), DecimVenta)
                        Totallin = RellenaCar(Totallin, 7, " ")
                        Texto = Texto & Totallin & vbCrLf

                        ' TotalLineas adds the padded line-total text through VB's implicit
                        ' string-to-Decimal conversion; because Totallin was replaced just above,
                        ' lines with Cobrar False add 0.
                        TotalLineas += Totallin

                        'Añadimos los regalos
                        Dim DataSet As New DataSet()
                        Dim NCliente As String

                        ' ver si el ticket es de un cliente, es un ticket de cliente
                        ConsultaSQL("SELECT cliente FROM CabTicket where nticket = '" & Replace(NTicket, "'", "''") & "'", DataSet)
                        If DataSet.Tables(0).Rows.Count > 0 Then
                            NCliente = ExtraeCampo(DataSet.Tables(0).Rows(0).Item("Cliente"))
                        End If

                        ' The gift reminder is printed only for a ticket with a client, an article
                        ' flagged Regalar and a code that is not numerically zero.
                        If NCliente <> "" Then
                            ConsultaSQL("Select Regalar,CantidadRegalar from Articulos where CodArticulo='" & Replace(ExtraeCampo(Ticket.Item("CodArticulo")), "'", "''") & "'", DataSet)
                            If DataSet.Tables(0).Rows.Count > 0 Then
                                If ExtraeCampo(DataSet.Tables(0).Rows(0).Item("Regalar"), False) = True Then
                                    If Not (IsNumeric(ExtraeCampo(Ticket.Item("CodArticulo"))) AndAlso CDbl(ExtraeCampo(Ticket.Item("CodArticulo"))) = 0) Then
                                        ' The number printed is CalcularRegalo minus one; when
                                        ' that is below zero the full CantidadRegalar is printed
                                        ' instead. Example: with CantidadRegalar 5 and 8 units
                                        ' bought, CalcularRegalo returns 4 and "Faltan 3 para
                                        ' regalo" is printed; with 12 units it returns 0 and
                                        ' "Faltan 5 para regalo" is printed.
                                        If CalcularRegalo(ExtraeCampo(Ticket.Item("CodArticulo")), NCliente) - 1 < 0 Then
                                            Texto = Texto & "Faltan " & ExtraeCampo(DataSet.Tables(0).Rows(0).Item("CantidadRegalar"), 0) & " para regalo" & vbCrLf
                                        Else
                                            Texto = Texto & "Faltan " & CStr(CalcularRegalo(ExtraeCampo(Ticket.Item("CodArticulo")), NCliente) - 1) & " para regalo" & vbCrLf
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                ' The grand total printed here is the sum of the printed line totals, not
                ' CabTicket.Total.
                Texto = Texto & "----------------------------------------" & vbCrLf & "------------------------- TOTAL: " & RellenaCar(Format(TotalLineas, DecimVenta), 7, " ")

                Texto = Texto & " " & vbCrLf & "----------------------------------------" & vbCrLf & vbCrLf


                ' The settled pending tickets are listed by number. A positive CantidadCancelar
                ' prints as IMPORTE COBRADO, and zero or a negative value prints as IMPORTE
                ' CANCELADO with the sign flipped; for example -12.5 prints 12.50.
                If Not dtTicketsPendientes Is Nothing Then
                    If dtTicketsPendientes.Rows.Count > 0 Then
                        Texto = Texto + "PENDIENTES CANCELADOS: " & vbCrLf & " " & vbCrLf & "                               " & vbCrLf & "----------------------------------------" & vbCrLf

                        For Each tiPendiente As Dataset1.TicketsPendientesRow In dtTicketsPendientes.Rows
                            Texto = Texto + tiPendiente.NTicket & vbCrLf
                        Next

                        If CantidadCancelar > 0 Then
                            Texto = Texto & "IMPORTE COBRADO: " & RellenaCar(Format(CantidadCancelar, "0.00"), 21, ".") & vbCrLf
                        Else
                            Texto = Texto & "IMPORTE CANCELADO: " & RellenaCar(Format(-CantidadCancelar, "0.00"), 19, ".") & vbCrLf
                        End If

                        Texto += "----------------------------------------" & vbCrLf
                    End If
                End If

                ' Tickets starting with "T" or "R" get the totals block; every other prefix gets
                ' the delivered and voucher amounts instead.
                If Mid$(NTicket, 1, 1) = "T" Or Mid$(NTicket, 1, 1) = "R" Then
                    ' A nonzero pending amount switches the block from ENTREGA and CAMBIO to
                    ' PAGADO and PENDIENTE; the EFECTIVO and TARJETA lines follow in both cases
                    ' and are left out when their amount is 0.
                    If CDbl(Pendiente) <> 0 Then

                        ' With a discount, the first line shows the percentage and the difference
                        ' Total minus TotalSinDescuento. Example: Total 90.00, TotalSin 100.00 and
                        ' Descuento 10.00 give "10.00%   -10.00". Each label plus its RellenaCar
                        ' width adds up to 38, for example "PAGADO: " at 8 plus 30, and LineaTotal
                        ' padded to 24 plus 14. The total shown is CabTicket.Total plus
                        ' CantidadCancelar.
                        If CDbl(Descuento) > 0 Then
                            Texto = Texto & " " & vbCrLf & "DESCUENTO: " & RellenaCar(Descuento & "%" & "   " & Format(CDbl(TextoNumerico(Total, "0")) - CDbl(TextoNumerico(TotalSin, "0")), "0.00"), 27, ".") & vbCrLf & Comun.Ticket.LineaTotal.PadRight(24, " ") & RellenaCar(Format(CDbl(TextoNumerico(Total, "0")) + CantidadCancelar, "0.00"), 14, ".") & vbCrLf & vbCrLf & "PAGADO: " & RellenaCar(Adelanto, 30, ".") & vbCrLf & "PENDIENTE: " & RellenaCar(Pendiente, 27, ".") & vbCrLf & IIf(ImporteTotal = 0, "", "EFECTIVO: " & RellenaCar(ImporteTotal.ToString("0.00"), 28, ".") & vbCrLf) & IIf(ImporteTarjeta = 0, "", "TARJETA: " & RellenaCar(ImporteTarjeta.ToString("0.00"), 29, ".") & vbCrLf)
                        Else
                            Texto = Texto & " " & vbCrLf & Comun.Ticket.LineaTotal.PadRight(24, " ") & RellenaCar(Format(CDbl(TextoNumerico(Total, "0")) + CantidadCancelar, "0.00"), 14, ".") & vbCrLf & vbCrLf & "PAGADO: " & RellenaCar(Adelanto, 30, ".") & vbCrLf & "PENDIENTE: " & RellenaCar(Pendiente, 27, ".") & vbCrLf & IIf(ImporteTotal = 0, "", "EFECTIVO: " & RellenaCar(ImporteTotal.ToString("0.00"), 28, ".") & vbCrLf) & IIf(ImporteTarjeta = 0, "", "TARJETA: " & RellenaCar(ImporteTarjeta.ToString("0.00"), 29, ".") & vbCrLf)
                        End If
                    Else
                        If CDbl(Descuento) > 0 Then
                            ' CAMBIO appears only when the change is not zero; PadLeft to 30 after
                            ' the 8-character label keeps the 38-character width of the other
                            ' lines.
                            Texto = Texto & " " & vbCrLf & "DESCUENTO: " & RellenaCar(Descuento & "%" & "   " & Format(CDbl(TextoNumerico(Total, "0")) - CDbl(TextoNumerico(TotalSin, "0")), "0.00"), 27, ".") & vbCrLf & Comun.Ticket.LineaTotal.PadRight(24, " ") & RellenaCar(Format(CDbl(TextoNumerico(Total, "0")) + CantidadCancelar, "0.00"), 14, ".") & vbCrLf & vbCrLf & "ENTREGA: " & RellenaCar(Entrega, 29, ".") & vbCrLf & IIf(ImporteTotal = 0, "", "EFECTIVO: " & RellenaCar(ImporteTotal.ToString("0.00"), 28, ".") & vbCrLf) & IIf(ImporteTarjeta = 0, "", "TARJETA: " & RellenaCar(ImporteTarjeta.ToString("0.00"), 29, ".") & vbCrLf) & IIf(CDbl(Cambio) = 0, "", "CAMBIO: " & Cambio.PadLeft(30, ".") & vbCrLf)
                        Else
                            Texto = Texto & " " & vbCrLf & Comun.Ticket.LineaTotal.PadRight(24, " ") & RellenaCar(Format(CDbl(TextoNumerico(Total, "0")) + CantidadCancelar, "0.00"), 14, ".") & vbCrLf & vbCrLf & "ENTREGA: " & RellenaCar(Entrega, 29, ".") & vbCrLf & IIf(ImporteTotal = 0, "", "EFECTIVO: " & RellenaCar(ImporteTotal.ToString("0.00"), 28, ".") & vbCrLf) & IIf(ImporteTarjeta = 0, "", "TARJETA: " & RellenaCar(ImporteTarjeta.ToString("0.00"), 29, ".") & vbCrLf) & IIf(CDbl(Cambio) = 0, "", "CAMBIO: " & Cambio.PadLeft(30, ".") & vbCrLf)
                        End If
                    End If

                Else


                    ' For other prefixes: with a pending amount, IMPORTE VALE shows it, preceded
                    ' by IMPORTE ENTREGADO only when something was collected; with nothing
                    ' pending, only IMPORTE ENTREGADO is printed.
                    If CDbl(Pendiente) > 0 Then
                        If CDbl(Adelanto) > 0 Then
                            Texto = Texto & " " & vbCrLf & "IMPORTE ENTREGADO: " & RellenaCar(Adelanto, 19, ".") & vbCrLf & "IMPORTE VALE: " & RellenaCar(Pendiente, 24, ".") & vbCrLf
                        Else
                            Texto = Texto & " " & vbCrLf & "IMPORTE VALE: " & RellenaCar(Pendiente, 24, ".") & vbCrLf
                        End If
                    Else
                        Texto = Texto & " " & vbCrLf & "IMPORTE ENTREGADO: " & RellenaCar(Adelanto, 19, ".") & vbCrLf

                    End If
                End If
            Else
                ' Gift receipt: the title row drops the price columns and each line prints just
                ' quantity and concept, so no amounts appear anywhere in the item list.
                Texto = IIf(Comun.Ticket.CabLin1 <> "", Comun.Ticket.CabLin1 & vbCrLf, "") & IIf(Comun.Ticket.CabLin2 <> "", Comun.Ticket.CabLin2 & vbCrLf, "") & IIf(Comun.Ticket.CabLin3 <> "", Comun.Ticket.CabLin3 & vbCrLf, "") & IIf(Comun.Ticket.CabLin4 <> "", Comun.Ticket.CabLin4 & vbCrLf, "") & IIf(Comun.Ticket.CabLin5 <> "", Comun.Ticket.CabLin5 & vbCrLf, "") & IIf(Comun.Ticket.CabLin6 <> "", Comun.Ticket.CabLin6 & vbCrLf, "") & IIf(Comun.Ticket.CabLin7 <> "", Comun.Ticket.CabLin7 & vbCrLf, "") & " " & vbCrLf & ": " & NTicket & vbCrLf & " " & vbCrLf & "CANT. PRODUCTO                          " & vbCrLf & "----------------------------------------" & vbCrLf
                ConsultaSQL(" SELECT Tickets.Cantidad, Tickets.Concepto, Tickets.PVP, Tickets.Cobrar, Tickets.CodArticulo, Tickets.Talla, Tickets.Color, CodigosBarrasT.CodBarras  FROM Tickets LEFT OUTER JOIN  CodigosBarrasT ON Tickets.CodArticulo = CodigosBarrasT.CodArticulo AND Tickets.Talla = CodigosBarrasT.Talla AND   Tickets.Color = CodigosBarrasT.Color  WHERE (Tickets.NTicket = '" & Replace(NTicket, "'", "''") & "')  ORDER BY Tickets.Indice", Mis)
                If Mis.Tables(0).Rows.Count > 0 Then
                    For Each Ticket In Mis.Tables(0).Rows
                        Cantidad = CDbl(ExtraeCampo(Ticket.Item("Cantidad"), 0))
                        Concepto = ExtraeCampo(Ticket.Item("Concepto"), "")
                        pvp = ExtraeCampo(Ticket.Item("PVP"), 0)
                        Preciolin = pvp.ToString(DecimVenta)
                        pvp = CDbl(Preciolin) * CDbl(Cantidad)
                        Totallin = pvp.ToString(DecimVenta)
                        Cobrar = ExtraeCampo(Ticket.Item("Cobrar"), True)
                        CodArticulo = ExtraeCampo(Ticket.Item("CodArticulo"), "")
                        Talla = ExtraeCampo(Ticket.Item("Talla"), "")
                        Color = ExtraeCampo(Ticket.Item("Color"), "")
                        Cantidad = RellenaCar(Cantidad, 4, " ")
                        Texto = Texto & Cantidad & " "
                        Concepto = Mid$(Concepto, 1, 20)
                        Concepto = RellenaCar2(Concepto, 20, " ")
                        Texto = Texto & Concepto & vbCrLf

                    Next
                End If
            End If
        End If

        ' The tax breakdown groups line amounts after discount (PVPDescuento times quantity) by
        ' the article's tax rate. Each rate's base is total / (1 + rate/100), rounded to two
        ' decimals, and the tax share is total minus base. Example: 121.00 at 21 gives base 100.00
        ' and tax 21.00.
        If DetalleIva = True Then
            Texto += "----------------------------------------" & vbCrLf & " " & vbCrLf
            Texto += "   DETALLE DE IVA CONCEPTOS " & vbCrLf & "BASE IMP.   IVA(%)   CUOTA IVA    TOTAL" & vbCrLf

            ' ReDim gives eleven empty entries, indexes 0 to 10, so the print loop below can stop
            ' at the first entry whose Impuestos is still Nothing.
            ReDim VerImpuestos(10)
            X = 0
            ConsultaSQL("SELECT Articulos.Impuestos, sum(Tickets.PVPDescuento*Cantidad) as PVP  FROM Tickets LEFT OUTER JOIN  Articulos ON Tickets.CodArticulo = Articulos.CodArticulo  WHERE (Tickets.NTicket = '" & Replace(NTicket, "'", "''") & "')  GROUP BY Articulos.Impuestos  ORDER BY Articulos.Impuestos", Mis)
            For Each Ticket In Mis.Tables(0).Rows
                ' The VerImpuestos fields receive formatted text; the arithmetic on the next lines
                ' turns them back into numbers implicitly.
                VerImpuestos(X).Total = Format(CDbl(Ticket!PVP), "0.00")
                VerImpuestos(X).Impuestos = Format(CDbl(ExtraeCampo(Ticket!Impuestos, 0)), "0.00")
                VerImpuestos(X).BaseImp = Format(System.Math.Round(VerImpuestos(X).Total / (1 + (VerImpuestos(X).Impuestos / 100)), 2), "0.00")
                VerImpuestos(X).CuotaIVA = Format(System.Math.Round(VerImpuestos(X).Total - VerImpuestos(X).BaseImp, 2), "0.00")
                X = X + 1
            Next
            X = 0

            ' Column widths 8, 6, 8 and 8 with three-space gaps make 39 characters, the width of
            ' the BASE IMP. title row; the exit at X > 9 limits the output to ten rates.
            Do While Not IsNothing(VerImpuestos(X).Impuestos)

                VerImpuestos(X).BaseImp = RellenaCar(VerImpuestos(X).BaseImp, 8, " ")
                Texto += VerImpuestos(X).BaseImp & "   "
                VerImpuestos(X).Impuestos = RellenaCar(VerImpuestos(X).Impuestos, 6, " ")
                Texto += VerImpuestos(X).Impuestos & "   "
                VerImpuestos(X).CuotaIVA = RellenaCar(VerImpuestos(X).CuotaIVA, 8, " ")
                Texto += VerImpuestos(X).CuotaIVA & "   "
                VerImpuestos(X).Total = RellenaCar(VerImpuestos(X).Total, 8, " ")
                Texto += VerImpuestos(X).Total & vbCrLf
                X = X + 1

                If X > 9 Then Exit Do

            Loop


        End If

        ' The footer holds the seller, the ticket's own date and time and the client, each enabled
        ' separately; the date here comes from CabTicket rather than the clock.
        Texto += "----------------------------------------" & vbCrLf & " " & vbCrLf
        If Comun.Ticket.Vendedor = True Then
            Texto = Texto & "LE ATENDIO: " & TotalP & vbCrLf
        End If

        If Comun.Ticket.FechaHora = True Then
            Texto = Texto & "FECHA / HORA: " & Fecha & vbCrLf
        End If

        ' The client name is printed only when the Cliente value is exactly five characters long
        ' and a clientes row matches it.
        ConsultaSQL("SELECT cliente FROM CabTicket where nticket = '" & Replace(NTicket, "'", "''") & "'", Mis)
        If Len(ExtraeCampo(Mis.Tables(0).Rows(0).Item("Cliente"))) = 5 Then
            Dim imris As New DataSet
            ConsultaSQL("Select nombre from clientes where ncliente='" & Replace(ExtraeCampo(Mis.Tables(0).Rows(0).Item("Cliente")), "'", "''") & "'", imris)
            If imris.Tables(0).Rows.Count > 0 Then
                Texto = Texto & "CLIENTE: " & ExtraeCampo(Mis.Tables(0).Rows(0).Item("cliente")) & " - " & ExtraeCampo(imris.Tables(0).Rows(0).Item(0)) & vbCrLf
            End If
        End If

        ' Advertising and farewell come from configuration; the loop then adds LinFin + 1 blank
        ' lines, for example four when LinFin is 3.
        Texto = Texto & " " & vbCrLf & " " & vbCrLf & Comun.Ticket.Publicidad & vbCrLf & " " & vbCrLf & Comun.Ticket.Despedida & vbCrLf & " " & vbCrLf
        For Lin = 0 To Comun.Ticket.LinFin
            Texto = Texto & " " & vbCrLf
        Next
        ' Accents are removed before the cutter codes are appended, so those control characters
        ' are added unchanged.
        Texto = QuitarAcentos(Texto)
        If Comun.Ticket.Cortador Then
            ' Corta1 to Corta4 are configured character codes; each is trimmed, turned into a
            ' character with Chr and appended after the text when Cortador is on.
            Texto = Texto & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If
        ' Creamos el documento
        FileOpen(1, "Imp.txt", OpenMode.Output, OpenAccess.Write)
        Print(1, Texto)
        FileClose(1)
        Err.Number = 0
        ' From here any error raised is skipped, so a wrong or unreachable printer name ends the
        ' call without a message.
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            Dim Dialogo As New PrintDialog
            Dialogo.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Dialogo.ShowDialog() = DialogResult.OK Then

                Dim Registro As Microsoft.Win32.RegistryKey '&H80000001

                Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Registro Is Nothing Then
                    Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                ' If the key cannot be opened or created, the name is neither saved nor kept in
                ' ImpresorasDef.Tickets, yet this ticket still goes to the printer picked in the
                ' dialog.
                If Not Registro Is Nothing Then

                    Registro.SetValue("Tickets", Dialogo.PrinterSettings.PrinterName)
                    Registro.Close()

                    ImpresorasDef.Tickets = Dialogo.PrinterSettings.PrinterName
                End If
                ' Cancelling the dialog prints nothing and leaves ImpresorasDef.Tickets as
                ' Nothing, so the next print asks again.
                RawPrinterHelper.SendStringToPrinter(Dialogo.PrinterSettings.PrinterName, Texto)
            End If


        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Prints a pending-collection slip for NTicket: the latest amount delivered, the payment
    ''' method, every recorded movement with date, amount and method, then the totals collected,
    ''' pending and owed. Unlike ImprimirTicketGeneral it does not write Imp.txt, and it stamps the
    ''' current time rather than the ticket's.
    ''' </summary>
    Public Sub ImprimirTicketEntrega(ByVal NTicket As String)
        Dim Lin As Integer
        Dim Texto As String
        Dim Mis As New DataSet
        Dim mistar As New DataSet
        Dim Fecha As String
        Dim Tarjeta As String
        Dim Ticket As DataRow
        If Comun.Ticket.verImagen = True Then PruebaCabecera()
        Texto = IIf(Comun.Ticket.CabLin1 <> "", Comun.Ticket.CabLin1 & vbCrLf, "") & IIf(Comun.Ticket.CabLin2 <> "", Comun.Ticket.CabLin2 & vbCrLf, "") & IIf(Comun.Ticket.CabLin3 <> "", Comun.Ticket.CabLin3 & vbCrLf, "") & IIf(Comun.Ticket.CabLin4 <> "", Comun.Ticket.CabLin4 & vbCrLf, "") & IIf(Comun.Ticket.CabLin5 <> "", Comun.Ticket.CabLin5 & vbCrLf, "") & IIf(Comun.Ticket.CabLin6 <> "", Comun.Ticket.CabLin6 & vbCrLf, "") & IIf(Comun.Ticket.CabLin7 <> "", Comun.Ticket.CabLin7 & vbCrLf, "") & " " & vbCrLf & "PENDIENTE DE COBRO No.:" & vbCrLf & NTicket & vbCrLf & "----------------------------------------" & vbCrLf

        If Mid$(NTicket, 1, 1) = "D" Then

            ' The join returns one row per movement of the ticket, newest first, so row 0
            ' describes the latest movement while the header columns repeat on every row. Both
            ' prefix branches run the same query and print the same line.
            ConsultaSQL("SELECT cabticket.entrega,cabticket.cambio,cabticket.cliente, movimientos.tarjeta,movimientos.pago, CabTicket.Total, CabTicket.Cobrado AS TotalCobrado, Movimientos.Cobrado, CabTicket.Pendiente  FROM Movimientos INNER JOIN CabTicket ON Movimientos.Ticket = CabTicket.NTicket   where cabticket.nticket = '" & Replace(NTicket, "'", "''") & "' ORDER BY FECHA DESC", Mis)

            If Mis.Tables(0).Rows.Count > 0 Then
                ' When the header's Entrega is 0, the latest movement's Cobrado is shown as the
                ' current delivery instead. The 16-character label plus the width of 21 add up to
                ' 37.
                If CDbl(Mis.Tables(0).Rows(0).Item("entrega")) = 0 Then
                    Texto = Texto & " " & vbCrLf & "ENTREGA ACTUAL: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("cobrado"), ""), "0.00"), 21, ".") & vbCrLf
                Else
                    Texto = Texto & " " & vbCrLf & "ENTREGA ACTUAL: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("entrega"), ""), "0.00"), 21, ".") & vbCrLf
                End If

            End If

        Else

            ConsultaSQL("SELECT cabticket.entrega,cabticket.cambio,cabticket.cliente, movimientos.tarjeta,movimientos.pago, CabTicket.Total, CabTicket.Cobrado AS TotalCobrado, Movimientos.Cobrado, CabTicket.Pendiente  FROM Movimientos INNER JOIN CabTicket ON Movimientos.Ticket = CabTicket.NTicket   where cabticket.nticket = '" & Replace(NTicket, "'", "''") & "' ORDER BY FECHA DESC", Mis)
            If Mis.Tables(0).Rows.Count > 0 Then
                If CDbl(Mis.Tables(0).Rows(0).Item("entrega")) = 0 Then
                    Texto = Texto & " " & vbCrLf & "ENTREGA ACTUAL: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("cobrado"), ""), "0.00"), 21, ".") & vbCrLf

                Else
                    Texto = Texto & " " & vbCrLf & "ENTREGA ACTUAL: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("entrega"), ""), "0.00"), 21, ".") & vbCrLf
                End If

            End If

        End If
        If Mis.Tables(0).Rows.Count > 0 Then
            ' A Pago of 1 prints cash; any other value prints card, followed by the latest
            ' movement's Tarjeta value in brackets.
            If ExtraeCampo(Mis.Tables(0).Rows(0).Item("pago"), "1") = 1 Then
                Texto = Texto & "PAGO: EFECTIVO" & vbCrLf
            Else
                Texto = Texto & "PAGO: TARJETA(" & ExtraeCampo(Mis.Tables(0).Rows(0).Item("tarjeta"), "") & ")" & vbCrLf
            End If
        End If

        ' Movements are listed oldest first, the opposite of the query above; "EFE" marks Pago "1"
        ' and "TAR" every other value.
        ConsultaSQL("Select saldo,fecha,PAGO from movimientos where ticket='" & Replace(NTicket, "'", "''") & "' order by fecha", mistar)
        If mistar.Tables(0).Rows.Count > 0 Then
            Texto = Texto & vbCrLf & "  --- DETALLE DE ENTREGAS --- " & vbCrLf
            For Each tick As DataRow In mistar.Tables(0).Rows
                Texto = Texto & tick("fecha") & " --- " & Format(CDbl(tick("saldo")), "0.00") & " " & (IIf(tick("pago") = "1", "EFE", "TAR")) & vbCrLf
            Next
        End If

        If Mis.Tables(0).Rows.Count > 0 Then

            ' The totals come from the header columns of the latest row; CAMBIO is added only when
            ' the stored change is greater than 0.
            Texto = Texto & "----------------------------------------" & vbCrLf & vbCrLf & "TOTAL COBRADO: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("totalCoBRADO"), ""), "0.00"), 23, ".") & vbCrLf & "IMPORTE PENDIENTE: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("Pendiente"), ""), "0.00"), 19, ".") & vbCrLf & "TOTAL : " & RellenaCar((Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("total"), ""), "0.00")), 24, ".") & vbCrLf & IIf(CDbl(Mis.Tables(0).Rows(0).Item("cambio")) > 0, "CAMBIO: " & RellenaCar(Format(ExtraeCampo(Mis.Tables(0).Rows(0).Item("cambio"), ""), "0.00"), 30, ".") & vbCrLf, "") & " " & vbCrLf

            If Comun.Ticket.Vendedor = True Then
                ' The seller shown is the current NomVendedor cut to 28 characters, so the
                ' 12-character label plus the name fits in 40 columns.
                Texto = Texto & "LE ATENDIO: " & Mid$(NomVendedor, 1, 28) & vbCrLf
            End If
            If Comun.Ticket.FechaHora = True Then
                Texto = Texto & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf
            End If
            ' The client line needs a five-character Cliente code; the name is read from the first
            ' clientes row.
            If Len(ExtraeCampo(Mis.Tables(0).Rows(0).Item("Cliente"))) = 5 Then
                Dim imris As New DataSet
                ConsultaSQL("Select nombre from clientes where ncliente='" & Replace(ExtraeCampo(Mis.Tables(0).Rows(0).Item("Cliente")), "'", "''") & "'", imris)
                Texto = Texto & "CLIENTE: " & ExtraeCampo(Mis.Tables(0).Rows(0).Item("cliente")) & " - " & imris.Tables(0).Rows(0).Item(0) & vbCrLf
            End If
        End If

        Texto = Texto & " " & vbCrLf & " " & vbCrLf & Comun.Ticket.Publicidad & vbCrLf & " " & vbCrLf & Comun.Ticket.Despedida & vbCrLf & " " & vbCrLf
        For Lin = 0 To Comun.Ticket.LinFin
            Texto = Texto & " " & vbCrLf
        Next
        ' As in the other routines, accents are stripped before the cutter codes are appended.
        Texto = QuitarAcentos(Texto)
        If Comun.Ticket.Cortador Then
            Texto = Texto & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        Err.Number = 0
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            Dim Dialogo As New PrintDialog
            Dialogo.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Dialogo.ShowDialog() = DialogResult.OK Then

                Dim Registro As Microsoft.Win32.RegistryKey '&H80000001

                Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Registro Is Nothing Then
                    Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                If Not Registro Is Nothing Then

                    Registro.SetValue("Tickets", Dialogo.PrinterSettings.PrinterName)
                    Registro.Close()

                    ImpresorasDef.Tickets = Dialogo.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Dialogo.PrinterSettings.PrinterName, Texto)
            End If


        Else
            ' Printing follows the same choose-and-remember flow as ImprimirTicketGeneral, with
            ' all errors skipped.
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Prints a voucher-style ticket for nTicket: header data and item lines come from the
    ''' database, while the Pendiente and Cobrado amounts come from the caller. Line formatting
    ''' matches ImprimirTicketGeneral, and the text is written to Imp.txt and then sent raw.
    ''' </summary>
    Public Sub ImprimirValeGeneral(ByVal nTicket As String, ByVal Pendiente As Double, ByVal Cobrado As Double)
        If Comun.Ticket.verImagen = True Then PruebaCabecera()

        Dim Lin As Integer
        Dim Texto As String
        Dim Descuento As String
        Dim Pro As Integer
        Dim tabla As DataSet
        Dim Ticket As DataRow
        Dim CabTex As String
        Dim CantidadLineas As Integer
        Dim Linea As String
        Dim Fecha As String
        Dim Cambio As String
        Dim Entrega As String
        Dim Usuario As String
        Dim Tarjeta As String
        Dim TotalP As String
        Dim Total As String
        Dim Cliente As Integer

        'meter la cabecera
        ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,Descuento FROM CabTicket WHERE NTicket='" & Replace(nTicket, "'", "''") & "'", tabla)
        If tabla.Tables(0).Rows.Count > 0 Then
            For Each Ticket In tabla.Tables(0).Rows
                Total = Format(ExtraeCampo(Ticket.Item("Total"), 0), "#####0.00")
                Cambio = Format(ExtraeCampo(Ticket.Item("Cambio"), 0), "#####0.00")
                Entrega = Format(ExtraeCampo(Ticket.Item("Entrega"), 0), "#####0.00")
                Pro = ExtraeCampo(Ticket.Item("Pago"), 0)
                Fecha = ExtraeCampo2(Ticket.Item("Fecha_Hora"), "")
                Usuario = ExtraeCampo2(Ticket.Item("Vendedor"), "")
                Descuento = Format(ExtraeCampo(Ticket.Item("Descuento"), ""), "0.00")
            Next

        End If
        ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & Replace(Usuario, "'", "''") & "'", tabla)
        If tabla.Tables(0).Rows.Count > 0 Then
            For Each Ticket In tabla.Tables(0).Rows
                TotalP = Usuario + " " + ExtraeCampo(Ticket.Item(0), "")
            Next
        End If

        Texto = IIf(Comun.Ticket.CabLin1 <> "", Comun.Ticket.CabLin1 & vbCrLf, "") & IIf(Comun.Ticket.CabLin2 <> "", Comun.Ticket.CabLin2 & vbCrLf, "") & IIf(Comun.Ticket.CabLin3 <> "", Comun.Ticket.CabLin3 & vbCrLf, "") & IIf(Comun.Ticket.CabLin4 <> "", Comun.Ticket.CabLin4 & vbCrLf, "") & IIf(Comun.Ticket.CabLin5 <> "", Comun.Ticket.CabLin5 & vbCrLf, "") & IIf(Comun.Ticket.CabLin6 <> "", Comun.Ticket.CabLin6 & vbCrLf, "") & IIf(Comun.Ticket.CabLin7 <> "", Comun.Ticket.CabLin7 & vbCrLf, "") & " " & vbCrLf & "" & nTicket & vbCrLf & " " & vbCrLf & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf & "----------------------------------------" & vbCrLf
        ' This query also joins CabTicket to carry the ticket's Cliente on every line, and matches
        ' barcodes on the colour and size groups as well as on code, size and colour.
        ConsultaSQL(" SELECT     Tickets.Cantidad, Tickets.Concepto, Tickets.PVP, Tickets.Cobrar, Tickets.CodArticulo, Tickets.Talla, Tickets.Color, CodigosBarrasT.CodBarras, " & _
                    " CabTicket.Cliente " & _
                    " FROM Tickets INNER JOIN " & _
                    " CabTicket ON Tickets.NTicket = CabTicket.NTicket LEFT OUTER JOIN" & _
                    " CodigosBarrasT ON Tickets.GrupoColores = CodigosBarrasT.GrupoColores AND Tickets.GrupoTallas = CodigosBarrasT.GrupoTallas AND  " & _
                    " Tickets.CodArticulo = CodigosBarrasT.CodArticulo AND Tickets.Talla = CodigosBarrasT.Talla AND Tickets.Color = CodigosBarrasT.Color " & _
                     " WHERE (Tickets.NTicket = '" & Replace(nTicket, "'", "''") & "')  " & _
                     " ORDER BY Tickets.Indice", tabla)
        If tabla.Tables(0).Rows.Count > 0 Then
            For Each Ticket In tabla.Tables(0).Rows
                Dim Cantidad As String = CDbl(ExtraeCampo(Ticket.Item("Cantidad"), 0))
                Dim Concepto As String = ExtraeCampo(Ticket.Item("Concepto"), "")
                Dim pvp As Double = ExtraeCampo(Ticket.Item("PVP"), 0)
                Dim Preciolin As String = pvp.ToString(DecimVenta)
                ' Preciolin * Cantidad multiplies two strings; VB converts both to Double, so the
                ' total again comes from the rounded unit price.
                pvp = Preciolin * Cantidad
                Dim Totallin As String = pvp.ToString(DecimVenta)
                Dim Cobrar As Boolean = CType(ExtraeCampo(Ticket.Item("Cobrar"), True), Boolean)
                Dim CodArticulo As String = ExtraeCampo(Ticket.Item("CodArticulo"), "")
                Dim Talla As String = ExtraeCampo(Ticket.Item("Talla"), "")
                Dim Color As String = ExtraeCampo(Ticket.Item("Color"), "")
                Cantidad = RellenaCar(Cantidad, 4, " ")
                Texto = Texto & Cantidad & " "
                Concepto = Mid$(Concepto, 1, 20)
                Concepto = RellenaCar2(Concepto, 20, " ")
                Texto = Texto & Concepto & " "
                Preciolin = Format(CDbl(TextoNumerico(IIf(Cobrar = False, "0", Preciolin), "0")), DecimVenta)
                Preciolin = RellenaCar(Preciolin, 6, " ")
                Texto = Texto & Preciolin & " "
                Totallin = Format(CDbl(TextoNumerico(IIf(Cobrar = False, "0", Totallin), "0")), DecimVenta)
                Totallin = RellenaCar(Totallin, 7, " ")
                Texto = Texto & Totallin & vbCrLf

            Next
        End If
        ' With a pending amount the voucher prints IMPORTE VALE, preceded by IMPORTE ENTREGADO
        ' only if Cobrado is above 0; otherwise only IMPORTE ENTREGADO is printed. Example:
        ' Pendiente 20 and Cobrado 0 print just IMPORTE VALE with 20.00.
        If Pendiente > 0 Then
            If Cobrado > 0 Then
                Texto = Texto & " " & vbCrLf & "IMPORTE ENTREGADO: " & RellenaCar(Format(Cobrado, "0.00"), 19, ".") & vbCrLf & "IMPORTE VALE: " & RellenaCar(Format(Pendiente, "0.00"), 24, ".") & vbCrLf
            Else
                Texto = Texto & " " & vbCrLf & "IMPORTE VALE: " & RellenaCar(Format(Pendiente, "0.00"), 24, ".") & vbCrLf
            End If
        Else
            Texto = Texto & " " & vbCrLf & "IMPORTE ENTREGADO: " & RellenaCar(Format(Cobrado, "0.00"), 19, ".") & vbCrLf
        End If

        ' Cliente is read from the first row returned by the line query above; the name line needs
        ' a five-character code and a matching clientes row.
        If Len(tabla.Tables(0).Rows(0).Item("Cliente")) = 5 Then
            Dim imris As New DataSet
            ConsultaSQL("Select nombre from clientes where ncliente='" & Replace(ExtraeCampo(tabla.Tables(0).Rows(0).Item("Cliente")), "'", "''") & "'", imris)
            If imris.Tables(0).Rows.Count > 0 Then
                Texto = Texto & "CLIENTE: " & tabla.Tables(0).Rows(0).Item("cliente") & " - " & imris.Tables(0).Rows(0).Item(0) & vbCrLf
            End If
        End If

        ' Here the client comes before the seller and the date, and the date is the ticket's own
        ' Fecha_Hora.
        Texto = Texto & "----------------------------------------" & vbCrLf & " " & vbCrLf
        If Comun.Ticket.Vendedor = True Then
            Texto = Texto & "LE ATENDIO: " & TotalP & vbCrLf
        End If
        If Comun.Ticket.FechaHora = True Then
            Texto = Texto & "FECHA / HORA: " & Fecha & vbCrLf
        End If

        Texto = Texto & " " & vbCrLf & " " & vbCrLf & Comun.Ticket.Publicidad & vbCrLf & " " & vbCrLf & Comun.Ticket.Despedida & vbCrLf & " " & vbCrLf
        For Lin = 0 To Comun.Ticket.LinFin
            Texto = Texto & " " & vbCrLf
        Next
        Texto = QuitarAcentos(Texto)
        If Comun.Ticket.Cortador Then
            Texto = Texto & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        ' Creamos el documento
        FileOpen(1, "Imp.txt", OpenMode.Output, OpenAccess.Write)
        Print(1, Texto)
        FileClose(1)
        Err.Number = 0
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            Dim Dialogo As New PrintDialog
            Dialogo.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Dialogo.ShowDialog() = DialogResult.OK Then

                Dim Registro As Microsoft.Win32.RegistryKey '&H80000001

                Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Registro Is Nothing Then
                    Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                If Not Registro Is Nothing Then

                    Registro.SetValue("Tickets", Dialogo.PrinterSettings.PrinterName)
                    Registro.Close()

                    ImpresorasDef.Tickets = Dialogo.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Dialogo.PrinterSettings.PrinterName, Texto)
            End If


        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Prints a receipt that lists several settled tickets by number together with their combined
    ''' total. With soloCuenta False it also prints ENTREGA and CAMBIO from ResulVenta and the
    ''' payment method; with soloCuenta True only the total follows the list.
    ''' </summary>
    Public Sub CancelarCuentaGeneral(ByVal tickets() As String, Optional ByVal soloCuenta As Boolean = False)

        Dim Lin As Integer
        Dim Texto As String
        Dim SQL As String
        Dim tabla As New DataSet()
        'meter la cabecera
        If Comun.Ticket.verImagen = True Then PruebaCabecera()
        Texto = IIf(Comun.Ticket.CabLin1 <> "", Comun.Ticket.CabLin1 & vbCrLf, "") & IIf(Comun.Ticket.CabLin2 <> "", Comun.Ticket.CabLin2 & vbCrLf, "") & IIf(Comun.Ticket.CabLin3 <> "", Comun.Ticket.CabLin3 & vbCrLf, "") & IIf(Comun.Ticket.CabLin4 <> "", Comun.Ticket.CabLin4 & vbCrLf, "") & IIf(Comun.Ticket.CabLin5 <> "", Comun.Ticket.CabLin5 & vbCrLf, "") & IIf(Comun.Ticket.CabLin6 <> "", Comun.Ticket.CabLin6 & vbCrLf, "") & IIf(Comun.Ticket.CabLin7 <> "", Comun.Ticket.CabLin7 & vbCrLf, "") & " " & vbCrLf & "PENDIENTES COBRADOS: " & vbCrLf & " " & vbCrLf & "" & vbCrLf & "----------------------------------------" & vbCrLf

        Dim i As Long

        ' i is still 0 here, so the filter starts with tickets(0); the loop then adds an OR clause
        ' and a printed line for each later non-empty number. Example: {"T1", "", "T3"} filters on
        ' T1 or T3 and prints T1 and T3.
        SQL = " tickets.nticket='" & Replace(tickets(i), "'", "''") & "'"

        Texto = Texto & tickets(0) & vbCrLf

        For i = 1 To tickets.Length - 1
            If tickets(i) <> "" Then
                Texto = Texto & tickets(i) & vbCrLf
                SQL = SQL & " or tickets.nticket='" & Replace(tickets(i), "'", "''") & "'"
            End If
        Next

        If Not soloCuenta Then

            ' The inner query groups by ticket, so each ticket counts once however many lines it
            ' joins to; the outer query sums totals per combination of cambio, entrega and pago,
            ' so several rows can come back.
            ConsultaSQL("select sum(total) as total,cambio,entrega,Pago from (SELECT     CabTicket.NTicket, CabTicket.Total, CabTicket.Cambio, CabTicket.Entrega, CabTicket.Pago " & _
            " FROM CabTicket INNER JOIN  Tickets ON CabTicket.NTicket = Tickets.NTicket " & _
            " WHERE " & SQL & "  GROUP BY CabTicket.NTicket, CabTicket.Total, CabTicket.Cambio, CabTicket.Entrega, CabTicket.Pago) as t1 " & _
            " group by cambio,entrega,pago", tabla)

            If tabla.Tables(0).Rows.Count > 0 Then

                ' Compute sums the total column over every result row, giving the total of all
                ' listed tickets. Example: tickets of 10.00 and 15.00 with different change values
                ' return two rows and print 25.00. ENTREGA and CAMBIO print
                ' ResulVenta.EntregaEfectivo and ResulVenta.Cambio when the first row's column is
                ' numeric, otherwise 0.
                Texto = Texto & " " & vbCrLf & Comun.Ticket.LineaTotal.PadRight(24, " ") & RellenaCar(Format(CDbl(tabla.Tables(0).Compute("Sum(total)", "")), "0.00"), 14, ".") & vbCrLf & "ENTREGA: " & RellenaCar(Format(CDbl(IIf(IsNumeric(tabla.Tables(0).Rows(0).Item("entrega")), ResulVenta.EntregaEfectivo, "0")), "0.00"), 29, ".") & vbCrLf & "CAMBIO: " & RellenaCar(Format(CDbl(IIf(IsNumeric(tabla.Tables(0).Rows(0).Item("cambio")), ResulVenta.Cambio, "0")), "0.00"), 30, ".") & vbCrLf
            End If
        Else
            ConsultaSQL("select sum(total) as total,cambio,entrega,Pago from (SELECT     CabTicket.NTicket, CabTicket.Total, CabTicket.Cambio, CabTicket.Entrega, CabTicket.Pago " & _
            " FROM CabTicket INNER JOIN  Tickets ON CabTicket.NTicket = Tickets.NTicket " & _
            " WHERE " & SQL & "  GROUP BY CabTicket.NTicket, CabTicket.Total, CabTicket.Cambio, CabTicket.Entrega, CabTicket.Pago) as t1 " & _
            " group by cambio,entrega,pago", tabla)

            If tabla.Tables(0).Rows.Count > 0 Then


                Texto = Texto & " " & vbCrLf & Comun.Ticket.LineaTotal.PadRight(24, " ") & RellenaCar(Format(CDbl(tabla.Tables(0).Compute("Sum(total)", "")), "0.00"), 14, ".") & vbCrLf
            End If
        End If

        ' The payment line follows the first row's Pago: 1 prints cash, any other value prints
        ' card with ResulVenta.Tarjeta.
        If Not soloCuenta AndAlso tabla.Tables(0).Rows.Count > 0 Then
            If tabla.Tables(0).Rows(0).Item("pago") = 1 Then
                Texto = Texto & "PAGO: EFECTIVO" & vbCrLf
            Else
                Texto = Texto & "PAGO: TARJETA(" & ResulVenta.Tarjeta & ")" & vbCrLf
            End If
        End If
        Texto = Texto & "----------------------------------------" & vbCrLf & " " & vbCrLf
        If Comun.Ticket.Vendedor = True Then
            ' Seller and time come from NomVendedor and the clock, not from any ticket header.
            Texto = Texto & "LE ATENDIO: " & Mid$(NomVendedor, 1, 28) & vbCrLf
        End If
        If Comun.Ticket.FechaHora = True Then
            Texto = Texto & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf
        End If
        Texto = Texto & " " & vbCrLf & " " & vbCrLf & Comun.Ticket.Publicidad & vbCrLf & " " & vbCrLf & Comun.Ticket.Despedida & vbCrLf & " " & vbCrLf
        For Lin = 0 To Comun.Ticket.LinFin
            Texto = Texto & " " & vbCrLf
        Next
        Texto = QuitarAcentos(Texto)
        If Comun.Ticket.Cortador Then
            Texto = Texto & Chr(Trim(Comun.Ticket.Corta1)) & Chr(Trim(Comun.Ticket.Corta2)) & Chr(Trim(Comun.Ticket.Corta3)) & Chr(Trim(Comun.Ticket.Corta4))
        End If

        ' Printing follows the same choose-and-remember flow as the other routines and does not
        ' write Imp.txt.
        Err.Number = 0
        On Error Resume Next
        If IsNothing(ImpresorasDef.Tickets) Then
            Dim Dialogo As New PrintDialog
            Dialogo.PrinterSettings = New PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Dialogo.ShowDialog() = DialogResult.OK Then

                Dim Registro As Microsoft.Win32.RegistryKey '&H80000001

                Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If Registro Is Nothing Then
                    Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                If Not Registro Is Nothing Then

                    Registro.SetValue("Tickets", Dialogo.PrinterSettings.PrinterName)
                    Registro.Close()

                    ImpresorasDef.Tickets = Dialogo.PrinterSettings.PrinterName
                End If
                RawPrinterHelper.SendStringToPrinter(Dialogo.PrinterSettings.PrinterName, Texto)
            End If


        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, Texto)
        End If
        On Error GoTo 0
    End Sub

End Module
