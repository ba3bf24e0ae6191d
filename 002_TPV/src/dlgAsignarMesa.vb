''' <summary>
''' Mesa a la que pasa un ticket recuperado de los aparcados: la lista de dlgMesas con la mesa del
''' ticket (CodMesa, puesto por el que llama) ya marcada. ACEPTAR deja en CodMesa y NomMesa la mesa
''' marcada; CANCELAR los deja vacíos y no se recupera nada.
''' </summary>
Public Class dlgAsignarMesa
    Inherits dlgMesas

    Private Sub dlgAsignarMesa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "ASIGNAR MESA"
        For Each Item As ListViewItem In lstMesas.Items
            If Item.Text = CodMesa Then
                Item.Selected = True
                Item.EnsureVisible()
            End If
        Next
    End Sub
End Class
