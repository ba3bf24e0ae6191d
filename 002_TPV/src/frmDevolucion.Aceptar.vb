' Handles the return of an earlier sale ticket. When a complete ticket number is typed,
' CargarTicket fills lstTicket with that sale's lines. btnPasa1 copies selected lines into
' lstDevolucion and keeps the return total in lbVenta1. btnAceptar then collects payment or
' voucher details in a dialog, takes a new D-number from SacarDevolucion, and writes a negative
' CabTicket header and Tickets lines. Lines whose BackColor equals Color.FromArgb(-16192) are the
' sale's uncharged lines (Cobrar false); every total and insert here compares BackColor.Name
' against that colour.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class frmDevolucion
    Inherits System.Windows.Forms.Form

    Private Sub frmDevolucion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the next return number as a preview, then locks the form until a ticket is loaded;
        ' btnAceptar asks for the number again just before saving.
        lbNDevolucion.Text = SacarDevolucion()
        Bloquear()
        RellenaCombos()
        ActualizarAlmacenes("")
        AplicarCambiosVersion()

        ' Column widths of the Tabla grid for columns 0 to 5, in the grid's own units.
        Tabla.set_ColWidth(0, 300)
        Tabla.set_ColWidth(1, 800)
        Tabla.set_ColWidth(2, 2500)
        Tabla.set_ColWidth(3, 880)
        Tabla.set_ColWidth(4, 880)
        Tabla.set_ColWidth(5, 880)
        Tabla.RowSel = 0
        ' Leaves the cursor in the article-code search box.
        SetFocus2(txtBuscarCodigo)

    End Sub

    Private Sub AplicarCambiosVersion()
        ' When TipoVersionTPV equals 5, the voucher option and the store button are hidden and a
        ' plain return is preselected, so btnAceptar always takes the opDevolucion paths.
        If TipoVersionTPV = 5 Then
            opVale.Visible = False
            btnAlmacen.Visible = False
            opDevolucion.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Builds the next return number as "D" + two-digit year + CodigoTerminal + "00" + a six-digit
    ''' counter, 13 characters in all. The terminal code must be two characters, because the query
    ''' reads the year at positions 2-3 and the terminal at 4-5. The counter restarts at 000001 for
    ''' each year and terminal. If the highest stored counter is "000041", Val gives 41, so
    ''' RellenaCar receives 42 with width 6 and fill "0".
    ''' </summary>
    Public Function SacarDevolucion() As String
        Dim rs As DataSet
        Dim Devolucion As String

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='D') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & _
        "') AND (SUBSTRING(NTicket, 6, 2) like '__') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", rs)

        ' MAX returns NULL when no return exists yet for this year and terminal, which gives the
        ' first number.
        If IsDBNull(rs.Tables(0).Rows(0).Item(0)) Then
            Devolucion = "D" & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            Devolucion = "D" & Format(Now, "yy") & CodigoTerminal & "00" & _
                RellenaCar(Val(rs.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        Return Devolucion
    End Function
    Public Sub AñadirLinTicket(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, _
                               ByVal PrecioDescuento As Double, ByVal CodPrecio As String, ByVal ValorIva As Double, ByVal ValorRecargo As Double)
        ' Empty text becomes "0" so that CDbl below does not throw on "".
        If Precio = "" Then Precio = "0"
        If Cantidad = "" Then Cantidad = "0"

        ' lstTicket columns: 0 quantity, 1 concept, 2 unit price, 3 line total, 4 article, 5
        ' store, 6 size group, 7 size, 8 price code, 9 discounted price, 10 VAT %, 11 surcharge %.
        ' btnPasa1 reads them by these indexes.
        With lstTicket.Items.Add(Cantidad)
            .SubItems.Add(Concepto)
            .SubItems.Add(Format(CDbl(Precio), DecimVenta))
            .SubItems.Add(Format(CDbl(Precio) * CDbl(Cantidad), DecimVenta))
            .SubItems.Add(CodArticulo)
            .SubItems.Add(CodAlmacen)
            .SubItems.Add(GrupoTallas)
            .SubItems.Add(Talla)
            .SubItems.Add(CodPrecio)
            .SubItems.Add(Format(PrecioDescuento, DecimVenta))
            .SubItems.Add(ValorIva)
            .SubItems.Add(ValorRecargo)
        End With

    End Sub

    ''' <summary>
    ''' Fills lstDevolucion with one column fewer than lstTicket: there is no discounted-price
    ''' column, so VAT % is at 9 and surcharge % at 10, and btnAceptar reads those indexes.
    ''' </summary>
    Public Sub AñadirLinTicket1(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, _
                               ByVal CodPrecio As String, ByVal ValorIva As String, ByVal ValorRecargo As String)
        Dim porcen As Double
        If Precio = "" Then Precio = "0"
        If Cantidad = "" Then Cantidad = "0"
        porcen = CDbl(Microsoft.VisualBasic.Right(lbDescuento.Text, 5))
        ' Column 2 holds the price the caller passes; btnPasa1 passes the sale's discounted price.
        With lstDevolucion.Items.Add(Cantidad)
            .SubItems.Add(Concepto)
            .SubItems.Add(Format(CDbl(Precio), DecimVenta))
            .SubItems.Add(Format(CDbl(Precio) * CDbl(Cantidad), DecimVenta))
            .SubItems.Add(CodArticulo)
            .SubItems.Add(CodAlmacen)
            .SubItems.Add(GrupoTallas)
            .SubItems.Add(Talla)
            .SubItems.Add(CodPrecio)
            .SubItems.Add(ValorIva)
            .SubItems.Add(ValorRecargo)
        End With

    End Sub


    ''' <summary>
    ''' Sums column 3 (line total) of lstTicket. Uncharged, coloured lines add "0", so they count
    ''' toward nothing.
    ''' </summary>
    Public Function Calculo() As Double
        Dim Suma As Double
        Suma = 0
        For i As Integer = 0 To lstTicket.Items.Count - 1
            Suma = Suma + TextoNumerico(IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(i).SubItems(3).Text), "0", -1)
        Next i
        Calculo = Suma
    End Function

    ''' <summary>
    ''' Same sum over lstDevolucion; btnPasa1 shows the result in lbVenta1.
    ''' </summary>
    Public Function CalculoDev() As Double
        Dim Suma As Double
        Suma = 0
        For i As Integer = 0 To lstDevolucion.Items.Count - 1
            Suma = Suma + TextoNumerico(IIf(lstDevolucion.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstDevolucion.Items(i).SubItems(3).Text), "0", -1)
        Next i
        CalculoDev = Suma
    End Function
    ''' <summary>
    ''' The key of the sale is Serie + Año + Terminal + this number. The sale is loaded only when
    ''' the number has 8 digits and all three combos have a selection; any other state locks the
    ''' form again.
    ''' </summary>
    Private Sub txtNTicket_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNTicket.TextChanged
        FormatoTextBox(sender, 1)
        If txtNTicket.Text = "" Then Exit Sub
        ' Non-numeric input is wiped, which raises TextChanged once more with an empty text.
        If Not IsNumeric(txtNTicket.Text) Then
            txtNTicket.Text = ""
            Exit Sub
        End If
        If txtNTicket.Text.Length = 8 And cmbSerie.SelectedIndex >= 0 And cmbAño.SelectedIndex >= 0 And cmbTerminal.SelectedIndex >= 0 Then
            CargarTicket()
        Else
            Bloquear()
        End If

    End Sub

    ''' <summary>
    ''' Loads every line of the chosen sale in Indice order into lstTicket and clears both lists
    ''' first, so any lines already moved for return are discarded.
    ''' </summary>
    Private Sub CargarTicket()
        Dim rs As New DataSet
        Dim registro As DataRow

        ConsultaSQL("SELECT Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,Indice,Cobrar,GrupoTallas,Talla,Descuento,Total,PVPDescuento,CodPrecio,Tickets.ValorIva as ValorIva,Tickets.ValorRecargo,Puntos FROM Tickets INNER JOIN CabTicket ON Tickets.NTicket=CabTicket.NTicket WHERE CabTicket.NTicket='" & Replace(cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text, "'", "''") & "' ORDER BY Indice", rs)

        lstTicket.Items.Clear()
        lstDevolucion.Items.Clear()

        If rs.Tables(0).Rows.Count > 0 Then
            For Each registro In rs.Tables(0).Rows
                ' The positional indexes follow the SELECT list: 0 Cantidad, 1 Concepto, 2 PVP, 3
                ' CodArticulo, 4 CodAlmacen, 7 GrupoTallas, 8 Talla.
                AñadirLinTicket(ExtraeCampo(registro(0), 0, "dd/MM/yy"), _
                                ExtraeCampo(registro(1), "", "dd/MM/yy"), _
                                ExtraeCampo(registro(2), "", "dd/MM/yy"), _
                                ExtraeCampo(registro(3), "", "dd/MM/yy"), _
                                ExtraeCampo(registro(4), "", "dd/MM/yy"), _
                                ExtraeCampo(registro(7), "", "dd/MM/yy"), _
                                ExtraeCampo(registro(8), "", "dd/MM/yy"), _
                                CStr(ExtraeCampo(registro("PVPDescuento"), 0, "dd/MM/yy")), _
                                ExtraeCampo(registro("CodPrecio"), "", "dd/MM/yy"), _
                                ExtraeCampo(registro("ValorIva"), 0, "dd/MM/yy"), _
                                ExtraeCampo(registro("ValorRecargo"), 0, "dd/MM/yy"))
                ' A NULL Cobrar defaults to True, so only lines explicitly marked as not charged
                ' get the colour.
                If Not ExtraeCampo(registro("Cobrar"), True, "dd/MM/yy") Then
                    lstTicket.Items(lstTicket.Items.Count - 1).BackColor = Color.FromArgb(-16192)
                End If
            Next registro
            DesBloquear()
            ' registro still holds the last row after the loop. Descuento, Total and Puntos come
            ' from the joined CabTicket and so repeat on every row. The first 11 and 14 characters
            ' of the labels are kept as their captions.
            lbDescuento.Text = Mid(lbDescuento.Text, 1, 11) & Format(Math.Round(ExtraeCampo(registro("Descuento"), 0, "dd/MM/yy"), 2), "0.00")
            lbVenta.Text = Mid(lbVenta.Text, 1, 14) & Format(Math.Round(ExtraeCampo(registro("Total"), 0, "dd/MM/yy"), 2), "0.00")
            ' Loaded points are kept for the return, but btnPasa1 sets them back to 0 whenever it
            ' is pressed.
            PuntosDevolucion = ExtraeCampo(ExtraeCampo(registro("Puntos"), 0, "dd/MM/yy"), "", "dd/MM/yy")
        Else
            Bloquear()
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Only a non-empty return list proceeds. With opCambio checked nothing is written, and the
        ' form closes with Cambio set to True.
        If lstDevolucion.Items.Count > 0 Then 'Han hecho una devolución
            ' Points are taken back from the customer only on a plain return.
            If Not opDevolucion.Checked Then PuntosDevolucion = 0
            If Not opCambio.Checked Then 'No han marcado opcion de cambio
                If MsgBox("¿CONFIRMA QUE DESEA REALIZAR LA DEVOLUCION?", MsgBoxStyle.YesNo) = vbYes Then 'Confirma que desea hacer la devolucion
                    Dim rsTicket As DataSet
                    Dim rs1 As DataSet
                    Dim rs2 As DataSet
                    Dim rs3 As DataSet
                    Dim PorcenIva As Double
                    Dim Cliente As String
                    Dim Pago As Integer
                    Dim Tarjeta As String
                    Dim PorcenDescuento As Double
                    Dim Estado As String
                    Dim Imprimir As Boolean

                    ' Reads the original sale's header to find out whether it belonged to a
                    ' customer.
                    ConsultaSQL("SELECT * FROM CabTicket WHERE NTicket='" & Replace(cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text, "'", "''") & "'", rsTicket)
                    If rsTicket.Tables(0).Rows.Count > 0 Then
                        Cliente = ExtraeCampo(rsTicket.Tables(0).Rows(0).Item("Cliente"), "", "dd/MM/yy")
                    Else
                        Cliente = ""
                    End If

                    ' Four branches set Pendiente, Cobrado, Pago, Tarjeta and Imprimir. A customer
                    ' return lets the dialog split paid and pending amounts. A customer voucher
                    ' leaves the whole amount pending. A non-customer return pays the whole
                    ' amount. A non-customer voucher first asks for a customer.
                    If Cliente <> "" Then 'Si el ticket es de un cliente hay que realizar el pago del ticket
                        If opDevolucion.Checked Then
                            Dim frmDev As New dlgGenerarDevolucion
                            frmDev.Owner = Me
                            ' From character 15 on, lbVenta1 holds the return total written by
                            ' btnPasa1.
                            frmDev.lblTotal.Text = Mid(lbVenta1.Text, 15)
                            frmDev.txtEntrega.Text = Mid(lbVenta1.Text, 15)
                            frmDev.ShowDialog()
                            ' Cancelling the dialog aborts before anything is written.
                            If frmDev.DialogResult <> DialogResult.OK Then Exit Sub
                            Pendiente = frmDev.lblPendiente.Text
                            Cobrado = frmDev.txtEntrega.Text
                            Pago = frmDev.Pago
                            Tarjeta = frmDev.Tarjeta
                            Imprimir = frmDev.Imprimir
                        Else
                            Pendiente = Mid(lbVenta1.Text, 15)
                            Cobrado = 0
                            Pago = 1
                            Tarjeta = ""
                            Imprimir = True
                        End If
                    Else
                        If opDevolucion.Checked Then
                            Dim frmDev As New dlgGenerarDevolucion
                            frmDev.Owner = Me
                            frmDev.lblTotal.Text = Mid(lbVenta1.Text, 15)
                            ' With no customer there is nothing left pending, so the delivered and
                            ' pending fields are hidden.
                            frmDev.txtEntrega.Visible = False
                            frmDev.lblPendiente.Visible = False
                            frmDev.Label1.Visible = False
                            frmDev.Label2.Visible = False
                            frmDev.ShowDialog()
                            If frmDev.DialogResult <> DialogResult.OK Then Exit Sub
                            Pendiente = 0
                            Cobrado = Val2(Mid(lbVenta1.Text, 15))
                            Pago = frmDev.Pago
                            Tarjeta = frmDev.Tarjeta
                            Imprimir = frmDev.Imprimir
                        Else
                            Dim FrmBuscarCliente As New dlgBuscarCliente
                            FrmBuscarCliente.Owner = Me
                            FrmBuscarCliente.ShowDialog()
                            ' If no customer is chosen, Cliente stays empty and the voucher is
                            ' saved without one.
                            If FrmBuscarCliente.NCliente <> "" Then Cliente = FrmBuscarCliente.NCliente
                            Pendiente = Mid(lbVenta1.Text, 15)
                            Cobrado = 0
                            Pago = 1
                            Tarjeta = ""
                            Imprimir = True
                        End If
                    End If
                    ' The number is taken again here, right before the inserts, so it reflects any
                    ' return saved since the form opened.
                    lbNDevolucion.Text = SacarDevolucion()
                    ' Anything still pending marks the movement "P"; otherwise it is "C".
                    Estado = IIf(Pendiente > 0, "P", "C")

                    Movimientos(Now, "5", lbNDevolucion.Text, "DEVOLUCION TICKET", RellenaCar(CodVendedor, 2, "0"), CStr(Cobrado), Estado, CStr(Cobrado), CStr(Pendiente), Pago, Tarjeta)


                    ' Reads the discount percentage from the last five characters of lbDescuento,
                    ' for example "10.00".
                    PorcenDescuento = CDbl(Microsoft.VisualBasic.Right(lbDescuento.Text, 5))

                    'NTicket,Puntos,TotalSinDescuento,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,CodCajon,Descuento,Total,Cliente,Pendiente,Cobrado,Estado,NTicketOriginal
                    EjecutaSQL("INSERT INTO CabTicket(NTicket,Puntos,TotalSinDescuento,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,CodCajon,Descuento,Total,Cliente,Pendiente,Cobrado,Estado,NTicketOriginal)" & _
                       " VALUES('" & lbNDevolucion.Text & "','" & -PuntosDevolucion & "'," & Str(-Val2(Mid(lbVenta1.Text, 15)) / (1 - (PorcenDescuento / 100))) & ",0,0,'1','0','" & Format(Now, "dd/MM/yy HH:mm") & _
                       "','" & CodVendedor & "','" & CodigoCajon & "','" & Str(Val2(CStr(PorcenDescuento))) & "','" & Str(-Val2(Mid(lbVenta1.Text, 15))) & "','" & Replace(Cliente, "'", "''") & "','" & Str(-Val2(CStr(Pendiente))) & "','" & Str(-Val2(CStr(Cobrado))) & "','" & Estado & "','" & Replace(cmbSerie.Text & cmbAño.Text & _
                        cmbTerminal.Text & txtNTicket.Text, "'", "''") & "')", True)

                    rs2 = New DataSet
                    rs1 = New DataSet
                    rs3 = New DataSet
                    ' The VAT rate marked Defecto='1' is the fallback for lines without their own
                    ' rate; if no such row exists, 16 is used.
                    ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", rs2)
                    If rs2.Tables(0).Rows.Count > 0 Then
                        PorcenIva = ExtraeCampo(rs2.Tables(0).Rows(0).Item("Valor"), 16, "dd/MM/yy")
                    Else
                        PorcenIva = 16
                    End If

                    ' Subtracts the original sale's points from the customer; nothing changes when
                    ' the points are 0.
                    If PuntosDevolucion > 0 Then EjecutaSQL("Update clientes set puntos = puntos-'" & PuntosDevolucion & "' where ncliente='" & Replace(Cliente, "'", "''") & "'", True)

                    For i As Integer = 0 To lstDevolucion.Items.Count - 1
                        Dim PorcenIva2 As Double
                        Dim PorcenRecargo2 As Double
                        Dim BaseIva2 As Double
                        Dim CuotaIva2 As Double
                        Dim PVP2 As Double

                        ' Column 9 is VAT % and column 10 is surcharge %, following
                        ' AñadirLinTicket1's layout.
                        PorcenIva2 = TextoNumerico(lstDevolucion.Items(i).SubItems(9).Text, PorcenIva, -1)
                        PorcenRecargo2 = TextoNumerico(lstDevolucion.Items(i).SubItems(10).Text, "0", -1)

                        PVP2 = Math.Round(CDbl(TextoNumerico(lstDevolucion.Items(i).SubItems(2).Text, "0", -1)), 6)


                        ' Splits the VAT-inclusive price into base and tax at six decimals: 121 at
                        ' 21 % VAT and 0 % surcharge gives a base of 100 and a tax of 21.
                        BaseIva2 = Math.Round(PVP2 / (1 + ((PorcenIva2 + PorcenRecargo2) / 100)), 6)
                        CuotaIva2 = Math.Round(PVP2 - BaseIva2, 6)


                        ' PVP is stored as the pre-discount price (discounted price / (1 -
                        ' discount/100)); its comma is replaced because CStr follows the local
                        ' decimal separator, unlike Str. PVPDescuento gets the discounted price,
                        ' Indice gets the line position through RellenaCar with width 2, and
                        ' coloured lines get Cobrar '0'.
                        EjecutaSQL("INSERT INTO Tickets(NTicket,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva,ValorIva,ValorRecargo,Indice,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodPrecio) VALUES('" & lbNDevolucion.Text & "','" & Str(Val2(lstDevolucion.Items(i).Text)) & "','" & Replace(lstDevolucion.Items(i).SubItems(1).Text, "'", "''") & "','" & Replace(CStr(CDbl(lstDevolucion.Items(i).SubItems(2).Text) / (1 - (PorcenDescuento / 100))), ",", ".") & "','" & Str(PVP2) & "','" & Str(BaseIva2) & "','" & Str(CuotaIva2) & "','" & Str(PorcenIva2) & "','" & Str(PorcenRecargo2) & "','" & RellenaCar(i, 2, "0") & "','" & lstDevolucion.Items(i).SubItems(4).Text & "','" & lstDevolucion.Items(i).SubItems(5).Text & "','" & IIf(lstDevolucion.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1") & "','" & lstDevolucion.Items(i).SubItems(6).Text & "','" & lstDevolucion.Items(i).SubItems(7).Text & "','" & lstDevolucion.Items(i).SubItems(8).Text & "')", True)


                    Next i

                    ' Stock is adjusted only after the header and every line have been inserted.
                    RegularStock()
                    If Imprimir Then ImpresionTickets.ImprimirValeGeneral(lbNDevolucion.Text, Pendiente, Cobrado)
                    ' Cambio is False after a completed return, unlike the opCambio exit above.
                    Cambio = False
                    Me.Close()
                End If
            Else
                Cambio = True
                Me.Close()
            End If
        Else 'NO hay ninguna devolucion
            MsgBox("No ha realizado una devolución, pulse enter para continuar", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnPasa1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasa1.Click

        Dim i As Integer
        For i = 0 To lstTicket.Items.Count - 1
            If lstTicket.Items(i).Selected Then 'Si esta seleccionada la línea
                ' Only selected lines with a positive quantity are moved. Column 9, the discounted
                ' price, becomes the returned unit price.
                If CDbl(lstTicket.Items(i).Text) > 0 Then
                    AñadirLinTicket1(lstTicket.Items(i).Text, lstTicket.Items(i).SubItems(1).Text, lstTicket.Items(i).SubItems(9).Text, lstTicket.Items(i).SubItems(4).Text, lstTicket.Items(i).SubItems(5).Text, lstTicket.Items(i).SubItems(6).Text, lstTicket.Items(i).SubItems(7).Text, lstTicket.Items(i).SubItems(8).Text, lstTicket.Items(i).SubItems(10).Text, lstTicket.Items(i).SubItems(11).Text)
                    Dim c As Color
                    c = lstTicket.Items(i).BackColor
                    ' Keeps the uncharged colour so that CalculoDev and the Cobrar flag still
                    ' exclude the line.
                    If (c.Name = Color.FromArgb(-16192).Name) Then
                        lstDevolucion.Items(lstDevolucion.Items.Count - 1).BackColor = Color.FromArgb(-16192)
                    End If
                    ' Recalculates after each moved line; the first 14 characters of the label are
                    ' its caption.
                    lbVenta1.Text = Mid(lbVenta1.Text, 1, 14) & Format(Math.Round(CalculoDev(), 2), "0.00")
                End If
            End If
        Next i
        PuntosDevolucion = 0

    End Sub
End Class 'frmDevolucion
