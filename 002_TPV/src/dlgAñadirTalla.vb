''' <summary>
''' Dialog that collects a size code and description and reports through Aceptar whether the user
''' confirmed. The caller fills Tallas with the group's existing sizes and sets Modificar before
''' showing it, then reads Aceptar and the text boxes after it closes. When adding, Aceptar checks
''' the entry against every listed size and rejects a repeated code or description.
''' </summary>
Public Class dlgAñadirTalla

    Public Aceptar As Boolean = False
    ''' <summary>
    ''' Each item's Text holds the size code and SubItems(1) holds the description, so every item
    ''' needs at least two subitems for the duplicate check to run.
    ''' </summary>
    Public Tallas As New ListView
    Public Modificar As Boolean = False

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim i As Integer
        ' When editing, no duplicate check is made and the values are accepted as typed.
        If Not Modificar Then
            'Comprobar que no existe esa Talla
            For i = 0 To Tallas.Items.Count - 1
                ' Both sides are trimmed, so "38 " matches "38". For each item the code is tested
                ' before the description.
                If Trim(Tallas.Items.Item(i).Text) = Trim(txtCodigo.Text) Then
                    MsgBox("Ya existe el Nº de talla especificado", MsgBoxStyle.Information)
                    SetFocus2(txtCodigo)
                    Exit Sub
                End If
                If Trim(Tallas.Items.Item(i).SubItems(1).Text) = Trim(txtDescripcion.Text) Then
                    MsgBox("La descripción de talla ya existe en otra talla del Grupo", MsgBoxStyle.Information)
                    SetFocus2(txtDescripcion)
                    Exit Sub
                End If
            Next
        End If
        ' Aceptar becomes True only here, so closing by Cancel or the window box leaves it False.
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgAñadirTalla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub dlgAñadirTalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
    End Sub
End Class
