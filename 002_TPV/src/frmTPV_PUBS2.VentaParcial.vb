' Charges only part of the open ticket: its lines are cloned into a selection dialog, and only the
' rows the user selects are billed. The selected total goes either to the payment window or
' straight into the shared ResulVenta as a cash payment. The chosen rows are then removed from the
' on-screen ticket through btnQuitar. With an invoice, GuardarTicket saves them; otherwise the
' handler writes a CabTicket header and one Tickets row per line inside one SQL transaction, with
' tax rates taken per article or per article and container. Only after a successful commit does it
' record the movement, print, adjust stock and recalculate what remains.
Imports System.Data.SqlClient

Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' btnQuitar is clicked from code after the dialog's selection has been copied onto lstTicket,
    ''' so its handler works on exactly the rows being sold.
    ''' </summary>
    Friend WithEvents btnQuitar As System.Windows.Forms.Button

    ''' <summary>
    ''' Holds an article code together with an integer image value.
    ''' </summary>
    Structure DataArt
        Dim CodArticulo As String
        Dim Imagen As Integer
    End Structure
    ''' <summary>
    ''' Groups tax, taxable base, tax amount and total, all kept as text.
    ''' </summary>
    Structure Impues
        Dim Impuestos As String
        Dim BaseImp As String
        Dim CuotaIVA As String
        Dim Total As String
    End Structure

    Private Sub btnVentaParcial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentaParcial.Click
        Dim dsPre2 As New DataSet
        Dim Cambio As String
        Dim Dr As DataRow, Art As Double
        Dim Nfactura As Boolean = False, detallado As Boolean = Comun.Ticket.Detallado, imprimir As Boolean = Comun.Ticket.Ticket
        Dim Li As ListViewItem

        ' In the demo build, a CabTicket table with 20 rows still lets this sale through. At 21 or
        ' more rows the sale is refused.
        If VersionDemostrativa = True Then
            ConsultaSQL("SELECT * FROM CabTicket", dsPre2)
            If dsPre2.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbCrLf & "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dr2 As DataRow

        Dim ImpTotal As Double = 0, x As Integer

        Dim dlg As New dlgVentaParcial
        dlg.Owner = Me

        ' The clones keep the same order as lstTicket, so a row index in the dialog matches the
        ' same row on the main ticket. The selection mirroring below depends on this.
        For Each Li In lstTicket.Items
            dlg.lstTicket.Items.Add(Li.Clone)
        Next

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Only selected rows count toward ImpTotal, using column 3 of each. For example,
            ' selected rows showing 5 and 2 give 7.
            For Each Li In dlg.lstTicket.Items
                If Li.Selected Then
                    ImpTotal += TextoNumerico(Li.SubItems(3).Text)
                End If
            Next
            ' The payment window receives only the selected rows. Afterwards, the change, the
            ' invoice flag, the detailed flag and the print flag are all read back from that
            ' window.
            If Comun.Ticket.VentanaVenta Then
                Dim buscadr As New frmVentaPubs
                buscadr.Owner = Me

                For Each Li In dlg.lstTicket.Items
                    If Li.Selected Then buscadr.lstTicket.Items.Add(Li.Clone)
                Next
                TotalVenta = ImpTotal
                buscadr.ShowDialog()

                Cambio = buscadr.lbCambio.Text

                Nfactura = buscadr.Factura
                detallado = buscadr.ckDetallado.Checked
                imprimir = buscadr.ckImprimir.Checked
            Else
                ' Without the payment window, the selected amount is treated as paid in full in
                ' cash with no change. Pago=1 makes sure the saving branch below runs.
                TotalVenta = ImpTotal
                Cambio = "0,00"
                ResulVenta.Pago = 1
                ResulVenta.Tarjeta = ""
                ResulVenta.Total = TotalVenta
                ResulVenta.Cambio = "0,00"
                ResulVenta.EntregaEfectivo = TotalVenta
                ResulVenta.EntregaTarjeta = ""
                ResulVenta.Cliente = ""
                ResulVenta.NomCliente = ""
            End If
            lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
            ' Nfactura can only become True through the payment window. In the direct path it
            ' stays False.
            If Nfactura Then
                ' This copies the dialog's selection onto lstTicket row by row, relying on both
                ' lists still having the same count and order. It must happen before btnQuitar
                ' removes anything.
                x = 0
                For Each Li In dlg.lstTicket.Items
                    lstTicket.Items(x).Selected = Li.Selected
                    x += 1
                Next

                btnQuitar.PerformClick()
                Application.DoEvents()
                GuardarTicket()
                ' The dialog list is cut down to the sold rows, so RegularStock sees only what was
                ' charged.
                For Each Li In dlg.lstTicket.Items
                    If Not Li.Selected Then
                        dlg.lstTicket.Items.Remove(Li)
                    End If
                Next
                RegularStock(dlg.lstTicket)
            Else
                ' A Pago of zero means no sale is saved and the ticket is left as it is. Pago is
                ' reset to zero at the end of a completed sale.
                If Not ResulVenta.Pago = 0 Then

                    ' Mesas stays "||" unless the table button shows a group. GuardarOK starts
                    ' True and only the transaction's Catch sets it False.
                    Dim GuardarOK As Boolean = True, Mesas As String = "||", Fila As Integer

                    For Each Li In dlg.lstTicket.Items
                        lstTicket.Items(Fila).Selected = Li.Selected
                        Fila += 1
                    Next
                    btnQuitar.PerformClick()
                    Application.DoEvents()
                    For Each Li In dlg.lstTicket.Items
                        If Not Li.Selected Then dlg.lstTicket.Items.Remove(Li)
                    Next

                    ' Mid from position 11 skips the "VENTA Nº: " prefix, so "VENTA Nº: 000123"
                    ' gives "000123". If that number already exists among saved or parked tickets,
                    ' SacarTicket supplies a new one before inserting.
                    ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", dsPre2)
                    Dim cmd As SqlCommand = Conexion.CreateCommand
                    If dsPre2.Tables(0).Rows.Count > 0 Then
                        lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                    End If

                    ' A "G" at character 15 of the table button marks a table group. Every table
                    ' in that group is packed as "|code$name" pairs, e.g. two tables give
                    ' "|01$A|02$B|".
                    If Mid(btnMesa.Text, 15, 1) = "G" Then
                        ConsultaSQL("SELECT * FROM Mesas WHERE CodAgrupacion='" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "'", dsPre2)
                        If dsPre2.Tables(0).Rows.Count > 0 Then
                            Mesas = ""
                            For Each Dr In dsPre2.Tables(0).Rows
                                Mesas &= "|" & ExtraeCampo(Dr.Item("CodMesa")) & "$" & ExtraeCampo(Dr.Item("Nombre"))
                            Next
                            Mesas &= "|"
                        End If
                    End If

                    If GuardarOK = False Then Exit Sub

                    Dim dsArticulosT As New DataSet, dsEnvasesT As New DataSet, cadSQLTie As String, cadSQLTieEnv As String
                    Dim Iva As Double, IvaArt As Double, BaseImp As Double, CuotaIVA As Double

                    For Each Li In dlg.lstTicket.Items

                        ' Codes of five or more characters are looked up for their tax rate: plain
                        ' articles in Articulos, and rows with a container in PreciosEnvases, but
                        ' only when VersionTPV is 3. Shorter codes are never looked up and fall
                        ' back to the default rate.
                        If Len(Li.SubItems(4).Text) >= 5 And Li.SubItems(8).Text = "" Then
                            cadSQLTie += " OR CodArticulo='" & Replace(Li.SubItems(4).Text, "'", "''") & "'"
                        ElseIf Len(Li.SubItems(4).Text) >= 5 And Li.SubItems(8).Text <> "" And VersionTPV = 3 Then
                            cadSQLTieEnv += " OR (CodArticulo='" & Replace(Li.SubItems(4).Text, "'", "''") & "' AND CodEnvase='" & Replace(Li.SubItems(8).Text, "'", "''") & "')"
                        End If
                    Next
                    ' The default tax rate comes from the TiposIva row marked Defecto='1'. If no
                    ' such row exists, 16 is used.
                    ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", dsPre2)
                    If dsPre2.Tables(0).Rows.Count > 0 Then
                        Iva = ExtraeCampo(dsPre2.Tables(0).Rows(0).Item("Valor"), 16)
                    Else
                        Iva = 16
                    End If

                    ' "WHERE 1=0" lets each collected " OR ..." clause be appended as is. With no
                    ' clauses, the query returns no rows.
                    ConsultaSQL("SELECT CodArticulo,Impuestos as TipoIvaVenta FROM Articulos WHERE 1=0 " & cadSQLTie, dsArticulosT)
                    ' Rows.Find needs a primary key, so one is set only when rows exist. The
                    ' lookups below also check the row count before calling Find.
                    If dsArticulosT.Tables(0).Rows.Count > 0 Then
                        Dim PrimaryKey(1) As DataColumn
                        PrimaryKey(0) = dsArticulosT.Tables(0).Columns(0)
                        dsArticulosT.Tables(0).PrimaryKey = PrimaryKey
                    End If
                    If VersionTPV = 3 Then
                        ' The container table is keyed by article code and container code
                        ' together, matching the two-value Find below.
                        ConsultaSQL("SELECT CodArticulo,CodEnvase,TipoIvaVenta FROM PreciosEnvases WHERE 1=0 " & cadSQLTieEnv, dsEnvasesT)
                        If dsEnvasesT.Tables(0).Rows.Count > 0 Then
                            Dim PrimaryKey2(2) As DataColumn
                            PrimaryKey2(0) = dsEnvasesT.Tables(0).Columns(0)
                            PrimaryKey2(1) = dsEnvasesT.Tables(0).Columns(1)
                            dsEnvasesT.Tables(0).PrimaryKey = PrimaryKey2
                        End If
                    End If

                    Dim transac As SqlTransaction

                    ' The header and all line inserts share one ReadCommitted transaction, so
                    ' either the whole ticket is stored or nothing is.
                    Conexion.Open()
                    transac = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    cmd.Connection = Conexion
                    cmd.Transaction = transac
                    Try
                        ' Total and TotalSinDescuento both take the charged total, and Descuento
                        ' is always zero. Fecha_Hora uses the label's two-digit year, while
                        ' FechaCobro is stamped now with a four-digit year.
                        cmd.CommandText = "INSERT INTO CabTicket(NTicket,Total,TotalSinDescuento,Cambio,Entrega,Descuento,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa,MesasGrupo,Estado,Cobrado,Pendiente,FechaCobro) VALUES(@NTicket,@Total,@TotalSinDescuento,@Cambio,@Entrega,@Descuento,@Pago,@Tarjeta,@Fecha_Hora,@Cliente,@Detallado,@Vendedor,@CodMesa,@NomMesa,@MesasGrupo,@Estado,@Cobrado,@Pendiente,@FechaCobro)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                        cmd.Parameters.AddWithValue("@Total", Str(Val2(Comun.ResulVenta.Total)))
                        cmd.Parameters.AddWithValue("@TotalSinDescuento", Str(Val2(Comun.ResulVenta.Total)))
                        cmd.Parameters.AddWithValue("@Cambio", Str(Val2(Comun.ResulVenta.Cambio)))
                        cmd.Parameters.AddWithValue("@Entrega", Str(Val2(Comun.ResulVenta.EntregaEfectivo)))
                        cmd.Parameters.AddWithValue("@Descuento", Str(Val2("0")))
                        cmd.Parameters.AddWithValue("@Pago", CStr(Comun.ResulVenta.Pago))
                        cmd.Parameters.AddWithValue("@Tarjeta", "0")
                        cmd.Parameters.AddWithValue("@Fecha_Hora", lbFechaHora.Text)
                        cmd.Parameters.AddWithValue("@Cliente", Comun.ResulVenta.Cliente & "")
                        cmd.Parameters.AddWithValue("@Detallado", IIf(detallado, "1", "0"))
                        ' The seller code is the two characters at position 18 of the seller
                        ' button. The table code is three characters at 15, and the table name is
                        ' everything from 21.
                        cmd.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                        cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                        cmd.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                        cmd.Parameters.AddWithValue("@MesasGrupo", Mesas)
                        cmd.Parameters.AddWithValue("@Estado", Comun.ResulVenta.Estado & "")
                        cmd.Parameters.AddWithValue("@Cobrado", Str(Comun.ResulVenta.Cobrado))
                        cmd.Parameters.AddWithValue("@Pendiente", Str(Comun.ResulVenta.Pendiente))
                        cmd.Parameters.AddWithValue("@FechaCobro", Format(Now, "dd/MM/yyyy HH:mm"))
                        cmd.ExecuteNonQuery()
                        ' Each remaining dialog row becomes one Tickets line under the same
                        ' NTicket. The value x is both the list index and the stored Indice.
                        For x = 0 To dlg.lstTicket.Items.Count - 1
                            dr2 = Nothing

                            ' A row with a container under VersionTPV 3 uses the container price
                            ' table. Every other row uses the article table.
                            If VersionTPV = 3 And dlg.lstTicket.Items.Item(x).SubItems(8).Text <> "" Then
                                If dsEnvasesT.Tables(0).Rows.Count > 0 Then dr2 = dsEnvasesT.Tables(0).Rows.Find(New Object() {dlg.lstTicket.Items.Item(x).SubItems(4).Text, dlg.lstTicket.Items.Item(x).SubItems(8).Text})
                            Else
                                If dsArticulosT.Tables(0).Rows.Count > 0 Then dr2 = dsArticulosT.Tables(0).Rows.Find(New Object() {dlg.lstTicket.Items.Item(x).SubItems(4).Text})
                            End If
                            ' If there is no matching row, or its value cannot be used, the line
                            ' falls back to the default rate Iva.
                            If Not dr2 Is Nothing Then
                                IvaArt = ExtraeCampo(dr2.Item("TipoIvaVenta"), Iva)
                            Else
                                IvaArt = Iva
                            End If
                            Art = Math.Round(CDbl(TextoNumerico(dlg.lstTicket.Items.Item(x).SubItems(2).Text)), 6)
                            ' The price already includes tax, so it is split back out. For a price
                            ' of 12.1 at 21%, BaseImp is 12.1/1.21 = 10 and CuotaIVA is 2.1, each
                            ' rounded to six decimals.
                            BaseImp = Math.Round(Art / (1 + (IvaArt / 100)), 6)
                            CuotaIVA = Math.Round(Art - BaseImp, 6)
                            cmd.CommandText = "INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,EnCocina) VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@PVPDescuento,@BaseImp,@CuotaIva,@ValorIva,@ValorRecargo,@CodArticulo,@CodAlmacen,@Cobrar,@GrupoTallas,@Talla,@CodEnvase,@EnCocina)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                            cmd.Parameters.AddWithValue("@Indice", RellenaCar(CStr(x), 2, "0"))
                            cmd.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(dlg.lstTicket.Items.Item(x).Text))))
                            cmd.Parameters.AddWithValue("@Concepto", dlg.lstTicket.Items.Item(x).SubItems(1).Text)
                            cmd.Parameters.AddWithValue("@PVP", Str(CDbl(TextoNumerico(dlg.lstTicket.Items.Item(x).SubItems(2).Text))))
                            cmd.Parameters.AddWithValue("@PVPDescuento", Str(Art))
                            cmd.Parameters.AddWithValue("@BaseImp", Str(BaseImp))
                            cmd.Parameters.AddWithValue("@CuotaIva", Str(CuotaIVA))
                            cmd.Parameters.AddWithValue("@ValorIva", Str(IvaArt))
                            cmd.Parameters.AddWithValue("@ValorRecargo", Str(0))
                            cmd.Parameters.AddWithValue("@CodArticulo", dlg.lstTicket.Items.Item(x).SubItems(4).Text)
                            cmd.Parameters.AddWithValue("@CodAlmacen", dlg.lstTicket.Items.Item(x).SubItems(5).Text)
                            ' Rows coloured with the ARGB value 255,192,192 are stored with Cobrar
                            ' "0"; all other rows get "1". The comparison is done on colour names.
                            cmd.Parameters.AddWithValue("@Cobrar", IIf(dlg.lstTicket.Items.Item(x).BackColor.Name = Color.FromArgb(255, 192, 192).Name, "0", "1"))
                            cmd.Parameters.AddWithValue("@GrupoTallas", dlg.lstTicket.Items.Item(x).SubItems(6).Text)
                            cmd.Parameters.AddWithValue("@Talla", dlg.lstTicket.Items.Item(x).SubItems(7).Text)
                            cmd.Parameters.AddWithValue("@CodEnvase", dlg.lstTicket.Items.Item(x).SubItems(8).Text)
                            ' EnCocina is "1" only when column 9 reads exactly "Si".
                            cmd.Parameters.AddWithValue("@EnCocina", IIf(dlg.lstTicket.Items.Item(x).SubItems(9).Text = "Si", "1", "0"))
                            cmd.ExecuteNonQuery()

                        Next x
                        transac.Commit()
                    Catch ex As Exception
                        Try
                            ' The rollback names the same savepoint label given to
                            ' BeginTransaction.
                            transac.Rollback("Transaccion")
                        Catch ex2 As SqlException
                            ' A rollback error is only shown while the transaction still has a
                            ' connection. The original save error is always reported below.
                            If Not transac.Connection Is Nothing Then
                                MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                            End If
                        End Try
                        GuardarOK = False
                        MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & ex.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
                    Finally
                        ' The connection is closed on both success and failure, so it does not
                        ' stay open between sales.
                        Conexion.Close()
                    End Try

                    ' After a failed save, nothing is printed, logged or deducted from stock, and
                    ' ResulVenta keeps its values.
                    If GuardarOK = False Then Exit Sub

                    ' This runs only after the ticket has been committed. The amount is the full
                    ' total when Estado is "C", otherwise only what was collected.
                    Comun.Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "VENTA TICKET", Mid(btnVendedor.Text, 18, 2), IIf(Comun.ResulVenta.Estado = "C", ResulVenta.Total, ResulVenta.Cobrado), Comun.ResulVenta.Estado, Comun.ResulVenta.Cobrado, Comun.ResulVenta.Pendiente, Comun.ResulVenta.Pago, Comun.ResulVenta.Tarjeta)

                    ' CantidadInd and PreImpresion are cleared so the next operation on the
                    ' remaining ticket starts from their default state.
                    CantidadInd = False

                    ' The cash drawer opens only when the ticket settings enable it, and this
                    ' happens before printing.
                    If Comun.Ticket.Cajon = True Then AbrirCajon()
                    PreImpresion = False
                    If imprimir Then
                        ' The ticket is printed from the saved NTicket, using the detailed flag
                        ' chosen in the payment window or the configured default.
                        ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), detallado, False, Nothing, 0)

                        Me.Focus()
                    End If
                    ' At this point the dialog list holds only the sold rows, so stock is adjusted
                    ' for those alone.
                    RegularStock(dlg.lstTicket)

                    If Comun.Ticket.VentanaVenta Then
                        Dim buscadr As New dlgUltimaVentaPubs

                        buscadr.Owner = Me
                        ' The summary dialog shows total, amount handed over and change, each
                        ' formatted to two decimals.
                        buscadr.lblTotalUltima.Text = Format(CDbl(TextoNumerico(Comun.ResulVenta.Total)), "0.00")
                        buscadr.lblEntregado.Text = Format(CDbl(TextoNumerico(Comun.ResulVenta.EntregaEfectivo)), "0.00")
                        buscadr.lblDevolucion.Text = Format(CDbl(TextoNumerico(Comun.ResulVenta.Cambio)), "0.00")
                        buscadr.ShowDialog()
                    End If
                    ' Calcular recomputes the ticket that is left after the sold rows were
                    ' removed. Pago 0 and Estado "C" then put the shared ResulVenta back to its
                    ' starting state for the next sale.
                    Calcular()
                    Comun.ResulVenta.Pago = 0
                    Comun.ResulVenta.Estado = "C"
                End If
            End If
        End If
    End Sub

End Class
