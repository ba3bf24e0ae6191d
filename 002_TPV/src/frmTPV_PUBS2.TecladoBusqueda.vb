' Handles a point-of-sale form's numeric quantity keypad, article search and ticket parking.
' btnBusqueda_Click takes the article code left in BuscaArticulo after the search dialog closes.
' It reads that article's price for the active price list, and optionally its containers and a
' manual price, then adds ticket lines through AñadirLinTicket. AparcarTicket copies the ticket
' list into the parked-ticket tables and removes the current-ticket rows in one transaction. Every
' query goes through ConsultaSQLParametros, which binds values by position as @p0, @p1 and so on.
Imports System.Drawing.Printing
Imports System.Management
Imports Tpv.Clases

Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnPropiedades As System.Windows.Forms.Button
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.Label
    ''' <summary>
    ''' Chooses the price column in the article and container queries: 0 reads PVP, and 1 to 3 read
    ''' PVP1 to PVP3.
    ''' </summary>
    Dim ListaPrecios As Integer
    ''' <summary>
    ''' Set to True by the Enter key in frmTPV_KeyDown and reset to False after a search adds an
    ''' article.
    ''' </summary>
    Dim Evento As Boolean
#End Region

#Region "Botones"
    ''' <summary>
    ''' Each digit button follows the same rule: while CantidadInd is False, the digit replaces the
    ''' quantity text and sets the flag, and later presses append to it (pressing 1 then 2 gives
    ''' "12").
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "1"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "1"
        End If
    End Sub

    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "8"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "8"
        End If
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "5"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "5"
        End If
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "2"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "2"
        End If
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "3"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "3"
        End If
    End Sub

    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "6"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "6"
        End If
    End Sub

    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "9"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "9"
        End If
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CantidadInd = False Then
            txtCantidad.Text = "0"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "0"
        End If
    End Sub

    ''' <summary>
    ''' Toggles a leading minus on a non-empty numeric quantity, so "5" becomes "-5" and "-5"
    ''' becomes "5". Empty or non-numeric text, including a lone "-", is replaced by "-".
    ''' </summary>
    Private Sub btnSigno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Len(txtCantidad.Text) > 0 And IsNumeric(txtCantidad.Text) = True Then
            If Mid(txtCantidad.Text, 1, 1) <> "-" Then
                txtCantidad.Text = "-" & txtCantidad.Text
            Else
                If Len(txtCantidad.Text) > 1 Then
                    txtCantidad.Text = Mid(txtCantidad.Text, 2)
                Else
                    txtCantidad.Text = 1
                End If
            End If
        Else
            txtCantidad.Text = "-"
        End If
    End Sub

    ''' <summary>
    ''' Clears the quantity text without touching CantidadInd.
    ''' </summary>
    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtCantidad.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the article search dialog modally. Nothing more happens unless
    ''' BuscaArticulo.CodArticulo is non-empty afterwards.
    ''' </summary>
    Private Sub btnBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim x As Integer

        'No ocurre si no hay artículos con esa referencia en la Base de Datos
        Dim f As New frmBusArt1
        f.Owner = Me
        f.Descatalogados = False
        f.ShowDialog()

        Dim CadenaModificarTexto As dlgPropiedadesArtPub
        Dim CantidadMod As Double
        Dim PrecioMod As String
        Dim EnvaseTicket As String
        Dim dts As DataSet
        Dim fila As DataRow
        Dim NombreCortoMod As String
        Dim NombreCorto2 As String
        Dim UsarEnvases As Boolean

        If BuscaArticulo.CodArticulo <> "" Then
            ' A brown btnPropiedades puts the keypad in properties mode: the chosen article only
            ' opens dlgPropiedadesArtPub and no ticket line is added.
            If btnPropiedades.BackColor.Name = "Brown" Then

                CadenaModificarTexto = New dlgPropiedadesArtPub()
                CadenaModificarTexto.Owner = Me
                CadenaModificarTexto.lblCdArticulo.Text = BuscaArticulo.CodArticulo

                CadenaModificarTexto.ShowDialog()

            Else

                dts = New DataSet

                ' The waiter and table buttons carry a fixed-width text prefix, so only text
                ' longer than 18 or 16 characters counts as a selection. AparcarTicket reads the
                ' codes from those same positions.
                If Len(btnVendedor.Text) <= 18 Then
                    MsgBox("SELECCIONE UNA CAMARERO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                    BuscaArticulo.CodArticulo = ""
                    Exit Sub
                End If

                If Len(btnMesa.Text) <= 16 Then
                    MsgBox("SELECCIONE UNA MESA PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                    BuscaArticulo.CodArticulo = ""
                    Exit Sub
                End If

                Dim PedirPrecio As Boolean

                PedirPrecio = False

                ' Defaults used when the article row is missing: quantity 1, zero price, the
                ' article's own name and no container.
                CantidadMod = 1
                PrecioMod = Format(0, DecimVenta)
                NombreCortoMod = BuscaArticulo.Nombre
                NombreCorto2 = NombreCortoMod
                UsarEnvases = False
                EnvaseTicket = ""

                ' The CASE picks one of the four price columns from ListaPrecios and returns it as
                ' column 0. PedirPrecio and UsarEnvases come back as columns 1 and 2.
                ConsultaSQLParametros("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP, PedirPrecio, UsarEnvases FROM Articulos WHERE CodArticulo=@p0", dts, BuscaArticulo.CodArticulo)

                ' If several rows come back, the last one wins. For container articles the article
                ' price is ignored, because the container price is read later.
                For Each fila In dts.Tables(0).Rows
                    If ExtraeCampo(fila("UsarEnvases"), False, "dd/MM/yy") Then
                        UsarEnvases = True
                    Else
                        PrecioMod = Format(ExtraeCampo(fila(0), 0, "dd/MM/yy"), DecimVenta)
                        UsarEnvases = False
                    End If
                    PedirPrecio = ExtraeCampo(fila(1), False, "dd/MM/yy")
                Next


                If UsarEnvases = True Then
                    ' Fills the container dialog with one row per container: the code as item text
                    ' and the description as subitem 1. An article flagged for containers but with
                    ' none assigned is rejected and the search code is cleared.
                    Dim dlgSeleccionarEnvase As New dlgEnvasesPubs
                    dlgSeleccionarEnvase.Owner = Me

                    ConsultaSQLParametros("SELECT CodEnvase,Descripcion FROM Envases WHERE CodArticulo=@p0", dts, BuscaArticulo.CodArticulo)

                    If dts.Tables(0).Rows.Count > 0 Then

                        Dim columna As ListViewItem
                        For Each fila In dts.Tables(0).Rows

                            columna = dlgSeleccionarEnvase.Tabla.Items.Add(CStr(ExtraeCampo(fila("CodEnvase"), "", "dd/MM/yy")))
                            columna.SubItems.Add(CStr(ExtraeCampo(fila("Descripcion"), "", "dd/MM/yy")))

                            columna = Nothing

                        Next

                    Else
                        MsgBox("El artículo indicado tiene especificado usar envases y no tiene envases asignados." & vbNewLine & "No se ha podido agregar el artículo", MsgBoxStyle.Information)
                        BuscaArticulo.CodArticulo = ""
                        Exit Sub
                    End If

                    dlgSeleccionarEnvase.ShowDialog()

                    ' Adds one ticket line per selected container. NombreCorto2 keeps the bare
                    ' article name, so each line gets only its own suffix, for example "CAÑA" plus
                    ' "Tercio" gives "CAÑA Tercio", cut to 100 characters.
                    If dlgSeleccionarEnvase.Aceptar Then

                        For x = 0 To dlgSeleccionarEnvase.Tabla.SelectedItems.Count - 1

                            EnvaseTicket = dlgSeleccionarEnvase.Tabla.SelectedItems(x).Text
                            NombreCortoMod = Mid(NombreCorto2 & IIf(EnvaseTicket = "", "", " " & dlgSeleccionarEnvase.Tabla.SelectedItems(x).SubItems(1).Text), 1, 100)

                            ' Reads the container price from the same price list column. If the
                            ' article and container have no PreciosEnvases row, the price is zero.
                            ConsultaSQLParametros("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PreciosEnvases.PVP WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo=@p0 AND CodEnvase=@p1", dts, BuscaArticulo.CodArticulo, EnvaseTicket)

                            If dts.Tables(0).Rows.Count > 0 Then
                                For Each fila In dts.Tables(0).Rows
                                    PrecioMod = Format(ExtraeCampo(fila(0), 0, "dd/MM/yy"), DecimVenta)
                                Next
                            Else
                                PrecioMod = Format(0, DecimVenta)
                            End If

                            ' A brown btnModificar is the signal to ask for the price. Articles
                            ' flagged PedirPrecio force it, and it stays brown for every selected
                            ' container until it is reset to navy after the loop.
                            If PedirPrecio Then
                                btnModificar.BackColor = Color.Brown
                            End If

                            CantidadMod = TextoNumerico(txtCantidad.Text, "1", -1)

                            If btnModificar.BackColor.Name = Color.Brown.Name Then
                                Dim DlgModTicket As New dlgModPrecio
                                DlgModTicket.Owner = Me
                                DlgModTicket.txtPrecio.Text = PrecioMod
                                DlgModTicket.ShowDialog()
                                ' The dialog's price is used only when it was accepted and its
                                ' text box holds a number, and the value is read from lblPrecio.
                                ' Otherwise the looked-up price stays.
                                If DlgModTicket.Aceptar Then
                                    If (IsNumeric(DlgModTicket.txtPrecio.Text)) Then
                                        PrecioMod = DlgModTicket.lblPrecio.Text
                                    End If
                                End If
                            End If

                            AñadirLinTicket(CantidadMod, NombreCortoMod, PrecioMod, BuscaArticulo.CodArticulo, AlmacenDefecto, "", "", EnvaseTicket)

                        Next

                        ' In the container path, unlike the single-article path, lblProducto and
                        ' the quantity text are left unchanged.
                        btnModificar.BackColor = Color.Navy

                    End If

                Else
                    If PedirPrecio Then
                        btnModificar.BackColor = Color.Brown
                    End If

                    CantidadMod = TextoNumerico(txtCantidad.Text, "1", -1)

                    If btnModificar.BackColor.Name = Color.Brown.Name Then
                        Dim DlgModTicket As New dlgModPrecio
                        DlgModTicket.Owner = Me
                        DlgModTicket.txtPrecio.Text = PrecioMod
                        DlgModTicket.ShowDialog()
                        If DlgModTicket.Aceptar Then
                            If (IsNumeric(DlgModTicket.txtPrecio.Text)) Then
                                PrecioMod = DlgModTicket.lblPrecio.Text
                            End If
                        End If
                    End If

                    AñadirLinTicket(CantidadMod, NombreCortoMod, PrecioMod, BuscaArticulo.CodArticulo, AlmacenDefecto, "", "", EnvaseTicket)

                    lblProducto.Text = BuscaArticulo.CodArticulo & " - " & BuscaArticulo.Nombre

                    ' Resets the quantity to 1 and clears manual-price mode for the next article.
                    txtCantidad.Text = 1
                    btnModificar.BackColor = Color.Navy

                End If
            End If


            ' Clears the search result so the next search starts from an empty code.
            BuscaArticulo.CodArticulo = ""

            Evento = False

        End If

    End Sub

#End Region

    Private Sub frmTPV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            Evento = True
        End If

    End Sub

    ''' <summary>
    ''' Returns a tax percentage as text, not a price. The article's Impuestos value is used first.
    ''' Container articles take TipoIvaVenta plus RecargoVenta from PreciosEnvases, so 21 plus 5.2
    ''' gives 26.2. An unknown article falls back to the default rate in TiposIva, and to 16 if
    ''' there is none.
    ''' </summary>
    Private Function PrecioSinIVA(ByVal CodArt As String, ByVal CodEnvase As String) As String

        Dim dts As DataSet

        Dim dr As DataRow

        Dim IVAArt As Double

        Dim UsarEnvases As Boolean = False

        ConsultaSQLParametros("SELECT Impuestos,UsarEnvases FROM Articulos WHERE CodArticulo=@p0", dts, CodArt)

        If dts.Tables(0).Rows.Count > 0 Then
            For Each dr In dts.Tables(0).Rows
                IVAArt = ExtraeCampo(dr(0), 16, "dd/MM/yy")
                UsarEnvases = ExtraeCampo(dr(1), False, "dd/MM/yy")
            Next

            If UsarEnvases Then

                ConsultaSQLParametros("SELECT TipoIvaVenta,RecargoVenta FROM PreciosEnvases WHERE CodArticulo=@p0 AND CodEnvase=@p1", dts, CodArt, CodEnvase)

                If dts.Tables(0).Rows.Count > 0 Then
                    For Each dr In dts.Tables(0).Rows
                        IVAArt = ExtraeCampo(dr(0), 16, "dd/MM/yy") + ExtraeCampo(dr(1), 0, "dd/MM/yy")
                    Next
                End If
            End If
        Else

            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto = 1", dts)

            If dts.Tables(0).Rows.Count > 0 Then
                IVAArt = ExtraeCampo(dts.Tables(0).Rows(0)("Valor"), 16, "dd/MM/yy")
            Else
                IVAArt = 16
            End If

        End If

        PrecioSinIVA = IVAArt

    End Function

    Private Sub ConsultaSQLParametros(ByVal sql As String, ByRef dts As DataSet, ByVal ParamArray valores() As Object)
        dts = New DataSet
        Using cmdConsulta As SqlClient.SqlCommand = Conexion.CreateCommand
            cmdConsulta.CommandText = sql
            For n As Integer = 0 To valores.Length - 1
                cmdConsulta.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            ' SqlDataAdapter.Fill opens and closes the connection itself when it is closed, so no
            ' explicit Open is needed here.
            Using da As New SqlClient.SqlDataAdapter(cmdConsulta)
                da.Fill(dts)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The ticket number is the label text from character 11 on, after the 10-character "VENTA Nº:
    ''' " prefix.
    ''' </summary>
    Private Sub AparcarTicket(ByVal NVendedor As Integer, ByVal NTicket As String)

        Dim dts = New DataSet

        Dim NumTicketAparc As String = Mid(lbNTicket.Text, 11)

        ' If that number already exists as a closed or parked ticket, the label gets a new number
        ' from SacarTicket. NumTicketAparc keeps the old number, which the deletes of the
        ' current-ticket rows still need.
        ConsultaSQLParametros("SELECT NTicket FROM CabTicket WHERE NTicket=@p0 UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket=@p0", dts, Mid(lbNTicket.Text, 11))

        If dts.Tables(0).Rows.Count > 0 Then

            lbNTicket.Text = "VENTA Nº: " & SacarTicket()

        End If

        Dim cmd As SqlClient.SqlCommand
        Dim i As Integer

        cmd = Conexion.CreateCommand
        ' The connection is opened explicitly here because the transaction needs it open. The
        ' Finally block closes it on both success and failure.
        Conexion.Open()

        '===================================================================================================
        ' Start transaction
        Dim Trans As SqlClient.SqlTransaction
        Dim sql As String

        Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        cmd.Connection = Conexion
        cmd.Transaction = Trans

        Try

            ' The parked header starts with zero totals and a "dd/MM/yy HH:mm" timestamp. Str
            ' always writes a period as the decimal separator, whatever the regional settings. The
            ' waiter code is two characters from position 18, the table code three from position
            ' 15, and the table name runs from position 21.
            sql = "INSERT INTO CabTicketAparc(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) VALUES(@NTicket,'" & Str(Val2("0")) & "','" & Str(Val2("0")) & "','" & Str(Val2("0")) & "','0','0','" & Format(Now, "dd/MM/yy HH:mm") & "','','0',@Vendedor,@CodMesa,@NomMesa)"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cmd.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
            cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cmd.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
            cmd.ExecuteNonQuery()

            ' Writes one TicketsAparc row per list item, in list order. Indice is the padded
            ' position, and a non-numeric quantity or price becomes 0.
            For i = 0 To lstTicket.Items.Count - 1

                ' Column mapping: subitem 1 is the concept and subitem 2 the price, subitems 4 to
                ' 8 hold article, warehouse, size group, size and container, and subitem 9 "Si"
                ' sets EnCocina. Cobrar is 0 only for rows whose back color matches that specific
                ' color.
                sql = "INSERT INTO TicketsAparc(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,Cobrar,EnCocina) VALUES(@NTicket,'" & RellenaCar(i, 2, "0") & "','" & Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).Text), lstTicket.Items(i).Text, "0"))) & "',@Concepto,'" & Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).SubItems(2).Text), lstTicket.Items(i).SubItems(2).Text, "0"))) & "',@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase,'" & IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(-16192).Name, "0", "1") & "','" & IIf(lstTicket.Items(i).SubItems(9).Text = "Si", "1", "0") & "')"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                cmd.Parameters.AddWithValue("@Concepto", lstTicket.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@Talla", lstTicket.Items(i).SubItems(7).Text)
                cmd.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(i).SubItems(8).Text)
                cmd.ExecuteNonQuery()

            Next

            sql = "Delete FROM TicketsActual WHERE NTicket=@NTicket"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NTicket", NumTicketAparc)
            cmd.ExecuteNonQuery()

            ' The @NTicket parameter from the previous delete is still bound, because Parameters
            ' was not cleared.
            sql = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            Trans.Commit()

            ' The on-screen ticket is emptied only after the commit succeeds, so a failure leaves
            ' the lines visible.
            lstTicket.Items.Clear()

        Catch ex As Exception

            Try
                ' Any error rolls back every insert and delete. A rollback error is reported only
                ' while the transaction still has a connection.
                Trans.Rollback("Transaccion")
            Catch exRoll As SqlClient.SqlException
                If Not Trans.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exRoll.Message, MsgBoxStyle.Critical)
                End If
            End Try

            MsgBox("Ha ocurrido el siguiente error aparcando el ticket en la base de datos: " & ex.Message & vbNewLine & "No se ha podido aparcar el ticket", MsgBoxStyle.Critical)
            Exit Sub

        Finally
            Conexion.Close()
        End Try

    End Sub

End Class
