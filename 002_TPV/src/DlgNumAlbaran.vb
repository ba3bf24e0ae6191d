' Dialog that asks for a new delivery-note number, built from the series label, the selected year
' and the typed digits. Accepting checks that the number is filled in, is 8 characters long, has a
' series listed in SeriesAlbaranes and, if it differs from the current number in lblNumero, is not
' used in AlbaranesS in either database. The caller reads Aceptar and NAlbaran after the dialog
' closes.
Partial Public Class dlgNumAlbaran
    Public Aceptar As Boolean = False
    Dim Bloquear As Boolean = False
    Public NAlbaran As String = ""

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim DS As New DataSet

        ' The value is set before validation, so NAlbaran keeps the rejected attempt when
        ' validation fails; for example, "A" & "24" & "00123" gives "A2400123".
        NAlbaran = lblSerie.Text & cmbAño.SelectedItem & txtNumero.Text

        If txtNumero.Text = "" Then
            MsgBox("El campo Nº Nuevo no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtNumero)
            Exit Sub
        End If

        ' The length covers the whole composed value (1 series + 2 year + 5 digits), not only
        ' txtNumero.
        If Len(NAlbaran) <> 8 Then
            MsgBox("El campo Nº Nuevo de albarán debe tener una longitud de 8 caracteres: " & vbCrLf & "1 de la serie, 2 del año y 5 numeros identificativos", MsgBoxStyle.Information)
            SetFocus2(txtNumero)
            Exit Sub
        End If

        ' The series is the first character of the composed number, and quotes are doubled for the
        ' SQL literal.
        ConsultaSQL("SELECT Serie FROM SeriesAlbaranes WHERE Serie='" & Replace(Mid(NAlbaran, 1, 1), "'", "''") & "'", DS)
        If DS.Tables(0).Rows.Count <= 0 Then
            MsgBox("No existe la serie de albaranes del número de albarán introducido", MsgBoxStyle.Information)
            SetFocus2(txtNumero)
            Exit Sub
        End If

        ' The duplicate check is skipped when the number is unchanged; the query excludes the
        ' current number in both databases.
        If lblNumero.Text <> NAlbaran Then
            'Comprueba que no exista el nuevo número de albarán en el año nuevo.
            ConsultaSQL("SELECT Codigo FROM AlbaranesS WHERE Codigo='" & Replace(NAlbaran, "'", "''") & "' AND Codigo<>'" & Replace(lblNumero.Text, "'", "''") & "' UNION " & _
                        "SELECT " & DataBaseTPV2 & "..AlbaranesS.Codigo FROM " & DataBaseTPV2 & "..albaranesS WHERE " & _
                        DataBaseTPV2 & "..AlbaranesS.Codigo='" & Replace(NAlbaran, "'", "''") & "' AND " & _
                        DataBaseTPV2 & "..AlbaranesS.Codigo<>'" & Replace(lblNumero.Text, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                MsgBox("El nuevo Nº de Albaran introducido ya está siendo utilizado por otra Albaran." & vbCrLf & _
                            "No se ha podido cambiar el Nº de Albarán", MsgBoxStyle.Information)
                SetFocus2(txtNumero)
                Exit Sub
            End If
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtNumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.TextChanged
        ' FormatoTextBox can change the text and raise TextChanged again; this flag stops that
        ' re-entry.
        If Bloquear Then
            Exit Sub
        End If
        Bloquear = True
        FormatoTextBox(sender, 1)
        Bloquear = False
    End Sub

    Private Sub dlgNumAlbaran_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

End Class
