' Manages the sale lines of the ticket grid lstTicket1: adding a priced line, removing or clearing
' lines, recomputing totals, and taking stock out once the sale is made. AñadirLinTicket finds a
' reference price from the article, from an own-code price line or from the selected client's
' tariff. It works out the line discount against the price charged, writes the row and then calls
' Calcular. Calcular also runs after a removal or a cancellation, and rebuilds the ticket total
' and the amount shown on btnVenta. RegularStock later walks the same rows and depends on how
' AñadirLinTicket stored the article codes. The loops stop at Rows.Count - 2 because the grid
' keeps a trailing new-row placeholder.
Imports System.Math

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form


#Region "Declaraciones"

#End Region


#Region "Rutina que actualiza el stock de cada articulo del lstticket al final de generar una factura"
    ''' <summary>
    ''' For every ticket row with an article code, lowers the matching stock row by the line
    ''' quantity, keyed by article, warehouse, size group and size. A negative quantity, as on a
    ''' return, raises stock instead. For example, stock 10 and quantity 3 gives 7, while quantity
    ''' -2 gives 12.
    ''' </summary>
    Public Sub RegularStock()
        Dim r As DataSet = New DataSet
        Dim rs As DataSet


        For i As Integer = 0 To lstTicket1.Rows.Count - 2


            Dim lista() As String
            Dim Compuesto As Boolean
            ' Codes are trimmed before measuring, so the five-character codes that AñadirLinTicket
            ' stores with a leading space also count. Free-text lines, whose code is blank, are
            ' skipped.
            If Len(Trim(lstTicket1.Rows(i).Cells("cCodArticulo1").Value)) = 6 Or Len(Trim(lstTicket1.Rows(i).Cells("cCodArticulo1").Value)) = 5 Then
                'Lo primero que hay que hacer es mirar si este articulo es compuesto
                '---------------------------------------------------------------------------
                ConsultaSQL("Select * from articulos where codarticulo='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodArticulo1").Value) & "'", r)
                Compuesto = False
                If (r.Tables(0).Rows.Count > 0) Then
                    Compuesto = ExtraeCampo(r.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                    ' LstCompuesto holds component entries separated by "|", each one written as
                    ' component code, "$", component quantity.
                    lista = ExtraeCampo(r.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
                End If
                If Compuesto = False Then
                    'solo modificamos stock si es articulo simple
                    '---------------------------------------------------------
                    'miramos a ver si el articulo esta dado de alta en stock
                    ConsultaSQL("select * from stock where codarticulo='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodArticulo1").Value) & "' and codalmacen='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value) & "' AND isnull(GrupoTallas,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value) & "' AND isnull(Talla,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cTalla1").Value) & "'", rs)
                    ' With no stock row yet, one is created that holds the negative of the sold
                    ' quantity, so selling 3 of an unstocked article leaves -3.
                    If rs.Tables(0).Rows.Count = 0 Then
                        Dim Stock As Decimal = -1 * CDec(lstTicket1.Rows(i).Cells("cCantidad1").Value)
                        ' Str formats the decimal with a period separator whatever the regional
                        ' settings are, which keeps the SQL literal the same on every machine.
                        EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla) values ('" & TextoSQL(lstTicket1.Rows(i).Cells("cCodArticulo1").Value) & "','" & TextoSQL(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value) & "','" & Str(Stock) & "','" & TextoSQL(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value) & "','" & TextoSQL(lstTicket1.Rows(i).Cells("cTalla1").Value) & "')", True)

                    Else
                        'si existe le restamos o le sumamos de stock dependiendo de si la cantidad es posutiva o negativa
                        Dim Stock As Decimal = rs.Tables(0).Rows(0).Item("Cantidad") - CDec(lstTicket1.Rows(i).Cells("cCantidad1").Value)
                        EjecutaSQL("update stock set cantidad='" & Str(Stock) & "' where " & "codarticulo='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodArticulo1").Value) & "' and codalmacen='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value) & "' and isnull(GrupoTallas,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value) & "' and isnull(Talla,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cTalla1").Value) & "'", True)

                    End If
                Else
                    Dim Codigo As String
                    Dim Cantidad As String
                    Dim Linea As String
                    ' Each component is reduced by the line quantity times its own quantity. For
                    ' example, a line quantity of 2 and a component entry with quantity 3 take 6
                    ' from that component's stock. Components use the warehouse, size group and
                    ' size of the ticket line.
                    For Each Linea In lista
                        If Linea <> "" Then
                            Codigo = Linea.Split("$")(0)
                            Cantidad = Linea.Split("$")(1)
                            ConsultaSQL("select * from stock where codarticulo='" & TextoSQL(Codigo) & "' and codalmacen='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value) & "' AND isnull(GrupoTallas,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value) & "' AND isnull(Talla,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cTalla1").Value) & "'", rs)
                            If rs.Tables(0).Rows.Count = 0 Then
                                Dim Stock As Decimal = -1 * CDec(lstTicket1.Rows(i).Cells("cCantidad1").Value) * Cantidad
                                EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla) values ('" & TextoSQL(Codigo) & "','" & TextoSQL(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value) & "','" & Str(Stock) & "','" & TextoSQL(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value) & "','" & TextoSQL(lstTicket1.Rows(i).Cells("cTalla1").Value) & "')", True)
                            Else
                                'si existe le restamos o le sumamos de stock dependiendo de si la cantidad es posutiva o negativa
                                Dim Stock As Decimal = rs.Tables(0).Rows(0).Item("Cantidad") - (CDec(lstTicket1.Rows(i).Cells("cCantidad1").Value) * Cantidad)
                                EjecutaSQL("update stock set cantidad='" & Str(Stock) & "' where " & "codarticulo='" & TextoSQL(Codigo) & "' and codalmacen='" & TextoSQL(lstTicket1.Rows(i).Cells("cCodAlmacen1").Value) & "' and isnull(GrupoTallas,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cGrupoTallas1").Value) & "' and isnull(Talla,'')='" & TextoSQL(lstTicket1.Rows(i).Cells("cTalla1").Value) & "'", True)
                            End If
                        End If
                    Next
                End If
                rs.Clear()
            End If
        Next

    End Sub
