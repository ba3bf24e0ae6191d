' Parks and recovers the sale ticket shown in lstTicket, either in memory per seller or in the
' database. GuardaVendedor and CargaVendedor copy the list's ten columns and its highlight color
' to and from the Vendedor table row by row, ending a saved ticket with a "#" concept.
' AparcarTicket writes the list into CabTicketAparc and TicketsAparc inside one transaction and
' clears the screen only on success. RecuperarTicket lists a seller's parked tickets in
' dlgAparcados, loads the chosen one back into lstTicket and then deletes it from both tables.
' Ticket numbers travel as the label text "VENTA Nº: " plus the number, so the number itself
' starts at character 11.
Imports System.Data.SqlClient
Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label text of the ticket saved by GuardaVendedor for each seller index, from 0 to 99.
    ''' </summary>
    Dim CodTicket(99) As String

    ''' <summary>
    ''' The column order used here (0 quantity, 1 concept, 2 price, 3 amount, 4 article, 5
    ''' warehouse, 6 size group, 7 size, 8 price code, 9 taxes) must match CargaVendedor and the
    ''' SubItems indexes read by AparcarTicket.
    ''' </summary>
    Private Sub GuardaVendedor(ByVal NVendedor As Integer)
        CodTicket(NVendedor) = lbNTicket.Text
        For I As Integer = 0 To lstTicket.Items.Count - 1
            Vendedor(NVendedor, I).Cantidad = lstTicket.Items(I).SubItems(0).Text
            Vendedor(NVendedor, I).Concepto = lstTicket.Items(I).SubItems(1).Text
            Vendedor(NVendedor, I).Precio = lstTicket.Items(I).SubItems(2).Text
            Vendedor(NVendedor, I).Importe = lstTicket.Items(I).SubItems(3).Text
            Vendedor(NVendedor, I).Articulo = lstTicket.Items(I).SubItems(4).Text
            Vendedor(NVendedor, I).Almacen = lstTicket.Items(I).SubItems(5).Text
            Vendedor(NVendedor, I).GrupoTallas = lstTicket.Items(I).SubItems(6).Text
            Vendedor(NVendedor, I).Talla = lstTicket.Items(I).SubItems(7).Text
            Vendedor(NVendedor, I).CodPrecio = lstTicket.Items(I).SubItems(8).Text
            Vendedor(NVendedor, I).Impuestos = lstTicket.Items(I).SubItems(9).Text
            ' A row counts as not-to-charge when its back color name equals that of
            ' FromArgb(-16192), the same color CargaVendedor paints on rows whose NoCobrar is
            ' True.
            Vendedor(NVendedor, I).NoCobrar = IIf(lstTicket.Items(I).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, True, False)
        Next
        ' The "#" marker after the last row is what stops CargaVendedor's loop. With 3 rows it
        ' goes in slot 3, so any later slots left over from an earlier, longer ticket are never
        ' read.
        Vendedor(NVendedor, lstTicket.Items.Count).Concepto = "#"
    End Sub

    Private Sub CargaVendedor(ByVal NVendedor As Integer)
        lstTicket.Items.Clear()
        Dim I As Integer = 0
        ' Loading stops at the "#" marker or at a slot whose Concepto was never set, so a seller
        ' with nothing saved yields an empty list.
        While Not Vendedor(NVendedor, I).Concepto = "#" And Not IsNothing(Vendedor(NVendedor, I).Concepto)
            lstTicket.Items.Add(Vendedor(NVendedor, I).Cantidad)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Concepto)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Precio)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Importe)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Articulo)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Almacen)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).GrupoTallas)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Talla)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).CodPrecio)
            lstTicket.Items(I).SubItems.Add(Vendedor(NVendedor, I).Impuestos)
            ' Restores the highlight that GuardaVendedor turned into NoCobrar, so saving and
            ' loading keep the not-to-charge flag.
            lstTicket.Items(I).BackColor = System.Drawing.Color.FromArgb(IIf(Vendedor(NVendedor, I).NoCobrar, -16192, -1))
            I += 1
        End While
    End Sub

    Private Sub AparcarTicket(ByVal NVendedor As Integer, ByVal NTicket As String)
        Dim cadena As String
        Dim conn As SqlCommand
        Dim ds As New DataSet
        Dim intRecords As Integer
        Dim trans As SqlTransaction
        ' Mid(..., 11) drops the 10-character prefix "VENTA Nº: " so only the number is looked up.
        ' The UNION checks both sold and parked tickets, and any match makes SacarTicket supply a
        ' fresh number before inserting, so NTicket is not duplicated.
        ConsultaSQL("SELECT NTicket FROM CabTicket WHERE NTicket='" & Replace(Mid(Me.lbNTicket.Text, 11), "'", "''") & "' UNION " & _
                    "SELECT NTicket FROM CabTicketAparc WHERE NTicket='" & Replace(Mid(Me.lbNTicket.Text, 11), "'", "''") & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
        End If
        ' The header and every line share one transaction on Conexion, so a failure on any line
        ' also undoes the header and no half-parked ticket is left.
        conn = Conexion.CreateCommand
        Conexion.Open()
        trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        conn.Connection = Conexion
        conn.Transaction = trans
        Try
            ' A parked header carries no payment data: Total, Cambio and Entrega are zero, and
            ' Pago, Tarjeta and Detallado are '0'.
            cadena = "INSERT INTO CabTicketAparc(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,NTratamiento,Detallado,Vendedor) " & _
                     "VALUES(@NTicket,@Total,@Cambio,@Entrega,'0','0',@FechaHora,@Cliente,@NTratamiento,'0',@Vendedor)"
            conn.Parameters.Clear()
            conn.Parameters.AddWithValue("@NTicket", Mid(Me.lbNTicket.Text, 11))
            conn.Parameters.AddWithValue("@Total", Str(Val2("0")))
            conn.Parameters.AddWithValue("@Cambio", Str(Val2("0")))
            conn.Parameters.AddWithValue("@Entrega", Str(Val2("0")))
            conn.Parameters.AddWithValue("@FechaHora", Format(Now, "dd/MM/yy HH:mm"))
            conn.Parameters.AddWithValue("@Cliente", NClienteTratamientoTicket & "")
            conn.Parameters.AddWithValue("@NTratamiento", NTratamientoTicket & "")
            ' The seller code is the two characters at positions 18 and 19 of btnVendedor's
            ' caption. RecuperarTicket later filters on this same two-digit code.
            conn.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))

            conn.CommandText = cadena
            conn.ExecuteNonQuery()

            For intRecords = 0 To lstTicket.Items.Count - 1
                cadena = "INSERT INTO TicketsAparc(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodPrecio,Cobrar,Impuestos) " & _
                            "VALUES(@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodPrecio,@Cobrar,@Impuestos)"
                conn.Parameters.Clear()
                conn.Parameters.AddWithValue("@NTicket", Mid(Me.lbNTicket.Text, 11))
                conn.Parameters.AddWithValue("@Indice", RellenaCar(intRecords, 2, "0"))
                ' Non-numeric quantity or price text becomes 0 instead of making CDbl fail. Str
                ' then writes the number with a period decimal separator and a leading space for
                ' non-negative values, so 2,5 in a comma-decimal culture is stored as " 2.5".
                conn.Parameters.AddWithValue("@Cantidad", Str(CDbl(IIf(IsNumeric(lstTicket.Items(intRecords).Text), lstTicket.Items(intRecords).Text, "0"))))
                conn.Parameters.AddWithValue("@Concepto", lstTicket.Items(intRecords).SubItems(1).Text)
                conn.Parameters.AddWithValue("@PVP", Str(CDbl(IIf(IsNumeric(lstTicket.Items(intRecords).SubItems(2).Text), lstTicket.Items(intRecords).SubItems(2).Text, "0"))))
                conn.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(intRecords).SubItems(4).Text)
                conn.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(intRecords).SubItems(5).Text)
                conn.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(intRecords).SubItems(6).Text)
                conn.Parameters.AddWithValue("@Talla", lstTicket.Items(intRecords).SubItems(7).Text)
                conn.Parameters.AddWithValue("@CodPrecio", lstTicket.Items(intRecords).SubItems(8).Text)
                ' Cobrar is the inverse of NoCobrar: "0" for highlighted rows and "1" for all
                ' others.
                conn.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(intRecords).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", "1"))
                conn.Parameters.AddWithValue("@Impuestos", Str(CDbl(TextoNumerico(lstTicket.Items(intRecords).SubItems(9).Text, 0, -1))))
                conn.CommandText = cadena
                conn.ExecuteNonQuery()
            Next
            ' The customer, the treatment and the list are cleared only after the commit, so a
            ' failed park leaves the ticket on screen to be tried again.
            trans.Commit()
            NClienteTratamientoTicket = ""
            NTratamientoTicket = ""
            lstTicket.Items.Clear()
        Catch testException As Exception
            Try
                trans.Rollback("Transaccion")
            Catch sqlex As SqlException
                If Not (trans.Connection Is Nothing) Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & sqlex.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error aparcando el ticket en la base de datos: " & testException.Message & vbCrLf & "No se ha podido guardar el albarán", MsgBoxStyle.Critical)
        Finally
            ' The connection is closed whether or not the inserts succeeded, because this method
            ' opened it at the start.
            Conexion.Close()
        End Try
    End Sub

    Private Sub RecuperarTicket(ByVal NVendedor As Integer)
        Dim vent As New dlgAparcados
        Dim ds As New DataSet

        vent.Owner = Me

        ' The seller number is formatted to two digits, so NVendedor 3 matches Vendedor '03'. Each
        ' row becomes a dialog line with a running counter in column 0 and NTicket, Cliente and
        ' NTratamiento in columns 1 to 3. The selection code below reads those columns by index.
        ConsultaSQL("SELECT NTicket,Cliente,NTratamiento FROM CabTicketAparc WHERE Vendedor='" & Format(NVendedor, "00") & "'", ds)
        Dim cont As Integer = 0
        If ds.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In ds.Tables(0).Rows
                vent.Tabla.Items.Add(cont)
                vent.Tabla.Items.Item(vent.Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
                vent.Tabla.Items.Item(vent.Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(row(1), "", "dd/MM/yy"))
                vent.Tabla.Items.Item(vent.Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(row(2), "", "dd/MM/yy"))
                cont = cont + 1
            Next
        End If
        vent.lblVendedor.Text = Mid(btnVendedor.Text, 18)
        vent.NVendedor = Mid(btnVendedor.Text, 18, 2)
        vent.ShowDialog()
        ' The code goes on only when the dialog was accepted with exactly one ticket chosen.
        ' Declining the overwrite exits before anything is copied or deleted, so the parked ticket
        ' stays in the tables.
        If vent.Aceptar = True AndAlso vent.Tabla.SelectedItems.Count = 1 Then
            If lstTicket.Items.Count > 0 Then
                If MsgBox("¿DESEA SOBREESCRIBIR EL TICKET ACTUAL CON EL DESAPARCADO?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            NClienteTratamientoTicket = vent.Tabla.SelectedItems(0).SubItems(2).Text
            NTratamientoTicket = vent.Tabla.SelectedItems(0).SubItems(3).Text
            lbNTicket.Text = "VENTA Nº: " & vent.Tabla.SelectedItems(0).SubItems(1).Text
            lstTicket.Items.Clear()
            ' Rows are copied from the dialog's own lstTicket column by column, together with
            ' their back color, so the not-to-charge highlight is kept.
            For cont = 0 To vent.lstTicket.Items.Count - 1
                lstTicket.Items.Add(vent.lstTicket.Items(cont).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(1).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(2).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(3).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(4).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(5).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(6).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(7).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(8).Text)
                lstTicket.Items(cont).SubItems.Add(vent.lstTicket.Items(cont).SubItems(9).Text)
                lstTicket.Items(cont).BackColor = vent.lstTicket.Items(cont).BackColor

            Next
            ' The parked rows are deleted, lines before header, only when the dialog's seller code
            ' is numeric and its ticket number is 13 characters long. Otherwise the ticket stays
            ' parked even though it is now loaded.
            If IsNumeric(vent.NVendedor) And Len(vent.NumTicket) = 13 Then
                EjecutaSQL("Delete FROM TicketsAparc WHERE NTicket='" & Replace(vent.NumTicket, "'", "''") & "'", True)
                EjecutaSQL("Delete FROM CabTicketAparc WHERE NTicket='" & Replace(vent.NumTicket, "'", "''") & "'", True)
            End If

            ' Calcular runs only once every recovered row is in lstTicket.
            Calcular()
        End If
    End Sub

#Region " Windows Form Designer generated code "

#End Region
End Class
