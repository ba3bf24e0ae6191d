' Holds part of the sales form's ticket grid logic: restoring a parked ticket into lstTicket1,
' sending a raw drawer-open sequence to the ticket printer, recalculating a line when a grid cell
' edit ends, and deciding whether a unit of an article is a gift. The line columns keep the
' relation cPVP1 = cPrecio1 * (1 - cDto1/100) and cImporte1 = cPVP1 * cCantidad1, and the edit and
' restore paths call Calcular afterwards to refresh the totals. SQL is built as strings, with
' single quotes in values doubled. CalcularRegalo depends on CalcularCobradosEsteTiquet to count
' matching lines already in the grid.
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports TPV.ModuloComun

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the seller's parked tickets in dlgAparcados, and on acceptance replaces the grid with
    ''' the chosen ticket's lines and then deletes the parked copy.
    ''' </summary>
    Private Sub RecuperarTicket(ByVal NVendedor As Integer)
        Dim dialogo As New dlgAparcados
        Dim Tickets As New DataSet
        Dim Ticket As DataRow
        Dim Dto As Decimal
        Dim i As Integer = 0
        dialogo.Owner = Me

        ' The seller number is padded to two digits, so 7 is queried as '07'.
        ConsultaSQL("SELECT NTicket FROM CabTicketAparc WHERE Vendedor='" & Format(NVendedor, "00") & "'", Tickets)
        If Tickets.Tables(0).Rows.Count > 0 Then
            For Each Ticket In Tickets.Tables(0).Rows
                ' The first column is a running index and the second is the parked ticket number.
                dialogo.Tabla.Items.Add(i)
                dialogo.Tabla.Items(dialogo.Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(Ticket.Item(0), "", "dd/MM/yy"))
                i = i + 1
            Next Ticket

        End If

        ' The dialog's seller comes from btnVendedor's caption starting at character 18, not from
        ' the NVendedor parameter.
        dialogo.lblVendedor.Text = Mid(btnVendedor.Text, 18)
        dialogo.NVendedor = Mid(btnVendedor.Text, 18, 2)
        dialogo.ShowDialog()
        ' Nothing changes unless the dialog was accepted with exactly one ticket selected.
        If dialogo.Aceptar And dialogo.Tabla.SelectedItems.Count = 1 Then
            Dim resp As MsgBoxResult
            ' Confirmation is asked only when the grid holds more than one row. Answering anything
            ' but Yes keeps the current ticket.
            If lstTicket1.Rows.Count > 1 Then
                resp = MsgBox("¿DESEA SOBREESCRIBIR EL TICKET ACTUAL CON EL DESAPARCADO?", MsgBoxStyle.YesNo)
                If resp <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            lbNTicket.Text = "VENTA Nº: " & dialogo.Tabla.SelectedItems(0).SubItems(1).Text
            lstTicket1.Rows.Clear()

            ' Rows are added in item order, so Rows(i) is the row just added for item i.
            For i = 0 To dialogo.lstTicket.Items.Count - 1
                ' SubItems(11) is the base price and SubItems(2) the charged price, and the
                ' discount is derived from them. For example, a price of 20 and a PVP of 15 give
                ' 100*(20-15)/20 = 25. A zero price sets the discount to 0 instead of dividing by
                ' zero.
                If dialogo.lstTicket.Items(i).SubItems(11).Text > 0 Then
                    Dto = (100 * (CDec(dialogo.lstTicket.Items(i).SubItems(11).Text) - CDec(dialogo.lstTicket.Items(i).SubItems(2).Text))) / CDec(dialogo.lstTicket.Items(i).SubItems(11).Text)
                Else
                    Dto = 0
                End If
                lstTicket1.Rows.Add(dialogo.lstTicket.Items(i).SubItems(0).Text)
                lstTicket1.Rows(i).Cells("cConcepto1").Value = dialogo.lstTicket.Items(i).SubItems(1).Text
                lstTicket1.Rows(i).Cells("cPVP1").Value = dialogo.lstTicket.Items(i).SubItems(2).Text
                lstTicket1.Rows(i).Cells("cImporte1").Value = dialogo.lstTicket.Items(i).SubItems(3).Text
                lstTicket1.Rows(i).Cells("cCodArticulo1").Value = dialogo.lstTicket.Items(i).SubItems(4).Text
                lstTicket1.Rows(i).Cells("cCodAlmacen1").Value = dialogo.lstTicket.Items(i).SubItems(5).Text
                lstTicket1.Rows(i).Cells("cGrupoTallas1").Value = dialogo.lstTicket.Items(i).SubItems(6).Text
                lstTicket1.Rows(i).Cells("cTalla1").Value = dialogo.lstTicket.Items(i).SubItems(7).Text
                lstTicket1.Rows(i).Cells("cCodPrecio1").Value = dialogo.lstTicket.Items(i).SubItems(8).Text
                lstTicket1.Rows(i).Cells("cValorIVA1").Value = dialogo.lstTicket.Items(i).SubItems(9).Text
                lstTicket1.Rows(i).Cells("cValorRecargo1").Value = dialogo.lstTicket.Items(i).SubItems(10).Text
                lstTicket1.Rows(i).Cells("cPrecio1").Value = dialogo.lstTicket.Items(i).SubItems(11).Text
                lstTicket1.Rows(i).Cells("cDto1").Value = Math.Round(Dto, 2)
                ' Copying the item's back colour keeps each line's highlighting from the parked
                ' ticket.
                lstTicket1.Rows(i).DefaultCellStyle.BackColor = dialogo.lstTicket.Items(i).BackColor


            Next i
            ' The parked copy is removed only for a numeric seller and a 13-character ticket
            ' number. Detail lines are deleted before their header.
            If IsNumeric(dialogo.NVendedor) And Len(dialogo.NumTicket) = 13 Then
                EjecutaSQL("Delete FROM TicketsAparc WHERE NTicket='" & Replace(dialogo.NumTicket, "'", "''") & "'", True)
                EjecutaSQL("Delete FROM CabTicketAparc WHERE NTicket='" & Replace(dialogo.NumTicket, "'", "''") & "'", True)
            End If


            Calcular()
        End If
    End Sub

    ''' <summary>
    ''' Builds a ten-character control string from the configured CodCajon1 to CodCajon10 codes and
    ''' sends it raw to the ticket printer. If no ticket printer is set, it asks for one and stores
    ''' the choice under HKCU. Cancelling that choice sends nothing.
    ''' </summary>
    Private Sub AbrirCajon()
        Dim Apertura As String = Chr(CInt(Comun.Ticket.CodCajon1)) & Chr(CInt(Comun.Ticket.CodCajon2)) & Chr(CInt(Comun.Ticket.CodCajon3)) & Chr(CInt(Comun.Ticket.CodCajon4)) & Chr(CInt(Comun.Ticket.CodCajon5)) & Chr(CInt(Comun.Ticket.CodCajon6)) & Chr(CInt(Comun.Ticket.CodCajon7)) & Chr(CInt(Comun.Ticket.CodCajon8)) & Chr(CInt(Comun.Ticket.CodCajon9)) & Chr(CInt(Comun.Ticket.CodCajon10))
        Dim hKey As RegistryKey
        ' From here to On Error GoTo 0, a runtime error skips to the next statement instead of
        ' leaving the method.
        On Error Resume Next
        If IsNothing(Comun.ImpresorasDef.Tickets) Then
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA,SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The key is opened writable and created if it is missing.
                hKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If hKey Is Nothing Then
                    hKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If
                If Not hKey Is Nothing Then
                    hKey.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    hKey.Close()
                    ' Updating the in-memory default makes later calls take the Else branch
                    ' without prompting.
                    Comun.ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                Comun.RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Apertura)

            End If
        Else
            Comun.RawPrinterHelper.SendStringToPrinter(Comun.ImpresorasDef.Tickets, Apertura)

        End If
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Pressing Enter in the price field adds the displayed article to the ticket.
    ''' </summary>
    Private Sub lbPrecio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbPrecio.KeyUp
        If e.KeyCode = Keys.Enter Then
            AñadirArticuloTicket()
        End If
    End Sub

    Private Sub btnTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTickets.Click
        ' Two empty characters at position 18 of the seller caption mean no seller is selected.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim dialogo As New dlgTickets
        dialogo.Owner = Me
        dialogo.ShowDialog()
        ' The ticket number is refreshed after the dialog closes, whatever the dialog result.
        lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        SetFocus2(txtBuscarCodigo)

    End Sub
    Private Sub TextodgTextoConceptos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub
    Private Sub TextodgNumeroConceptos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 5)
    End Sub


    Private Sub lstTicket1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles lstTicket1.CellDoubleClick

    End Sub


    Private Sub lstTicket1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles lstTicket1.CellEndEdit
        FinEdicionCelda(e.ColumnIndex, e.RowIndex)
    End Sub
    ''' <summary>
    ''' Recalculates the edited row by column index. Index 0 reprices from base price and discount,
    ''' 1 looks up an article by name, 3 applies a typed discount, and 4 derives the discount from a
    ''' typed PVP. Rows are handled only while the grid has more than one row.
    ''' </summary>
    Private Sub FinEdicionCelda(ByVal Columna As Integer, ByVal Fila As Integer)
        Dim Cantidad As Double
        Dim PrecioDto As Decimal
        Dim ImporteConDto As Decimal
        Dim PrecioPvp As Decimal
        Dim ImportePvp As Decimal
        Dim Dto As Decimal
        Dim Importe As Decimal

        ' Detaches the text handlers from the editing textbox so they stop firing once the edit is
        ' over.
        If TextodgConceptos IsNot Nothing Then
            RemoveHandler TextodgConceptos.TextChanged, AddressOf TextodgTextoConceptos_TextChanged
            RemoveHandler TextodgConceptos.TextChanged, AddressOf TextodgNumeroConceptos_TextChanged
        End If
        ' The placeholder new row has no line to recalculate.
        If lstTicket1.Rows(Fila).IsNewRow Then Exit Sub

        If lstTicket1.Rows.Count > 1 Then
            Cantidad = 0
            ' An empty quantity counts as 0. Quantities are rounded to two decimals away from
            ' zero, so 1.125 becomes 1.13.
            If CStr(lstTicket1.Rows(Fila).Cells("cCantidad1").Value) <> "" Then
                Cantidad = Convert.ToDouble(lstTicket1.Rows(Fila).Cells("cCantidad1").Value)
            End If
            lstTicket1.Rows(Fila).Cells("cCantidad1").Value = Math.Round(Cantidad, 2, MidpointRounding.AwayFromZero)
            If Columna = 0 Then
                ' Example: price 20 with a 25 discount gives a PVP of 15, and a quantity of 2
                ' gives an amount of 30.
                PrecioPvp = Math.Round(lstTicket1.Rows(Fila).Cells("cPrecio1").Value * (1 - (lstTicket1.Rows(Fila).Cells("cDto1").Value / 100)), 2, MidpointRounding.AwayFromZero)
                ImportePvp = PrecioPvp * lstTicket1.Rows(Fila).Cells("cCantidad1").Value
                lstTicket1.Rows(Fila).Cells("cPVP1").Value = Math.Round(PrecioPvp, 2, MidpointRounding.AwayFromZero)

                lstTicket1.Rows(Fila).Cells("cImporte1").Value = Math.Round(ImportePvp, 2, MidpointRounding.AwayFromZero)

                Calcular()
            End If

            ' A negative discount leaves PVP and amount as they were.
            If Columna = 3 AndAlso lstTicket1.Rows(Fila).Cells("cDto1").Value >= 0 Then
                PrecioDto = Math.Round(lstTicket1.Rows(Fila).Cells("cPrecio1").Value * (1 - (lstTicket1.Rows(Fila).Cells("cDto1").Value / 100)), 2, MidpointRounding.AwayFromZero)
                ImporteConDto = PrecioDto * lstTicket1.Rows(Fila).Cells("cCantidad1").Value
                lstTicket1.Rows(Fila).Cells("cPVP1").Value = Math.Round(PrecioDto, 2, MidpointRounding.AwayFromZero)
                lstTicket1.Rows(Fila).Cells("cImporte1").Value = Math.Round(ImporteConDto, 2, MidpointRounding.AwayFromZero)
                Calcular()
            End If

            ' The discount is recomputed from the typed PVP. Price 20 and PVP 16 give a discount
            ' of 20, and the amount becomes 16 times the quantity. An empty or zero price yields a
            ' discount of 0.
            If Columna = 4 AndAlso lstTicket1.Rows(Fila).Cells("cPvp1").Value >= 0 Then

                If CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cPrecio1").Value), "0", -1)) = 0 Then
                    Dto = 0
                ElseIf CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cPrecio1").Value), "0", -1)) <> 0 Then
                    Dto = 100 * ((CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cPrecio1").Value), "0", -1)) - CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cPvp1").Value), "0", -1))) / CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cPrecio1").Value), "0", -1)))
                Else
                    Dto = 0
                End If

                Importe = (CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cPvp1").Value), "0", -1)) * CDec(TextoNumerico(CStr(lstTicket1.Rows(Fila).Cells("cCantidad1").Value), "0", -1)))
                lstTicket1.Rows(Fila).Cells("cDto1").Value = Math.Round(Dto, 2, MidpointRounding.AwayFromZero)
                lstTicket1.Rows(Fila).Cells("cImporte1").Value = Math.Round(Importe, 2, MidpointRounding.AwayFromZero)
                ' For a free-text line with no article code, the typed PVP becomes the base price
                ' and the discount is reset. Later recalculations then start from that price.
                If lstTicket1.Rows(Fila).Cells("cCodArticulo1").Value = "" Then
                    lstTicket1.Rows(Fila).Cells("cPrecio1").Value = Math.Round(CDec(lstTicket1.Rows(Fila).Cells("cPvp1").Value), 2, MidpointRounding.AwayFromZero)
                    lstTicket1.Rows(Fila).Cells("cDto1").Value = 0

                End If


                Calcular()
            End If
            ' The typed concept is matched as a name prefix in Articulos. The first match fills
            ' the article panel, AñadirArticuloTicket adds it as a new line, and the edited row is
            ' then removed.
            If Columna = 1 Then
                Dim rs As New DataSet
                Dim rs2 As New DataSet
                Dim rs3 As New DataSet
                Dim fila2 As DataRow
                'AQUI SE BUSCAN LAS AYUDAS DEL GRID DEL TICKET

                If lstTicket1(Columna, Fila).Value <> "" Then
                    ' The price column used depends on precioactual: '0' selects PVP and '1' to
                    ' '3' select PVP1 to PVP3.
                    ConsultaSQL("SELECT UsarTallas,GrupoTallas,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Nombre,codArticulo FROM Articulos WHERE Nombre like '" & Replace(CStr(lstTicket1(Columna, Fila).Value), "'", "''") & "%'", rs2)

                    If rs2.Tables(0).Rows.Count > 0 Then

                        ' Only the first returned match is used, and the query sets no order.
                        lblCdArticulo.Text = rs2.Tables(0).Rows(0).Item("codArticulo")

                        ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas  FROM Articulos WHERE Articulos.CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "'", rs3)
                        If rs3.Tables(0).Rows.Count > 0 Then

                            'Montamos el dato para rellenar los controles
                            For Each fila2 In rs3.Tables(0).Rows
                                lbArticulo.Text = Trim(ExtraeCampo(fila2.Item("Nombre"), "", "dd/MM/yy"))
                                lbPrecio.Text = ExtraeCampo(fila2.Item("PVP"), "", "dd/MM/yy")
                                lbDescripcion.Text = ExtraeCampo(fila2.Item("Descripcion"), "", "dd/MM/yy")
                                lbCodBarras.Text = ExtraeCampo(fila2.Item("CodigoBarras"), "", "dd/MM/yy")
                                ' Each Pedir flag turns its button brown. Nothing in this block
                                ' sets the colour back.
                                If CBool(ExtraeCampo(fila2.Item("PedirCantidad"), False, "dd/MM/yy")) Then
                                    btnCantidad.BackColor = Color.Brown
                                End If
                                If CBool(ExtraeCampo(fila2.Item("PedirPrecio"), False, "dd/MM/yy")) Then
                                    btnModificar.BackColor = Color.Brown
                                End If
                                If CBool(ExtraeCampo(fila2.Item("PedirDescripcion"), False, "dd/MM/yy")) Then
                                    btnDescripcion.BackColor = Color.Brown
                                End If
                                txtBuscarCodigo.Text = lbCodBarras.Text

                                lbRefFab.Text = ExtraeCampo(fila2.Item("RefFab"), "", "dd/MM/yy")
                                txtObservaciones.Text = ExtraeCampo(fila2.Item("Observaciones"), "", "dd/MM/yy")
                                lblTalla.Text = ""

                                ' UsarTallas switches between the Tabla grid and the size panel.
                                Tabla.Visible = Not ExtraeCampo(fila2.Item("UsarTallas"), False, "dd/MM/yy")
                                PanelTallas.Visible = ExtraeCampo(fila2.Item("UsarTallas"), False, "dd/MM/yy")
                                lblGrupoTallas.Text = ExtraeCampo(fila2.Item("GrupoTallas"), "", "dd/MM/yy")
                                CantidadInd = False
                            Next
                        End If

                        gbUltimaVenta.Visible = False
                        gbArticulo.Visible = True
                        lblTotalUltima.Text = ""
                        lbEntregaEfectivo.Text = ""
                        lbEntregaTarjeta.Text = ""
                        lblDevolucion.Text = ""
                        ActualizarAlmacenes(lblCdArticulo.Text)

                        ' AñadirArticuloTicket works from the panel fields filled just above.
                        AñadirArticuloTicket()
                        Try
                            ' The edited row is dropped so the typed text is replaced by the
                            ' catalog line. A failure to remove it is ignored.
                            lstTicket1.Rows.Remove(lstTicket1.Rows(Fila))
                        Catch
                        End Try

                    End If
                    ' Calcular runs even when no article matched.
                    Calcular()
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True when the article has Regalar set and the running total is a multiple of
    ''' CantidadRegalar + 1. The total is the customer's quantity on saved tickets, plus charged
    ''' lines in this ticket up to HastaLinea, plus CantidadAnadir. Example: CantidadRegalar 2 gives
    ''' a cycle of 3, and 4 earlier, 1 on this ticket and 1 being added make 6, so the result is
    ''' True. An empty article code returns False. The query expects the article to exist.
    ''' </summary>
    Private Function CalcularRegalo(ByVal NArticulo As String, ByVal NCliente As String, ByVal HastaLinea As Integer, ByVal CantidadAnadir As Integer) As Boolean
        Dim rs As New DataSet
        Dim Cantidad As Integer
        Dim CantidadR As Integer
        Dim rs1 As DataSet
        If NArticulo <> "" Then
            ConsultaSQL("Select Regalar,CantidadRegalar from articulos where codarticulo='" + Replace(NArticulo, "'", "''") + "'", rs)

            If ExtraeCampo(rs.Tables(0).Rows(0).Item("Regalar"), False, "dd/MM/yy") = True Then
                rs1 = New DataSet
                ' A null CantidadRegalar defaults to 1, making every second unit a gift.
                CantidadR = ExtraeCampo(rs.Tables(0).Rows(0).Item("CantidadRegalar"), 1, "dd/MM/yy")
                ConsultaSQL("Select sum(Cantidad) as Cantidad from Tickets left outer join CabTicket on Cabticket.nticket=tickets.nticket where CodArticulo='" + Replace(NArticulo, "'", "''") + "' and Cabticket.Cliente='" + Replace(NCliente, "'", "''") + "'", rs1)
                If rs1.Tables(0).Rows.Count > 0 Then


                    ' A null sum, meaning no earlier purchases, leaves Cantidad at 0.
                    If ExtraeCampo(rs1.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") <> 0 Then
                        Cantidad = ExtraeCampo(rs1.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy")
                    End If
                    Cantidad = Cantidad + CalcularCobradosEsteTiquet(NArticulo, HastaLinea)


                    ' A total of zero or less is never a gift.
                    If Cantidad + CantidadAnadir > 0 Then
                        CantidadR = CantidadR + 1
                        If (Cantidad + CantidadAnadir) Mod CantidadR = 0 Then
                            CalcularRegalo = True
                            Exit Function
                        Else
                            CalcularRegalo = False
                            Exit Function

                        End If

                    Else
                        CalcularRegalo = False
                        Exit Function
                    End If

                End If
            Else
                CalcularRegalo = False

                Exit Function
            End If
        Else
            CalcularRegalo = False

            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Counts grid rows 0 through HastaLinea inclusive with the same article code and a non-zero
    ''' PVP, so zero-price gift lines are excluded. Each row counts as one, whatever its quantity.
    ''' HastaLinea must be a valid row index.
    ''' </summary>
    Private Function CalcularCobradosEsteTiquet(ByVal NArticulo As String, ByVal HastaLinea As Integer) As Integer
        Dim i As Integer

        For i = 0 To HastaLinea
            If lstTicket1.Rows(i).Cells(cCodArticulo1.Index).Value = NArticulo And lstTicket1.Rows(i).Cells(cPVP1.Index).Value <> 0 Then
                CalcularCobradosEsteTiquet = CalcularCobradosEsteTiquet + 1
            End If

        Next
    End Function

End Class
