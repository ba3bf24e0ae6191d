' Prints a till closing report, loads an article picked in a search dialog into the current sale,
' looks up an article's tax rate, and saves or parks the lines of a sale. Closing figures are read
' as text from Cierre1, copied into Dataset1 rows and shown as a Crystal report inside
' dlgImprimir. The article search hands its choice back through BuscaArticulo.CodArticulo and ends
' by calling AñadirArticuloTicket. GuardaVendedor and CargaVendedor copy the lstTicket1 grid to
' and from the Vendedor array, so CargaVendedor only makes sense after GuardaVendedor has run for
' the same index. AparcarTicket writes the grid to the parking tables inside one transaction on
' the shared Conexion, and every query goes through ConsultaSQLParametros.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region "Declaraciones del formulario"
#Region "Structs"
#End Region

#End Region

#Region "Imprimir Cierre"
    ''' <summary>
    ''' Builds one Cierre header row and one DetCierre row per item of Cierre1.TablaIva, then shows
    ''' the filled dataset in a print dialog; every text figure passes through TextoNumerico with
    ''' "0" as its fallback before conversion.
    ''' </summary>
    Private Sub ImprimirCierre2()

        Dim ds As New Dataset1()

        Dim dst As New DataSet
        Dim Columna As ListViewItem
        Dim CabSalida As String
        Dim fecha1 As DateTime
        ' With no previous closing recorded, a fixed early date is used as the start of the
        ' period.
        If Cierre1.Ultimo = "" Then
            fecha1 = "01/01/00"
        Else
            fecha1 = Cierre1.Ultimo
        End If


        ' The heading joins the terminal code and its description, for example code "3" and
        ' description "Bar" give "3 - Bar"; if the terminal is not found CabSalida is left
        ' unassigned.
        ConsultaSQLParametros("SELECT Descripcion FROM Terminal WHERE Codigo=@Codigo", dst, _
                              New SqlParameter("@Codigo", "" & CodigoTerminal))
        If dst.Tables(0).Rows.Count > 0 Then
            CabSalida = CodigoTerminal & " - " & ExtraeCampo(dst.Tables(0).Rows(0)(0), "", "dd/MM/yy")
        End If

        Dim DC_SaldoInicial As Decimal
        Dim DC_SaldoFinal As Decimal
        DC_SaldoInicial = 0D
        DC_SaldoFinal = 0D
        ' Balances that are not numeric fall back to zero so that CDec does not throw.
        If IsNumeric(Cierre1.SalUltimo) Then
            DC_SaldoInicial = CDec(Cierre1.SalUltimo)
        Else
            DC_SaldoInicial = 0D
        End If

        If IsNumeric(Cierre1.SalActual) Then
            DC_SaldoFinal = CDec(Cierre1.SalActual)
        Else
            DC_SaldoFinal = 0D
        End If


        ' The argument order must match the column order of the Cierre table in Dataset1; the
        ' seller text is the button caption from its 18th character onward.
        ds.Cierre.AddCierreRow( _
            fecha1, _
            DC_SaldoInicial, _
            CInt(TextoNumerico(Cierre1.CountTickets, "0", -1)), _
            CDec(TextoNumerico(Cierre1.SumTickets, "0", -1)), _
            CDec(TextoNumerico(Cierre1.SumTicketsEfectivo, "0", -1)), _
            CDec(TextoNumerico(Cierre1.SumTicketsTarjeta, "0", -1)), _
            CInt(TextoNumerico(Cierre1.CountDevoluciones, "0", -1)), _
            CDec(TextoNumerico(Cierre1.SumDevoluciones, "0", -1)), _
            CDec(TextoNumerico(Cierre1.SumDevolucionesEfectivo, "0", -1)), _
            CDec(TextoNumerico(Cierre1.SumDevolucionesTarjeta, "0", -1)), _
            CDec(TextoNumerico(Cierre1.Salidas, "0", -1)), _
            CDec(TextoNumerico(Cierre1.Entradas, "0", -1)), _
            DC_SaldoFinal, Now(), Trim(Mid(btnVendedor.Text, 18)), CabSalida, CodigoCajon, Cierre1.NumCierre, "")

        ' Each list item gives one detail row: subitem 5, then subitems 2 and 3 added together (2
        ' = 100 and 3 = 21 give 121), then subitems 1, 4 and 3.
        For Each Columna In Cierre1.TablaIva.Items
            ds.DetCierre.AddDetCierreRow(Now, CDec(TextoNumerico(Columna.SubItems(5).Text, "0", -1)), _
                CDec(TextoNumerico(Columna.SubItems(2).Text, "0", -1)) + CDec(TextoNumerico(Columna.SubItems(3).Text, "0", -1)), _
                CDec(TextoNumerico(Columna.SubItems(1).Text, "0", -1)), CDec(TextoNumerico(Columna.SubItems(4).Text, "0", -1)), _
                CDec(TextoNumerico(Columna.SubItems(3).Text, "0", -1)), False)
        Next

        ' CajaActual "R" selects the FichaCierre2 layout and any other value selects FichaCierre;
        ' both get the same dataset and the same dialog.
        If CajaActual = "R" Then
            Dim ReportCierre As New FichaCierre2
            ReportCierre.SetDataSource(ds)
            Dim dlg As New dlgImprimir
            dlg.Impresora.ReportSource = ReportCierre
            dlg.Impresora.Refresh()
            dlg.ShowDialog()
        Else
            Dim ReportCierre As New FichaCierre
            ReportCierre.SetDataSource(ds)
            Dim dlg As New dlgImprimir
            dlg.Impresora.ReportSource = ReportCierre
            dlg.Impresora.Refresh()
            dlg.ShowDialog()
        End If


    End Sub
#End Region

#Region "Buscar Articulos"
    ''' <summary>
    ''' Reformats the price label with FormatoTextBox on every change of its text.
    ''' </summary>
    Private Sub lbPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPrecio.TextChanged
        FormatoTextBox(sender, 5)
    End Sub
    ''' <summary>
    ''' Opens the search modally; frmBusArt1 reports the chosen article through
    ''' BuscaArticulo.CodArticulo, and an empty code means nothing was chosen.
    ''' </summary>
    Private Sub btnBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusqueda.Click

        Dim busq As New frmBusArt1
        busq.Owner = Me
        busq.ShowDialog()

        'si el codigo articulo es <> "", ponemos los datos del articulo
        If BuscaArticulo.CodArticulo <> "" Then
            Dim dst As New DataSet
            Dim fila As DataRow
            lblCdArticulo.Text = BuscaArticulo.CodArticulo
            ' The CASE returns the price column named by precioactual: '0' gives PVP, '1' gives
            ' PVP1, '2' gives PVP2, '3' gives PVP3, and any other value gives NULL, which
            ' ExtraeCampo receives with "" as its default.
            ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab," & _
                        "CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END " & _
                        "as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio," & _
                        "Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas  " & _
                        "FROM Articulos WHERE Articulos.CodArticulo=@CodArticulo", dst, _
                        New SqlParameter("@CodArticulo", "" & lblCdArticulo.Text))
            If dst.Tables(0).Rows.Count > 0 Then
                For Each fila In dst.Tables(0).Rows
                    lbArticulo.Text = Trim(ExtraeCampo(fila.Item("Nombre"), "", "dd/MM/yy"))
                    lbPrecio.Text = ExtraeCampo(fila.Item("PVP"), "", "dd/MM/yy")
                    lbDescripcion.Text = ExtraeCampo(fila.Item("Descripcion"), "", "dd/MM/yy")
                    lbCodBarras.Text = ExtraeCampo(fila.Item("CodigoBarras"), "", "dd/MM/yy")

                    'Aqui, segun los valores de PedirCantidad, PedirPrecio, PedirDescripcion
                    'los botones de los distintos valores han de tener un color diferente que
                    'los habituales
                    If ExtraeCampo(fila.Item("PedirCantidad"), False, "dd/MM/yy") Then
                        btnCantidad.BackColor = System.Drawing.Color.Brown
                    End If
                    If ExtraeCampo(fila.Item("PedirPrecio"), False, "dd/MM/yy") Then
                        btnModificar.BackColor = System.Drawing.Color.Brown
                    End If
                    If ExtraeCampo(fila.Item("PedirDescripcion"), False, "dd/MM/yy") Then
                        btnDescripcion.BackColor = System.Drawing.Color.Brown
                    End If
                    txtBuscarCodigo.Text = lbCodBarras.Text

                    lbRefFab.Text = ExtraeCampo(fila.Item("RefFab"), "", "dd/MM/yy")
                    txtObservaciones.Text = ExtraeCampo(fila.Item("Observaciones"), "", "dd/MM/yy")
                    lblTalla.Text = ""
                    ' UsarTallas decides whether the Tabla grid or the size panel is shown, so
                    ' exactly one of the two is visible.
                    Tabla.Visible = Not ExtraeCampo(fila.Item("UsarTallas"), False, "dd/MM/yy")
                    PanelTallas.Visible = ExtraeCampo(fila.Item("UsarTallas"), False, "dd/MM/yy")
                    lblGrupoTallas.Text = ExtraeCampo(fila.Item("GrupoTallas"), "", "dd/MM/yy")
                    CantidadInd = False
                Next fila

            End If


            ' These steps run even when the query found no row, so AñadirArticuloTicket still gets
            ' the code already placed in lblCdArticulo.
            gbUltimaVenta.Visible = False
            gbArticulo.Visible = True
            lblTotalUltima.Text = ""
            lbEntregaEfectivo.Text = ""
            lbEntregaTarjeta.Text = ""
            lblDevolucion.Text = ""
            ActualizarAlmacenes(lblCdArticulo.Text)
            AñadirArticuloTicket()
            'El ultimo paso es añadir el articulo a la llista de tickets
            'y cargar los datos en su sitio correspondiente
        End If

        ' Clearing the code makes sure the next search starts empty and the check above cannot act
        ' on a code left from this one; Evento, set by the Return key, is reset here too.
        BuscaArticulo.CodArticulo = ""
        Evento = False

    End Sub
