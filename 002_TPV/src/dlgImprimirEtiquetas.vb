' Shows the labels queued in the shared BufferEtiq array and prints them with a chosen
' label-format file. BufferEtiq always keeps one unused slot at the end, so a length of 1 means
' the list is empty and every loop stops at GetLength(0) - 2. The default format path and column
' count live under the current user's registry key, which Load creates if it is missing and the
' other handlers later reopen for writing. Each grid row's text is the entry's 1-based position in
' BufferEtiq, and removing rows relies on that.
Imports Microsoft.Win32

Public Class dlgImprimirEtiquetas

    Private Sub dlgImprimirEtiquetas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)

        Dim reg As RegistryKey

        ' The key is opened writable because it is created here when absent, so the later
        ' OpenSubKey calls in the print and browse handlers find an existing key.
        reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta", True)

        If reg Is Nothing Then
            reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta")
        End If

        If Not reg Is Nothing Then
            ' Defaults apply on first run: an empty format path and one column.
            lblRutaEtiqueta.Text = CStr(reg.GetValue("RutaEtiqueta", ""))
            txtColumnas.Text = CStr(reg.GetValue("ColumnasEtiqueta", "1"))
        End If
        reg.Close()

        Dim n As Integer, l As ListViewItem

        ' Only real entries are listed; the trailing empty slot is skipped.
        If BufferEtiq.GetLength(0) > 1 Then
            For n = 0 To BufferEtiq.GetLength(0) - 2
                ' The row text is the buffer index plus one, which btnQuitar_Click turns back into
                ' the array index.
                l = Tabla.Items.Add(CStr(n + 1))
                l.SubItems.Add(BufferEtiq(n).CodArticulo)
                l.SubItems.Add(BufferEtiq(n).Nombre)
                l.SubItems.Add(BufferEtiq(n).Talla)
                l = Nothing
            Next
        End If

        ' Nothing is selected yet, so removal stays off until Tabla_SelectedIndexChanged enables
        ' it.
        btnQuitar.Enabled = False

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click

        Me.Close()

    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Dim n As Integer, reg As RegistryKey, RutaEtiq As String

        If BufferEtiq.GetLength(0) <= 1 Then
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Dim fImprimirEtiq As New dlgImprFormEtiq
        fImprimirEtiq.Owner = Me

        ' The combo collects the saved default plus every distinct existing format path found in
        ' the buffer.
        If lblRutaEtiqueta.Text <> "" AndAlso IO.File.Exists(lblRutaEtiqueta.Text) Then
            fImprimirEtiq.cmbFormatoEtiq.Items.Add(lblRutaEtiqueta.Text)
        End If

        For n = 0 To BufferEtiq.GetLength(0) - 2
            If BufferEtiq(n).RutaEtiq <> "" AndAlso IO.File.Exists(BufferEtiq(n).RutaEtiq) Then
                ' FindStringExact returns -1 for a path not yet listed, and that is when it is
                ' added.
                fImprimirEtiq.cmbFormatoEtiq.SelectedIndex = fImprimirEtiq.cmbFormatoEtiq.FindStringExact(BufferEtiq(n).RutaEtiq)
                If fImprimirEtiq.cmbFormatoEtiq.SelectedIndex < 0 Then fImprimirEtiq.cmbFormatoEtiq.Items.Add(BufferEtiq(n).RutaEtiq)
            End If
        Next

        If fImprimirEtiq.cmbFormatoEtiq.Items.Count < 1 Then
            MsgBox("No se ha indicado el archivo de formato de etiqueta para la impresion", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf IO.File.Exists(lblRutaEtiqueta.Text) And fImprimirEtiq.cmbFormatoEtiq.Items.Count = 1 Then
            RutaEtiq = lblRutaEtiqueta.Text
        ElseIf fImprimirEtiq.ShowDialog = DialogResult.OK Then
            RutaEtiq = fImprimirEtiq.cmbFormatoEtiq.Text
        Else
            Exit Sub
        End If


        reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta", True)

        ' The current path and column text are saved before printing.
        reg.SetValue("RutaEtiqueta", lblRutaEtiqueta.Text)
        reg.SetValue("ColumnasEtiqueta", txtColumnas.Text)

        reg.Close()

        Dim StrTmp As String
        Dim Columnas As Integer = CInt(TextoNumerico(txtColumnas.Text, "1", -1))
        Dim Columna As Integer = 0
        Dim Unidades As Integer = 0


        StrTmp = ""
        For n = 0 To BufferEtiq.GetLength(0) - 2

            ' Runs of the same article code cycle Columna through 1..Columnas, and printing
            ' happens only on 1. With Columnas = 3, five copies in a row give 1, 2, 3, 1, 2, so
            ' the first and fourth are printed.
            If StrTmp = BufferEtiq(n).CodArticulo Then
                If Columna < Columnas Then
                    Columna += 1
                Else
                    Columna = 1
                End If
            Else
                Columna = 1
            End If
            StrTmp = BufferEtiq(n).CodArticulo
            If (Columna <= 1) Then

                ' Only entries for the chosen format are printed; an entry with no format of its
                ' own counts as using the saved default.
                If (RutaEtiq = BufferEtiq(n).RutaEtiq) Or (BufferEtiq(n).RutaEtiq = "" And RutaEtiq = lblRutaEtiqueta.Text) Then
                    ImprimirEtiqueta(BufferEtiq(n).CodArticulo, _
                                       BufferEtiq(n).Familia, _
                                       BufferEtiq(n).Marca, _
                                       BufferEtiq(n).Nombre, _
                                       BufferEtiq(n).Descripcion, _
                                       BufferEtiq(n).RefFab, _
                                       BufferEtiq(n).CodPropio, _
                                       BufferEtiq(n).CosteSinIva, _
                                       BufferEtiq(n).CosteIvaInc, _
                                       BufferEtiq(n).TipoIvaCompra, _
                                       BufferEtiq(n).BeneficioPor, _
                                       BufferEtiq(n).Beneficio, _
                                       BufferEtiq(n).PrecioSinIva, _
                                       BufferEtiq(n).PVP, _
                                       BufferEtiq(n).TipoIvaVenta, _
                                       BufferEtiq(n).PVP1, _
                                       BufferEtiq(n).PVP2, _
                                       BufferEtiq(n).PVP3, _
                                       BufferEtiq(n).GrupoTallas, _
                                       BufferEtiq(n).NomGrupoTallas, _
                                       BufferEtiq(n).Talla, _
                                       BufferEtiq(n).DescTalla, _
                                       RutaEtiq, _
                                       BufferEtiq(n).CodBarras)
                    Application.DoEvents()
                End If
            End If
            ' Every entry processed, printed or not, counts toward a one-second pause after each
            ' ten.
            Unidades += 1
            If Unidades >= 10 Then
                Unidades = 0
                System.Threading.Thread.Sleep(1000)
            End If
        Next

    End Sub


    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        If Tabla.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        If MsgBox("¿Desea quitar de la lista las etiquetas seleccionadas?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            While Tabla.SelectedItems.Count > 0
                ' Each selected row is marked in the buffer through its 1-based number before the
                ' row is removed, so the index stays valid while rows disappear.
                BufferEtiq(CInt(Tabla.SelectedItems(0).Text) - 1).CodArticulo = "#ELIMINADO#"
                Tabla.Items.Remove(Tabla.SelectedItems(0))
            End While

            ' TmpEtiq starts with one slot and grows by one after each kept entry, so it ends with
            ' the same trailing empty slot BufferEtiq expects.
            Dim TmpEtiq(0) As Etiq, n As Integer

            For n = 0 To BufferEtiq.GetLength(0) - 2
                If BufferEtiq(n).CodArticulo <> "#ELIMINADO#" Then
                    TmpEtiq(TmpEtiq.GetLength(0) - 1) = BufferEtiq(n)
                    ReDim Preserve TmpEtiq(TmpEtiq.GetLength(0))
                End If
            Next

            ' BufferEtiq is resized to the compacted length, trailing slot included, and then
            ' refilled from TmpEtiq.
            ReDim BufferEtiq(TmpEtiq.GetLength(0) - 1)

            For n = 0 To TmpEtiq.GetLength(0) - 2
                BufferEtiq(n) = TmpEtiq(n)
            Next

            ' Rows are renumbered so their text matches the new buffer positions again.
            For n = 0 To Tabla.Items.Count - 1
                Tabla.Items(n).Text = CStr(n + 1)
            Next

        End If

    End Sub

    Private Sub btnBorrarBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarBuffer.Click

        If MsgBox("¿Desea borrar todas las etiquetas de la lista?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' One empty slot is the empty-list state the other handlers test for.
            ReDim BufferEtiq(0)
            Tabla.Items.Clear()
        End If

    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count > 0 Then
            btnQuitar.Enabled = True
        Else
            btnQuitar.Enabled = False
        End If
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click

        If AbrirArchivo.ShowDialog() = DialogResult.OK Then
            lblRutaEtiqueta.Text = AbrirArchivo.FileName
            ' A missing file stays shown in the label, but the registry is not updated.
            If Not IO.File.Exists(lblRutaEtiqueta.Text) Then
                MsgBox("El archivo de formato de etiqueta no existe", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            Dim reg As RegistryKey

            reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Etiqueta", True)

            reg.SetValue("RutaEtiqueta", lblRutaEtiqueta.Text)
            reg.SetValue("ColumnasEtiqueta", txtColumnas.Text)
            reg.Close()
        End If
    End Sub

    Private Sub txtColumnas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColumnas.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

End Class
