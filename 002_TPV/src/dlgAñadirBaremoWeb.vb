''' <summary>
''' Dialog that takes a 'Desde'/'Hasta' range and a 'Precio' value and reports through Aceptar
''' whether the user confirmed with all three numeric. Each text box is reformatted as it changes.
''' Accept validates the fields in order and closes only when every one passes. Cancel just closes.
''' </summary>
Public Class dlgAñadirBaremoWeb

    ''' <summary>
    ''' Stays False unless btnAceptar_Click passes all checks, so Cancel or closing the window
    ''' reports no confirmation.
    ''' </summary>
    Public Aceptar As Boolean = False
    Public Tallas As New ListView
    Public Modificar As Boolean = False

    Private Sub dlgAñadirBaremoWeb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
    End Sub

    Private Sub txtDesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesde.TextChanged
        Call ModuloComun.FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtHasta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.TextChanged
        Call ModuloComun.FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        Call ModuloComun.FormatoTextBox(sender, 5)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The first non-numeric field shows its message and returns, keeping the dialog open with
        ' Aceptar unchanged.
        If Not IsNumeric(txtDesde.Text) Then
            MsgBox("Introduzca un valor correcto en el campo 'Desde'", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not IsNumeric(txtHasta.Text) Then
            MsgBox("Introduzca un valor correcto en el campo 'Hasta'", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not IsNumeric(txtPrecio.Text) Then
            MsgBox("Introduzca un valor correcto en el campo 'Precio'", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Set before Close so the flag is already True when the caller resumes after the dialog.
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub dlgAñadirTalla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only Enter is handled here; other keys are left to normal form processing.
        If e.KeyCode = Keys.Enter Then
            Call ModuloComun.SendEnter(Me)
        End If
    End Sub
End Class