#End Region

#Region "SQL"

#Region "Control de teclas para ventas rapidas"
    ''' <summary>
    ''' Pressing Return raises Evento, and btnBusqueda_Click sets it back to False.
    ''' </summary>
    Private Sub frmTPV_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            Evento = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns the tax rate as text (the Decimal dcImp becomes the String result). For VersionTPV 4
    ''' with a price code, the rate comes from PreciosArticulos.TipoIvaVenta; otherwise it comes
    ''' from Articulos.Impuestos. The join only matches TiposIva rows whose Recargo is 0, and the
    ''' matching description goes back through Descripcion.
    ''' </summary>
    Private Function PrecioSinIVA(ByVal CodArt As String, ByVal CodPrecio As String, Optional ByRef Descripcion As String = "") As String
        Dim dst As DataSet
        Dim fila As DataRow
        Dim dcImp As Decimal

        If VersionTPV = 4 And CodPrecio <> "" Then
            ConsultaSQLParametros("SELECT PreciosArticulos.TipoIvaVenta as Impuestos,TiposIva.Descripcion as Descripcion FROM PreciosArticulos LEFT OUTER JOIN" & _
                        " TiposIva ON PreciosArticulos.TipoIvaVenta=TiposIva.Valor AND 0=TiposIva.Recargo WHERE PreciosArticulos.CodArticulo=@CodArticulo" & _
                        " AND PreciosArticulos.CodPropio=@CodPrecio", dst, _
                        New SqlParameter("@CodArticulo", "" & CodArt), _
                        New SqlParameter("@CodPrecio", "" & CodPrecio))
        Else
            ConsultaSQLParametros("SELECT Articulos.Impuestos,TiposIva.Descripcion as Descripcion FROM Articulos LEFT OUTER JOIN" & _
                        " TiposIva ON Articulos.Impuestos=TiposIva.Valor AND 0=TiposIva.Recargo WHERE CodArticulo=@CodArticulo", dst, _
                        New SqlParameter("@CodArticulo", "" & CodArt))
        End If

        ' With several rows the last one wins; with none the rate is 16 and the description is
        ' empty, and a null rate in a found row also becomes 16.
        If dst.Tables(0).Rows.Count > 0 Then
            For Each fila In dst.Tables(0).Rows
                dcImp = ExtraeCampo(fila(0), 16, "dd/MM/yy")
                Descripcion = ExtraeCampo(fila.Item("Descripcion"), "", "dd/MM/yy")
            Next fila
        Else
            dcImp = 16
            Descripcion = ""
        End If
        PrecioSinIVA = dcImp

    End Function

    ''' <summary>
    ''' Runs a parameterised query on Conexion and fills a new DataSet, replacing whatever the
    ''' caller passed in; callers then read Tables(0). Fill opens and closes the connection itself
    ''' when it is closed.
    ''' </summary>
    Private Sub ConsultaSQLParametros(ByVal sql As String, ByRef dst As DataSet, ByVal ParamArray parametros() As SqlParameter)
        Using cmd As SqlCommand = Conexion.CreateCommand()
            cmd.CommandText = sql
            cmd.Parameters.AddRange(parametros)
            dst = New DataSet
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dst)
            End Using
        End Using
    End Sub

