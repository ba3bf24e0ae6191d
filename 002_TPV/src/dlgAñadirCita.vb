''' <summary>
''' Alta o modificación (Modificar, IDCita) de una cita de la agenda. Guarda él mismo en
''' CitasAgenda y deja en IDCita la cita guardada, que dlgVerCitas y dlgVerCitasCliente
''' seleccionan al recargar cuando el diálogo se cierra con OK. NCliente y NUsuario son los
''' códigos del cliente y del vendedor.
''' </summary>
Public Class dlgAñadirCita
    Public NCliente As String = ""
    Public NUsuario As String = ""
    Public IDCita As Integer = 0
    Public Modificar As Boolean = False
    ' Códigos de los vendedores en el orden de cmbUsuario ("" es ninguno).
    Private CodUsuarios As New List(Of String)

    Private Sub dlgAñadirCita_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        txtNCliente.Text = NCliente
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios ORDER BY Nombre", ds)
        cmbUsuario.Items.Add("<Ninguno>")
        CodUsuarios.Add("")
        For Each Fila As DataRow In ds.Tables(0).Rows
            cmbUsuario.Items.Add(ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy"))
            CodUsuarios.Add(ExtraeCampo(Fila("Codigo"), "", "dd/MM/yy"))
        Next
        cmbUsuario.SelectedIndex = Math.Max(CodUsuarios.IndexOf(NUsuario), 0)
    End Sub

    Private Sub txtNCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        Dim ds As New DataSet
        ConsultaSQL("SELECT Nombre FROM Clientes WHERE NCliente=@NCliente", ds, New SqlClient.SqlParameter("@NCliente", txtNCliente.Text))
        If ds.Tables(0).Rows.Count > 0 Then
            lblNombreCliente.Text = ExtraeCampo(ds.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
        Else
            lblNombreCliente.Text = ""
        End If
    End Sub

    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim dlg As New dlgBuscarCliente
        dlg.Owner = Me
        dlg.ShowDialog()
        If dlg.NCliente <> "" Then txtNCliente.Text = dlg.NCliente
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Dia As Date = dtFecha.Value.Date
        ' La cita empieza y acaba el día de dtFecha, a las horas de dtHora y dtFin.
        Dim Fecha As Date = Dia.AddHours(dtHora.Value.Hour).AddMinutes(dtHora.Value.Minute)
        Dim FechaFin As Date = Dia.AddHours(dtFin.Value.Hour).AddMinutes(dtFin.Value.Minute)
        Dim cone As SqlClient.SqlCommand

        If lblNombreCliente.Text = "" Then
            MsgBox("Indique el cliente de la cita", MsgBoxStyle.Exclamation)
            SetFocus2(txtNCliente)
            Exit Sub
        End If
        If FechaFin < Fecha Then
            MsgBox("La hora final de la cita no puede ser anterior a la inicial", MsgBoxStyle.Exclamation)
            SetFocus2(dtFin)
            Exit Sub
        End If

        NCliente = txtNCliente.Text
        NUsuario = CodUsuarios(cmbUsuario.SelectedIndex)
        cone = Conexion.CreateCommand
        If Modificar Then
            cone.CommandText = "UPDATE CitasAgenda SET Fecha=@Fecha,FechaFin=@FechaFin,NCliente=@NCliente,NUsuario=@NUsuario,Concepto=@Concepto WHERE ID=@ID"
        Else
            cone.CommandText = "INSERT INTO CitasAgenda (Fecha,FechaFin,NCliente,NUsuario,Concepto,Visitado) VALUES (@Fecha,@FechaFin,@NCliente,@NUsuario,@Concepto,0)"
        End If
        cone.Parameters.AddWithValue("@Fecha", Fecha)
        cone.Parameters.AddWithValue("@FechaFin", FechaFin)
        cone.Parameters.AddWithValue("@NCliente", NCliente)
        cone.Parameters.AddWithValue("@NUsuario", NUsuario)
        cone.Parameters.AddWithValue("@Concepto", txtConcepto.Text)
        If Modificar Then cone.Parameters.AddWithValue("@ID", IDCita)
        Try
            Conexion.Open()
            cone.ExecuteNonQuery()
            ' El ID lo da la base (identidad) en la misma conexión.
            If Not Modificar Then
                cone.CommandText = "SELECT @@IDENTITY"
                cone.Parameters.Clear()
                IDCita = CInt(cone.ExecuteScalar())
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch myex As Exception
            MsgBox("Ha ocurrido el siguiente error: " & myex.Message & vbCrLf & "No se ha guardado la cita", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgAñadirCita_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub
End Class
