' Lets the user pick a table, or a grouping of tables, from the Mesas table and manage its waiter
' and default flag. On load, GeneraTabla fills lstMesas with one item per ungrouped table and one
' item per grouping. Each handler that changes the database then either edits the selected item in
' place or calls GeneraTabla again to rebuild the list. Because the query drops tables whose code
' starts with G, an item whose code starts with G is a grouping and its updates target
' CodAgrupacion; any other item targets CodMesa. Accepting copies the choice into the public
' CodMesa and NomMesa fields, and cancelling empties them, before the form closes.
Option Strict Off
Option Explicit On
Public Class dlgMesas
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Result of the dialog: the chosen item's code. It is set by accept and emptied by cancel, and
    ''' for a grouping it holds the CodAgrupacion value.
    ''' </summary>
    Public CodMesa As String = ""
    Public NomMesa As String = ""

    ''' <summary>
    ''' Doubles every single quote so a value fits inside a quoted SQL literal; for example, ab'c
    ''' becomes ab''c.
    ''' </summary>
    Private Function EscapaSQL(ByVal Texto As String) As String
        Return Replace(Texto, "'", "''")
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If lstMesas.SelectedItems.Count > 0 Then
            Me.CodMesa = lstMesas.SelectedItems(0).Text
            Me.NomMesa = lstMesas.SelectedItems(0).SubItems(1).Text
            ' The shared seller is overwritten only when the item has a waiter; an empty waiter
            ' column leaves Comun.CodVendedor and Comun.NomVendedor as they were.
            If lstMesas.SelectedItems(0).SubItems(2).Text <> "" Then
                Comun.CodVendedor = lstMesas.SelectedItems(0).SubItems(2).Text
                Comun.NomVendedor = lstMesas.SelectedItems(0).SubItems(3).Text
            End If
        Else
            MsgBox("DEBE SELECCIONAR UNA MESA", MsgBoxStyle.Information)
            ' Leaves the dialog open so the user can still choose.
            Exit Sub

        End If
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Clearing both fields leaves the dialog with no choice recorded.
        CodMesa = ""
        NomMesa = ""
        Me.Close()
    End Sub

    Private Sub dlgMesas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()

    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch, with rows sorted by name. A row whose CodAgrupacion is
    ''' exactly 3 characters long is shown as its grouping rather than as itself, and only the first
    ''' such row per grouping adds an item. That item's name, waiter and colour therefore come from
    ''' the group member that sorts first by name.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim Ds As New DataSet
        Dim i As Integer
        Dim Actualiza As Boolean = False

        lstMesas.Items.Clear()

        ConsultaSQL("SELECT CodMesa,Nombre,CodAgrupacion,NomAgrupacion,CodCamarero,NomCamarero,Predeterminada FROM Mesas  WHERE left(codMesa,1)<>'G' ORDER BY nombre", Ds)

        i = 0
        For Each z As DataRow In Ds.Tables(0).Rows
            ' Example: for two rows with CodAgrupacion G01, the first adds an item G01 and the
            ' second finds it in the inner loop and is skipped. A row with an empty CodAgrupacion
            ' has length 0 and falls to the else branch.
            If Len(ExtraeCampo(z.Item("CodAgrupacion"), "", "dd/MM/yy")) = 3 Then
                Dim Existe As Boolean = False
                For i = 0 To lstMesas.Items.Count - 1
                    If ExtraeCampo(z.Item("CodAgrupacion"), "", "dd/MM/yy") = lstMesas.Items(i).Text Then
                        Existe = True
                        Exit For
                    End If
                Next
                If Not Existe Then
                    With lstMesas.Items.Add(ExtraeCampo(z.Item("CodAgrupacion"), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(z.Item("NomAgrupacion"), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(z.Item("CodCamarero"), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(z.Item("NomCamarero"), "", "dd/MM/yy"))
                        ' The default table or grouping gets a distinct background; every other
                        ' item is painted with FromArgb(-1), which is opaque white.
                        If ExtraeCampo(z.Item("Predeterminada"), False, "dd/MM/yy") Then
                            .BackColor = Color.FromArgb(-4128832)
                        Else
                            .BackColor = Color.FromArgb(-1)
                        End If
                    End With
                End If
            Else
                With lstMesas.Items.Add(ExtraeCampo(z.Item("CodMesa"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(z.Item("Nombre"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(z.Item("CodCamarero"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(z.Item("NomCamarero"), "", "dd/MM/yy"))
                    If ExtraeCampo(z.Item("Predeterminada"), False, "dd/MM/yy") Then
                        .BackColor = Color.FromArgb(-4128832)
                    Else
                        .BackColor = Color.FromArgb(-1)
                    End If
                End With


            End If
        Next

        ' Preselecting the first item lets accept work without a click.
        If lstMesas.Items.Count > 0 Then lstMesas.Items(0).Selected = True
        lstMesas.Focus()
    End Sub

    Private Sub lstMesas_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstMesas.KeyUp
        ' Enter in the list only moves focus to the accept button; it does not accept by itself.
        If e.KeyCode = Keys.Enter Then
            btnAceptar.Focus()
        End If
    End Sub

    Private Sub dlgMesas_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then btnCancelar.PerformClick()
    End Sub

    Private Sub lstMesas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMesas.DoubleClick
        If lstMesas.SelectedItems.Count > 0 Then
            btnAceptar.PerformClick()
        End If
    End Sub

    Private Sub btnConfigMesas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigMesas.Click
        Dim frm As New dlgConfigMesas
        frm.Owner = Me
        frm.ShowDialog()
        ' Reloads because the configuration dialog can change the Mesas rows.
        GeneraTabla()
    End Sub

    Private Sub btnAsignarCamarero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarCamarero.Click
        If lstMesas.SelectedItems.Count <> 1 Then
            MsgBox("SELECCIONE UNA MESA PARA ASIGNAR CAMARERO", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The pending-ticket checks run only when a waiter is already assigned; an item with no
        ' waiter goes straight to the picker. Both CabTicketActual and CabTicketAparc are searched
        ' by the item's code, so a grouping is checked under its grouping code, not under its
        ' member tables.
        If lstMesas.SelectedItems(0).SubItems(2).Text <> "" Then
            Dim Ds As New DataSet
            If Mid(lstMesas.SelectedItems(0).Text, 1, 1) = "G" Then
                ConsultaSQL("SELECT * FROM CabTicketActual WHERE codMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    MsgBox("EL GRUPO SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & vbCrLf & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                    Exit Sub

                End If
                ConsultaSQL("SELECT * FROM CabTicketAparc WHERE codMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    MsgBox("EL GRUPO SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & vbCrLf & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                    Exit Sub

                End If

            Else
                ConsultaSQL("SELECT * FROM CabTicketActual WHERE CodMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    MsgBox("LA MESA SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & vbCrLf & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                    Exit Sub

                End If
                ConsultaSQL("SELECT * FROM CabTicketAparc WHERE CodMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", Ds)
                If Ds.Tables(0).Rows.Count > 0 Then
                    MsgBox("LA MESA SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & vbCrLf & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                    Exit Sub

                End If
            End If

        End If

        Dim frm As New dlgAsignarCamarero
        frm.Owner = Me
        frm.ShowDialog()
        ' Only a confirmed choice is written. For a grouping, the UPDATE changes every Mesas row
        ' sharing that CodAgrupacion, and the list item is edited in place instead of reloading.
        If frm.Aceptar Then
            If Mid(lstMesas.SelectedItems(0).Text, 1, 1) = "G" Then
                EjecutaSQL("UPDATE Mesas SET CodCamarero='" & EscapaSQL(frm.CodCamarero) & "', NomCamarero='" & EscapaSQL(frm.NomCamarero) & "' WHERE CodAgrupacion='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", True)
                lstMesas.SelectedItems(0).SubItems(2).Text = frm.CodCamarero
                lstMesas.SelectedItems(0).SubItems(3).Text = frm.NomCamarero
            Else
                EjecutaSQL("UPDATE Mesas SET CodCamarero='" & EscapaSQL(frm.CodCamarero) & "', NomCamarero='" & EscapaSQL(frm.NomCamarero) & "' WHERE CodMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", True)
                lstMesas.SelectedItems(0).SubItems(2).Text = frm.CodCamarero
                lstMesas.SelectedItems(0).SubItems(3).Text = frm.NomCamarero

            End If
        End If
    End Sub

    Private Sub btnDesasignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesasignar.Click
        ' Anything but a single selection is silently ignored. Unlike assignment, this clears the
        ' waiter without checking for pending tickets.
        If lstMesas.SelectedItems.Count <> 1 Then Exit Sub
        If Mid(lstMesas.SelectedItems(0).Text, 1, 1) = "G" Then
            EjecutaSQL("UPDATE Mesas SET CodCamarero='', NomCamarero='' WHERE CodAgrupacion='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", True)
            lstMesas.SelectedItems(0).SubItems(2).Text = ""
            lstMesas.SelectedItems(0).SubItems(3).Text = ""
        Else
            EjecutaSQL("UPDATE Mesas SET CodCamarero='', NomCamarero='' WHERE CodMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", True)
            lstMesas.SelectedItems(0).SubItems(2).Text = ""
            lstMesas.SelectedItems(0).SubItems(3).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Toggles the default mark on the selected item. The current flag is read first, then every
    ''' Mesas row is cleared before the matching rows get the new value, so at most one table or
    ''' grouping is default afterwards. Example: if the selected table is already default, the read
    ''' gives True, Predeterminada becomes False, and no item is left default.
    ''' </summary>
    Private Sub btnPredeterminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPredeterminar.Click
        Dim Ds As New DataSet
        ' Stays True when no row matches; the later UPDATE then matches nothing, so the only
        ' effect is clearing every flag.
        Dim Predeterminada As Boolean = True

        If lstMesas.SelectedItems.Count <> 1 Then
            MsgBox("SELECCIONE UNA MESA PARA MARCARLA COMO MESA POR DEFECTO", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Mid(lstMesas.SelectedItems(0).Text, 1, 1) = "G" Then
            ConsultaSQL("SELECT Predeterminada FROM Mesas WHERE CodAgrupacion='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each z As DataRow In Ds.Tables(0).Rows
                    ' A grouping returns several rows, and each pass overwrites the value, so the
                    ' last row decides.
                    Predeterminada = Not ExtraeCampo(z.Item(0), False, "dd/MM/yy")
                Next
            End If

            EjecutaSQL("UPDATE Mesas SET Predeterminada='0'", True)
            EjecutaSQL("UPDATE Mesas SET Predeterminada='" & IIf(Predeterminada, "1", "0") & "' WHERE CodAGrupacion='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", True)

        Else
            ConsultaSQL("SELECT Predeterminada FROM Mesas WHERE CodMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                For Each z As DataRow In Ds.Tables(0).Rows
                    Predeterminada = Not ExtraeCampo(z.Item(0), False, "dd/MM/yy")
                Next
            End If

            EjecutaSQL("UPDATE Mesas SET Predeterminada='0'", True)
            EjecutaSQL("UPDATE Mesas SET Predeterminada='" & IIf(Predeterminada, "1", "0") & "' WHERE CodMesa='" & EscapaSQL(lstMesas.SelectedItems(0).Text) & "'", True)

        End If
        ' Reloads so the background colours reflect the new default.
        GeneraTabla()
    End Sub

End Class
