''' <summary>
''' Recoge un terminal para frmTerminales, que lo guarda. Al añadir (Modificar = False) el código
''' propuesto se puede cambiar y no puede estar ya en uso; aceptar queda a True sólo si pasa las
''' comprobaciones.
''' </summary>
Public Class dlgAñadirTerminal
    Public Aceptar As Boolean = False
    Public Modificar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Datos As New DataSet

        ' Los terminales se numeran con dos cifras ("01" a "99").
        If Len(txtCodigo.Text) <> 2 Or Not IsNumeric(txtCodigo.Text) Then
            MsgBox("El número de terminal debe tener dos cifras", MsgBoxStyle.Exclamation)
            SetFocus2(txtCodigo)
            Exit Sub
        End If
        If Trim(txtDescripcion.Text) = "" Then
            MsgBox("La descripción del terminal no puede estar en blanco", MsgBoxStyle.Exclamation)
            SetFocus2(txtDescripcion)
            Exit Sub
        End If
        If Not Modificar Then
            ConsultaSQL("SELECT NTerminal FROM lstTerminales WHERE NTerminal=@NTerminal", Datos, New SqlClient.SqlParameter("@NTerminal", txtCodigo.Text))
            If Datos.Tables(0).Rows.Count > 0 Then
                MsgBox("Ya existe un terminal con ese número", MsgBoxStyle.Exclamation)
                SetFocus2(txtCodigo)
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

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub dlgAñadirTerminal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub
End Class
