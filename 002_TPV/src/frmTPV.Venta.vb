' Implements the sale step of the point-of-sale form. The checkout button hands the grid totals to
' a modal frmVenta dialog. When the dialog returns with OK, the handler writes the ticket header,
' one line per grid row with its tax breakdown, cash and card drawer movements and loyalty points
' through EjecutaSQL, then prints and resets the form for the next sale. calcularPuntos supplies
' earned points from one configuration row. The customer display's port and timer are shut before
' the dialog and reopened on both early returns and at the end. Amounts move as text between
' controls, the shared ResulVenta object and SQL literals.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region " Codigo para el modulo de venta "


    'BOTON SALIR DEL MODULO DE VENTA
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Points are earned per whole multiple of the configured amount. Cents are dropped and the
    ''' remainder is ignored, and nothing is earned below the minimum ticket. If the configured
    ''' amount is zero or less, the function returns 0.
    ''' </summary>
    Private Function calcularPuntos() As Decimal
        Dim cuantosPuntos As Decimal
        Dim dtTickets As DataSet = New DataSet
        Dim dtconfPuntos As DataSet = New DataSet

        ' Only the first configuration row is read. An empty table makes Rows(0) throw.
        ConsultaSQL("Select puntos,cantidad,minticket from confpuntosporcantidad", dtconfPuntos)

        If ExtraeCampo(dtconfPuntos.Tables(0).Rows(0).Item("cantidad"), 0, "dd/MM/yy") > 0 Then
            If ResulVenta.TotalPagar >= ExtraeCampo(dtconfPuntos.Tables(0).Rows(0).Item("minticket"), 0, "dd/MM/yy") And ResulVenta.TotalPagar > 0 Then
                ' Example: TotalPagar 57.80, cantidad 10, puntos 2 gives Fix 57, then 57 \ 10 = 5,
                ' then 5 * 2 = 10 points.
                cuantosPuntos = (Fix(CDec(ResulVenta.TotalPagar)) \ ExtraeCampo(dtconfPuntos.Tables(0).Rows(0).Item("cantidad"), 0, "dd/MM/yy")) * ExtraeCampo(dtconfPuntos.Tables(0).Rows(0).Item("puntos"), 0, "dd/MM/yy")
            Else
                cuantosPuntos = 0
            End If
        End If

        Return cuantosPuntos
    End Function
    'MODULO DE VENTA
    Private Sub btnVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVenta.Click
        Dim strCambio As String
        Dim dtTickets As DataSet = New DataSet
        Dim oResulVenta As New frmVenta

        Try
            ' The display port is closed while the dialog runs. Any error here is swallowed, so
            ' the sale still goes ahead.
            If Ticket.Visor Then
                tEsperaVisor.Stop()
                tEsperaVisor.Enabled = False
                ComVisor.PortOpen = False
            End If
        Catch ex As Exception
        End Try
        '******************************
        If VersionDemostrativa Then
            ' In demo mode, more than 20 stored ticket headers block new sales. The display and
            ' search-box focus are restored before leaving.
            ConsultaSQL("SELECT * FROM CabTicket", dtTickets)
            If dtTickets.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." + vbCrLf +
                        "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                If Ticket.Visor Then
                    ComVisor.PortOpen = True
                    tEsperaVisor.Enabled = True
                    tEsperaVisor.Start()
                End If
                SetFocus2(txtBuscarCodigo)
                Exit Sub
            End If
        End If


        '*************************************
        If lstTicket1.Rows.Count = 1 Then
            ' Every grid loop here stops at Count - 2, so the last row never holds an item. A
            ' count of 1 therefore means there is nothing to sell.
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            If Ticket.Visor Then
                ComVisor.PortOpen = True
                tEsperaVisor.Enabled = True
                tEsperaVisor.Start()
            End If
            Exit Sub
        End If

        '************************************


        'RECOGE LOS DATOS DEL FORMULARIO DE VENTA PARA CALCULAR EL CAMBIO A DEVOLVER
        oResulVenta.Owner = Me
        TotalVenta = Mid(btnVenta.Text, 34)
        Dim TotalTicket As Decimal
        For i As Integer = 0 To lstTicket1.Rows.Count - 2
            If lstTicket1.Rows.Item(i).DefaultCellStyle.BackColor.ToArgb = Color.White.ToArgb Then
                TotalTicket = TotalTicket + lstTicket1.Rows.Item(i).Cells("cPVP1").Value
            End If
        Next
        oResulVenta.CantidadAplicarDescuento = lbTotalImporte.Text
        oResulVenta.txtDescuento.Text = txtDto.Text
        oResulVenta.txtTotalVenta.Text = lbTotalImporte.Text
        oResulVenta.txtNCliente.Text = btnCliente.Tag
        ' Modal: nothing below runs until the dialog closes. The dialog's results are then read
        ' both from oResulVenta and from the shared ResulVenta.
        oResulVenta.ShowDialog()

        If oResulVenta.Ok Then
            'Se ha dado al botón OK
            If oResulVenta.dtTicketsPendientes.Rows.Count > 0 Then
                ' Older tickets the customer settles in this payment are marked fully collected.
                ' Both their header and their movement rows are updated, with quotes in the number
                ' doubled.
                Dim rwTicketsPendientes As Dataset1.TicketsPendientesRow
                For Each rwTicketsPendientes In oResulVenta.dtTicketsPendientes.Rows
                    EjecutaSQL("UPDATE CabTicket SET Estado='C', Cobrado=Total, Pendiente='0', FechaCobro='" & _
                                Format(Now, "dd/MM/yy HH:mm") & "' WHERE NTicket='" & Replace(Convert.ToString(rwTicketsPendientes.NTicket), "'", "''") & "'", True)
                    EjecutaSQL("UPDATE Movimientos SET Estado='C', Cobrado=Pendiente, Saldo=Pendiente, Pendiente='0' WHERE Ticket='" & Replace(Convert.ToString(rwTicketsPendientes.NTicket), "'", "''") & "'", True)
                Next

            End If

            Dim cuantosPuntos As Decimal
            Dim cuantosPuntosDescontados As Decimal

            ' Points are either earned or redeemed on a sale, never both. Any redemption in the
            ' dialog suppresses earning. The comma is swapped for a dot so the number forms a SQL
            ' decimal literal.
            If Ticket.PuntosPorCantidad Then


                'sumamos o restamos los puntos
                If oResulVenta.puntosDescontados <= 0 Then
                    cuantosPuntos = calcularPuntos()
                    EjecutaSQL("Update clientes set puntos=isnull(puntos,0)+'" & Replace(cuantosPuntos, ",", ".") & "' , FechaUltimosPuntos='" & Date.Now.ToShortDateString() & "' where ncliente='" & Replace(ResulVenta.Cliente, "'", "''") & "'", True)
                Else
                    cuantosPuntosDescontados = oResulVenta.puntosDescontados
                    EjecutaSQL("Update clientes set puntos=isnull(puntos,0)-'" & Replace(cuantosPuntosDescontados, ",", ".") & "' , FechaUltimosPuntos='" & Date.Now.ToShortDateString() & "' where ncliente='" & Replace(ResulVenta.Cliente, "'", "''") & "'", True)
                End If
            End If
            strCambio = oResulVenta.lbCambio.Text
            lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
            ' The number shown after the 10-character "VENTA Nº: " prefix may already be used by a
            ' stored or parked ticket. In that case a fresh number is taken, and the header insert
            ' that follows uses it. Str is used for amounts because it always writes a dot decimal
            ' separator.
            ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "'", dtTickets)
            If dtTickets.Tables(0).Rows.Count > 0 Then
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            End If
            '*****

            'Guardamos el Cabecero del Ticket
            EjecutaSQL("INSERT INTO CabTicket(NTicket,Puntos,Total,TotalSinDescuento,Cambio,Entrega,Descuento,Fecha_Hora,Cliente,Detallado,Vendedor,CodCajon,Estado,Cobrado,Pendiente,FechaCobro) VALUES(" & _
            "'" & Mid(lbNTicket.Text, 11) & "'" & _
            ",'" & Replace(cuantosPuntos - cuantosPuntosDescontados, ",", ".") & "'" & _
            ",'" & Str(CDec(TextoNumerico(ResulVenta.TotalDescuento))) & "'" & _
            ",'" & Str(CDec(TextoNumerico(lbTotalImporte.Text))) & "'" & _
            ",'" & Str(CDec(TextoNumerico(ResulVenta.Cambio))) & "'" & _
            ",'" & Str(CDec(TextoNumerico(ResulVenta.EntregaEfectivo)) + CDec(TextoNumerico(ResulVenta.EntregaTarjeta))) & "'" & _
            ",'" & Str(CDec(TextoNumerico(ResulVenta.Descuento))) & "'" & _
            ",'" & Format(Now, "dd/MM/yyyy HH:mm") & "'" & _
            ",'" & Replace(ResulVenta.Cliente, "'", "''") & "'" & _
            ",'" & IIf(oResulVenta.ckDetallado.Checked, "1", "0") & "'" & _
            ",'" & Mid(btnVendedor.Text, 18, 2) & "'" & _
            ",'" & CodigoCajon & "'" & _
            ",'" & ResulVenta.Estado & "'" & _
            ",'" & Str(ResulVenta.Cobrado) & "'" & _
            ",'" & Str(ResulVenta.Pendiente) & "'" & _
            ",'" & Format(Now, "dd/MM/yyyy HH:mm") & "'" & _
            ")", True)

            Dim ivaDef As Decimal
            Dim dtTiposIva As New DataSet
            Dim dtMov As New DataSet
            ' The default VAT rate applies to grid rows with no rate of their own. If no rate is
            ' flagged as default, or its value is blank, 18 is used.
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", dtTickets)
            If dtTickets.Tables(0).Rows.Count > 0 Then
                ivaDef = ExtraeCampo(dtTickets.Tables(0).Rows(0).Item("Valor"), 18, "dd/MM/yy")
            Else
                ivaDef = 18
            End If


            Dim BaseImp As Decimal
            Dim CuotaIva As Decimal
            Dim ValorIva As Decimal
            Dim ValorRecargo As Decimal
            Dim PVPSinDescuento As Decimal
            Dim PVPDescuento As Decimal

            For i As Integer = 0 To lstTicket1.Rows.Count - 2
                ValorIva = TextoNumerico(lstTicket1.Rows.Item(i).Cells("cValorIVA1").Value, ivaDef)
                ValorRecargo = TextoNumerico(lstTicket1.Rows.Item(i).Cells("cValorRecargo1").Value, 0)
                ' The sale-wide discount percentage is applied per line before the tax split.
                ' Example: PVP 12.10, discount 10, VAT 21, no surcharge gives PVPDescuento 10.89,
                ' BaseImp 10.89 / 1.21 = 9 and CuotaIva 1.89.
                PVPDescuento = CDec(TextoNumerico(lstTicket1.Rows.Item(i).Cells("cPVP1").Value)) - (CDec(TextoNumerico(lstTicket1.Rows.Item(i).Cells("cPVP1").Value)) * CDec(TextoNumerico(ResulVenta.Descuento)) / 100)
                PVPDescuento = Math.Round(PVPDescuento, 6)
                ' Prices are tax-inclusive, so the base is found by dividing out VAT plus
                ' surcharge. The quota is the difference, which makes base plus quota equal the
                ' discounted price.
                BaseImp = Math.Round(PVPDescuento / (1 + ((ValorIva + ValorRecargo) / 100)), 6)

                CuotaIva = Math.Round(PVPDescuento - BaseImp, 6)

                'Guardamos los conceptos a cada ticket
                EjecutaSQL("INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,PrecioOriginal,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodPrecio) VALUES(" & _
                        "'" & Mid(lbNTicket.Text, 11) & "','" & RellenaCar(i, 2, "0") & _
                        "','" & Str(CDec(TextoNumerico(lstTicket1.Rows.Item(i).Cells("cCantidad1").Value, "0"))) & "'" & _
                        ",'" & Replace(Convert.ToString(lstTicket1.Rows.Item(i).Cells("cConcepto1").Value), "'", "''") & "'" & _
                        ",'" & Str(CDec(TextoNumerico(lstTicket1.Rows.Item(i).Cells("cPVP1").Value, "0"))) & "','" & Str(PVPDescuento) & "'" & _
                        ",'" & Str(CDec(TextoNumerico(lstTicket1.Rows.Item(i).Cells("cPrecio1").Value, "0"))) & "'" & _
                        ",'" & Str(BaseImp) & "','" & Str(CuotaIva) & "','" & Str(ValorIva) & "','" & Str(ValorRecargo) & "','" & _
                        Replace(Convert.ToString(lstTicket1.Rows.Item(i).Cells("cCodarticulo1").Value), "'", "''") & "','" & _
                        Replace(Convert.ToString(lstTicket1.Rows.Item(i).Cells("cCodAlmacen1").Value), "'", "''") & "','" & _
                        IIf(lstTicket1.Rows.Item(i).DefaultCellStyle.BackColor.Name = Color.FromArgb(255, 192, 192).Name, "0", "1") & "','" & _
                        Replace(Convert.ToString(lstTicket1.Rows.Item(i).Cells("cGrupoTallas1").Value), "'", "''") & "','" & _
                        Replace(Convert.ToString(lstTicket1.Rows.Item(i).Cells("cTalla1").Value), "'", "''") & "','" & _
                        Replace(Convert.ToString(lstTicket1.Rows.Item(i).Cells("cCodPrecio1").Value), "'", "''") & "')", True)
            Next


            'Guarda el Cobro de efectivo en el cajon

            If IIf(ResulVenta.EntregaEfectivo = "", 0, ResulVenta.EntregaEfectivo) <> 0 Then
                ' Cash is recorded net of change, so only what stays in the drawer counts.
                ' Example: 50 handed over with 7.20 change records 42.80. An empty or zero cash
                ' entry records nothing.
                Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "COBRO TICKET", Mid(btnVendedor.Text, 18, 2), ResulVenta.EntregaEfectivo - ResulVenta.Cambio, ResulVenta.Estado, ResulVenta.EntregaEfectivo - ResulVenta.Cambio, ResulVenta.Pendiente, 1, "")
            End If
            'Guarda el Cobro de tarjeta en el cajon
            If IIf(ResulVenta.EntregaTarjeta = "", 0, ResulVenta.EntregaTarjeta) <> 0 Then
                ' Card payments are recorded at their full amount with the card name attached.
                ' They use the last-but-one argument 2, where cash uses 1.
                Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "COBRO TICKET", Mid(btnVendedor.Text, 18, 2), CDbl(ResulVenta.EntregaTarjeta), ResulVenta.Estado, CDbl(ResulVenta.EntregaTarjeta), ResulVenta.Pendiente, 2, ResulVenta.Tarjeta)
            End If
            CantidadInd = False
            ' The drawer opens only after all database writes for the sale have been issued.
            If Ticket.Cajon Then AbrirCajon()
            '*******imprimir teikets
            If oResulVenta.Imprimir Then
                ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), oResulVenta.ckDetallado.Checked, oResulVenta.ckRegalo.Checked, oResulVenta.dtTicketsPendientes, oResulVenta.CantidadCancelar)
                ' A second copy prints when an amount is still pending or a copy was requested.
                ' Thread.Sleep blocks the form for 5 seconds between the two copies.
                If CDec(ResulVenta.Pendiente) <> 0 Or oResulVenta.ckCopia.Checked Then
                    Thread.Sleep(5000)

                    ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), oResulVenta.ckDetallado.Checked, oResulVenta.ckRegalo.Checked, oResulVenta.dtTicketsPendientes, oResulVenta.CantidadCancelar)
                End If
                Me.Focus()

            End If
            '************************
            gbUltimaVenta.Visible = True
            gbArticulo.Visible = False
            ' The last-sale panel is filled from ResulVenta before its Pago and Estado are reset
            ' below.
            lblTotalUltima.Text = Format(CDec(TextoNumerico(ResulVenta.TotalDescuento, "0")), "0.00")
            lbEntregaEfectivo.Text = Format(CDec(TextoNumerico(ResulVenta.EntregaEfectivo, "0")), "0.00")
            lbEntregaTarjeta.Text = Format(CDec(TextoNumerico(ResulVenta.EntregaTarjeta, "0")), "0.00")
            lblDevolucion.Text = Format(CDec(TextoNumerico(ResulVenta.Cambio, "0")), "0.00")
            ResulVenta.Pago = 0
            ResulVenta.Estado = "C"

            btnVenta.Text = Mid(btnVenta.Text, 1, 33) & "00,00"
            ' Stock is adjusted before the grid is cleared. ActualizarAlmacenes then refreshes the
            ' article still shown in lblCdArticulo.
            RegularStock()
            lstTicket1.Rows.Clear()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            btnCliente.Text = "CLIENTE:"
            btnCliente.Tag = ""
            txtDto.Text = ""

            If lblCdArticulo.Text <> "" Then
                ActualizarAlmacenes(lblCdArticulo.Text)
            End If
        End If


        ' The Catch at the start fills the Err object. A failure closing the display port is
        ' therefore reported here, after the sale has been saved.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End If
        ' The display is reopened whether or not the dialog was confirmed.
        If Ticket.Visor Then
            ComVisor.PortOpen = True
            tEsperaVisor.Enabled = True
            tEsperaVisor.Start()
        End If

        ' Focus returns to the code search box, ready for the next item scan.
        SetFocus2(txtBuscarCodigo)

    End Sub

#End Region
End Class
