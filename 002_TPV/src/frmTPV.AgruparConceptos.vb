' Merges duplicate article lines in the lstTicket1 ticket grid and removes zero-quantity rows.
' AgruparConceptos only zeroes duplicates, so LimpiarFilasA0 must run afterwards to delete them.
' The tmrLimpiarA0 tick handler runs that cleanup once and then stops the timer. Discount edits
' reformat the box and recalculate.
Option Explicit On

Imports System.Management
Imports Controles

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Every field except TablaIva is a String.
    ''' </summary>
    Public Structure Cierre
        Dim NumCierre As String
        Dim Ultimo As String
        Dim SalUltimo As String
        Dim CountTickets As String
        Dim SumTickets As String
        Dim SumTicketsEfectivo As String
        Dim SumTicketsTarjeta As String
        Dim CountDevoluciones As String
        Dim SumDevoluciones As String
        Dim SumDevolucionesEfectivo As String
        Dim SumDevolucionesTarjeta As String
        Dim Entradas As String
        Dim Salidas As String
        Dim SalActual As String
        Dim TotalRecaudado As String
        Dim TotalBase As String
        Dim TablaIva As ListView
    End Structure

    ''' <summary>
    ''' Holds one tax line's figures, all as Strings.
    ''' </summary>
    Public Structure Impues
        Dim Impuestos As String
        Dim BaseImp As String
        Dim CuotaIVA As String
        Dim Total As String
    End Structure

    Private Sub AgruparConceptos()
        Dim i As Integer
        Dim Cpto As String
        Dim Filas As Integer
        Dim row As DataGridViewRow

        ' The outer loop stops before the last row: with 4 rows, i takes 0, 1 and 2.
        Filas = lstTicket1.Rows.Count - 1

        ' Each earlier row takes the quantities of every other row with the same article code and
        ' size, and those rows are set to 0. For example, rows A 2, B 1, A 3 become A 5, B 1, A 0.
        ' Lines without a code (manual concepts) are left apart. Rows are only zeroed here, not
        ' removed.
        For i = 0 To Filas - 1
            Cpto = CStr(lstTicket1.Rows(i).Cells(cCodArticulo1.Index).Value)
            For Each row In lstTicket1.Rows
                If row.Cells(cCodArticulo1.Index).Value = Cpto And row.Index <> i And Cpto <> "" And row.Cells(cTalla1.Index).Value = lstTicket1.Rows(i).Cells(cTalla1.Index).Value Then
                    lstTicket1.Rows(i).Cells(cCantidad1.Index).Value += CDbl(TextoNumerico(CStr(row.Cells(cCantidad1.Index).Value), "0", -1))
                    ' The duplicate is zeroed rather than removed, because removing a row while
                    ' For Each walks lstTicket1.Rows would break the enumeration.
                    row.Cells(cCantidad1.Index).Value = 0
                End If
            Next row
        Next i

    End Sub

    Private Sub LimpiarFilasA0()
        Dim Filas As Integer

' Each removal breaks the For Each, so the scan restarts from the top after every deletion; three
' zero rows take four passes.
Repetir:
        Filas = lstTicket1.Rows.Count - 1

        For Each row As DataGridViewRow In lstTicket1.Rows
            ' The uncommitted new row is skipped because the grid does not allow it to be removed.
            If row.Cells(cCantidad1.Index).Value = 0 And Not row.IsNewRow Then
                lstTicket1.Rows.Remove(row)
                GoTo Repetir
            End If
        Next
    End Sub

    Private Sub txtDto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDto.TextChanged
        ' The box is formatted before Calcular reads it.
        FormatoTextBox(txtDto, 5)
        Calcular()
    End Sub

    Private Sub lstTicket1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles lstTicket1.DataError
        ' Cancelling suppresses the grid's default error dialog when a cell value fails to format
        ' or parse.
        e.Cancel = True
    End Sub

    Private Sub lstTicket1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstTicket1.CellContentClick
    End Sub

    Private Sub lstTicket1_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstTicket1.CellLeave
    End Sub

    Private Sub tmrLimpiarA0_Tick(sender As System.Object, e As System.EventArgs) Handles tmrLimpiarA0.Tick
        LimpiarFilasA0()
        ' The timer stops after one tick, so the cleanup runs once each time it is started.
        tmrLimpiarA0.Stop()
        tmrLimpiarA0.Enabled = False
    End Sub

End Class
