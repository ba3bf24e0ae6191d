' Shows the codes and names from the Usuarios table in a list and lets the operator pick one.
' Accepting stores the chosen code and name in public fields, sets Aceptar and closes. Cancelling
' clears Comun.CodVendedor and Comun.NomVendedor instead. Enter, Escape and double-click feed into
' the same two buttons.
Imports System.Data.SqlClient

Public Class dlgAsignarCamarero

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    'Variables de salida
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' Set only when Aceptar becomes True; otherwise both stay Nothing.
    ''' </summary>
    Public CodCamarero As String
    Public NomCamarero As String


    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Me.lstVendedores.SelectedItems.Count > 0 Then
            ' The item text holds Codigo and subitem 1 holds Nombre, as filled on load.
            CodCamarero = Me.lstVendedores.SelectedItems(0).Text
            NomCamarero = Me.lstVendedores.SelectedItems(0).SubItems(1).Text
            Aceptar = True
        Else
            MsgBox("Debe seleccionar un camarero", MsgBoxStyle.Information)
            ' Leaves without closing, so the dialog stays open for another choice.
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Comun.CodVendedor = ""
        Comun.NomVendedor = ""
        Me.Close()
    End Sub

    Private Sub frmVendedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet

        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios ORDER BY Codigo", ds)

        Dim ind As Integer = 0
        For Each r As DataRow In ds.Tables(0).Rows
            ' Each row becomes one item with Codigo as its text and Nombre as its first subitem.
            With Me.lstVendedores.Items.Add(ExtraeCampo(r.Item(0), "", "dd/MM/yy")).SubItems
                .Add(ExtraeCampo(r.Item(1), "", "dd/MM/yy"))
            End With
        Next

        ' Preselecting the first row lets Aceptar work without a click.
        If Me.lstVendedores.Items.Count > 0 Then Me.lstVendedores.Items(0).Selected = True

    End Sub

    Private Sub lstVendedores_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstVendedores.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter only moves focus to the button and does not accept by itself.
            btnAceptar.Focus()
        End If
    End Sub

    Private Sub frmVendedor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the cancel button so it runs the same clearing.
            Me.btnCancelar.PerformClick()
        End If
    End Sub

    Private Sub lstVendedores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVendedores.SelectedIndexChanged

    End Sub

    Private Sub lstVendedores_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVendedores.DoubleClick
        If Me.lstVendedores.SelectedItems.Count > 0 Then
            btnAceptar.PerformClick()
        End If
    End Sub
End Class
