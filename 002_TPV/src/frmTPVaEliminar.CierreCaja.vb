' Point-of-sale form logic: it shows an article's stock per warehouse in a grid, numbers new
' tickets, and records till closings as rows in Movimientos. It also adds manual and return lines
' to the ticket and builds the quantity from keypad presses. The chosen seller is kept in the
' btnVendedor caption, which btnVendedor_Click writes behind a 17-character prefix. Every other
' handler reads it back with Mid(text, 18, 2), and the closing, manual and return actions refuse
' to run while that slice is empty. The closing flow depends on frmCierre filling SaldoCierre and
' its labels before the movements and CierresB rows are written.
Imports System.Data.SqlClient
Imports Controld
Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' False means the next keypad digit replaces txtCantidad instead of appending to it; the digit
    ''' handlers set it to True after that first digit.
    ''' </summary>
    Private CantidadInd As Boolean
    ''' <summary>
    ''' Receives the closing figures copied from frmCierre's labels before ImprimirCierre or
    ''' ImprimirCierre2 runs; its numCierre is also written into the closing movement.
    ''' </summary>
    Private Cierre1 As Cierre

    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents txtBuscarCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtRefFab As System.Windows.Forms.TextBox
    Friend WithEvents Tabla As AxMSFlexGridLib.AxMSFlexGrid

    ''' <summary>
    ''' Loads one article's stock rows into Tabla, shades rows whose stock is at or below the
    ''' minimum, then selects the default warehouse row if one exists.
    ''' </summary>
    Sub ActualizarAlmacenes(ByVal Articulo As String)
        Dim DataS As New DataSet
        Dim i, j As Long
        Dim p As Integer

        ' Articulos varia talla-color.
        If PanelTallas.Visible Then Exit Sub

        ' A 5-character code gets a leading space, so "12345" is searched as " 12345". Quotes are
        ' doubled for the literal. The right outer joins keep the article even with no stock,
        ' giving a single row with an empty code and '<SIN ALMACEN>'.
        ConsultaSQL("SELECT ISNULL(Stock.CodAlmacen, '') AS [Cod.Alm], ISNULL(Almacenes.Nombre, '<SIN ALMACEN>') AS [Almacén], " & _
                    "ISNULL(Stock.Cantidad, 0) AS Stock, ISNULL(Stock.CantidadMin, 0) AS Minimo, ISNULL(Stock.Cantidad, 0)-ISNULL(Stock.CantidadMin, 0) as [Dif.] FROM   Almacenes " & _
                    "RIGHT OUTER JOIN Stock ON Almacenes.Codigo = Stock.CodAlmacen " & _
                    "RIGHT OUTER JOIN Articulos ON Stock.CodArticulo = Articulos.CodArticulo " & _
                    "where articulos.codarticulo='" & Replace(IIf(Len(Articulo) = 5, " " & Articulo, Articulo), "'", "''") & "'", DataS, 20)

        TablaData(DataS, Tabla, 0)

        ' Redraw is off while each cell is coloured one at a time, so the grid repaints once at
        ' the end.
        Tabla.Redraw = False
        For i = 1 To Tabla.Rows - 1
            ' Column 5 holds Dif. (stock minus minimum) and column 1 holds the warehouse code, the
            ' same offsets the default-warehouse search below relies on. Stock 3 with minimum 5
            ' gives -2, so that row is shaded.
            If IsNumeric(Tabla.TextMatrix(i, 5)) AndAlso CDbl(Tabla.TextMatrix(i, 5)) <= 0 Then
                Tabla.Row = i
                For p = 1 To Tabla.Cols - 1
                    Tabla.Col = p
                    Tabla.CellBackColor = Color.FromArgb(232, 224, 224)
                Next
            End If
        Next


        ' Row 1 is the fallback selection; the loop below moves it to the AlmacenDefecto row when
        ' that warehouse appears.
        Tabla.Col = 1
        If Tabla.Rows > 1 Then Tabla.Row = 1
        Tabla.Redraw = True
        For j = 1 To Tabla.Rows - 1
            If Tabla.TextMatrix(j, 1) = AlmacenDefecto Then
                Tabla.Row = j
                Exit For
            End If
        Next
    End Sub


    Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New frmVendedor
        f.Owner = Me

        ' A caption longer than 16 characters already carries a seller after the prefix, so that
        ' seller is saved through GuardaVendedor before the dialog can replace it.
        If Len(btnVendedor.Text) > 16 Then GuardaVendedor(Mid(btnVendedor.Text, 18, 2))


        f.ShowDialog()
        ' An empty CodVendedor after the dialog leaves the caption, ticket number and totals
        ' unchanged.
        If CodVendedor <> "" Then
            ' The prefix is 17 characters, so the seller code starts at character 18, where the
            ' other handlers read it.
            btnVendedor.Text = "   VENDEDOR(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 33)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()

            CargaVendedor(CodVendedor)
            Calcular()
            Dim DS As DataSet = New DataSet

        End If
        SetFocus2(txtBuscarCodigo)

    End Sub

    ''' <summary>
    ''' Builds the next ticket number as "T" + two-digit year + terminal code + "00" + a 6-digit
    ''' counter. It looks at both CabTicket and CabTicketAparc and returns the larger next value, so
    ''' a new ticket never reuses a number from either table. It also calls Calcular before
    ''' returning.
    ''' </summary>
    Public Function SacarTicket() As String
        Dim ds As DataSet = New DataSet, Sacar As Object, maximo As String

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='T') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", ds, 20)
        If IsDBNull(ds.Tables(0).Rows(0)(0)) Then
            maximo = "T" & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            ' Example: terminal "01" with a highest counter of "000041" gives Val 41 + 1 = 42, so
            ' the number ends in "0100000042".
            maximo = "T" & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(ds.Tables(0).Rows(0)(0)) + 1, 6, "0")
        End If
        Sacar = maximo

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketAparc WHERE (SUBSTRING(NTicket, 1, 1)='T') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", ds, 20)
        If IsDBNull(ds.Tables(0).Rows(0)(0)) Then
            maximo = "T" & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            maximo = "T" & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(ds.Tables(0).Rows(0)(0)) + 1, 6, "0")
        End If
        ' Characters 8 to 13 are the zero-padded counter, so comparing them as text orders them
        ' the same way as numbers.
        If Mid(Sacar, 8, 6) > Mid(maximo, 8, 6) Then maximo = Sacar
        SacarTicket = maximo
        Calcular()
    End Function

    Private Sub btnCierre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCierre.Click
        Dim f As New frmCierre
        Dim DS As DataSet = New DataSet


        ' Mid returns an empty string when no seller is in the caption, so closing is blocked
        ' until one is chosen.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR EL CIERRE", MsgBoxStyle.Exclamation)
        Else
            ' Cleared first so that a non-empty SaldoCierre after the dialog can be read as a
            ' confirmed closing; a cancelled dialog leaves it empty and nothing is written.
            SaldoCierre = ""
            f.Owner = Me
            f.lbVendedor.Text = "VENDEDOR: " & Mid(btnVendedor.Text, 18)
            f.ShowDialog()

            If SaldoCierre <> "" Then
                Cierre1.Ultimo = f.lbUltimo.Text
                Cierre1.SalUltimo = f.lbSalUltimo.Text
                Cierre1.CountTickets = f.lbCountTickets.Text
                Cierre1.SumTickets = f.lbSumTickets.Text
                Cierre1.SumTicketsEfectivo = f.lbCobradoEfectivo.Text
                Cierre1.SumTicketsTarjeta = f.lbCobradoTarjeta.Text
                Cierre1.CountDevoluciones = f.lbCountDevoluciones.Text
                Cierre1.SumDevoluciones = f.lbSumDevoluciones.Text
                Cierre1.SumDevolucionesEfectivo = f.lbDevolucionEfectivo.Text
                Cierre1.SumDevolucionesTarjeta = f.lbDevolucionTajeta.Text
                Cierre1.Salidas = f.lbSalidas.Text
                Cierre1.Entradas = f.lbEntradas.Text
                Cierre1.SalActual = f.lbSalActual.Text
                Cierre1.ImporteEfectivoB = CStr(f.importeEfectivoB)
                Cierre1.porcentaje = CStr(f.Porcentaje)

                ' dlgImpCierre's TipoCierre picks the print layout: 1 uses ImprimirCierre2 and any
                ' other value uses ImprimirCierre.
                If f.Imprimir Then
                    Dim cd As New dlgImpCierre
                    cd.Owner = Me
                    cd.ShowDialog()
                    If cd.TipoCierre = 1 Then ImprimirCierre2() Else ImprimirCierre()
                End If

                ' Writes the operation '3' row. CalcularSaldoCaja later uses the newest row of
                ' this kind as its starting balance and boundary.
                Movimientos(Now, "3", Cierre1.numCierre, "CIERRE DE CAJA", Mid(btnVendedor.Text, 18, 2), TextoNumerico(SaldoCierre, "0", -1), "C", 0, 0, 0, "")
                If f.Porcentaje > 0 Then
                    ' Takes the most recent closing for this terminal and till, which is the row
                    ' just written, so CierresB links to this closing's Fila.
                    ConsultaSQL("SELECT top 1 Fila, Fecha FROM Movimientos WHERE Operacion='3' and CodTerminal=@CodTerminal AND isnull(Caja,'T')=@Caja ORDER BY Fila DESC", DS, New SqlParameter("@CodTerminal", CodigoTerminal), New SqlParameter("@Caja", CajaActual))
                    If DS.Tables(0).Rows.Count > 0 Then
                        ' Commas are turned into dots so each value reaches SQL with a dot decimal
                        ' separator, whatever the machine's regional format.
                        EjecutaSQL("Insert into CierresB (ncierre,efectivo,coste,porcentaje,totalDescontado,totalMenosSalidas) Values (  '" & DS.Tables(0).Rows(0).Item("fila") & "',  '" & Replace(f.Importe, ",", ".") & "',  '" & Replace(f.Coste, ",", ".") & "',  '" & Replace(f.Porcentaje, ",", ".") & "',  '" & Replace(f.totalDescontado, ",", ".") & "',  '" & Replace(f.totalMenosSalidas, ",", ".") & "')")
                    End If
                End If

                ' With CajaACeroCierre set, the closing balance is taken out as an operation '1'
                ' movement and CambioEnCaja is put back as an operation '2' movement. The next
                ' balance then starts from the change amount.
                If Ticket.CajaACeroCierre Then
                    Movimientos(Now, "1", "", "SALIDA DEL SALDO EN CAJA", Mid(btnVendedor.Text, 18, 2), TextoNumerico(SaldoCierre, "0", -1), "C", 0, 0, 0, "")
                    Movimientos(Now, "2", "", "CAMBIO EN CAJA", Mid(btnVendedor.Text, 18, 2), TextoNumerico(CambioEnCaja, "0", -1), "C", 0, 0, 0, "")
                End If
                SaldoCierre = ""
                SaldoCierre = ""
            End If
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Computes the current till balance for this terminal and till. It starts from the Saldo of
    ''' the newest closing row and adds operation '4' and '2' sums recorded after it. It then
    ''' subtracts the operation '1' and '5' sums. Rows with a null Caja count as till 'T'.
    ''' </summary>
    Private Function CalcularSaldoCaja() As Double
        Dim ds As DataSet = New DataSet
        Dim i As Double
        Dim j As Long
        Dim A As Double
        Dim r As DataRow

        Dim I1, I2, I3, I4, I5, I6, I7 As Double
        Dim count4 As Double
        ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo FROM Movimientos WHERE Operacion='3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' ORDER BY Fila DESC", ds, 20)
        ' With no previous closing, the starting balance and boundary both stay 0, so every
        ' movement for the till is included.
        i = 0 : j = 0
        For Each r In ds.Tables(0).Rows
            j = r.Item("Fila")
            i = r.Item("Saldo")
        Next
        ds.Clear()

        ConsultaSQL("SELECT SUM(Saldo),count(Ticket),SUM(Pendiente) as Pendiente FROM movimientos WHERE Fila>'" & j & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
        count4 = 0
        For Each r In ds.Tables(0).Rows
            ' IsDBNull turns a SUM over no rows into 0, so an operation type with no movements
            ' adds nothing.
            I1 = Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)
            count4 = CDbl(CStr(Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)))

            A = CDbl(Format(ExtraeCampo(r.Item("Pendiente"), 0, "dd/MM/yy"), "0.00"))
        Next
        ds.Clear()

        ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & j & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
        I5 = 0
        For Each r In ds.Tables(0).Rows
            I3 = Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)
            I5 = Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)
        Next
        ds.Clear()

        ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & j & "' AND Operacion='1' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
        I6 = 0
        For Each r In ds.Tables(0).Rows
            I2 = Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)
            I6 = CDbl(CStr(Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)))
        Next
        ds.Clear()

        ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & j & "' AND Operacion='2' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
        I4 = 0
        For Each r In ds.Tables(0).Rows
            I7 = Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)
            I4 = CDbl(CStr(Math.Round(IIf(IsDBNull(r.Item(0)), 0, r.Item(0)), 2)))
        Next
        ds.Clear()

        ' Example: closing 100 + operation 4 sum 250.50 + operation 2 sum 20 − operation 1 sum 30
        ' = 340.50, then − operation 5 sum 10 = 330.50.
        CalcularSaldoCaja = CDbl(CStr(Math.Round(i + count4 + I4 - I6, 2))) - I5

    End Function
    Private Sub txtRefFab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        SetFocus2(txtRefFab)
    End Sub

    Private Sub btnConManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManual.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim f As New frmConManual
        f.Owner = Me
        ' Reset before the dialog so that only a dialog that sets Aceptar to True adds the line.
        Aceptar = False
        f.ShowDialog()

        If Aceptar = True Then
            AñadirLinTicket(f.txtCantidad.Text, f.txtConcepto.Text, f.txtPrecio.Text, "", "", "", "", "", "", True)
        End If

        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub btnDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevolucion.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim f As New frmDevolucion
        f.Owner = Me
        Dim i As Integer
        f.ShowDialog()
        If f.Cambio = True Then
            ' Each returned item is added with its quantity negated, taking sub-items 1, 2 and 4
            ' to 9 of the list row; sub-item 3 is not passed.
            For i = 0 To f.lstDevolucion.Items.Count - 1
                AñadirLinTicket(-CDbl(f.lstDevolucion.Items(i).Text), f.lstDevolucion.Items(i).SubItems(1).Text, f.lstDevolucion.Items(i).SubItems(2).Text, f.lstDevolucion.Items(i).SubItems(4).Text, f.lstDevolucion.Items(i).SubItems(5).Text, f.lstDevolucion.Items(i).SubItems(6).Text, f.lstDevolucion.Items(i).SubItems(7).Text, f.lstDevolucion.Items(i).SubItems(8).Text, f.lstDevolucion.Items(i).SubItems(9).Text, False)
                ' Colours the last row of lstTicket yellow to mark it as a return line.
                lstTicket.Items(lstTicket.Items.Count - 1).BackColor = Color.Yellow
            Next
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub lstFamilias_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves the keyboard from the families list to the products list and selects its
        ' first item when it has one.
        If e.KeyCode = Keys.Enter Then
            If lstProductos.Items.Count > 0 Then lstProductos.Items(0).Selected = True
            lstProductos.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit: the first press after CantidadInd is cleared replaces the quantity, and later
    ''' presses append, so 1 then 2 gives "12". Focus goes back to lstProductos so the keyboard
    ''' keeps working there.
    ''' </summary>
    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CantidadInd = True Then
            txtCantidad.Text = "7"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "7"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CantidadInd = True Then
            txtCantidad.Text = "8"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "8"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CantidadInd = True Then
            txtCantidad.Text = "4"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "4"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        If Not CantidadInd = True Then
            txtCantidad.Text = "5"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "5"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        If Not CantidadInd = True Then
            txtCantidad.Text = "1"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "1"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CantidadInd = True Then
            txtCantidad.Text = "2"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "2"
        End If
        lstProductos.Focus()
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CantidadInd = True Then
            txtCantidad.Text = "3"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "3"
        End If
        lstProductos.Focus()
    End Sub

End Class
