' Drives a bar/restaurant point-of-sale screen: a panel of buttons that switches between product
' families and brands, and a sale button that turns the ticket list into saved database rows. The
' families/brands toggle refills the buttons in TablaFamilias from one query and records which
' button indexes it filled in MinFamMarc and MaxFamMarc. A sale first clears the ticket's working
' copy in TicketsActual/CabTicketActual in one transaction. It then writes the header and one line
' per list item in a second transaction. Only after that does it log the movement, print, adjust
' stock and take a new ticket number. Ticket number, total, waiter and table are read back from
' fixed character positions in label and button texts, so those text layouts must stay as they
' are.
Imports System.Data.SqlClient


Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to False after each completed sale.
    ''' </summary>
    Dim CantidadInd As Boolean
    ''' <summary>
    ''' Index of the last button filled by the latest families/brands load; it stays unchanged when
    ''' the query returns no rows.
    ''' </summary>
    Dim MaxFamMarc As Integer
    ''' <summary>
    ''' Index of the first filled button; both loads set it to 0.
    ''' </summary>
    Dim MinFamMarc As Integer
    ''' <summary>
    ''' Set to False after each completed sale, before any printing.
    ''' </summary>
    Dim PreImpresion As Boolean

    ''' <summary>
    ''' Shared by both toggle modes; each load replaces its contents with either family or brand
    ''' rows.
    ''' </summary>
    Dim DatosFamMarc As DataSet

#Region " Código generado por el Diseñador de Windows Forms "

    Friend WithEvents TablaFamilias As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbFechaHora As System.Windows.Forms.Label
    Friend WithEvents btnVenta As System.Windows.Forms.Button
    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents gbFamilias As System.Windows.Forms.GroupBox
    Friend WithEvents btnMarcFam As System.Windows.Forms.Button
    Friend WithEvents lbNTicket As System.Windows.Forms.Label
    Friend WithEvents btnMesa As System.Windows.Forms.Button

    ''' <summary>
    ''' Closes the form with no save or check, so any items still in lstTicket are not written by
    ''' this handler.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Close()
    End Sub

