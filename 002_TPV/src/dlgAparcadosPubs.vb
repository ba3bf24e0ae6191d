''' <summary>
''' Shows the parked tickets of the current till, optionally filtered by seller, and lists the lines
''' of the selected ticket with a running total. On load the seller combo is filled first and then
''' the ticket list; changing the seller rebuilds the list, and selecting a row loads that ticket's
''' lines into lstTicket. Unparking copies the selected ticket number, table code and table name
''' into the public fields and sets Aceptar to True before closing, so the caller reads those fields
''' once the dialog has closed.
''' </summary>
Public Class dlgAparcadosPubs
    Public NumTicket As String
    Public CodMesa As String
    Public NomMesa As String
    ''' <summary>
    ''' Stays False on cancel or Escape, so callers should check it before using the other fields,
    ''' since NumTicket is also set when a row is merely selected.
    ''' </summary>
    Public Aceptar As Boolean = False
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count = 1 Then
            ' Only ticket numbers of exactly 13 characters are accepted; any other length clears
            ' the labels and disables unparking.
            If Len(Tabla.SelectedItems(0).SubItems(1).Text) = 13 Then
                NumTicket = CStr(Tabla.SelectedItems(0).SubItems(1).Text)
                lblTicket.Text = "TICKET: " & CStr(Tabla.SelectedItems(0).SubItems(1).Text)
                Dim i As Integer = 0
                lstTicket.Items.Clear()
                Dim dsLinea As New DataSet
                ' Single quotes in the ticket number are doubled before being placed in the SQL
                ' literal.
                ConsultaSQL("SELECT TicketsAparc.Cantidad,TicketsAparc.Concepto,TicketsAparc.PVP,TicketsAparc.CodArticulo,TicketsAparc.CodAlmacen,TicketsAparc.GrupoTallas,TicketsAparc.Talla,TicketsAparc.CodEnvase,TicketsAparc.EnCocina,TicketsAparc.Cobrar " & _
                            "FROM TicketsAparc LEFT OUTER JOIN CabTicketAparc ON TicketsAparc.NTicket=CabTicketAparc.NTicket " & _
                            "WHERE TicketsAparc.NTicket='" & Replace(NumTicket, "'", "''") & "'", dsLinea)
                If dsLinea.Tables(0).Rows.Count > 0 Then
                    For Each drLinea As DataRow In dsLinea.Tables(0).Rows
                        ' Column layout is quantity, concept, price, line total, article,
                        ' warehouse, size group, size, container, and kitchen flag, with the
                        ' kitchen flag at subitem 9; Calculo reads the line total at subitem 3.
                        lstTicket.Items.Add(ExtraeCampo(drLinea.Item("Cantidad"), 0, "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(ExtraeCampo(drLinea.Item("Concepto"), "", "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(drLinea.Item("PVP"), 0, "dd/MM/yy"), DecimVenta))
                        ' Line total is price times quantity, for example 2.50 × 3 = 7.50,
                        ' formatted with DecimVenta.
                        lstTicket.Items(i).SubItems.Add(Format(ExtraeCampo(drLinea.Item("PVP"), 0, "dd/MM/yy") * ExtraeCampo(drLinea.Item("Cantidad"), 0, "dd/MM/yy"), DecimVenta))
                        lstTicket.Items(i).SubItems.Add(ExtraeCampo(drLinea.Item("CodArticulo"), "", "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(ExtraeCampo(drLinea.Item("CodAlmacen"), "", "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(ExtraeCampo(drLinea.Item("GrupoTallas"), "", "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(ExtraeCampo(drLinea.Item("Talla"), "", "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(ExtraeCampo(drLinea.Item("CodEnvase"), "", "dd/MM/yy"))
                        lstTicket.Items(i).SubItems.Add(IIf(ExtraeCampo(drLinea.Item("EnCocina"), False, "dd/MM/yy"), "Si", "No"))
                        lstTicket.Items(i).BackColor = IIf(lstTicket.Items(i).SubItems(9).Text = "Si", System.Drawing.Color.FromArgb(-96), System.Drawing.Color.White)
                        ' This assignment sets the final background: rows whose Cobrar is false
                        ' get colour -16192 and all others get -1, and Calculo relies on that
                        ' colour to leave them out of the total.
                        lstTicket.Items(i).BackColor = System.Drawing.Color.FromArgb(IIf(Not ExtraeCampo(drLinea.Item("Cobrar"), True, "dd/MM/yy"), -16192, -1))
                        ' "TOTAL TICKET: " is 14 characters long, so this keeps the caption and
                        ' replaces the amount, recomputed after each added row.
                        lbVenta1.Text = Mid$(lbVenta1.Text, 1, 14) & Format(Calculo, "0.00")
                        i = i + 1
                    Next drLinea
                End If
                btnDesaparcar.Enabled = True
                ' A ticket header with no lines resets the display and keeps unparking disabled.
                If lstTicket.Items.Count <= 0 Then
                    lblTicket.Text = "TICKET: "
                    lbVenta1.Text = "TOTAL TICKET: 00,00"
                    btnDesaparcar.Enabled = False
                End If
            Else
                lbVenta1.Text = "TOTAL TICKET: 00,00"
                lblTicket.Text = "TICKET: "
                btnDesaparcar.Enabled = False
            End If
        Else
            lstTicket.Items.Clear()
            lbVenta1.Text = "TOTAL TICKET: 00,00"
            lblTicket.Text = "TICKET: "
            btnDesaparcar.Enabled = False
        End If
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnDesaparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesaparcar.Click
        If Tabla.SelectedItems.Count = 1 And Len(Tabla.SelectedItems(0).SubItems(1).Text) = 13 Then
            NumTicket = CStr(Tabla.SelectedItems(0).SubItems(1).Text)
            ' A ticket with no loaded lines cannot be unparked.
            If lstTicket.Items.Count > 0 Then
                NumTicket = CStr(Tabla.SelectedItems(0).SubItems(1).Text)
                CodMesa = CStr(Tabla.SelectedItems(0).SubItems(2).Text)
                NomMesa = CStr(Tabla.SelectedItems(0).SubItems(3).Text)
                Aceptar = True
                Me.Close()
            Else
                MsgBox("EL TICKET SELECCIONADO NO TIENE NINGUN CONCEPTO", vbExclamation)
            End If
        Else
            MsgBox("SELECCIONE UN TICKET PARA DESAPARCAR", vbExclamation)
        End If
    End Sub

    Private Sub dlgTickets_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Shortcuts are ignored while Shift is held; F3 only acts when unparking is enabled.
        If e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.F3 : If btnDesaparcar.Enabled Then btnDesaparcar.PerformClick()
                Case Keys.Escape : btnCancelar.PerformClick()
                Case Keys.Enter : SendEnter(Me)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Adds the line-total text of each row, counting rows with the not-to-charge colour as "0".
    ''' For example, with a charged line of 7.50 and a not-to-charge line of 3.00, the result is
    ''' 7.50.
    ''' </summary>
    Function Calculo() As Double
        Dim SumTotal As Double = 0
        Dim i As Integer
        For i = 0 To lstTicket.Items.Count - 1
            SumTotal = SumTotal + TextoNumerico(IIf(lstTicket.Items(i).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", lstTicket.Items(i).SubItems(3).Text), "0", -1)
        Next
        Calculo = SumTotal
    End Function
    Private Sub dlgAparcadosPubs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sellers must be loaded first because GeneraTabla reads the combo selection; setting
        ' SelectedIndex there also raises the change event, which builds the list as well.
        RellenaVendedores()
        GeneraTabla()
    End Sub
    Private Sub RellenaVendedores()
        cmbVendedores.Items.Clear()
        Dim dsVendedor As DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios Order BY Nombre", dsVendedor)
        If dsVendedor.Tables(0).Rows.Count > 0 Then
            cmbVendedores.Items.Add("<Todos>")
            For Each drVendedor As DataRow In dsVendedor.Tables(0).Rows
                ' Entries take the form "Name - Code", and GeneraTabla later takes the code back
                ' from the end of this text.
                cmbVendedores.Items.Add(ExtraeCampo(drVendedor.Item("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(drVendedor.Item("Codigo"), "", "dd/MM/yy"))
            Next drVendedor
            cmbVendedores.SelectedIndex = 0
        End If
    End Sub
    Private Sub GeneraTabla()
        Dim dsTickets As New DataSet
        If cmbVendedores.SelectedIndex <= 0 Then
            ' Only tickets whose first character equals CajaActual belong to this till.
            ConsultaSQL("SELECT NTicket,CodMesa,NomMesa FROM CabTicketAparc WHERE SUBSTRING(NTicket,1,1)='" & CajaActual & "'", dsTickets)
        Else
            ' The seller code is the last two characters of the combo text, for example "Ana - 07"
            ' gives "07".
            ConsultaSQL("SELECT NTicket,CodMesa,NomMesa FROM CabTicketAparc WHERE Vendedor='" & Replace(Microsoft.VisualBasic.Right(cmbVendedores.Text, 2), "'", "''") & "' AND SUBSTRING(NTicket,1,1)='" & CajaActual & "'", dsTickets)
        End If
        Dim i As Integer = 0
        Tabla.Items.Clear()
        If dsTickets.Tables(0).Rows.Count > 0 Then
            For Each drTicket As DataRow In dsTickets.Tables(0).Rows
                ' The first column holds a row counter; the ticket number, table code and table
                ' name go in subitems 1 to 3, which the selection and unpark handlers read.
                Tabla.Items.Add(i)
                Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(drTicket.Item(0), "", "dd/MM/yy")) 'TICKET
                Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(drTicket.Item(1), "", "dd/MM/yy")) 'MESA
                Tabla.Items(Tabla.Items.Count - 1).SubItems.Add(ExtraeCampo(drTicket.Item(2), "", "dd/MM/yy")) 'NOMBRE MESA
                i = i + 1
            Next drTicket
        End If
    End Sub

    Private Sub cmbVendedores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVendedores.SelectedIndexChanged
        GeneraTabla()
    End Sub
End Class
