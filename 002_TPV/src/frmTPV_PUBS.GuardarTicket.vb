' Keeps a restaurant table's open ticket in step with the database. It loads the ticket from
' CabTicketActual and TicketsActual into lstTicket and writes it back in one transaction. It also
' sends kitchen items to a kitchen printer, prints the ticket and switches tables. The methods
' share state through control text rather than fields: btnMesa and btnVendedor carry the table
' code, table name and waiter code at fixed offsets, and lbNTicket carries the ticket number after
' a ten-character prefix. lstTicket's column order and back colours carry the kitchen and billing
' flags that GuardarTicket stores. btnMesa_Click saves the outgoing table before loading the next,
' and btnACocina_Click marks lines before saving so the flags persist.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

    Private Sub CargarTicket()    'Carga el ticket activo en el listview de ventas
        Dim drwTickets As DataRow
        Dim dstTickets As New DataSet
        lstTicket.Items.Clear()

        ' The button prefixes "    MESA(F3): " and "   CAMARERO(F1): " are 14 and 17 characters
        ' long, so these lengths mean a table and a waiter are set. The table code starts at
        ' character 15. Without both, the list stays empty, but Calcular still runs.
        If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
            ' Only headers for this table whose number starts with CajaActual's character are
            ' matched. With no match, lbNTicket keeps the number already set; btnMesa_Click draws
            ' a fresh one just before calling here.
            ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CabTicketActual.CodMesa='" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "' AND SUBSTRING(CabTicketActual.Nticket,1,1)='" & Replace(CajaActual, "'", "''") & "'", dstTickets)
            If dstTickets.Tables(0).Rows.Count > 0 Then
                For Each drwTickets In dstTickets.Tables(0).Rows
                    ' Only the first header row is used. "VENTA Nº: " is 10 characters, which is
                    ' why the number is read everywhere with Mid(..., 11). SacarTicket is
                    ' evaluated as the fallback argument on each pass.
                    lbNTicket.Text = "VENTA Nº: " + ExtraeCampo(drwTickets.Item("NTicket"), SacarTicket, "dd/MM/yy")
                    Exit For
                Next
            End If
            ConsultaSQL("SELECT TicketsActual.Cantidad,TicketsActual.Concepto,TicketsActual.PVP,TicketsActual.CodArticulo,TicketsActual.CodAlmacen,TicketsActual.GrupoTallas,TicketsActual.Talla,TicketsActual.CodEnvase,TicketsActual.EnCocina,TicketsActual.Cobrar FROM TicketsActual WHERE TicketsActual.NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "'", dstTickets)

            If dstTickets.Tables(0).Rows.Count > 0 Then
                ' i starts at 0 and always equals the index of the item just added, which is how
                ' Items(i) reaches the new row.
                Dim i As Int32
                For Each drwTickets In dstTickets.Tables(0).Rows
                    ' The column order built here is 0 quantity, 1 concept, 2 unit price, 3 line
                    ' total, 4 article, 5 warehouse, 6 size group, 7 size, 8 container and 9
                    ' kitchen flag. GuardarTicket and btnACocina_Click read these by index, so all
                    ' three must change together.
                    lstTicket.Items.Add(CStr(ExtraeCampo(drwTickets.Item("Cantidad"), 0, "dd/MM/yy")))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("Concepto"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(drwTickets.Item("PVP"), 0, "dd/MM/yy"), DecimVenta))
                    ' Display-only line total, e.g. price 2.50 × quantity 3 = 7.50, formatted with
                    ' DecimVenta. GuardarTicket does not store it.
                    lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(drwTickets.Item("PVP"), 0, "dd/MM/yy") * ExtraeCampo(drwTickets.Item("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("CodArticulo"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("CodAlmacen"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("GrupoTallas"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("Talla"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(ExtraeCampo(drwTickets.Item("CodEnvase"), "", "dd/MM/yy"))
                    lstTicket.Items(i).SubItems.Add(IIf(ExtraeCampo(drwTickets.Item("EnCocina"), False, "dd/MM/yy"), "Si", "No"))
                    ' -96 is &HFFFFFFA0, the light yellow btnACocina_Click paints on sent lines.
                    ' -16192 below is &HFFFFC0C0, and GuardarTicket compares against it by
                    ' Color.Name to store Cobrar as 0. For unbilled lines, pink overrides yellow.
                    lstTicket.Items(i).BackColor = IIf(lstTicket.Items(i).SubItems.Item(9).Text = "Si", System.Drawing.Color.FromArgb(-96), System.Drawing.Color.White)

                    'Las lineas que no se cobran se marcan en rosa
                    lstTicket.Items(i).BackColor = System.Drawing.Color.FromArgb(IIf(Not ExtraeCampo(drwTickets.Item("Cobrar"), True, "dd/MM/yy"), -16192, lstTicket.Items(i).BackColor.ToArgb))
                    i = i + 1
                Next
            End If
        End If
        Calcular()
    End Sub
    ''' <summary>
    ''' Replaces this table's open ticket with the contents of lstTicket. Conexion must be closed on
    ''' entry, because this method opens it and closes it again.
    ''' </summary>
    Private Sub GuardarTicket()
        Dim i As Integer
        Dim Tickets As New DataSet
        Dim cmd As SqlClient.SqlCommand, sSQL As String
        Dim TransObj As SqlClient.SqlTransaction
        Dim Fecha As String = ""

        cmd = Conexion.CreateCommand

        'Comprueba si hay el mismo nº de ticket en la tabla de ventas. Si lo hay, hay que sacar otro ticket
        ModuloComun.ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' " & _
         "UNION SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' " & _
         "UNION (SELECT NTicket FROM CabTicketActual WHERE NTicket='" & Replace(Mid(lbNTicket.Text, 11), "'", "''") & "' AND CodMesa<>'" & Replace(Mid(btnMesa.Text, 15, 3), "'", "''") & "')", _
         Tickets)

        ' Draws a new number if the label's number is already a finished sale, a parked ticket or
        ' another table's open ticket. Fecha holds the full label text, e.g. "VENTA Nº: 1000123",
        ' so the number is taken with Mid(Fecha, 11).
        If Tickets.Tables(0).Rows.Count > 0 Then
            Fecha = "VENTA Nº: " & SacarTicket() 'Saca otro ticket
        Else
            Fecha = lbNTicket.Text
        End If

        ' Open and BeginTransaction are outside the Try, so a failure here reaches the caller
        ' without the rollback or message below.
        Conexion.Open() 'Abre la conexión

        TransObj = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion") ' Inicializamos la transacción

        cmd.Connection = Conexion
        cmd.Transaction = TransObj

        Try
            'Borra el ticket si ya existe
            sSQL = "Delete FROM CabTicketActual WHERE CodMesa=@CodMesa"

            ' Deleting every header of this table first leaves room only for the header inserted
            ' below, whatever number the table had before.
            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cmd.ExecuteNonQuery()       'Borra los comandos de una mesa

            ' Removes lines whose header no longer exists, including the lines of the header just
            ' deleted. It runs over all tables, not only this one.
            sSQL = "Delete FROM TicketsActual WHERE NTicket not in (Select Nticket from CabTicketActual)"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()       'Borra los tickets que no corresponden

            ' These two deletes use the number still shown on the label, while the inserts use
            ' Fecha, which may hold a newly drawn number; another table's open ticket under that
            ' number is left alone.
            sSQL = "Delete FROM TicketsActual WHERE NTicket=@NTicket AND NTicket NOT IN (SELECT NTicket FROM CabTicketActual WHERE CodMesa<>@CodMesa)"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cmd.ExecuteNonQuery()       'Borra los elementos del ticket

            sSQL = "Delete FROM CabTicketActual WHERE NTicket=@NTicket AND CodMesa=@CodMesa"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cmd.ExecuteNonQuery()       'Borra la cabecera del ticket 

            ' With an empty list nothing is inserted, so saving an emptied table leaves it with no
            ' open ticket.
            If lstTicket.Items.Count > 0 Then 'Mete el ticket

                'Guardo los datos de la cabecera
                sSQL = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) " & _
                "VALUES(@NTicket,'" & Str(ModuloComun.Val2("0")) & "','" & Str(ModuloComun.Val2("0")) & "','" & Str(ModuloComun.Val2("0")) & "','0','0','" & Format(Now, "dd/MM/yy HH:mm") & "','','0',@Vendedor,@CodMesa,@NomMesa)"

                ' The header is written with zero totals and no payment. Str always uses a period
                ' decimal separator, and the date is stored as text in dd/MM/yy HH:mm. The waiter
                ' is 2 characters from position 18, and the table name starts at 21 (14 prefix + 3
                ' code + " - ").
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@NTicket", Mid(Fecha, 11))
                cmd.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
                cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
                cmd.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
                cmd.ExecuteNonQuery()

                'Guardo los datos de los detalles
                For i = 0 To lstTicket.Items.Count - 1

                    'Grabar las líneas del ticket
                    sSQL = "INSERT INTO TicketsActual(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,EnCocina,Cobrar) " & _
                    "VALUES(@NTicket,'" & RellenaCar(i, 2, "0") & "','" & Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).Text), lstTicket.Items(i).Text, "0"))) & "',@Concepto,'" & Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).SubItems(2).Text), lstTicket.Items(i).SubItems(2).Text, "0"))) & "',@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase,'" & IIf(lstTicket.Items(i).SubItems(9).Text = "Si", "1", "0") & "','" & IIf(lstTicket.Items(i).BackColor.Name = (System.Drawing.Color.FromArgb(&HFFFFC0C0)).Name, "0", "1") & "')"

                    ' Indice is the list position passed through RellenaCar, so stored order
                    ' matches the display. Quantity and price are parsed by CDbl under the current
                    ' culture, and non-numeric text becomes 0. EnCocina is 1 only for "Si", and
                    ' Cobrar is 0 only for the pink back colour.
                    cmd.CommandText = sSQL      'Modifica el comando
                    cmd.Parameters.Clear()
                    ' Lines use Fecha like the header, so both carry the possibly new number.
                    cmd.Parameters.AddWithValue("@NTicket", Mid(Fecha, 11))
                    cmd.Parameters.AddWithValue("@Concepto", lstTicket.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(i).SubItems(4).Text)
                    cmd.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(i).SubItems(5).Text)
                    cmd.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(i).SubItems(6).Text)
                    cmd.Parameters.AddWithValue("@Talla", lstTicket.Items(i).SubItems(7).Text)
                    cmd.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(i).SubItems(8).Text)
                    cmd.ExecuteNonQuery()       'Inserta la línea del ticket
                Next
            End If

            ' lbNTicket takes the new number only after a successful commit. On failure it keeps
            ' the old one.
            TransObj.Commit()  'Envía la transacción

            lbNTicket.Text = Fecha

        Catch objException As Exception
            Try
                TransObj.Rollback("Transaccion")
            Catch exRollback As SqlClient.SqlException
                ' The rollback error is shown only while the transaction still has a connection.
                ' Either way, the save error below is always shown.
                If TransObj.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exRollback.Message, MsgBoxStyle.Critical) 'Error
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " & objException.Message & vbCrLf & "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical) 'Error
        Finally
            ' Closing in Finally leaves Conexion closed for the next save even after an error.
            Conexion.Close() 'Cerramos la base de datos
        End Try

        ' Totals are recalculated whether or not the save succeeded.
        Calcular()
    End Sub

    ''' <summary>
    ''' Collects kitchen articles not yet sent and lets the user confirm them. It then marks them as
    ''' sent, saves the ticket and prints a plain-text slip on the kitchen printer.
    ''' </summary>
    Private Sub btnACocina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnACocina.Click
        If lstTicket.Items.Count > 0 Then 'Si hay conceptos en el ticket
            Dim ACocina As New DataSet
            Dim ConsultaCocina As New dlgACocina

            ConsultaCocina.Owner = Me
            ConsultaCocina.DatosCocina = New DataSet
            ConsultaCocina.DatosCocina.Tables.Add("ACocina")

            Dim Columna As DataColumn
            ' Both columns are strings, so the integer quantity assigned later is stored as text.
            Columna = ConsultaCocina.DatosCocina.Tables("ACocina").Columns.Add("Cantidad", System.Type.GetType("System.String"))
            Columna.Caption = "Cantidad"
            Columna = Nothing

            Columna = ConsultaCocina.DatosCocina.Tables("ACocina").Columns.Add("Concepto", System.Type.GetType("System.String"))
            Columna.Caption = "Concepto"
            Columna = Nothing

            ' A line qualifies when its article's ACocina flag is true and column 9 still reads
            ' "No". Each matching Articulos row adds one row, with the concept cut to 34
            ' characters to fit the slip.
            For Each Art As ListViewItem In lstTicket.Items
                ModuloComun.ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(Art.SubItems(4).Text, "'", "''") & "'", ACocina)
                If ACocina.Tables(0).Rows.Count > 0 Then
                    For Each Reg As DataRow In ACocina.Tables(0).Rows
                        If ExtraeCampo(Reg.Item("ACocina"), False, "dd/MM/yy") And Art.SubItems(9).Text = "No" Then
                            Dim FilaNew As DataRow
                            FilaNew = ConsultaCocina.DatosCocina.Tables("ACocina").NewRow()
                            FilaNew.Item("Cantidad") = CInt(TextoNumerico(Art.Text, "0", -1))
                            FilaNew.Item("Concepto") = Mid(Art.SubItems(1).Text, 1, 34)
                            ConsultaCocina.DatosCocina.Tables("ACocina").Rows.Add(FilaNew)
                        End If
                    Next
                End If
            Next

            ' If nothing qualifies, the method exits before any dialog, and the list and database
            ' stay unchanged.
            If ConsultaCocina.DatosCocina.Tables("ACocina").Rows.Count > 0 Then
                ConsultaCocina.dgCocina.SetDataBinding(ConsultaCocina.DatosCocina, "ACocina")
                ConsultaCocina.ShowDialog()
            Else
                MsgBox("No hay conceptos para pasar a cocina", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The same lookup runs again to mark exactly the qualifying lines yellow and "Si".
            ' GuardarTicket then stores EnCocina as 1 so they are not sent twice. A later print
            ' failure does not undo this marking.
            If ConsultaCocina.Aceptar Then
                For Each Art As ListViewItem In lstTicket.Items
                    ModuloComun.ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(Art.SubItems(4).Text, "'", "''") & "'", ACocina)
                    If ACocina.Tables(0).Rows.Count > 0 Then
                        For Each Reg As DataRow In ACocina.Tables(0).Rows
                            If ExtraeCampo(Reg.Item("ACocina"), False, "dd/MM/yy") And Art.SubItems(9).Text = "No" Then 'Saca los conceptos sel valor True y nos No estan pasados
                                Art.BackColor = System.Drawing.Color.FromArgb(&HFFFFFFA0) 'Color amarillo claro
                                Art.SubItems(9).Text = "Si"
                            End If
                        Next
                    End If
                Next
                GuardarTicket()

                ' Vendedor holds the quantity text and MarcaCon holds the concept for each slip
                ' row.
                Dim Vendedor As String, MarcaCon As String, Txt As String

                Txt = "MESA: " & Mid(btnMesa.Text, 15) & vbCrLf & "CAMARERO: " & Mid(btnVendedor.Text, 18) & vbCrLf & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf & " " & vbCrLf & "CANT. CONCEPTO                          " & vbCrLf & "----------------------------------------" & vbCrLf

                ' Rows come from DatosCocina as it stands after the dialog, not from lstTicket.
                ' Each row is quantity padded to 4, a space, the concept padded to 34 and a space,
                ' matching the 40-dash rule. No line break is added between rows.
                For Each Reg As DataRow In ConsultaCocina.DatosCocina.Tables("ACocina").Rows
                    Vendedor = CStr(ExtraeCampo(Reg.Item("Cantidad"), 0, "dd/MM/yy"))
                    Vendedor = RellenaCar(Vendedor, 4, " ")
                    Txt = Txt & Vendedor & " "

                    MarcaCon = Mid(CStr(ExtraeCampo(Reg.Item("Concepto"), "", "dd/MM/yy")), 1, 34)
                    MarcaCon = RellenaCar2(MarcaCon, 34, " ")
                    Txt = Txt & MarcaCon & " "
                Next
                Txt = Txt & "----------------------------------------" & vbCrLf
                ' Blank lines feed the paper before the optional cut codes.
                Txt = Txt & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

                ' Accents are stripped before the cut codes are appended, so those codes pass
                ' through unchanged.
                Txt = QuitarAcentos(Txt)

                If Ticket.Cortador Then
                    ' Corta1 to Corta4 hold character codes as text. With Option Strict Off, Trim
                    ' then Chr turns each into one character, e.g. "27" becomes Chr(27).
                    Txt = Txt & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
                End If

                Err.Number = 0
                ' From here on, registry and printer errors do not stop the send; the last one is
                ' shown at the end.
                On Error Resume Next
                ' With no kitchen printer stored, the user picks one. The choice is kept under
                ' HKCU and in ImpresorasDef.Cocina, so later sends skip the prompt. If the dialog
                ' is cancelled, nothing is printed and no error is shown.
                If IsNothing(ImpresorasDef.Cocina) Then
                    Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
                    MsgBox("NO HAY UNA IMPRESORA DE COCINA PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
                    If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Dim RegWin As RegistryKey

                        'Vemos si existe la clave entera en el registro
                        RegWin = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)

                        If RegWin Is Nothing Then 'Si no exite la creamos
                            RegWin = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                        End If

                        If Not RegWin Is Nothing Then
                            'Guardamos los datos 
                            RegWin.SetValue("Cocina", Impresoras.PrinterSettings.PrinterName)
                            RegWin.Close()
                            ImpresorasDef.Cocina = Impresoras.PrinterSettings.PrinterName
                        End If

                        ' The slip text is sent to the printer as-is through RawPrinterHelper.
                        Comun.RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Txt)
                    End If
                Else
                    Comun.RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Cocina, Txt)
                End If
                If Err.Number <> 0 Then
                    MsgBox("No se ha podido enviar el ticket a cocina: " & Err.Description, MsgBoxStyle.Critical)
                End If
                On Error GoTo 0

            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty ticket is refused with a message. Otherwise PreImpresion is set before
    ''' ImprimirTicket runs with the Detallado setting, and focus returns to the form afterwards.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        If lstTicket.Items.Count = 0 Then 'Si no hay conceptos en el ticket
            MsgBox("No hay conceptos o artículos. añada conceptos al ticket para poder imprimir", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        PreImpresion = True
        ImprimirTicket(lstTicket, Ticket.Detallado)
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Saves the current table, lets the user pick a table and then loads that table's open ticket
    ''' and price list.
    ''' </summary>
    Private Sub btnMesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMesa.Click
        'Comentario : Crear/MostrarTicket Venta

        Dim Mesa As String
        Dim dtsMesas As DataSet

        Mesa = IIf(Len(btnMesa.Text) > 15, Mid(btnMesa.Text, 15, 3), "")

        If Ticket.MesasGraficas Then 'Con Mesas Graficas
            Dim dlgMesas As dlgMesasGrafico
            dlgMesas = New dlgMesasGrafico
            dlgMesas.Owner = Me
            ' The outgoing ticket is saved before the dialog, so it is stored even if the user
            ' picks nothing.
            If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
                GuardarTicket()
            End If
            dlgMesas.ShowDialog()
            Mesa = dlgMesas.CodMesa
            If Mesa <> "" Then
                dtsMesas = New DataSet
                ' Codes starting with "G" are looked up by CodAgrupacion, all others by CodMesa.
                ' The first row's PVP becomes ListaPrecios, or 0 when nothing matches.
                If Mid(dlgMesas.CodMesa, 1, 1) = "G" Then
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                Else
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                End If
                If dtsMesas.Tables(0).Rows.Count > 0 Then
                    ListaPrecios = ExtraeCampo(dtsMesas.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
                Else
                    ListaPrecios = 0
                End If
                ' Rebuilds the fixed layouts that the Mid offsets rely on. E.g. code "012" and
                ' name "Terraza" give "    MESA(F3): 012 - Terraza", so Mid(, 15, 3) = "012" and
                ' Mid(, 21) = "Terraza".
                btnMesa.Text = "    MESA(F3): " & Rellena(Mesa, 3) & " - " & dlgMesas.NomMesa
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                ' A fresh number comes first. CargarTicket replaces it with the table's stored
                ' number when the table has an open ticket.
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
                btnMarcFam.Enabled = True
            End If
        Else 'Con Mesas en Combo
            ' This branch repeats the graphical one with a different dialog type, so any change
            ' must be made in both.
            Dim dlgMesas As dlgMesas
            dlgMesas = New dlgMesas
            dlgMesas.Owner = Me
            If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
                GuardarTicket()
            End If
            dlgMesas.ShowDialog()
            Mesa = dlgMesas.CodMesa
            If Mesa <> "" Then
                dtsMesas = New DataSet
                If Mid(dlgMesas.CodMesa, 1, 1) = "G" Then
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                Else
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                End If
                If dtsMesas.Tables(0).Rows.Count > 0 Then
                    ListaPrecios = ExtraeCampo(dtsMesas.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
                Else
                    ListaPrecios = 0
                End If
                btnMesa.Text = "    MESA(F3): " & Rellena(Mesa, 3) & " - " & dlgMesas.NomMesa
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
                btnMarcFam.Enabled = True
            End If
        End If
    End Sub

End Class
