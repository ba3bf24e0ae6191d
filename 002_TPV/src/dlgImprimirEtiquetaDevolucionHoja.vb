' Prints or previews sheets of labels from the shared BufferEtiqDevolucion list, using a label
' layout chosen by code. Setting lbNEtiqueta, either from the registry on load or from
' dlgConfigEtiqueta, reloads the sheet grid, margins, spacing and paper name from the Etiquetas
' table. Print and preview both check the starting cell, copy the entries into BufferEtiq2 shifted
' by that cell, and count the sheets. The Documento events then draw each sheet, reading field
' positions from DetalleEtiquetas and field text through TextoCampo. Printing saves the chosen
' format code back to the registry.
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing.Font

Public Class dlgImprimirEtiquetaDevolucionHoja
    Inherits System.Windows.Forms.Form

    Private Impresora As String

    ''' <summary>
    ''' Scale factor applied to every layout coordinate before drawing, so a summed position of 10
    ''' becomes 39.4 drawing units.
    ''' </summary>
    Private Const APulgada As Double = 3.94
    Private TextoFuente As String
    ''' <summary>
    ''' Number of grid cells to fill, including the blank cells before the starting one; NHojas and
    ''' NHoja come from it.
    ''' </summary>
    Private NEtiquetas As Integer
    Private NLineas As Integer
    Private NEtiqueta As Integer
    Private NHojas As Integer
    Private NHoja As Integer
    Private Filas As Integer
    Private Columnas As Integer
    Private MargenX As Double
    Private MargenY As Double
    Private EtiquetaX As Double
    Private EtiquetaY As Double
    Private SeparacionY As Double
    Private SeparacionX As Double
    Private TextoPapel As String
    ''' <summary>
    ''' Entries placed by absolute cell index across all sheets, so cell 0 is the top-left of the
    ''' first sheet; slots before the starting cell stay empty.
    ''' </summary>
    Dim BufferEtiq2(0) As EtiqDevolucion

    ''' <summary>
    ''' Set by the caller before the form is shown; either flag changes the title and how NEtiquetas
    ''' is counted.
    ''' </summary>
    Public mailing As Boolean
    Public proveedor As Boolean

    Private Sub dlgImprimirEtiquetas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ClaveAbierta As RegistryKey

        ' Filling lbNEtiqueta here fires lbNEtiqueta_TextChanged, which loads Filas and Columnas
        ' before any validation uses them. Creating the key when it is missing lets btnImprimir
        ' open it for writing later.
        ClaveAbierta = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\EtiquetaDevolucionHoja", True)
        If ClaveAbierta Is Nothing Then ClaveAbierta = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\EtiquetaDevolucionHoja")
        If Not ClaveAbierta Is Nothing Then
            lbNEtiqueta.Text = ClaveAbierta.GetValue("NEtiqueta", "")
        End If
        ClaveAbierta.Close()

        ClaveAbierta = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
        If ClaveAbierta Is Nothing Then ClaveAbierta = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        If Not ClaveAbierta Is Nothing Then
            ' An empty printer name makes btnImprimir refuse to print.
            Impresora = ClaveAbierta.GetValue("ImpresoraEtiq", "")
        End If
        ClaveAbierta.Close()

        If mailing = True Then Me.Text = "Imprimir etiquetas mailing"
        If proveedor = True Then Me.Text = "Imprimir etiqueta de proveedor"

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Dim ClaveAbierta As RegistryKey

        If lbNEtiqueta.Text = "" Then
            MsgBox("No se ha indicado el formato de etiqueta para la impresion", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Impresora = "" Then
            MsgBox("Debe seleccionar una impresora para imprimir las etiquetas", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' OrElse stops at empty text, so the numeric comparisons never see "". The start must fall
        ' inside one sheet, from 1 to Filas*Columnas.
        If txtEtiquetaInicio.Text = "" OrElse txtEtiquetaInicio.Text = 0 OrElse txtEtiquetaInicio.Text > Filas * Columnas Then
            MsgBox("Debe introducir el número de etiqueta válido a partir del cual se imprimirá", MsgBoxStyle.Exclamation)
            txtEtiquetaInicio.Focus()
            Exit Sub
        End If

        ClaveAbierta = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPVTC\\EtiquetaDevolucionHoja", True)
        ClaveAbierta.SetValue("NEtiqueta", lbNEtiqueta.Text)
        ClaveAbierta.Close()

        If mailing = True Or proveedor = True Then
            ' With 4 buffered entries and a start of 3, this gives 3 + 2 = 5, the highest
            ' BufferEtiq2 index used.
            NEtiquetas = BufferEtiqDevolucion.Length - 1 + CDbl(txtEtiquetaInicio.Text) - 1
        Else
            NEtiquetas = CInt(txtEtiquetaInicio.Text)
        End If
        ' Both counts are ceilings: 25 labels on a 3 by 8 sheet give Fix(25/24) = 1, plus 1 for
        ' the remainder, so 2 sheets.
        NLineas = Fix(NEtiquetas / Columnas) + IIf((NEtiquetas Mod Columnas) = 0, 0, 1)
        NHojas = Fix(NEtiquetas / (Columnas * Filas)) + IIf((NEtiquetas Mod (Columnas * Filas)) = 0, 0, 1)

        ReDim BufferEtiq2(NEtiquetas)
        For NEtiqueta As Integer = 0 To BufferEtiqDevolucion.Length - 1
            ' Shifts each entry by start-1; with start 3, entry 0 lands in slot 2, leaving slots 0
            ' and 1 empty.
            BufferEtiq2(NEtiqueta + CDbl(txtEtiquetaInicio.Text) - 1) = BufferEtiqDevolucion(NEtiqueta)
        Next

        Documento.PrinterSettings.PrinterName = Impresora

        ' Buscamos la papelera
        Dim Papel As PaperSize = Nothing
        ' Chooses the printer paper size whose name matches the one stored with the layout; if
        ' none matches, the printer's default size is used.
        For Fila As Integer = 0 To Documento.PrinterSettings.PaperSizes.Count - 1
            If Documento.PrinterSettings.PaperSizes(Fila).PaperName = TextoPapel Then
                Papel = Documento.PrinterSettings.PaperSizes(Fila)
                Exit For
            End If
        Next
        If Not Papel Is Nothing Then Documento.DefaultPageSettings.PaperSize = Papel Else Documento.DefaultPageSettings.PaperSize = Documento.PrinterSettings.DefaultPageSettings.PaperSize

        ' Raises BeginPrint and then PrintPage once per sheet until HasMorePages is False.
        Documento.Print()

    End Sub

    ''' <summary>
    ''' Maps a field name stored in DetalleEtiquetas to the matching property of the entry in cell
    ''' NEtiqueta. An unknown name matches no Case, so the function returns Nothing.
    ''' </summary>
    Private Function TextoCampo(ByVal Campo As String, ByVal NEtiqueta As Integer) As String

        Select Case Campo
            Case "Razon social"
                Return BufferEtiq2(NEtiqueta).RazonSocial
            Case "Direccion"
                Return BufferEtiq2(NEtiqueta).Direccion
            Case "Codigo Postal"
                Return BufferEtiq2(NEtiqueta).CPostal
            Case "Poblacion"
                Return BufferEtiq2(NEtiqueta).Poblacion
            Case "Provincia"
                Return BufferEtiq2(NEtiqueta).Provincia
            Case "Nº Autorizacion"
                Return BufferEtiq2(NEtiqueta).NAutorizacion
        End Select

    End Function

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        Dim dlgConfigEtiq As New dlgConfigEtiqueta

        dlgConfigEtiq.Owner = Me
        dlgConfigEtiq.ShowDialog()
        If dlgConfigEtiq.Ok = True Then
            ' Changing the label text reloads the layout through lbNEtiqueta_TextChanged.
            lbNEtiqueta.Text = dlgConfigEtiq.NEtiqueta
        End If
        dlgConfigEtiq.Dispose()
    End Sub

    Private Sub lbNEtiqueta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbNEtiqueta.TextChanged
        Dim ds As New DataSet

        ' Quotes in the code are doubled so the value stays inside the SQL string literal.
        ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(lbNEtiqueta.Text, "'", "''") & "'", ds, 20)
        If ds.Tables(0).Rows.Count > 0 Then
            lbEtiqueta.Text = ds.Tables(0).Rows(0).Item("Nombre")
        End If

        ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(lbNEtiqueta.Text, "'", "''") & "'", ds, 20)
        If ds.Tables(0).Rows.Count > 0 Then
            MargenX = ExtraeCampo(ds.Tables(0).Rows(0).Item("MargenX"), 0, "dd/MM/yy")
            MargenY = ExtraeCampo(ds.Tables(0).Rows(0).Item("MargenY"), 0, "dd/MM/yy")
            EtiquetaX = ExtraeCampo(ds.Tables(0).Rows(0).Item("EtiquetaX"), 0, "dd/MM/yy")
            EtiquetaY = ExtraeCampo(ds.Tables(0).Rows(0).Item("EtiquetaY"), 0, "dd/MM/yy")
            Filas = ExtraeCampo(ds.Tables(0).Rows(0).Item("Filas"), 0, "dd/MM/yy")
            Columnas = ExtraeCampo(ds.Tables(0).Rows(0).Item("Columnas"), 0, "dd/MM/yy")
            SeparacionY = ExtraeCampo(ds.Tables(0).Rows(0).Item("SeparacionY"), 0, "dd/MM/yy")
            SeparacionX = ExtraeCampo(ds.Tables(0).Rows(0).Item("SeparacionX"), 0, "dd/MM/yy")
            ' If the layout has no paper name, the first paper size of the printer is passed as
            ' the fallback.
            TextoPapel = ExtraeCampo(ds.Tables(0).Rows(0).Item("Papel"), Documento.PrinterSettings.PaperSizes(0).PaperName, "dd/MM/yy")
        End If


    End Sub

    Private Sub Documento_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Documento.BeginPrint
        ' Both preview and print reuse Documento, so every run must start again from sheet 0.
        NHoja = 0
    End Sub

    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Documento.PrintPage
        Dim Cadena As String
        Dim ds As DataSet
        Dim PuntoX As Integer
        Dim PuntoY As Integer
        Dim PosX As Integer
        Dim PosY As Integer
        Dim TextoCadena As String = Nothing
        Dim TextoPrevio As String
        Dim Fuente As Font

        Dim NEtiquetasH As Integer

        ' The last sheet holds only the remainder: with 25 labels and 24 per sheet, sheet 1 gets
        ' 25 - 24 = 1.
        If NHoja = NHojas - 1 Then
            NEtiquetasH = NEtiquetas - NHoja * Filas * Columnas
        Else
            NEtiquetasH = Columnas * Filas
        End If

        For Orden As Integer = 0 To NEtiquetasH - 1
            ' Cell 4 on a 3-column grid falls in column 1, row 1.
            PuntoX = Orden Mod Columnas
            PuntoY = Fix(Orden / Columnas) Mod Filas
            ' The field layout is fetched again for each cell, and every row draws one field of
            ' that cell.
            ConsultaSQL("SELECT Indice,Nombre,PosX,PosY,Fuente,TextoPrevio FROM DetalleEtiquetas WHERE Codigo='" & Replace(lbNEtiqueta.Text, "'", "''") & "'", ds, 20)
            For Each drwRegistro As DataRow In ds.Tables(0).Rows
                Cadena = ExtraeCampo(drwRegistro.Item("Nombre"), "", "dd/MM/yy")
                PosX = ExtraeCampo(drwRegistro.Item("PosX"), 0, "dd/MM/yy")
                PosY = ExtraeCampo(drwRegistro.Item("PosY"), 0, "dd/MM/yy")

                Try
                    ' On the first sheet, cells before the starting one get no prefix text, so
                    ' skipped cells stay blank.
                    TextoPrevio = IIf(NHoja = 0 And Orden < CInt(CDbl(txtEtiquetaInicio.Text) - 1), "", ExtraeCampo(drwRegistro.Item("TextoPrevio"), "", "dd/MM/yy"))
                Catch
                End Try

                ' Fonts are stored as "name;size"; if parsing fails, the form's own font is used.
                Fuente = LeerFuente(ExtraeCampo(drwRegistro.Item("Fuente"), TextoFuente, "dd/MM/yy"))
                If Fuente Is Nothing Then Fuente = Me.Font


                TextoCadena = TextoPrevio & TextoCampo(Cadena, NHoja * Columnas * Filas + Orden)
                ' The position adds the margin, the field offset and whole label widths plus gaps.
                ' For example, column 1 with margin 10, PosX 2, gap 3 and width 60 gives
                ' (10+2+3+60)*3.94 = 295.5.
                e.Graphics.DrawString(TextoCadena, Fuente, Brushes.Black, CSng((MargenX + PosX + PuntoX * SeparacionX + PuntoX * EtiquetaX) * APulgada), CSng((MargenY + PosY + PuntoY * EtiquetaY + PuntoY * SeparacionY) * APulgada), New StringFormat)
                ' Only fonts created by LeerFuente are disposed; the form keeps ownership of
                ' Me.Font.
                If Fuente IsNot Me.Font Then Fuente.Dispose()
            Next
            ' Runs for every cell, so the value set by the last cell counts. Another page is
            ' requested only when the bottom-right cell of a sheet that is not the last one has
            ' been drawn.
            If PuntoY = Filas - 1 And PuntoX = Columnas - 1 And NHoja <> NHojas - 1 Then
                e.HasMorePages = True
                NHoja = NHoja + 1
            Else
                e.HasMorePages = False
            End If
        Next
    End Sub

    Private Function LeerFuente(ByVal Texto As String) As Font
        Try
            Dim Puntero As Integer
            Puntero = InStr(Texto, ";")
            ' For "Arial;12" the text splits at the semicolon; a non-numeric size becomes 10. Text
            ' with no semicolon makes Mid get a negative length and throw, so the function returns
            ' Nothing.
            LeerFuente = New Font(Mid(Texto, 1, Puntero - 1), CDbl(IIf(IsNumeric(Mid(Texto, Puntero + 1)), Mid(Texto, Puntero + 1), "10")))
        Catch ex As System.Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Repeats the print checks and counting, but uses the printer from ImpresorasDef and shows the
    ''' result in the preview dialog instead of printing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevisualizar.Click
        Dim ds As New DataSet

        If lbNEtiqueta.Text = "" Then
            MsgBox("No se ha indicado el formato de etiqueta para la impresion", MsgBoxStyle.Information)
            Exit Sub
        End If

        If txtEtiquetaInicio.Text = "" OrElse txtEtiquetaInicio.Text = 0 OrElse txtEtiquetaInicio.Text > Filas * Columnas Then
            MsgBox("Debe introducir el número de etiqueta válido a partir del cual se imprimirá", MsgBoxStyle.Exclamation)
            txtEtiquetaInicio.Focus()
            Exit Sub
        End If

        If mailing = True Or proveedor = True Then
            NEtiquetas = BufferEtiqDevolucion.Length - 1 + CDbl(txtEtiquetaInicio.Text) - 1
        Else
            NEtiquetas = CInt(txtEtiquetaInicio.Text)
        End If
        NLineas = Fix(NEtiquetas / Columnas) + IIf((NEtiquetas Mod Columnas) = 0, 0, 1)
        NHojas = Fix(NEtiquetas / (Columnas * Filas)) + IIf((NEtiquetas Mod (Columnas * Filas)) = 0, 0, 1)

        ReDim BufferEtiq2(NEtiquetas)
        For NEtiqueta As Integer = 0 To BufferEtiqDevolucion.Length - 1
            BufferEtiq2(NEtiqueta + CDbl(txtEtiquetaInicio.Text) - 1) = BufferEtiqDevolucion(NEtiqueta)
        Next

        pdImpresora.PrinterSettings = New PrinterSettings
        Try
            ' Any failure while setting up or showing the preview is reported in a message box
            ' instead of being raised.
            Documento.PrinterSettings.PrinterName = ImpresorasDef.ImpresoraEtiq

            ' Asignamos el documento correcto
            ppdImpresion.Document = Documento

            ' Actualizamos la previsualización
            ppdImpresion.Refresh()
            ppdImpresion.ShowInTaskbar = False
            ppdImpresion.WindowState = FormWindowState.Maximized
            ppdImpresion.StartPosition = FormStartPosition.CenterScreen
            ' Mostramos la ventana de previsualización
            ppdImpresion.ShowDialog()
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub txtEtiquetaInicio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaInicio.TextChanged
        ' Passes the start-cell box to the shared FormatoTextBox routine with argument 1 on every
        ' edit.
        FormatoTextBox(sender, 1)
    End Sub
End Class
