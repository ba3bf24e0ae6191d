' Collects the destination warehouse and the entry-note supplier for a transfer to another
' terminal. On load it reads that terminal's address and default supplier from the local list. It
' then queries the remote terminal's own database directly to fill the warehouse list and to
' resolve the supplier's name. Aceptar becomes True only when exactly one warehouse row is
' selected and a five-character supplier with a name is shown.
Imports System.Data.SqlClient

Public Class dlgDatosTransTerm
    ''' <summary>
    ''' Must be set before the form loads, because Load uses it to find the address and supplier.
    ''' </summary>
    Public Terminal As String = "" ' Terminal al que se dirige el traspaso
    ''' <summary>
    ''' Stays False on Cancel or when the window is closed any other way.
    ''' </summary>
    Public Aceptar As Boolean = False
    Private Sub dlgDatosTransTerm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Rs As New DataSet
        Dim IP As String = ""
        Dim NProveedor As String = ""
        ConsultaSQL("SELECT DireccionIP,ProvTerm FROM lstTerminales WHERE NTerminal='" & Replace(Terminal, "'", "''") & "'", Rs)
        If Rs.Tables(0).Rows.Count > 0 Then
            ' If several rows match, the last row's values win.
            For Each Fila As DataRow In Rs.Tables(0).Rows
                IP = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                NProveedor = ExtraeCampo(Fila(1), "", "dd/MM/yy")
            Next
            If Len(IP) < 7 Then Exit Sub ' Protección fallos consulta
            lblNProveedor.text = NProveedor
            Dim CnxAux As New SqlConnection("workstation id=" & IP & ";data source=" & IP & ";packet size=4096;user id=sa;pwd=PASSWORD_PLACEHOLDER;initial catalog=" & DataBaseTPV & "")
            Dim DA As New SqlDataAdapter()
            Rs = New DataSet
            DA = New SqlDataAdapter("SELECT Codigo,Nombre FROM  Almacenes", CnxAux)
            DA.Fill(Rs)
            For Each Fila As DataRow In Rs.Tables(0).Rows
                With Tabla.Items.Add(ExtraeCampo(Fila(0), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(Fila(1), "", "dd/MM/yy"))
                End With
            Next
            ' Preselecting the first row satisfies the single-selection check in btnAceptar
            ' without a click.
            If Tabla.Items.Count > 0 Then Tabla.Items(0).Selected = True


            Rs = New DataSet
            DA = New SqlDataAdapter("SELECT Nombre FROM Proveedores WHERE NProveedor=@NProveedor", CnxAux)
            DA.SelectCommand.Parameters.AddWithValue("@NProveedor", NProveedor)
            DA.Fill(Rs)
            ' When the supplier does not exist on the remote terminal, both labels are cleared,
            ' and Aceptar is refused until one is picked through the search.
            If Rs.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In Rs.Tables(0).Rows
                    lblNombre.text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                Next
            Else
                lblNProveedor.Text = ""
                lblNombre.Text = ""
            End If


        End If

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Dlg As New dlgBuscarProTerm
        Dlg.Owner = Me
        Dlg.Terminal = Terminal
        Dlg.ShowDialog()
        ' Only a five-character code replaces the labels, which matches the length that btnAceptar
        ' demands.
        If Len(NProveedor_) = 5 Then
            LblNProveedor.Text = NProveedor_
            LblNombre.Text = NombreProveedor
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Tabla.SelectedItems.Count <> 1 Then
            MsgBox("Debe seleccionar un almacen como destino del transpaso", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Len(lblNProveedor.Text) <> 5 Or lblNombre.Text = "" Then
            MsgBox("Debe seleccionar un proveedor para el albarán de entrada en el terminal destino del transpaso", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Aceptar = False
        Me.Close()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged

    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the list moves focus to the accept button instead of confirming at
            ' once.
            SetFocus2(btnAceptar)
        End If
    End Sub
End Class
