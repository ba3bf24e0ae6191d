' Runs the hospitality point-of-sale screen's family/brand button panel and the checkout that
' turns the on-screen ticket list into saved sale records. The family/brand handler uses the
' button's own caption as its toggle state, queries the matching table and paints one panel button
' per row. The checkout handler gathers payment data, either from the sale dialog or from cash
' defaults, then clears any work-in-progress rows for the ticket number in one transaction. It
' then writes the ticket header and its lines in a second transaction on the shared Conexion,
' records the movement, and resets the screen for the next ticket number.
Imports System.Data.SqlClient


Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region


    ''' <summary>
    ''' Reset to False after every completed sale.
    ''' </summary>
    Private CantidadInd As Boolean
    ''' <summary>
    ''' Index of the last panel button filled by the most recent family or brand load, e.g. 11 when
    ''' twelve buttons were filled.
    ''' </summary>
    Private MaxFamMarc As Integer
    ''' <summary>
    ''' Index of the first panel button filled; the load code always sets it to 0.
    ''' </summary>
    Private MinFamMarc As Integer
    ''' <summary>
    ''' Reset to False after every completed sale.
    ''' </summary>
    Private PreImpresion As Boolean
    ''' <summary>
    ''' Holds the rows of the last family or brand query so they stay available after the panel is
    ''' painted.
    ''' </summary>
    Private DatosFamMarc As DataSet

    ''' <summary>
    ''' The caption shows what the next press will load, so it is both the label and the state:
    ''' "FAMILIAS (F2)" loads families and switches the caption to brands, and the reverse. Rows
    ''' fill the panel's controls in order; with twelve controls and twenty rows, the loop stops
    ''' after twelve and MaxFamMarc becomes 11. With no rows, the buttons stay hidden and MaxFamMarc
    ''' keeps its previous value.
    ''' </summary>
    Private Sub btnMarcFam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim LeerMarcFam As DataRow
        Dim oImagen As Image

        ' Hides every panel button first so buttons left over from a longer previous list do not
        ' stay visible.
        OcultarBotonesFamMarc()
        If btnMarcFam.Text = "FAMILIAS (F2)" Then
            ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)

            btnMarcFam.Text = "MARCAS (F2)"
            gbFamilias.Text = "FAMILIAS"
            i = 0
            MinFamMarc = i
            If DatosFamMarc.Tables(0).Rows.Count > 0 Then
                For Each LeerMarcFam In DatosFamMarc.Tables(0).Rows
                    ' Column positions follow the SELECT order: 0 name, 1 code, 2 image, 3 back
                    ' colour, 4 text colour.
                    PanelFamMarc.Controls(i).Text = CStr(ExtraeCampo(LeerMarcFam.Item(0), "", "dd/MM/yy"))
                    ' The code goes in Tag so a later button press can identify the family without
                    ' parsing the caption.
                    PanelFamMarc.Controls(i).Tag = ExtraeCampo(LeerMarcFam.Item(1), "", "dd/MM/yy") 'codigo
                    PanelFamMarc.Controls(i).BackColor = Color.FromArgb(CInt(ExtraeCampo(LeerMarcFam.Item(3), -1, "dd/MM/yy")))
                    PanelFamMarc.Controls(i).ForeColor = Color.FromArgb(CInt(ExtraeCampo(LeerMarcFam.Item(4), -16777216, "dd/MM/yy")))
                    oImagen = LeerImagenSQL(LeerMarcFam.Item(2))
                    If Not oImagen Is Nothing Then
                        Try
                            ' Images are scaled to 60 by 65 before being put on the button; any
                            ' failure while resizing or assigning is ignored, so the button keeps
                            ' only its text.
                            oImagen = TamañoImagen(oImagen, 60, 65)
                            ImagenBotonFamMarc(PanelFamMarc.Controls(i).Name, oImagen)
                        Catch ex As Exception

                        End Try
                    End If

                    ' MinFamMarc is 0 here, so this is the same control just filled.
                    PanelFamMarc.Controls(i - MinFamMarc).Visible = True
                    i += 1
                    ' Stops once every panel control is used; rows beyond that are not shown.
                    If i - MinFamMarc >= PanelFamMarc.Controls.Count Then Exit For
                Next
                MaxFamMarc = i - 1
            End If

        ElseIf btnMarcFam.Text = "MARCAS (F2)" Then
            ' Same steps as the family branch, using the Marcas tables and the Marca column.
            ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)

            btnMarcFam.Text = "FAMILIAS (F2)"
            gbFamilias.Text = "MARCAS"
            i = 0
            MinFamMarc = i
            If DatosFamMarc.Tables(0).Rows.Count > 0 Then
                For Each LeerMarcFam In DatosFamMarc.Tables(0).Rows
                    PanelFamMarc.Controls(i).Text = CStr(ExtraeCampo(LeerMarcFam.Item(0), "", "dd/MM/yy"))
                    PanelFamMarc.Controls(i).Tag = ExtraeCampo(LeerMarcFam.Item(1), "", "dd/MM/yy") 'codigo
                    PanelFamMarc.Controls(i).BackColor = Color.FromArgb(CInt(ExtraeCampo(LeerMarcFam.Item(3), -1, "dd/MM/yy")))
                    PanelFamMarc.Controls(i).ForeColor = Color.FromArgb(CInt(ExtraeCampo(LeerMarcFam.Item(4), -16777216, "dd/MM/yy")))
                    oImagen = LeerImagenSQL(LeerMarcFam.Item(2))
                    If Not oImagen Is Nothing Then
                        Try
                            oImagen = TamañoImagen(oImagen, 60, 65)
                            ImagenBotonFamMarc(PanelFamMarc.Controls(i).Name, oImagen)
                        Catch ex As Exception

                        End Try
                    End If

                    PanelFamMarc.Controls(i - MinFamMarc).Visible = True
                    i += 1
                    If i - MinFamMarc >= PanelFamMarc.Controls.Count Then Exit For
                Next
                MaxFamMarc = i - 1
            End If

        End If
    End Sub

    ''' <summary>
    ''' Order matters: payment data is settled first, the ticket number is checked and its
    ''' work-in-progress rows are removed, and only then are the header and lines inserted. Printing
    ''' and list clearing come after the commit, so a failed save keeps the ticket on screen.
    ''' </summary>
    Private Sub btnVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Ok As Boolean
        Dim dtTemp As DataSet
        Dim Instruccion As String
        Dim Detallado As Boolean
        Dim CambioVenta As String
        Dim CondicionesInsert As String
        Dim CondicionesInsertEnvase As String
        Dim Octavo As Double
        Dim EstadoTicket As Boolean
        Dim Factura As Boolean

        dtTemp = New DataSet
        Factura = False
        ' Printer defaults; the sale dialog overrides both when it is used.
        Detallado = Ticket.Detallado
        EstadoTicket = Ticket.Ticket

        ' In demo mode the sale is refused once CabTicket already holds more than 20 rows.
        If VersionDemostrativa Then
            ConsultaSQL("SELECT * FROM CabTicket", dtTemp)
            If dtTemp.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbCrLf & _
                    "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Comun.Ticket.VentanaVenta Then
            Dim FormVenta As New frmVentaPubs
            FormVenta.Owner = Me
            FormVenta.lstTicket = lstTicket
            ' The button caption holds the total after its first 23 characters.
            TotalVenta = Mid(btnVenta.Text, 24)

            FormVenta.ShowDialog()
            CambioVenta = FormVenta.lbCambio.Text
            Factura = FormVenta.Factura
            Detallado = FormVenta.ckDetallado.Checked
            EstadoTicket = FormVenta.ckImprimir.Checked
        Else
            ' Without the sale dialog, the whole total is taken as cash paid with no change and no
            ' customer.
            TotalVenta = Mid(btnVenta.Text, 24)
            CambioVenta = "0,00"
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

        ' Invoice sales are saved by GuardarTicket and then return here. Stock is adjusted before
        ' the list is cleared because RegularStock reads the list.
        If Factura Then
            btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
            RegularStock(lstTicket)
            lstTicket.Items.Clear()
            GuardarTicket()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Exit Sub
        End If

        ' Pago of 0 means no payment was chosen, so nothing is recorded.
        If ResulVenta.Pago = 0 Then Exit Sub

        Dim NcommandDE As SqlClient.SqlCommand
        Dim Ncb As SqlClient.SqlTransaction

        Ok = True
        ' Default group value when the table is not part of a group.
        Dim CodMesa As String = "||"
        ' Checks whether the number shown is already used by a closed or a parked ticket. Mid from
        ' position 11 skips the 10-character prefix "VENTA Nº: "; quotes are doubled to keep the
        ' SQL literal intact.
        ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Mid(lbNTicket.Text, 11).Replace("'", "''") & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Mid(lbNTicket.Text, 11).Replace("'", "''") & "'", dtTemp)

        NcommandDE = Conexion.CreateCommand

        Conexion.Open() '1
        Ncb = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion") '2
        NcommandDE.Connection = Conexion
        NcommandDE.Transaction = Ncb

        ' Removes the work-in-progress rows for this ticket number. Both deletes share the one
        ' transaction, so either both take effect or neither does.
        Try
            'borrar ticket anterior
            Instruccion = "Delete FROM TicketsActual WHERE NTicket=@NTicket" '3
            NcommandDE.CommandText = Instruccion
            NcommandDE.Parameters.Clear()
            NcommandDE.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            NcommandDE.ExecuteNonQuery() '4
            Instruccion = "Delete FROM CabTicketActual WHERE NTicket=@NTicket" '5
            NcommandDE.CommandText = Instruccion
            NcommandDE.ExecuteNonQuery() '6
            Ncb.Commit()
        Catch ex As Exception
            Try
                ' Rolls back by the transaction's name. A rollback error is shown only while the
                ' transaction still has a connection.
                Ncb.Rollback("Transaccion")
            Catch exRollback As SqlException
                If Not Ncb.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exRollback.Message, MsgBoxStyle.Critical)
                End If
            End Try
            ' A failure does not stop the table-group lookup below, but the sale exits before any
            ' insert.
            Ok = False
            MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & ex.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
        Finally
            Conexion.Close() '7
        End Try

        ' dtTemp still holds the duplicate check result here. If the number is taken, a new one
        ' from SacarTicket replaces the label, and every insert below reads the number from that
        ' label.
        If dtTemp.Tables(0).Rows.Count > 0 Then
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        End If

        ' When character 15 of the table caption is "G", the three characters from position 15 are
        ' a group code. Every table in the group is packed as "|code$name" pairs, e.g.
        ' "|01$Terraza|02$Barra|".
        If Mid(btnMesa.Text, 15, 1) = "G" Then
            ConsultaSQL("SELECT * FROM Mesas WHERE CodAgrupacion='" & Mid(btnMesa.Text, 15, 3).Replace("'", "''") & "'", dtTemp)
            Dim lecturaMesa As DataRow

            If dtTemp.Tables(0).Rows.Count > 0 Then
                CodMesa = ""
                For Each lecturaMesa In dtTemp.Tables(0).Rows
                    CodMesa = CodMesa & "|" & ExtraeCampo(lecturaMesa.Item("CodMesa"), "", "dd/MM/yy") & "$" & ExtraeCampo(lecturaMesa.Item("Nombre"), "", "dd/MM/yy")
                Next
                CodMesa = CodMesa & "|"
            End If
        End If

        If Not Ok Then Exit Sub

        Dim dt As DataSet
        Dim dtEnvase As DataSet
        Dim Lectura As ListViewItem


        dt = New DataSet
        dtEnvase = New DataSet

        ' Builds OR clauses for the tax lookups, using only codes of at least five characters.
        ' Lines without a container code go to the article query, and lines with one go to the
        ' container query, but only when VersionTPV is 3.
        For Each Lectura In lstTicket.Items
            If Len(Lectura.SubItems(4).Text) >= 5 And Lectura.SubItems(8).Text = "" Then
                CondicionesInsert = CondicionesInsert & " OR CodArticulo='" & Lectura.SubItems(4).Text.Replace("'", "''") & "'"
            ElseIf Len(Lectura.SubItems(4).Text) >= 5 And Lectura.SubItems(8).Text <> "" And VersionTPV = 3 Then
                CondicionesInsertEnvase = CondicionesInsertEnvase & " OR (CodArticulo='" & Lectura.SubItems(4).Text.Replace("'", "''") & "' AND CodEnvase='" & Lectura.SubItems(8).Text.Replace("'", "''") & "')"
            End If
        Next

        ' Octavo is the fallback tax rate: the default row's Valor, or 16 when no default row
        ' exists.
        ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", dtTemp)
        If dtTemp.Tables(0).Rows.Count > 0 Then
            Octavo = CDbl(ExtraeCampo(dtTemp.Tables(0).Rows(0).Item("Valor"), 16, "dd/MM/yy"))
        Else
            Octavo = 16
        End If

        ' "WHERE 1=0" returns nothing by itself and lets each " OR ..." clause be appended
        ' unchanged, e.g. "WHERE 1=0 OR CodArticulo='A0001' OR CodArticulo='B0002'". Impuestos is
        ' aliased so both lookups expose TipoIvaVenta.
        ConsultaSQL("SELECT CodArticulo,Impuestos as TipoIvaVenta FROM Articulos WHERE 1=0 " & CondicionesInsert, dt)

        ' A primary key is needed for Rows.Find below, and it is set only when rows exist; Find is
        ' likewise called only when rows exist.
        If dt.Tables(0).Rows.Count > 0 Then
            Dim Claves(1) As DataColumn
            Claves(0) = dt.Tables(0).Columns.Item(0)
            dt.Tables(0).PrimaryKey = Claves
        End If

        If VersionTPV = 3 Then
            ' Container prices are keyed by article and container together.
            ConsultaSQL("SELECT CodArticulo,CodEnvase,TipoIvaVenta FROM PreciosEnvases WHERE 1=0 " & CondicionesInsertEnvase, dtEnvase)
            If dtEnvase.Tables(0).Rows.Count > 0 Then
                Dim ClavesEnvases(2) As DataColumn
                ClavesEnvases(0) = dtEnvase.Tables(0).Columns.Item(0)
                ClavesEnvases(1) = dtEnvase.Tables(0).Columns.Item(1)
                dtEnvase.Tables(0).PrimaryKey = ClavesEnvases
            End If
        End If

        Dim Impuesto As DataRow
        Dim Ini_Impuesto As Double
        Dim Ini_PVP As Double
        Dim Ini_BI As Double
        Dim Ini_Cuota As Double
        Conexion.Open() '8
        Ncb = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion") '9
        NcommandDE.Connection = Conexion
        NcommandDE.Transaction = Ncb

        Try
            ' Header insert; all values are parameters. Discount is 0, so total and
            ' total-before-discount are equal.
            Instruccion = "INSERT INTO CabTicket(NTicket,Total,TotalSinDescuento,Cambio,Entrega,Descuento,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa,MesasGrupo,Estado,Cobrado,Pendiente,FechaCobro) VALUES(" & _
"@NTicket,@Total,@TotalSinDescuento,@Cambio,@Entrega,@Descuento,@Pago,@Tarjeta,@Fecha_Hora,@Cliente,@Detallado,@Vendedor,@CodMesa,@NomMesa,@MesasGrupo,@Estado,@Cobrado,@Pendiente,@FechaCobro)"


            NcommandDE.CommandText = Instruccion
            NcommandDE.Parameters.Clear()
            NcommandDE.Parameters.AddWithValue("@NTicket", "" & Mid(lbNTicket.Text, 11))
            ' Str writes numbers with a period as the decimal separator whatever the culture, so
            ' amounts reach the database in that form.
            NcommandDE.Parameters.AddWithValue("@Total", Str(Val2(ResulVenta.Total)))
            NcommandDE.Parameters.AddWithValue("@TotalSinDescuento", Str(Val2(ResulVenta.Total)))
            NcommandDE.Parameters.AddWithValue("@Cambio", Str(Val2(ResulVenta.Cambio)))
            NcommandDE.Parameters.AddWithValue("@Entrega", Str(Val2(ResulVenta.EntregaEfectivo)))
            NcommandDE.Parameters.AddWithValue("@Descuento", Str(Val2("0")))
            NcommandDE.Parameters.AddWithValue("@Pago", CStr(ResulVenta.Pago))
            NcommandDE.Parameters.AddWithValue("@Tarjeta", "0")
            ' Fecha_Hora takes the label set just before saving, with a two-digit year, while
            ' FechaCobro below uses a four-digit year.
            NcommandDE.Parameters.AddWithValue("@Fecha_Hora", "" & lbFechaHora.Text)
            NcommandDE.Parameters.AddWithValue("@Cliente", "" & ResulVenta.Cliente)
            NcommandDE.Parameters.AddWithValue("@Detallado", IIf(Detallado, "1", "0"))
            NcommandDE.Parameters.AddWithValue("@Vendedor", "" & Mid(btnVendedor.Text, 18, 2))
            NcommandDE.Parameters.AddWithValue("@CodMesa", "" & Mid(btnMesa.Text, 15, 3))
            NcommandDE.Parameters.AddWithValue("@NomMesa", "" & Mid(btnMesa.Text, 21))
            NcommandDE.Parameters.AddWithValue("@MesasGrupo", "" & CodMesa)
            NcommandDE.Parameters.AddWithValue("@Estado", "" & ResulVenta.Estado)
            NcommandDE.Parameters.AddWithValue("@Cobrado", Str(ResulVenta.Cobrado))
            NcommandDE.Parameters.AddWithValue("@Pendiente", Str(ResulVenta.Pendiente))
            NcommandDE.Parameters.AddWithValue("@FechaCobro", Format(Now, "dd/MM/yyyy HH:mm"))
            NcommandDE.ExecuteNonQuery() '10

            'meter lineas ticket
            Dim i As Integer
            ' One Tickets row per list item, with Indice counting from 0 in list order.
            For i = 0 To lstTicket.Items.Count - 1
                Impuesto = Nothing
                ' The lookup matches the one used to build the queries: container lines use the
                ' two-part key when VersionTPV is 3, and every other line uses the article code.
                ' When no row is found, Octavo is used.
                If VersionTPV = 3 And Not lstTicket.Items(i).SubItems(8).Text = "" Then
                    Dim claveBusqueda(1) As Object
                    claveBusqueda(0) = lstTicket.Items(i).SubItems(4).Text
                    claveBusqueda(1) = lstTicket.Items(i).SubItems(8).Text
                    If dtEnvase.Tables(0).Rows.Count > 0 Then
                        Impuesto = dtEnvase.Tables(0).Rows.Find(claveBusqueda)
                    End If
                Else
                    Dim claveBusqueda(0) As Object
                    claveBusqueda(0) = lstTicket.Items(i).SubItems(4).Text
                    If dt.Tables(0).Rows.Count > 0 Then
                        Impuesto = dt.Tables(0).Rows.Find(claveBusqueda)
                    End If
                End If

                If Not Impuesto Is Nothing Then
                    Ini_Impuesto = CDbl(ExtraeCampo(Impuesto.Item("TipoIvaVenta"), Octavo, "dd/MM/yy"))
                Else
                    Ini_Impuesto = Octavo
                End If

                ' The line price includes tax. The base is price divided by (1 + rate/100) and the
                ' tax share is the remainder. For example, 11.60 at 16 gives base 10.00 and tax
                ' 1.60, each rounded to six decimals.
                Ini_PVP = Math.Round(CDbl(TextoNumerico(lstTicket.Items(i).SubItems(2).Text, "0", -1)), 6)
                Ini_BI = Math.Round(Ini_PVP / (1 + Ini_Impuesto / 100), 6)
                Ini_Cuota = Math.Round(Ini_PVP - Ini_BI, 6)
                Instruccion = "INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,EnCocina) VALUES(" & _
            "@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@PVPDescuento,@BaseImp,@CuotaIva,@ValorIva,@ValorRecargo,@CodArticulo,@CodAlmacen,@Cobrar,@GrupoTallas,@Talla,@CodEnvase,@EnCocina)"

                NcommandDE.CommandText = Instruccion
                NcommandDE.Parameters.Clear()
                NcommandDE.Parameters.AddWithValue("@NTicket", "" & Mid(lbNTicket.Text, 11))
                NcommandDE.Parameters.AddWithValue("@Indice", "" & RellenaCar(CStr(i), 2, "0"))
                NcommandDE.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(lstTicket.Items(i).Text, "0", -1))))
                NcommandDE.Parameters.AddWithValue("@Concepto", lstTicket.Items(i).SubItems(1).Text)
                NcommandDE.Parameters.AddWithValue("@PVP", Str(CDbl(TextoNumerico(lstTicket.Items(i).SubItems(2).Text, "0", -1))))
                NcommandDE.Parameters.AddWithValue("@PVPDescuento", Str(Ini_PVP))
                NcommandDE.Parameters.AddWithValue("@BaseImp", Str(Ini_BI))
                NcommandDE.Parameters.AddWithValue("@CuotaIva", Str(Ini_Cuota))
                NcommandDE.Parameters.AddWithValue("@ValorIva", Str(Ini_Impuesto))
                NcommandDE.Parameters.AddWithValue("@ValorRecargo", Str(0))
                NcommandDE.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(i).SubItems(4).Text)
                NcommandDE.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(i).SubItems(5).Text)
                ' Items whose back colour matches that exact colour are saved with Cobrar "0"; all
                ' others are saved as "1".
                NcommandDE.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1"))
                NcommandDE.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(i).SubItems(6).Text)
                NcommandDE.Parameters.AddWithValue("@Talla", lstTicket.Items(i).SubItems(7).Text)
                NcommandDE.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(i).SubItems(8).Text)
                ' The kitchen flag is stored as "1" only when column 9 reads "Si".
                NcommandDE.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(i).SubItems(9).Text = "Si", "1", "0"))
                NcommandDE.ExecuteNonQuery() '11
            Next

            ' The header and all lines commit together; any failure rolls back every one of them.
            Ncb.Commit() 't13
        Catch ex As Exception
            Try
                Ncb.Rollback("Transaccion")
            Catch exRollback As SqlException
                If Not Ncb.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exRollback.Message, MsgBoxStyle.Critical)
                End If
            End Try
            Ok = False
            MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & ex.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
        Finally
            Conexion.Close() 't14
        End Try

        If Not Ok Then Exit Sub

        ' Movement amount: the full total when Estado is "C", otherwise only the amount collected.
        Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "VENTA TICKET", Mid(btnVendedor.Text, 18, 2), CDbl(IIf(ResulVenta.Estado = "C", ResulVenta.Total, ResulVenta.Cobrado)), ResulVenta.Estado, ResulVenta.Cobrado, ResulVenta.Pendiente, ResulVenta.Pago, ResulVenta.Tarjeta)

        CantidadInd = False

        If Ticket.Cajon Then AbrirCajon()

        PreImpresion = False

        If EstadoTicket Then
            ImpresionTickets.ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), Detallado, False, Nothing, 0)
            Me.Focus()
        End If

        ' Resets the caption's total part while keeping its 23-character prefix. Stock is adjusted
        ' before the list is cleared because RegularStock reads it.
        btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
        RegularStock(lstTicket)
        lstTicket.Items.Clear()

        lbNTicket.Text = "VENTA Nº: " & SacarTicket()

        If Comun.Ticket.VentanaVenta Then
            Dim FormVentaUltima As New dlgUltimaVentaPubs
            FormVentaUltima.Owner = Me
            ' The last-sale dialog shows total, amount handed over and change, each to two
            ' decimals.
            FormVentaUltima.lblTotalUltima.Text = Format(CDbl(TextoNumerico(ResulVenta.Total, "0", -1)), "0.00")
            FormVentaUltima.lblEntregado.Text = Format(CDbl(TextoNumerico(ResulVenta.EntregaEfectivo, "0", -1)), "0.00")
            FormVentaUltima.lblDevolucion.Text = Format(CDbl(TextoNumerico(ResulVenta.Cambio, "0", -1)), "0.00")
            FormVentaUltima.ShowDialog()
        End If
        ' Resets the shared payment result so the next ticket starts with no payment and Estado
        ' "C".
        ResulVenta.Pago = 0
        ResulVenta.Estado = "C"
    End Sub

    Friend WithEvents lbFechaHora As System.Windows.Forms.Label
    Friend WithEvents btnVenta As System.Windows.Forms.Button
    ''' <summary>
    ''' Ticket lines: the item text is quantity; subitems are 1 concept, 2 price with tax, 4 article
    ''' code, 5 warehouse, 6 size group, 7 size, 8 container code, 9 kitchen flag "Si".
    ''' </summary>
    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents gbFamilias As System.Windows.Forms.GroupBox
    Friend WithEvents btnMarcFam As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows "VENTA Nº: " followed by the current ticket number, which is read back from position
    ''' 11.
    ''' </summary>
    Friend WithEvents lbNTicket As System.Windows.Forms.Label
    ''' <summary>
    ''' Caption positions are read as data: three characters from 15 give the table or group code,
    ''' and the text from 21 gives the table name.
    ''' </summary>
    Friend WithEvents btnMesa As System.Windows.Forms.Button

End Class
