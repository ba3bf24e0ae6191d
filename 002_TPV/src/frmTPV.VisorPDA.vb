' Handles the side panels of the point-of-sale form. Labels re-query stock, warehouse and
' size-group data whenever their text changes. Buttons open dialogs or log a cash-drawer opening.
' Two lines are written to a serial customer display, and a timer cycles stored advertising lines
' there while the ticket is empty. Order records sent from a PDA over a serial port build up in
' the shared field Ent2 until "OK" arrives, are split into 30-character records, looked up by
' barcode and added as ticket lines. Choosing a client reruns RecalcularRegalos, which rebuilds
' every ticket line into paid and free parts.
Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the quantity, minimum and difference labels from the Stock row matching article,
    ''' warehouse, size group and size. It reads lblCodAlmacen and lblGrupoTallas but runs only when
    ''' the size changes, so the size label must be set after the other two for the figures to use
    ''' their current values. If several rows match, the loop leaves the last row's values shown.
    ''' </summary>
    Private Sub lblTalla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTalla.TextChanged
        If lblTalla.Text <> "" And lblGrupoTallas.Text <> "" Then
            Dim DS As New DataSet
            ' Each value has its single quotes doubled, so a code such as O'B becomes O''B and the
            ' SQL literal stays closed.
            ConsultaSQL("SELECT Cantidad,CantidadMin,(Cantidad - CantidadMin) as Diferencia FROM Stock WHERE CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") _
                        & "' AND CodAlmacen='" & Replace(lblCodAlmacen.Text, "'", "''") & "' AND GrupoTallas='" & Replace(lblGrupoTallas.Text, "'", "''") & "' AND Talla='" & Replace(lblTalla.Text, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                Dim DR As DataRow
                For Each DR In DS.Tables(0).Rows
                    ' Cantidad is extracted with an empty default, while the minimum and
                    ' difference use "0".
                    lblCantidad.Text = ExtraeCampo(DR.Item("Cantidad"), "", "dd/MM/yy")
                    lblMinimo.Text = ExtraeCampo(DR.Item("CantidadMin"), "0", "dd/MM/yy")
                    lblDiferencia.Text = ExtraeCampo(DR.Item("Diferencia"), "0", "dd/MM/yy")
                Next
            Else
                lblCantidad.Text = ""
                lblMinimo.Text = ""
                lblDiferencia.Text = ""
            End If
        Else
            lblCantidad.Text = ""
            lblMinimo.Text = ""
            lblDiferencia.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows the warehouse name for the code. The name is blanked when the code is empty or not
    ''' found in Almacenes.
    ''' </summary>
    Private Sub lblCodAlmacen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodAlmacen.TextChanged
        If lblCodAlmacen.Text <> "" Then
            Dim DS As New DataSet
            ConsultaSQL("SELECT Nombre FROM Almacenes WHERE Codigo='" & Replace(lblCodAlmacen.Text, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                Dim DR As DataRow
                For Each DR In DS.Tables(0).Rows
                    lblAlmacen.Text = ExtraeCampo(DR.Item("Nombre"), "", "dd/MM/yy")
                Next
            Else
                lblAlmacen.Text = ""
            End If
        Else
            lblAlmacen.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows the size group name from GruposTallas, with the same blanking rule as the warehouse
    ''' name.
    ''' </summary>
    Private Sub lblGrupoTallas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGrupoTallas.TextChanged
        If lblGrupoTallas.Text <> "" Then
            Dim DS As New DataSet
            ConsultaSQL("SELECT Nombre FROM GruposTallas WHERE Codigo='" & Replace(lblGrupoTallas.Text, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                Dim DR As DataRow
                For Each DR In DS.Tables(0).Rows
                    lblNomGrupoTallas.Text = ExtraeCampo(DR.Item("Nombre"), "", "dd/MM/yy")
                Next
            Else
                lblNomGrupoTallas.Text = ""
            End If
        Else
            lblNomGrupoTallas.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens only when both a size group and an article code are present. Both values
    ''' are passed before ShowDialog, and focus returns to the search box once it closes.
    ''' </summary>
    Private Sub btnStockTallas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStockTallas.Click
        If lblGrupoTallas.Text <> "" Then
            If lblCdArticulo.Text <> "" Then
                Dim Dialogo As New dlgStockTallas
                Dialogo.Owner = Me
                With Dialogo
                    .Text = "Stock del Artículo '" & lblCdArticulo.Text & " - " & lbArticulo.Text & "'"
                    .CodArticulo = lblCdArticulo.Text
                    .GrupoTallas = lblGrupoTallas.Text
                End With
                Dialogo.ShowDialog()
                SetFocus2(txtBuscarCodigo)
            End If
        End If
    End Sub

    Private Sub btnImagenArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImagenArticulo.Click
        ' The image dialog opens only for article codes exactly six characters long; any other
        ' length does nothing.
        If Len(lblCdArticulo.Text) = 6 Then
            Dim Dialogo As New dlgVerImagen
            Dialogo.Owner = Me
            Dialogo.CodArticulo = lblCdArticulo.Text
            Dialogo.Text = "Imagen de Artículo " & lblCdArticulo.Text & " - " & lbArticulo.Text
            Dialogo.ShowDialog()
        End If
    End Sub

    Private Sub btnCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCredito.Click
        ' The vendor code is the two characters starting at position 18 of the button text. If the
        ' text is 17 characters or shorter, Mid returns "" and the operation is refused.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR ESTA OPERACIÓN", vbInformation)
            Exit Sub
        End If
        Dim Dialogo As New dlgCredito
        Dialogo.Owner = Me
        Dialogo.Vendedor = Mid(btnVendedor.Text, 18, 2)
        Dialogo.ShowDialog()
    End Sub

    Private Sub btnAbrirCajon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbrirCajon.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", vbExclamation)
            Exit Sub
        End If
        ' The drawer opening is logged through Movimientos with the current time, type "6", the
        ' vendor code and zero amounts before the drawer is actually opened.
        Movimientos(Now(), "6", "", "ABRIR CAJON", Mid(btnVendedor.Text, 18, 2), 0, "C", 0, 0, 0, "")
        AbrirCajon()
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Runs only when Ticket.Visor is on. It sends six configured clearing bytes, then the text,
    ''' waiting after each write until the port's output buffer is empty. DoEvents keeps the form
    ''' responsive during that wait. Any exception from the port ends the update without a message,
    ''' and the advert timer is not restarted in that case.
    ''' </summary>
    Private Sub MensajeVisor(ByVal Texto1 As String, ByVal Texto2 As String)
        If Ticket.Visor Then
            Try
                ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)
                While ComVisor.OutBufferCount > 0
                    System.Windows.Forms.Application.DoEvents()
                End While
                If Ticket.Lin1Visor Then
                    ' With line prefixes configured, two values are turned into characters with
                    ' Chr and sent before the first text; a second pair is sent before the second
                    ' text.
                    ComVisor.Output = QuitarAcentos(Chr(TextoNumerico(Ticket.Lin1VisorA, "0", -1)) & Chr(TextoNumerico(Ticket.Lin1VisorB, "0", -1)))
                    While ComVisor.OutBufferCount > 0
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    ComVisor.Output = QuitarAcentos(Texto1)
                    While ComVisor.OutBufferCount > 0
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    ComVisor.Output = QuitarAcentos(Chr(TextoNumerico(Ticket.Lin2VisorA, "0", -1)) & Chr(TextoNumerico(Ticket.Lin2VisorB, "0", -1)))
                    While ComVisor.OutBufferCount > 0
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    ComVisor.Output = QuitarAcentos(Texto2)
                Else
                    ' Without line prefixes, both texts go out back to back. tEsperaVisor_Tick
                    ' brings each to 20 characters, so together they form one 40-character stream.
                    ComVisor.Output = QuitarAcentos(Texto1 & Texto2)
                End If
                While ComVisor.OutBufferCount > 0
                    System.Windows.Forms.Application.DoEvents()
                End While
                ' Every successful message restarts tEsperaVisor, so the next advert comes one
                ' full interval after the latest display update.
                tEsperaVisor.Enabled = True
                tEsperaVisor.Start()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the next PubliVisor advert, but only while the display is on and the ticket grid has
    ''' at most one row. IndicePubliVisor advances by one after each shown advert. For example, with
    ''' three adverts it goes 1, 2, 3, then 4, which exceeds the count and is reset to 1 before
    ''' querying.
    ''' </summary>
    Private Sub tEsperaVisor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tEsperaVisor.Tick
        If Ticket.Visor = True Then
            If lstTicket1.Rows.Count <= 1 Then
                Dim DS2 As New DataSet
                ConsultaSQL("SELECT * FROM PubliVisor", DS2)
                ' The row count is used as the highest valid index, which works only if the Indice
                ' values run from 1 without gaps. Any index with no matching row resets the
                ' counter to 1 for the next tick.
                If IndicePubliVisor > DS2.Tables(0).Rows.Count Then
                    IndicePubliVisor = 1
                End If
                ConsultaSQL("SELECT * FROM PubliVisor WHERE Indice='" & IndicePubliVisor & "'", DS2)
                If DS2.Tables(0).Rows.Count > 0 Then
                    Dim DR2 As DataRow
                    For Each DR2 In DS2.Tables(0).Rows
                        ' Each stored line is brought to 20 characters with spaces before it is
                        ' sent.
                        MensajeVisor(RellenaCar2(ExtraeCampo(DR2.Item("Linea1"), "", "dd/MM/yy"), 20, " "), RellenaCar2(ExtraeCampo(DR2.Item("Linea2"), "", "dd/MM/yy"), 20, " "))
                        ' Only the first matching advert row is shown.
                        Exit For
                    Next
                    IndicePubliVisor = IndicePubliVisor + 1
                Else
                    IndicePubliVisor = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The current till is recorded before the dialog opens, and the ticket number label is
    ''' reloaded from SacarTicket only if the dialog changed CajaActual.
    ''' </summary>
    Private Sub btnSerie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSerie.Click
        Dim NCajaActual As String = CajaActual
        Dim Dialogo As New dlgCajaActualPubs
        Dialogo.Owner = Me
        Dialogo.ShowDialog()
        If NCajaActual <> CajaActual Then
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' After formatting the box, the handler stops and restarts tEsperaTabla unless BloqProductos
    ''' is set. Repeated keystrokes therefore keep pushing the tick back until typing pauses. The
    ''' other filter handlers below follow the same pattern.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub txtCodBarras_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub txtCodPropio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub txtCodigoArt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub txtRefFab_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    ''' <summary>
    ''' The combo filters skip FormatoTextBox but restart the same timer under the same
    ''' BloqProductos guard.
    ''' </summary>
    Private Sub cmbFamilia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub cmbMarca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If BloqProductos = True Then Exit Sub
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    ''' <summary>
    ''' The tick only stops the timer, so each restart produces at most one tick.
    ''' </summary>
    Private Sub tEsperaTabla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tEsperaTabla.Tick
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
    End Sub

    ''' <summary>
    ''' PDA data arrives in pieces. Ent2 keeps collecting until "OK" is seen. Timer2 resets it
    ''' after a well-formed order has been loaded, and a rejected transmission is discarded.
    ''' </summary>
    Private Sub ComPDA_OnComm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComPDA.OnComm
        Dim Ent As String
        ' Only receive events are handled; every other comm event is ignored.
        Select Case ComPDA.CommEvent
            Case MSCommLib.OnCommConstants.comEvReceive
                Ent = CStr(ComPDA.Input)
                ' Data is collected across events until "OK" arrives. Later chunks are uppercased
                ' and filtered to letters, digits and spaces, but the first chunk is kept as received.
                If Ent2 <> "" Then
                    Ent = PermitirCaracteres(Ent.ToUpper, "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ ", 1, -1)
                End If
                Ent2 = Ent2 & Ent
                ' Until "OK" appears anywhere in the accumulated buffer, the handler returns and
                ' waits for more data.
                If InStr(Ent2, "OK") <= 0 Then Exit Sub
                Ent2 = Replace(Ent2, "OK", "")
                ' What remains must be whole 30-character records. For example, 60 characters pass
                ' as two records, while 45 fail (45 mod 30 is 15) and an empty buffer fails as
                ' shorter than 30. Only on failure is Ent2 cleared here.
                If Len(Ent2) < 30 Or Len(Ent2) Mod 30 <> 0 Then
                    Ent2 = ""
                    MsgBox("Error leyendo datos del terminal." & vbCrLf & "Vuelva a transmitir los datos si es la primera vez que aparece el fallo. Si ya ha vuelto a transmitir y ha vuelto a ver este mensaje deberá rehacer el pedido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' On success, Ent2 is cleared later by Timer2_Tick rather than here.
                Timer2.Enabled = True
                Timer2.Start()
                CargarPedidoPDA(Ent2)
        End Select
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        Timer2.Enabled = False
        Ent2 = ""
    End Sub

    ''' <summary>
    ''' Splits the order into 30-character records: characters 1–20 hold the barcode and 21–30 the
    ''' quantity, both trimmed. The loop bound of Len - 29 with step 30 visits starts 1 and 31 for a
    ''' 60-character order. Each barcode is looked up in CodigosBarras first and then in
    ''' Articulos.CodigoBarras. Codes found in neither place are counted and reported together in
    ''' one message at the end.
    ''' </summary>
    Private Sub CargarPedidoPDA(ByVal Pedido As String)
        Dim Cantidad, Linea, Codigo As String
        Dim i As Integer = 1
        Dim DS As New DataSet
        Dim ContArt As Integer = 0
        Dim StrNoEncont As String = ""
        For i = 1 To Len(Pedido) - 29 Step 30
            Linea = Mid(Pedido, i, 30)
            Codigo = Trim(Mid(Linea, 1, 20))
            Cantidad = Trim(Mid(Linea, 21, 10))
            ' The price is PVP1, PVP2 or PVP3 when PrecioActual is 1, 2 or 3, and PVP otherwise.
            ' The WHERE condition on CodigosBarras means only articles with a matching barcode row
            ' come back from this query.
            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,CASE Articulos.PrecioActual WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3 ELSE Articulos.PVP END AS PVP,Articulos.Impuestos as Impuestos,Articulos.RecargoVenta FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE CodigosBarras.CodigoBarras='" & Replace(Codigo, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                With DS.Tables(0).Rows(0)
                    ' Dots in the quantity become commas, so "1.5" is passed as "1,5". The line
                    ' uses AlmacenDefecto with empty size group, size and price code.
                    AñadirLinTicket(Replace(Cantidad, ".", ","), ExtraeCampo(.Item("Nombre"), "", "dd/MM/yy"), Format(ExtraeCampo(.Item("PVP"), 0, "dd/MM/yy"), DecimVenta), ExtraeCampo(.Item("CodArticulo"), "", "dd/MM/yy"), AlmacenDefecto, "", "", "", ExtraeCampo(.Item("Impuestos"), 0, "dd/MM/yy"), ExtraeCampo(.Item("RecargoVenta"), 0, "dd/MM/yy"))
                End With
            Else
                ConsultaSQL("SELECT CodArticulo,Nombre,CASE PrecioActual WHEN 1 THEN PVP1 WHEN 2 THEN PVP2 WHEN 3 THEN PVP3 ELSE PVP END AS PVP,Articulos.Impuestos as Impuestos,Articulos.RecargoVenta FROM Articulos WHERE CodigoBarras='" & Replace(Codigo, "'", "''") & "'", DS)
                If DS.Tables(0).Rows.Count > 0 Then
                    With DS.Tables(0).Rows(0)
                        AñadirLinTicket(Replace(Cantidad, ".", ","), ExtraeCampo(.Item("Nombre"), "", "dd/MM/yy"), Format(ExtraeCampo(.Item("PVP"), 0, "dd/MM/yy"), DecimVenta), ExtraeCampo(.Item("CodArticulo"), "", "dd/MM/yy"), AlmacenDefecto, "", "", "", ExtraeCampo(.Item("Impuestos"), 0, "dd/MM/yy"), ExtraeCampo(.Item("RecargoVenta"), 0, "dd/MM/yy"))
                    End With
                Else
                    ContArt = ContArt + 1
                    StrNoEncont = StrNoEncont & "'" & Codigo & "' "
                End If
            End If
        Next
        If ContArt <> 0 Then
            MsgBox("No se han encontrado " & ContArt & " codigos de barras." & vbCrLf & vbCrLf & "Lista de Codigos: " & vbCrLf & StrNoEncont, MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the client search. If a client is chosen, the handler reads the client's points, sets
    ''' the button text (with points when PuntosPorCantidad is on), stores the client number in Tag
    ''' and recalculates gifts. If nothing is chosen but a client was set, the client is cleared and
    ''' gifts are recalculated without one. Otherwise nothing changes.
    ''' </summary>
    Private Sub btnCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        Dim DS As New DataSet
        Dim Dialogo As New dlgBuscarCliente
        Dialogo.Owner = Me
        Dialogo.ShowDialog()
        Dim Puntos As Decimal
        If Dialogo.NCliente <> "" Then
            ConsultaSQL("Select puntos from clientes where ncliente='" & Replace(Dialogo.NCliente, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                Puntos = ExtraeCampo(DS.Tables(0).Rows(0).Item("Puntos"), 0, "dd/MM/yy")
            End If
            If Ticket.PuntosPorCantidad Then
                btnCliente.Text = "CLIENTE:" & Dialogo.Nombre & vbCrLf & "PUNTOS: " & Puntos
            Else
                btnCliente.Text = "CLIENTE:" & Dialogo.Nombre
            End If
            btnCliente.Tag = Dialogo.NCliente
            RecalcularRegalos()
        ElseIf btnCliente.Tag <> "" Then
            btnCliente.Text = "CLIENTE:"
            btnCliente.Tag = ""
            RecalcularRegalos()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ticket so that free units sit on their own lines. After AgruparConceptos, each
    ''' row with the colour given by FromArgb(-16192) is passed to NoCobrarLinea. Then each original
    ''' row except the last is re-added. For example, a row of 5 units where CalcularRegalo accepts
    ''' 2 becomes an appended line of 3 and an appended line of 2, and the line of 2 is passed to
    ''' NoCobrarLinea.
    ''' </summary>
    Private Sub RecalcularRegalos()
        AgruparConceptos()
        For Each Fila As DataGridViewRow In lstTicket1.Rows
            Dim BackColor As System.Drawing.Color = Fila.DefaultCellStyle.BackColor
            If BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name Then
                NoCobrarLinea(Fila.Index)
            End If
        Next
        ' The row count is taken before lines are appended, so the loop never revisits the lines
        ' it adds. The upper bound Cni2 - 2 leaves the grid's last row out.
        Dim Cni2 As Integer = lstTicket1.Rows.Count
        Dim N2 As Double
        Dim Regalados As Integer
        For L As Integer = 0 To Cni2 - 2
            N2 = lstTicket1.Rows(L).Cells(cCantidad1.Index).Value
            Regalados = 0
            ' Without a client in Tag, no unit is counted as free and the whole quantity is
            ' re-added as one line.
            If btnCliente.Tag <> "" Then
                For A As Integer = 1 To N2
                    If CalcularRegalo(lstTicket1.Rows(L).Cells(cCodArticulo1.Index).Value, btnCliente.Tag, L - 1, A) = True Then Regalados = Regalados + 1
                Next
            End If
            ' When every unit is free, no line is added for the paying part.
            If N2 - Regalados > 0 Then _
                AñadirLinTicket(N2 - Regalados, lstTicket1.Rows(L).Cells(cConcepto1.Index).Value, lstTicket1.Rows(L).Cells(cPrecio1.Index).Value, lstTicket1.Rows(L).Cells(cCodArticulo1.Index).Value, lstTicket1.Rows(L).Cells(cCodAlmacen1.Index).Value, lstTicket1.Rows(L).Cells(cGrupoTallas1.Index).Value, lstTicket1.Rows(L).Cells(cTalla1.Index).Value, lstTicket1.Rows(L).Cells(cCodPrecio1.Index).Value, lstTicket1.Rows(L).Cells(cValorIVA1.Index).Value, lstTicket1.Rows(L).Cells(cValorRecargo1.Index).Value)
            If Regalados > 0 Then
                AñadirLinTicket(Regalados, lstTicket1.Rows(L).Cells(cConcepto1.Index).Value, lstTicket1.Rows(L).Cells(cPrecio1.Index).Value, lstTicket1.Rows(L).Cells(cCodArticulo1.Index).Value, lstTicket1.Rows(L).Cells(cCodAlmacen1.Index).Value, lstTicket1.Rows(L).Cells(cGrupoTallas1.Index).Value, lstTicket1.Rows(L).Cells(cTalla1.Index).Value, lstTicket1.Rows(L).Cells(cCodPrecio1.Index).Value, lstTicket1.Rows(L).Cells(cValorIVA1.Index).Value, lstTicket1.Rows(L).Cells(cValorRecargo1.Index).Value)
                ' Index Count - 2 is the line just appended, since the grid's final row stays
                ' last.
                NoCobrarLinea(lstTicket1.Rows.Count - 2)
            End If
            ' The source row is set to zero, so its units now live only on the appended lines.
            lstTicket1.Rows(L).Cells(cCantidad1.Index).Value = 0
        Next
        ' The emptied source rows are removed before the totals are worked out again.
        LimpiarFilasA0()
        Calcular()
    End Sub

End Class
