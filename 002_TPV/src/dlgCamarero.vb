''' <summary>
''' Shows the users from the Usuarios table, ordered by code, and stores the selected one's code and
''' name in CodVendedor and NomVendedor before closing. Cancelling clears both to empty strings.
''' Loading fills the list and preselects the first row. Enter in the list moves focus to Aceptar,
''' and a double-click accepts directly.
''' </summary>
Public Class dlgCamarero

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If lstVendedores.SelectedItems.Count > 0 Then
            ' Index 0 is Codigo and SubItems(1) is Nombre, matching the order in which the load
            ' handler adds them.
            CodVendedor = lstVendedores.SelectedItems.Item(0).Text
            NomVendedor = lstVendedores.SelectedItems.Item(0).SubItems(1).Text

        Else
            MsgBox("Debe seleccionar un usuario", MsgBoxStyle.Information)
            ' The dialog stays open, and CodVendedor and NomVendedor keep their previous values.
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        CodVendedor = ""
        NomVendedor = ""

        Me.Close()
    End Sub

    Private Sub frmVendedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Dim Row As DataRow

        ' Unless VersionTPV is 3, the designer captions are replaced with user wording.
        If VersionTPV <> 3 Then
            Me.Text = "SELECCIONAR USUARIO"
            Me.Label1.Text = "USUARIO"
            Me.lstVendedores.Columns(1).Text = "Usuario"
        End If

        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios ORDER BY Codigo", ds)

        Dim c As Integer = 0
        For Each Row In ds.Tables(0).Rows


            Me.lstVendedores.Items.Add(ExtraeCampo(Row.Item(0), "", "dd/MM/yy")).SubItems.Add(ExtraeCampo(Row.Item(1), "", "dd/MM/yy"))

        Next

        If lstVendedores.Items.Count > 0 Then
            ' Preselecting the first row lets Aceptar succeed without a click.
            lstVendedores.Items.Item(0).Selected = True
        End If

    End Sub

    Private Sub lstVendedores_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstVendedores.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnAceptar.Focus()
        End If
    End Sub

    Private Sub frmVendedor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the cancel path, so both values are cleared.
            btnCancelar.PerformClick()
        End If
    End Sub


    Private Sub lstVendedores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVendedores.SelectedIndexChanged

    End Sub

    Private Sub lstVendedores_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVendedores.DoubleClick
        If lstVendedores.SelectedItems.Count > 0 Then
            btnAceptar.PerformClick()
        End If
    End Sub
End Class
