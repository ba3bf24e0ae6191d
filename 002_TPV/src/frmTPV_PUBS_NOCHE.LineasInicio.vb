' Runs a bar till screen whose open ticket lives in the lstTicket list view. Each row has these
' columns: quantity, concept, unit price, line total, article code, warehouse, size group, size,
' container code and a "Si"/"No" kitchen flag. Rows are added through AñadirLinTicket and removed
' through btnQuitar_Click, which rewrites the temporary ticket tables inside one transaction.
' Calcular then sums the rows into the caption of btnVenta. The button captions double as shared
' state: the waiter code, table code and ticket number are cut back out of btnVendedor, btnMesa
' and lbNTicket with Mid at fixed positions, so those caption prefixes must keep their exact
' lengths. The on-screen digit buttons and the function keys build the quantity in txtCantidad and
' trigger the other buttons.
Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one row to the ticket and calls GuardarTicket. It does not recalculate the total
    ''' itself, and the column order it writes is the order btnQuitar_Click reads back by index (4
    ''' to 9).
    ''' </summary>
    Public Sub AñadirLinTicket(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, ByVal CodEnvase As String)
        'Añadir la linea que nos han mandado al ticket
        Dim Cont As Integer, i As ListViewItem

        ' With at most 98 rows, the zero-based index that btnQuitar_Click writes for each line
        ' runs from 00 to 97.
        If lstTicket.Items.Count = 98 Then
            MsgBox("NO SE PUEDEN AÑADIR MAS DE 98 CONCEPTOS EN UN TICKET" + Chr(13) + Chr(10) + "REALIZA LA VENTA Y AÑADA EL RESTO DE CONCEPTOS EN OTRO TICKET", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Comprobar que lo que nos mandan en la cantidad y el precio sean numeros
        If Not IsNumeric(Precio) Then Precio = "0"
        If Not IsNumeric(Cantidad) Then Cantidad = "0"


        'Añadir al Listview del Ticket de la interfaz
        i = lstTicket.Items.Add(Cantidad)
        i.SubItems.Add(Concepto)
        i.SubItems.Add(Format(CDbl(Precio), DecimVenta))
        ' The line total is unit price times quantity, for example quantity "2" and price "1.5"
        ' give 3, formatted with DecimVenta.
        i.SubItems.Add(Format((CDbl(Precio) * CDbl(Cantidad)), DecimVenta))
        ' The length of the article code picks how the code column is filled; codes of any other
        ' length, such as the empty code from a manual concept, leave all five code columns blank.
        If Len(CodArticulo) = 6 Then 'Es un total conocido en meson con PLUs de 6 digitos
            i.SubItems.Add(CodArticulo)
            i.SubItems.Add(CodAlmacen)
            i.SubItems.Add(GrupoTallas)
            i.SubItems.Add(Talla)
            i.SubItems.Add(CodEnvase)
            ' Column 9 starts as "No"; btnQuitar_Click turns only "Si" into EnCocina = 1.
            i.SubItems.Add("No")
        Else
            If Len(CodArticulo) = 5 Then 'Es un artitculo desconocido en meson con PLUs de 5 digitos
                ' A five-digit code is stored with a leading space, so the text in column 4 tells
                ' it apart from a six-digit code.
                i.SubItems.Add(" " & CodArticulo)
                i.SubItems.Add(CodAlmacen)
                i.SubItems.Add(GrupoTallas)
                i.SubItems.Add(Talla)
                i.SubItems.Add(CodEnvase)
                i.SubItems.Add("No")
            Else
                i.SubItems.Add("")
                i.SubItems.Add("")
                i.SubItems.Add("")
                i.SubItems.Add("")
                i.SubItems.Add("")
                i.SubItems.Add("No")
            End If
        End If
        ' Scrolls the list so the row just added is visible.
        i.EnsureVisible()
        i = Nothing
        GuardarTicket()
    End Sub


    ''' <summary>
    ''' Sums column 3 (line total) over every row. A row whose BackColor name matches that of ARGB
    ''' FFFFC0C0 adds zero; btnQuitar_Click also writes Cobrar = 0 for rows with this colour.
    ''' </summary>
    Public Sub Calcular()
        'Calcular el total de la venta
        Dim i As Integer
        Dim Total As Double

        For i = 0 To lstTicket.Items.Count - 1
            ' Example: rows of 2,50 and 3,00 plus a coloured row of 1,00 give a total of 5,50.
            Total = Total + CDbl(IIf(lstTicket.Items(i).BackColor.Name = Color.FromArgb(&HFFFFC0C0I).Name, "0", lstTicket.Items(i).SubItems(3).Text))
        Next
        ' Keeps the first 23 characters of the caption as its fixed label and appends the total
        ' with two decimals; an empty ticket shows 0.00.
        btnVenta.Text = Mid(btnVenta.Text, 1, 23) & Format(Total, "0.00")
    End Sub

    ''' <summary>
    ''' Cancels the sale by emptying the list, saving the empty ticket and resetting the caption
    ''' total to the literal "00,00".
    ''' </summary>
    Private Sub btnCanVenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCanVenta.Click
        lstTicket.Items.Clear()
        GuardarTicket()
        btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
    End Sub

    ''' <summary>
    ''' Removes lines from the ticket, then rebuilds the ticket's rows in CabTicketActual and
    ''' TicketsActual from what remains in the list.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim Cont As Integer, Ws As DataSet, cmd As SqlClient.SqlCommand, Tr As SqlClient.SqlTransaction, strSQL As String
        Dim TotalLineas As Integer = lstTicket.Items.Count - 1

        If lstTicket.Items.Count = 0 Then Exit Sub

        'Quitar la línea seleccionada del ticket de la interfaz
        If lstTicket.SelectedItems.Count > 0 Then
            ' Removing an item shrinks SelectedItems, so the loop always takes element 0 until no
            ' selection is left. With no selection, the last line is removed instead.
            While lstTicket.SelectedItems.Count > 0
                lstTicket.Items.Remove(lstTicket.SelectedItems(0))
            End While
        Else
            lstTicket.Items.Remove(lstTicket.Items(lstTicket.Items.Count - 1))
        End If
        'Actualizarlo en la tabla del Pos de SQL

        Ws = New DataSet
        ' The shared Conexion is opened here and closed in Finally; every statement runs in the
        ' named transaction so that the deletes and inserts succeed or fail together.
        cmd = Conexion.CreateCommand
        Conexion.Open()
        Tr = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        cmd.Connection = Conexion
        cmd.Transaction = Tr

        Try
            'Borramos las líneas del ticket temporal
            strSQL = "Delete FROM TicketsActual WHERE NTicket=@NTicket"
            cmd.Parameters.Clear()
            ' "VENTA Nº: " is 10 characters, so Mid from position 11 yields just the ticket
            ' number.
            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            'Borramos las cabeceras del ticket
            strSQL = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            'Guardamos la cabecera del ticket temporal
            strSQL = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) VALUES(@NTicket,@Total,@Cambio,@Entrega,'0','0',@FechaHora,'','0',@Vendedor,@CodMesa,@NomMesa)"
            cmd.Parameters.AddWithValue("@Total", Str(Val2("0")))
            cmd.Parameters.AddWithValue("@Cambio", Str(Val2("0")))
            cmd.Parameters.AddWithValue("@Entrega", Str(Val2("0")))
            cmd.Parameters.AddWithValue("@FechaHora", Format(Now(), "dd/MM/yy HH:mm"))
            ' "   CAMARERO(F1): " is 17 characters, so the two-character waiter code starts at
            ' position 18.
            cmd.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
            ' "    MESA(F3): " is 14 characters, so the table code is read as three characters
            ' from position 15. " - " then fills positions 18 to 20, and the name starts at 21.
            cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cmd.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            ' Every remaining row is inserted again with Indice renumbered from 0, so removed
            ' lines leave no gaps.
            For Cont = 0 To lstTicket.Items.Count - 1
                'Guardarmos la linea temporal
                strSQL = "INSERT INTO TicketsActual(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,Cobrar,EnCocina) VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase,@Cobrar,@EnCocina)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                ' The index is Cont passed through RellenaCar with length 2 and fill character
                ' "0".
                cmd.Parameters.AddWithValue("@Indice", RellenaCar(Cont, 2, "0"))
                ' Str writes the number with a period as decimal separator whatever the culture;
                ' non-numeric text is sent as 0.
                cmd.Parameters.AddWithValue("@Cantidad", Str(CDbl(IIf(IsNumeric(lstTicket.Items(Cont).Text), lstTicket.Items(Cont).Text, "0"))))
                cmd.Parameters.AddWithValue("@Concepto", lstTicket.Items(Cont).SubItems(1).Text)
                ' Only the unit price (column 2) is stored; the line total in column 3 is not
                ' saved.
                cmd.Parameters.AddWithValue("@PVP", Str(CDbl(IIf(IsNumeric(lstTicket.Items(Cont).SubItems(2).Text), lstTicket.Items(Cont).SubItems(2).Text, "0"))))
                cmd.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(Cont).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(Cont).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(Cont).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@Talla", lstTicket.Items(Cont).SubItems(7).Text)
                cmd.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(Cont).SubItems(8).Text)
                ' Cobrar is 0 for rows with the same colour that Calcular leaves out of the total,
                ' and 1 for every other row.
                cmd.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(Cont).BackColor.Name = Color.FromArgb(&HFFFFC0C0I).Name, "0", "1"))
                cmd.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(Cont).SubItems(9).Text = "Si", "1", "0"))
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            Next
            Tr.Commit()
        Catch ex As Exception
            Try
                ' Rolls back by the name given in BeginTransaction; a failure of the rollback
                ' itself is reported only while the transaction still has a connection.
                Tr.Rollback("Transaccion")
            Catch ex2 As SqlClient.SqlException
                If Not Tr.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            ' The removed rows are already gone from the list view at this point, whatever happens
            ' in the database.
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " & ex.Message & Chr(13) & Chr(10) & "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try
        ' The total is recalculated from the list after the removal, whether or not the save
        ' succeeded.
        Calcular()

    End Sub

    ''' <summary>
    ''' Sets up the screen. The base captions set here are the fixed-length prefixes that the later
    ''' Mid calls rely on.
    ''' </summary>
    Private Sub frmTPV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActCambios.Enabled = True
        btnVendedor.Text = "   CAMARERO(F1):"
        btnMesa.Text = "    MESA(F3):"
        lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")

        Dim Predeterminada As String
        Dim Ws As New DataSet, i As DataRow, Cont As Integer, Cad As String

        Call OcultarBotonesArticulos()
        'Cogemos el primer vendedor que nos salga
        Call ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios WHERE Defecto='1'", Ws)
        If Ws.Tables(0).Rows.Count > 0 Then
            'Cogemos el primer vendedor que nos salga
            For Each i In Ws.Tables(0).Rows
                CodVendedor = ExtraeCampo(i(0))
                NomVendedor = ExtraeCampo(i(1))
            Next

            ' Rellena pads the code to two characters, which Mid(btnVendedor.Text, 18, 2) expects.
            btnVendedor.Text = "   CAMARERO(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)

            ' SacarTicket gives the next free number; the "VENTA Nº: " prefix is what
            ' Mid(lbNTicket.Text, 11) skips elsewhere.
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargarTicket()
            Calcular()
        Else
            ' With no default waiter, the waiter dialog opens through the button's click handler.
            btnVendedor.PerformClick()
        End If


        'Marcamos como predeterminada la primera mesa de la sección y actualizamos las variables
        Call ConsultaSQL("SELECT CodMesa,Nombre,CodAgrupacion,NomAgrupacion,CodCamarero,NomCamarero,PVP FROM Mesas WHERE Predeterminada='1'", Ws)
        If Ws.Tables(0).Rows.Count > 0 Then
            ' Exit For at the end of the body means only the first default row is used.
            For Each i In Ws.Tables(0).Rows
                ' When the table has a grouping code, the grouping's code and name are shown
                ' instead of the table's own.
                If ExtraeCampo(i("CodAgrupacion")) <> "" Then
                    Predeterminada = ExtraeCampo(i("CodAgrupacion"))
                    btnMesa.Text = "    MESA(F3): " + ExtraeCampo(i("CodAgrupacion")) & " - " & ExtraeCampo(i("NomAgrupacion"))
                    ListaPrecios = ExtraeCampo(i("PVP"), 0)
                Else
                    Predeterminada = ExtraeCampo(i("CodMesa"))
                    btnMesa.Text = "    MESA(F3): " + ExtraeCampo(i("CodMesa")) & " - " & ExtraeCampo(i("Nombre"))
                    ListaPrecios = ExtraeCampo(i("PVP"), 0)
                End If
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                ' A waiter stored on the table replaces the default waiter; this code is written
                ' without Rellena padding.
                If ExtraeCampo(i("CodCamarero")) <> "" Then
                    CodVendedor = ExtraeCampo(i("CodCamarero"))
                    NomVendedor = ExtraeCampo(i("NomCamarero"))
                    btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                End If
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
                Exit For
            Next
        Else
            ' With no default table, the table dialog opens through btnMesa's click handler.
            btnMesa.PerformClick()
        End If
        CargarArticulosNoche()
    End Sub


    Private Sub ActCambios_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActCambios.Tick
        ' On each timer tick, the clock label is refreshed with the weekday name in upper case.
        lbFechaHora.Text = UCase(Format(Now, "dddd     dd/MM/yy   HH:mm"))
    End Sub

    ''' <summary>
    ''' After the modal dialog closes, the caption is refreshed only when CodVendedor holds a code.
    ''' </summary>
    Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVendedor.Click
        Dim Frm As New dlgCamarero
        Frm.Owner = Me
        Frm.ShowDialog()
        Frm.Dispose()
        If CodVendedor <> "" Then
            btnVendedor.Text = "   CAMARERO(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)
            Calcular()
            If DatosFamMarc.Tables.Count > 0 Then
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds the next ticket number. It has 13 characters: the till letter, the two-digit year,
    ''' the two-character terminal code, "00" and a six-digit sequence. The number is one more than
    ''' the highest sequence in CabTicket, CabTicketAparc and CabTicketActual for this till, year
    ''' and terminal.
    ''' </summary>
    Public Function SacarTicket() As String

        Dim Ws2 As DataSet 'Recordset para sacar el ticket actual
        Dim NumSin As Object 'Numero de Ticket sin la letra de la caja
        Dim NumTicket As String 'Numero de Ticket a devolver

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now(), "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Ws2)
        ' A NULL MAX means no matching ticket exists yet in that table, so the sequence starts at
        ' 1.
        If (IsDBNull(Ws2.Tables(0).Rows(0).Item(0))) Then
            NumTicket = CajaActual & Format(Now(), "yy") & CodigoTerminal & "00000001"
        Else
            NumTicket = CajaActual & Format(Now(), "yy") & CodigoTerminal & "00" & RellenaCar(Val(Ws2.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        NumSin = NumTicket

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketAparc WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now(), "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Ws2)

        If (IsDBNull(Ws2.Tables(0).Rows(0).Item(0))) Then
            NumTicket = CajaActual & Format(Now(), "yy") & CodigoTerminal & "00000001"
        Else
            NumTicket = CajaActual & Format(Now(), "yy") & CodigoTerminal & "00" & RellenaCar(Val(Ws2.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If
        ' Positions 8 to 13 hold the six-digit sequence; both sides are zero-filled to the same
        ' width, so the string comparison orders them numerically. NumSin keeps the highest
        ' candidate so far.
        If (Mid(NumSin, 8, 6) > Mid(NumTicket, 8, 6)) Then
            NumTicket = NumSin
            NumSin = NumTicket
        Else
            NumSin = NumTicket
        End If

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketActual WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now(), "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Ws2)

        If (IsDBNull(Ws2.Tables(0).Rows(0).Item(0))) Then
            NumTicket = CajaActual & Format(Now(), "yy") & CodigoTerminal & "00000001"
        Else
            NumTicket = CajaActual & Format(Now(), "yy") & CodigoTerminal & "00" & RellenaCar(Val(Ws2.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        ' Example: CabTicket max 000041 gives candidate 42, an empty CabTicketAparc gives 1, and
        ' CabTicketActual max 000045 gives 46. 42 beats 1, 46 beats 42, so the sequence 000046 is
        ' returned.
        If (Mid(NumSin, 8, 6) > Mid(NumTicket, 8, 6)) Then
            NumTicket = NumSin
        End If

        SacarTicket = NumTicket
        ' Also refreshes the total on every call.
        Call Calcular()

    End Function

    Private Sub btnConManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConManual.Click
        ' With only the base caption "   CAMARERO(F1):" (16 characters), Mid from position 18
        ' returns "", so no waiter is selected.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Frm2 As New frmConManual
        Frm2.Owner = Me
        ' Aceptar is cleared before the dialog opens, so a line is added only if the dialog sets
        ' it to True.
        Aceptar = False
        Frm2.ShowDialog()
        If Aceptar Then
            ' The empty codes make AñadirLinTicket leave all code columns blank.
            AñadirLinTicket(Frm2.txtCantidad.Text, Frm2.txtConcepto.Text, Frm2.txtPrecio.Text, "", "", "", "", "")
        End If
        ' The dialog is disposed only after its text boxes have been read.
        Frm2.Dispose()
    End Sub


    ''' <summary>
    ''' Without Shift, the function keys, Escape and the numeric keypad drive the buttons; with
    ''' Shift, F1 to F3, F7 and F8 reach the ticket actions. Cases with no body ignore the key.
    ''' </summary>
    Private Sub frmTPV_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.F1
                    btnVendedor.PerformClick()
                Case Keys.F2
                Case Keys.F3
                    btnMesa.PerformClick()
                Case Keys.F4
                Case Keys.F5
                    btnVenta.PerformClick()
                Case Keys.F9
                Case Keys.F11
                Case Keys.Escape
                    btnSalir.PerformClick()
                Case Keys.NumPad0
                    ' When the quantity still shows "1" and no digit has been typed yet, the box
                    ' is emptied before the 0 button is pressed.
                    If txtCantidad.Text = "1" And CantidadInd = False Then
                        txtCantidad.Text = ""
                    End If
                    btn0.PerformClick()
                Case Keys.NumPad1
                    ' Keypad digits act only while the matching on-screen button is visible.
                    If btn1.Visible Then btn1.PerformClick()
                Case Keys.NumPad2
                    If btn2.Visible Then btn2.PerformClick()
                Case Keys.NumPad3
                    If btn3.Visible Then btn3.PerformClick()
                Case Keys.NumPad4
                    If btn4.Visible Then btn4.PerformClick()
                Case Keys.NumPad5
                    If btn5.Visible Then btn5.PerformClick()
                Case Keys.NumPad6
                    If btn6.Visible Then btn6.PerformClick()
                Case Keys.NumPad7
                    If btn7.Visible Then btn7.PerformClick()
                Case Keys.NumPad8
                    If btn8.Visible Then btn8.PerformClick()
                Case Keys.NumPad9
                    If btn9.Visible Then btn9.PerformClick()
                Case Keys.OemMinus
                    If btnSigno.Visible Then btnSigno.PerformClick()
                Case Keys.Delete
                    If btnSup.Visible Then btnSup.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.F1
                    btnCanVenta.PerformClick()
                Case Keys.F2
                    btnQuitar.PerformClick()
                Case Keys.F3
                    btnConManual.PerformClick()
                Case Keys.F7
                    btnAcciones.PerformClick()
                Case Keys.F8
                    btnNoCobrar.PerformClick()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The first digit typed replaces the quantity and sets CantidadInd; later digits are appended
    ''' while CantidadInd stays True. The other digit buttons follow the same pattern.
    ''' </summary>
    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        If CantidadInd = False Then
            txtCantidad.Text = "7"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "7"
        End If
    End Sub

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
    ''' A leading 0 is kept as text, so pressing 0 and then 5 gives "05".
    ''' </summary>
    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        If CantidadInd = False Then
            txtCantidad.Text = "0"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "0"
        End If

    End Sub

End Class
