Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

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

        ' A number already used in sales, in parked tickets or by another table's open ticket
        ' cannot be reused, so a new number is drawn; the same table's own open ticket does not
        ' count as a clash.
        If Tickets.Tables(0).Rows.Count > 0 Then
            Fecha = "VENTA Nº: " & SacarTicket() 'Saca otro ticket
        Else
            Fecha = lbNTicket.Text
        End If

        Conexion.Open() 'Abre la conexión

        ' All deletes and inserts below commit together or are rolled back together, so a table is
        ' never left with half a ticket.
        TransObj = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion") ' Inicializamos la transacción

        cmd.Connection = Conexion
        cmd.Transaction = TransObj

        Try
            'Borra el ticket si ya existe
            sSQL = "Delete FROM CabTicketActual WHERE CodMesa=@CodMesa"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            cmd.ExecuteNonQuery()       'Borra los comandos de una mesa

            sSQL = "Delete FROM TicketsActual WHERE NTicket not in (Select Nticket from CabTicketActual)"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()       'Borra los tickets que no corresponden

            ' These two deletes use the number still shown on the label, while the inserts use
            ' Fecha, which may hold a newly drawn number.
            sSQL = "Delete FROM TicketsActual WHERE NTicket=@NTicket"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cmd.ExecuteNonQuery()       'Borra los elementos del ticket

            sSQL = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"

            cmd.CommandText = sSQL      'Modifica el comando
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            cmd.ExecuteNonQuery()       'Borra la cabecera del ticket 

            ' With an empty list nothing is inserted, so saving an empty ticket clears the table's
            ' open ticket.
            If lstTicket.Items.Count > 0 Then 'Mete el ticket

                'Guardo los datos de la cabecera
                sSQL = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) " & _
                "VALUES(@NTicket,'" & Str(ModuloComun.Val2("0")) & "','" & Str(ModuloComun.Val2("0")) & "','" & Str(ModuloComun.Val2("0")) & "','0','0','" & Format(Now, "dd/MM/yy HH:mm") & "','','0',@Vendedor,@CodMesa,@NomMesa)"

                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                ' Fecha keeps the label format; Mid from 11 skips the 10-character "VENTA Nº: "
                ' prefix, e.g. "VENTA Nº: 000123" gives "000123".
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

                    ' Indice is the row position padded to 2 with "0". Non-numeric quantity or
                    ' price is saved as 0. Str writes "." as the decimal separator whatever the
                    ' culture. EnCocina is 1 when column 9 is "Si". Cobrar is 0 only for rows
                    ' coloured &HFFFFC0C0.
                    cmd.CommandText = sSQL      'Modifica el comando
                    cmd.Parameters.Clear()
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

            TransObj.Commit()  'Envía la transacción

            ' The label takes the new number only after commit, so after a failure it keeps the
            ' old one.
            lbNTicket.Text = Fecha

        Catch objException As Exception
            Try
                TransObj.Rollback("Transaccion")
            Catch exRollback As SqlClient.SqlException
                ' The rollback error is shown only while the transaction still has a connection.
                If TransObj.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & exRollback.Message, MsgBoxStyle.Critical) 'Error
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " & objException.Message & vbCrLf & "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical) 'Error
        Finally
            Conexion.Close() 'Cerramos la base de datos
        End Try

        ' Runs whether or not the save succeeded.
        Calcular()
    End Sub

    Private Sub btnACocina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstTicket.Items.Count > 0 Then 'Si hay conceptos en el ticket
            Dim ACocina As New DataSet
            Dim ConsultaCocina As New dlgACocina

            ConsultaCocina.Owner = Me
            ConsultaCocina.DatosCocina = New DataSet
            ConsultaCocina.DatosCocina.Tables.Add("ACocina")

            Dim Columna As DataColumn
            Columna = ConsultaCocina.DatosCocina.Tables("ACocina").Columns.Add("Cantidad", System.Type.GetType("System.String"))
            Columna.Caption = "Cantidad"
            Columna = Nothing

            Columna = ConsultaCocina.DatosCocina.Tables("ACocina").Columns.Add("Concepto", System.Type.GetType("System.String"))
            Columna.Caption = "Concepto"
            Columna = Nothing

            ' One query per item; an item qualifies when its article has ACocina set and column 9
            ' is still "No".
            For Each Art As ListViewItem In lstTicket.Items
                ModuloComun.ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(Art.SubItems(4).Text, "'", "''") & "'", ACocina)
                If ACocina.Tables(0).Rows.Count > 0 Then
                    For Each Reg As DataRow In ACocina.Tables(0).Rows
                        If ExtraeCampo(Reg.Item("ACocina"), False, "dd/MM/yy") And Art.SubItems(9).Text = "No" Then
                            Dim FilaNew As DataRow
                            FilaNew = ConsultaCocina.DatosCocina.Tables("ACocina").NewRow()
                            FilaNew.Item("Cantidad") = CInt(TextoNumerico(Art.Text, "0", -1))
                            ' The concept is cut to 34 so each printed line is 4 + 1 + 34 + 1 = 40
                            ' characters.
                            FilaNew.Item("Concepto") = Mid(Art.SubItems(1).Text, 1, 34)
                            ConsultaCocina.DatosCocina.Tables("ACocina").Rows.Add(FilaNew)
                        End If
                    Next
                End If
            Next

            If ConsultaCocina.DatosCocina.Tables("ACocina").Rows.Count > 0 Then
                ConsultaCocina.dgCocina.SetDataBinding(ConsultaCocina.DatosCocina, "ACocina")
                ConsultaCocina.ShowDialog()
            Else
                ' Nothing qualifies, so no dialog, no marking and no printing.
                MsgBox("No hay conceptos para pasar a cocina", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Items are marked only if the dialog was accepted. The same test is repeated so
            ' exactly the listed items turn yellow with "Si" and are not sent twice.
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
                ' Saved before printing, so the items stay marked as sent even if printing then
                ' fails.
                GuardarTicket()

                Dim Vendedor As String, MarcaCon As String, Txt As String

                Txt = "MESA: " & Mid(btnMesa.Text, 15) & vbCrLf & "CAMARERO: " & Mid(btnVendedor.Text, 18) & vbCrLf & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbCrLf & " " & vbCrLf & "CANT. CONCEPTO                          " & vbCrLf & "----------------------------------------" & vbCrLf

                For Each Reg As DataRow In ConsultaCocina.DatosCocina.Tables("ACocina").Rows
                    Vendedor = CStr(ExtraeCampo(Reg.Item("Cantidad"), 0, "dd/MM/yy"))
                    ' Quantity is padded to width 4. No line break is added per item.
                    Vendedor = RellenaCar(Vendedor, 4, " ")
                    Txt = Txt & Vendedor & " "

                    MarcaCon = Mid(CStr(ExtraeCampo(Reg.Item("Concepto"), "", "dd/MM/yy")), 1, 34)
                    MarcaCon = RellenaCar2(MarcaCon, 34, " ")
                    Txt = Txt & MarcaCon & " "
                Next
                Txt = Txt & "----------------------------------------" & vbCrLf
                Txt = Txt & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

                ' Accents are removed because the text is sent raw to the printer.
                Txt = QuitarAcentos(Txt)

                ' The cutter codes go after the blank feed lines so the paper is cut below the
                ' ticket.
                If Ticket.Cortador Then
                    Txt = Txt & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
                End If

                Err.Number = 0
                ' From here on, registry and printer errors are ignored without any message.
                On Error Resume Next
                ' The printer is asked for only once. The choice is stored under HKCU and in
                ' ImpresorasDef.Cocina, so later sends skip the dialog. Cancelling the dialog
                ' prints and stores nothing.
                If IsNothing(ImpresorasDef.Cocina) Then
                    Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
                    MsgBox("NO HAY UNA IMPRESORA DE COCINA PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
                    If Impresoras.ShowDialog(Me) Then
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

                        Comun.RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Txt)
                    End If
                Else
                    Comun.RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Cocina, Txt)
                End If
                On Error GoTo 0

            End If
        End If

    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstTicket.Items.Count = 0 Then 'Si no hay conceptos en el ticket
            MsgBox("No hay conceptos o artículos. añada conceptos al ticket para poder imprimir", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set before ImprimirTicket so that this print is handled as a preview.
        PreImpresion = True
        ImprimirTicket(lstTicket, Ticket.Detallado)
        Me.Focus()
    End Sub

End Class