#End Region

    ''' <summary>
    ''' The button text names the mode the next click will load: "FAMILIAS (F2)" loads families and
    ''' relabels the button "MARCAS (F2)", and the reverse. Any other text loads nothing.
    ''' </summary>
    Private Sub btnMarcFam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam.Click
        Dim ImgBot As Image
        Dim DatRow As DataRow

        ' Called before the mode check, so it runs on every click, including one whose text
        ' matches neither mode.
        LlenaTablaBotonesFamilias(True)
        If btnMarcFam.Text = "FAMILIAS (F2)" Then
            ' The LEFT JOIN keeps families that have no image, and a null MostrarTPV counts as
            ' shown. Rows come sorted by name, which sets the button order.
            ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)
            btnMarcFam.Text = "MARCAS (F2)"
            gbFamilias.Text = "FAMILIAS"
            Dim i As Integer = 0

            MinFamMarc = i
            If DatosFamMarc.Tables(0).Rows.Count > 0 Then
                For Each DatRow In DatosFamMarc.Tables(0).Rows
                    ' Column positions follow the SELECT: 0 is the caption, 1 is the code kept in
                    ' Tag, 2 is the image, 3 and 4 are the button colours.
                    TablaFamilias.Controls(i).Text = ExtraeCampo(DatRow(0), "", "dd/MM/yy")
                    TablaFamilias.Controls(i).Tag = ExtraeCampo(DatRow(1), "", "dd/MM/yy")
                    ' Colours are stored as ARGB integers. The -1 and -16777216 passed here are
                    ' the opaque white and opaque black values of Color.FromArgb.
                    TablaFamilias.Controls(i).BackColor = Color.FromArgb(CInt(ExtraeCampo(DatRow(3), -1, "dd/MM/yy")))
                    TablaFamilias.Controls(i).ForeColor = Color.FromArgb(CInt(ExtraeCampo(DatRow(4), -16777216, "dd/MM/yy")))

                    ' A missing or unreadable image leaves the button text-only, and a resize or
                    ' assignment error is swallowed so one bad image does not stop the fill.
                    ImgBot = LeerImagenSQL(DatRow(2))
                    If Not ImgBot Is Nothing Then
                        Try
                            ImgBot = TamañoImagen(ImgBot, 60, 65)
                            ImagenBotonFamMarc(Me.TablaFamilias.Controls.Item(i).Name, ImgBot, CType(TablaFamilias.Controls(i), System.Windows.Forms.Button))
                        Catch ex As Exception

                        End Try
                    End If
                    ' MinFamMarc is 0, so this shows the same button that was just filled.
                    TablaFamilias.Controls(i - MinFamMarc).Visible = True
                    i = i + 1
                    ' Stops once every button is used, and extra rows are dropped. With 15 rows
                    ' and 12 buttons, indexes 0–11 are filled, the loop exits and MaxFamMarc
                    ' becomes 11. With 5 rows, MaxFamMarc is 4.
                    If i - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                Next
                MaxFamMarc = i - 1
            End If
        Else
            If btnMarcFam.Text = "MARCAS (F2)" Then
                ' Same shape as the family query, so the fill loop below reads columns by the same
                ' positions.
                ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)
                btnMarcFam.Text = "FAMILIAS (F2)"
                gbFamilias.Text = "MARCAS"
                Dim i As Integer = 0

                MinFamMarc = i
                If DatosFamMarc.Tables(0).Rows.Count > 0 Then
                    For Each DatRow In DatosFamMarc.Tables(0).Rows
                        TablaFamilias.Controls(i).Text = ExtraeCampo(DatRow(0), "", "dd/MM/yy")
                        TablaFamilias.Controls(i).Tag = ExtraeCampo(DatRow(1), "", "dd/MM/yy")
                        TablaFamilias.Controls(i).BackColor = Color.FromArgb(CInt(ExtraeCampo(DatRow(3), -1, "dd/MM/yy")))
                        TablaFamilias.Controls(i).ForeColor = Color.FromArgb(CInt(ExtraeCampo(DatRow(4), -16777216, "dd/MM/yy")))

                        ImgBot = LeerImagenSQL(DatRow(2))
                        If Not ImgBot Is Nothing Then
                            Try
                                ImgBot = TamañoImagen(ImgBot, 60, 65)
                                ImagenBotonFamMarc(Me.TablaFamilias.Controls.Item(i).Name, ImgBot, CType(TablaFamilias.Controls(i), System.Windows.Forms.Button))
                            Catch ex As Exception

                            End Try
                        End If
                        TablaFamilias.Controls(i - MinFamMarc).Visible = True
                        i = i + 1
                        If i - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                    Next
                    MaxFamMarc = i - 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finishes the current sale. It chooses the payment result, clears the ticket's working rows
    ''' and renumbers the ticket if its number is already taken. It then saves header and lines with
    ''' VAT split per line, logs and prints, and resets the screen for the next ticket.
    ''' </summary>
    Private Sub btnVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVenta.Click
        Dim Cambio As String
        Dim DatosAux As New DataSet
        Dim Factura As Boolean = False
        Dim Detallado As Boolean
        Dim ImpSi As Boolean
        Dim CadSQL As String
        Dim CadMesas As String
        Dim Confirmar As Boolean = True
        Dim SqlCmd As SqlCommand
        Dim Trans As SqlTransaction
        Dim ExErr As Exception
        Dim SqlErr As SqlException
        Dim iz As Integer
        Dim CadConsulta, ConsultaEnv As String
        Dim DatRow As DataRow
        Dim RowMesa As DataRow
        Dim Litem As ListViewItem
        Dim DatColumn(1) As DataColumn
        Dim DatColumn2(2) As DataColumn
        Dim tipoIvaArticulo As Double
        Dim tipoIva As Double
        Dim arrValsArt(0) As Object
        Dim arrValsArt2(1) As Object
        Dim Quitar, PVPSinIva, PVPIva As Double
        Dim frmDUVP As dlgUltimaVentaPubs

        ' Defaults from the ticket settings; the payment window can override both.
        Detallado = Comun.Ticket.Detallado
        ImpSi = Comun.Ticket.Ticket

        ' In the demo build, a sale is refused once CabTicket holds more than 20 rows.
        If Comun.VersionDemostrativa Then
            ConsultaSQL("SELECT * FROM CabTicket", DatosAux)
            If DatosAux.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbCrLf & "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The payment window fills ResulVenta. Without it, the sale is taken as full cash payment
        ' (Pago 1) with no change.
        If Comun.Ticket.VentanaVenta Then
            With New frmVentaPubs
                .Owner = Me
                ' Passes the same ListView instance, not a copy of its items.
                .lstTicket = Me.lstTicket
                ' btnVenta.Text carries a 23-character prefix, so the amount starts at character
                ' 24.
                TotalVenta = Mid(Me.btnVenta.Text, 24)
                .ShowDialog()
                Cambio = .lbCambio.Text
                Factura = .Factura
                Detallado = .ckDetallado.Checked
                ImpSi = .ckImprimir.Checked
            End With
        Else
            TotalVenta = Mid(Me.btnVenta.Text, 24)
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

        Me.lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
        ' An invoice is saved through GuardarTicket instead of the inserts below. Stock is
        ' adjusted before the list is cleared because RegularStock reads lstTicket.
        If Factura Then
            btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
            RegularStock(lstTicket)
            lstTicket.Items.Clear()
            GuardarTicket()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            Exit Sub
        End If
        ' Pago 0 is treated as a cancelled payment, and nothing is written.
        If ResulVenta.Pago = 0 Then
            Exit Sub
        Else
            ' "||" is the value saved when the table is not a group.
            CadMesas = "||"
            ' "VENTA Nº: " is 10 characters, so Mid(…, 11) yields the ticket number. This checks
            ' whether that number already exists among closed or parked tickets.
            ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") _
                & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", DatosAux)
            SqlCmd = Conexion.CreateCommand
            Conexion.Open()
            ' The transaction is named, and Rollback uses the same name.
            Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            SqlCmd.Connection = Conexion
            SqlCmd.Transaction = Trans
            Try
                SqlCmd.Parameters.Clear()
                SqlCmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                ' Removes this ticket's working copy. Lines are deleted before the header, and
                ' both deletes commit or roll back together.
                CadConsulta = "Delete FROM TicketsActual WHERE NTicket=@NTicket"
                SqlCmd.CommandText = CadConsulta
                SqlCmd.ExecuteNonQuery()
                CadConsulta = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"
                SqlCmd.CommandText = CadConsulta
                SqlCmd.ExecuteNonQuery()

                Trans.Commit()

            Catch ExErr
                Try
                    Trans.Rollback("Transaccion")
                Catch SqlErr
                    ' SqlTransaction.Connection is Nothing once the transaction is no longer
                    ' usable, so in that case a failed rollback is not reported.
                    If Not Trans.Connection Is Nothing Then MsgBox("Hubo el siguiente error deshaciendo los cambios: " _
                        & SqlErr.Message, MsgBoxStyle.Critical)
                End Try
                Confirmar = False
                MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & ExErr.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
            Finally
                ' Runs whether the deletes worked or not, so Conexion is closed before the next
                ' Open.
                Conexion.Close()
            End Try
            ' Must run before DatosAux is reused by the table query just below. A clash takes a
            ' new number with SacarTicket, and that number is used in every insert.
            If DatosAux.Tables(0).Rows.Count > 0 Then
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            End If
            ' Character 15 of btnMesa.Text is "G" for a grouped table. The three characters from
            ' there are the group code.
            If Mid(btnMesa.Text, 15, 1) = "G" Then
                ConsultaSQL("SELECT * FROM Mesas WHERE CodAgrupacion='" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "'", DatosAux)
                If DatosAux.Tables(0).Rows.Count > 0 Then
                    CadMesas = ""
                    For Each RowMesa In DatosAux.Tables(0).Rows
                        ' Builds "|code$name" per member table and closes with "|". For tables 01
                        ' "Terraza" and 02 "Barra", the result is "|01$Terraza|02$Barra|".
                        CadMesas = CadMesas & "|" & ExtraeCampo(RowMesa("CodMesa"), "", "dd/MM/yy") & "$" & ExtraeCampo(RowMesa("Nombre"), "", "dd/MM/yy")
                    Next
                    CadMesas = CadMesas & "|"
                End If
            End If
            If Not Confirmar Then
                Exit Sub
            End If
            Dim TblAux1 As DataSet = New DataSet
            Dim TblAux2 As DataSet = New DataSet

            ' Collects the item codes whose VAT rate must be looked up. Codes shorter than 5
            ' characters are skipped. Items with a container code (SubItems(8)) go to the
            ' container query only when VersionTPV is 3.
            For Each Litem In lstTicket.Items
                If Len(Litem.SubItems(4).Text) >= 5 And Litem.SubItems(8).Text = "" Then
                    ' CadSQL starts as Nothing, which & treats as an empty string.
                    CadSQL = CadSQL & " OR CodArticulo='" & Replace(Litem.SubItems(4).Text, "'", "''") & "'"
                ElseIf Len(Litem.SubItems(4).Text) >= 5 And Litem.SubItems(8).Text <> "" And Comun.VersionTPV = 3 Then
                    ConsultaEnv = ConsultaEnv & " OR (CodArticulo='" & Replace(Litem.SubItems(4).Text, "'", "''") & "' AND CodEnvase='" & Replace(Litem.SubItems(8).Text, "'", "''") & "')"
                End If
            Next
            ' The rate flagged as default is the fallback for every line; 16 is used when no rate
            ' is flagged.
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", DatosAux)
            If DatosAux.Tables(0).Rows.Count > 0 Then
                tipoIva = CDbl(ExtraeCampo(DatosAux.Tables(0).Rows(0).Item("Valor"), 16, "dd/MM/yy"))
            Else
                tipoIva = 16
            End If

            ' "WHERE 1=0" plus the appended OR terms selects only the listed codes, and an empty
            ' list selects none.
            ConsultaSQL("SELECT CodArticulo,Impuestos as TipoIvaVenta FROM Articulos WHERE 1=0 " & CadSQL, TblAux1)
            If TblAux1.Tables(0).Rows.Count > 0 Then
                ' Rows.Find needs a primary key, so the lookups below only call Find when rows
                ' exist and a key has been set.
                DatColumn(0) = TblAux1.Tables(0).Columns(0)
                TblAux1.Tables(0).PrimaryKey = DatColumn
            End If
            If Comun.VersionTPV = 3 Then
                'Gets de la base de datos para la llave primaria.
                ConsultaSQL("SELECT CodArticulo,CodEnvase,TipoIvaVenta FROM PreciosEnvases WHERE 1=0 " & ConsultaEnv, TblAux2)
                If TblAux2.Tables(0).Rows.Count > 0 Then
                    DatColumn2(0) = TblAux2.Tables(0).Columns(0)
                    DatColumn2(1) = TblAux2.Tables(0).Columns(1)
                    TblAux2.Tables(0).PrimaryKey = DatColumn2
                End If
            End If
            ' The second transaction holds the header insert and all line inserts, so a failed
            ' line also removes the header.
            Conexion.Open()
            Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            SqlCmd.Connection = Conexion
            SqlCmd.Transaction = Trans
            Try
                CadConsulta = "INSERT INTO CabTicket(NTicket,Total,TotalSinDescuento,Cambio,Entrega,Descuento," _
                    & "Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa,MesasGrupo,Estado,Cobrado,Pendiente," _
                    & "FechaCobro) VALUES(@NTicket,@Total,@TotalSinDescuento,@Cambio,@Entrega,@Descuento," _
                    & "@Pago,@Tarjeta,@Fecha_Hora,@Cliente,@Detallado,@Vendedor,@CodMesa,@NomMesa,@MesasGrupo,@Estado,@Cobrado,@Pendiente," _
                    & "@FechaCobro)"
                Dim Descuento As String = "0"
                SqlCmd.Parameters.Clear()
                SqlCmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                ' Str always writes a period as the decimal separator, whatever the culture.
                SqlCmd.Parameters.AddWithValue("@Total", Str(Val2(ResulVenta.Total)))
                SqlCmd.Parameters.AddWithValue("@TotalSinDescuento", Str(Val2(ResulVenta.Total)))
                SqlCmd.Parameters.AddWithValue("@Cambio", Str(Val2(ResulVenta.Cambio)))
                SqlCmd.Parameters.AddWithValue("@Entrega", Str(Val2(ResulVenta.EntregaEfectivo)))
                SqlCmd.Parameters.AddWithValue("@Descuento", Str(Val2(Descuento)))
                SqlCmd.Parameters.AddWithValue("@Pago", CStr(ResulVenta.Pago))
                SqlCmd.Parameters.AddWithValue("@Tarjeta", "0")
                SqlCmd.Parameters.AddWithValue("@Fecha_Hora", Me.lbFechaHora.Text)
                SqlCmd.Parameters.AddWithValue("@Cliente", If(ResulVenta.Cliente, ""))
                SqlCmd.Parameters.AddWithValue("@Detallado", IIf(Detallado, "1", "0"))
                ' Waiter code is two characters from position 18 of the button text, and the table
                ' name starts at character 21 of btnMesa.Text.
                SqlCmd.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                SqlCmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                SqlCmd.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                SqlCmd.Parameters.AddWithValue("@MesasGrupo", CadMesas)
                SqlCmd.Parameters.AddWithValue("@Estado", If(ResulVenta.Estado, ""))
                SqlCmd.Parameters.AddWithValue("@Cobrado", Str(ResulVenta.Cobrado))
                SqlCmd.Parameters.AddWithValue("@Pendiente", Str(ResulVenta.Pendiente))
                SqlCmd.Parameters.AddWithValue("@FechaCobro", Format(Now, "dd/MM/yyyy HH:mm"))
                SqlCmd.CommandText = CadConsulta
                SqlCmd.ExecuteNonQuery()
                For iz = 0 To lstTicket.Items.Count - 1
                    DatRow = Nothing
                    ' Items with a container code take their rate from PreciosEnvases (only when
                    ' VersionTPV is 3). The others use Articulos. Any item not found uses the
                    ' default rate.
                    If Comun.VersionTPV = 3 And Not lstTicket.Items.Item(iz).SubItems(8).Text = "" Then
                        arrValsArt2(0) = lstTicket.Items.Item(iz).SubItems(4).Text
                        arrValsArt2(1) = lstTicket.Items.Item(iz).SubItems(8).Text
                        If TblAux2.Tables(0).Rows.Count > 0 Then
                            DatRow = TblAux2.Tables(0).Rows.Find(arrValsArt2)
                        End If
                    Else
                        arrValsArt(0) = lstTicket.Items.Item(iz).SubItems(4).Text
                        If TblAux1.Tables(0).Rows.Count > 0 Then
                            DatRow = TblAux1.Tables(0).Rows.Find(arrValsArt)
                        End If
                    End If

                    If Not DatRow Is Nothing Then
                        tipoIvaArticulo = CDbl(ExtraeCampo(DatRow("TipoIvaVenta"), tipoIva, "dd/MM/yy"))
                    Else
                        tipoIvaArticulo = tipoIva
                    End If
                    ' The list price includes VAT, and the base is derived from it. At 21%, 12.10
                    ' gives a base of 12.10 / 1.21 = 10.00 and a VAT amount of 2.10. All values
                    ' are rounded to 6 decimals.
                    PVPIva = Math.Round(CDbl(TextoNumerico(lstTicket.Items(iz).SubItems(2).Text, "0", -1)), 6)
                    PVPSinIva = Math.Round(PVPIva / (1 + tipoIvaArticulo / 100), 6)
                    Quitar = Math.Round(PVPIva - PVPSinIva, 6)


                    CadConsulta = "INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp,CuotaIva," _
                        & "ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,EnCocina) " _
                        & "VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@PVPDescuento,@BaseImp,@CuotaIva," _
                        & "@ValorIva,@ValorRecargo,@CodArticulo,@CodAlmacen,@Cobrar,@GrupoTallas,@Talla,@CodEnvase,@EnCocina)"
                    SqlCmd.Parameters.Clear()
                    SqlCmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                    ' The line index is the item's position in the list, passed through RellenaCar
                    ' with width 2 and "0".
                    SqlCmd.Parameters.AddWithValue("@Indice", RellenaCar(CStr(iz), 2, "0"))
                    SqlCmd.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(lstTicket.Items(iz).Text, "0", -1))))
                    SqlCmd.Parameters.AddWithValue("@Concepto", lstTicket.Items(iz).SubItems(1).Text)
                    SqlCmd.Parameters.AddWithValue("@PVP", Str(CDbl(TextoNumerico(lstTicket.Items(iz).SubItems(2).Text, "0", -1))))
                    SqlCmd.Parameters.AddWithValue("@PVPDescuento", Str(PVPIva))
                    SqlCmd.Parameters.AddWithValue("@BaseImp", Str(PVPSinIva))
                    SqlCmd.Parameters.AddWithValue("@CuotaIva", Str(Quitar))
                    SqlCmd.Parameters.AddWithValue("@ValorIva", Str(tipoIvaArticulo))
                    SqlCmd.Parameters.AddWithValue("@ValorRecargo", Str(0))
                    SqlCmd.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(iz).SubItems(4).Text)
                    SqlCmd.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(iz).SubItems(5).Text)
                    ' A color not in the named table reports its Name as ARGB hex. Items painted
                    ' (255,192,192) are saved with Cobrar "0", and all others with "1".
                    SqlCmd.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(iz).BackColor.Name = Color.FromArgb(255, 192, 192).Name, "0", "1"))
                    SqlCmd.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(iz).SubItems(6).Text)
                    SqlCmd.Parameters.AddWithValue("@Talla", lstTicket.Items(iz).SubItems(7).Text)
                    SqlCmd.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(iz).SubItems(8).Text)
                    ' The kitchen column text "Si" is saved as "1", and any other text as "0".
                    SqlCmd.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(iz).SubItems(9).Text = "Si", "1", "0"))
                    SqlCmd.CommandText = CadConsulta
                    SqlCmd.ExecuteNonQuery()
                Next
                Trans.Commit()

            Catch ExErr
                Try
                    Trans.Rollback("Transaccion")
                Catch SqlErr
                    If Not Trans.Connection Is Nothing Then MsgBox("Hubo el siguiente error deshaciendo los cambios: " _
                        & SqlErr.Message, MsgBoxStyle.Critical)
                End Try
                Confirmar = False
                MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & ExErr.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
            Finally
                Conexion.Close()
            End Try
            ' A failed save returns before logging, printing, stock adjustment or clearing, so the
            ' items stay in the list and the sale can be retried.
            If Not Confirmar Then
                Exit Sub
            End If
            ' The logged amount is the full total when Estado is "C". Otherwise it is the amount
            ' already collected.
            Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "VENTA TICKET", Mid(btnVendedor.Text, 18, 2), CDbl(IIf(ResulVenta.Estado = "C", ResulVenta.Total, ResulVenta.Cobrado)), ResulVenta.Estado, ResulVenta.Cobrado, ResulVenta.Pendiente, ResulVenta.Pago, ResulVenta.Tarjeta)
            CantidadInd = False
            If Comun.Ticket.Cajon Then AbrirCajon()
            PreImpresion = False
            If ImpSi Then
                ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), Detallado, False, Nothing, 0)
                Me.Focus()
            End If
            ' Resets the displayed total, keeping the 23-character prefix that Mid(…, 24) relies
            ' on.
            btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
            ' Must come before Clear, because RegularStock works from the list items.
            RegularStock(lstTicket)
            lstTicket.Items.Clear()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            If Comun.Ticket.VentanaVenta Then
                frmDUVP = New dlgUltimaVentaPubs
                frmDUVP.Owner = Me
                ' The summary dialog reads ResulVenta before the reset below.
                frmDUVP.lblTotalUltima.Text = Format(CDbl(TextoNumerico(ResulVenta.Total, "0", -1)), "0.00")
                frmDUVP.lblEntregado.Text = Format(CDbl(TextoNumerico(ResulVenta.EntregaEfectivo, "0", -1)), "0.00")
                frmDUVP.lblDevolucion.Text = Format(CDbl(TextoNumerico(ResulVenta.Cambio, "0", -1)), "0.00")
                frmDUVP.ShowDialog()
            End If
            ' Leaves Pago at 0, so a later pass that does not set it stops at the cancel check.
            ' Estado is set back to "C".
            ResulVenta.Pago = 0
            ResulVenta.Estado = "C"
        End If
    End Sub

End Class
