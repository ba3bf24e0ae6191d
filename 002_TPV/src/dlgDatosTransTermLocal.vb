' Lets the user choose the destination warehouse and the provider for a transfer to the terminal
' named in Terminal. The caller sets Terminal before showing the form and reads Aceptar after it
' closes. On load, the terminal's ProvTerm gives the provider number, every warehouse is listed,
' and the provider's name is looked up. The search button can replace the provider. Accept closes
' only with one warehouse selected and a valid provider.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Public Class dlgDatosTransTermLocal
    Inherits System.Windows.Forms.Form

    Public Terminal As String = ""
    Public Aceptar As Boolean = False

    Private Sub dlgDatosTransTerm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim adaptador As SqlDataAdapter
        Dim DsTra As New DataSet, lista As ListViewItem, fichRow As DataRow, NProv As String = ""

        ' Doubling apostrophes keeps a terminal name that contains a quote from ending the SQL
        ' literal early.
        ConsultaSQL("SELECT DireccionIP,ProvTerm FROM lstTerminales WHERE NTerminal='" & Replace(Terminal, "'", "''") & "'", DsTra, Conexion)
        ' If the terminal has no row, the list and labels stay empty, so Accept will refuse to
        ' close.
        If DsTra.Tables(0).Rows.Count > 0 Then
            For Each fichRow In DsTra.Tables(0).Rows()
                ' If several rows match, the last row's provider is the one kept.
                NProv = ExtraeCampo(fichRow.Item(1))
            Next
            Me.lblNProveedor.Text = NProv

            adaptador = New SqlDataAdapter
            DsTra = New DataSet
            adaptador = New SqlDataAdapter("SELECT Codigo,Nombre FROM  Almacenes", Conexion)
            adaptador.Fill(DsTra)
            For Each fichRow In DsTra.Tables(0).Rows()
                lista = Me.Tabla.Items.Add(ExtraeCampo(fichRow.Item(0)))
                lista.SubItems.Add(ExtraeCampo(fichRow.Item(1)))
                lista = Nothing
            Next
            If Me.Tabla.Items.Count > 0 Then
                ' Preselecting the first warehouse lets Accept succeed without the user clicking
                ' the list.
                Me.Tabla.Items(0).Selected = True
            End If

            DsTra = New DataSet
            adaptador = New SqlDataAdapter("SELECT Nombre FROM Proveedores" & _
                                            " WHERE NProveedor=@NProveedor", Conexion)
            adaptador.SelectCommand.Parameters.AddWithValue("@NProveedor", NProv & "")
            adaptador.Fill(DsTra)
            If DsTra.Tables(0).Rows.Count > 0 Then
                For Each fichRow In DsTra.Tables(0).Rows()
                    Me.lblNombre.Text = ExtraeCampo(fichRow.Item(0))
                Next
            Else
                ' An unknown provider clears both labels, so the user must pick one through the
                ' search before Accept passes.
                Me.lblNProveedor.Text = ""
                Me.lblNombre.Text = ""
            End If
        End If

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim fBusProv As New dlgBuscarProTermLocal
        fBusProv.Owner = Me
        fBusProv.ShowDialog()
        ' Uses the same five-character rule as Accept; any other result leaves the current
        ' provider unchanged.
        If Len(NProveedor_) = 5 Then
            Me.lblNProveedor.Text = NProveedor_
            Me.lblNombre.Text = NombreProveedor
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Me.Tabla.SelectedItems.Count <> 1 Then
            MsgBox("Debe seleccionar un almacen como destino del transpaso", MsgBoxStyle.Information)
        ElseIf Len(Me.lblNProveedor.Text) <> 5 Or Me.lblNombre.Text = "" Then
            MsgBox("Debe seleccionar un proveedor para el albarán de entrada en el terminal destino del transpaso", MsgBoxStyle.Information)
        Else
            Aceptar = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        ' Enter only moves focus to Accept; a second Enter is needed to confirm.
        If e.KeyCode = Keys.Enter Then SetFocus2(btnAceptar)
    End Sub
End Class
