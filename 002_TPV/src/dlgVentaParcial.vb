''' <summary>
''' Lets the user mark some, but not all, lines of a ticket for a partial sale, and reports OK or
''' Cancel through DialogResult. Clicking a line toggles its mark, which is kept in the item's Tag
''' as "Si" or "No" and shown by its back color, and the list's selection is then cleared. On
''' accept, SeleccionaItems copies the marks into the real selection, so SelectedItems holds the
''' marked lines when the dialog closes. BloqueaSeleccion stops the selection handler from toggling
''' marks while the code itself changes the selection.
''' </summary>
Public Class dlgVentaParcial
    Dim BloqueaSeleccion As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub dlgVentaParcial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ElemA As ListViewItem
        For Each ElemA In lstTicket.Items
            ElemA.Font = lstTicket.Font
        Next
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        SeleccionaItems()
        ' SelectedItems now mirrors the "Si" marks, so a count of zero means nothing was marked.
        If lstTicket.SelectedItems.Count <= 0 Then
            MsgBox("SELECCIONE UNO O MAS CONCEPTOS PARA PODER HACER LA VENTA", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Marking every line, for example 3 of 3, is refused, because at least one line must be
        ' left out.
        If lstTicket.SelectedItems.Count >= lstTicket.Items.Count Then
            MsgBox("NO SE PUEDEN SELECCIONAR TODOS LOS CONCEPTOS PARA HACER UNA VENTA PARCIAL, HAGA VENTA DEL TOTAL DEL TICKET CON 'HACER VENTA'", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lstTicket_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTicket.SelectedIndexChanged
        If BloqueaSeleccion Then Exit Sub
        ' Only a selection of exactly one item toggles a mark, and a selection of several items is
        ' left as it is.
        If lstTicket.SelectedItems.Count = 1 Then
            If lstTicket.SelectedItems.Item(0).Tag = "Si" Then
                lstTicket.SelectedItems.Item(0).Tag = "No"
                lstTicket.SelectedItems.Item(0).BackColor = Color.FromKnownColor(KnownColor.Window)
            Else
                lstTicket.SelectedItems.Item(0).Tag = "Si"
                lstTicket.SelectedItems.Item(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)
            End If
            BloqueaSeleccion = True
            ' Clearing the selection lets the next click on the same line fire the event again and
            ' unmark it.
            lstTicket.SelectedItems.Clear()
            BloqueaSeleccion = False
        End If
    End Sub

    Private Sub btnDesmarcar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesmarcar.Click
        Dim i As Integer
        For i = 0 To lstTicket.Items.Count - 1
            lstTicket.Items.Item(i).BackColor = Color.FromKnownColor(KnownColor.Window)
            lstTicket.Items.Item(i).Tag = "No"
        Next
    End Sub

    Private Sub SeleccionaItems()
        Dim i As Integer
        BloqueaSeleccion = True
        For i = 0 To lstTicket.Items.Count - 1
            If lstTicket.Items.Item(i).Tag = "Si" Then
                lstTicket.Items.Item(i).Selected = True
            Else
                lstTicket.Items.Item(i).Selected = False
            End If
        Next
        BloqueaSeleccion = False
    End Sub

    Private Sub btnModCantidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModCantidad.Click
        ' The button's own color is its on/off state, and the check compares colors by name.
        If btnModCantidad.BackColor.Name = Color.LightGreen.Name Then
            btnModCantidad.BackColor = Color.White
        Else
            btnModCantidad.BackColor = Color.LightGreen
        End If
    End Sub
End Class
