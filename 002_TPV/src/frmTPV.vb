' Runs the point-of-sale window: it loads stock per warehouse for an item into a grid, tracks the
' active seller, and computes the next ticket number from both saved and parked tickets. It opens
' the customer display and PDA serial ports when configured, and maps function keys to the form's
' buttons. Much of the work runs through shared state: CodVendedor and NomVendedor, and the
' Aceptar, SaldoCierre and Evento flags that the dialogs and handlers set and read. The seller
' code is read back from the seller button's caption, so that caption's layout must stay fixed.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

    Private Sub frmTPV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ActCambios.Enabled = True

        btnVendedor.Text = "   VENDEDOR(F1):"
        lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
        ' An empty item code fills the stock grid with no item rows before the column widths are
        ' set.
        ActualizarAlmacenes("")

        Tabla.ColWidth(0) = 300
        Tabla.ColWidth(1) = 800
        Tabla.ColWidth(2) = 2500
        Tabla.ColWidth(3) = 880
        Tabla.ColWidth(4) = 880
        Tabla.ColWidth(5) = 880
        Tabla.RowSel = 0

        Dim Tabla1 As New DataSet

        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios WHERE Defecto='1'", Tabla1)
        ' If several users are marked as default, the loop keeps the last one. If none is, the
        ' seller dialog opens instead.
        If Tabla1.Tables(0).Rows.Count > 0 Then
            For Each Registro As DataRow In Tabla1.Tables(0).Rows
                CodVendedor = ExtraeCampo(Registro.Item(0), "", "dd/MM/yy")
                NomVendedor = ExtraeCampo(Registro.Item(1), "", "dd/MM/yy")
            Next

            ' The prefix "   VENDEDOR(F1): " is 17 characters long, so the two-digit padded seller
            ' code always sits at positions 18–19. Other handlers read the code back from there
            ' with Mid(..., 18, 2).
            btnVendedor.Text = "   VENDEDOR(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor

            btnVenta.Text = Mid(btnVenta.Text, 1, 33)

            lbNTicket.Text = "VENTA Nº: " & SacarTicket()

            CargaVendedor(CodVendedor)

            Calcular()

        Else
            btnVendedor.PerformClick()
        End If
        If Ticket.Visor Then
            Try
                ' Mid(..., 4, 1) takes the fourth character of the port setting, so a value such
                ' as "COM3" gives port 3. Any error while opening or writing is swallowed and the
                ' form keeps loading.
                ComVisor.CommPort = CInt(TextoNumerico(Mid(Ticket.PuertoVisor, 4, 1), "1", -1))
                ComVisor.PortOpen = True
                ' Sends the six configured display-clear values as characters, one after another,
                ' to the customer display.
                ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)
                Application.DoEvents()
            Catch ex As Exception

            End Try
        End If


        If Ticket.PDA Then
            Try
                ComPDA.CommPort = CInt(TextoNumerico(Mid(Ticket.PuertoPDA, 4, 1), "1", -1))
                ComPDA.RTSEnable = True
                ComPDA.DTREnable = False
                ' With RThreshold 1, the control raises its receive event for every incoming
                ' character, and InputLen 8 limits each read to eight characters.
                ComPDA.InputLen = 8
                ComPDA.RThreshold = 1
                ComPDA.PortOpen = True
            Catch ex As Exception

            End Try
        End If

        AplicarCambiosVersion()
        Application.DoEvents()

        SetFocus2(txtBuscarCodigo)

    End Sub

    Private Sub AplicarCambiosVersion()
        ' Version type 5 hides the credit, customer, invoice, invoice-search and warehouse
        ' buttons.
        If TipoVersionTPV = 5 Then
            btnCredito.Visible = False
            btnCliente.Visible = False
            btnFactura.Visible = False
            btnBuscarFac.Visible = False
            btnAlmacen.Visible = False
        End If
    End Sub

    Private Sub ActCambios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActCambios.Tick
        ' Redraws the clock in upper case with the weekday name, which replaces the shorter format
        ' that the load handler sets.
        lbFechaHora.Text = UCase(Format(Now, "dddd     dd/MM/yy   HH:mm"))
    End Sub

    Sub ActualizarAlmacenes(ByVal Articulo As String)
        Dim DteResul As DataSet
        ' Does nothing while the sizes panel is showing, so the grid keeps its previous contents.
        If PanelTallas.Visible = False Then

            ConsultaSQL("SELECT ISNULL(Stock.CodAlmacen, '') AS [Cod.Alm], ISNULL(Almacenes.Nombre, '<SIN ALMACEN>') AS [Almacén], ISNULL(Stock.Cantidad, 0) AS Stock, ISNULL(Stock.CantidadMin, 0) AS Minimo, " & _
            "ISNULL(Stock.Cantidad, 0)-ISNULL(Stock.CantidadMin, 0) as [Dif.] FROM   Almacenes RIGHT OUTER JOIN Stock ON Almacenes.Codigo = Stock.CodAlmacen RIGHT OUTER JOIN Articulos ON Stock.CodArticulo = Articulos.CodArticulo where articulos.codarticulo='" & Replace(CStr(IIf(Len(Articulo) = 5, " " & Articulo, Articulo)), "'", "''") & "'", DteResul)
            TablaData(DteResul, Tabla, 0)
            ' Turning Redraw off stops the grid repainting once for every cell while the colours
            ' are applied.
            Tabla.Redraw = False
            Dim i As Long, j As Integer
            For i = 1 To Tabla.Rows - 1
                ' Any row whose column 5 holds a number at or below zero is shaded in every column
                ' from 1 onward. Row 0 is the header and is skipped.
                If IsNumeric(Tabla.TextMatrix(i, 5)) Then
                    If CDec(Tabla.TextMatrix(i, 5)) <= 0 Then
                        Tabla.Row = i
                        For j = 1 To Tabla.Cols - 1
                            Tabla.Col = j
                            Tabla.CellBackColor = Color.FromArgb(&HFFFFA0A0)
                        Next
                    End If
                End If
            Next
            Tabla.Col = 1
            ' Row 1 is the fallback selection. The loop below moves the selection to the row whose
            ' column 1 matches AlmacenDefecto, if there is one.
            If Tabla.Rows > 1 Then Tabla.Row = 1
            Tabla.Redraw = True
            For i = 1 To Tabla.Rows - 1
                If Tabla.TextMatrix(i, 1) = AlmacenDefecto Then
                    Tabla.Row = i
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVendedor.Click
        Dim frmVendedor As New frmVendedor
        frmVendedor.Owner = Me
        ' The bare caption "   VENDEDOR(F1):" is 16 characters, so a longer caption means a seller
        ' is already shown. That seller's code, at positions 18–19, is handed to GuardaVendedor
        ' before the dialog can change it.
        If Len(btnVendedor.Text) > 16 Then
            GuardaVendedor(Mid(btnVendedor.Text, 18, 2))
        End If

        frmVendedor.ShowDialog()

        ' The dialog reports the chosen seller through CodVendedor. If it is empty, the caption
        ' and ticket number stay as they were.
        If CodVendedor <> "" Then
            btnVendedor.Text = "   VENDEDOR(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 33)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargaVendedor(CodVendedor)
            Calcular()
            Dim Tabla1 As New DataSet
        End If
        SetFocus2(txtBuscarCodigo)

    End Sub

    Function SacarTicket() As String
        Dim Dte As DataSet
        Dim A As Object, B As String
        ' Ticket numbers are built as caja (1 char) + two-digit year + terminal (2 chars) + "00" +
        ' a six-digit counter. The query takes the highest counter for this caja, year and
        ' terminal.
        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Dte)
        ' With no tickets yet, MAX returns NULL and numbering starts at counter 00000001.
        ' Otherwise the counter is incremented and zero-padded to six digits.
        If IsDBNull(Dte.Tables(0).Rows(0).Item(0)) Then
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Dte.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If
        A = B

        ' The same calculation runs over parked tickets, so a new number cannot repeat one that is
        ' waiting in CabTicketAparc.
        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketAparc WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Dte)
        If IsDBNull(Dte.Tables(0).Rows(0).Item(0)) Then
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Dte.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        ' Mid(…, 8, 6) compares the two six-digit counters. Because both are zero-padded to the
        ' same width, text order matches numeric order. For example, "000042" from saved tickets
        ' beats "000008" from parked ones, so the saved-ticket candidate wins.
        If Mid(A, 8, 6) > Mid(B, 8, 6) Then
            B = A
        End If
        SacarTicket = B
        ' Every call to SacarTicket also runs Calcular.
        Calcular()

    End Function

    Private Sub btnCierre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCierre.Click
        Dim frmCierre As New frmCierre
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR EL CIERRE", MsgBoxStyle.Exclamation)
        Else
            ' SaldoCierre is cleared first because the close dialog only fills it when a close is
            ' confirmed. An empty value afterwards means the user cancelled.
            SaldoCierre = ""
            frmCierre.Owner = Me
            frmCierre.lbVendedor.Text = "VENDEDOR: " & Mid(btnVendedor.Text, 18)
            frmCierre.lblCajon.Text = "CAJÓN: " & CodigoCajon
            frmCierre.ShowDialog()
            If SaldoCierre <> "" Then
                Cierre1.Ultimo = frmCierre.lbUltimo.Text
                Cierre1.SalUltimo = frmCierre.lbSalUltimo.Text
                Cierre1.CountTickets = frmCierre.lbCountTickets.Text
                Cierre1.SumTickets = frmCierre.lbSumTickets.Text
                Cierre1.SumTicketsEfectivo = frmCierre.lbCobradoEfectivo.Text
                Cierre1.SumTicketsTarjeta = frmCierre.lbCobradoTarjeta.Text
                Cierre1.CountDevoluciones = frmCierre.lbCountDevoluciones.Text
                Cierre1.SumDevoluciones = frmCierre.lbSumDevoluciones.Text
                Cierre1.SumDevolucionesEfectivo = frmCierre.lbDevolucionEfectivo.Text
                Cierre1.SumDevolucionesTarjeta = frmCierre.lbDevolucionTajeta.Text
                Cierre1.Salidas = frmCierre.lbSalidas.Text
                Cierre1.Entradas = frmCierre.lbEntradas.Text
                Cierre1.SalActual = frmCierre.lbSalActual.Text
                Cierre1.TotalBase = frmCierre.lblBase.Text
                Cierre1.TotalRecaudado = frmCierre.lblTotal.Text
                ' Cierre1 takes its figures as the label texts from the close dialog. The printing
                ' routines run after this and are chosen by the type picked in dlgImpCierre.
                Cierre1.TablaIva = frmCierre.lstIVA
                Cierre1.NumCierre = frmCierre.lblNumCierre.Tag
                If frmCierre.Imprimir Then
                    Dim ImpCierre As New dlgImpCierre
                    ImpCierre.Owner = Me
                    ImpCierre.ShowDialog()
                    If ImpCierre.TipoCierre = 1 Then
                        ImprimirCierre2()
                    Else
                        ImprimirCierre()
                    End If
                End If
                ' Records the close as a cash movement of type "3" for the current seller.
                Movimientos(Now, "3", Cierre1.NumCierre, "CIERRE DE CAJA", Mid(btnVendedor.Text, 18, 2), CDec(TextoNumerico(SaldoCierre, "0", -1)), "C", 0, 0, 0, "")
                ' When the drawer is set to reset on close, the balance is recorded as an outgoing
                ' movement ("1"), and the configured float CambioEnCaja is recorded as change left
                ' in the drawer ("2").
                If Ticket.CajaACeroCierre Then
                    Movimientos(Now, "1", "", "SALIDA DEL SALDO EN CAJA", Mid(btnVendedor.Text, 18, 2), CDec(TextoNumerico(SaldoCierre, "0", -1)), "C", 0, 0, 0, "")
                    Movimientos(Now, "2", "", "CAMBIO EN CAJA", Mid(btnVendedor.Text, 18, 2), CDec(TextoNumerico(CambioEnCaja, "0", -1)), "C", 0, 0, 0, "")

                End If
                SaldoCierre = ""
            End If
        End If
        SetFocus2(txtBuscarCodigo)

    End Sub

    Private Sub btnConManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManual.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
        Else
            Dim frmConManual As New frmConManual
            frmConManual.Owner = Me
            ' Aceptar is shared with the manual-entry dialog. It is reset here so that a stale
            ' true from an earlier dialog cannot add a line.
            Aceptar = False
            frmConManual.ShowDialog()

            If Aceptar Then
                AñadirLinTicket((frmConManual.txtCantidad.Text), frmConManual.txtConcepto.Text, frmConManual.txtPrecio.Text, "", "", "", "", "", frmConManual.ValorIva, frmConManual.ValorRecargo)
            End If
            SetFocus2(txtBuscarCodigo)
        End If

    End Sub

    Private Sub btnDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevolucion.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
        Else
            Dim Devolucion As New frmDevolucion
            Devolucion.Owner = Me
            Devolucion.ShowDialog()
            If Devolucion.Cambio Then
                For i As Integer = 0 To Devolucion.lstDevolucion.Items.Count - 1
                    ' Returned items are added with a negated quantity, so they subtract from the
                    ' ticket. The VAT and surcharge columns become zero when their text is not
                    ' numeric.
                    AñadirLinTicket(-CDbl(Devolucion.lstDevolucion.Items.Item(i).Text), Devolucion.lstDevolucion.Items.Item(i).SubItems(1).Text, Devolucion.lstDevolucion.Items.Item(i).SubItems(2).Text, Devolucion.lstDevolucion.Items.Item(i).SubItems(4).Text, Devolucion.lstDevolucion.Items.Item(i).SubItems(5).Text, Devolucion.lstDevolucion.Items.Item(i).SubItems(6).Text, Devolucion.lstDevolucion.Items.Item(i).SubItems(7).Text, "", CDec(TextoNumerico(Devolucion.lstDevolucion.Items.Item(i).SubItems(9).Text, "0", -1)), CDec(TextoNumerico(Devolucion.lstDevolucion.Items.Item(i).SubItems(10).Text, "0", -1)))
                    ' Colours the second-to-last grid row yellow, which this handler treats as the
                    ' line just added.
                    lstTicket1.Rows(lstTicket1.Rows.Count - 2).DefaultCellStyle.BackColor = Color.Yellow

                Next
            End If
            SetFocus2(txtBuscarCodigo)
        End If

    End Sub

    Private Sub lstFamilias_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub frmTPV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Without Shift, the function keys run the main sale actions. With Shift, they run the
        ' secondary ones. F4 and F8 without Shift do nothing.
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F1
                    btnVendedor.PerformClick()
                Case Keys.F4
                Case Keys.F5
                    btnVenta.PerformClick()
                Case Keys.F6
                    SetFocus2(txtBuscarCodigo)
                Case Keys.F7
                    btnCantidad.PerformClick()
                Case Keys.F8
                Case Keys.F9
                    btnBusqueda.PerformClick()

                Case Keys.F10
                    btnAlmacen.PerformClick()
                Case Keys.F11
                    btnModificar.PerformClick()

                Case Keys.Escape
                    btnSalir.PerformClick()
                Case Keys.F12
                    btnCancelar.PerformClick()
                Case Keys.Enter
                    ' Enter adds the selected product only when product focus and the
                    ' pending-event flag are both set. Clearing Evento afterwards stops a repeated
                    ' key-up from adding the product twice.
                    If FocoProductos = True And Evento = True Then
                        e.Handled = True
                        AñadirArticuloTicket()
                        Evento = False
                    End If
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.F1
                    btnCanVenta.PerformClick()
                Case Keys.F2
                    btnQuitar.PerformClick()
                Case Keys.F3
                    btnConManual.PerformClick()

                Case Keys.F4
                    btnBuscarFac.PerformClick()
                Case Keys.F5
                    btnFactura.PerformClick()
                ' Shift+F5 and Shift+F6 both trigger the invoice button.
                Case Keys.F6
                    btnFactura.PerformClick()
                Case Keys.F7
                    btnTickets.PerformClick()

                Case Keys.F8
                    btnNoCobrar.PerformClick()


                Case Keys.F9
                    btnMovimientos.PerformClick()
                Case Keys.F10
                    btnCierre.PerformClick()
                Case Keys.F11
                    btnDevolucion.PerformClick()
                Case Keys.F12
                    btnDescripcion.PerformClick()
            End Select

        End If
    End Sub

End Class
