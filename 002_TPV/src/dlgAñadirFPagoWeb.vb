''' <summary>
''' Alta o modificación de una forma de pago de la web (FormasPagoWeb). Guarda él mismo, como
''' dlgAñadirGastoWeb, y deja Aceptar a True para que dlgGenerarWEB recargue su lista.
''' </summary>
Public Class dlgAñadirFPagoWeb
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' True cuando lblCodigo es una forma de pago que ya existe.
    ''' </summary>
    Public Modificar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim mrsAux As New DataSet
        Dim cone As SqlClient.SqlCommand

        If Trim(txtNombre.Text) = "" Then
            MsgBox("El campo Nombre no puede estar en blanco", vbInformation)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' El nombre no puede ser el de otra forma de pago.
        ConsultaSQL("SELECT Codigo FROM FormasPagoWeb WHERE Nombre=@Nombre AND Codigo<>@Codigo", mrsAux, _
                    New SqlClient.SqlParameter("@Nombre", Trim(txtNombre.Text)), New SqlClient.SqlParameter("@Codigo", lblCodigo.Text))
        If mrsAux.Tables(0).Rows.Count > 0 Then
            MsgBox("El campo Nombre no puede estar repetido", vbInformation)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        cone = Conexion.CreateCommand
        If Modificar Then
            cone.CommandText = "UPDATE FormasPagoWeb SET Nombre=@Nombre WHERE Codigo=@Codigo"
        Else
            cone.CommandText = "INSERT INTO FormasPagoWeb(Codigo,Nombre) VALUES (@Codigo,@Nombre)"
        End If
        cone.Parameters.AddWithValue("@Codigo", lblCodigo.Text)
        cone.Parameters.AddWithValue("@Nombre", Trim(txtNombre.Text))
        Try
            Conexion.Open()
            cone.ExecuteNonQuery()
            Aceptar = True
            Me.Close()
        Catch myex As Exception
            MsgBox("Ha ocurrido el siguiente error: " & myex.Message & vbCrLf & "No se ha realizado ninguna acción", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgAñadirFPagoWeb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub
End Class
