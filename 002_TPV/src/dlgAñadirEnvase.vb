''' <summary>
''' Dialog for entering a new container (envase) with a code and a description, both of which must
''' be non-empty before it is accepted. Aceptar is True only when btnAceptar passes both checks.
''' Cancel sets it back to False before closing. On load the form is restyled with CambiarEstilo,
''' and pressing Enter on the form is handed to SendEnter.
''' </summary>
Public Class dlgAñadirEnvase
    Inherits System.Windows.Forms.Form
    Public Aceptar As Boolean = False

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The code is checked before the description, so when both are blank only the code warning
        ' appears and focus goes to txtCodEnvase.
        If txtCodEnvase.Text = "" Then
            MsgBox("El campo 'Cod. Envase' no puede estar en blanco", MsgBoxStyle.Information)
            Call SetFocus2(txtCodEnvase)

            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MsgBox("El campo 'Descripción' no puede estar en blanco", MsgBoxStyle.Information)
            Call SetFocus2(txtDescripcion)

            Exit Sub
        End If


        ' Set only after both fields pass, so the caller can trust both values when this is True.
        Aceptar = True

        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' The False is set explicitly, so cancelling always leaves Aceptar False, even if it was
        ' already True.
        Aceptar = False

        Me.Close()
    End Sub

    Private Sub txtCodEnvase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodEnvase.TextChanged
        Call FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        Call FormatoTextBox(sender, 55)
    End Sub

    Private Sub dlgAñadirEnvase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CambiarEstilo(Me)

    End Sub

    Private Sub dlgAñadirEnvase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then Call SendEnter(Me)

    End Sub
End Class
