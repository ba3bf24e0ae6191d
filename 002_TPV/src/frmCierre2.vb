Option Explicit On

Partial Public Class frmCierre2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays False unless the user accepts the closing and then answers Yes to printing, so Cancel
    ''' or Escape leaves it False.
    ''' </summary>
    Public Imprimir As Boolean = False
    ''' <summary>
    ''' Set only when the Ctrl+Alt+N dialog ends with Ok; otherwise it keeps its default of 0.
    ''' </summary>
    Public Porcentaje As Double
    Public TodoB As Boolean

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

	''' <summary>
	''' Every query after the first is bounded by FilaCierre, so only movements recorded after the
	''' last closing (Operacion 3) are counted. Operation codes: 4 tickets, 5 returns, 1 outflows, 2
	''' inflows. Pago 1 is cash and Pago 2 is card.
	''' </summary>
	Private Sub frmCierre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim ds As New DataSet
		Dim FilaCierre As Long                   'Fila del último cierre
		Dim CountTickets As Long               'Recuento de tickets
		Dim CountDevoluciones As Long       'Recuento de devoluciones
        Dim reg As DataRow
        Dim dSumTickets, dSalidas, dEntradas, aux As Double
		Dim DineroEfec, DineroTarjeta As Double
        Dim DevolucionEfec, DevolucionTarjeta As Double

		lblCaja.Text = "CIERRE DE CAJA DE LA SERIE " & CajaActual

        ' TOP 1 with ORDER BY Fila DESC picks the most recent closing; isnull maps rows with no
        ' Caja to serie 'T'.
        ModuloComun.ConsultaSQL("SELECT top 1  Fila,Fecha,Saldo FROM Movimientos WHERE Operacion='3' and CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' ORDER BY Fila DESC", ds, 20)

        'Mostramos el último cierre
        lbUltimo.Text = "01/01/2000"
        lbSalUltimo.Text = "0"
        FilaCierre = 0
        For Each reg In ds.Tables(0).Rows
            FilaCierre = CType(reg("Fila"), Long)
            lbUltimo.Text = CType(reg("Fecha"), String)
            lbSalUltimo.Text = CType(reg("Saldo"), String)
        Next

        ' Empties the previous result so the next loop reads only the rows of the following query.
        ds.Clear()
        'Mostramos los tickets pasados a caja
        ModuloComun.ConsultaSQL("SELECT count(Ticket) FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Estado='C'", ds, 20)
        lbCountTickets.Text = "0"
        For Each reg In ds.Tables(0).Rows
            dSumTickets = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
            lbCountTickets.Text = CType(Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2), String)
        Next

        ds.Clear()
        'Mostramos los tickets pasados a caja
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo),count(Ticket),SUM(Pendiente) as Pendiente FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
		lbSumTickets.Text = "0"
		For Each reg In ds.Tables(0).Rows
			dSumTickets = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
            CountTickets = CType(IIf(IsDBNull(reg(1)), 0, reg(1)), Long)
            lbSumTickets.Text = CType(Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2), String)
		Next

        ds.Clear()

        'Mostramos el dinero cobrado en efectivo de los tickets pasados a caja  'AHORA COLOCAMOS LA FORMA DE PAGO 1 PARA EL EFECTIVO
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Pago='1'", ds, 20)
		DineroEfec = 0
		For Each reg In ds.Tables(0).Rows
			DineroEfec = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
		Next
		lbCobradoEfectivo.Text = CType(Math.Round(DineroEfec, 2), String)

		ds.Clear()

        'Mostramos el dinero cobrado en tarjeta de los tickets pasados a caja 'AHORA COLOCAMOS LA FORMA DE PAGO 2 PARA LA TARJETA
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='4' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Pago='2'", ds, 20)
		DineroTarjeta = 0
		For Each reg In ds.Tables(0).Rows
			DineroTarjeta = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
		Next
		lbCobradoTarjeta.Text = CType(Math.Round(DineroTarjeta, 2), String)

		ds.Clear()

		'Mostramos las devoluciones
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo),count(Ticket) FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
		lbSumDevoluciones.Text = "0"
        lbCountDevoluciones.Text = "0"
		For Each reg In ds.Tables(0).Rows
			aux = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
            CountDevoluciones = CType(IIf(IsDBNull(reg(1)), 0, reg(1)), Long)
			lbSumDevoluciones.Text = CType(Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2), String)
			lbCountDevoluciones.Text = CType(IIf(IsDBNull(reg(1)), 0, reg(1)), String)
		Next

		ds.Clear()

        'Mostramos el dinero devuelto en efectivo
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Pago='1'", ds, 20)
		DevolucionEfec = 0
		For Each reg In ds.Tables(0).Rows
			DevolucionEfec = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
		Next

		ds.Clear()
        lbDevolucionEfectivo.Text = CType(Math.Round(DevolucionEfec, 2), String)
        'Mostramos el dinero devuelto en tarjeta
        ModuloComun.ConsultaSQL("SELECT SUM(Saldo) FROM movimientos WHERE Fila>'" & FilaCierre & "' AND operacion='5' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "' AND Pago='2'", ds, 20)
        DevolucionTarjeta = 0
        For Each reg In ds.Tables(0).Rows
            DevolucionTarjeta = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
        Next

        lbDevolucionTajeta.Text = CType(Math.Round(DevolucionTarjeta, 2), String)

		'Mostramos las salidas
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaCierre & "' AND Operacion='1' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
		lbSalidas.Text = "0"
		For Each reg In ds.Tables(0).Rows
			dSalidas = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
			lbSalidas.Text = CType(Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2), String)
		Next

        ds.Clear()
		'Mostramos las entradas
		ModuloComun.ConsultaSQL("SELECT SUM(Saldo) FROM Movimientos WHERE Fila>'" & FilaCierre & "' AND Operacion='2' AND CodTerminal='" & CodigoTerminal & "' AND isnull(Caja,'T')='" & CajaActual & "'", ds, 20)
		lbEntradas.Text = "0"
		For Each reg In ds.Tables(0).Rows
			dEntradas = Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2)
			lbEntradas.Text = CType(Math.Round(IIf(IsDBNull(reg(0)), 0, reg(0)), 2), String)
		Next

		ds.Clear()

		'Calculamos el saldo
        lbSalActual.Text = CType(CType(CType(System.Math.Round(CType(lbSalUltimo.Text, Double) + CType(lbSumTickets.Text, Double) + CType(lbEntradas.Text, Double) - CType(lbSalidas.Text, Double), 2), String), Double) - CType(lbSumDevoluciones.Text, Double), String)
		' Removes the sentinel date so a first-ever closing shows an empty last-closing date.
		If lbUltimo.Text = "01/01/2000" Then lbUltimo.Text = ""
	End Sub

	''' <summary>
	''' Two prompts: answering No to the first leaves SaldoCierre and Imprimir untouched and keeps
	''' the form open. Answering Yes stores the balance, and the second answer only decides printing
	''' before the form closes.
	''' </summary>
	Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
		Dim ret As MsgBoxResult

		ret = MsgBox("¿Desea realizar el cierre de caja?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
		If ret = MsgBoxResult.No Then Return

		' The balance is passed on as the label's string, so it is exactly what the user saw.
		Comun.SaldoCierre = lbSalActual.Text

		'Preguntamos si se desea imprimir el cierre
		ret = MsgBox("¿Desea imprimir el cierre de caja?", MsgBoxStyle.YesNo)
		If ret = MsgBoxResult.Yes Then Imprimir = True Else Imprimir = False

		'Cerramos
		Me.Close()
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
		'Cerramos
		Me.Close()
	End Sub

	''' <summary>
	''' Escape routes through the Cancel button so both exits share one path.
	''' </summary>
	Private Sub frmCierre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim ds As New DataSet
		If e.KeyCode = Keys.Escape Then
			btnCancelar.PerformClick()
        ElseIf e.Alt And e.Control And e.KeyCode = Keys.N Then
            Dim dlg As New dlgElegirPorcentaje
            dlg.Todo = CDbl(lbSumTickets.Text)
            dlg.Efectivo = CDbl(lbCobradoEfectivo.Text)
            dlg.ShowDialog()
            If dlg.Ok Then
                Porcentaje = dlg.Porcentaje
                TodoB = dlg.TodoB     'Imprimir todos los tickets
            End If
		End If
	End Sub

    Private Sub frmCierre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub
End Class
