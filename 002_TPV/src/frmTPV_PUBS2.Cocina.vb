' Handles the kitchen-send and ticket-print buttons of the point-of-sale form. The kitchen handler
' selects the ticket lines whose article is flagged for the kitchen and that are not yet sent, and
' lists them in a confirmation dialog. Once the user accepts, it marks those lines sent, saves the
' ticket and builds a fixed-width text slip. It then sends the slip raw to the kitchen printer,
' first asking for a printer and storing it in the registry if none is set. The print handler
' refuses an empty ticket and otherwise sets PreImpresion before calling ImprimirTicket.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    Private Sub btnACocina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnACocina.Click
        Dim TextoCocina As String
        Dim MiItem As ListViewItem
        Dim Texto As String
        Dim Concepto As String
        Dim Cantidad As String
        Dim r As DataRow
        Dim dsArticulo As DataSet
        Dim ACocina As dlgACocina
        Dim fila As DataRow

        ' With an empty ticket, nothing happens: no dialog opens and no query runs.
        If lstTicket.Items.Count <= 0 Then Return
        dsArticulo = New DataSet
        ACocina = New dlgACocina
        ACocina.Owner = Me
        ACocina.DatosCocina = New DataSet
        ACocina.DatosCocina.Tables.Add("ACocina")

        Dim x As DataColumn = ACocina.DatosCocina.Tables("ACocina").Columns.Add("Cantidad", Type.GetType("System.String"))
        x.Caption = "Cantidad"
        x = Nothing

        Dim y As DataColumn = ACocina.DatosCocina.Tables("ACocina").Columns.Add("Concepto", Type.GetType("System.String"))

        y.Caption = "Concepto"
        y = Nothing

        ' Column 4 of each line holds the article code; single quotes are doubled so the code can
        ' sit inside the SQL literal.
        For Each MiItem In lstTicket.Items

            ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(MiItem.SubItems(4).Text, "'", "''") & "'", dsArticulo)
            If dsArticulo.Tables(0).Rows.Count > 0 Then
                For Each fila In dsArticulo.Tables(0).Rows
                    ' A line qualifies only when its article's ACocina field reads true and its
                    ' column 9 still says "No", so lines already sent are never listed twice.
                    If ExtraeCampo(fila.Item("ACocina"), False, "dd/MM/yy") And MiItem.SubItems(9).Text = "No" Then
                        Dim SoloConceptos As DataRow
                        SoloConceptos = ACocina.DatosCocina.Tables("ACocina").NewRow()

                        ' The concept is cut to 34 characters, the width of the concept column on
                        ' the printed slip.
                        SoloConceptos("Cantidad") = CInt(TextoNumerico(MiItem.Text, "0", -1))
                        SoloConceptos("Concepto") = Mid(MiItem.SubItems(1).Text, 1, 34)
                        ACocina.DatosCocina.Tables("ACocina").Rows.Add(SoloConceptos)
                    End If
                Next
            End If

        Next


        ' The dialog opens only when at least one line qualified; otherwise the user is told and
        ' the dialog is disposed without being shown.
        If ACocina.DatosCocina.Tables("ACocina").Rows.Count > 0 Then
            ACocina.dgCocina.SetDataBinding(ACocina.DatosCocina, "ACocina")
            ACocina.ShowDialog()
        Else
            MsgBox("No hay conceptos para pasar a cocina", MsgBoxStyle.Information)
            ACocina.Dispose()
            Exit Sub
        End If

        ' The same test runs again on acceptance so that exactly the listed lines are recoloured
        ' and switched to "Si", which excludes them from the next press.
        If ACocina.Aceptar Then
            For Each MiItem In lstTicket.Items
                ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(MiItem.SubItems(4).Text, "'", "''") & "'", dsArticulo)
                If dsArticulo.Tables(0).Rows.Count > 0 Then
                    For Each fila In dsArticulo.Tables(0).Rows
                        If ExtraeCampo(fila.Item("ACocina"), False, "dd/MM/yy") And MiItem.SubItems(9).Text = "No" Then
                            MiItem.BackColor = Color.FromArgb(-96)
                            MiItem.SubItems(9).Text = "Si"
                        End If
                    Next
                End If

            Next

            ' The ticket is saved before printing, so the lines stay marked as sent even when
            ' printing fails, as the message below states.
            GuardarTicket()



            ' Mid drops a fixed prefix from each button caption, keeping text from character 15 of
            ' the table button and character 18 of the waiter button.
            TextoCocina = "MESA: " & Mid(btnMesa.Text, 15) & vbCrLf & _
            "CAMARERO: " & Mid(btnVendedor.Text, 18) & vbCrLf & _
            "FECHA / HORA: " & Format(Now(), "dd/MM/yy HH:mm") & vbCrLf & _
            " " & vbCrLf & _
            "CANT. CONCEPTO                          " & vbCrLf & _
            "----------------------------------------" & vbCrLf

            ' Each row takes 4 + 1 + 34 + 1 = 40 characters, matching the 40-character dashed
            ' rules.
            For Each r In ACocina.DatosCocina.Tables("ACocina").Rows
                Cantidad = CStr(ExtraeCampo(r("Cantidad"), 0, "dd/MM/yy"))
                Cantidad = RellenaCar(Cantidad, 4, " ")
                TextoCocina = TextoCocina & Cantidad & " "
                Concepto = Mid(CStr(ExtraeCampo(r("Concepto"), "", "dd/MM/yy")), 1, 34)
                Concepto = RellenaCar2(Concepto, 34, " ")

                TextoCocina = TextoCocina & Concepto & " "
            Next
            TextoCocina = TextoCocina & "----------------------------------------" & vbCrLf
            ' Blank lines are appended after the closing rule and before any cutter sequence.
            TextoCocina = TextoCocina & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

            TextoCocina = QuitarAcentos(TextoCocina)

            ' When the cutter is enabled, Corta1 to Corta4 are trimmed, turned into characters by
            ' Chr and appended after the text.
            If Ticket.Cortador Then
                TextoCocina = TextoCocina & Chr(Trim(Ticket.Corta1)) & Chr(Trim(Ticket.Corta2)) & _
                Chr(Trim(Ticket.Corta3)) & Chr(Trim(Ticket.Corta4))
            End If

            Err.Number = 0
            ' Errors in printer choice, registry writing or printing do not stop the code from
            ' here; such an error is reported below.
            On Error Resume Next
            ' With no stored kitchen printer, the user picks one. The choice is saved under the
            ' current user's registry key and in ImpresorasDef.Cocina, so later sends skip the
            ' dialog. Cancelling prints nothing and raises no error message.
            If IsNothing(ImpresorasDef.Cocina) Then
                Impresoras.PrinterSettings = New PrinterSettings
                MsgBox("NO HAY UNA IMPRESORA DE COCINA PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
                If Impresoras.ShowDialog(Me) <> DialogResult.Cancel Then
                    Dim rkSoftware As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
                    If rkSoftware Is Nothing Then rkSoftware = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                    If Not (rkSoftware Is Nothing) Then
                        rkSoftware.SetValue("Cocina", Impresoras.PrinterSettings.PrinterName)
                        rkSoftware.Close()
                        ImpresorasDef.Cocina = Impresoras.PrinterSettings.PrinterName
                    End If
                    RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, TextoCocina)
                End If
            Else
                RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Cocina, TextoCocina)

            End If
            If Err.Number <> 0 Then
                MsgBox("NO SE HA PODIDO IMPRIMIR EL TICKET DE COCINA. LOS CONCEPTOS FIGURAN COMO ENVIADOS", MsgBoxStyle.Exclamation)
            End If
            On Error GoTo 0




        End If
        ACocina.Dispose()
    End Sub

    ''' <summary>
    ''' An empty ticket only shows a warning; otherwise the ticket is printed, using the Detallado
    ''' setting, and focus returns to the form.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos. añada conceptos al ticket para poder imprimir", MsgBoxStyle.Exclamation)
        Else
            Me.PreImpresion = True
            ImprimirTicket(lstTicket, Ticket.Detallado)
            Me.Focus()
        End If
    End Sub
End Class
