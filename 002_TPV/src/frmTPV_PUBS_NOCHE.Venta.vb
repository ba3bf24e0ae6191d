' Records a cash sale from the items in lstTicket and then adjusts stock. Vender checks the list
' and works out the ticket number. It removes any in-progress copy of that ticket, then writes one
' CabTicket header and one Tickets row per list item in a single transaction. After that it logs a
' cash movement and can open the drawer and print. Ticket number, total, seller and table are read
' from control captions by character position, so those caption layouts must stay fixed.
' RegularStock has to run before the list is cleared, because it reads the sold quantities from
' the list; ResulVenta is shared sale state that is filled here and reset at the end.
Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

    Friend WithEvents gbUltimaVenta As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalUltima As System.Windows.Forms.Label
    Friend WithEvents btnAbrirCajon As System.Windows.Forms.Button
    Friend WithEvents btnImprimirTick As System.Windows.Forms.Button
    Friend WithEvents lbFechaHora As System.Windows.Forms.Label
    Friend WithEvents btnVenta As System.Windows.Forms.Button
    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents lbNTicket As System.Windows.Forms.Label
    Friend WithEvents btnMesa As System.Windows.Forms.Button

    ''' <summary>
    ''' Set back to False after every saved sale, so any quantity-entry mode it marks never carries
    ''' over into the next ticket.
    ''' </summary>
    Dim CantidadInd As Boolean

    ''' <summary>
    ''' Set to False just before the ticket is printed after a successful save.
    ''' </summary>
    Dim PreImpresion As Boolean
    ''' <summary>
    ''' Holds the number of the last ticket whose lines were written, taken from lbNTicket before
    ''' each Tickets insert.
    ''' </summary>
    Private TicketAnterior As String
    Dim DatosFamMarc As New DataSet

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        'Damos por terminada la instancia del formulario'
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the current ticket as a cash sale. It uses two transactions: the first clears
    ''' in-progress rows for this ticket number, the second writes header and lines. If either one
    ''' fails, the error is shown and the method returns before stock, drawer, printing or the
    ''' ticket display are touched.
    ''' </summary>
    Private Sub Vender(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVenta.Click

        Dim SQL As String
        Dim DatSet As New DataSet

        Dim Articulos As String
        Dim Articulo As String
        Dim DR As DataRow
        Dim Detallado As Boolean
        Dim VInd As Integer
        Dim KTicket As Boolean
        Dim Admin As Boolean = False
        Dim TipoIvaDefecto As Double

        'El detallado por Defecto es'
        Detallado = Comun.Ticket.Detallado
        'En el modo PubsNoche el ticketdefecto es'
        KTicket = Comun.Ticket.Ticket
        ' In the demonstration build, saving is refused once CabTicket already holds more than 20
        ' rows, so the 21st ticket is still accepted and the 22nd is not.
        If VersionDemostrativa = True Then
            ConsultaSQL("SELECT * FROM CabTicket", DatSet)
            If DatSet.Tables(0).Rows.Count > 20 Then
                MsgBox("No se pueden crear mas de 20 tickets en la version demostrativa." & vbNewLine & _
                       "Adquiera la versión completa para disfrutar de este producto", 48)
                Exit Sub
            End If
        End If

        'Comprobamos que hay al menos 1 línea de venta o alguna pieza para que grabe la venta'
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", 48)
            Exit Sub
        End If
        'Guardamos el Total de la venta'
        TotalVenta = Mid(btnVenta.Text, 24)
        SQL = "0,00"
        'Grabamos la venta con Efectivomos todo con código 1 para que grabe la venta'
        ResulVenta.Pago = 1
        ResulVenta.Tarjeta = ""
        ResulVenta.Total = TotalVenta
        ResulVenta.Cambio = "0,00"
        ResulVenta.EntregaEfectivo = TotalVenta
        ResulVenta.EntregaTarjeta = ""
        ResulVenta.Cliente = ""
        ResulVenta.NomCliente = ""
        'Guardamos la fecha y hora de la venta a mostrar'
        'Ponemos en la Fecha/Hora la fecha y hora de la venta Manipulada'
        lbFechaHora.Text = Format(Now(), "dd/MM/yy HH:mm")
        If Admin = True Then
            btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
            'Descontamos el stock'
            RegularStock(lstTicket)
            'Borramos el ticket'
            lstTicket.Items.Clear()

            'Guardamos los datos del ticket en la tabla Tickets'
            GuardarTicket()
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        Else
            If ResulVenta.Pago = 0 Then
                Exit Sub
            End If

            Dim ReturnValue As Boolean = True
            Dim MiComando As SqlClient.SqlCommand
            Dim vAgrup As String = "||"

            ' lbNTicket reads "VENTA Nº: " followed by the number; that prefix is 10 characters,
            ' so Mid from 11 gives the bare number. This checks whether that number has already
            ' been used by a saved or parked ticket.
            ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & TextoSQL(Mid(lbNTicket.Text, 11)) & _
                        "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & _
                        TextoSQL(Mid(lbNTicket.Text, 11)) & "'", DatSet)

            MiComando = Conexion.CreateCommand
            Conexion.Open()
            Dim Transaccion As SqlClient.SqlTransaction
            ' The named transaction makes both deletes succeed or fail together; the same name is
            ' passed to Rollback below.
            Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")

            MiComando.Connection = Conexion
            MiComando.Transaction = Transaccion

            Try

                'borrando tickets actuales'
                SQL = "Delete FROM TicketsActual WHERE NTicket=@NTicket"
                MiComando.CommandText = SQL
                MiComando.Parameters.Clear()
                MiComando.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                MiComando.ExecuteNonQuery()

                SQL = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"
                MiComando.CommandText = SQL
                MiComando.Parameters.Clear()
                MiComando.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                MiComando.ExecuteNonQuery()

                Transaccion.Commit()
            Catch excepcion As Exception
                Try
                    Transaccion.Rollback("Transaccion")
                Catch ex2 As SqlClient.SqlException
                    If Transaccion.Connection IsNot Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " _
                        & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try

                ReturnValue = False
                MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & _
                    excepcion.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
            Finally
                Conexion.Close()
            End Try

            ' If the current number was already found in CabTicket or CabTicketAparc, a fresh one
            ' is taken from SacarTicket so the inserts below do not reuse it.
            If DatSet.Tables(0).Rows.Count > 0 Then
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            End If
            'Calculamos si hay mesa seleccionada'
            If Mid(btnMesa.Text, 15, 1) = "G" Then
                ConsultaSQL("SELECT * FROM Mesas WHERE CodAgrupacion='" & TextoSQL(Mid(btnMesa.Text, 15, 3)) & _
                            "'", DatSet)
                If DatSet.Tables(0).Rows.Count > 0 Then
                    ' Builds a pipe-delimited list of code$name pairs. For example, two rows
                    ' M01/Terraza and M02/Barra give "|M01$Terraza|M02$Barra|". With no group, the
                    ' value stays "||".
                    vAgrup = ""
                    For Each KRow As DataRow In DatSet.Tables(0).Rows
                        vAgrup = vAgrup & "|" & ExtraeCampo(KRow("CodMesa"), "", "dd/MM/yy") & _
                            "$" & ExtraeCampo(KRow("Nombre"), "", "dd/MM/yy")
                    Next
                    vAgrup = vAgrup & "|"
                End If
            End If

            If ReturnValue = False Then Exit Sub


            Dim DatSetArticulos As New DataSet
            Dim DatSetPreciosEnvases As New DataSet
            ' Collects the item codes whose tax rate must be looked up. Only codes of five or more
            ' characters take part. Lines without a container code go to Articulos. Lines with a
            ' container code go to Articulo, but only when VersionTPV is 3.
            For Each KItem As ListViewItem In lstTicket.Items
                If Len(KItem.SubItems(4).Text) >= 5 And KItem.SubItems(8).Text = "" Then
                    ' Each code adds an OR clause that is later appended after "WHERE 1=0", so an
                    ' empty list simply returns no rows instead of breaking the query.
                    Articulos = Articulos & " OR CodArticulo='" & TextoSQL(KItem.SubItems(4).Text) & "'"
                ElseIf Len(KItem.SubItems(4).Text) >= 5 And KItem.SubItems(8).Text <> "" And _
                VersionTPV = 3 Then
                    'artículos y Envases'
                    Articulo = Articulo & " OR (CodArticulo='" & TextoSQL(KItem.SubItems(4).Text) & "' AND CodEnvase='" & _
                        TextoSQL(KItem.SubItems(8).Text) & "')"
                End If
            Next
            'Sacamos el tipo de iva por defecto'
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", DatSet)
            If DatSet.Tables(0).Rows.Count > 0 Then
                ' The default VAT rate is used whenever an item has no rate of its own. It falls
                ' back to 16 when no TiposIva row is flagged Defecto='1' or when ExtraeCampo finds
                ' no value.
                TipoIvaDefecto = ExtraeCampo(DatSet.Tables(0).Rows(0)("Valor"), 16, "dd/MM/yy")
            Else
                TipoIvaDefecto = 16
            End If

            'Sacamos los tipos de ivas de los artículos'
            ConsultaSQL("SELECT CodArticulo,Impuestos as TipoIvaVenta" & _
                        " FROM Articulos WHERE 1=0 " & Articulos, DatSetArticulos)

            If DatSetArticulos.Tables(0).Rows.Count > 0 Then
                Dim pk1(1) As DataColumn

                pk1(0) = DatSetArticulos.Tables(0).Columns(0)
                ' A primary key on CodArticulo lets the line loop call Rows.Find. The key is set
                ' only when rows came back, which is why the loop checks Count before each Find.
                DatSetArticulos.Tables(0).PrimaryKey = pk1
            End If

            'Sacamos los tipos de ivas de los Envases'
            If VersionTPV = 3 Then
                ConsultaSQL("SELECT CodArticulo,CodEnvase,TipoIvaVenta" & _
                            " FROM PreciosEnvases WHERE 1=0 " & Articulo, DatSetPreciosEnvases)

                If DatSetPreciosEnvases.Tables(0).Rows.Count > 0 Then
                    Dim pk2(2) As DataColumn

                    pk2(0) = DatSetPreciosEnvases.Tables(0).Columns(0)
                    pk2(1) = DatSetPreciosEnvases.Tables(0).Columns(1)
                    DatSetPreciosEnvases.Tables(0).PrimaryKey = pk2
                End If
            End If

            Dim MisDatos() As Object

            Conexion.Open()
            ' The header and all lines share one transaction, so a failure on any line rolls back
            ' the header too and no partial ticket remains.
            Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")

            MiComando.Connection = Conexion
            MiComando.Transaction = Transaccion
            Try
                'Primero guardamos la cabecera del ticket en la tabla Cabtickets'
                SQL = "INSERT INTO CabTicket(NTicket,Total,TotalSinDescuento,Cambio,Entrega," & _
                    "Descuento,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa,MesasGrupo" & _
                    ",Estado,Cobrado,Pendiente,FechaCobro" & _
                    ") VALUES(@NTicket,@Total,@TotalSinDescuento,@Cambio,@Entrega," & _
                    "@Descuento,@Pago,@Tarjeta,@Fecha_Hora,@Cliente,@Detallado,@Vendedor,@CodMesa,@NomMesa,@MesasGrupo" & _
                    ",@Estado,@Cobrado,@Pendiente,@FechaCobro)"

                MiComando.CommandText = SQL
                MiComando.Parameters.Clear()
                MiComando.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                ' Total and TotalSinDescuento are the same value and Descuento is zero, since this
                ' path applies no discount. Str writes the numbers with a period as the decimal
                ' separator.
                MiComando.Parameters.AddWithValue("@Total", Str(Val2(ResulVenta.Total)))
                MiComando.Parameters.AddWithValue("@TotalSinDescuento", Str(Val2(ResulVenta.Total)))
                MiComando.Parameters.AddWithValue("@Cambio", Str(Val2(ResulVenta.Cambio)))
                MiComando.Parameters.AddWithValue("@Entrega", Str(Val2(ResulVenta.EntregaEfectivo)))
                MiComando.Parameters.AddWithValue("@Descuento", Str(Val2("0")))
                MiComando.Parameters.AddWithValue("@Pago", CStr(ResulVenta.Pago))
                MiComando.Parameters.AddWithValue("@Tarjeta", "0")
                MiComando.Parameters.AddWithValue("@Fecha_Hora", lbFechaHora.Text)
                MiComando.Parameters.AddWithValue("@Cliente", ResulVenta.Cliente & "")
                MiComando.Parameters.AddWithValue("@Detallado", IIf(Detallado, "1", "0"))
                ' The seller code is the two characters at position 18 of btnVendedor. The table
                ' name follows position 21 of btnMesa.
                MiComando.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                MiComando.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                MiComando.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                MiComando.Parameters.AddWithValue("@MesasGrupo", vAgrup)
                MiComando.Parameters.AddWithValue("@Estado", ResulVenta.Estado & "")
                MiComando.Parameters.AddWithValue("@Cobrado", Str(ResulVenta.Cobrado))
                MiComando.Parameters.AddWithValue("@Pendiente", Str(ResulVenta.Pendiente))
                MiComando.Parameters.AddWithValue("@FechaCobro", Format(Now(), "dd/MM/yyyy HH:mm"))
                MiComando.ExecuteNonQuery()

                'Si todo ha ido bien guardamos los datos de los tickets'
                For VInd = 0 To lstTicket.Items.Count - 1
                    DR = Nothing

                    ' An item takes the container-specific rate only when it has a container code
                    ' and VersionTPV is 3. Otherwise it takes the article's own rate. When no
                    ' matching row is found, it takes the default rate.
                    If VersionTPV = 3 And lstTicket.Items(VInd).SubItems(8).Text <> "" Then
                        'Estamos Variedades y Envases'
                        MisDatos = New Object() {lstTicket.Items(VInd).SubItems(4).Text, _
                                     lstTicket.Items(VInd).SubItems(8).Text}

                        'sacamos el dr'
                        If DatSetPreciosEnvases.Tables(0).Rows.Count > 0 Then
                            DR = DatSetPreciosEnvases.Tables(0).Rows.Find(MisDatos)
                        End If
                    Else
                        'Artículos'
                        MisDatos = New Object() {lstTicket.Items(VInd).SubItems(4).Text}

                        'sacamos el dr'
                        If DatSetArticulos.Tables(0).Rows.Count > 0 Then
                            DR = DatSetArticulos.Tables(0).Rows.Find(MisDatos)
                        End If
                    End If
                    Dim TipoIva As Double
                    If DR IsNot Nothing Then
                        TipoIva = ExtraeCampo(DR("TipoIvaVenta"), TipoIvaDefecto, "dd/MM/yy")
                    Else
                        TipoIva = TipoIvaDefecto
                    End If

                    ' The amount in column 2 already includes VAT, so the base is taken out of it.
                    ' For example, 12.10 at 21% gives Base 12.10/1.21 = 10.00 and Iva 2.10. All
                    ' three values are rounded to six decimals.
                    Dim Total As Double = Math.Round(CDbl(TextoNumerico(lstTicket.Items(VInd).SubItems(2).Text, "0", -1)), 6)
                    Dim Base As Double = Math.Round(Total / (1 + TipoIva / 100), 6)
                    Dim Iva As Double = Math.Round(Total - Base, 6)

                    TicketAnterior = Mid(lbNTicket.Text, 11)

                    SQL = "INSERT INTO Tickets(NTicket,Indice,Cantidad,Concepto,PVP,PVPDescuento,BaseImp," & _
                        "CuotaIva,ValorIva,ValorRecargo,CodArticulo,CodAlmacen,Cobrar,GrupoTallas,Talla,CodEnvase,EnCocina) " & _
                        "VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@PVPDescuento,@BaseImp," & _
                        "@CuotaIva,@ValorIva,@ValorRecargo,@CodArticulo,@CodAlmacen,@Cobrar,@GrupoTallas,@Talla,@CodEnvase,@EnCocina)"

                    MiComando.CommandText = SQL
                    MiComando.Parameters.Clear()
                    MiComando.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                    MiComando.Parameters.AddWithValue("@Indice", RellenaCar(CStr(VInd), 2, "0"))
                    MiComando.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(lstTicket.Items(VInd).Text, "0", -1))))
                    MiComando.Parameters.AddWithValue("@Concepto", lstTicket.Items(VInd).SubItems(1).Text)
                    MiComando.Parameters.AddWithValue("@PVP", Str(CDbl(TextoNumerico(lstTicket.Items(VInd).SubItems(2).Text, "0", -1))))
                    MiComando.Parameters.AddWithValue("@PVPDescuento", Str(Total))
                    MiComando.Parameters.AddWithValue("@BaseImp", Str(Base))
                    MiComando.Parameters.AddWithValue("@CuotaIva", Str(Iva))
                    MiComando.Parameters.AddWithValue("@ValorIva", Str(TipoIva))
                    MiComando.Parameters.AddWithValue("@ValorRecargo", Str(0))
                    MiComando.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(VInd).SubItems(4).Text)
                    MiComando.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(VInd).SubItems(5).Text)
                    ' Rows painted in one specific background colour are saved with Cobrar "0" and
                    ' all others with "1". The colours are compared by their Name strings.
                    MiComando.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(VInd).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1"))
                    MiComando.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(VInd).SubItems(6).Text)
                    MiComando.Parameters.AddWithValue("@Talla", lstTicket.Items(VInd).SubItems(7).Text)
                    MiComando.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(VInd).SubItems(8).Text)
                    ' Only the exact text "Si" in column 9 marks the line as sent to the kitchen.
                    MiComando.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(VInd).SubItems(9).Text = "Si", "1", "0"))
                    MiComando.ExecuteNonQuery()
                Next

                Transaccion.Commit()
            Catch excepcion As Exception
                Try
                    Transaccion.Rollback("Transaccion")
                Catch ex2 As SqlClient.SqlException
                    If Transaccion.Connection IsNot Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " _
                        & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try

                ReturnValue = False
                MsgBox("Ha ocurrido el siguiente error guardando el ticket en la base de datos: " & _
                    excepcion.Message & vbCrLf & "No se ha podido guardar el ticket", MsgBoxStyle.Critical)
            Finally
                Conexion.Close()
            End Try

            ' After a failed save the list, total and ticket number are left as they were, so the
            ' sale can be retried.
            If ReturnValue = False Then Exit Sub

            'Grabamos los movimientos de caja'
            Movimientos(Now, "4", Mid(lbNTicket.Text, 11), "VENTA TICKET", _
              Mid(btnVendedor.Text, 18, 2), _
              IIf(ResulVenta.Estado = "C", ResulVenta.Total, ResulVenta.Cobrado), _
              ResulVenta.Estado, _
              ResulVenta.Cobrado, _
              ResulVenta.Pendiente, ResulVenta.Pago, ResulVenta.Tarjeta)

            CantidadInd = False
            'Comprobar si salta el cajón portamonedas.'
            If btnAbrirCajon.BackColor = Color.Brown Then 'Saltará el cajón portamonedas'
                AbrirCajon()
            End If

            'Comprobamos si tenemos que imprimir'
            PreImpresion = False

            If btnImprimirTick.BackColor = Color.Brown Then
                ImprimirTicketGeneral(Mid(lbNTicket.Text, 11), Detallado, False, Nothing, 0)
                Me.Focus()
            End If


            'Regularizamos el stock'
            btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
            RegularStock(lstTicket)

            'Borramos el ticket'
            lstTicket.Items.Clear()

            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            gbUltimaVenta.Visible = True
            ' The last-sale panel shows the saved total with two decimals. Pago is set back to 0
            ' and Estado back to "C" so the next sale starts from the same state.
            lblTotalUltima.Text = Format(CDbl(TextoNumerico(ResulVenta.Total, "0", -1)), "0.00")
            ResulVenta.Pago = 0
            ResulVenta.Estado = "C"
        End If

    End Sub
    ''' <summary>
    ''' Subtracts each sold line's quantity from the stock table. Only rows whose trimmed article
    ''' code has five or six characters count. Stock rows are matched on article, warehouse, size
    ''' group, size and container, with NULLs treated as empty text. When no row matches, a new row
    ''' is inserted with the negative quantity.
    ''' </summary>
    Sub RegularStock(ByVal TablaTicket As ListView)
        Dim DatSet As DataSet
        Dim DatSetStock As New DataSet
        Dim CadAgrup() As String, Agrup As String
        Dim Cantidad As Double
        Dim Art As String, Cant As String
        Dim NuevaCantidad As Double
        Dim Compuesto As Boolean
        For VInd As Integer = 0 To TablaTicket.Items.Count - 1
            If Len(Trim(TablaTicket.Items(VInd).SubItems(4).Text)) = 6 Or _
                Len(Trim(TablaTicket.Items(VInd).SubItems(4).Text)) = 5 Then
                '''cargamos los artículos a regularizar stock'
                ConsultaSQL( _
                            "Select * from articulos where codarticulo='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(4).Text) & "'" _
                            , DatSetStock)
                ' An article that is missing from Articulos is treated as a plain article, so its
                ' own stock is reduced.
                Compuesto = False
                If DatSetStock.Tables(0).Rows.Count > 0 Then
                    Compuesto = ExtraeCampo(DatSetStock.Tables(0).Rows(0)("Compuesto"), False, "dd/MM/yy")
                    CadAgrup = ExtraeCampo(DatSetStock.Tables(0).Rows(0)("LstCompuesto"), "", "dd/MM/yy").split("|")
                End If
                If Compuesto = False Then
                    ConsultaSQL( _
                            "select * from stock where codarticulo='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(4).Text) & "' and codalmacen='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(5).Text) & "' AND isnull(GrupoTallas,'')='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(6).Text) & "' AND isnull(Talla,'')='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(7).Text) & "' AND isnull(CodEnvase,'')='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(8).Text) & "'", DatSet)
                    If DatSet.Tables(0).Rows.Count <= 0 Then
                        ' No stock row exists yet, so one is created at minus the sold quantity.
                        ' For example, selling 3 creates a row with -3.
                        Cantidad = -1 * CDbl(TablaTicket.Items(VInd).Text)
                        EjecutaSQL( _
                                    "insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase)" & _
                            " values ('" & TextoSQL(TablaTicket.Items(VInd).SubItems(4).Text) & "','" & _
                                    TextoSQL(TablaTicket.Items(VInd).SubItems(5).Text) & "','" & _
                                    Str(Cantidad) & "','" & _
                                    TextoSQL(TablaTicket.Items(VInd).SubItems(6).Text) & "','" & _
                                    TextoSQL(TablaTicket.Items(VInd).SubItems(7).Text) & "','" & _
                                    TextoSQL(TablaTicket.Items(VInd).SubItems(8).Text) & "')", True)
                    Else
                        ' The sold quantity is subtracted from the current stock. For example, 10
                        ' on hand less 3 sold is written back as 7.
                        NuevaCantidad = DatSet.Tables(0).Rows(0)("Cantidad") - CDbl(TablaTicket.Items(VInd).Text)
                        EjecutaSQL( _
                                        "update stock set cantidad='" & Str(NuevaCantidad) & "'" & _
                                " where codarticulo='" & TextoSQL(TablaTicket.Items(VInd).SubItems(4).Text) & _
                                        "' and codalmacen='" & TextoSQL(TablaTicket.Items(VInd).SubItems(5).Text) & _
                                        "' and isnull(GrupoTallas,'')='" & TextoSQL(TablaTicket.Items(VInd).SubItems(6).Text) & _
                                        "' and isnull(Talla,'')='" & TextoSQL(TablaTicket.Items(VInd).SubItems(7).Text) & _
                                        "' and isnull(CodEnvase,'')='" & TextoSQL(TablaTicket.Items(VInd).SubItems(8).Text) & "'", True)
                    End If
                Else
                    ' Each component is reduced by the sold quantity times its quantity in the
                    ' recipe. For example, selling 3 of an article whose list is
                    ' "|A0001$2|B0002$1|" reduces A0001 by 6 and B0002 by 3. The warehouse, size
                    ' and container values come from the sold line.
                    For Each Agrup In CadAgrup
                        If Agrup <> "" Then
                            Art = Agrup.Split("$")(0)
                            Cant = Agrup.Split("$")(1)
                            ConsultaSQL("select * from stock where codarticulo='" & TextoSQL(Art) & "' and codalmacen='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(5).Text) & "' AND isnull(GrupoTallas,'')='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(6).Text) & "' AND isnull(Talla,'')='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(7).Text) & "' AND isnull(CodEnvase,'')='" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(8).Text) & "'", DatSet)
                            If DatSet.Tables(0).Rows.Count <= 0 Then
                                Cantidad = -1 * (CDbl(TablaTicket.Items(VInd).Text) * CDbl(Cant))
                                EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase)" & _
                        " values ('" & TextoSQL(Art) & "','" & TextoSQL(TablaTicket.Items(VInd).SubItems(5).Text) & "','" & _
                                        Str(Cantidad) & "','" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(6).Text) & "','" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(7).Text) & "','" & _
                            TextoSQL(TablaTicket.Items(VInd).SubItems(8).Text) & "')", True)
                            Else
                                NuevaCantidad = DatSet.Tables(0).Rows(0)("Cantidad") - _
                                    (CDbl(TablaTicket.Items(VInd).Text) * CDbl(Cant))
                                EjecutaSQL("update stock set cantidad='" & Str(NuevaCantidad) & "'" & _
                               " where codarticulo='" & TextoSQL(Art) & "' and codalmacen='" & TextoSQL(TablaTicket.Items(VInd).SubItems(5).Text) & _
                             "' and isnull(GrupoTallas,'')='" & TextoSQL(TablaTicket.Items(VInd).SubItems(6).Text) & _
                             "' and isnull(Talla,'')='" & TextoSQL(TablaTicket.Items(VInd).SubItems(7).Text) & _
                             "' and isnull(CodEnvase,'')='" & TextoSQL(TablaTicket.Items(VInd).SubItems(8).Text) & "'", True)
                            End If

                        End If

                    Next
                End If
                ' Clears the stock lookup before the next ticket line is processed.
                DatSet.Clear()
            End If
        Next
    End Sub
End Class
