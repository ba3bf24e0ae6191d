' Prints the receipt for a returned ticket and runs the return form's keyboard shortcuts, mode
' toggles and stock lookups. ImprimirTicket reads the ticket header and seller name from the
' database and merges them with the rows now in lstTicket into fixed-width 40-column text. It
' writes that text to Imp.txt and sends it raw to the ticket printer, asking for a printer and
' saving the choice when none is set. The Cantidad, Modificar and Almacen buttons keep their state
' in their back color and hand focus back to txtBuscarCodigo, where a full Enter press clicks
' btnAñadir. Changes to the size, size-group and warehouse labels run lookups that fill the
' matching name and stock labels.
Partial Public Class frmDevolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ticket key is the series, year, terminal and number boxes joined together. Totals,
    ''' payment, date and seller come from the database, but item lines come from lstTicket, so the
    ''' printout shows what the form holds now.
    ''' </summary>
    Private Sub ImprimirTicket()

        Dim Ticket As String
        Dim strCambio As String
        Dim strEntrega As String
        Dim strVendedor As String
        Dim strFechaHora As String
        Dim strCantidad As String
        Dim strArticulo As String
        Dim strUnitario As String
        Dim strImporte As String
        Dim strTotal As String
        Dim strTarjeta As String
        Dim DescuentoPorc As String
        Dim TipoPago As Integer
        Dim NombreVend As String
        Dim Contador As Integer
        Dim rDatRow1 As System.Data.DataRow
        Dim rDatSet1 As System.Data.DataSet
        Dim Registro As Microsoft.Win32.RegistryKey

        ' The key has no separators, so series A, year 24, terminal 01 and number 00042 give
        ' A240100042. Single quotes are doubled before the key goes into the SQL.
        Call ConsultaSQL("SELECT Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Vendedor,Descuento FROM CabTicket WHERE NTicket='" & Replace(cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text, "'", "''") & "'", rDatSet1)
        If rDatSet1.Tables(0).Rows.Count > 0 Then
            ' If several header rows match, the values of the last row win.
            For Each rDatRow1 In rDatSet1.Tables(0).Rows
                ' Amounts get two decimals and no thousands grouping, so 1234.5 prints as 1234.50.
                strTotal = Format(ExtraeCampo(rDatRow1(0), 0), "#####0.00")
                strCambio = Format(ExtraeCampo(rDatRow1(1), 0), "#####0.00")
                strEntrega = Format(ExtraeCampo(rDatRow1(2), 0), "#####0.00")
                TipoPago = ExtraeCampo(rDatRow1(3), 0)
                strTarjeta = ExtraeCampo(rDatRow1(4))
                strFechaHora = ExtraeCampo2(rDatRow1(5), "")
                strVendedor = ExtraeCampo2(rDatRow1(6), "")
                ' The discount is read by column name and kept as a two-decimal string. Later it
                ' is compared with zero to decide whether the discount line prints.
                DescuentoPorc = Format(ExtraeCampo(rDatRow1("Descuento")), "0.00")
            Next
        End If

        ' rDatSet1 is reused for the seller lookup. A match gives code, a space, then name, e.g.
        ' 07 and ANA give "07 ANA". With no match, NombreVend stays unset and the attended-by line
        ' prints no name.
        Call ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & Replace(strVendedor, "'", "''") & "'", rDatSet1)
        If rDatSet1.Tables(0).Rows.Count > 0 Then
            For Each rDatRow1 In rDatSet1.Tables(0).Rows
                NombreVend = strVendedor & " "
                NombreVend = NombreVend + ExtraeCampo(rDatRow1(0))
            Next
        End If

        Ticket = " " & vbCrLf ' es la primera línea que aparece hacia arriba
        Ticket = Ticket & " " & vbCrLf
        ' The seven configured header lines follow two blank lines.
        Ticket = Ticket & Comun.Ticket.CabLin1 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin2 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin3 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin4 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin5 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin6 & vbCrLf
        Ticket = Ticket & Comun.Ticket.CabLin7 & vbCrLf

        Ticket = Ticket & " " & vbCrLf
        Ticket = Ticket & "TICKET Nº: " & cmbSerie.Text & cmbAño.Text & cmbTerminal.Text & txtNTicket.Text & vbCrLf
        Ticket = Ticket & " " & vbCrLf
        ' The header fits a 40-character line: 4 quantity, space, 20 product, space, 6 price,
        ' space, 7 total. These are the same widths the loop below pads to.
        Ticket = Ticket & "CANT. PRODUCTO             PRECIO  TOTAL" & vbCrLf
        Ticket = Ticket & "----------------------------------------" & vbCrLf


        For Contador = 0 To lstTicket.Items.Count - 1

            ' Espacio para Cantidad: tamaño 4 caracters
            strCantidad = lstTicket.Items(Contador).Text
            strCantidad = RellenaCar(strCantidad, 4)
            Ticket = Ticket & strCantidad & " "

            ' Espacio para libre para el artículo: tamaño 20 caracters
            strArticulo = Mid(lstTicket.Items(Contador).SubItems(1).Text, 1, 20)
            ' Mid has already cut the name to 20 characters, so this only fills shorter names out
            ' to the column width.
            strArticulo = RellenaCar2(strArticulo, 20)
            Ticket = Ticket & strArticulo & " "


            ' Espacion para precio unitario: tamaño 6 caracters
            strUnitario = Format(CDbl(TextoNumerico(IIf(lstTicket.Items(Contador).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(Contador).SubItems(2).Text), "0")), Comun.DecimVenta)
            strUnitario = RellenaCar(strUnitario, 6)
            Ticket = Ticket & strUnitario & " "

            ' Espacion para Importe del articulo: tamaño 7 caracters
            strImporte = Format(CDbl(TextoNumerico(IIf(lstTicket.Items(Contador).BackColor.Name = Color.FromArgb(-16192).Name, "0", lstTicket.Items(Contador).SubItems(3).Text), "0")), Comun.DecimVenta)
            strImporte = RellenaCar(strImporte, 7)
            Ticket = Ticket & strImporte & vbCrLf

        Next

        ' Visualizacion del descuento del porcentaje del ticket
        Ticket = Ticket & " " & vbCrLf
        ' DescuentoPorc is a string, so this compares it numerically by implicit conversion. A
        ' discount of "0.00" prints no line.
        If DescuentoPorc > 0 Then
            Ticket = Ticket + "DESCUENTO (%): " + RellenaCar(DescuentoPorc, 23, ".") + vbCrLf

        End If

        ' Each label plus its dot-filled width makes 38 columns: 15+23 for the discount, 24+14 for
        ' the total, 9+29 for the amount handed over, 8+30 for the change.
        Ticket = Ticket + "TOTAL CON IVA INCLUIDO: " + RellenaCar(strTotal, 14, ".") + vbCrLf
        Ticket = Ticket + "ENTREGA: " + RellenaCar(strEntrega, 29, ".") + vbCrLf
        Ticket = Ticket + "CAMBIO: " + RellenaCar(strCambio, 30, ".") + vbCrLf

        ' Payment type 1 prints as cash and 2 as card with the stored card text. Any other value
        ' prints no payment line.
        If TipoPago = 1 Then
            Ticket = Ticket + "PAGO: EFECTIVO" & vbCrLf
        Else
            If TipoPago = 2 Then
                Ticket = Ticket + "PAGO: TARJETA(" & strTarjeta & ")" & vbCrLf
            End If
        End If


        Ticket = Ticket & "----------------------------------------" & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        ' The seller line and the date/time line each print only when their Comun.Ticket setting
        ' is True.
        If Comun.Ticket.Vendedor = True Then
            Ticket = Ticket & "LE ATENDIO: " & NombreVend & vbCrLf
        End If

        If Comun.Ticket.FechaHora = True Then
            Ticket = Ticket & "FECHA / HORA: " & strFechaHora & vbCrLf
        End If


        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        ' The advertising and farewell texts are followed by seven blank lines before any cut
        ' codes.
        Ticket = Ticket + Comun.Ticket.Publicidad & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + Comun.Ticket.Despedida & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf
        Ticket = Ticket + " " & vbCrLf

        ' Accents are removed before the cut codes are added, so those control characters never
        ' pass through QuitarAcentos.
        Ticket = QuitarAcentos(Ticket)

        ' añade los codigos de corte
        If Comun.Ticket.Cortador = True Then
            ' Each cut setting is trimmed and turned into one character with Chr, so the settings
            ' hold character codes; a setting of " 65 " gives "A".
            Ticket = Ticket + Chr(Trim(Comun.Ticket.Corta1)) + Chr(Trim(Comun.Ticket.Corta2)) + Chr(Trim(Comun.Ticket.Corta3)) + Chr(Trim(Comun.Ticket.Corta4))
        End If

        ' File number 1 holds a copy of the ticket in Imp.txt in the working directory,
        ' overwritten on each print. The same text then goes to the printer.
        FileOpen(1, "Imp.txt", OpenMode.Output, OpenAccess.Write)
        Print(1, Ticket)
        FileClose(1)

        Err.Number = 0
        ' From here errors are swallowed: a failure in the dialog, the registry or the raw send
        ' moves on to the next statement with no message. On Error GoTo 0 restores normal
        ' handling.
        On Error Resume Next
        ' With no remembered ticket printer the user must pick one, and cancelling the dialog
        ' prints nothing. A saved choice also goes into Comun.ImpresorasDef.Tickets, so later
        ' prints take the Else branch directly.
        If IsNothing(Comun.ImpresorasDef.Tickets) Then
            ' New PrinterSettings start on the system default printer, so the dialog opens with
            ' that printer selected.
            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'Grabamos la impresora en el registro
                Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                ' The key is created when it does not exist yet, so the first save works on a
                ' fresh profile.
                If Registro Is Nothing Then Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                If Not Registro Is Nothing Then
                    Registro.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    Registro.Close()
                    Comun.ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If
                ' The ticket is sent to the chosen printer even when the registry key could not be
                ' opened or created.
                Comun.RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Ticket)
            End If

        Else
            Comun.RawPrinterHelper.SendStringToPrinter(Comun.ImpresorasDef.Tickets, Ticket)
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The handler acts only when EventoTecla is set and BloqueoTeclas is not. Clearing EventoTecla
    ''' means one key press triggers at most one action until the flag is set again.
    ''' </summary>
    Private Sub frmDevolucion_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        If EventoTecla = False Then Exit Sub
        If BloqueoTeclas = True Then Exit Sub

        EventoTecla = False

        ' Codes 113 to 123 are F2 to F12. Each one clicks its button only if that button is
        ' enabled, except F6, which moves focus to the search box.
        Select Case e.KeyCode
            Case 113 'F2 Imprimir
                If btnImprimir.Enabled = True Then btnImprimir.PerformClick()
            Case 114 'F3 Pasar todos
                If btnPasaTodo.Enabled = True Then btnPasaTodo.PerformClick()
            Case 115 'F4 Pasar uno
                If btnPasa1.Enabled = True Then btnPasa1.PerformClick()
            Case 116 'F5 Quitar uno
                If btnQuita1.Enabled = True Then btnQuita1.PerformClick()
            Case 117 'F6 Buscar codigo
                Call SetFocus2(txtBuscarCodigo)
            Case 118 'F7 CAMBIAR CANTIDAD
                If btnCantidad.Enabled = True Then btnCantidad.PerformClick()
            Case 119 'F8 Quitar todos
                If btnQuitaTodo.Enabled = True Then btnQuitaTodo.PerformClick()
            Case 120 'F9 Aceptar
                If btnAceptar.Enabled = True Then btnAceptar.PerformClick()
            Case 121 'F10 Almacen
                If btnAlmacen.Enabled = True Then btnAlmacen.PerformClick()
            Case 122 'F11 Modificar
                If btnModificar.Enabled = True Then btnModificar.PerformClick()
            Case 123 'F12 Borrar
                If btnBorrar.Enabled = True Then btnBorrar.PerformClick()
            Case Keys.Escape
                If btnCancelar.Enabled = True Then btnCancelar.PerformClick()

        End Select

    End Sub

    ''' <summary>
    ''' This returns all three toggle buttons to Navy and empties the search box, ready for a new
    ''' code.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        btnCantidad.BackColor = Color.Navy
        btnModificar.BackColor = Color.Navy
        btnAlmacen.BackColor = Color.Navy
        txtBuscarCodigo.Text = ""
        txtBuscarCodigo.Focus()
    End Sub

    Private Sub btnCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCantidad.Click
        ' The back color is the toggle state: Navy flips to Brown, and any other color goes back
        ' to Navy. Comparing by Name matches the colors by their names.
        If btnCantidad.BackColor.Name = Color.Navy.Name Then
            btnCantidad.BackColor = Color.Brown
        Else
            btnCantidad.BackColor = Color.Navy
        End If
        Call SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If btnModificar.BackColor.Name = Color.Navy.Name Then
            btnModificar.BackColor = Color.Brown
        Else
            btnModificar.BackColor = Color.Navy
        End If
        Call SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub txtBuscarCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscarCodigo.TextChanged
        Call FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtBuscarCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Variables
            Dim rDSet As New DataSet

            ' Enter counts only if KeyDown on this box set EventoBuscar, so an Enter pressed
            ' elsewhere and released here is ignored. The flag is cleared each time, so one press
            ' adds once.
            If EventoBuscar = False Then
                EventoBuscar = False
                Exit Sub
            End If
            EventoBuscar = False
            e.Handled = True
            btnAñadir.PerformClick()
        End If

    End Sub

    Private Sub txtBuscarCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            EventoBuscar = True
        End If
    End Sub

    Private Sub btnAlmacen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlmacen.Click
        If btnAlmacen.BackColor.Name = Color.Navy.Name Then
            btnAlmacen.BackColor = Color.Brown
        Else
            btnAlmacen.BackColor = Color.Navy
        End If
        Call SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' This fills Tabla with stock per warehouse for one article. The RIGHT OUTER JOINs keep the
    ''' article even with no Stock rows, showing "&lt;SIN ALMACEN&gt;" and zeros. A 5-character code
    ''' gets a leading space, so AB123 is queried as " AB123".
    ''' </summary>
    Public Sub ActualizarAlmacenes(ByVal Articulo As String)

        Dim rDSetAl As DataSet
        ConsultaSQL("SELECT ISNULL(Stock.CodAlmacen, '') AS [Cod.Alm], ISNULL(Almacenes.Nombre, '<SIN ALMACEN>') AS [Almacén], ISNULL(Stock.Cantidad, 0) AS Stock, ISNULL(Stock.CantidadMin, 0) AS Minimo, ISNULL(Stock.Cantidad, 0)-ISNULL(Stock.CantidadMin, 0) as [Dif.] FROM   Almacenes RIGHT OUTER JOIN Stock ON Almacenes.Codigo = Stock.CodAlmacen RIGHT OUTER JOIN Articulos ON Stock.CodArticulo = Articulos.CodArticulo where articulos.codarticulo='" & Replace(CStr(IIf(Len(Articulo) = 5, " " & Articulo, Articulo)), "'", "''") & "'", rDSetAl)
        Call TablaData(rDSetAl, Tabla)
        Dim i, col As Integer
        ' Redraw stays off while cells are colored so the grid repaints once at the end.
        Tabla.Redraw = False
        For i = 1 To Tabla.Rows - 1
            ' Data starts at column 1, so column 5 is Dif., stock minus minimum. Stock 2 with
            ' minimum 3 gives -1, and that row's cells get the warning color.
            If IsNumeric(Tabla.TextMatrix(i, 5)) AndAlso Tabla.TextMatrix(i, 5) <= 0 Then
                Tabla.Row = i
                For col = 1 To Tabla.Cols - 1
                    Tabla.Col = col
                    Tabla.CellBackColor = Color.FromArgb(-24416)

                Next col
            End If
        Next i
        Tabla.Col = 1
        If Tabla.Rows > 1 Then
            Tabla.Row = 1
        End If
        Tabla.Redraw = True
        ' The row of Comun.AlmacenDefecto is selected when present; otherwise row 1 stays
        ' selected.
        For i = 1 To Tabla.Rows - 1
            If Tabla.TextMatrix(i, 1) = Comun.AlmacenDefecto Then
                Tabla.Row = i
                Exit For
            End If
        Next i
    End Sub

    Private Sub lblTalla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTalla.TextChanged
        Dim rDSet As DataSet
        Dim rDRow As System.Data.DataRow
        ' Stock figures need both a size and a size group, otherwise the labels are cleared. When
        ' no Stock row matches, the three labels are cleared as well.
        If lblTalla.Text <> "" And lblGrupoTallas.Text <> "" Then
            rDSet = New DataSet
            ' Stock is keyed by article, warehouse, size group and size. Minimum and difference
            ' fall back to "0", but quantity has no fallback given.
            Call ConsultaSQL("SELECT Cantidad,CantidadMin,(Cantidad - CantidadMin) as Diferencia FROM Stock WHERE CodArticulo='" & Replace(lblCdArticulo.Text, "'", "''") & "' AND CodAlmacen='" & Replace(lblCodAlmacen.Text, "'", "''") & "' AND GrupoTallas='" & Replace(lblGrupoTallas.Text, "'", "''") & "' AND Talla='" & Replace(lblTalla.Text, "'", "''") & "'", rDSet)
            If rDSet.Tables(0).Rows.Count > 0 Then
                For Each rDRow In rDSet.Tables(0).Rows
                    lblCantidad.Text = ExtraeCampo(rDRow("Cantidad"))
                    lblMinimo.Text = ExtraeCampo(rDRow("CantidadMin"), "0")
                    lblDiferencia.Text = ExtraeCampo(rDRow("Diferencia"), "0")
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

    Private Sub lblCodAlmacen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodAlmacen.TextChanged
        Dim rDSet As DataSet
        Dim rDRow As System.Data.DataRow
        ' The warehouse name is looked up each time the code label changes, and it is blanked for
        ' an empty or unknown code.
        If lblCodAlmacen.Text <> "" Then
            rDSet = New DataSet
            Call ConsultaSQL("SELECT Nombre FROM Almacenes WHERE Codigo='" & Replace(lblCodAlmacen.Text, "'", "''") & "'", rDSet)
            If rDSet.Tables(0).Rows.Count > 0 Then
                For Each rDRow In rDSet.Tables(0).Rows
                    lblAlmacen.Text = ExtraeCampo(rDRow("Nombre"))
                Next
            Else
                lblAlmacen.Text = ""
            End If
        Else
            lblAlmacen.Text = ""
        End If


    End Sub

    Private Sub lblGrupoTallas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGrupoTallas.TextChanged
        Dim rDSet As DataSet
        Dim rDRow As System.Data.DataRow
        ' The size group's name follows its code label the same way, and it is blanked for an
        ' empty or unknown group.
        If lblGrupoTallas.Text <> "" Then
            rDSet = New DataSet
            Call ConsultaSQL("SELECT Nombre FROM GruposTallas WHERE Codigo='" & Replace(lblGrupoTallas.Text, "'", "''") & "'", rDSet)
            If rDSet.Tables(0).Rows.Count > 0 Then
                For Each rDRow In rDSet.Tables(0).Rows
                    lblNomGrupoTallas.Text = ExtraeCampo(rDRow("Nombre"))
                Next
            Else
                lblNomGrupoTallas.Text = ""
            End If
        Else
            lblNomGrupoTallas.Text = ""
        End If
    End Sub

    Private Sub btnStockTallas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockTallas.Click
        ' The per-size stock dialog opens only when both the size group and the article code are
        ' set. It is shown modally with this form as owner.
        If lblGrupoTallas.Text <> "" And lblCdArticulo.Text <> "" Then
            Dim dlg As New dlgStockTallas
            dlg.Owner = Me
            dlg.CodArticulo = lblCdArticulo.Text
            dlg.GrupoTallas = lblGrupoTallas.Text
            dlg.ShowDialog()
        End If
    End Sub
End Class