#End Region

#Region "Rutina que añade una linea a el lstTicket1"
    ''' <summary>
    ''' Appends one ticket line and returns its row index. When the ticket is full it shows a
    ''' warning and returns the default 0 without adding a row. Precio is the price charged, and
    ''' Precio2 becomes the reference price that the discount is measured against.
    ''' </summary>
    Public Function AñadirLinTicket(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, ByVal CodPrecio As String, ByVal ValorIva As Decimal, ByVal ValorRecargo As Decimal) As Integer
        'la cantidad siempre se pasa como cadena vacia o como una cantidad positiva, para contemplar las dos variantes
        'cuando se mete la cantidad manual y cuando se mete con el EAN en la misma cadena del articulo, 
        'en el primer caso se aplica directamente el precio, dto,... que viene en los otros parametros, en el segundo caso,
        'al venir la cantidad en la misma cadena del articulo, cuando se pasa aew esta funcion la cantidad vendra vacia y 
        'habra que buscar el precio, dto, ..., del articulo y aplicarle la cantidad despues del articulo
        Const max_articulos As Integer = 100
        Dim r As DataSet = New DataSet
        Dim dra As DataSet = New DataSet
        Dim Dto As Decimal
        Dim Precio2 As Decimal

        'si el numero de articulos en el ticket llega a 99, no permitimos meter mas, ya que daria problemas a la 
        'hora de imprimir factura
        If lstTicket1.Rows.Count = max_articulos Then
            ' The check fires when Rows.Count reaches 100, a count that includes the new-row
            ' placeholder. The message shows max_articulos - 2.
            MsgBox("NO SE PUEDEN AÑADIR MAS DE " & max_articulos - 2 & " CONCEPTOS EN UN TICKET" & vbNewLine & "REALICE LA VENTA Y AÑADA EL RESTO DE CONCEPTOS EN OTRO TICKET", MsgBoxStyle.Exclamation)
            Exit Function
        End If
        ' In version 4, a chosen own price code takes its PVP from PreciosArticulos for the
        ' article in lblCdArticulo, and the first column holds that price.
        If VersionTPV = 4 And CodPrecio <> "" Then
            ' This branch reads the price line of the chosen own code (CodPrecio) of the article
            ' shown in lblCdArticulo, not of the CodArticulo argument, and takes its PVP.
            ConsultaSQLParametros("SELECT TOP 1 PVP,CodPropio,TipoIvaVenta FROM PreciosArticulos WHERE CodArticulo=@CodArticulo AND CodPropio=@CodPrecio", dra, _
                                  New SqlClient.SqlParameter("@CodArticulo", "" & lblCdArticulo.Text), New SqlClient.SqlParameter("@CodPrecio", CodPrecio))
            If dra.Tables(0).Rows.Count > 0 Then
                Precio2 = ExtraeCampo(dra.Tables(0).Rows(0).Item(0), False, "dd/MM/yy")
            End If
        Else

            ' Otherwise the article's precioactual flag chooses which of PVP, PVP1, PVP2 or PVP3
            ' becomes the reference price.
            ConsultaSQL("SELECT CASE Articulos.precioactual WHEN '0' THEN Articulos.PVP WHEN '1' THEN Articulos.PVP1 WHEN '2' THEN Articulos.PVP2 WHEN '3' THEN Articulos.PVP3 END as PVP FROM Articulos WHERE Articulos.Codarticulo='" & TextoSQL(CodArticulo) & "'", r)
            If r.Tables(0).Rows.Count > 0 Then
                Precio2 = ExtraeCampo(r.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
            End If
        End If

        ' With a client selected, the client's TarifaDefecto chooses the tariff, falling back to
        ' the article's own flag when it is NULL. This overrides both branches above.
        If btnCliente.Tag <> "" Then
            ConsultaSQL("SELECT CASE isnull(Clientes.TarifaDefecto,Articulos.precioactual) " & _
                        " WHEN '0' THEN Articulos.PVP " & _
                        "WHEN '1' THEN Articulos.PVP1 " & _
                        "WHEN '2' THEN Articulos.PVP2 " & _
                        "WHEN '3' THEN Articulos.PVP3 " & _
                        "END as PVP " & _
                        " FROM Clientes CROSS JOIN  Articulos WHERE Clientes.NCliente='" & TextoSQL(btnCliente.Tag) & "' and Articulos.Codarticulo='" & TextoSQL(CodArticulo) & "'", r)
            If r.Tables(0).Rows.Count > 0 Then
                Precio = ExtraeCampo(r.Tables(0).Rows(0).Item("PVP"), "", "dd/MM/yy")
                ' Because Precio and Precio2 are now equal, the discount works out as 0 for client
                ' sales.
                Precio2 = Precio
            End If
        End If
        ' A non-numeric price is turned into "0" before any CDec below can fail on it.
        If Not IsNumeric(Precio) Then Precio = "0"
        If Precio2 > 0 Then
            ' The discount is the percentage of the reference price that is not charged. For
            ' example, a reference of 20 and a charge of 15 give 100 * 5 / 20 = 25. A zero
            ' reference skips the division.
            Dto = (100 * (Precio2 - CDec(Precio))) / Precio2
        Else
            Dto = 0
        End If

        ' The round trip through Format rounds the reference price to two decimals.
        Precio2 = Format(Precio2, "0.00")
        ' For a free-text line with no article and no price, the reference price falls back to the
        ' charged price, so cPrecio1 is not left at zero.
        If Precio2 = 0 And CodArticulo = "" Then
            Precio2 = Precio
        End If

        If Not IsNumeric(Cantidad) Then Cantidad = "0"
        ' Rows.Add fills the first column with the quantity and puts the row just above the
        ' placeholder, which is why the row at Count - 2 is the one written below.
        Dim i As Integer = lstTicket1.Rows.Add(Cantidad)
        lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cConcepto1").Value = Concepto
        lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cPVP1").Value = Format(CDec(Precio), DecimVenta)
        lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cImporte1").Value = Format(CDec(Precio) * CDec(Cantidad), DecimVenta)
        lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cPrecio1").Value = Format(Precio2, DecimVenta)
        ' Rounding away from zero turns 12.345 into 12.35.
        lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cDto1").Value = Round(Dto, 2, MidpointRounding.AwayFromZero)
        ' Six-character codes are stored as they are, five-character codes get a leading space,
        ' and any other length gets blank stock fields. RegularStock relies on this, so only the
        ' first two kinds move stock. VAT and surcharge are kept in every case.
        If Len(CodArticulo) <> 6 Then
            If Len(CodArticulo) = 5 Then
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodArticulo1").Value = " " & CodArticulo
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodAlmacen1").Value = CodAlmacen
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cGrupoTallas1").Value = GrupoTallas
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cTalla1").Value = Talla
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodPrecio1").Value = CodPrecio
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cValorIVA1").Value = ValorIva
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cValorRecargo1").Value = ValorRecargo


            Else
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodArticulo1").Value = ""
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodAlmacen1").Value = ""
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cGrupoTallas1").Value = ""
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cTalla1").Value = ""
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodPrecio1").Value = ""
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cValorIVA1").Value = ValorIva
                lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cValorRecargo1").Value = ValorRecargo

            End If
        Else
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodArticulo1").Value = CodArticulo
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodAlmacen1").Value = CodAlmacen
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cGrupoTallas1").Value = GrupoTallas
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cTalla1").Value = Talla
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cCodPrecio1").Value = CodPrecio
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cValorIVA1").Value = ValorIva
            lstTicket1.Rows(lstTicket1.Rows.Count - 2).Cells("cValorRecargo1").Value = ValorRecargo

        End If



        If Ticket.Visor = True Then
            ' The customer display gets the concept cut to 20 characters. The quantity and price
            ' are passed to RellenaCar2 with widths 8 and 12, which add up to the same 20.
            MensajeVisor(RellenaCar2(Mid(Concepto, 1, 20), 20, " "), RellenaCar2("CAN:" & Cantidad, 8, " ") & RellenaCar2(" PVP:" & Format(CDec(Precio), DecimVenta), 12, " "))
        End If
        ' Totals are recomputed at once, so the button and the labels show the new line.
        Calcular()
        Return lstTicket1.Rows.Count - 2
    End Function
#End Region

#Region "Rutina que calcula todos los totales de la factura"
    ''' <summary>
    ''' Recomputes the ticket totals from the grid and the global discount in txtDto, then writes
    ''' the results to the total labels and to the end of btnVenta's caption.
    ''' </summary>
    Public Sub Calcular()
        Dim Dto As Decimal = CDec(TextoNumerico(txtDto.Text, "0", -1))
        Dim Total, TotalBruto As Decimal

        For i As Integer = 0 To lstTicket1.Rows.Count - 2
            If Not lstTicket1.Rows(i).IsNewRow Then
                ' Rows whose back colour name matches Color.FromArgb(-16192) add 0 to the total,
                ' so they stay visible but are not charged.
                Total += CDec(IIf(lstTicket1.Rows(i).DefaultCellStyle.BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket1.Rows(i).Cells("cImporte1").Value))
                TotalBruto += Round(CDec(TextoNumerico(lstTicket1.Rows(i).Cells("cCantidad1").Value, "0", -1)) * (CDec(TextoNumerico(lstTicket1.Rows(i).Cells("cPvp1").Value, "0", -1)) - (CDec(TextoNumerico(lstTicket1.Rows(i).Cells("cPvp1").Value, "0", -1)) * Dto / 100)), 2, MidpointRounding.AwayFromZero)
            End If
        Next
        lbTotalImporte.Text = Format(Total, "0.00")
        ' The total is read back from the label, so the rest of the method works on the value
        ' rounded to two decimals.
        Dim TotNeto As Decimal = CDec(TextoNumerico(lbTotalImporte.Text, "0", -1))

        If CDbl(TextoNumerico(txtDto.Text, "0", -1)) > 0 Then
            ' The global discount applies to the whole total. For example, 50.00 with 10 gives
            ' 45.00.
            lbTotalFinal.Text = Format(Round(TotNeto * (1 - (Dto / 100)), 2, MidpointRounding.AwayFromZero), "0.00")
        Else
            lbTotalFinal.Text = CDec(lbTotalImporte.Text)
        End If

        ' The first 33 characters of the caption are kept as its fixed text, and the formatted
        ' total replaces whatever followed them.
        btnVenta.Text = Mid(btnVenta.Text, 1, 33) & Format(CDec(lbTotalFinal.Text), "0.00")

    End Sub
#End Region

#Region "Evento que se produce al cancelar la venta"
    ''' <summary>
    ''' Cancelling empties every line, recomputes the totals from an empty grid and sends the focus
    ''' back to the code search box for the next article.
    ''' </summary>
    Private Sub btnCanVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanVenta.Click
        'hay que borrar el ticket
        lstTicket1.Rows.Clear()
        btnVenta.Text = Mid(btnVenta.Text, 1, 33) & "00,00"
        Calcular()
        SetFocus2(txtBuscarCodigo)
    End Sub
#End Region

#Region "Evento que se produce al quitar una linea del ticket"
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        ' A single row can only be the placeholder, so there is nothing to remove.
        If lstTicket1.Rows.Count = 1 Then Exit Sub
        'ahora recorremos todas las filas buscando la que esta seleccionada
        '---------------------------------------------------------------------
        If lstTicket1.SelectedCells.Count <= 0 Then
            Exit Sub
        Else
            Dim Linea As Integer
            ' Linea ends up as the row of the first selected cell.
            For o As Integer = 0 To lstTicket1.Rows.Count - 2
                Linea = lstTicket1.SelectedCells(0).RowIndex
            Next

            ' The uncommitted new row cannot be removed from the grid, so selecting it does
            ' nothing.
            If Linea = lstTicket1.Rows.Count - 1 Then Exit Sub
            lstTicket1.Rows.Remove(lstTicket1.Rows(Linea))
        End If
        'para recalcular los totales de la linea y del total del ticket
        '--------------------------------------------------------------------------


        Calcular()
        ' Focus goes back to the search box, so scanning can go on right after a removal.
        SetFocus2(txtBuscarCodigo)
    End Sub
#End Region

    ''' <summary>
    ''' Turns any cell value into text and doubles its single quotes, so the value can sit inside
    ''' the '...' literals of the SQL built above.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As Object) As String
        Return Convert.ToString(Valor).Replace("'", "''")
    End Function

End Class
