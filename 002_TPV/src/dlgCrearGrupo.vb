''' <summary>
''' Código (lblPrefijo "G" + txtCodigo de dos cifras), nombre y lista de precios de una agrupación
''' de mesas; el que llama propone los valores y, si Aceptar queda a True, agrupa las mesas e
''' inserta la fila del grupo en Mesas con CodMesa = lblPrefijo + txtCodigo.
''' </summary>
Public Class dlgCrearGrupo
    Public Aceptar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim DsAux As New DataSet
        If Len(txtCodigo.Text) <> 2 Then
            MsgBox("EL CODIGO INTRODUCIDO NO ES CORRECTO, DEBE TENER 2 DIGITOS", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Len(txtNombre.Text) <= 0 Then
            MsgBox("EL NOMBRE NO PUEDE ESTAR EN BLANCO", MsgBoxStyle.Information)
            Exit Sub
        End If
        If cmbPrecio.SelectedIndex < 0 Then
            MsgBox("INDIQUE UNA LISTA DE PRECIOS VÁLIDA", MsgBoxStyle.Information)
            Exit Sub
        End If
        ConsultaSQL("SELECT CodMesa FROM Mesas WHERE CodMesa=@Codigo OR CodAgrupacion=@Codigo", DsAux, New SqlClient.SqlParameter("@Codigo", lblPrefijo.Text & txtCodigo.Text))
        If DsAux.Tables(0).Rows.Count > 0 Then
            MsgBox("YA EXISTE UNA AGRUPACION CON EL MISMO CODIGO, CAMBIELO Y VUELVA A ACEPTAR", MsgBoxStyle.Information)
            Exit Sub
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
