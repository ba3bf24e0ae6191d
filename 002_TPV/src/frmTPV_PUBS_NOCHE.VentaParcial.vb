' Runs a partial sale: the cashier picks some lines from a copy of the current ticket, and only
' those lines are charged and saved. The main button handler copies the ticket into a selection
' dialog and totals the chosen lines. It may then collect payment through a sale window. After
' that it either hands off to GuardarTicket (invoice path) or writes a CabTicket header and its
' Tickets lines inside one SQL transaction. It then logs the movement, opens the drawer, prints
' and adjusts stock. The shared ResulVenta and TotalVenta carry payment data between the steps.
' Two small handlers toggle a button's colour between Navy and Brown.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.IO.IOException
Imports System

Partial Public Class frmTPV_PUBS_NOCHE


    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Clicked in code once the main list's selection has been copied from the dialog, so its
    ''' handler sees exactly the lines chosen for this partial sale.
    ''' </summary>
    Friend WithEvents btnQuitar As System.Windows.Forms.Button

#End Region


    ''' <summary>
    ''' Charges only the lines ticked in dlgVentaParcial. The main list and the dialog list must
    ''' stay aligned by index, because selection is copied across by position. The selected lines
    ''' are removed from the main ticket before anything is saved.
    ''' </summary>
    Private Sub btnVentaParcial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentaParcial.Click
        Dim cambio As String
        Dim dts As New DataSet
        Dim Det As Boolean
        Dim lista As ListViewItem
        Dim Facturar As Boolean = False
        ' Detailed-ticket and print flags start from the Ticket settings. When the sale window is
        ' used, its checkboxes override them.
        Det = Ticket.Detallado
        Dim i As Integer
        Dim Imprimir As Boolean = Ticket.Ticket

        ' The demo limit counts every CabTicket row and stops only when the count exceeds 20. With
        ' 21 rows the sale is refused; with 20 it goes through.
        If VersionDemostrativa = True Then
            ConsultaSQL("SELECT * FROM CabTicket", dts)
            If dts.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbCrLf & "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' Nothing to split: an empty ticket exits before the dialog is built.
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim dlgLector As New dlgVentaParcial
        Dim dr As DataRow
        Dim total As Double = 0
        dlgLector.Owner = Me
        ' The dialog gets clones, so its selection never touches the main items. Because the
        ' clones keep the same order and count, index k in the dialog matches index k in
        ' lstTicket.
        For Each lista In lstTicket.Items
            dlgLector.lstTicket.Items.Add(lista.Clone)
        Next
        If dlgLector.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each lista In dlgLector.lstTicket.Items
                ' The total is the sum of column 3 of the selected lines only. For example, lines
                ' of 3,50 and 1,20 selected and one of 2,00 left out gives total 4,70.
                If lista.Selected Then total += TextoNumerico(lista.SubItems(3).Text)
            Next
            ' With the sale window enabled, only the selected lines are passed to frmVentaPubs,
            ' and TotalVenta is assigned before it is shown.
            If Ticket.VentanaVenta = True Then
                Dim Lector3 As New frmVentaPubs
                Lector3.Owner = Me
                For Each lista In dlgLector.lstTicket.Items
                    If lista.Selected Then
                        Lector3.lstTicket.Items.Add(lista.Clone)
                    End If
                Next

                TotalVenta = total
                Lector3.ShowDialog()
                ' The change text, the invoice choice, and the detail and print flags are read
                ' back from the window after it closes.
                cambio = Lector3.lbCambio.Text
                Facturar = Lector3.Factura
                Det = Lector3.ckDetallado.Checked
                Imprimir = Lector3.ckImprimir.Checked

            Else
                ' Without a sale window the sale is recorded as a cash payment (Pago 1) of the
                ' whole amount with no change. Facturar stays False, so the direct save path below
                ' runs.
                TotalVenta = total

                cambio = "0,00"
                With ResulVenta
                    .Pago = 1
                    .Tarjeta = ""
                    .Total = TotalVenta
                    .Cambio = "0,00"
                    .EntregaEfectivo = TotalVenta
                    .EntregaTarjeta = ""
                    .Cliente = ""
                    .NomCliente = ""
                End With
            End If


            ' Two-digit year here, stored as Fecha_Hora. FechaCobro further down uses a four-digit
            ' year.
            lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
            ' Invoice path: the dialog's selection is copied onto the main list by index before
            ' the removal click. The dialog list is then cut down to the selected lines, so
            ' RegularStock receives only what was sold.
            If Facturar = True Then
                Dim Cantidad As Integer

                Cantidad = 0
                For Each lista In dlgLector.lstTicket.Items
                    lstTicket.Items(Cantidad).Selected = lista.Selected
                    Cantidad += 1
                Next
                ' DoEvents lets the removal triggered by PerformClick finish updating the form
                ' before saving continues.
                btnQuitar.PerformClick()
                Application.DoEvents()
                GuardarTicket()

                For Cantidad = dlgLector.lstTicket.Items.Count - 1 To 0 Step -1
                    If Not dlgLector.lstTicket.Items(Cantidad).Selected Then dlgLector.lstTicket.Items.RemoveAt(Cantidad)
                Next

                RegularStock(dlgLector.lstTicket)
            Else
                ' When ResulVenta.Pago is 0 nothing is written. Pago is set back to 0 at the end,
                ' so each sale must set it again.
                If Not ResulVenta.Pago = 0 Then
                    Dim Corregido As Boolean = True
                    ' "||" is the table-group value stored when the table is not a group.
                    Dim CadenaMesas As String = "||"
                    Dim Cantidad As Integer
                    Dim valiva As Double
                    Dim CalcIva As Double
                    Dim CalcBase As Double
                    Dim BaseImp As Double
                    Dim cmd As SqlCommand
                    Dim TotalIvas As Double
                    Dim select1 As String

                    Cantidad = 0
                    ' Same index-based copy of the selection as in the invoice path, so btnQuitar
                    ' removes the sold lines from the main ticket.
                    For Each lista In dlgLector.lstTicket.Items
                        lstTicket.Items(Cantidad).Selected = lista.Selected
                        Cantidad += 1
                    Next
                    btnQuitar.PerformClick()
                    Application.DoEvents()

                    ' Backwards by index: removing during For Each skips the line after each one removed (Mono).
                    For Cantidad = dlgLector.lstTicket.Items.Count - 1 To 0 Step -1
                        If Not dlgLector.lstTicket.Items(Cantidad).Selected Then dlgLector.lstTicket.Items.RemoveAt(Cantidad)
                    Next

                    ' Mid(...,11) skips the 10-character prefix "VENTA Nº: ". If that number
                    ' already exists in CabTicket or CabTicketAparc, SacarTicket supplies a new
                    ' one with the same prefix.
                    ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", dts)


                    cmd = Conexion.CreateCommand
                    If dts.Tables(0).Rows.Count > 0 Then
                        lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                    End If

                    ' A "G" at character 15 of the table button marks a table group, and
                    ' characters 15–17 are its code. The group's tables are then joined as
                    ' "|code$name|code$name|", for example "|01$Terraza|02$Barra|".
                    If Mid(btnMesa.Text, 15, 1) = "G" Then
                        ConsultaSQL("SELECT * FROM Mesas WHERE CodAgrupacion='" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "'", dts)
                        If dts.Tables(0).Rows.Count > 0 Then
                            CadenaMesas = ""
                            For Each dr In dts.Tables(0).Rows
                                CadenaMesas = CadenaMesas & "|" & ExtraeCampo(dr("CodMesa")) & "$" & ExtraeCampo(dr("Nombre"))
                            Next
                            CadenaMesas += "|"
                        End If
                    End If
                    If Not Corregido = True Then Exit Sub


                    Dim DatosArt As New DataSet
                    Dim DatosPrecios As New DataSet
                    Dim select2 As String
                    Dim drIva As DataRow
                    ' Builds OR clauses for lines whose article code has at least 5 characters.
                    ' Lines without a container code look up Articulos. Lines with one look up
                    ' PreciosEnvases, but only when VersionTPV is 3.
                    For Each lista In dlgLector.lstTicket.Items
                        If Len(lista.SubItems(4).Text) >= 5 And lista.SubItems(8).Text = "" Then select1 &= " OR CodArticulo='" & Replace(lista.SubItems(4).Text, "'", "''") & "'"
                        If Len(lista.SubItems(4).Text) >= 5 And lista.SubItems(8).Text <> "" And VersionTPV = 3 Then select2 &= " OR (CodArticulo='" & Replace(lista.SubItems(4).Text, "'", "''") & "' AND CodEnvase='" & Replace(lista.SubItems(8).Text, "'", "''") & "')"
                    Next
                    ' The rate marked Defecto in TiposIva is the fallback, and 16 is used when no
                    ' rate is marked.
                    ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", dts)
                    If dts.Tables(0).Rows.Count > 0 Then
                        valiva = ExtraeCampo(dts.Tables(0).Rows(0).Item("Valor"), 16)
                    Else
                        valiva = 16
                    End If
                    ' "WHERE 1=0" returns no rows on its own, so only the appended OR clauses
                    ' select rows. With no eligible lines, the query returns an empty table.
                    ConsultaSQL("SELECT CodArticulo,Impuestos as TipoIvaVenta FROM Articulos WHERE 1=0 " & select1, DatosArt)
                    ' A primary key is set so that Rows.Find can be used in the line loop. Each
                    ' Find there is guarded by the same Rows.Count > 0 test.
                    If DatosArt.Tables(0).Rows.Count > 0 Then
                        Dim Claves(1) As DataColumn
                        Claves(0) = DatosArt.Tables(0).Columns(0)
                        DatosArt.Tables(0).PrimaryKey = Claves
                    End If
                    If VersionTPV = 3 Then
                        ConsultaSQL("SELECT CodArticulo,CodEnvase,TipoIvaVenta FROM PreciosEnvases WHERE 1=0 " & select2, DatosPrecios)
                        If DatosPrecios.Tables(0).Rows.Count > 0 Then
                            Dim Claves(2) As DataColumn
                            Claves(0) = DatosPrecios.Tables(0).Columns(0)
                            Claves(1) = DatosPrecios.Tables(0).Columns(1)
                            DatosPrecios.Tables(0).PrimaryKey = Claves
                        End If
                    End If

                    ' The connection is opened here for the transaction, and the Finally block
                    ' closes it on both success and failure.
                    Conexion.Open()
                    Dim Transaccion As SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                    cmd.Connection = Conexion
                    cmd.Transaction = Transaccion
                    Try
                        ' Header row: Total and TotalSinDescuento both take ResulVenta.Total, and
                        ' the discount is always 0.
                        cmd.CommandText = "INSERT INTO CabTicket(NTicket,Total,TotalSinDescuento,Cambio,Entrega,Descuento,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa,MesasGrupo,Estado,Cobrado,Pendiente,FechaCobro) VALUES(@NTicket,@Total,@TotalSinDescuento,@Cambio,@Entrega,@Descuento,@Pago,@Tarjeta,@Fecha_Hora,@Cliente,@Detallado,@Vendedor,@CodMesa,@NomMesa,@MesasGrupo,@Estado,@Cobrado,@Pendiente,@FechaCobro)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                        cmd.Parameters.AddWithValue("@Total", Str(Val2(ResulVenta.Total)))
                        cmd.Parameters.AddWithValue("@TotalSinDescuento", Str(Val2(ResulVenta.Total)))
                        cmd.Parameters.AddWithValue("@Cambio", Str(Val2(ResulVenta.Cambio)))
                        cmd.Parameters.AddWithValue("@Entrega", Str(Val2(ResulVenta.EntregaEfectivo)))
                        cmd.Parameters.AddWithValue("@Descuento", Str(Val2("0")))
                        cmd.Parameters.AddWithValue("@Pago", CStr(ResulVenta.Pago))
                        cmd.Parameters.AddWithValue("@Tarjeta", "0")
                        cmd.Parameters.AddWithValue("@Fecha_Hora", lbFechaHora.Text)
                        cmd.Parameters.AddWithValue("@Cliente", If(ResulVenta.Cliente, ""))
                        cmd.Parameters.AddWithValue("@Detallado", IIf(Det = True, "1", "0"))
                        cmd.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                        cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                        cmd.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                        cmd.Parameters.AddWithValue("@MesasGrupo", CadenaMesas)
                        cmd.Parameters.AddWithValue("@Estado", If(ResulVenta.Estado, ""))
                        cmd.Parameters.AddWithValue("@Cobrado", Str(ResulVenta.Cobrado))
                        cmd.Parameters.AddWithValue("@Pendiente", Str(ResulVenta.Pendiente))
                        cmd.Parameters.AddWithValue("@FechaCobro", Format(Now, "dd/MM/yyyy HH:mm"))

                        cmd.ExecuteNonQuery()
                        ' Each saved line takes its rate from the keyed lookup tables and falls
                        ' back to valiva when the lookup finds no row.
                        For i = 0 To dlgLector.lstTicket.Items.Count - 1
                            drIva = Nothing
                            If VersionTPV = 3 And Not dlgLector.lstTicket.Items(i).SubItems(8).Text = "" Then
                                If DatosPrecios.Tables(0).Rows.Count > 0 Then
                                    drIva = DatosPrecios.Tables(0).Rows.Find(New Object() {dlgLector.lstTicket.Items(i).SubItems(4).Text, dlgLector.lstTicket.Items(i).SubItems(8).Text})
                                End If
                            Else
                                If DatosArt.Tables(0).Rows.Count > 0 Then
                                    drIva = DatosArt.Tables(0).Rows.Find(New Object() {dlgLector.lstTicket.Items(i).SubItems(4).Text})
                                End If
                            End If
                            If Not drIva Is Nothing Then
                                TotalIvas = ExtraeCampo(drIva("TipoIvaVenta"), valiva)
                            Else
                                TotalIvas = valiva
                            End If
                            ' Despite its name, BaseImp holds the line's gross price. The net base
                            ' is price/(1+rate/100) and the tax is the difference. For example,
                            ' 12,10 at 21% gives a base of 10,00 and tax of 2,10, all rounded to 6
                            ' decimals.
                            BaseImp = Math.Round(TextoNumerico(dlgLector.lstTicket.Items(i).SubItems(2).Text), 6)
                            CalcBase = Math.Round(BaseImp / (1 + (TotalIvas / 100)), 6)
                            CalcIva = Math.Round(BaseImp - CalcBase, 6)
                            cmd.CommandText = "INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,EnCocina) VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@PVPDescuento,@BaseImp,@CuotaIva,@ValorIva,@ValorRecargo,@CodArticulo,@CodAlmacen,@Cobrar,@GrupoTallas,@Talla,@CodEnvase,@EnCocina)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                            ' The line index is i passed through RellenaCar with length 2.
                            cmd.Parameters.AddWithValue("@Indice", RellenaCar(i, 2))
                            cmd.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(dlgLector.lstTicket.Items(i).Text))))
                            cmd.Parameters.AddWithValue("@Concepto", dlgLector.lstTicket.Items(i).SubItems(1).Text)
                            cmd.Parameters.AddWithValue("@PVP", Str(CDbl(TextoNumerico(dlgLector.lstTicket.Items(i).SubItems(2).Text))))
                            cmd.Parameters.AddWithValue("@PVPDescuento", Str(BaseImp))
                            cmd.Parameters.AddWithValue("@BaseImp", Str(CalcBase))
                            cmd.Parameters.AddWithValue("@CuotaIva", Str(CalcIva))
                            cmd.Parameters.AddWithValue("@ValorIva", Str(TotalIvas))
                            cmd.Parameters.AddWithValue("@ValorRecargo", Str(0))
                            cmd.Parameters.AddWithValue("@CodArticulo", dlgLector.lstTicket.Items(i).SubItems(4).Text)
                            cmd.Parameters.AddWithValue("@CodAlmacen", dlgLector.lstTicket.Items(i).SubItems(5).Text)
                            ' A line whose BackColor has the same Name as that ARGB colour is
                            ' stored with Cobrar 0. Every other line gets 1.
                            cmd.Parameters.AddWithValue("@Cobrar", IIf(dlgLector.lstTicket.Items(i).BackColor.Name = Color.FromArgb(&HFFFFC0C0).Name, "0", "1"))
                            cmd.Parameters.AddWithValue("@GrupoTallas", dlgLector.lstTicket.Items(i).SubItems(6).Text)
                            cmd.Parameters.AddWithValue("@Talla", dlgLector.lstTicket.Items(i).SubItems(7).Text)
                            cmd.Parameters.AddWithValue("@CodEnvase", dlgLector.lstTicket.Items(i).SubItems(8).Text)
                            cmd.Parameters.AddWithValue("@EnCocina", IIf(dlgLector.lstTicket.Items(i).SubItems(9).Text = "Si", "1", "0"))
                            cmd.ExecuteNonQuery()
                        Next


                        ' The commit happens only after the header and every line insert succeed.
                        ' Any exception rolls back all of them together.
                        Transaccion.Commit()
                    Catch ex As Exception
                        ' A failure during rollback is shown only while the transaction still has
                        ' a connection. Corregido becomes False, so the logging, printing and
                        ' stock steps are skipped.
                        Try
                            Transaccion.Rollback("Transaccion")
                        Catch ex2 As SqlException
                            If Not Transaccion.Connection Is Nothing Then
                                MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                            End If
                        End Try
                        Corregido = False
                        MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & ex.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)

                    Finally
                        Conexion.Close()
                    End Try

                    If Not Corregido = True Then Exit Sub
                    ' The movement amount is the full total when Estado is "C", and otherwise the
                    ' amount already collected.
                    Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "VENTA TICKET", Mid(btnVendedor.Text, 18, 2), IIf(ResulVenta.Estado = "C", ResulVenta.Total, ResulVenta.Cobrado), ResulVenta.Estado, ResulVenta.Cobrado, ResulVenta.Pendiente, ResulVenta.Pago, ResulVenta.Tarjeta)
                    CantidadInd = False
                    If Ticket.Cajon = True Then AbrirCajon()


                    ' Printing uses the flags that may have been overridden by the sale window.
                    ' Stock is then adjusted only for the sold lines left in the dialog list.
                    PreImpresion = False
                    If Imprimir = True Then
                        ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), Det) : Me.Focus()
                    End If
                    RegularStock(dlgLector.lstTicket)
                    ' The summary dialog shows the total, amount handed over and change, each
                    ' formatted to two decimals.
                    If Ticket.VentanaVenta = True Then
                        Dim ultimo As New dlgUltimaVentaPubs
                        ultimo.Owner = Me
                        ultimo.lblTotalUltima.Text = Format(CDbl(TextoNumerico(ResulVenta.Total)), "0.00")
                        ultimo.lblEntregado.Text = Format(CDbl(TextoNumerico(ResulVenta.EntregaEfectivo)), "0.00")
                        ultimo.lblDevolucion.Text = Format(CDbl(TextoNumerico(ResulVenta.Cambio)), "0.00")
                        ultimo.ShowDialog()
                    End If
                    ' After recalculating the remaining ticket, Pago and Estado are reset to 0 and
                    ' "C" as defaults for the next sale.
                    Calcular()
                    ResulVenta.Pago = 0
                    ResulVenta.Estado = "C"
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Flips the drawer button between Navy and Brown. Any colour other than Navy becomes Navy.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrirCajon.Click
        If btnAbrirCajon.BackColor.Name = Color.Navy.Name Then
            btnAbrirCajon.BackColor = Color.Brown
        Else
            btnAbrirCajon.BackColor = Color.Navy
        End If
    End Sub

    ''' <summary>
    ''' Same Navy/Brown toggle for the print-ticket button, compared by colour name.
    ''' </summary>
    Private Sub btnImprimirTick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirTick.Click
        If btnImprimirTick.BackColor.Name = Color.Navy.Name Then
            btnImprimirTick.BackColor = Color.Brown
        Else
            btnImprimirTick.BackColor = Color.Navy
        End If
    End Sub



End Class
