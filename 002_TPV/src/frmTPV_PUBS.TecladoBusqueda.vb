' Handles the quantity keypad, the article search that adds lines to the open ticket, and the
' parking of that ticket in the database for this point-of-sale form. The digit buttons build
' txtCantidad using the shared CantidadInd flag. The search reads that quantity through
' TextoNumerico, calls AñadirLinTicket, and then resets the quantity to 1. Prices come from the
' Articulos or PreciosEnvases column picked by ListaPrecios, and a Brown btnModificar is the
' signal that a price dialog must be shown. AparcarTicket copies lstTicket into the parked tables
' inside one transaction, and it relies on the fixed-width prefixes of the lbNTicket, btnVendedor
' and btnMesa texts.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Data.Odbc

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selects the price column read by the searches: 0 picks PVP and 1 to 3 pick PVP1 to PVP3
    ''' through the SQL CASE. Any other value matches no WHEN branch, so the query returns NULL as
    ''' the price.
    ''' </summary>
    Private ListaPrecios As Integer
    ''' <summary>
    ''' Set True by the Return key handler and set back to False at the end of a completed search.
    ''' </summary>
    Private Evento As Boolean
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnPropiedades As System.Windows.Forms.Button
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.Label
    ''' <summary>
    ''' Each digit button follows the same rule. While CantidadInd is False, the first press
    ''' replaces whatever is shown and sets the flag; later presses append. For example, "1" shown,
    ''' then 4 and 2, gives "42".
    ''' </summary>
    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        If CantidadInd = False Then
            txtCantidad.Text = "4"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "4"
        End If
    End Sub
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        If CantidadInd = False Then
            txtCantidad.Text = "1"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "1"
        End If
    End Sub
    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        If CantidadInd = False Then
            txtCantidad.Text = "8"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "8"
        End If
    End Sub
    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        If CantidadInd = False Then
            txtCantidad.Text = "5"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "5"
        End If
    End Sub
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        If CantidadInd = False Then
            txtCantidad.Text = "2"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "2"
        End If
    End Sub
    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        If CantidadInd = False Then
            txtCantidad.Text = "3"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "3"
        End If
    End Sub
    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        If CantidadInd = False Then
            txtCantidad.Text = "6"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "6"
        End If
    End Sub
    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        If CantidadInd = False Then
            txtCantidad.Text = "9"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "9"
        End If
    End Sub
    ''' <summary>
    ''' Zero follows the same replace-then-append rule, so it can lead the quantity: 0 then 5 shows
    ''' "05".
    ''' </summary>
    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        If CantidadInd = False Then
            txtCantidad.Text = "0"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "0"
        End If
    End Sub
    ''' <summary>
    ''' Toggles the minus sign only on a non-empty numeric quantity, so "12" becomes "-12" and "-12"
    ''' goes back to "12". Empty or non-numeric text, including a lone "-", is replaced by "-".
    ''' CantidadInd is not touched, so the next digit replaces or appends to the sign depending on
    ''' the flag's current value.
    ''' </summary>
    Private Sub btnSigno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSigno.Click
        If Len(txtCantidad.Text) > 0 And IsNumeric(txtCantidad.Text) Then
            If Mid(txtCantidad.Text, 1, 1) <> "-" Then
                txtCantidad.Text = "-" & txtCantidad.Text
            ElseIf Len(txtCantidad.Text) > 1 Then
                txtCantidad.Text = Mid(txtCantidad.Text, 2)
            Else
                txtCantidad.Text = 1
            End If
        Else
            txtCantidad.Text = "-"
        End If
    End Sub
    ''' <summary>
    ''' Empties the quantity without resetting CantidadInd, so if the flag is already True the next
    ''' digits are appended to the empty text.
    ''' </summary>
    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        txtCantidad.Text = ""
    End Sub
    ''' <summary>
    ''' Opens the search dialog modally and takes its result from the shared
    ''' BuscaArticulo.CodArticulo; an empty code means nothing happens. A Brown btnPropiedades
    ''' switches the handler into property-viewing mode. Otherwise one ticket line is added for the
    ''' article, or one per selected container for container-priced articles.
    ''' </summary>
    Private Sub btnBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusqueda.Click
        Dim FBus As New frmBusArt1
        Dim I As Integer
        Dim Propiedades As dlgPropiedadesArtPub
        Dim Cantidad As Double
        Dim Ds As New DataSet
        Dim Concepto As String
        Dim Concepto1 As String
        Dim Precio As String
        Dim Datarow As DataRow
        Dim InUsarEnvases As Boolean
        Dim CodEnvase As String
        FBus.Owner = Me
        FBus.Descatalogados = False
        FBus.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            ' In property mode, only dlgPropiedadesArtPub is shown for the chosen code, and no
            ' ticket line is added.
            If btnPropiedades.BackColor.Name = "Brown" Then
                Propiedades = New dlgPropiedadesArtPub
                Propiedades.Owner = Me
                Propiedades.lblCdArticulo.Text = BuscaArticulo.CodArticulo
                Propiedades.ShowDialog()
            Else
                ' btnVendedor and btnMesa carry a fixed label prefix, so a length of at most 18
                ' (waiter) or 16 (table) means nothing follows it. These minimum lengths also
                ' guarantee that AparcarTicket's Mid calls find full values: two characters from
                ' position 18 and three from position 15.
                If Len(btnVendedor.Text) <= 18 Then
                    MsgBox("SELECCIONE UNA CAMARERO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                    ' The shared code is cleared before leaving so it does not stay set after an
                    ' aborted sale.
                    BuscaArticulo.CodArticulo = ""
                    Exit Sub
                End If
                If Len(btnMesa.Text) <= 16 Then
                    MsgBox("SELECCIONE UNA MESA PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                    BuscaArticulo.CodArticulo = ""
                    Exit Sub
                End If
                'Y la cuestión es que tengo que buscar el artículo
                Dim ArtValido As Boolean = False 'Determina si el articulo buscado es válido para el caso. Necesario ya que se puede comprar en la ordinaria
                Cantidad = 1 'Al buscar por nombre directamente se introduce una unidad de cada
                ' Precio starts as a formatted zero, so an article with no price row still carries
                ' a value.
                Precio = Format(0, DecimVenta)
                Concepto = BuscaArticulo.Nombre
                Concepto1 = Concepto

                InUsarEnvases = False
                CodEnvase = ""
                ' One query returns the active list's price, PedirPrecio and UsarEnvases.
                ' ListaPrecios is compared as text, so list 2 gives CASE '2' ... WHEN '2' THEN
                ' PVP2; the article code has its apostrophes doubled.
                ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP, PedirPrecio, " & _
                            "UsarEnvases FROM Articulos WHERE CodArticulo='" & _
                            Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", Ds)
                ' For a container article the base price is ignored, because each container is
                ' priced separately below. The PedirPrecio value ends up in ArtValido, and if
                ' several rows are returned the last one decides.
                For Each Datarow In Ds.Tables(0).Rows
                    If CBool(ExtraeCampo(Datarow("UsarEnvases"), False, "dd/MM/yy")) Then
                        InUsarEnvases = True
                    Else
                        Precio = Format(ExtraeCampo(Datarow(0), 0, "dd/MM/yy"), DecimVenta)
                        InUsarEnvases = False
                    End If
                    ArtValido = ExtraeCampo(Datarow(1), False, "dd/MM/yy")
                Next
                ' Container path: list the article's containers, let the user select one or more,
                ' then price and add each selection as its own line.
                If InUsarEnvases = True Then
                    Dim Envases As dlgEnvasesPubs
                    Dim Prom As ListViewItem

                    Envases = New dlgEnvasesPubs
                    Envases.Owner = Me
                    ConsultaSQL("SELECT CodEnvase,Descripcion FROM Envases WHERE CodArticulo='" & _
                                Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", Ds)
                    If Ds.Tables(0).Rows.Count > 0 Then
                        For Each Datarow In Ds.Tables(0).Rows
                            Prom = Envases.Tabla.Items.Add(CStr(ExtraeCampo(Datarow("CodEnvase"), "", "dd/MM/yy")))
                            Prom.SubItems.Add(CStr(ExtraeCampo(Datarow("Descripcion"), "", "dd/MM/yy")))
                            Prom = Nothing
                        Next
                    Else
                        ' With no containers defined the article cannot be sold, and the handler
                        ' leaves before any line is added.
                        MsgBox("El artículo indicado tiene especificado usar envases y no tiene envases asignados." & vbCrLf & _
                        "No se ha podido agregar el artículo", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    Envases.ShowDialog()
                    ' If the dialog is cancelled, nothing is added and the quantity and
                    ' btnModificar keep their current state.
                    If Envases.Aceptar = True Then
                        For I = 0 To Envases.Tabla.SelectedItems.Count - 1
                            CodEnvase = Envases.Tabla.SelectedItems.Item(I).Text
                            ' The description is the article name plus a space and the container
                            ' description, cut to 100 characters; a name "Water" with container
                            ' "Large" gives "Water Large".
                            Concepto = Mid(Concepto1 & IIf(CodEnvase = "", "", " " & Envases.Tabla.SelectedItems.Item(I).SubItems(1).Text), 1, 100)
                            ' The price comes from PreciosEnvases for this article and container,
                            ' using the same list selection; with no row it is a formatted zero.
                            ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PreciosEnvases.PVP WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 END as PVP " & _
                                        "FROM PreciosEnvases " & _
                                        "LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & _
                                        Replace(BuscaArticulo.CodArticulo, "'", "''") & "' AND CodEnvase='" & Replace(CodEnvase, "'", "''") & "'", Ds)
                            If Ds.Tables(0).Rows.Count > 0 Then
                                For Each Datarow In Ds.Tables(0).Rows
                                    Precio = Format(ExtraeCampo(Datarow(0), 0, "dd/MM/yy"), DecimVenta).ToString
                                Next
                            Else
                                Precio = Format(0, DecimVenta).ToString
                            End If
                            ' A PedirPrecio article turns btnModificar Brown, which forces the
                            ' price dialog. The colour stays Brown for the rest of the loop, so
                            ' every selected container asks for its price; it is only set back to
                            ' Navy after the loop.
                            If ArtValido Then btnModificar.BackColor = Color.Brown
                            ' txtCantidad does not change inside the loop, so every selected
                            ' container gets the same quantity.
                            Cantidad = TextoNumerico(txtCantidad.Text, "1", -1)
                            If btnModificar.BackColor.Name = Color.Brown.Name Then
                                Dim Dialogo As dlgModPrecio
                                Dialogo = New dlgModPrecio
                                Dialogo.Owner = Me
                                Dialogo.txtPrecio.Text = Precio
                                Dialogo.ShowDialog()
                                ' The dialog price is used only when the dialog is accepted and
                                ' txtPrecio holds a number; the value taken is lblPrecio's text.
                                If Dialogo.Aceptar = True Then
                                    If IsNumeric(Dialogo.txtPrecio.Text) Then
                                        Precio = Dialogo.lblPrecio.Text
                                    End If
                                End If
                            End If
                            ' Every line added here uses AlmacenDefecto as its warehouse and
                            ' leaves the size group and size empty.
                            AñadirLinTicket(CStr(Cantidad), Concepto, Precio, BuscaArticulo.CodArticulo, AlmacenDefecto, "", "", CodEnvase)
                        Next
                        ' The quantity returns to 1 and btnModificar to Navy after all selections,
                        ' so the next article inherits neither.
                        txtCantidad.Text = "1"
                        btnModificar.BackColor = System.Drawing.Color.Navy
                    End If
                Else
                    ' Non-container path: the same PedirPrecio and price-dialog rule applies, but
                    ' a single line is added and lblProducto shows the chosen code and name.
                    If ArtValido Then btnModificar.BackColor = Color.Brown
                    Cantidad = TextoNumerico(txtCantidad.Text, "1", -1)
                    If btnModificar.BackColor.Name = Color.Brown.Name Then
                        Dim Dialogo As dlgModPrecio
                        Dialogo = New dlgModPrecio
                        Dialogo.Owner = Me
                        Dialogo.txtPrecio.Text = Precio
                        Dialogo.ShowDialog()
                        If Dialogo.Aceptar = True Then
                            If IsNumeric(Dialogo.txtPrecio.Text) Then
                                Precio = Dialogo.lblPrecio.Text
                            End If
                        End If
                    End If
                    AñadirLinTicket(CStr(Cantidad), Concepto, Precio, BuscaArticulo.CodArticulo, AlmacenDefecto, "", "", CodEnvase)
                    lblProducto.Text = BuscaArticulo.CodArticulo & " - " & BuscaArticulo.Nombre
                    txtCantidad.Text = "1"
                    btnModificar.BackColor = System.Drawing.Color.Navy
                End If
            End If
            ' Reached after property mode, a cancelled container dialog or an added line; clears
            ' both the shared selection and the Return flag.
            BuscaArticulo.CodArticulo = ""
            Evento = False
        End If
    End Sub
    ''' <summary>
    ''' Return on the form sets Evento, which the search handler clears again.
    ''' </summary>
    Private Sub frmTPV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then 'La tecla de retorno
            Evento = True
        End If
    End Sub
    ''' <summary>
    ''' Returns, as text, a tax rate rather than a price. It starts from the article's Impuestos,
    ''' with 16 as ExtraeCampo's fallback. For a container article, it uses that container's
    ''' TipoIvaVenta plus RecargoVenta, so 10 and 1.4 give 11.4. An unknown article falls back to
    ''' the TiposIva row marked Defecto, and to 16 when no such row exists.
    ''' </summary>
    Private Function PrecioSinIVA(ByVal CodArt As String, ByVal CodEnvase As String) As String
        Dim Ds As DataSet
        Dim Datarow As DataRow
        Dim TipoIVA As Double
        Dim InUsarEnvases As Boolean = False
        ConsultaSQL("SELECT Impuestos,UsarEnvases FROM Articulos WHERE CodArticulo='" & Replace(CodArt, "'", "''") & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Datarow In Ds.Tables(0).Rows
                TipoIVA = ExtraeCampo(Datarow(0), 16, "dd/MM/yy")
                InUsarEnvases = ExtraeCampo(Datarow(1), False, "dd/MM/yy")
            Next
            ' When the container has no PreciosEnvases row, the article's Impuestos value is kept.
            If InUsarEnvases Then
                ConsultaSQL("SELECT TipoIvaVenta,RecargoVenta FROM PreciosEnvases WHERE CodArticulo='" & Replace(CodArt, "'", "''") & "' AND CodEnvase='" & Replace(CodEnvase, "'", "''") & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    For Each Datarow In Ds.Tables(0).Rows
                        TipoIVA = ExtraeCampo(Datarow(0), 16, "dd/MM/yy") + ExtraeCampo(Datarow(1), 0, "dd/MM/yy")
                    Next
                End If
            End If
        Else ' Si no hay artículo busco el impuesto por defecto???
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto = 1", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                TipoIVA = ExtraeCampo(Ds.Tables(0).Rows(0)("Valor"), 16, "dd/MM/yy")
            Else
                TipoIVA = 16
            End If
        End If
        PrecioSinIVA = CStr(TipoIVA)
    End Function
    ''' <summary>
    ''' Moves the open ticket into the parked tables. It writes one CabTicketAparc header with zero
    ''' totals and one TicketsAparc row per lstTicket line, then deletes the TicketsActual and
    ''' CabTicketActual rows, all in one transaction. lstTicket is cleared only after the commit.
    ''' </summary>
    Private Sub AparcarTicket(ByVal NVendedor As Integer, ByVal NTicket As String)
        Dim Comando As SqlCommand
        Dim Ds As New DataSet
        Dim I As Integer
        ' The lbNTicket text is "VENTA Nº: " (10 characters) followed by the number, so Mid from
        ' 11 yields the number. It is saved before any renumbering because the deletes must target
        ' this old number.
        Dim NTicket1 As String = Mid(lbNTicket.Text, 11)
        Dim Transaction As SqlClient.SqlTransaction
        Dim Cadena As String
        ' If this number already exists as a closed or parked ticket, SacarTicket's new number
        ' replaces it in the label, and the parked rows are written under the new number.
        ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", Ds)
        'De repente me acabo de dar cuenta de que si abandono el ticket me genera uno que está mal. Aunque no sé a cuento de qué en esta parte del programa
        If Ds.Tables(0).Rows.Count > 0 Then
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        End If
        Comando = Conexion.CreateCommand
        ' Open runs before the Try, so an already-open Conexion throws here without being caught.
        ' The Finally closes the connection on both success and failure.
        Conexion.Open()
        Transaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Comando.Connection = Conexion
        Comando.Transaction = Transaction
        Try
            Cadena = "INSERT INTO CabTicketAparc(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) " & _
                    "VALUES(@NTicket,@Total,@Cambio,@Entrega,'0','0',@FechaHora,'','0',@Vendedor,@CodMesa,@NomMesa)"
            Comando.CommandText = Cadena
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            ' Str always writes a period as the decimal separator, whatever the regional settings.
            Comando.Parameters.AddWithValue("@Total", Str(Val2("0")))
            Comando.Parameters.AddWithValue("@Cambio", Str(Val2("0")))
            Comando.Parameters.AddWithValue("@Entrega", Str(Val2("0")))
            Comando.Parameters.AddWithValue("@FechaHora", Format(Now, "dd/MM/yy HH:mm"))
            ' The waiter code is characters 18-19 of btnVendedor. The table code is characters
            ' 15-17 of btnMesa, and the table name runs from position 21 to the end.
            Comando.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
            Comando.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            Comando.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
            Comando.ExecuteNonQuery()
            ' Each lstTicket row holds the quantity in Text and, in its subitems, 1 concept, 2
            ' price, 4 article code, 5 warehouse, 6 size group, 7 size, 8 container and 9 the
            ' kitchen flag.
            For I = 0 To lstTicket.Items.Count - 1
                Cadena = "INSERT INTO TicketsAparc(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,Cobrar,EnCocina) " & _
                        "VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase,@Cobrar,@EnCocina)"
                Comando.CommandText = Cadena
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                ' Indice is built from the row's position in lstTicket, so the parked order
                ' matches the screen order.
                Comando.Parameters.AddWithValue("@Indice", RellenaCar(CStr(I), 2, "0"))
                ' A non-numeric quantity or price is stored as 0 instead of making CDbl fail.
                Comando.Parameters.AddWithValue("@Cantidad", Str(CDbl(IIf(IsNumeric(lstTicket.Items.Item(I).Text), lstTicket.Items.Item(I).Text, "0"))))
                Comando.Parameters.AddWithValue("@Concepto", lstTicket.Items.Item(I).SubItems(1).Text)
                Comando.Parameters.AddWithValue("@PVP", Str(CDbl(IIf(IsNumeric(lstTicket.Items.Item(I).SubItems(2).Text), lstTicket.Items.Item(I).SubItems(2).Text, "0"))))
                Comando.Parameters.AddWithValue("@CodArticulo", lstTicket.Items.Item(I).SubItems(4).Text)
                Comando.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items.Item(I).SubItems(5).Text)
                Comando.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items.Item(I).SubItems(6).Text)
                Comando.Parameters.AddWithValue("@Talla", lstTicket.Items.Item(I).SubItems(7).Text)
                Comando.Parameters.AddWithValue("@CodEnvase", lstTicket.Items.Item(I).SubItems(8).Text)
                ' Rows painted with the colour FromArgb(-16192) are stored with Cobrar "0" and all
                ' others with "1". EnCocina is "1" only when subitem 9 reads exactly "Si".
                Comando.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items.Item(I).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1"))
                Comando.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items.Item(I).SubItems(9).Text = "Si", "1", "0"))
                Comando.ExecuteNonQuery()
            Next
            ' Detail rows are deleted before the header, both using the saved old number NTicket1.
            ' The second delete reuses the same @NTicket parameter, so Parameters is not cleared
            ' again.
            Cadena = "Delete FROM TicketsActual WHERE NTicket=@NTicket"
            Comando.CommandText = Cadena
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@NTicket", NTicket1)
            Comando.ExecuteNonQuery()
            Cadena = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"
            Comando.CommandText = Cadena
            Comando.ExecuteNonQuery()
            Transaction.Commit()
            lstTicket.Items.Clear()
        Catch ex As Exception
            Try
                Transaction.Rollback("Transaccion")
            Catch ex2 As SqlException
                If Not Transaction.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error aparcando el ticket en la base de datos: " & ex.Message & vbCrLf & "No se ha podido aparcar el ticket", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try

    End Sub
End Class
