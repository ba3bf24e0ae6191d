''' <summary>
''' Lets the user mark several rows of the Tabla list by clicking them, keeping each row's state in
''' its Tag ("Si" marked, anything else unmarked) and showing it as a background colour rather than
''' through the list's own selection. On accept, the marks are copied into real selection so the
''' caller can read Tabla.SelectedItems once Aceptar is True.
''' </summary>
Public Class dlgEnvasesPubs
    ''' <summary>
    ''' Becomes True only when accept closes the dialog with at least one marked row; cancel, Escape
    ''' or closing the window leave it False.
    ''' </summary>
    Public Aceptar As Boolean = False
    Public BloqueaSeleccion As Boolean = False


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

#End Region


    Private Sub dlgEnvasesPubs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        SeleccionaItems()
        If Tabla.SelectedItems.Count > 0 Then
            Aceptar = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgEnvasesPubs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
        If e.KeyCode = Keys.Escape Then Me.btnCancelar.PerformClick()
    End Sub

    ''' <summary>
    ''' A single click flips the clicked row between marked and unmarked. The selection is then
    ''' cleared under the guard, so the list never keeps a real selection between clicks and the
    ''' next click on the same row toggles it again.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If BloqueaSeleccion Then Return

        If Me.Tabla.SelectedItems.Count = 1 Then
            If Me.Tabla.SelectedItems(0).Tag = "Si" Then
                Me.Tabla.SelectedItems(0).Tag = "No"
                Me.Tabla.SelectedItems(0).BackColor = Color.FromKnownColor(KnownColor.Window)
            Else
                Me.Tabla.SelectedItems(0).Tag = "Si"
                Me.Tabla.SelectedItems(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)
            End If
            BloqueaSeleccion = True
            Tabla.SelectedItems.Clear()
            BloqueaSeleccion = False
        End If
    End Sub
    ''' <summary>
    ''' Copies each row's Tag mark into its Selected state; the guard keeps the resulting selection
    ''' events from flipping the marks back.
    ''' </summary>
    Private Sub SeleccionaItems()
        BloqueaSeleccion = True
        For i As Integer = 0 To Me.Tabla.Items.Count - 1
            If Me.Tabla.Items(i).Tag = "Si" Then
                Me.Tabla.Items(i).Selected = True
            Else
                Me.Tabla.Items(i).Selected = False
            End If
        Next
        BloqueaSeleccion = False
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        btnAceptar.PerformClick()
    End Sub
End Class
