' Lets the user pick which cash register, "T" or "R", is current, writing the choice straight into
' the shared CajaActual as soon as it is made. Clicking a label or pressing Up (T) or Down (R)
' selects a register, gives its label a red background, turns the other white and flips both Tags.
' On load the labels mirror CajaActual, and any value other than "R" shows T as selected. Aceptar
' and Escape only close the form, since the choice is already stored.
Imports System.Windows.Forms
Public Class dlgCajaActualPubs

    Private Sub lblCajaT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCajaT.Click
        ' Tag records which label is selected; exactly one of the two is True after any handler
        ' runs.
        Me.lblCajaT.Tag = True
        Me.lblCajaR.Tag = False
        Me.lblCajaT.BackColor = Color.FromArgb(255, 15, 15)
        Me.lblCajaR.BackColor = Color.FromArgb(255, 255, 255)
        CajaActual = "T"
    End Sub

    Private Sub lblCajaR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCajaR.Click
        Me.lblCajaT.Tag = False
        Me.lblCajaR.Tag = True
        Me.lblCajaT.BackColor = Color.FromArgb(255, 255, 255)
        Me.lblCajaR.BackColor = Color.FromArgb(255, 15, 15)
        CajaActual = "R"
    End Sub

    Private Sub dlgCajaActualPubs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only "R" selects the second label; an empty or unknown CajaActual falls back to showing
        ' T without changing the variable.
        If CajaActual = "R" Then
            Me.lblCajaT.Tag = False
            Me.lblCajaR.Tag = True
            Me.lblCajaT.BackColor = Color.FromArgb(255, 255, 255)
            Me.lblCajaR.BackColor = Color.FromArgb(255, 15, 15)
        Else
            Me.lblCajaT.Tag = True
            Me.lblCajaR.Tag = False
            Me.lblCajaT.BackColor = Color.FromArgb(255, 15, 15)
            Me.lblCajaR.BackColor = Color.FromArgb(255, 255, 255)
        End If
    End Sub

    ''' <summary>
    ''' Closing is all that is needed, because CajaActual was updated at selection time.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub dlgCajaActualPubs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Escape does not undo a selection already made with the arrows or clicks.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Up Then
            Me.lblCajaT.Tag = True
            Me.lblCajaR.Tag = False
            Me.lblCajaT.BackColor = Color.FromArgb(255, 15, 15)
            Me.lblCajaR.BackColor = Color.FromArgb(255, 255, 255)
            CajaActual = "T"
        End If
        If e.KeyCode = Keys.Down Then
            Me.lblCajaT.Tag = False
            Me.lblCajaR.Tag = True
            Me.lblCajaT.BackColor = Color.FromArgb(255, 255, 255)
            Me.lblCajaR.BackColor = Color.FromArgb(255, 15, 15)
            CajaActual = "R"
        End If
    End Sub
End Class
