''' <summary>
''' Shows a color number and lets the user edit its name. The caller sets NColor and Nombre before
''' showing the form, then reads ok and Nombre after it closes.
''' </summary>
Public Class dlgIntroducirNombreColor
  Inherits System.Windows.Forms.Form

  Public ok As Boolean
  Public NColor, Nombre As String

  Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
    Me.ok = False
    Me.Close()
  End Sub


  Private Sub dlgIntroducirNombreColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.lbNColor.Text = NColor
    Me.txtNombre.Text = Nombre
  End Sub


  Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
    Me.ok = True
    ' Nombre is overwritten only on accept, so cancelling keeps the caller's original value.
    Me.Nombre = Me.txtNombre.Text
    Me.Close()
  End Sub


  Private Sub dlgIntroducirNombreColor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' Enter is passed to SendEnter instead of closing the dialog.
      Call SendEnter(Me)
    ElseIf e.KeyCode = Keys.Escape Then
      Me.ok = False
      Me.Close()
    End If
  End Sub
End Class
