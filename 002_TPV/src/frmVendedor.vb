' Shows a list of users from the Usuarios table and stores the chosen code and name in CodVendedor
' and NomVendedor before closing. Accepting copies the selected row into those variables.
' Cancelling, or pressing Escape, empties both.
Option Strict Off
Option Explicit On
Partial Public Class frmVendedor
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
		
		If Me.lstVendedores.SelectedItems.Count > 0 Then
			' Item text is Codigo and subitem 1 is Nombre, matching the column order of the SELECT
			' in the load handler.
			CodVendedor = Me.lstVendedores.SelectedItems(0).Text
			NomVendedor = Me.lstVendedores.SelectedItems(0).SubItems(1).Text
		Else
			MsgBox("Debe seleccionar un vendedor", MsgBoxStyle.Information)
            ' Leaving here keeps the form open and leaves the earlier CodVendedor and NomVendedor
            ' values untouched.
            Exit Sub
		End If
		Me.Close()
	End Sub
	
	Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
		CodVendedor = ""
		NomVendedor = ""
		Me.Close()
	
	End Sub

	
	Private Sub frmVendedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim Datos As New DataSet, Registro As DataRow
		Dim i As Integer
		
		ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios ORDER BY Codigo", Datos)
		i = 0
		For Each Registro In Datos.Tables(0).Rows
			Me.lstVendedores.Items.Add(ExtraeCampo(Registro(0))).SubItems.Add(ExtraeCampo(Registro(1)))
		Next
		' Preselecting the first row lets the user accept it without clicking the list.
		If Me.lstVendedores.Items.Count > 0 Then Me.lstVendedores.Items(0).Selected = True
	End Sub
	
	Private Sub lstVendedores_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstVendedores.KeyUp
		' Enter only moves focus to the accept button; it does not accept the selection.
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then Me.btnAceptar.Focus()
	End Sub
	
	Private Sub frmVendedor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.btnCancelar.PerformClick()
	End Sub
	
	Private Sub lstVendedores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVendedores.SelectedIndexChanged
		
	End Sub
	
	Private Sub lstVendedores_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVendedores.DoubleClick
		' The check means a double-click with nothing selected never shows the warning message.
		If Me.lstVendedores.SelectedItems.Count > 0 Then Me.btnAceptar.PerformClick()
	End Sub
End Class
