Imports System.Data.SqlClient
Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnQuitar As System.Windows.Forms.Button

    ''' <summary>
    ''' Sells only the lines the user picks from the current ticket. It clones every line into a
    ''' selection dialog and totals the chosen ones. It takes payment through the sale window or as
    ''' plain cash. It then takes those lines off the main ticket and stores them as a new ticket
    ''' with its own header and lines in one transaction. Finally it records the movement, prints,
    ''' adjusts stock and resets the payment state.
    ''' </summary>
    Private Sub btnVentaParcial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentaParcial.Click

        Dim Concepto, SQLVencimiento, Sql2 As String, Tabla As New DataSet, ConceptoListado As Boolean, Ticket As Boolean
        Dim i As Integer, FilaBucle As DataRow, Sql3 As String
        Dim Fila As DataRow
        Dim SumParcial As Double
        ' These defaults come from the ticket settings. When the sale window is shown, its
        ' checkboxes replace them.
        ConceptoListado = Comun.Ticket.Detallado : Ticket = Comun.Ticket.Ticket
        If Comun.VersionDemostrativa Then
            Call ConsultaSQL("SELECT * FROM CabTicket", Tabla)
            ' Only more than 20 stored headers block the sale, so with exactly 20 a 21st ticket
            ' can still be made.
            If Tabla.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbCrLf & "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Using DatosParcial As New dlgVentaParcial
        Dim ItemVentaParcial As ListViewItem
        SumParcial = 0
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' VENTANITA PARCIAL
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DatosParcial.Owner = Me
        ' Clones are added in the same order as lstTicket. The index-by-index selection copies
        ' below depend on that order.
        For Each ItemVentaParcial In Me.lstTicket.Items
            DatosParcial.lstTicket.Items.Add(ItemVentaParcial.Clone)
        Next
        If DatosParcial.ShowDialog = Windows.Forms.DialogResult.OK Then

            For Each ItemVentaParcial In DatosParcial.lstTicket.Items
                If ItemVentaParcial.Selected = True Then
                    ' Column 3 of each selected line is summed as the amount to pay; for example,
                    ' selected lines of 2.50 and 3.00 give 5.50.
                    SumParcial = SumParcial + TextoNumerico(ItemVentaParcial.SubItems(3).Text, "0", -1)
                End If
            Next
            ' Only the sale window sets this flag, so without that window it stays False and the
            ' normal save path runs.
            Dim ChivatoImp As Boolean
            If Comun.Ticket.VentanaVenta = True Then
                Dim VentaParcial As New frmVentaPubs
                VentaParcial.Owner = Me
                For Each ItemVentaParcial In DatosParcial.lstTicket.Items
                    If ItemVentaParcial.Selected = True Then
                        VentaParcial.lstTicket.Items.Add(ItemVentaParcial.Clone)
                    End If
                Next
                ' The sale window receives the partial amount through Comun.TotalVenta, not the
                ' ticket's full total.
                Comun.TotalVenta = SumParcial
                VentaParcial.ShowDialog()
                Sql3 = VentaParcial.lbCambio.Text
                ChivatoImp = VentaParcial.Factura
                ConceptoListado = VentaParcial.ckDetallado.Checked
                Ticket = VentaParcial.ckImprimir.Checked
                VentaParcial.Dispose()

            Else
                ' Without the sale window, the partial sale is taken as paid in full in cash, with
                ' the amount handed over equal to the total, no change and no customer.
                Comun.TotalVenta = SumParcial
                Sql3 = "0,00"
                Comun.ResulVenta.Pago = ComPago.Efectivo : Comun.ResulVenta.Tarjeta = "" : Comun.ResulVenta.Total = Comun.TotalVenta
                Comun.ResulVenta.Cambio = "0,00" : Comun.ResulVenta.EntregaEfectivo = Comun.TotalVenta : Comun.ResulVenta.EntregaTarjeta = ""
                Comun.ResulVenta.Cliente = "" : Comun.ResulVenta.NomCliente = ""
            End If
            ' This timestamp is the one written to Fecha_Hora in the header insert.
            Me.lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
            ' COMPROBAMOS QUE NO PAGAMOS EN EL MOMENTO
            If ChivatoImp Then
                ' The dialog's selection is copied onto the main list by position, so the
                ' btnQuitar click acts on the same lines the user picked.
                Dim i2 As Integer = 0
                For Each ItemVentaParcial In DatosParcial.lstTicket.Items
                    lstTicket.Items(i2).Selected = ItemVentaParcial.Selected
                    i2 = i2 + 1
                Next
                btnQuitar.PerformClick()
                Application.DoEvents()
                ' In this path the lines are saved through GuardarTicket and no CabTicket/Tickets
                ' rows are inserted here. Afterwards only the selected lines are kept so that
                ' stock is adjusted for them.
                GuardarTicket()
                For i = DatosParcial.lstTicket.Items.Count - 1 To 0 Step -1
                    If DatosParcial.lstTicket.Items(i).Selected = False Then
                        DatosParcial.lstTicket.Items.RemoveAt(i)
                    End If
                Next
                RegularStock(DatosParcial.lstTicket)
                Exit Sub
            End If
            ' SI NO HAY QUE CANCELAR EL PAGO SEGUIMOS....
            If Comun.ResulVenta.Pago = ComPago.Cancelar Then Exit Sub
            ' MesasSeleccionadas stays "||" unless the table button names a group with stored
            ' tables.
            Dim Mandada As Boolean = True
            Dim MesasSeleccionadas As String = "||"
            Dim iTpv As Integer = 0
            For Each ItemVentaParcial In DatosParcial.lstTicket.Items
                lstTicket.Items(iTpv).Selected = ItemVentaParcial.Selected
                iTpv = iTpv + 1
            Next
            btnQuitar.PerformClick()
            Application.DoEvents()
            ' Backwards by index: removing during For Each skips the line after each one removed (Mono).
            For i = DatosParcial.lstTicket.Items.Count - 1 To 0 Step -1
                If DatosParcial.lstTicket.Items(i).Selected = False Then
                    DatosParcial.lstTicket.Items.RemoveAt(i)
                End If
            Next
            ' Mid from character 11 drops the 10-character "VENTA Nº: " prefix. If the number
            ' already exists in either table, SacarTicket supplies a new one so the insert does
            ' not reuse it.
            Call ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Mid(Me.lbNTicket.Text, 11) & "' " &
            "UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Mid(Me.lbNTicket.Text, 11) & "'", Tabla)
            Dim Cmd As SqlCommand = Comun.Conexion.CreateCommand
            If Tabla.Tables(0).Rows.Count > 0 Then lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            ' A "G" at character 15 marks a group of tables; characters 15 to 17 are its code. Two
            ' tables 1 "A" and 2 "B" give "|1$A|2$B|".
            If Mid(Me.btnMesa.Text, 15, 1) = "G" Then
                Call ConsultaSQL("SELECT * FROM Mesas WHERE CodAgrupacion='" & Mid(Me.btnMesa.Text, 15, 3) & "'", Tabla)
                If Tabla.Tables(0).Rows.Count > 0 Then
                    MesasSeleccionadas = ""
                    For Each Fila In Tabla.Tables(0).Rows
                        MesasSeleccionadas = MesasSeleccionadas & "|" & ExtraeCampo(Fila("CodMesa"), "", "dd/MM/yy") & "$" & ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy")
                    Next
                    MesasSeleccionadas = MesasSeleccionadas & "|"
                End If
            End If
            ' Nothing has set Mandada to False yet; it only becomes False when the save fails.
            If Not Mandada Then
                Exit Sub
            End If
            Dim TablaIva As New DataSet
            Dim TablaEnvase As New DataSet
            Dim ValorDefecto As Double
            For Each ItemVentaParcial In DatosParcial.lstTicket.Items
                ' Codes under 5 characters are never looked up and get the default VAT. A line
                ' with a container under another TPV version falls to the article lookup at the
                ' find step and, not found there, also gets the default.
                If Len(ItemVentaParcial.SubItems(4).Text) >= 5 And ItemVentaParcial.SubItems(8).Text = "" Then
                    SQLVencimiento = SQLVencimiento & " OR CodArticulo='" & Replace(ItemVentaParcial.SubItems(4).Text, "'", "''") & "'"
                ElseIf Len(ItemVentaParcial.SubItems(4).Text) >= 5 And Not ItemVentaParcial.SubItems(8).Text = "" And Comun.VersionTPV = 3 Then
                    Sql2 = Sql2 & " OR (CodArticulo='" & Replace(ItemVentaParcial.SubItems(4).Text, "'", "''") & "' AND CodEnvase='" & Replace(ItemVentaParcial.SubItems(8).Text, "'", "''") & "')"
                End If
            Next
            ' The default VAT comes from the row marked Defecto='1'. If there is no such row, 16
            ' is used.
            Call ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", Tabla)
            If Tabla.Tables(0).Rows.Count > 0 Then
                ValorDefecto = ExtraeCampo(Tabla.Tables(0).Rows(0)("Valor"), 16, "dd/MM/yy")
            Else
                ValorDefecto = 16
            End If
            ' "WHERE 1=0" matches nothing by itself, so the query returns only the OR-ed codes,
            ' and with none it returns an empty table.
            Call ConsultaSQL("SELECT CodArticulo,Impuestos as TipoIvaVenta FROM Articulos WHERE 1=0 " & SQLVencimiento, TablaIva)
            ' Keying on CodArticulo lets Rows.Find look lines up by code. The key is set only when
            ' rows exist, and Find is called only under the same condition.
            If TablaIva.Tables(0).Rows.Count > 0 Then
                Dim Claves(1) As DataColumn
                Claves(0) = TablaIva.Tables(0).Columns(0)
                TablaIva.Tables(0).PrimaryKey = Claves
            End If
            If Comun.VersionTPV = 3 Then
                ' Container prices are keyed on article plus container, matching the two-value
                ' Find used for those lines.
                Call ConsultaSQL("SELECT CodArticulo,CodEnvase,TipoIvaVenta FROM PreciosEnvases WHERE 1=0 " & Sql2, TablaEnvase)
                If TablaEnvase.Tables(0).Rows.Count > 0 Then
                    Dim Claves(2) As DataColumn
                    Claves(0) = TablaEnvase.Tables(0).Columns(0)
                    Claves(1) = TablaEnvase.Tables(0).Columns(1)
                    TablaEnvase.Tables(0).PrimaryKey = Claves
                End If
            End If
            ' The header and every line go through one transaction on this connection. The Finally
            ' block closes the connection whether the commit or the rollback runs.
            Comun.Conexion.Open()
            Dim TrSQL As SqlTransaction
            TrSQL = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted,
            "Transaccion")
            Cmd.Connection = Comun.Conexion
            Cmd.Transaction = TrSQL
            Try
                ' Total and TotalSinDescuento both receive the sale total. Str writes numbers with
                ' a period as the decimal separator.
                Concepto = "INSERT INTO CabTicket(NTicket,Total,TotalSinDescuento,Cambio,Entrega,Descuento,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa,MesasGrupo,Estado,Cobrado,Pendiente,FechaCobro) VALUES('" & Mid(lbNTicket.Text, 11) & "','" & Str(Val2(Comun.ResulVenta.Total)) & "','" & Str(Val2(Comun.ResulVenta.Total)) & "','" & Str(Val2(Comun.ResulVenta.Cambio)) & "','" & Str(Val2(Comun.ResulVenta.EntregaEfectivo)) & "','"
                Dim ClienteDefecto As String = "0"
                ' ClienteDefecto supplies the Descuento value "0", and Tarjeta is written as '0'.
                ' FechaCobro uses a four-digit year, unlike Fecha_Hora.
                Sql3 = Concepto & Str(Val2(ClienteDefecto)) & "','" & Comun.ResulVenta.Pago & "','0','" & lbFechaHora.Text & "','" & Replace(Comun.ResulVenta.Cliente, "'", "''") & "','" & IIf(ConceptoListado, "1", "0") & "','" & Mid(btnVendedor.Text, 18, 2) & "','" & Mid(btnMesa.Text, 15, 3) & "','" & Replace(Mid(btnMesa.Text, 21), "'", "''") & "','" & Replace(MesasSeleccionadas, "'", "''") & "','" & Comun.ResulVenta.Estado & "','" & Str(Comun.ResulVenta.Cobrado) & "','" & Str(Comun.ResulVenta.Pendiente) & "','" & Format(Now, "dd/MM/yyyy HH:mm") & "')"
                Cmd.CommandText = Sql3
                Cmd.ExecuteNonQuery()
                ' The loop position, padded by RellenaCar, becomes the line's Indice, so the
                ' stored lines are renumbered from 0.
                For i = 0 To DatosParcial.lstTicket.Items.Count - 1
                    FilaBucle = Nothing
                    If Comun.VersionTPV = 3 And Not DatosParcial.lstTicket.Items(i).SubItems(8).Text = "" Then
                        If TablaEnvase.Tables(0).Rows.Count > 0 Then
                            FilaBucle = TablaEnvase.Tables(0).Rows.Find(New Object() {DatosParcial.lstTicket.Items(i).SubItems(4).Text, DatosParcial.lstTicket.Items(i).SubItems(8).Text})
                        End If
                    Else
                        If TablaIva.Tables(0).Rows.Count > 0 Then
                            FilaBucle = TablaIva.Tables(0).Rows.Find(New Object() {DatosParcial.lstTicket.Items(i).SubItems(4).Text})
                        End If
                    End If
                    Dim ValorIva As Double
                    If Not FilaBucle Is Nothing Then
                        ValorIva = ExtraeCampo(FilaBucle("TipoIvaVenta"), ValorDefecto, "dd/MM/yy")
                    Else
                        ValorIva = ValorDefecto
                    End If
                    ' VAT is taken out of the price; for example, 11.60 at 16% gives base 10.00
                    ' and tax 1.60. Each value is rounded to 6 decimals with banker's rounding.
                    Dim PVPArticulo As Double = Math.Round(TextoNumerico(DatosParcial.lstTicket.Items(i).SubItems(2).Text, "0", -1), 6, MidpointRounding.ToEven)
                    Dim BaseImp As Double = Math.Round(PVPArticulo / (1 + (ValorIva / 100)), 6, MidpointRounding.ToEven)
                    Dim CuotaIva As Double = Math.Round(PVPArticulo - BaseImp, 6, MidpointRounding.ToEven)
                    Concepto = "INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,EnCocina) VALUES('" & Mid(lbNTicket.Text, 11) & "','" & RellenaCar(i, 2, "0") & "','" & Str(TextoNumerico(DatosParcial.lstTicket.Items(i).Text, "0", -1)) & "','" & Replace(DatosParcial.lstTicket.Items(i).SubItems(1).Text, "'", "''") & "','" & Str(TextoNumerico(DatosParcial.lstTicket.Items(i).SubItems(2).Text, "0", -1)) & "','" & Str(PVPArticulo) & "','" & Str(BaseImp) & "','" & Str(CuotaIva) & "','" & Str(ValorIva) & "','" & Str(0) & "','"
                    ' Cobrar is "0" only when the line's back color has the same name as that
                    ' fixed color. EnCocina is "1" when column 9 holds "Si", the flag the kitchen
                    ' send sets.
                    Sql3 = Concepto & Replace(DatosParcial.lstTicket.Items(i).SubItems(4).Text, "'", "''") & "','" & Replace(DatosParcial.lstTicket.Items(i).SubItems(5).Text, "'", "''") & "','" & IIf(DatosParcial.lstTicket.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1") & "','" & Replace(DatosParcial.lstTicket.Items(i).SubItems(6).Text, "'", "''") & "','" & Replace(DatosParcial.lstTicket.Items(i).SubItems(7).Text, "'", "''") & "','" & Replace(DatosParcial.lstTicket.Items(i).SubItems(8).Text, "'", "''") & "','" & IIf(DatosParcial.lstTicket.Items(i).SubItems(9).Text = "Si", "1", "0") & "')"
                    Cmd.CommandText = Sql3
                    Cmd.ExecuteNonQuery()
                Next i
                TrSQL.Commit()
            Catch ex As Exception
                Try
                    ' A failed rollback is reported only while the transaction still has a
                    ' connection.
                    TrSQL.Rollback("Transaccion")
                Catch ex2 As SqlException
                    If TrSQL.Connection IsNot Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, vbCritical)
                    End If
                End Try
                Mandada = False
                MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " &
                ex.Message & vbNewLine & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
            Finally
                Comun.Conexion.Close()
            End Try
            ' After a failed save, no movement, printing or stock change happens, although the
            ' chosen lines were already passed to btnQuitar.
            If Mandada = False Then Exit Sub
            ' The movement amount is the full total when Estado is "C"; otherwise it is the amount
            ' collected.
            Call Comun.Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "VENTA TICKET", Mid(btnVendedor.Text, 18, 2),
                    IIf(Comun.ResulVenta.Estado = "C", Comun.ResulVenta.Total, Comun.ResulVenta.Cobrado),
                    Comun.ResulVenta.Estado, Comun.ResulVenta.Cobrado, Comun.ResulVenta.Pendiente, Comun.ResulVenta.Pago,
                    Comun.ResulVenta.Tarjeta)
            CantidadInd = False
            ' UNA VEZ IMPRESO EL TICKET VAMOS A ABRIR EL CAJON SI ESTA MARCADO EN LOS PARAMETROS
            If Comun.Ticket.Cajon = True Then AbrirCajon()
            PreImpresion = False
            If Ticket = True Then
                ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), ConceptoListado, False, Nothing, 0)
                Me.Focus()
            End If
            ' The unselected lines were removed earlier, so stock is adjusted only for the lines
            ' in this sale.
            RegularStock(DatosParcial.lstTicket)
            If Comun.Ticket.VentanaVenta = True Then
                Dim Vuelta As New dlgUltimaVentaPubs

                Vuelta.Owner = Me
                ' The last-sale summary shows total, amount handed over and change, each formatted
                ' to two decimals.
                Vuelta.lblTotalUltima.Text = Format(CDbl(TextoNumerico(Comun.ResulVenta.Total, "0", -1)), "0.00")
                Vuelta.lblEntregado.Text = Format(CDbl(TextoNumerico(Comun.ResulVenta.EntregaEfectivo, "0", -1)), "0.00")
                Vuelta.lblDevolucion.Text = Format(CDbl(TextoNumerico(Comun.ResulVenta.Cambio, "0", -1)), "0.00")
                Vuelta.ShowDialog()
                Vuelta.Dispose()
            End If
            Calcular()
            ' After this reset, a later sale window that leaves the payment unset is treated as
            ' cancelled at the cancel check.
            Comun.ResulVenta.Pago = ComPago.Cancelar : Comun.ResulVenta.Estado = "C"
        End If
        End Using
    End Sub
    ''' <summary>
    ''' Fills TablaFamilias with as many hidden 82×101 buttons as fit whole; for example, 410×303
    ''' holds 5×3 = 15 buttons. Each button is wired to ClickFamMarc.
    ''' </summary>
    Private Sub LlenaTablaBotonesFamilias(ByVal Limpiar As Boolean)
        Dim Ancho, Alto As Integer, Btn As New Button, I As Integer, TotalB As Integer, CantBtnAlto As Integer, CantBtnAncho As Integer
        Ancho = Me.TablaFamilias.Width
        Alto = Me.TablaFamilias.Height
        ' If Limpiar is False, the new buttons are added after any already present, and their
        ' names can repeat.
        If Limpiar Then TablaFamilias.Controls.Clear()
        Btn.Width = 82
        Btn.Height = 101
        Btn.Margin = New Padding(0)
        ' Integer division drops any partial row or column, so no button is clipped.
        CantBtnAncho = Ancho \ Btn.Width
        CantBtnAlto = Alto \ Btn.Height
        TotalB = CantBtnAncho * CantBtnAlto
        For I = 0 To TotalB - 1
            Btn = New Button
            Btn.Width = 82
            Btn.Height = 101
            Btn.Margin = New Padding(0)
            Btn.ImageAlign = ContentAlignment.TopCenter
            Btn.Name = "btnArt" & I
            Btn.Text = "btnArt" & I
            Btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Btn.Visible = False
            AddHandler Btn.Click, AddressOf ClickFamMarc
            TablaFamilias.Controls.Add(Btn)
        Next
    End Sub
End Class
