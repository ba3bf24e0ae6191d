''' <summary>
''' A dialog that lets the caller choose a percentage and whether it applies to all sales or only
''' cash, and shows the sale total, its cost and the total reduced by that percentage. The caller
''' fills the public fields before showing it. Load copies them into the controls and runs
''' opTodo_CheckedChanged, which queries the cost since the latest close row (Operacion '3') and
''' then recalculates through CalcularB. Aceptar writes the choices back to the fields and sets Ok,
''' and the caller reads them after the form closes.
''' </summary>
Public Class dlgElegirPorcentaje
    Public Porcentaje As Double, Ok As Boolean, Todo As Double, Efectivo As Double, TodoB As Boolean
    Public CierreB As Boolean
    ''' <summary>
    ''' Stays True until Load has filled the controls, so the TextChanged raised by loading
    ''' txtPorcentaje does not compute lbVentaB early.
    ''' </summary>
    Private Bloqueo As Boolean = True
    ''' <summary>
    ''' VerCierre picks the cost query: False counts tickets after the date of the latest close row,
    ''' True counts rows after its Fila and also adds CierreIndicado.
    ''' </summary>
    Public Coste As Double, VerCierre As Boolean
    ''' <summary>
    ''' Appended right after another condition in the SQL, so it must be empty or start with AND.
    ''' </summary>
    Public CierreIndicado As String
    Public NoAplicarPorcentaje As Boolean

    ''' <summary>
    ''' Handles txtPorcentaje despite its name, so every edit is formatted and then the reduced
    ''' total is recalculated.
    ''' </summary>
    Private Sub txtEfectivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorcentaje.TextChanged
        FormatoTextBox(sender, 5)
        CalcularB()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If GroupBox1.Visible = True Then
            If txtPorcentaje.Text = "" Then
                MsgBox("Debe elegir un porcentaje", MsgBoxStyle.Exclamation)
                txtPorcentaje.Focus()
                Exit Sub
            End If
            ' The text is converted implicitly to Double, so non-numeric text throws here.
            Porcentaje = txtPorcentaje.Text
            TodoB = IIf(opTodo.Checked, True, False)
        Else
            NoAplicarPorcentaje = True
        End If
        ' Only Aceptar sets Ok. Escape goes through Cancelar.
        Ok = True
        ' CierreB is written back in both branches.
        CierreB = IIf(opCierreB.Checked, True, False)
        
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Ok = False
        Me.Close()

    End Sub

  
    ''' <summary>
    ''' KeyPreview is on, so the form gets Escape and Enter before the focused control.
    ''' </summary>
    Private Sub dlgElegirPorcentaje_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        ElseIf e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub opTodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opTodo.CheckedChanged
        Dim Da As New DataSet, Fila As Integer, Dr As DataRow
        ' Latest close row for this terminal and till, where a null Caja counts as 'T'.
        ' CierreIndicado narrows which close is taken.
        ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo FROM Movimientos WHERE Operacion='3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' " & CierreIndicado & " ORDER BY Fila DESC", Da, 20)
        ' Stays 0 when no close row exists, so the Fila filter then takes every row.
        Fila = 0
        ' TOP 1 gives at most one row, so Fila ends up as that row's Fila or stays 0.
        For Each Dr In Da.Tables(0).Rows
            Fila = Dr("Fila")
        Next Dr

        
        If opTodo.Checked = True Then
            lbVenta.Text = Format(Todo, "0.00")
            If VerCierre = False Then
                ' The subquery takes the date of the latest close. If none exists it yields NULL,
                ' the comparison matches no tickets and the sums are NULL.
                ConsultaSQL("SELECT SUM(Articulos.Coste) AS Coste, SUM(Movimientos.Saldo) AS Saldo FROM CabTicket INNER JOIN Tickets ON CabTicket.NTicket = Tickets.NTicket INNER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Articulos ON Tickets.CodArticulo = Articulos.CodArticulo WHERE (CabTicket.Fecha_Hora > (SELECT TOP 1 Fecha FROM Movimientos WHERE Operacion = '3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' ORDER BY Fila DESC)) ", Da, 20)
            Else
                ' Fila comes from the step above. For example, with Fila = 0, every row of this
                ' terminal and till is summed.
                ConsultaSQL("SELECT SUM(Articulos.Coste) AS Coste, SUM(Movimientos.Saldo) AS Saldo FROM CabTicket INNER JOIN Tickets ON CabTicket.NTicket = Tickets.NTicket INNER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Articulos ON Tickets.CodArticulo = Articulos.CodArticulo  WHERE Fila>'" & Fila & "' " & CierreIndicado & " and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", Da, 20)
            End If
            If Da.Tables(0).Rows.Count > 0 Then
                ' Only the Coste column is shown, and lbVenta keeps the caller's total.
                lbCoste.Text = Format(ExtraeCampo(Da.Tables(0).Rows(0)("Coste"), 0, "dd/MM/yy"), "0.00")
            End If
            
        Else
            lbVenta.Text = Format(Efectivo, "0.00")
            If VerCierre = False Then
                ' Pago = 1 limits this branch to the Efectivo payments.
                ConsultaSQL("SELECT SUM(Articulos.Coste) AS Coste, SUM(Movimientos.Saldo) AS Saldo FROM CabTicket INNER JOIN Tickets ON CabTicket.NTicket = Tickets.NTicket INNER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Articulos ON Tickets.CodArticulo = Articulos.CodArticulo WHERE (CabTicket.Fecha_Hora > (SELECT TOP 1 Fecha FROM Movimientos WHERE Operacion = '3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' ORDER BY Fila DESC)) AND (Movimientos.Pago = 1)", Da, 20)
            Else
                ConsultaSQL("SELECT SUM(Articulos.Coste) AS Coste, SUM(Movimientos.Saldo) AS Saldo FROM CabTicket INNER JOIN Tickets ON CabTicket.NTicket = Tickets.NTicket INNER JOIN Movimientos ON CabTicket.NTicket = Movimientos.Ticket LEFT OUTER JOIN Articulos ON Tickets.CodArticulo = Articulos.CodArticulo  WHERE Fila>'" & Fila & "' " & CierreIndicado & " and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Movimientos.Pago = 1", Da, 20)
            End If
            If Da.Tables(0).Rows.Count > 0 Then
                lbCoste.Text = Format(ExtraeCampo(Da.Tables(0).Rows(0)("Coste"), 0, "dd/MM/yy"), "0.00")
            End If
        End If
        ' Recalculated here because lbVenta has just changed.
        CalcularB()
    End Sub

    ''' <summary>
    ''' Reads lbVenta rather than the fields, so it follows whichever total the selected option put
    ''' there.
    ''' </summary>
    Private Sub CalcularB()        
        If Bloqueo = True Then Exit Sub
        ' Empty text counts as 0 %. Example: venta 200.00 with 15 gives 200 - 200 * 15 / 100 =
        ' 170.00.
        lbVentaB.Text = Format(CDbl(lbVenta.Text) - (CDbl(lbVenta.Text) * IIf(txtPorcentaje.Text = "", 0, txtPorcentaje.Text)) / 100, "0.00")
    End Sub

    Private Sub dlgElegirPorcentaje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Da As New DataSet
        lbVenta.Text = Format(Efectivo, "0.00")
        lbVentaB.Text = Format(Efectivo, "0.00")
        opCierreB.Checked = IIf(CierreB = True, True, False)
        txtPorcentaje.Text = Porcentaje
        lbCoste.Text = Coste
        ' Unlocked before opTodo is set, since that change may raise CheckedChanged, which ends in
        ' CalcularB.
        Bloqueo = False
        opTodo.Checked = IIf(TodoB = True, True, False)
        ' Setting Checked raises CheckedChanged only when the value changes. This explicit call
        ' makes the cost query run even when opTodo was already in the wanted state.
        opTodo_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Empty. The cash case is the Else branch of opTodo_CheckedChanged, which tests
    ''' opTodo.Checked.
    ''' </summary>
    Private Sub opEfectivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opEfectivo.CheckedChanged
        

    End Sub
End Class
