' Records a cash movement into or out of the till, with a reason and an amount, and can then open
' the cash drawer by sending a ten-character code straight to the ticket printer. Button1 checks
' both text boxes and calls Movimientos, then calls AbrirCajon only when Ticket.Cajon is set.
' AbrirCajon uses ImpresorasDef.Tickets as the printer. If that is empty, it asks the user to pick
' a printer and saves the choice in the current user's registry and in ImpresorasDef.Tickets, so
' later calls skip the dialog. Keys toggle between entry and exit, cancel the form, or pass Return
' to SendEnter.
Imports Microsoft.Win32

Public Class frmMovimientos


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Either check returning True ends the click before any movement is recorded.
        If EnBlanco(txtMovimiento, "el motivo del movimiento") Then Exit Sub
        If EnBlanco(txtImporte, "el importe del movimiento") Then Exit Sub

        ' An entry is posted with type "2" and an exit with type "1", and every other argument is
        ' the same.
        If opEntrada.Checked Then
            Movimientos(Now, "2", "", txtMovimiento.Text, CodVendedor, CDbl(txtImporte.Text), "C", 0, 0, 0, "")
        Else
            Movimientos(Now, "1", "", txtMovimiento.Text, CodVendedor, CDbl(txtImporte.Text), "C", 0, 0, 0, "")
        End If

        ' When Ticket.Cajon is False the form stays open after recording.
        If Ticket.Cajon Then
            AbrirCajon()
            Me.Close()
        End If

    End Sub

    Private Sub AbrirCajon()

        Dim posiciones(9) As String
        Dim caracter_buscado As String

        ' These conversions run before On Error Resume Next, so a non-numeric CodCajon value
        ' raises its error to the caller.
        posiciones(0) = Chr(CInt(Ticket.CodCajon1))
        posiciones(1) = Chr(CInt(Ticket.CodCajon2))
        posiciones(2) = Chr(CInt(Ticket.CodCajon3))
        posiciones(3) = Chr(CInt(Ticket.CodCajon4))
        posiciones(4) = Chr(CInt(Ticket.CodCajon5))
        posiciones(5) = Chr(CInt(Ticket.CodCajon6))
        posiciones(6) = Chr(CInt(Ticket.CodCajon7))
        posiciones(7) = Chr(CInt(Ticket.CodCajon8))
        posiciones(8) = Chr(CInt(Ticket.CodCajon9))
        posiciones(9) = Chr(CInt(Ticket.CodCajon10))

        caracter_buscado = posiciones(0) & posiciones(1) & posiciones(2) & posiciones(3) & posiciones(4) & posiciones(5) & posiciones(6) & posiciones(7) & posiciones(8) & posiciones(9)

        ' From here any printer or registry error is skipped and execution continues with the next
        ' statement.
        On Error Resume Next

        If IsNothing(ImpresorasDef.Tickets) Then

            Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            MsgBox("NO HAY UNA IMPRESORA DE TICKETS PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)

            ' If the dialog is cancelled, nothing is sent and ImpresorasDef.Tickets stays empty,
            ' so the prompt appears again next time.
            If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Dim oRegistro As RegistryKey
                oRegistro = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                If (oRegistro Is Nothing) Then
                    oRegistro = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                End If

                'guardo los datos en el registro
                If Not oRegistro Is Nothing Then
                    oRegistro.SetValue("Tickets", Impresoras.PrinterSettings.PrinterName)
                    oRegistro.Close()
                    ImpresorasDef.Tickets = Impresoras.PrinterSettings.PrinterName
                End If

                ' The codes go to the printer as raw data.
                RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, caracter_buscado)
            End If
        Else
            RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Tickets, caracter_buscado)
        End If

        ' Normal error handling is restored.
        On Error GoTo 0

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub txtImporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub frmMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtMovimiento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMovimiento.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub frmMovimientos_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.F2

                If opEntrada.Checked Then
                    opSalida.Checked = True
                Else
                    opEntrada.Checked = True
                End If

            Case Keys.Escape

                ' Escape closes the form only through Button2, and only while that button is
                ' enabled.
                If Button2.Enabled Then Button2.PerformClick()

            Case Keys.Return
                SendEnter(Me)
        End Select
    End Sub

    ''' <summary>
    ''' The two options toggle each other, so this handler runs on every switch and keeps the
    ''' selected option green.
    ''' </summary>
    Private Sub opSalida_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opSalida.CheckedChanged
        If opSalida.Checked Then
            opSalida.BackColor = Color.LightGreen
            opEntrada.BackColor = Color.White
        Else
            opEntrada.BackColor = Color.LightGreen
            opSalida.BackColor = Color.White
        End If
    End Sub
End Class