#End Region



#Region "Sacar a guardar/cargar Vendedor y aparcar albaran"

    ''' <summary>
    ''' Copies the ticket number and each grid line into slot NVendedor of Vendedor. The loop stops
    ''' one row short of Rows.Count, so the last grid row is never saved. NoCobrar is True when the
    ''' row's background has the same color name as ARGB -16192.
    ''' </summary>
    Private Sub GuardaVendedor(ByVal NVendedor As Integer)
        Dim i As Integer
        CodTicket(NVendedor) = lbNTicket.Text

        'Obtenemos el número de líneas que hay escritas
        For i = 0 To lstTicket1.Rows.Count - 2 Step 1
            Vendedor(NVendedor, i).Cantidad = lstTicket1.Rows(i).Cells("cCantidad1").Value
            Vendedor(NVendedor, i).Concepto = lstTicket1.Rows(i).Cells("cConcepto1").Value
            Vendedor(NVendedor, i).Precio = lstTicket1.Rows(i).Cells("cPVP1").Value
            Vendedor(NVendedor, i).Importe = lstTicket1.Rows(i).Cells("cImporte1").Value
            Vendedor(NVendedor, i).Articulo = lstTicket1.Rows(i).Cells("cCodArticulo1").Value
            Vendedor(NVendedor, i).Almacen = lstTicket1.Rows(i).Cells("cCodAlmacen1").Value
            Vendedor(NVendedor, i).GrupoTallas = lstTicket1.Rows(i).Cells("cGrupoTallas1").Value
            Vendedor(NVendedor, i).Talla = lstTicket1.Rows(i).Cells("cTalla1").Value
            Vendedor(NVendedor, i).CodPrecio = lstTicket1.Rows(i).Cells("cCodPrecio1").Value
            Vendedor(NVendedor, i).Impuestos = lstTicket1.Rows(i).Cells("cValorIVA1").Value
            Vendedor(NVendedor, i).NoCobrar = IIf(lstTicket1.Rows(i).DefaultCellStyle.BackColor.Name = Color.FromArgb(-16192).Name, True, False)
        Next i
        ' CargaVendedor stops at the first "#" or Nothing Concepto, so the mark goes right after
        ' the last saved line. The second dimension of Vendedor must reach Rows.Count - 1.
        Vendedor(NVendedor, lstTicket1.Rows.Count - 1).Concepto = "#"
    End Sub

    ''' <summary>
    ''' Clears the grid and rebuilds it from slot NVendedor, row by row, until the "#" mark or a
    ''' Concepto that is Nothing. The quantity goes in as the first cell value of the new row. Rows
    ''' with NoCobrar get the -16192 background that GuardaVendedor and AparcarTicket test for, and
    ''' the rest get -1. CodTicket is not read back here.
    ''' </summary>
    Private Sub CargaVendedor(ByVal NVendedor As Integer)

        Dim i As Integer
        lstTicket1.Rows.Clear()
        i = 0
        Do While Not Vendedor(NVendedor, i).Concepto = "#" And Not IsNothing(Vendedor(NVendedor, i).Concepto)
            lstTicket1.Rows.Add(Vendedor(NVendedor, i).Cantidad)
            lstTicket1.Rows(i).Cells("cConcepto1").Value = Vendedor(NVendedor, i).Concepto
            lstTicket1.Rows(i).Cells("cPVP1").Value = Vendedor(NVendedor, i).Precio
            lstTicket1.Rows(i).Cells("cImporte1").Value = Vendedor(NVendedor, i).Importe
            lstTicket1.Rows(i).Cells("cCodArticulo1").Value = Vendedor(NVendedor, i).Articulo
            lstTicket1.Rows(i).Cells("cCodAlmacen1").Value = Vendedor(NVendedor, i).Almacen
            lstTicket1.Rows(i).Cells("cGrupoTallas1").Value = Vendedor(NVendedor, i).GrupoTallas
            lstTicket1.Rows(i).Cells("cTalla1").Value = Vendedor(NVendedor, i).Talla
            lstTicket1.Rows(i).Cells("cCodPrecio1").Value = Vendedor(NVendedor, i).CodPrecio
            lstTicket1.Rows(i).Cells("cValorIVA1").Value = Vendedor(NVendedor, i).Impuestos
            lstTicket1.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(IIf(Vendedor(NVendedor, i).NoCobrar, -16192, -1))

            i = i + 1
        Loop

    End Sub

    ''' <summary>
    ''' Parks the current grid as a ticket. The number is the lbNTicket caption from character 11
    ''' onward, after the ten characters of "VENTA Nº: ", so "VENTA Nº: 00042" gives "00042". If
    ''' that number already exists in CabTicket or CabTicketAparc, a new one is taken from
    ''' SacarTicket before anything is written.
    ''' </summary>
    Private Sub AparcarTicket(ByVal NVendedor As Integer, ByVal NTicket As String)
        Dim Transaccion As SqlTransaction
        Dim i As Integer
        Dim dst As New DataSet
        ConsultaSQLParametros("SELECT NTicket FROM CabTicket WHERE NTicket=@NTicket" & _
                    " UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket=@NTicket", dst, _
                    New SqlParameter("@NTicket", "" & Mid(lbNTicket.Text, 11)))
        If dst.Tables(0).Rows.Count > 0 Then
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        End If

        ' Opens Conexion explicitly and binds the command to the transaction, so the header and
        ' all lines are committed together or rolled back together; Finally closes the connection
        ' again.
        Dim CommandSQL As SqlCommand = Conexion.CreateCommand()
        Conexion.Open()
        Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion") 'Aqui iniciamos la transaccion
        'Asignamos parametros para el nuevo objeto comando
        CommandSQL.Connection = Conexion
        CommandSQL.Transaction = Transaccion 'Aquí le añadimos a la propiedad de Transaction la transaccion que habiamos iniciado  
        Try 'ahora estamos realizando 2 inserciones, hacemos que sea en bloque
            Dim sql As String
            ' The header is written with zero amounts, the current time as dd/MM/yy HH:mm, and the
            ' two characters of the seller caption that start at position 18.
            sql = "INSERT INTO CabTicketAparc(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor) " & _
                  "VALUES(@NTicket,'" & Str(Val2("0")) & _
                  "','" & Str(Val2("0")) & "','" & Str(Val2("0")) & "','0','0','" & _
                  Format(Now, "dd/MM/yy HH:mm") & "','','0',@Vendedor)"

            CommandSQL.Parameters.Clear()
            CommandSQL.Parameters.AddWithValue("@NTicket", "" & Mid(lbNTicket.Text, 11))
            CommandSQL.Parameters.AddWithValue("@Vendedor", "" & Mid(btnVendedor.Text, 18, 2))
            CommandSQL.CommandText = sql
            CommandSQL.ExecuteNonQuery()

            ' Writes one TicketsAparc row per grid line, skipping the last row as GuardaVendedor
            ' does. Quantities, prices and original prices that are not numeric are stored as 0.
            ' Str always writes a period as the decimal separator, whatever the culture. Cobrar is
            ' "0" for rows with the -16192 background and "1" for all others.
            For i = 0 To lstTicket1.Rows.Count - 2 Step 1
                sql = "INSERT INTO TicketsAparc(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodPrecio,Cobrar,Impuestos,PrecioOriginal,RecargoVenta) " & _
                      "VALUES(@NTicket,'" & _
                      RellenaCar(CStr(i), 2, "0") & "','" & _
                      Str(CDec(IIf(IsNumeric(lstTicket1.Rows(i).Cells("cCantidad1").Value), lstTicket1.Rows(i).Cells("cCantidad1").Value, "0"))) & _
                      "',@Concepto,'" & _
                      Str(CDec(IIf(IsNumeric(lstTicket1.Rows(i).Cells("cPVP1").Value), lstTicket1.Rows(i).Cells("cPVP1").Value, "0"))) & _
                      "',@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodPrecio,'" & _
                      IIf(lstTicket1.Rows(i).DefaultCellStyle.BackColor.Name = Color.FromArgb(-16192).Name, "0", "1") & "','" & _
                      Str(CDec(TextoNumerico(lstTicket1.Rows(i).Cells("cValorIVA1").Value, 0, -1))) & "','" & _
                      Str(CDec(IIf(IsNumeric(lstTicket1.Rows(i).Cells("cPrecio1").Value), lstTicket1.Rows(i).Cells("cPrecio1").Value, "0"))) & "','" & _
                      Str(CDec(TextoNumerico(lstTicket1.Rows(i).Cells("cValorRecargo1").Value, 0, -1))) & "')"

                CommandSQL.Parameters.Clear()
                CommandSQL.Parameters.AddWithValue("@NTicket", "" & Mid(lbNTicket.Text, 11))
                CommandSQL.Parameters.AddWithValue("@Concepto", "" & lstTicket1.Rows(i).Cells("cConcepto1").Value)
                CommandSQL.Parameters.AddWithValue("@CodArticulo", "" & lstTicket1.Rows(i).Cells("cCodArticulo1").Value)
                CommandSQL.Parameters.AddWithValue("@CodAlmacen", "" & lstTicket1.Rows(i).Cells("cCodAlmacen1").Value)
                CommandSQL.Parameters.AddWithValue("@GrupoTallas", "" & lstTicket1.Rows(i).Cells("cGrupoTallas1").Value)
                CommandSQL.Parameters.AddWithValue("@Talla", "" & lstTicket1.Rows(i).Cells("cTalla1").Value)
                CommandSQL.Parameters.AddWithValue("@CodPrecio", "" & lstTicket1.Rows(i).Cells("cCodPrecio1").Value)
                CommandSQL.CommandText = sql
                CommandSQL.ExecuteNonQuery()
            Next i

            ' The grid is cleared only after a successful commit, so if anything fails its lines
            ' stay on screen.
            Transaccion.Commit()
            lstTicket1.Rows.Clear()

        Catch ex As Exception

            Try

                ' Rolls back by the name given in BeginTransaction. A failed rollback is reported
                ' only while the transaction still has a connection, and the original error is
                ' shown in every case.
                Transaccion.Rollback("Transaccion")
            Catch exr As SqlException

                If Transaccion.Connection IsNot Nothing Then

                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exr.Message, MsgBoxStyle.Critical)

                End If

            End Try
            MsgBox("Ha ocurrido el siguiente error aparcando el ticket en la base de datos: " + ex.Message + Chr(13) & Chr(10) + _
                   "No se ha podido guardar el albarán", MsgBoxStyle.Critical)
        Finally
            ' Runs whether the commit succeeded or failed, so the connection opened above is
            ' always closed.
            Conexion.Close()

        End Try

    End Sub

#End Region

End Class
