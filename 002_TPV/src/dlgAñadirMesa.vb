' Dialog that validates a table's three-character code, its name and, when adding, its price list,
' before the caller may save it. Both text boxes pass through FormatoTextBox as they change, and
' Enter is forwarded to SendEnter. Pressing Aceptar runs the checks in order and stops at the
' first failure with a message. Only when every check passes is Aceptar set to True before
' closing, so Cancelar or closing the window leaves it False.
Imports System.Windows.Forms
Public Class dlgAñadirMesa
    ''' <summary>
    ''' Result flag for whoever opened the dialog; it becomes True only after all validations in
    ''' btnAceptar_Click succeed.
    ''' </summary>
    Public Aceptar As Boolean = False
    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim DsAux As New DataSet
        ' Parsed as (Len = 3) = False, so any length other than three is rejected; "12" (length 2)
        ' fails, "012" passes.
        If Len(txtCodigo.Text) = 3 = False Then
            MsgBox("EL CODIGO INTRODUCIDO NO ES CORRECTO, DEBE TENER 3 DIGITOS", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Len(txtNombre.Text) <= 0 Then
            MsgBox("EL NOMBRE NO PUEDE ESTAR EN BLANCO", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A price list is demanded only when the caption is exactly "Añadir Mesa", so other uses
        ' of the dialog may leave it unselected.
        If cmbPrecio.SelectedIndex < 0 And Me.Text = "Añadir Mesa" Then
            MsgBox("INDIQUE UNA LISTA DE PRECIOS VÁLIDA", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The duplicate-code query runs only while the code is editable and the price combo is
        ' shown; with a read-only code it is skipped.
        If txtCodigo.ReadOnly = False And cmbPrecio.Visible = True Then
            ConsultaSQL("SELECT * FROM Mesas WHERE CodMesa='" & Replace(txtCodigo.Text, "'", "''") & "'", DsAux)
            If DsAux.Tables(0).Rows.Count > 0 Then
                MsgBox("YA EXISTE UNA MESA CON EL MISMO CODIGO, CAMBIELO Y VUELVA A ACEPTAR", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' Name uniqueness is case-insensitive and ignores the row with this same code, so a table
        ' keeps its own name when edited; quotes are doubled for the SQL literal.
        ConsultaSQL("SELECT * FROM Mesas WHERE UPPER(Nombre)= UPPER('" & Replace(txtNombre.Text, "'", "''") & "') AND CodMesa<>'" & Replace(txtCodigo.Text, "'", "''") & "'", DsAux)
        If DsAux.Tables(0).Rows.Count > 0 Then
            MsgBox("YA EXISTE UNA MESA CON EL MISMO NOMBRE, CAMBIELO Y VUELVA A ACEPTAR", MsgBoxStyle.Information)
            Exit Sub
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgAñadirMesa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub dlgAñadirMesa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
