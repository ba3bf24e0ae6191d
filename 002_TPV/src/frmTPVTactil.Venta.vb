' Finishes a sale on the touch point-of-sale form when the sale button is pressed. It checks the
' ticket, takes payment through frmVenta, or assumes an exact cash payment when
' Ticket.VentanaVenta is off. It then writes the header, lines, customer history, loyalty points
' and payment movements with EjecutaSQL and ConsultaSQL. ResulVenta carries the payment result,
' lstTicket supplies the lines by column position, and lbNTicket holds the ticket number after a
' 10-character "VENTA Nº: " prefix. The customer display port is closed at the start and reopened
' on every exit path. After the writes and printing, the screen is reset for the next ticket.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Management

Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set back to False once a sale has been saved.
    ''' </summary>
    Dim CantidadInd As Boolean
    ''' <summary>
    ''' Copied into every HistorialClientes row that a sale writes when VersionTPV is 5 and there is
    ''' a customer.
    ''' </summary>
    Dim ComentarioHistorial As String
    ''' <summary>
    ''' Passed to the payment dialog and cleared after a successful sale. When the dialog is
    ''' skipped, it becomes ResulVenta.Cliente directly.
    ''' </summary>
    Public NClienteTratamientoTicket As String
    Public NTratamientoTicket As String
    Dim Vendedor(99, 99) As Ent

    Friend WithEvents btnCliente As System.Windows.Forms.Button
    ''' <summary>
    ''' Serial port for the customer display. It stays closed while a sale is in progress so the
    ''' tEsperaVisor timer cannot use it.
    ''' </summary>
    Friend WithEvents ComVisor As AxMSCommLib.AxMSComm
    Friend WithEvents tEsperaVisor As System.Windows.Forms.Timer
    Friend WithEvents lbNTicket As System.Windows.Forms.Label
    Friend WithEvents lbFechaHora As System.Windows.Forms.Label

    ''' <summary>
    ''' Runs the whole sale: checks, payment, database writes, printing, summary and reset.
    ''' Cancelling the payment dialog skips everything except restoring the display and focus.
    ''' </summary>
    Private Sub btnVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVenta.Click
        Dim dtsTicket As New DataSet
        Dim TotalDesc As Double
        Dim VueltaVenta As String
        Dim dlgVenta As New frmVenta
        Dim NLin As Integer
        Dim NLinHistorial As Integer
        Dim Registro As dlgUltimaVentaPubs
        Dim RegistrosConsulta As DataSet
        Dim rgIVADef As DataSet
        Dim IVADef As Double

        ' A failure to close the display port is only shown to the user; the sale still continues.
        Try
            If Ticket.Visor = True Then
                tEsperaVisor.Stop()
                tEsperaVisor.Enabled = False
                ComVisor.PortOpen = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Counts every CabTicket row. With 20 rows saved, a 21st ticket is still allowed; with 21
        ' the sale stops.
        If VersionDemostrativa = True Then
            ConsultaSQL("SELECT * FROM CabTicket", dtsTicket)
            If dtsTicket.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbCrLf & "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                If Ticket.Visor = True Then
                    ComVisor.PortOpen = True
                    tEsperaVisor.Enabled = True
                    tEsperaVisor.Start()
                End If
                SetFocus2(txtBuscarCodigo)

                Exit Sub
            End If
        End If
        ' An empty ticket stops here, and the display and search box are restored first.
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            If Ticket.Visor = True Then
                ComVisor.PortOpen = True
                tEsperaVisor.Enabled = True
                tEsperaVisor.Start()
            End If
            SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If

        dlgVenta.Owner = Me
        ' The total is read from the sale button caption, from character 34 onward. The first 33
        ' characters are a label, which the reset at the end keeps when it writes "00,00".
        TotalVenta = Mid(btnVenta.Text, 34)
        TotalDesc = 0
        ' Only white-background rows add their column 3 amount to the discountable part. Example:
        ' total 50, white rows 30 gives CantidadAplicarDescuento 30 and CantidadSinDescuento 20.
        For NLin = 0 To lstTicket.Items.Count - 1
            If lstTicket.Items.Item(NLin).BackColor.ToArgb = Color.White.ToArgb Then
                TotalDesc = TotalDesc + lstTicket.Items.Item(NLin).SubItems(3).Text
            End If
        Next

        dlgVenta.NClienteTratamientoTicket = Me.NClienteTratamientoTicket
        dlgVenta.NTratamientoTicket = Me.NTratamientoTicket

        ' The customer number is kept in btnCliente.Tag; the caption only shows it.
        dlgVenta.txtNCliente.Text = btnCliente.Tag
        dlgVenta.CantidadAplicarDescuento = TotalDesc

        dlgVenta.CantidadSinDescuento = CDbl(TotalVenta) - TotalDesc
        ' With the payment window, the dialog decides Ok and the change. Without it, the sale is
        ' recorded as cash equal to the total, with no change and Ok forced to True.
        If Ticket.VentanaVenta Then

            dlgVenta.Owner = Me
            TotalVenta = Mid(btnVenta.Text, 34)
            dlgVenta.ShowDialog()
            VueltaVenta = dlgVenta.lbCambio.Text

        Else
            TotalVenta = Mid(btnVenta.Text, 34)
            VueltaVenta = "0,00"
            ResulVenta.Pago = 1
            ResulVenta.Tarjeta = ""
            ResulVenta.Total = TotalVenta
            ResulVenta.Cambio = "0,00"
            ResulVenta.EntregaEfectivo = TotalVenta
            ResulVenta.TotalDescuento = TotalVenta
            ResulVenta.Cliente = Me.NClienteTratamientoTicket
            ResulVenta.NTratamiento = Me.NTratamientoTicket
            ResulVenta.Cobrado = TotalVenta
            ResulVenta.EntregaTarjeta = ""
            ResulVenta.NomCliente = ""
            dlgVenta.Ok = True
        End If

        ' Every database write below depends on the payment being accepted.
        If dlgVenta.Ok Then
            NClienteTratamientoTicket = ""
            NTratamientoTicket = ""
            ' Pending tickets chosen in the dialog are marked as collected, in both CabTicket and
            ' Movimientos.
            If dlgVenta.dtTicketsPendientes.Rows.Count > 0 Then
                Dim row As Dataset1.TicketsPendientesRow
                For Each row In dlgVenta.dtTicketsPendientes.Rows
                    EjecutaSQL("UPDATE CabTicket SET Estado='C', Cobrado=Total, Pendiente='0', FechaCobro='" + Format(Now(), "dd/MM/yy HH:mm") + "' WHERE NTicket='" + Replace(row.NTicket, "'", "''") + "'", True)
                    EjecutaSQL("UPDATE Movimientos SET Estado='C', Cobrado=Pendiente, Saldo=Pendiente, Pendiente='0' WHERE Ticket='" + Replace(row.NTicket, "'", "''") + "'", True)
                Next
            End If

            Dim puntosPorCompra As Decimal
            Dim puntosDescontados As Decimal


            ' When the dialog redeemed no points, points from calcularPuntos are added; otherwise
            ' the redeemed points are subtracted. The comma is replaced by a dot so SQL gets a
            ' decimal point, so 2,5 becomes 2.5.
            If Ticket.PuntosPorCantidad Then


                If dlgVenta.puntosDescontados <= 0 Then
                    puntosPorCompra = Me.calcularPuntos()
                    EjecutaSQL("Update clientes set puntos=isnull(puntos,0)+'" & Replace(puntosPorCompra, ",", ".") & "' , FechaUltimosPuntos='" & DateTime.Now.ToShortDateString & "' where ncliente='" & Replace(ResulVenta.Cliente, "'", "''") & "'", True)
                Else
                    puntosDescontados = dlgVenta.puntosDescontados
                    EjecutaSQL("Update clientes set puntos=isnull(puntos,0)-'" & Replace(puntosDescontados, ",", ".") & "' , FechaUltimosPuntos='" & DateTime.Now.ToShortDateString & "' where ncliente='" & Replace(ResulVenta.Cliente, "'", "''") & "'", True)
                End If
            End If


            ' The change is read again from the dialog, since the window may have set it.
            VueltaVenta = dlgVenta.lbCambio.Text             'Comprobamos si existen tickets pendientes cobrados
            lbFechaHora.Text = Format(Now(), "dd/MM/yy HH:mm")
            'cambio 26-10-2016
            ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", dtsTicket)
            If dtsTicket.Tables(0).Rows.Count > 0 Then
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()            'Ya existe un ticket con este número y
            End If                                                        'no se ha podido mandar a aparcar o era un ticket
                                                                          'abierto.
            Dim sqlInsertanRegtisrosConPuntos As String
            ' Only one of the two point values is non-zero, so Puntos holds the net value: 3 when
            ' earning 3, or -10 when redeeming 10. Str writes amounts with a dot decimal
            ' separator.
            sqlInsertanRegtisrosConPuntos = "INSERT INTO CabTicket(NTicket,Puntos,Total,TotalSinDescuento,Cambio,Entrega,Descuento,Fecha_Hora,Cliente,Detallado,Vendedor,CodCajon,Estado,Cobrado,Pendiente,FechaCobro) VALUES('" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "','" & Replace(puntosPorCompra - puntosDescontados, ",", ".") & "','" & Str(CDbl(TextoNumerico(ResulVenta.TotalDescuento, "0", -1)))
            sqlInsertanRegtisrosConPuntos = sqlInsertanRegtisrosConPuntos & "','" & Str(CDbl(TextoNumerico(ResulVenta.Total, "0", -1)))
            sqlInsertanRegtisrosConPuntos = sqlInsertanRegtisrosConPuntos & "','" & Str(CDbl(TextoNumerico(ResulVenta.Cambio, "0", -1)))
            ' Entrega is cash plus card.
            sqlInsertanRegtisrosConPuntos = sqlInsertanRegtisrosConPuntos & "','" & Str(CDbl(TextoNumerico(ResulVenta.EntregaEfectivo, "0", -1)) + CDbl(TextoNumerico(ResulVenta.EntregaTarjeta, "0", -1)))
            sqlInsertanRegtisrosConPuntos = sqlInsertanRegtisrosConPuntos & "','" & Str(CDbl(TextoNumerico(ResulVenta.Descuento, "0", -1)))
            ' The seller code is the two characters at position 18 of the seller button caption.
            sqlInsertanRegtisrosConPuntos = sqlInsertanRegtisrosConPuntos & "','" & Format(Now(), "dd/MM/yyyy HH:mm") & "','" & Replace(ResulVenta.Cliente, "'", "''") & "','" & IIf(dlgVenta.ckDetallado.Checked = True, "1", "0") & "','" & Replace(Mid(btnVendedor.Text, 18, 2), "'", "''") & "','" & Replace(CodigoCajon, "'", "''") & "','" & Replace(ResulVenta.Estado, "'", "''") & "','" & Str(ResulVenta.Cobrado) & "','" & Str(ResulVenta.Pendiente) & "','" & Format(Now(), "dd/MM/yyyy HH:mm") & "')"
            EjecutaSQL(sqlInsertanRegtisrosConPuntos, True)
            rgIVADef = New DataSet
            RegistrosConsulta = New DataSet
            ' The default VAT rate comes from the row marked Defecto='1', or 16 if no such row
            ' exists. It fills in lines that have no rate in column 9.
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", dtsTicket)
            If dtsTicket.Tables(0).Rows.Count > 0 Then
                IVADef = ExtraeCampo(dtsTicket.Tables(0).Rows(0).Item("Valor"), 16, "dd/MM/yy")
            Else
                IVADef = 16
            End If

            If VersionTPV = 5 And ResulVenta.Cliente <> "" Then
                ' The next history line is the customer's highest NLinea plus 1, so a new customer
                ' starts at 1.
                ConsultaSQL("SELECT isnull(Max(NLinea),0) + 1 as NLinea FROM HistorialClientes WHERE NCliente='" & Replace(ResulVenta.Cliente, "'", "''") & "'", dtsTicket)
                If dtsTicket.Tables(0).Rows.Count > 0 Then
                    NLinHistorial = ExtraeCampo(dtsTicket.Tables(0).Rows(0).Item("NLinea"), 1, "dd/MM/yy")
                End If
            End If
            If VersionTPV = 5 And ResulVenta.Cliente <> "" Then
                ' A "TRATAMIENTO" header row takes the first history number; each article row then
                ' takes the next one.
                EjecutaSQL("INSERT INTO HistorialClientes(NCliente,NLinea,NTicket,Fecha,Concepto,Comentario,NTratamiento) VALUES('" & Replace(ResulVenta.Cliente, "'", "''") & "','" & NLinHistorial & "','" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "','" & Now.ToString("dd/MM/yyyy") & "','TRATAMIENTO','" & Replace(Me.ComentarioHistorial, "'", "''") & "','" & TextoNumerico(ResulVenta.NTratamiento, "0", -1) & "')", True)
                NLinHistorial = NLinHistorial + 1
            End If

            Dim PrecioCompra, PVPSinIva, ValorIva, ValorRecargo As Double
            ' For each line, the global discount percentage is taken off the column 2 price, and
            ' the result is split into base and tax by the line rate. Example: price 12,10,
            ' discount 10, rate 21 gives 10.89, base 9 and tax 1.89.
            For NLin = 0 To lstTicket.Items.Count - 1
                ValorRecargo = TextoNumerico(lstTicket.Items.Item(NLin).SubItems(9).Text, IVADef, -1)
                PVPSinIva = Math.Round(TextoNumerico(lstTicket.Items.Item(NLin).SubItems(2).Text, "0", -1) - (TextoNumerico(lstTicket.Items.Item(NLin).SubItems(2).Text, "0", -1) * TextoNumerico(ResulVenta.Descuento, "0", -1) / 100), 6)
                PrecioCompra = Math.Round(PVPSinIva / (1 + (ValorRecargo / 100)), 6)
                ValorIva = Math.Round(PVPSinIva - PrecioCompra, 6)
                ' Columns 4 to 8 map to CodArticulo, CodAlmacen, GrupoTallas, Talla and CodPrecio.
                ' Cobrar is "0" only when the row colour name matches Color.FromArgb(-16192). The
                ' rate goes into ValorRecargo.
                EjecutaSQL("INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodPrecio) VALUES('" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "','" & RellenaCar(NLin, 2, "0") & "','" & Str(CDbl(TextoNumerico(lstTicket.Items.Item(NLin).Text, "0", -1))) & "','" & Replace(lstTicket.Items.Item(NLin).SubItems(1).Text, "'", "''") & "','" & Str(CDbl(TextoNumerico(lstTicket.Items.Item(NLin).SubItems(2).Text, "0", -1))) & "','" & Str(PVPSinIva) & "','" & Str(PrecioCompra) & "','" & Str(ValorIva) & "','" & Str(ValorRecargo) & "','" & Str(0) & "','" & Replace(lstTicket.Items.Item(NLin).SubItems(4).Text, "'", "''") + "','" + Replace(lstTicket.Items.Item(NLin).SubItems(5).Text, "'", "''") + "','" & IIf(lstTicket.Items.Item(NLin).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1") & "','" & Replace(lstTicket.Items.Item(NLin).SubItems(6).Text, "'", "''") + "','" + Replace(lstTicket.Items.Item(NLin).SubItems(7).Text, "'", "''") + "','" + Replace(lstTicket.Items.Item(NLin).SubItems(8).Text, "'", "''") + "')", True)

                If VersionTPV = 5 And ResulVenta.Cliente <> "" Then
                    ' The article code is passed through RellenaCar with length 6 and "0" before
                    ' it is stored in the history.
                    EjecutaSQL("INSERT INTO HistorialClientes(NCliente,NLinea,NTicket,Fecha,Concepto,Comentario,NTratamiento,codArticulo,PVPHistorial,cantidad) VALUES('" & Replace(ResulVenta.Cliente, "'", "''") & "','" & NLinHistorial & "','" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "','" & Now.ToString("dd/MM/yyyy") & "','" & Replace(lstTicket.Items.Item(NLin).SubItems(1).Text, "'", "''") & "','" & Replace(Me.ComentarioHistorial, "'", "''") & "','" & TextoNumerico(ResulVenta.NTratamiento, "0", -1) & "','" & Replace(RellenaCar(lstTicket.Items.Item(NLin).SubItems(4).Text, 6, "0"), "'", "''") & "','" & Str(CDbl(TextoNumerico(lstTicket.Items.Item(NLin).SubItems(2).Text, "0", -1))) & "','" & Replace(lstTicket.Items.Item(NLin).SubItems(0).Text, "'", "''") & "')", True)
                    NLinHistorial = NLinHistorial + 1
                End If
            Next

            ' An empty amount counts as zero. Cash is recorded net of change, so a cash payment of
            ' 20 with 3,50 change records 16,50.
            If IIf(ResulVenta.EntregaEfectivo = "", 0, ResulVenta.EntregaEfectivo) <> 0 Then
                Movimientos(Now(), "4", Mid(lbNTicket.Text, 11), "COBRO TICKET", Mid(btnVendedor.Text, 18, 2), ResulVenta.EntregaEfectivo - ResulVenta.Cambio, ResulVenta.Estado, ResulVenta.EntregaEfectivo - ResulVenta.Cambio, ResulVenta.Pendiente, TipoPago.Efectivo, "")
            End If
            ' The card payment gets its own movement of type "4", together with the card
            ' reference.
            If IIf(ResulVenta.EntregaTarjeta = "", 0, ResulVenta.EntregaTarjeta) <> 0 Then
                Movimientos(Now(), "4", Mid(lbNTicket.Text, 11), "COBRO TICKET", Mid(btnVendedor.Text, 18, 2), ResulVenta.EntregaTarjeta, ResulVenta.Estado, ResulVenta.EntregaTarjeta, ResulVenta.Pendiente, TipoPago.Tarjeta, ResulVenta.Tarjeta)
            End If
            CantidadInd = False

            If Ticket.Cajon Then
                Call AbrirCajon()
            End If

            ' A second copy is printed when money is still pending or a copy was requested. The
            ' 5-second pause blocks the form meanwhile.
            If dlgVenta.Imprimir Then
                ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), dlgVenta.ckDetallado.Checked, dlgVenta.ckRegalo.Checked, dlgVenta.dtTicketsPendientes, dlgVenta.CantidadCancelar)

                If ResulVenta.Pendiente <> 0 Or dlgVenta.ckCopia.Checked = True Then
                    Thread.Sleep(5000)

                    ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), dlgVenta.ckDetallado.Checked, dlgVenta.ckRegalo.Checked, dlgVenta.dtTicketsPendientes, dlgVenta.CantidadCancelar)
                End If
                Me.Focus()
            End If
            ' Shows the total, the amount handed over and the change for the sale just finished.
            Registro = New dlgUltimaVentaPubs()
            Registro.Owner = Me
            Registro.lblTotalUltima.Text = Format(CDbl(TextoNumerico(ResulVenta.TotalDescuento, "0", -1)), "0.00")
            Registro.lblEntregado.Text = Format(CDbl(TextoNumerico(ResulVenta.EntregaEfectivo, "0", -1)) + CDbl(TextoNumerico(ResulVenta.EntregaTarjeta, "0", -1)), "0.00")
            Registro.lblDevolucion.Text = Format(CDbl(TextoNumerico(ResulVenta.Cambio, "0", -1)), "0.00")
            Registro.ShowDialog()

            ' The reset order matters. The stock adjustment runs before the list is cleared, and a
            ' new ticket number is drawn afterwards.
            ResulVenta.Pago = 0
            ResulVenta.Estado = "C"                              'Limpiamos la pantalla para realizar una nueva venta
            btnVenta.Text = Mid(btnVenta.Text, 1, 33) + "00,00"

            RegularStock()

            lstTicket.Items.Clear()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            btnCliente.Text = "CLIENTE:"
            btnCliente.Tag = ""
        End If


        ' Any error still recorded in Err is reported here, after the sale.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End If

        ' The display is reopened here on the normal path, including after a cancelled payment.
        If Ticket.Visor = True Then
            ComVisor.PortOpen = True
            tEsperaVisor.Enabled = True
            tEsperaVisor.Start()
        End If
        ' Focus returns to the code search box so the next item can be scanned.
        SetFocus2(txtBuscarCodigo)
    End Sub
End Class
