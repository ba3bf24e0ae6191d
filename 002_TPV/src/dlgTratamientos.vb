''' <summary>
''' Keeps a numbered list of treatments in a ListView, with column 0 holding a sequence number and
''' column 1 a name. Adding and editing both open dlgAñadirTratamiento and copy its txtNombre text
''' back only when that dialog returns OK. Removing deletes every selected row. The Enter key is
''' routed through SendEnter and the Escape key through the cancel button.
''' </summary>
Public Class dlgTratamientos

    Private Sub btnModificarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarHistorial.Click
        ' Editing only proceeds with exactly one row selected; with several rows or none selected,
        ' nothing happens.
        If Me.lstTratamientos.SelectedItems.Count = 1 Then
            Dim frm As New dlgAñadirTratamiento
            frm.Owner = Me
            frm.txtNombre.Text = Me.lstTratamientos.SelectedItems(0).SubItems(1).Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.lstTratamientos.SelectedItems(0).SubItems(1).Text = frm.txtNombre.Text
            End If
            frm.Dispose()
        End If
    End Sub

    Private Sub btnEliminarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarHistorial.Click
        If Me.lstTratamientos.SelectedItems.Count > 0 Then
            ' Removing an item also drops it from SelectedItems, so index 0 is always the next
            ' selected row until none remain.
            While Me.lstTratamientos.SelectedItems.Count > 0
                Me.lstTratamientos.Items.Remove(Me.lstTratamientos.SelectedItems(0))
            End While
        End If
    End Sub

    Private Sub btnAñadirHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirHistorial.Click
        Dim frm As New dlgAñadirTratamiento
        frm.Owner = Me
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim num As String
            If Me.lstTratamientos.Items.Count = 0 Then
                num = "1"
            Else
                ' The new number is the last row's text plus one, so the string "3" + 1 becomes 4
                ' and is stored as "4". Deleted numbers are not reused or renumbered, so gaps
                ' stay. Non-numeric text in the last row makes this conversion throw.
                num = Me.lstTratamientos.Items(Me.lstTratamientos.Items.Count - 1).Text + 1
            End If
            With Me.lstTratamientos.Items.Add(num)
                .SubItems.Add(frm.txtNombre.Text)
            End With
        End If
        frm.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Although named after the add dialog, this handles this form's KeyDown. Enter defers to
    ''' SendEnter, and Escape behaves like pressing Cancel.
    ''' </summary>
    Private Sub dlgAñadirTratamiento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.btnCancelar.PerformClick()
        End If
    End Sub

    Private Sub dlgTratamientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
