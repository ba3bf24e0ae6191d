' Point-of-sale form logic for a bar ticket: a keypad edits the quantity label, a product search
' adds lines to the ticket list (one line per chosen container when the article uses containers),
' and the current ticket can be parked in the CabTicketAparc/TicketsAparc tables or a parked one
' recovered. Waiter, table and ticket number are read back from fixed positions in the text of
' btnVendedor, btnMesa and lbNTicket. The price list in ListaPrecios is chosen from the recovered
' table's Mesas row and picks which PVP column the queries read. AparcarTicket writes in one
' transaction, and RecuperarTicket may call it before merging the parked lines and saving.
Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the price column to use (0 reads PVP, 1 to 3 read PVP1 to PVP3). It is inlined into
    ''' the CASE of each price query, and RecuperarTicket sets it from the PVP column of the chosen
    ''' table.
    ''' </summary>
    Dim ListaPrecios As Integer
    ''' <summary>
    ''' Set to True by the Enter key and reset to False once a searched product has been added.
    ''' </summary>
    Dim Evento As Boolean

    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.Label

#Region " TECLADO "

    ''' <summary>
    ''' Toggles the sign of the quantity. For example, "3" becomes "-3" and "-3" becomes "3". Empty
    ''' or non-numeric text becomes a lone "-". Because "-" alone is not numeric, pressing again
    ''' leaves "-" unchanged.
    ''' </summary>
    Private Sub btnSigno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSigno.Click
        If Len(txtCantidad.Text) > 0 And IsNumeric(txtCantidad.Text) Then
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

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        txtCantidad.Text = ""
    End Sub

#End Region

    ''' <summary>
    ''' Opens the article search and adds the chosen article to the ticket.
    ''' BuscaArticulo.CodArticulo is the shared result of the search dialog and is cleared on every
    ''' exit path after a hit, except when a container article has no containers.
    ''' </summary>
    Private Sub btnBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Indice As Integer
        Dim Cant As Double
        Dim CodEnvase As String
        Dim BaseDatosLin As DataSet
        Dim Nombre As String
        Dim Aux As String
        Dim Peso As Boolean
        Dim Precio As String
        Dim LineaTabla As DataRow
        Dim UsarEnvases As Boolean

        Dim f As New frmBusArt1

        f.Owner = Me
        f.Descatalogados = False
        f.ShowDialog()

        ' An empty code means the search dialog was closed without choosing an article.
        If BuscaArticulo.CodArticulo <> "" Then
            BaseDatosLin = New DataSet
            '--------------------------------------------
            If Len(btnVendedor.Text) <= 18 Then
                MsgBox("SELECCIONE UNA CAMARERO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                BuscaArticulo.CodArticulo = ""
                Exit Sub
            End If

            ' Likewise, the table label "    MESA(F3): " is 14 characters, so 16 or fewer means no
            ' table code is shown.
            If Len(btnMesa.Text) <= 16 Then
                MsgBox("SELECCIONE UNA MESA PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                BuscaArticulo.CodArticulo = ""
                Exit Sub
            End If
            '--------------------------------------------
            Peso = False
            Cant = 1
            Precio = Format(0, DecimVenta)
            Nombre = BuscaArticulo.Nombre
            Aux = Nombre
            UsarEnvases = False
            CodEnvase = ""
            ' Reads the price from the column chosen by ListaPrecios, together with the ask-price
            ' flag and the container flag. The price is kept only for articles without containers,
            ' because container articles are priced per container below.
            ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP, PedirPrecio, UsarEnvases FROM Articulos WHERE CodArticulo='" & TextoSQL(BuscaArticulo.CodArticulo) & "'", BaseDatosLin)
            For Each LineaTabla In BaseDatosLin.Tables(0).Rows
                If ExtraeCampo(LineaTabla.Item("UsarEnvases"), False, "dd/MM/yy") Then
                    UsarEnvases = True
                Else
                    Precio = Format(ExtraeCampo(LineaTabla.Item(0), 0, "dd/MM/yy"), DecimVenta)
                    UsarEnvases = False
                End If
                ' Peso receives the PedirPrecio column but is not read again in this method.
                Peso = ExtraeCampo(LineaTabla.Item(1), False, "dd/MM/yy")
            Next

            'CODIGO DE ENVASES
            '--------------------------------------------
            If UsarEnvases Then
                'Seleccionar los envases del artículo
                Dim dlgEnv As New dlgEnvasesPubs
                dlgEnv.Owner = Me
                ' The same DataSet is reused, so this query replaces the article row already read.
                ConsultaSQL("SELECT CodEnvase,Descripcion FROM Envases WHERE CodArticulo='" & TextoSQL(BuscaArticulo.CodArticulo) & "'", BaseDatosLin)
                If BaseDatosLin.Tables(0).Rows.Count > 0 Then
                    For Each LineaTabla In BaseDatosLin.Tables(0).Rows
                        Dim Reg As ListViewItem
                        Reg = dlgEnv.Tabla.Items.Add(CStr(ExtraeCampo(LineaTabla.Item("CodEnvase"), "", "dd/MM/yy")))
                        Reg.SubItems.Add(CStr(ExtraeCampo(LineaTabla.Item("Descripcion"), "", "dd/MM/yy")))
                        Reg = Nothing
                    Next
                Else
                    ' An article flagged for containers but with none assigned is rejected, and
                    ' nothing is added.
                    MsgBox("El artículo indicado tiene especificado usar envases y no tiene envases asignados." & vbCrLf & "No se ha podido agregar el artículo", MsgBoxStyle.Information)
                    Exit Sub
                End If

                dlgEnv.ShowDialog()
                If dlgEnv.Aceptar Then
                    ' Each selected container becomes its own ticket line with the same keypad
                    ' quantity. Two selected containers therefore add two lines.
                    For Indice = 0 To dlgEnv.Tabla.SelectedItems.Count - 1
                        CodEnvase = dlgEnv.Tabla.SelectedItems.Item(Indice).Text
                        ' The line text is the article name plus the container description, cut to
                        ' 100 characters. For example, "COLA" with "LATA" gives "COLA LATA".
                        Nombre = Mid(Aux & IIf(CodEnvase = "", "", " " & dlgEnv.Tabla.SelectedItems.Item(Indice).SubItems.Item(1).Text), 1, 100)
                        'Si hay precio para el envase sobreescribir el pvp con el pvp del precio dado al envase
                        ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PreciosEnvases.PVP WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & TextoSQL(BuscaArticulo.CodArticulo) & "' AND CodEnvase='" & TextoSQL(CodEnvase) & "'", BaseDatosLin)
                        ' A missing PreciosEnvases row gives a price of 0 rather than the article
                        ' price.
                        If BaseDatosLin.Tables(0).Rows.Count > 0 Then
                            For Each LineaTabla In BaseDatosLin.Tables(0).Rows
                                Precio = Format(ExtraeCampo(LineaTabla.Item(0), 0, "dd/MM/yy"), DecimVenta)
                            Next
                        Else
                            Precio = Format(0, DecimVenta)
                        End If

                        Cant = TextoNumerico(txtCantidad.Text, "1", -1)
                        Call AñadirLinTicket(Cant, Nombre, Precio, BuscaArticulo.CodArticulo, AlmacenDefecto, "", "", CodEnvase)

                    Next Indice
                End If
            Else
                ' Quantity comes from the keypad text, with "1" passed as the fallback. Unlike the
                ' container path, this path also shows the product and resets the keypad to 1.
                Cant = TextoNumerico(txtCantidad.Text, "1", -1)

                Call AñadirLinTicket(Cant, Nombre, Precio, BuscaArticulo.CodArticulo, AlmacenDefecto, "", "", CodEnvase)

                lblProducto.Text = BuscaArticulo.CodArticulo & " - " & BuscaArticulo.Nombre
                txtCantidad.Text = 1
            End If
            BuscaArticulo.CodArticulo = ""
            Evento = False
        End If
    End Sub

#Region " TECLADO "

    Private Sub frmTPV_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            Evento = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Despite its name, returns a tax percentage rather than a price. It takes the article's
    ''' Impuestos, or, for container articles, TipoIvaVenta plus RecargoVenta from the container's
    ''' price row. For example, 10 plus 1.4 gives 11.4. An unknown article falls back to the default
    ''' TiposIva value, then to 16.
    ''' </summary>
    Private Function PrecioSinIVA(ByVal CodArt As String, ByVal CodEnvase As String) As String
        Dim bdDatosConsultaFamilias As DataSet
        Dim Impuestos As Double
        Dim LineaTabla As DataRow
        Dim UsarEnvases As Boolean = False
        ConsultaSQL("SELECT Impuestos,UsarEnvases FROM Articulos WHERE CodArticulo='" & TextoSQL(CodArt) & "'", bdDatosConsultaFamilias)
        If bdDatosConsultaFamilias.Tables(0).Rows.Count > 0 Then
            For Each LineaTabla In bdDatosConsultaFamilias.Tables(0).Rows
                Impuestos = ExtraeCampo(LineaTabla.Item(0), 16, "dd/MM/yy")
                UsarEnvases = ExtraeCampo(LineaTabla.Item(1), False, "dd/MM/yy")
            Next
            ' If the container has no PreciosEnvases row, the article's own Impuestos value is
            ' kept.
            If UsarEnvases Then
                'cogemos los impuestos del envase
                ConsultaSQL("SELECT TipoIvaVenta,RecargoVenta FROM PreciosEnvases WHERE CodArticulo='" & TextoSQL(CodArt) & "' AND CodEnvase='" & TextoSQL(CodEnvase) & "'", bdDatosConsultaFamilias)
                If bdDatosConsultaFamilias.Tables(0).Rows.Count > 0 Then
                    For Each LineaTabla In bdDatosConsultaFamilias.Tables(0).Rows
                        Impuestos = ExtraeCampo(LineaTabla.Item(0), 16, "dd/MM/yy") + _
                                              ExtraeCampo(LineaTabla.Item(1), 0, "dd/MM/yy")
                    Next
                End If
            End If
        Else
            ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto = 1", bdDatosConsultaFamilias)
            If bdDatosConsultaFamilias.Tables(0).Rows.Count > 0 Then
                Impuestos = ExtraeCampo(bdDatosConsultaFamilias.Tables(0).Rows.Item(0).Item("Valor"), 16, "dd/MM/yy")
            Else
                Impuestos = 16
            End If
        End If
        ' The Double is converted to the String return type here.
        PrecioSinIVA = Impuestos
    End Function

#Region " FUNCIONES "
    ''' <summary>
    ''' Moves the on-screen ticket into the parked tables and removes it from the current-ticket
    ''' tables in a single transaction. The list is cleared only after the commit succeeds.
    ''' </summary>
    Private Sub AparcarTicket(ByVal NVendedor As Integer, ByVal NTicket As String)
        Dim Comando As SqlClient.SqlCommand
        Dim Indice As Integer
        Dim Sql As String
        Dim transaction As SqlClient.SqlTransaction

        Dim ComprobadorNTicket As New DataSet
        ' The number is taken before any renumbering. "VENTA Nº: " is 10 characters, so the number
        ' starts at character 11.
        Dim Ticket As String = Mid(lbNTicket.Text, 11)

        ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & TextoSQL(Mid(lbNTicket.Text, 11)) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & TextoSQL(Mid(lbNTicket.Text, 11)) & "'", ComprobadorNTicket)
        ' If the number is already used by a closed or a parked ticket, a new one from SacarTicket
        ' is shown and used for the inserts below. The deletes further down still use the original
        ' number held in Ticket.
        If ComprobadorNTicket.Tables(0).Rows.Count > 0 Then lbNTicket.Text = "VENTA Nº: " & SacarTicket()

        Comando = Conexion.CreateCommand
        Conexion.Open()

        ' The name given to the transaction is the one Rollback uses below.
        transaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Comando.Connection = Conexion
        Comando.Transaction = transaction

        Try

            'Cab ticket
            Sql = "INSERT INTO CabTicketAparc(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) VALUES('" & TextoSQL(Mid(lbNTicket.Text, 11)) & "','" & Str(Val2("0")) & "','" & Str(Val2("0")) & "','" & Str(Val2("0")) & "','0','0','" & Format(Now, "dd/MM/yy HH:mm") & "','','0','" & TextoSQL(Mid(btnVendedor.Text, 18, 2)) & "','" & TextoSQL(Mid(btnMesa.Text, 15, 3)) & "','" & TextoSQL(Mid(btnMesa.Text, 21)) & "')"
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            'Linea ticket
            For Indice = 0 To lstTicket.Items.Count - 1
                ' Line index is zero-padded to 2 characters. Non-numeric quantity or price text is
                ' stored as 0. Cobrar is 0 for rows whose back colour matches &HFFFFC0C0,
                ' otherwise 1, and EnCocina is 1 when column 9 reads "Si".
                Sql = "INSERT INTO TicketsAparc(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,Cobrar,EnCocina) VALUES('" & TextoSQL(Mid(lbNTicket.Text, 11)) & "','" & RellenaCar(Indice, 2, "0") & "','" & Str(CDbl(IIf(IsNumeric(lstTicket.Items.Item(Indice).Text), lstTicket.Items.Item(Indice).Text, "0"))) & "','" & TextoSQL(lstTicket.Items.Item(Indice).SubItems(1).Text) & "','" & Str(CDbl(IIf(IsNumeric(lstTicket.Items.Item(Indice).SubItems(2).Text), lstTicket.Items.Item(Indice).SubItems(2).Text, "0"))) & "','" & TextoSQL(lstTicket.Items.Item(Indice).SubItems(4).Text) & "','" & TextoSQL(lstTicket.Items.Item(Indice).SubItems(5).Text) & "','" & TextoSQL(lstTicket.Items.Item(Indice).SubItems(6).Text) & "','" & TextoSQL(lstTicket.Items.Item(Indice).SubItems(7).Text) & "','" & TextoSQL(lstTicket.Items.Item(Indice).SubItems(8).Text) & "','" & IIf(lstTicket.Items.Item(Indice).BackColor.Name = System.Drawing.Color.FromArgb(&HFFFFC0C0).Name, "0", "1") & "','" & IIf(lstTicket.Items.Item(Indice).SubItems(9).Text = "Si", "1", "0") & "')"
                Comando.CommandText = Sql
                Comando.ExecuteNonQuery()
            Next

            Sql = "Delete FROM TicketsActual WHERE NTicket='" & TextoSQL(Ticket) & "'"
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Sql = "Delete FROM CabTicketActual WHERE NTicket='" & TextoSQL(Ticket) & "'"
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            transaction.Commit()
            lstTicket.Items.Clear()
        Catch Excepcion As Exception
            Try
                ' If the rollback itself fails, its message is shown only while the transaction
                ' still has a connection. The parking error is reported either way.
                transaction.Rollback("Transaccion")
            Catch ExcepcionAbort As SqlClient.SqlException
                If Not (transaction.Connection Is Nothing) Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ExcepcionAbort.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error aparcando el ticket en la base de datos: " & Excepcion.Message & vbCrLf & "No se ha podido aparcar el ticket", MsgBoxStyle.Critical)
        Finally
            ' Runs on success and on failure, so the shared connection opened above is always
            ' closed again.
            Conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a parked ticket and a table, then appends the parked lines to the list
    ''' for that table. Depending on the answers, the current ticket is kept, merged or parked
    ''' first. The parked copy is then deleted and the result recalculated and saved.
    ''' </summary>
    Private Sub RecuperarTicket()
        Dim dlgAparcados As New dlgAparcadosPubs

        Dim CodMesa As String
        Dim NomMesa As String
        Dim BaseDatosTickets As New DataSet
        Dim Boton As MsgBoxResult
        Dim Indice As Integer
        Dim Registro As Integer

        dlgAparcados.Owner = Me
        dlgAparcados.ShowDialog()

        If dlgAparcados.Aceptar AndAlso dlgAparcados.Tabla.SelectedItems.Count = 1 Then

            Dim dlgMesa As New dlgAsignarMesa
            dlgMesa.CodMesa = dlgAparcados.CodMesa
            dlgMesa.NomMesa = dlgAparcados.NomMesa
            dlgMesa.Owner = Me
            dlgMesa.ShowDialog()

            CodMesa = dlgMesa.CodMesa
            NomMesa = dlgMesa.NomMesa

            ' An empty table code from the table dialog aborts the recovery.
            If CodMesa <> "" Then

                'PREGUNTAR SI DESEA AÑADIR AL ACTUAL EL TICKET RECUPERADO
                If lstTicket.Items.Count > 0 And Mid(btnMesa.Text, 15, 3) = CodMesa Then
                    Boton = MsgBox("¿DESEA AÑADIR AL TICKET ACTUAL LOS CONCEPTOS DEL TICKET DESAPARCADO?" & vbCrLf & _
                                   "PULSE NO PARA APARCAR EL TICKET ACTUAL Y CARGAR EL TICKET DESAPARCADO", MsgBoxStyle.YesNoCancel)
                    If Boton = MsgBoxResult.No Then
                        Application.DoEvents()
                        Call AparcarTicket(CInt(Val(Mid(btnVendedor.Text, 18, 2))), Mid(lbNTicket.Text, 11))
                    ElseIf Boton = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If

                If Mid(btnMesa.Text, 15, 3) = CodMesa Then
                    ' With nothing on screen, the recovered ticket keeps its own number, taken
                    ' from column 1 of the selected parked row.
                    If lstTicket.Items.Count <= 0 Then lbNTicket.Text = "VENTA Nº: " & dlgAparcados.Tabla.SelectedItems.Item(0).SubItems(1).Text
                ElseIf Mid(btnMesa.Text, 15, 3) <> CodMesa Then
                    '***********************************************
                    'PREGUNTAR SI DESEA AÑADIR AL ACTUAL EL TICKET RECUPERADO
                    btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                    'Mesa
                    If Mid(CodMesa, 1, 1) = "G" Then
                        ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & TextoSQL(CodMesa) & "'", BaseDatosTickets)
                    Else
                        ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & TextoSQL(CodMesa) & "'", BaseDatosTickets)
                    End If

                    If BaseDatosTickets.Tables(0).Rows.Count > 0 Then
                        ListaPrecios = ExtraeCampo(BaseDatosTickets.Tables(0).Rows.Item(0).Item("PVP"), 0, "dd/MM/yy")
                    Else
                        ListaPrecios = 0
                    End If

                    ' The code is padded to 3 characters so the fixed positions read elsewhere (15
                    ' for the code, 21 for the name) stay valid.
                    btnMesa.Text = "    MESA(F3): " & Rellena(CodMesa, 3) & " - " & NomMesa

                    btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                    ' Loads whatever ticket the newly selected table already has, then applies the
                    ' same merge-or-park question to it.
                    Call CargarTicket()

                    If lstTicket.Items.Count > 0 Then
                        Boton = MsgBox("¿DESEA AÑADIR AL TICKET DE LA MESA SELECCIONADA LOS CONCEPTOS DEL TICKET DESAPARCADO?" & vbCrLf & _
                                       "PULSE NO PARA APARCAR EL TICKET ACTUAL Y CARGAR EL TICKET DESAPARCADO", MsgBoxStyle.YesNoCancel)
                        If Boton = MsgBoxResult.No Then
                            Application.DoEvents()
                            Call AparcarTicket(CInt(Val(Mid(btnVendedor.Text, 18, 2))), Mid(lbNTicket.Text, 11))
                        ElseIf Boton = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    If lstTicket.Items.Count <= 0 Then lbNTicket.Text = "VENTA Nº: " & dlgAparcados.Tabla.SelectedItems.Item(0).SubItems(1).Text
                    '***********************************************
                End If

                ' Registro tracks the index of the next appended row, so new lines go after any
                ' lines kept from the current ticket.
                Registro = lstTicket.Items.Count

                For Indice = 0 To dlgAparcados.lstTicket.Items.Count - 1
                    lstTicket.Items.Add(dlgAparcados.lstTicket.Items(Indice).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(1).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(2).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(3).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(4).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(5).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(6).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(7).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(8).Text)
                    lstTicket.Items(Registro).SubItems.Add(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(9).Text)
                    ' Rows marked "Si" in column 9 get the pale yellow colour, and other rows get
                    ' white. The next line then keeps the source colour when it is &HFFFFC0C0,
                    ' which AparcarTicket maps to Cobrar 0.
                    lstTicket.Items(Registro).BackColor = IIf(dlgAparcados.lstTicket.Items(Indice).SubItems.Item(9).Text = "Si", System.Drawing.Color.FromArgb(&HFFFFFFA0), System.Drawing.Color.White)
                    lstTicket.Items(Registro).BackColor = IIf(dlgAparcados.lstTicket.Items(Indice).BackColor.Name = System.Drawing.Color.FromArgb(&HFFFFC0C0).Name, dlgAparcados.lstTicket.Items(Indice).BackColor, lstTicket.Items(Registro).BackColor)
                    Registro = Registro + 1
                Next Indice

                ' The parked copy is removed only when the dialog's ticket number is 13 characters
                ' long.
                If Len(dlgAparcados.NumTicket) = 13 Then
                    EjecutaSQL("Delete FROM TicketsAparc WHERE NTicket='" & TextoSQL(dlgAparcados.NumTicket) & "'", True)
                    EjecutaSQL("Delete FROM CabTicketAparc WHERE NTicket='" & TextoSQL(dlgAparcados.NumTicket) & "'", True)
                End If

                ' Totals are recomputed before saving, so the saved ticket reflects the merged
                ' lines.
                Calcular()
                GuardarTicket()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. For example, "a'b"
    ''' becomes "a''b".
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

#End Region

End Class
