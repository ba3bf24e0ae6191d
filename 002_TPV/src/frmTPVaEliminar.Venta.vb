' Completes a point-of-sale sale from the ticket list on the form: it hands the totals to a
' payment dialog and, if the payment is confirmed, records everything the sale produces. After
' payment it settles any pending tickets, records cash and card movements, and writes the ticket
' header and its lines to the database. It then opens the drawer, prints, shows a summary of the
' last sale, and resets the form for a new ticket number. While the sale runs, the customer
' display port and its timer are stopped, and every exit path restarts them before returning focus
' to the code search box.
Imports System.Data.SQLClient

Imports System.Data.OleDb
Imports System.IO.File

Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form


#Region " Código generado por el Diseñador de Windows Forms "

    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnVenta As System.Windows.Forms.Button
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents lstCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnFactura As System.Windows.Forms.Button
    Friend WithEvents lbFechaHora As System.Windows.Forms.Label
    Friend WithEvents ActCambios As System.Windows.Forms.Timer
    Friend WithEvents lbNTicket As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCantidad As System.Windows.Forms.Label
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents btnPasar As System.Windows.Forms.Button
    Friend WithEvents gbArticulo As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cPrecioOriginal As System.Windows.Forms.ColumnHeader

#End Region

#Region "Eventos Formulario"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "Eventos Controles"



    Private Sub btnVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVenta.Click
        Dim Tabla As New DataSet
        Dim fVenta As New frmVenta
        Dim Visor As String
        Dim m As Integer
        Dim CantidadSinDescuento As Double
        Try
            ' The display port is closed for the length of the sale; the early exits and the end
            ' of the handler reopen it in the same order: port, then Enabled, then Start.
            If Ticket.Visor Then
                tEsperaVisor.Stop()
                tEsperaVisor.Enabled = False
                ComVisor.PortOpen = False
            End If
        Catch ex As System.Exception
        End Try
        'Se controla que no se hayan creado mas de 20 tickets
        If VersionDemostrativa Then
            ' In the demonstration build, more than 20 rows in CabTicket blocks the sale before
            ' the payment dialog opens.
            ModuloComun.ConsultaSQL("SELECT * FROM CabTicket", Tabla, 20)
            If Tabla.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & Chr(13) & Chr(10) & _
                "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                If Ticket.Visor Then

                    ComVisor.PortOpen = True
                    tEsperaVisor.Enabled = True
                    tEsperaVisor.Start()
                End If

                ModuloComun.SetFocus2(txtBuscarCodigo)
                Exit Sub
            End If
        End If
        'Control Sihay algo, para vender. ..
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            If Ticket.Visor Then
                ComVisor.PortOpen = True
                tEsperaVisor.Enabled = True
                tEsperaVisor.Start()
            End If

            ModuloComun.SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If
        fVenta.Owner = Me
        ' The button caption holds the running total after its first 33 characters, which is the
        ' same offset that the reset near the end keeps when it writes "00,00".
        TotalVenta = Mid(btnVenta.Text, 34)
        For m = 0 To lstTicket.Items.Count - 1
            'cantidades podran aplicarse descuento
            If lstTicket.Items(m).BackColor.ToArgb = Color.White.ToArgb Then CantidadSinDescuento += CDbl(lstTicket.Items(m).SubItems(3).Text)
        Next
        fVenta.CantidadAplicarDescuento = CantidadSinDescuento
        ' The part that cannot be discounted is what remains of the total after removing the
        ' white-row sum.
        fVenta.CantidadSinDescuento = CDbl(TotalVenta) - CantidadSinDescuento
        fVenta.ShowDialog()
        ' Nothing is written unless the dialog reports Ok; a cancelled dialog skips straight to
        ' restoring the display and focus.
        If fVenta.Ok Then
            If fVenta.NTicketsPendientes > 0 Then
                'Si hay algun ticket pendiente que se hubiese cobrado lo marco como pagado
                For m = 0 To fVenta.NTicketsPendientes - 1
                    ' Each pending ticket settled in the dialog is marked as collected. Its
                    ' Cobrado column is copied from its own Totaldescuento, and the collection
                    ' date uses a two-digit year.
                    EjecutaSQL("UPDATE CabTicket SET Modificado='1', Estado='C', Cobrado=Totaldescuento, Pendiente='0', FechaCobro='" & _
                    Format(Now, "dd/MM/yy HH:mm") & "' WHERE NTicket='" & Replace(CStr(fVenta.TicketsPendientes(m)), "'", "''") & "'")
                Next
            End If
            Visor = fVenta.lbCambio.Text
            lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
            ' The label reads "VENTA Nº: ", so Mid from character 11 gives the bare ticket number.
            ' If that number already exists in the ticket or parked-ticket tables, a new number is
            ' taken before anything is inserted.
            ModuloComun.ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Mid(lbNTicket.Text, 11) & "'", Tabla, 20)
            If Tabla.Tables(0).Rows.Count > 0 Then
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            End If
            'Registro en Tabla Caja el dinero de entrada
            'Si se paga mas dinero en efectivo del que se debe, se anota como entrada
            If IIf(ResulVenta.EntregaEfectivo = "", 0, ResulVenta.EntregaEfectivo) > 0 Then
                ' The seller code is the two characters at position 18 of the seller button
                ' caption.
                Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "COBRO TICKET", Mid(btnVendedor.Text, 18, 2), _
                ResulVenta.EntregaEfectivo - ResulVenta.Cambio, ResulVenta.Estado, ResulVenta.EntregaEfectivo - ResulVenta.Cambio, _
                ResulVenta.Pendiente, 1, "")
            ElseIf IIf(ResulVenta.EntregaEfectivo = "", 0, ResulVenta.EntregaEfectivo) < 0 Then
                'Es una devolucion
                Movimientos(Now, "5", Mid(lbNTicket.Text, 11), "DEVOLUCION TICKET", Mid(btnVendedor.Text, 18, 2), _
                -ResulVenta.EntregaEfectivo, ResulVenta.Estado, -ResulVenta.EntregaEfectivo, _
                -ResulVenta.Pendiente, 1, "")
            End If
            ' Card payments follow the same positive/negative split as cash but pass 2 and the
            ' card value instead of 1 and an empty string, and no change is subtracted.
            If IIf(ResulVenta.EntregaTarjeta = "", 0, ResulVenta.EntregaTarjeta) > 0 Then
                'Insertado 16/04/2008
                Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "COBRO TICKET", Mid(btnVendedor.Text, 18, 2), _
                ResulVenta.EntregaTarjeta, ResulVenta.Estado, ResulVenta.EntregaTarjeta, _
                ResulVenta.Pendiente, 2, ResulVenta.Tarjeta)
            ElseIf IIf(ResulVenta.EntregaTarjeta = "", 0, ResulVenta.EntregaTarjeta) < 0 Then
                'Es una devolucion
                Movimientos(Now, "5", Mid(lbNTicket.Text, 11), "DEVOLUCION TICKET", Mid(btnVendedor.Text, 18, 2), _
                -ResulVenta.EntregaTarjeta, ResulVenta.Estado, -ResulVenta.EntregaTarjeta, _
                -ResulVenta.Pendiente, 2, ResulVenta.Tarjeta)
            End If
            ' The header's Entrega is the cash plus card amounts, each empty one counting as 0.
            ' The sale time is stored with a four-digit year and seconds.
            EjecutaSQL("INSERT INTO CabTicket(NTicket,Total,TotalDescuento,Cambio,Entrega,Descuento,Fecha_Hora,Cliente,Detallado,Vendedor,Estado,Cobrado,Pendiente,FechaCobro) VALUES('" & Mid(lbNTicket.Text, 11) & "','" & _
            Str(Val2(ResulVenta.Total)) & "','" & Str(Val2(ResulVenta.TotalDescuento)) & "','" & Str(Val2(ResulVenta.Cambio)) & "','" & _
                        Str(Val2(CStr(CDbl(IIf(ResulVenta.EntregaEfectivo = "", 0, ResulVenta.EntregaEfectivo)) + _
                            CDbl(IIf(ResulVenta.EntregaTarjeta = "", 0, ResulVenta.EntregaTarjeta))))) & "','" & Str(Val2(ResulVenta.Descuento)) & "','" & _
            Format(Now, "dd/MM/yyyy HH:mm:ss") & "','" & Replace(ResulVenta.Cliente, "'", "''") & "','" & _
            IIf(fVenta.ckDetallado.Checked, "1", "0") & "','" & Replace(Mid(btnVendedor.Text, 18, 2), "'", "''") & "','" & Replace(CStr(ResulVenta.Estado), "'", "''") & "','" & Str(ResulVenta.Cobrado) & "','" & _
            Str(ResulVenta.Pendiente) & "','" & Format(Now, "dd/MM/yyyy HH:mm") & "')")
            For m = 0 To lstTicket.Items.Count - 1
                ' One row per list line, with m as its index. Subitem 2 is the price, subitem 10
                ' the original price, subitems 4 and 5 the article and store codes, and subitems 6
                ' to 9 the size and colour data.
                EjecutaSQL("INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,PrecioOriginal,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,GrupoColores,Color) VALUES('" & Mid(lbNTicket.Text, 11) & "','" & RellenaCar(CStr(m), 2, "0") & "','" & Str(CDbl(TextoNumerico(lstTicket.Items(m).Text, "0", -1))) & "','" & Replace(lstTicket.Items(m).SubItems(1).Text, "'", "''") & "','" & Str(CDbl(TextoNumerico(lstTicket.Items(m).SubItems(2).Text, "0", -1))) & "','" & _
                Str(CDbl(TextoNumerico(lstTicket.Items(m).SubItems(2).Text, "0", -1)) - (CDbl(TextoNumerico(lstTicket.Items(m).SubItems(2).Text, "0", -1)) * CDbl(TextoNumerico(ResulVenta.Descuento, "0", -1)) / 100)) & "','" & _
                Str(CDbl(TextoNumerico(lstTicket.Items(m).SubItems(10).Text, "0", -1))) & _
                "','" & Replace(lstTicket.Items(m).SubItems(4).Text, "'", "''") & "','" & Replace(lstTicket.Items(m).SubItems(5).Text, "'", "''") & _
                    "','" & IIf(lstTicket.Items(m).BackColor.Name = (Color.FromArgb(-16192).Name), "0", "1") & "','" & _
                Replace(lstTicket.Items(m).SubItems(6).Text, "'", "''") & "','" & Replace(lstTicket.Items(m).SubItems(7).Text, "'", "''") & "','" & Replace(lstTicket.Items(m).SubItems(8).Text, "'", "''") & "','" & Replace(lstTicket.Items(m).SubItems(9).Text, "'", "''") & "')")
            Next
            CantidadInd = False
            If Ticket.Cajon = True Then AbrirCajon()
            ' Printing happens only after the header and lines are inserted, since the print call
            ' receives just the ticket number.
            If fVenta.Imprimir Then
                ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), fVenta.ckDetallado.Checked, fVenta.chRegalo.Checked)
                If fVenta.ckCopia.Checked Then
                    ' Each extra print waits 5 seconds after the previous one.
                    System.Threading.Thread.Sleep(5000)
                    ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), fVenta.ckDetallado.Checked, fVenta.chRegalo.Checked)
                End If
                If fVenta.chRegalo.Checked Then
                    System.Threading.Thread.Sleep(5000)
                    ' When a gift ticket was printed, one more copy is printed with the gift
                    ' option turned off.
                    ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), fVenta.ckDetallado.Checked, False)
                End If
                Me.Focus()
            End If
            gbUltimaVenta.Visible = True
            gbArticulo.Visible = False
            lblTotalUltima.Text = Format(CDbl(TextoNumerico(ResulVenta.TotalPagar, "0", -1)), "0.00")
            lbEntregaEfectivo.Text = Format(CDbl(TextoNumerico(ResulVenta.EntregaEfectivo, "0", -1)), "0.00")
            lbEntregaTarjeta.Text = Format(CDbl(TextoNumerico(ResulVenta.EntregaTarjeta, "0", -1)), "0.00")
            lblDevolucion.Text = Format(CDbl(TextoNumerico(ResulVenta.Cambio, "0", -1)), "0.00")
            ' The shared payment result is set back to no payment and state "C" so the next sale
            ' starts from there.
            ResulVenta.Pago = 0
            ResulVenta.Estado = "C" 'Pagado
            btnVenta.Text = Mid(btnVenta.Text, 1, 33) & "00,00"
            ' The stock update runs while lstTicket still holds the sold lines, before the list is
            ' cleared below.
            RegularStock(False)
            lstTicket.Items.Clear()
            ' The next sale gets a fresh number, even if one was already taken above because of a
            ' clash.
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            ' Stock figures are refreshed for the article currently shown, if there is one.
            If lblCdArticulo.Text <> "" Then ActualizarAlmacenes(lblCdArticulo.Text)
        End If 'ok
        ' Any error left in the Err object is shown before the display is restored.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End If
        If Ticket.Visor Then
            ComVisor.PortOpen = True
            tEsperaVisor.Enabled = True
            tEsperaVisor.Start()
        End If
        ModuloComun.SetFocus2(txtBuscarCodigo)
    End Sub

#End Region

#Region "Funciones Propias"

#End Region

End Class
