' Handles the touch sales screen's main buttons, working on one ticket held in the lstTicket list
' view, whose columns are reached through the Index of their column headers. An article found by
' barcode or picked in a search dialog is added as ticket lines through AñadirLinTicket, with an
' optional price prompt and a split into paid and free units. The invoice button copies each line
' into an invoice dialog at its net price and clears the ticket once the invoice is saved. The
' customer and history buttons set form-level state: btnCliente.Tag holds the current customer,
' and RecalcularRegalos rebuilds every line's paid and free split whenever that customer changes.
' Button colours act as mode flags: a Brown btnModificar asks for a price, and a Brown
' btnPropiedades opens article properties instead of adding a line.
Imports System.Data.SqlClient
Imports System.Data

Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

#Region " Controles del Formulario originados con el Administrador de Windows Forms "

#End Region

    ''' <summary>
    ''' Resolves an article into the shared BuscaArticulo fields, adds it to the ticket for the
    ''' quantity in txtCantidad, then clears BuscaArticulo and the quantity for the next entry.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim Ds As New DataSet
        ' A salesperson counts as selected only when the btnVendedor caption has text at
        ' characters 18 and 19. Exiting here also skips the reset of btnModificar to Navy at the
        ' end of the method.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA INTRODUCIR ARTÍCULOS", MsgBoxStyle.Exclamation)
            SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If
        ' The replacement is written back into the box, so the "#" form is both searched for and
        ' left on screen.
        txtBuscarCodigo.Text = Replace(txtBuscarCodigo.Text, "·", "#")
        Dim RWarti As DataRow
        If txtBuscarCodigo.Text <> "" Then
            ' Looks first at the article's own CodigoBarras column, with quotes doubled, and only
            ' the first returned row is used.
            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE CodigoBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                BuscaArticulo.CodArticulo = ExtraeCampo(Ds.Tables(0).Rows(0).Item(0), , "dd/MM/yy")
                BuscaArticulo.Nombre = ExtraeCampo(Ds.Tables(0).Rows(0).Item(1), , "dd/MM/yy")
                BuscaArticulo.Familia = ExtraeCampo(Ds.Tables(0).Rows(0).Item(2), , "dd/MM/yy")
                BuscaArticulo.Marca = ExtraeCampo(Ds.Tables(0).Rows(0).Item(3), , "dd/MM/yy")
            Else
                ' If the main barcode gives no match, the code is looked up again among the extra
                ' barcodes in the CodigosBarras table.
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE CodigosBarras.CodigoBarras='" & Replace(txtBuscarCodigo.Text, "'", "''") & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(Ds.Tables(0).Rows(0).Item(0), , "dd/MM/yy")
                    BuscaArticulo.Nombre = ExtraeCampo(Ds.Tables(0).Rows(0).Item(1), , "dd/MM/yy")
                    BuscaArticulo.Familia = ExtraeCampo(Ds.Tables(0).Rows(0).Item(2), , "dd/MM/yy")
                    BuscaArticulo.Marca = ExtraeCampo(Ds.Tables(0).Rows(0).Item(3), , "dd/MM/yy")
                Else
                    ' Clearing CodArticulo when nothing is found makes the check below skip the
                    ' add step. CodBarras and CodPropio are also cleared here, although the found
                    ' branches never set them.
                    BuscaArticulo.CodArticulo = ""
                    BuscaArticulo.Nombre = ""
                    BuscaArticulo.Familia = ""
                    BuscaArticulo.Marca = ""
                    BuscaArticulo.CodBarras = ""
                    BuscaArticulo.CodPropio = ""
                    If txtBuscarCodigo.Text <> "" Then
                        MsgBox("No existe el Articulo Especificado", MsgBoxStyle.Information)
                        SetFocus2(txtBuscarCodigo)
                    End If
                End If
            End If
        Else
            ' With an empty box a search dialog opens, set to hide discontinued articles. Nothing
            ' here sets BuscaArticulo on this branch, so the check below reads whatever the dialog
            ' left there.
            Dim CBusArti As New frmBusArt1
            CBusArti.Owner = Me
            CBusArti.Descatalogados = False
            CBusArti.ShowDialog()
        End If

        'Comprueba si se ha seleccionado un articulo en la busqueda
        If BuscaArticulo.CodArticulo <> "" Then

            ' Five-character codes get a leading space, so "12345" becomes " 12345" before it is
            ' used in the query below.
            If Len(BuscaArticulo.CodArticulo) = 5 Then BuscaArticulo.CodArticulo = " " & BuscaArticulo.CodArticulo

            ' In properties mode the article's properties dialog is shown instead, and no ticket
            ' line is added.
            If btnPropiedades.BackColor.Name = "Brown" Then
                Dim InsPropiedades As New TPV.dlgPropiedadesArtPub
                InsPropiedades.Owner = Me
                InsPropiedades.lblCdArticulo.Text = BuscaArticulo.CodArticulo
                InsPropiedades.ShowDialog()

            Else

                ' The CASE picks which of the four price columns is current for this article. A
                ' precioactual other than '0' to '3' gives a NULL PVP.
                ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.Impuestos as Impuestos FROM Articulos WHERE Articulos.CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", Ds)

                If Ds.Tables(0).Rows.Count > 0 Then
                    'Recupera los Datos del Articulo
                    For Each RWarti In Ds.Tables(0).Rows
                        Dim Cantidad As Double, Codigo As String, Nombre As String, Precio As String
                        Dim Impuesto As Double
                        Dim Regalar As Integer

                        ' An empty or non-numeric quantity box counts as 1.
                        Cantidad = TextoNumerico(txtCantidad.Text, "1")
                        Impuesto = 0

                        Codigo = ExtraeCampo(RWarti.Item("CodArticulo"), , "dd/MM/yy")
                        Nombre = ExtraeCampo(RWarti.Item("Nombre"), , "dd/MM/yy")
                        Precio = ExtraeCampo(RWarti.Item("PVP"), , "dd/MM/yy")
                        Impuesto = ExtraeCampo(RWarti.Item("Impuestos"), 0, "dd/MM/yy")


                        ' An article flagged PedirPrecio turns price-modify mode on for this add.
                        ' A Brown colour the user had already set stays Brown.
                        If ExtraeCampo(RWarti.Item("PedirPrecio"), False, "dd/MM/yy") And btnModificar.BackColor.Name = "Navy" Then
                            btnModificar.BackColor = Color.Brown

                        End If
                        If btnModificar.BackColor.Name = Color.Brown.Name Then
                            Dim dlgModPrecio As New dlgModPrecio
                            dlgModPrecio.Owner = Me
                            dlgModPrecio.txtPrecio.Text = Precio
                            dlgModPrecio.ShowDialog()
                            If dlgModPrecio.Aceptar = True Then
                                ' When the dialog is accepted and its text box holds a number, the
                                ' price is taken from the dialog's lblPrecio label.
                                If IsNumeric(dlgModPrecio.txtPrecio.Text) Then Precio = dlgModPrecio.lblPrecio.Text
                            End If
                        End If

                        Regalar = 0

                        ' Gifts are counted only when a customer is set. CalcularRegalo is asked
                        ' once for each unit, with the unit's ordinal i and the current line
                        ' count. The Double limit converts to Integer by rounding, so a quantity
                        ' of 2.6 gives 3 checks.
                        If btnCliente.Tag <> "" Then
                            For i As Integer = 1 To Cantidad
                                If CalcularRegalo(Codigo, btnCliente.Tag, lstTicket.Items.Count, i) = True Then
                                    Regalar += 1

                                End If
                            Next
                        End If

                        ' The paid and free units go on separate lines. For example, a quantity of
                        ' 3 with 2 gifted units gives one paid line of 1 and one free line of 2.
                        If (Cantidad - Regalar) > 0 Then
                            AñadirLinTicket(Cantidad - Regalar, Nombre, Precio, Codigo, AlmacenDefecto, "", "", "", Impuesto)
                        End If


                        If Regalar > 0 Then
                            AñadirLinTicket(Regalar, Nombre, Precio, Codigo, AlmacenDefecto, "", "", "", Impuesto)
                            ' The last ticket item is treated as the free line just added and is
                            ' marked as not charged.
                            NoCobrarLinea(lstTicket.Items.Count - 1)
                        End If
                        Calcular()

                        ' The quantity box and the CantidadInd flag go back to their defaults
                        ' after each row, so the next article starts from a quantity of 1.
                        txtCantidad.Text = 1
                        CantidadInd = False
                        SetFocus2(txtBuscarCodigo)
                    Next

                Else

                End If
            End If

            ' Clearing the fields stops a later click from reusing this article. CodBarras and
            ' CodPropio are left as they were.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""

        Else
        End If
        ' This resets on every path past the salesperson check, so price-modify mode lasts for a
        ' single add.
        btnModificar.BackColor = Color.Navy

    End Sub

    ''' <summary>
    ''' Turns the current ticket into an invoice, using either a single-rate invoice dialog or one
    ''' that breaks VAT down by rate.
    ''' </summary>
    Private Sub btnFactura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFactura.Click
        ' The sale total is read from character 33 of the btnVenta caption onward. A zero total
        ' exits with no message.
        If CDbl(Mid(btnVenta.Text, 33)) = 0 Then Exit Sub

        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim NombreIva As String
        Dim PreciosIvaIncluido As String
        Dim Exito As Boolean = False
        Dim c As Integer
        Dim ValorIva As Double
        Dim DesglosarIva As Boolean = False
        NombreIva = ""
        PreciosIvaIncluido = ""

        ' ConfigTPV.IvaUnico decides which dialog is used. Both branches fill their dialog's Tabla
        ' with one row per ticket line.
        If ConfigTPV.IvaUnico Then
            'Formulario Para Crear una nueva Factura
            'Creamos los datos para la factura
            Dim Factura As New dlgNuevaFactura
            Factura.Owner = Me
            Factura.FacturaTPV = True
            ' Nueva is called before any rows are added to the dialog's table.
            Factura.Nueva()

            For c = 0 To lstTicket.Items.Count - 1
                If lstTicket.Items(c).SubItems(cValorIva.Index).Text = "" Then
                    ' A line with no VAT rate stored is taken at 16 percent. A non-numeric rate
                    ' also falls back to 16 through TextoNumerico.
                    ValorIva = 16
                Else
                    ValorIva = TextoNumerico(lstTicket.Items(c).SubItems(cValorIva.Index).Text, "16")
                End If

                ' Despite the variable names, the price and amount are both taken out of VAT. For
                ' example, a price of 11.60 at 16 percent gives 11.60 / 1.16 = 10.00, formatted
                ' with DecimVenta.
                PreciosIvaIncluido = Format(CDbl(lstTicket.Items(c).SubItems(lstPrecio.Index).Text) / (1 + ValorIva / 100), DecimVenta)
                NombreIva = Format(CDbl(lstTicket.Items(c).SubItems(lstImporte.Index).Text) / (1 + ValorIva / 100), DecimVenta)
                ' The row's first cell is empty, followed by quantity, concept, size, net price, a
                ' blank, net amount, article code, size group, warehouse and a final blank.
                With Factura.Tabla.Items.Add("")
                    .SubItems.Add(lstTicket.Items(c).SubItems(lstCantidad.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(lstConcepto.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cTalla.Index).Text)
                    .SubItems.Add(PreciosIvaIncluido)
                    .SubItems.Add("")
                    .SubItems.Add(Format(TextoNumerico(NombreIva, "0"), DecimVenta))
                    .SubItems.Add(lstTicket.Items(c).SubItems(cCodArticulo.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cGrupoTallas.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cCodAlmacen.Index).Text)
                    .SubItems.Add("")
                End With


            Next

            Factura.ShowDialog()
            ' The ticket is cleared below only if the dialog reports that the invoice was saved.
            Exito = Factura.Guardada

        Else
            Dim DsArt As New DataSet
            Dim TextoIva As String
            Dim TDv As DataView
            ' The VAT types are read once and then filtered for each ticket line through the
            ' DataView.
            ConsultaSQL("SELECT * from TiposIva", DsArt)

            TDv = New DataView(DsArt.Tables(0))

            Dim FacturaIvaDesglosado As New dlgNuevaFacturaDesgloseIVA
            FacturaIvaDesglosado.Owner = Me
            FacturaIvaDesglosado.FacturaTPV = True
            FacturaIvaDesglosado.Nueva()


            For c = 0 To lstTicket.Items.Count - 1
                If lstTicket.Items(c).SubItems(cValorIva.Index).Text = "" Then
                    ValorIva = 16
                Else
                    ValorIva = TextoNumerico(lstTicket.Items(c).SubItems(cValorIva.Index).Text, "16")
                End If
                ' Str always writes the rate with a period as the decimal separator, whatever the
                ' culture. Only types with Recargo '0' are matched.
                TDv.RowFilter = "Valor='" & Str(ValorIva) & "' AND Recargo='0'"

                ' The first matching type's description is shown on the row. With no match the row
                ' gets an empty VAT text.
                If TDv.ToTable.Rows.Count > 0 Then
                    TextoIva = ExtraeCampo(TDv.ToTable.Rows(0).Item("Descripcion"), "", "dd/MM/yy")
                Else
                    TextoIva = ""
                End If
                PreciosIvaIncluido = Format(CDbl(lstTicket.Items(c).SubItems(lstPrecio.Index).Text) / (1 + ValorIva / 100), DecimVenta)
                NombreIva = Format(CDbl(lstTicket.Items(c).SubItems(lstImporte.Index).Text) / (1 + ValorIva / 100), DecimVenta)
                With FacturaIvaDesglosado.Tabla.Items.Add("")
                    .SubItems.Add(lstTicket.Items(c).SubItems(lstCantidad.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(lstConcepto.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cTalla.Index).Text)
                    .SubItems.Add(PreciosIvaIncluido)
                    .SubItems.Add("")
                    .SubItems.Add(Format(TextoNumerico(NombreIva, "0"), DecimVenta))
                    .SubItems.Add(TextoIva)
                    ' This dialog's row also carries the VAT description and the line's original
                    ' gross amount after the net amount.
                    .SubItems.Add(lstTicket.Items(c).SubItems(lstImporte.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cCodArticulo.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cGrupoTallas.Index).Text)
                    .SubItems.Add(lstTicket.Items(c).SubItems(cCodAlmacen.Index).Text) : .SubItems.Add("")
                End With
            Next
            FacturaIvaDesglosado.ShowDialog()
            Exito = FacturaIvaDesglosado.Guardada

        End If


        If Exito = True Then

            ' Keeps the first 33 characters of the caption and writes a zero total after them.
            btnVenta.Text = Mid(btnVenta.Text, 1, 33) & "00,00"

            'Borrar
            lstTicket.Items.Clear()

            ' Takes a new ticket number and reports any error left in the Err object.
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If

        End If

        SetFocus2(txtBuscarCodigo)

    End Sub

    ''' <summary>
    ''' Opens the invoice search dialog modally, and nothing is read back from it.
    ''' </summary>
    Private Sub btnBuscarFac_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarFac.Click

        Dim dlgBusFac = New dlgBuscarFactura2
        dlgBusFac.Owner = Me
        dlgBusFac.ShowDialog()

    End Sub

    Private Sub btnAgenda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgenda.Click

        Dim dlgAgen = New dlgAgenda
        dlgAgen.Owner = Me
        dlgAgen.ShowDialog()

    End Sub


    ''' <summary>
    ''' Lets the user pick a customer treatment. It stores the customer, treatment and comment in
    ''' form-level fields and can load that treatment's articles into the ticket.
    ''' </summary>
    Private Sub btnHistorial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistorial.Click

        Dim objformulario As New dlgHistorialCliente
        Dim cantidadPrueba As Double
        Dim nombrePrueba, codiArticulo As String
        Dim dsPrueba As DataSet
        Dim rwPrueba As DataRow
        Dim impuestosPrueba As Double
        Dim PVPPrueba As Double

        objformulario.Owner = Me
        objformulario.ShowDialog()

        If objformulario.NCliente <> "" Then
            ' The test is on NCliente, but the value stored is codCliente.
            NClienteTratamientoTicket = objformulario.codCliente
        Else
            NClienteTratamientoTicket = ""
        End If

        If objformulario.codTratamiento <> "" Then
            NTratamientoTicket = objformulario.codTratamiento
        Else
            NTratamientoTicket = ""
        End If

        If objformulario.Comentario <> "" Then
            ComentarioHistorial = objformulario.Comentario
        Else
            ComentarioHistorial = ""
        End If

        ' The first SELECT lists the treatment's own articles with their Cobrar flag and current
        ' price. The UNION adds history lines for this treatment from the customer's most recent
        ' date, at their recorded price and always charged, leaving out articles already in the
        ' treatment. The date is the latest across all of the customer's history, so history lines
        ' are loaded only when that latest date has lines for this treatment.
        If objformulario.cargarTratamiento = True Then
            dsPrueba = New DataSet
            ' Sorting by orden2, then orden descending, puts the treatment articles first and the
            ' history lines after them in descending line-number order.
            ConsultaSQL("SELECT ArticulosTratamientos.Cobrar, ArticulosTratamientos.cdArticulo AS codArticulo, ArticulosTratamientos.Cantidad, Articulos.Impuestos, Articulos.Nombre, " & _
                        " CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END AS PVP, '0' as orden,'0' as orden2 " & _
                        " FROM  ArticulosTratamientos LEFT OUTER JOIN  Articulos ON Articulos.CodArticulo = ArticulosTratamientos.cdArticulo " & _
                        " WHERE (ArticulosTratamientos.cdTratamiento = '" & Replace(objformulario.codTratamiento, "'", "''") & "')" & _
                        "         union " & _
                        " SELECT '1' as cobrar, isnull(historialclientes.codArticulo,'-') AS codArticulo, historialclientes.Cantidad, Articulos.Impuestos, Articulos.Nombre, " & _
                        " historialclientes.pvphistorial AS PVP, historialclientes.nlinea as orden,'1' as orden2 " & _
                        " FROM historialclientes LEFT OUTER JOIN " & _
                        " Articulos ON Articulos.CodArticulo = historialclientes.codArticulo " & _
                        " WHERE (historialclientes.nTratamiento = '" & Replace(objformulario.codTratamiento, "'", "''") & "') and fecha =" & _
                        " (select max(fecha) from historialclientes where ncliente='" & Replace(objformulario.codCliente, "'", "''") & "')" & _
                        "   and historialclientes.ncliente=@NCliente" & _
                        "   and isnull(historialclientes.codarticulo,'-') not in" & _
                        " (SELECT isnull(ArticulosTratamientos.cdArticulo,'0000') AS codArticulo " & _
                        " FROM ArticulosTratamientos LEFT OUTER JOIN  Articulos ON Articulos.CodArticulo = ArticulosTratamientos.cdArticulo " & _
                        " WHERE (ArticulosTratamientos.cdTratamiento = '" & Replace(objformulario.codTratamiento, "'", "''") & "')) " & _
                        " order by orden2 asc,orden desc", dsPrueba, New SqlParameter("@NCliente", objformulario.codCliente))

            Dim i As Integer
            i = 0
            For Each rwPrueba In dsPrueba.Tables(0).Rows
                ' A history line with no article code is skipped, and the rows after it are still
                ' added.
                If rwPrueba("codarticulo").ToString.Trim = "-" Then Continue For
                ' A missing quantity counts as 1.
                cantidadPrueba = ExtraeCampo(rwPrueba("cantidad"), 1, "dd/MM/yy")
                nombrePrueba = ExtraeCampo(rwPrueba("nombre"), , "dd/MM/yy")
                codiArticulo = ExtraeCampo(rwPrueba("codArticulo"), , "dd/MM/yy")

                ' Articles marked as not charged are added at a price of 0.
                If ExtraeCampo(rwPrueba("cobrar"), True, "dd/MM/yy") = True Then
                    PVPPrueba = ExtraeCampo(rwPrueba("pvp"), 0, "dd/MM/yy")
                Else
                    PVPPrueba = 0
                End If

                impuestosPrueba = ExtraeCampo(rwPrueba("impuestos"), 0, "dd/MM/yy")
                If impuestosPrueba = 0 Then
                    ' A zero or missing tax is replaced by 16.
                    impuestosPrueba = 16
                End If
                If rwPrueba("codarticulo").ToString.Trim <> "-" Then
                    ' The article code is passed through RellenaCar with a length of 6 and "0"
                    ' before it goes on the ticket line.
                    AñadirLinTicket(cantidadPrueba, nombrePrueba, PVPPrueba, RellenaCar(codiArticulo, 6, "0"), AlmacenDefecto, "", "", "", impuestosPrueba)
                End If
            Next
        Else

        End If

    End Sub

    Private Sub tEsperaTabla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tEsperaTabla.Tick


    End Sub

    ''' <summary>
    ''' Sets or clears the current customer and then recalculates gifts on every ticket line.
    ''' </summary>
    Private Sub btnCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        Dim dsPuntos As New DataSet
        Dim Puntos As Decimal
        Dim buscar As New dlgBuscarCliente
        buscar.Owner = Me
        buscar.ShowDialog()

        If buscar.NCliente <> "" Then
            ' Puntos stays 0 if the customer has no row or a NULL points value.
            ConsultaSQL("Select puntos from clientes where ncliente='" & Replace(buscar.NCliente, "'", "''") & "'", dsPuntos)
            If dsPuntos.Tables(0).Rows.Count > 0 Then
                Puntos = CDec(ExtraeCampo(dsPuntos.Tables(0).Rows(0).Item("Puntos"), 0, "dd/MM/yy"))
            End If
            If Ticket.PuntosPorCantidad Then
                btnCliente.Text = "CLIENTE:" & buscar.Nombre & vbCrLf & "PUNTOS: " & Puntos
            Else
                btnCliente.Text = "CLIENTE:" & buscar.Nombre
            End If
            ' The customer code is kept in Tag, which btnAñadir_Click and RecalcularRegalos read
            ' to decide whether gifts apply.
            btnCliente.Tag = buscar.NCliente

            RecalcularRegalos()

        ElseIf btnCliente.Tag <> "" Then
            btnCliente.Text = "CLIENTE:"
            btnCliente.Tag = ""
            RecalcularRegalos()

        End If


    End Sub

    ''' <summary>
    ''' Rebuilds every ticket line's paid and free split for the customer now in btnCliente.Tag.
    ''' </summary>
    Private Sub RecalcularRegalos()
        'Recorremos la lista y comprobamos si se han introducido regalos desmarcados. En ese caso les quitamos la marca
        AgruparConceptos()

        For Each ListT As ListViewItem In lstTicket.Items
            Select Case ListT.BackColor.Name
                ' Lines whose background is that ARGB colour are passed to NoCobrarLinea again
                ' before the split is redone.
                Case Color.FromArgb(-16192).Name  'FFC0C0

                    NoCobrarLinea(ListT.Index)

            End Select
        Next

        ' Each existing line is re-split like a new add. For example, a merged line of 4 with 1
        ' gifted unit appends a charged line of 3 and a free line of 1, then the original is
        ' removed. The new lines take their concept, price, code, warehouse and VAT from the
        ' original line.
        For Each ListT As ListViewItem In lstTicket.Items
            Dim Cantidad As Double
            Dim Regalar As Integer
            ' CDbl reads the shown quantity, so a fractional quantity is kept as it is.
            Cantidad = CDbl(ListT.SubItems(lstCantidad.Index).Text)
            Regalar = 0

            If btnCliente.Tag <> "" Then
                For i As Integer = 1 To Cantidad
                    If CalcularRegalo(ListT.SubItems(cCodArticulo.Index).Text, btnCliente.Tag, lstTicket.Items.Count, i) = True Then
                        Regalar += 1
                    End If
                Next
            End If

            If (Cantidad - Regalar) > 0 Then
                AñadirLinTicket(Cantidad - Regalar, ListT.SubItems(lstConcepto.Index).Text, ListT.SubItems(lstPrecio.Index).Text, ListT.SubItems(cCodArticulo.Index).Text, ListT.SubItems(cCodAlmacen.Index).Text, "", "", "", ListT.SubItems(cValorIva.Index).Text)

            End If

            If Regalar > 0 Then
                AñadirLinTicket(Regalar, ListT.SubItems(lstConcepto.Index).Text, ListT.SubItems(lstPrecio.Index).Text, ListT.SubItems(cCodArticulo.Index).Text, ListT.SubItems(cCodAlmacen.Index).Text, "", "", "", ListT.SubItems(cValorIva.Index).Text)
                NoCobrarLinea(lstTicket.Items.Count - 1)
            End If
            ListT.Remove()
            Calcular()

        Next
    End Sub

    ''' <summary>
    ''' Merges lines that share an article code into a single line and drops the lines left at zero.
    ''' Lines with the same code but different prices are still merged.
    ''' </summary>
    Private Sub AgruparConceptos()
        Dim NumLineas As Integer
        NumLineas = lstTicket.Items.Count
        Dim CodArticulo As String

        For cont As Integer = 0 To NumLineas - 1
            CodArticulo = lstTicket.Items(cont).SubItems(cCodArticulo.Index).Text
            For Each conceptos As ListViewItem In lstTicket.Items
                If conceptos.SubItems(cCodArticulo.Index).Text = CodArticulo And conceptos.Index <> cont Then
                    With lstTicket.Items(cont).SubItems(lstCantidad.Index)
                        .Text = CDbl(.Text) + TextoNumerico(conceptos.SubItems(lstCantidad.Index).Text, "0")
                    End With
                    conceptos.SubItems(lstCantidad.Index).Text = 0

                End If
            Next
        Next

        ' Removes the lines zeroed above, leaving one line per article code.
        For Each ListT As ListViewItem In lstTicket.Items
            If CDbl(ListT.SubItems(lstCantidad.Index).Text) = 0 Then
                ListT.Remove()
            End If
        Next
    End Sub


    ''' <summary>
    ''' Clicking the quantity box passes it to FormatoTextBox with the value 6.
    ''' </summary>
    Private Sub txtCantidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.Click

        FormatoTextBox(sender, 6)
    End Sub


End Class
