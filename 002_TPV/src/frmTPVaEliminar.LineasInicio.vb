Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

    Private Sub ImprimirTicketsCancelados(ByVal Tickets() As String, ByVal CantidadCancelar As Double)

        Dim Cadena, Ticket As String
        Dim i As Long
        ' The local Ticket string hides the form's Ticket settings inside this method, so the
        ' header lines are read through Comun.Ticket.
        Cadena = " " & vbCrLf & " " & vbCrLf & Comun.Ticket.CabLin1 & vbCrLf & Comun.Ticket.CabLin2 & vbCrLf & _
            Comun.Ticket.CabLin3 & vbCrLf & Comun.Ticket.CabLin4 & vbCrLf & Comun.Ticket.CabLin5 & vbCrLf & _
            Comun.Ticket.CabLin6 & vbCrLf & Comun.Ticket.CabLin7 & vbCrLf & " " & vbCrLf & "TICKETS PENDIENTES CANCELADOS: " & vbCrLf & " " & vbCrLf & _
            "Nº TICKET" & vbCrLf & "----------------------------------------" & vbCrLf

        For i = 0 To Tickets.Length - 1
            Ticket = Tickets(i)
            Cadena = Cadena & Ticket & vbCrLf
        Next

        ' This follows the sale ticket's rule. A positive amount is collected; zero or a negative
        ' amount is cancelled and printed with its sign flipped, so -8.00 prints 8.00 after
        ' IMPORTE CANCELADO.
        If CantidadCancelar > 0 Then
            Cadena = Cadena & " " & vbCrLf & "IMPORTE COBRADO: " & RellenaCar(Format(CantidadCancelar, "0.00"), 21, ".") & vbCrLf
        Else
            Cadena = Cadena & " " & vbCrLf & "IMPORTE CANCELADO: " & RellenaCar(Format(-CantidadCancelar, "0.00"), 19, ".") & vbCrLf
        End If

    End Sub

    ''' <summary>
    ''' Applies each ticket line's quantity to the Stock table, adding it when añadirStock is True
    ''' and subtracting it otherwise. Rows are matched on article, warehouse, size group, size,
    ''' colour group and colour, read from subitems 4 to 9 in the layout AñadirLinTicket builds.
    ''' </summary>
    Public Sub RegularStock(ByVal añadirStock As Boolean)

        Dim Tabla As New DataSet
        Dim Regula As Double
        Dim Conta As Integer

        For Conta = 0 To lstTicket.Items.Count - 1

            ' AñadirLinTicket stores 5-character codes with a leading space and gives any other
            ' line an empty code. After trimming, only 5- or 6-character article codes reach the
            ' stock table, and every other line is skipped.
            If Len(Trim(lstTicket.Items(Conta).SubItems(4).Text)) = 6 Or Len(Trim(lstTicket.Items(Conta).SubItems(4).Text)) = 5 Then

                ' isnull(...,'') lets a stock row with a NULL size or colour match a line whose
                ' subitem is empty.
                ConsultaSQL("select * from stock where codarticulo='" & Trim(lstTicket.Items(Conta).SubItems(4).Text) & "'" & _
                                " and codalmacen='" & lstTicket.Items(Conta).SubItems(5).Text & "'" & _
                                " AND isnull(GrupoTallas,'')='" & lstTicket.Items(Conta).SubItems(6).Text & "'" & _
                                " AND isnull(Talla,'')='" & lstTicket.Items(Conta).SubItems(7).Text & "'" & _
                                " AND isnull(GrupoColores,'')='" & lstTicket.Items(Conta).SubItems(8).Text & "'" & _
                                " AND isnull(Color,'')='" & lstTicket.Items(Conta).SubItems(9).Text & "'", Tabla, 20)

                ' With no stock row yet, the new row starts from the line quantity alone: 3 units
                ' with añadirStock False inserts -3.
                If Tabla.Tables(0).Rows.Count = 0 Then

                    If añadirStock Then
                        Regula = lstTicket.Items(Conta).Text
                    Else
                        Regula = -1 * lstTicket.Items(Conta).Text
                    End If

                    ' Str always writes the decimal with a point, whatever the regional settings,
                    ' and puts a leading space before non-negative values.
                    EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,GrupoColores,Color) values ('" & _
                                Trim(lstTicket.Items(Conta).SubItems(4).Text) & "','" & lstTicket.Items(Conta).SubItems(5).Text & "','" & Str(Regula) & _
                                "','" & lstTicket.Items(Conta).SubItems(6).Text & _
                                "','" & lstTicket.Items(Conta).SubItems(7).Text & _
                                "','" & lstTicket.Items(Conta).SubItems(8).Text & _
                                "','" & lstTicket.Items(Conta).SubItems(9).Text & "')")

                Else

                    ' An existing row is adjusted from its stored quantity, with NULL read as 0.
                    ' With 10 in stock and 3 on the line, subtracting gives 7 and adding gives 13.
                    If añadirStock Then
                        Regula = ExtraeCampo(Tabla.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") + CDbl(lstTicket.Items(Conta).Text)
                    Else
                        Regula = ExtraeCampo(Tabla.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") - CDbl(lstTicket.Items(Conta).Text)
                    End If

                    EjecutaSQL("update stock set cantidad='" & Str(Regula) & _
                          "' where codarticulo='" & Trim(lstTicket.Items(Conta).SubItems(4).Text) & _
                          "' and codalmacen='" & lstTicket.Items(Conta).SubItems(5).Text & _
                          "' and isnull(GrupoTallas,'')='" & lstTicket.Items(Conta).SubItems(6).Text & _
                          "' and isnull(Talla,'')='" & lstTicket.Items(Conta).SubItems(7).Text & _
                          "' AND isnull(GrupoColores,'')='" & lstTicket.Items(Conta).SubItems(8).Text & _
                          "' AND isnull(Color,'')='" & lstTicket.Items(Conta).SubItems(9).Text & "'")

                End If

                ' The same DataSet is reused for every line, so it is emptied before the next
                ' query.
                Tabla.Clear()

            End If

        Next

    End Sub

    ''' <summary>
    ''' Adds one line to lstTicket after the stock checks, then refreshes the running total through
    ''' Calcular. Each line holds, in order: quantity, concept, unit price, line total, article
    ''' code, warehouse, size group, size, colour group, colour and current list price.
    ''' RegularStock, Calcular and the ticket printers read these positions by index.
    ''' </summary>
    Public Sub AñadirLinTicket(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, ByVal GrupoColores As String, ByVal Color As String, ByVal ConceptoManual As Boolean)

        Dim Tabla As New DataSet
        Dim q As ListViewItem
        Dim PVP, Stock, StockReservado As Double

        ' A list that already holds 100 lines takes no more here, so the sale has to be completed
        ' first.
        If lstTicket.Items.Count = 100 Then
            MsgBox("NO SE PUEDEN AÑADIR MAS DE 98 CONCEPTOS EN UN TICKET" & vbCrLf & "REALIZA LA VENTA Y AÑADA EL RESTO DE CONCEPTOS EN OTRO TICKET", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ConsultaSQL("SELECT * FROM Stock WHERE CodArticulo='" & CodArticulo & "'" & _
                              " AND CodAlmacen='" & CodAlmacen & "'" & _
                              " AND isnull(GrupoTallas,'')='" & GrupoTallas & "'" & _
                              " AND isnull(Talla,'')='" & Talla & "'" & _
                              " AND isnull(GrupoColores,'')='" & GrupoColores & "'" & _
                              " AND isnull(Color,'')='" & Color & "'", Tabla, 20)
        ' With no stock row, Stock stays 0, so any positive quantity raises the no-stock warning
        ' below.
        If Tabla.Tables(0).Rows.Count > 0 Then Stock = ExtraeCampo(Tabla.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy")

        ' Unsold gift-list entries for the same article, size and colour are counted as stock
        ' already reserved.
        ConsultaSQL("SELECT count(*) as Cantidad FROM detalleLista WHERE CdArticulo='" & CodArticulo & "'" & _
           "  AND GTalla='" & GrupoTallas & _
           "' AND Talla='" & Talla & _
           "' AND GColor='" & GrupoColores & _
           "' AND Color='" & Color & _
           "' and vendido=0", Tabla, 20)
        If Tabla.Tables(0).Rows.Count > 0 Then StockReservado = ExtraeCampo(Tabla.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy")

        ' A non-numeric quantity becomes 0. Both checks below need a quantity above 0, so such a
        ' line skips the stock warnings.
        If Not IsNumeric(Cantidad) Then Cantidad = "0"

        ' Manual concepts skip the checks. The first test compares plain stock; the second also
        ' subtracts reservations. With stock 5 and 3 reserved, a quantity of 2 gives 5-2-3 = 0 and
        ' passes silently, while 3 gives -1 and asks first. Answering No leaves the ticket
        ' unchanged.
        If Not ConceptoManual Then
            If (Stock - Cantidad < 0) And (Cantidad > 0) Then
                If MsgBox("Atención: No existe stock para la talla y el color seleccionado. ¿Desea continuar de todas formas?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            ElseIf (Stock - Cantidad - StockReservado < 0) And (Cantidad > 0) Then
                If MsgBox("Atención: Existe stock pero esta reservado en una lista de regalos. ¿Desea continuar de todas formas?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' precioactual picks which of the four price columns is current. That price is kept in the
        ' last subitem, apart from the Precio charged on the line.
        ConsultaSQL("SELECT CASE Articulos.precioactual WHEN '0' THEN " & _
                           "Articulos.PVP WHEN '1' THEN Articulos.PVP1 WHEN '2' THEN " & _
                           "Articulos.PVP2 WHEN '3' THEN Articulos.PVP3 END as PVP FROM Articulos WHERE Articulos.Codarticulo='" & CodArticulo & "'", Tabla, 20)

        If Tabla.Tables(0).Rows.Count > 0 Then PVP = ExtraeCampo(Tabla.Tables(0).Rows(0)("PVP"), "", "dd/MM/yy")

        If Not IsNumeric(Precio) Then Precio = "0"

        q = lstTicket.Items.Add(Cantidad)
        q.SubItems.Add(Concepto)
        q.SubItems.Add(Format(CDbl(Precio), DecimVenta))
        ' The line total is price times quantity, so 2 at 12.50 stores 25 in DecimVenta format.
        ' Calcular sums this column.
        q.SubItems.Add(Format(CDbl(Precio) * CDbl(Cantidad), DecimVenta))

        ' A 6-character code is stored as it is, a 5-character code gets a leading space, and any
        ' other length gets empty fields. In all three cases the line ends with eleven columns.
        If Len(CodArticulo) <> 6 Then
            If Len(CodArticulo) = 5 Then
                q.SubItems.Add(" " & CodArticulo)
                q.SubItems.Add(CodAlmacen)
                q.SubItems.Add(GrupoTallas)
                q.SubItems.Add(Talla)
                q.SubItems.Add(GrupoColores)
                q.SubItems.Add(Color)
                q.SubItems.Add(PVP)
            Else
                q.SubItems.Add("")
                q.SubItems.Add("")
                q.SubItems.Add("")
                q.SubItems.Add("")
                q.SubItems.Add("")
                q.SubItems.Add("")
                q.SubItems.Add("")
            End If
        Else
            q.SubItems.Add(CodArticulo)
            q.SubItems.Add(CodAlmacen)
            q.SubItems.Add(GrupoTallas)
            q.SubItems.Add(Talla)
            q.SubItems.Add(GrupoColores)
            q.SubItems.Add(Color)
            q.SubItems.Add(PVP)
        End If

        If Comun.Ticket.Visor Then
            ' The customer display shows the concept cut to 20 characters on one line. The other
            ' line shows quantity and price in 8 plus 12 characters.
            MensajeVisor(RellenaCar2(Mid(Concepto, 1, 20), 20, " "), RellenaCar2("CAN:" & Cantidad, 8, " ") & RellenaCar2(" PVP:" & Format(CDbl(Precio), DecimVenta), 12, " "))
        End If

        q = Nothing
        Calcular()

    End Sub

    ''' <summary>
    ''' Sums the line totals in subitem 3 and writes the sum after the first 33 characters of
    ''' btnVenta's text. The label part of that text must therefore fit in those 33 characters.
    ''' </summary>
    Public Sub Calcular()

        Dim i As Integer
        Dim Importe As Double

        For i = 0 To lstTicket.Items.Count - 1
            ' Lines with this background colour add nothing. It is the same ARGB value as
            ' &HFFFFC0C0, which makes the ticket printers show such lines at 0.
            Importe = Importe + CDbl(IIf(lstTicket.Items(i).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", _
                                                                            lstTicket.Items(i).SubItems(3).Text))
        Next i

        btnVenta.Text = Mid(btnVenta.Text, 1, 33) & Format(Importe, "0.00")

    End Sub

    Private Sub btnCanVenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCanVenta.Click
        lstTicket.Items.Clear()
        ' Emptying the list resets the total in the same 33-character layout that Calcular uses.
        btnVenta.Text = Mid(btnVenta.Text, 1, 33) & "00,00"
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Removes one line, then recalculates the total. With no selection the last line goes. With a
    ''' selection the loop keeps the highest selected index, so only that line is removed even when
    ''' several are selected.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        Dim i As Integer
        Dim q As Integer

        If lstTicket.Items.Count = 0 Then Exit Sub
        If lstTicket.SelectedItems.Count <= 0 Then
            lstTicket.Items(lstTicket.Items.Count - 1).Remove()
        Else
            For i = 0 To lstTicket.Items.Count - 1
                If lstTicket.Items(i).Selected Then
                    q = i
                End If
            Next
            lstTicket.Items(q).Remove()
        End If
        Calcular()
        SetFocus2(txtBuscarCodigo)

    End Sub

    ''' <summary>
    ''' Prepares the form in this order: clock, warehouses, grid column widths, default seller,
    ''' customer display and the four filter lists. It ends with focus on the code search box.
    ''' </summary>
    Private Sub frmTPV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Vendedor As New DataSet
        Dim Registro As System.Data.DataRow

        Dim fa As DataSet
        Dim ma As DataSet
        Dim de As DataSet
        Dim te As DataSet
        Dim Familia As System.Data.DataRow
        Dim Marca As System.Data.DataRow
        Dim Depto As System.Data.DataRow
        Dim Temporada As System.Data.DataRow

        ActCambios.Enabled = True

        btnVendedor.Text = "   VENDEDOR(F1):"

        lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")

        ActualizarAlmacenes("")

        ' Here Tabla is the form's grid, not a DataSet, and these values set the widths of its six
        ' columns.
        Tabla.ColWidth(0) = 300
        Tabla.ColWidth(1) = 800
        Tabla.ColWidth(2) = 2500
        Tabla.ColWidth(3) = 880
        Tabla.ColWidth(4) = 880
        Tabla.ColWidth(5) = 880

        Tabla.RowSel = 0

        'carga vendedor por defecto
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios WHERE Defecto='1'", Vendedor, 20)

        ' If several users are marked as default, the loop keeps the last one read. If none is,
        ' the seller button is clicked so that a seller is chosen.
        If Vendedor.Tables(0).Rows.Count > 0 Then

            For Each Registro In Vendedor.Tables(0).Rows
                CodVendedor = ExtraeCampo(Registro(0), "", "dd/MM/yy")
                NomVendedor = ExtraeCampo(Registro(1), "", "dd/MM/yy")
            Next

            ' The prefix "   VENDEDOR(F1): " is 17 characters long. That is why the ticket
            ' printers read the seller from position 18 of this text.
            btnVendedor.Text = "   VENDEDOR(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 33)
            ' "VENTA Nº: " is 10 characters long, which matches the ticket printers reading the
            ' number from position 11.
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()

            CargaVendedor(CodVendedor)
            Calcular()

        Else
            btnVendedor.PerformClick()
        End If

        If Ticket.Visor Then
            ' The port comes from the fourth character of PuertoVisor, the digit in a value such
            ' as COM2. The six BorrarVisor codes are then sent as characters to clear the display.
            ComVisor.CommPort = TextoNumerico(Mid(Ticket.PuertoVisor, 4, 1), "1", -1)
            ComVisor.PortOpen = True
            ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)
            Windows.Forms.Application.DoEvents()
        End If

        ' BloqProductos stays True while the four filter lists are filled. Each list starts on the
        ' all-entries item, which is added before the rows.
        BloqProductos = True

        fa = New DataSet
        ConsultaSQL("SELECT Familia FROM Familias ORDER BY Familia", fa, 20)
        cmbFamilia.Items.Add("<TODAS>")
        For Each Familia In fa.Tables(0).Rows
            cmbFamilia.Items.Add(ExtraeCampo(Familia("Familia"), "", "dd/MM/yy"))
        Next Familia
        cmbFamilia.SelectedIndex = 0
        fa.Clear()

        ma = New DataSet
        ConsultaSQL("SELECT Marca FROM Marcas ORDER BY Marca", ma, 20)
        cmbMarca.Items.Add("<TODAS>")
        For Each Marca In ma.Tables(0).Rows
            cmbMarca.Items.Add(ExtraeCampo(Marca("Marca"), "", "dd/MM/yy"))
        Next Marca
        cmbMarca.SelectedIndex = 0
        ma.Clear()

        de = New DataSet
        ConsultaSQL("SELECT Departamento FROM Departamentos ORDER BY Departamento", de, 20)
        cmbDepto.Items.Add("<TODOS>")
        For Each Depto In de.Tables(0).Rows
            cmbDepto.Items.Add(ExtraeCampo(Depto("Departamento"), "", "dd/MM/yy"))
        Next Depto
        cmbDepto.SelectedIndex = 0
        de.Clear()

        te = New DataSet
        ConsultaSQL("SELECT Temporada FROM Temporadas ORDER BY Temporada", te, 20)
        cmbTemporada.Items.Add("<TODAS>")
        For Each Temporada In te.Tables(0).Rows
            cmbTemporada.Items.Add(ExtraeCampo(Temporada("Temporada"), "", "dd/MM/yy"))
        Next Temporada
        cmbTemporada.SelectedIndex = 0
        te.Clear()

        BloqProductos = False

        Windows.Forms.Application.DoEvents()
        SetFocus2(txtBuscarCodigo)

    End Sub

    ''' <summary>
    ''' Refreshes the clock text on every tick. IniTPV makes the first tick after it is set move
    ''' focus to the code search box, once.
    ''' </summary>
    Private Sub ActCambios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActCambios.Tick

        lbFechaHora.Text = UCase(Format(Now, "dddd     dd/MM/yy   HH:mm"))

        If IniTPV Then
            SetFocus2(txtBuscarCodigo)
            IniTPV = False
        End If

    End Sub

    Private Sub lstProductos_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles lstProductos.ChangeUICues

    End Sub

    ''' <summary>
    ''' Shows the chosen article's details from Articulos, using the code in subitem 1 of the
    ''' selected product. It also swaps the last-sale panel for the article panel and clears the
    ''' last-sale figures.
    ''' </summary>
    Private Sub lstProductos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProductos.SelectedIndexChanged

        Dim Datos As New DataSet
        Dim Reg As DataRow

        If lstProductos.SelectedItems.Count > 0 Then

            lblCdArticulo.Text = lstProductos.SelectedItems(0).SubItems(1).Text

            ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN " & _
               "PVP WHEN '1' THEN PVP1 WHEN '2' THEN " & _
               "PVP2 WHEN '3' THEN PVP3 END as PVP" & _
               ",Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.GrupoColores FROM Articulos WHERE Articulos.CodArticulo='" & lblCdArticulo.Text & "'", Datos, 20)

            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Reg In Datos.Tables(0).Rows

                    lbArticulo.Text = Trim(ExtraeCampo(Reg("Nombre"), "", "dd/MM/yy"))
                    lbPrecio.Text = ExtraeCampo(Reg("PVP"), "", "dd/MM/yy")
                    lbDescripcion.Text = ExtraeCampo(Reg("Descripcion"), "", "dd/MM/yy")
                    lbCodBarras.Text = ExtraeCampo(Reg("CodigoBarras"), "", "dd/MM/yy")
                    ' Each button turns brown when the article asks for that value at sale time,
                    ' and navy otherwise.
                    If ExtraeCampo(Reg("PedirCantidad"), False, "dd/MM/yy") Then btnCantidad.BackColor = Color.Brown Else btnCantidad.BackColor = Color.Navy
                    If ExtraeCampo(Reg("PedirPrecio"), False, "dd/MM/yy") Then btnModificar.BackColor = Color.Brown Else btnModificar.BackColor = Color.Navy
                    If ExtraeCampo(Reg("PedirDescripcion"), False, "dd/MM/yy") Then btnDescripcion.BackColor = Color.Brown Else btnDescripcion.BackColor = Color.Navy
                    txtBuscarCodigo.Text = lbCodBarras.Text
                    lbRefFab.Text = ExtraeCampo(Reg("RefFab"), "", "dd/MM/yy")
                    txtObservaciones.Text = ExtraeCampo(Reg("Observaciones"), "", "dd/MM/yy")

                    ' Only in TPV version 2 does the article's UsarTallas flag choose between the
                    ' grid and the sizes panel. Exactly one of the two is shown.
                    If VersionTPV = 2 Then
                        lblTalla.Text = ""

                        Tabla.Visible = Not ExtraeCampo(Reg("UsarTallas"), False, "dd/MM/yy")
                        PanelTallas.Visible = ExtraeCampo(Reg("UsarTallas"), False, "dd/MM/yy")
                        lblGrupoTallas.Text = ExtraeCampo(Reg("GrupoTallas"), "", "dd/MM/yy")
                        lblGrupoColores.Text = ExtraeCampo(Reg("GrupoColores"), "", "dd/MM/yy")

                    End If

                    ' An empty or zero quantity is reset to 1, and a quantity already typed is
                    ' kept.
                    If Val(txtCantidad.Text) = 0 Then txtCantidad.Text = "1"

                    CantidadInd = False

                Next
            End If

            gbUltimaVenta.Visible = False
            gbArticulo.Visible = True

            lblTotalUltima.Text = ""
            lbEntregaEfectivo.Text = ""
            lbEntregaTarjeta.Text = ""

            lblDevolucion.Text = ""

            ' The warehouse list is refreshed for this article; at load it was called with an
            ' empty code.
            ActualizarAlmacenes(lstProductos.SelectedItems(0).SubItems(1).Text)

            btnPasar.Visible = True

        End If

    End Sub

End Class
