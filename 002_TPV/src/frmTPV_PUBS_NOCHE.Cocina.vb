' Sends the ticket items marked for the kitchen to a kitchen printer, and prints the ticket.
' btnACocina_Click gathers the qualifying items into a DataSet and shows it in dlgACocina. If the
' user accepts, it marks those items as sent, saves the ticket with GuardarTicket, builds a
' fixed-width text slip and sends it raw to the printer in ImpresorasDef.Cocina. If no kitchen
' printer is set, it asks for one and stores the choice in the registry. btnImprimir_Click
' delegates printing to ImprimirTicket.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form


#Region " Declaraciones "

#End Region

    Private Sub btnACocina_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' With an empty ticket there is nothing to send, so no dialog is built.
        If lstTicket.Items.Count <= 0 Then Exit Sub
        Dim f As dlgACocina
        Dim TmpDS As New DataSet
        Dim Campos As String
        Dim RowCamp As DataRow
        Dim ItemArt As System.Windows.Forms.ListViewItem
        Dim RowCoc As DataRow
        Dim ConceptoCoc As String
        Dim CantidadCoc As String

        f = New dlgACocina
        f.Owner = Me
        ' The dialog grid binds to this two-column string table once it has rows.
        f.DatosCocina = New DataSet()
        f.DatosCocina.Tables.Add("ACocina")
        Dim TmpCol As System.Data.DataColumn
        TmpCol = f.DatosCocina.Tables("ACocina").Columns.Add("Cantidad", System.Type.GetType("System.String"))
        TmpCol.Caption = "Cantidad"
        TmpCol = Nothing
        TmpCol = f.DatosCocina.Tables("ACocina").Columns.Add("Concepto", System.Type.GetType("System.String"))
        TmpCol.Caption = "Concepto"
        TmpCol = Nothing

        Dim en As IEnumerator = lstTicket.Items.GetEnumerator
        While en.MoveNext 'Recorremos los artículos del ticket
            ItemArt = en.Current
            ' Subitem 4 holds the article code; quotes are doubled so a code containing an
            ' apostrophe stays inside the SQL literal.
            ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(ItemArt.SubItems(4).Text, "'", "''") & "'", TmpDS)
            If TmpDS.Tables(0).Rows.Count > 0 Then
                Dim en_rowCamp As IEnumerator = TmpDS.Tables(0).Rows.GetEnumerator
                While en_rowCamp.MoveNext 'Recorremos los campos extra en la tabla Articulos
                    RowCamp = en_rowCamp.Current
                    ' An item qualifies only if its article's ACocina flag is true (a null reads
                    ' as False) and subitem 9 still reads "No", meaning it has not been sent yet.
                    If ExtraeCampo(RowCamp("ACocina"), False, "dd/MM/yy") And ItemArt.SubItems(9).Text = "No" Then
                        RowCoc = f.DatosCocina.Tables("ACocina").NewRow()
                        ' The quantity is parsed from the item text and stored as text, because
                        ' the column is a String.
                        RowCoc("Cantidad") = CInt(TextoNumerico(ItemArt.Text, "0", -1))
                        ' The concept is cut to 34 characters to fit the slip's concept column.
                        RowCoc("Concepto") = Mid(ItemArt.SubItems(1).Text, 1, 34)
                        f.DatosCocina.Tables("ACocina").Rows.Add(RowCoc)
                    End If
                End While
                en_rowCamp = Nothing
            End If
        End While
        en = Nothing

        ' If no item qualifies, the user is told and nothing is shown, marked or printed.
        If f.DatosCocina.Tables("ACocina").Rows.Count > 0 Then
            f.dgCocina.SetDataBinding(f.DatosCocina, "ACocina")

            f.ShowDialog()
        Else
            MsgBox("No hay conceptos para pasar a cocina", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Marking, saving and printing happen only when the dialog was accepted.
        If f.Aceptar = True Then

            'Recorremos los artículos del ticket para marcarlos como pasados a cocina
            Dim en3 As IEnumerator = lstTicket.Items.GetEnumerator
            While en3.MoveNext
                ItemArt = en3.Current
                ' The same test as the first pass is used, so the items marked here match the rows
                ' collected there.
                ConsultaSQL("SELECT ACocina FROM Articulos WHERE CodArticulo='" & Replace(ItemArt.SubItems(4).Text, "'", "''") & "'", TmpDS)
                If TmpDS.Tables(0).Rows.Count > 0 Then
                    Dim en_campo As IEnumerator = TmpDS.Tables(0).Rows.GetEnumerator
                    While en_campo.MoveNext 'Recorremos los campos extra en la tabla Articulos
                        RowCamp = en_campo.Current
                        If ExtraeCampo(RowCamp("ACocina"), False, "dd/MM/yy") And ItemArt.SubItems(9).Text = "No" Then
                            ItemArt.BackColor = Color.FromArgb(-96)
                            ' Setting "Si" excludes this item from later sends, because the test
                            ' requires "No".
                            ItemArt.SubItems(9).Text = "Si" 'Artículo pasado a cocina
                        End If
                    End While
                    en_campo = Nothing
                End If
            End While
            en3 = Nothing


            'Guardamos el ticket con los que pasamos a cocina
            GuardarTicket()


            ' The header keeps the table and waiter button texts from a fixed character position
            ' onward. It ends with a 40-dash rule.
            Campos = "MESA: " & Mid(btnMesa.Text, 15) & vbNewLine & "CAMARERO: " & _
                Mid(btnVendedor.Text, 18) & vbNewLine & "FECHA / HORA: " & Format(Now, "dd/MM/yy HH:mm") & vbNewLine & " " & vbNewLine & "CANT. CONCEPTO                          " & vbNewLine & "----------------------------------------" & vbNewLine


            Dim en_rowCamp3 As IEnumerator = f.DatosCocina.Tables("ACocina").Rows.GetEnumerator
            While en_rowCamp3.MoveNext 'Recorremos los conceptos que pasan a cocina
                RowCoc = en_rowCamp3.Current
                ' Each row is 4 + 1 + 34 + 1 = 40 characters, matching the rule width. For
                ' example, quantity 2 becomes "2" padded to 4 characters, then a space, then the
                ' padded concept, then a space.
                CantidadCoc = ExtraeCampo(RowCoc("Cantidad"), 0, "dd/MM/yy")
                CantidadCoc = RellenaCar(CantidadCoc, 4, " ")
                Campos = Campos & CantidadCoc & " "
                ConceptoCoc = Mid(ExtraeCampo(RowCoc("Concepto"), "", "dd/MM/yy"), 1, 34)
                ConceptoCoc = RellenaCar2(ConceptoCoc, 34, " ")
                Campos = Campos & ConceptoCoc & " "
            End While
            en_rowCamp3 = Nothing

            Campos = Campos & "----------------------------------------" & vbNewLine
            ' Seven blank lines feed paper after the slip.
            Campos = Campos & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine & " " & vbNewLine
            ' Accents are stripped because the text goes to the printer as raw bytes.
            Campos = QuitarAcentos(Campos)
            ' When a cutter is configured, the four trimmed settings are converted to numbers and
            ' appended as control characters.
            If Ticket.Cortador Then Campos = Campos & Chr(CInt(Trim(Ticket.Corta1))) & Chr(CInt(Trim(Ticket.Corta2))) & Chr(CInt(Trim(Ticket.Corta3))) & Chr(CInt(Trim(Ticket.Corta4)))

            Err.Number = 0
            ' From here on, any registry or printing error is trapped and reported after the send.
            On Error Resume Next
            ' With no default kitchen printer, the user picks one. If they cancel, nothing is
            ' printed and no message appears.
            If IsNothing(ImpresorasDef.Cocina) Then
                Impresoras.PrinterSettings = New System.Drawing.Printing.PrinterSettings
                MsgBox("NO HAY UNA IMPRESORA DE COCINA PREDETERMINADA, SELECCIONELA PARA IMPRIMIR EL TICKET", MsgBoxStyle.Information)
                If Impresoras.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim regKey As RegistryKey
                    ' The key is opened writable and created if it is missing.
                    regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)

                    If regKey Is Nothing Then regKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
                    If Not regKey Is Nothing Then
                        'Establece la impresora predeterminada
                        regKey.SetValue("Cocina", Impresoras.PrinterSettings.PrinterName)
                        regKey.Close()
                        ' Caching the name lets later sends skip the prompt.
                        ImpresorasDef.Cocina = Impresoras.PrinterSettings.PrinterName
                    End If
                    ' The slip is sent to the chosen printer even if the registry could not be
                    ' written.
                    RawPrinterHelper.SendStringToPrinter(Impresoras.PrinterSettings.PrinterName, Campos)
                End If
            Else
                RawPrinterHelper.SendStringToPrinter(ImpresorasDef.Cocina, Campos)
            End If
            ' Any error trapped since error handling was turned on is reported here.
            If Err.Number <> 0 Then MsgBox("NO SE HA PODIDO ENVIAR EL TICKET A COCINA: " & Err.Description, MsgBoxStyle.Exclamation)
            On Error GoTo 0
        End If
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' An empty ticket is refused with a message before any printing state changes.
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos. añada conceptos al ticket para poder imprimir", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        PreImpresion = True
        ImprimirTicket(lstTicket, Ticket.Detallado)
        ' Focus returns to the form after printing.
        Me.Focus()
    End Sub

End Class
