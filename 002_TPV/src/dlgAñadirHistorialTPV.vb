''' <summary>
''' Dialog that collects a history entry with an optional treatment for a point-of-sale client. The
''' caller sets NCliente, NTratamiento and NomTratamiento before showing it. On load, the combo is
''' filled from the Tratamientos table, with "&lt;Ninguno&gt;" at index 0, and the given name is
''' preselected. Accept requires a concept, then writes the chosen treatment's code and name back
''' into the public fields for the caller to read. Modify opens the treatment editor and rebuilds
''' the list afterwards, keeping the same treatment selected.
''' </summary>
Public Class dlgAñadirHistorialTPV
    ''' <summary>
    ''' Only used here to pass the client on to the treatment editor.
    ''' </summary>
    Public NCliente As String
    Public NTratamiento As String
    Public NomTratamiento As String

    Private Sub dlgAñadirHistorial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dsResultados As DataSet
        dsResultados = New DataSet
        Dim R As DataRow
        ConsultaSQL("SELECT Descripcion FROM Tratamientos ORDER BY Descripcion", dsResultados)
        cmbTratamiento.Items.Add("<Ninguno>")
        For Each R In dsResultados.Tables(0).Rows
            cmbTratamiento.Items.Add(ExtraeCampo(R("Descripcion"), "", "dd/MM/yy"))
        Next

        cmbTratamiento.SelectedIndex = 0
        If NTratamiento <> "" Then
            ' FindStringExact returns -1 when the name is not in the list, which the check below
            ' turns into "<Ninguno>".
            cmbTratamiento.SelectedIndex = cmbTratamiento.FindStringExact(NomTratamiento)
        End If
        If cmbTratamiento.SelectedIndex < 0 Then
            cmbTratamiento.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Dim dsRS As DataSet

        If txtConcepto.Text = "" Then
            MsgBox("El concepto no puede estar en blanco", MsgBoxStyle.Information)
            Exit Sub
        End If

        dsRS = New DataSet
        ' Single quotes are doubled so that a description containing an apostrophe stays inside
        ' the SQL literal; "<Ninguno>" normally matches no row, so NTratamiento becomes "0".
        ConsultaSQL("SELECT cdTratamiento FROM Tratamientos WHERE  Descripcion='" & Replace(cmbTratamiento.Text, "'", "''") & "'", dsRS)
        If dsRS.Tables(0).Rows.Count > 0 Then
            NTratamiento = CStr(ExtraeCampo(dsRS.Tables(0).Rows(0).Item("cdTratamiento"), 0, "dd/MM/yy"))
        Else
            NTratamiento = "0"
        End If

        ' Index 0 is "<Ninguno>", so the name is cleared there even though the code has already
        ' been set.
        If cmbTratamiento.SelectedIndex > 0 Then
            NomTratamiento = cmbTratamiento.Text
        Else
            NomTratamiento = ""
        End If
        ' The OK result is what tells the caller to read the fields; Cancel closes without setting
        ' it.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtConcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConcepto.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtComentario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComentario.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        Dim dlgTrat As dlgTratamientosTPV
        Dim dsResultados As DataSet
        Dim R As DataRow

        dlgTrat = New dlgTratamientosTPV
        dlgTrat.Owner = Me
        dlgTrat.NCliente = NCliente
        dsResultados = New DataSet
        ConsultaSQL("SELECT cdTratamiento FROM Tratamientos WHERE Descripcion='" & Replace(cmbTratamiento.Text, "'", "''") & "'", dsResultados)
        cmbTratamiento.Items.Add("<Ninguno>")
        ' Remembers the code of the current selection before the editor runs, so the same
        ' treatment can be reselected after the reload.
        If dsResultados.Tables(0).Rows.Count > 0 Then
            NTratamiento = CStr(ExtraeCampo(dsResultados.Tables(0).Rows(0).Item("cdTratamiento"), "", "dd/MM/yy"))
        Else
            NTratamiento = ""
        End If

        dlgTrat.ShowDialog()
        ' Rebuilt because the editor may have added, renamed or removed treatments.
        cmbTratamiento.Items.Clear()
        cmbTratamiento.Items.Add("<Ninguno>")

        ConsultaSQL("SELECT cdTratamiento,descripcion FROM Tratamientos ORDER BY Nombre", dsResultados)
        For Each R In dsResultados.Tables(0).Rows
            cmbTratamiento.Items.Add(ExtraeCampo((R("descripcion")), "", "dd/MM/yy"))
            ' If the remembered treatment no longer exists, nothing is selected here and the
            ' fallback below picks "<Ninguno>".
            If ExtraeCampo((R("cdTratamiento")), "", "dd/MM/yy") = NTratamiento Then
                cmbTratamiento.SelectedIndex = cmbTratamiento.FindStringExact(CStr(ExtraeCampo((R("descripcion")), "", "dd/MM/yy")))
            End If
        Next

        If cmbTratamiento.SelectedIndex < 0 Then
            cmbTratamiento.SelectedIndex = 0
        End If
    End Sub

    Private Sub dlgAñadirTratamiento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is handed to SendEnter, and Escape acts like Cancel.
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        End If
    End Sub

End Class
