' Edits the four price-list names kept in the NombresPrecios table. On load, the stored names fill
' four text boxes. Accept refuses duplicate names, then replaces the table's contents with one row
' holding the edited names. Cancel closes without writing anything.
Imports System
Imports System.Data

Public Class dlgNomPVP

    Private Sub dlgNomPVP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DS As New DataSet
        ConsultaSQL("SELECT * FROM NombresPrecios", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            ' If the table holds several rows, each one overwrites the boxes, so the last row read
            ' wins. With no rows, the boxes keep their designer values.
            For Each DR As DataRow In DS.Tables(0).Rows
                txtPVP.Text = ExtraeCampo(DR.Item("PVP"), "PVP", "dd/MM/yy")
                txtPVP1.Text = ExtraeCampo(DR.Item("PVP1"), "PVP1", "dd/MM/yy")
                txtPVP2.Text = ExtraeCampo(DR.Item("PVP2"), "PVP2", "dd/MM/yy")
                txtPVP3.Text = ExtraeCampo(DR.Item("PVP3"), "PVP3", "dd/MM/yy")
            Next
        End If
    End Sub

    Private Sub txtPVP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPVP.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub txtPVP1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPVP1.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub txtPVP2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPVP2.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub txtPVP3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPVP3.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub dlgNomPVP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Any pair of equal texts blocks saving, including two boxes left empty.
        If txtPVP.Text = txtPVP1.Text Or txtPVP.Text = txtPVP2.Text _
        Or txtPVP.Text = txtPVP3.Text Or txtPVP1.Text = txtPVP2.Text _
        Or txtPVP1.Text = txtPVP3.Text Or txtPVP2.Text = txtPVP3.Text Then
            MsgBox("LOS NOMBRES NO PUEDEN ESTAR REPETIDOS", vbInformation)
            Exit Sub
        End If

        ' Deleting before inserting leaves exactly one row, which the load handler reads back.
        ' Single quotes are doubled so that a name containing an apostrophe stays inside its SQL
        ' string literal.
        Call EjecutaSQL("DELETE FROM NombresPrecios", True)
        Call EjecutaSQL("INSERT INTO NombresPrecios (PVP,PVP1,PVP2,PVP3) " & _
                        "Values ('" & Replace(txtPVP.Text, "'", "''") & "','" & Replace(txtPVP1.Text, "'", "''") & "','" & Replace(txtPVP2.Text, "'", "''") & "','" & Replace(txtPVP3.Text, "'", "''") & "')", True)
        ' OK lets the caller know the names were saved, while Cancel below signals that nothing
        ' changed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
