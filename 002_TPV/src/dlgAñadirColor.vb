''' <summary>
''' Dialog for entering a color code and description in a group. The caller fills Colores with the
''' group's existing colors, with the code as item text and the description as SubItems(1). When
''' adding (Modificar False), the code must be three characters after trimming, and neither value
''' may already be in that list. When modifying, every check is skipped. Aceptar tells the caller
''' whether the dialog was accepted.
''' </summary>
Public Class dlgAñadirColor
    Inherits System.Windows.Forms.Form
    Public Aceptar As Boolean = False
    Public Colores As New ListView
    Public Modificar As Boolean = False

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not Me.Modificar Then
            ' Only the trimmed length is checked, not that the characters are digits: " 12 " trims
            ' to "12", length 2, and is rejected.
            If Len(Trim(txtCodigo.Text)) <> 3 Then
                MsgBox("El codigo de color debe tener 3 digitos", MsgBoxStyle.Information)
                SetFocus2(txtCodigo)
                Exit Sub
            End If
            ' Each row is tested for the code first and then for the description, and the first
            ' match stops validation with focus on the offending box. Comparisons are trimmed and
            ' case-sensitive.
            For i As Integer = 0 To Colores.Items.Count - 1
                If Trim(Colores.Items.Item(i).Text) = Trim(txtCodigo.Text) Then
                    MsgBox("Ya existe el codigo de color especificado en este grupo", MsgBoxStyle.Information)
                    SetFocus2(txtCodigo)
                    Exit Sub
                End If
                If Trim(Colores.Items.Item(i).SubItems(1).Text) = Trim(txtDescripcion.Text) Then
                    MsgBox("La descripción del color ya existe en otro color del Grupo", MsgBoxStyle.Information)
                    SetFocus2(txtDescripcion)
                    Exit Sub
                End If
            Next
        End If
        Me.Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Aceptar is left as it is, normally its initial False.
        Me.Close()
    End Sub

    Private Sub dlgAñadirColor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Si se pulsa Enter enviamos un TAB
        If e.KeyCode = Keys.Return Then SendEnter(Me)
    End Sub

    Private Sub dlgAñadirColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
