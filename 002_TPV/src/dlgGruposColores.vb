''' <summary>
''' Lists the color groups and lets the user add, rename or delete them. GeneraTabla reloads the
''' list from GruposColores after every accepted change. Adding and editing both open
''' dlgAñadirGrupoColores. Deleting first checks that no article uses the group. The edit and delete
''' buttons and their F3/F4 shortcuts work only while exactly one row is selected.
''' </summary>
Public Class dlgGruposColores
  Inherits System.Windows.Forms.Form

  Private Sub Eliminar()
    If Me.Tabla.SelectedItems.Count > 0 Then
      Dim Resp As Object = MsgBox("¿Desea Eliminar el Grupo de Colores '" & Me.Tabla.SelectedItems.Item(0).SubItems(1).Text & "'?" & vbNewLine & _
                                  "No elimine este grupo de colores si lo está utilizando en algún artículo, factura, etc.", MsgBoxStyle.YesNo)
      If Resp = MsgBoxResult.Yes Then
        Dim ds As New DataSet
        ' The usage check and both deletes key on the group code in the first column, not the name
        ' shown in the confirmation. Single quotes are doubled so a code containing one cannot
        ' break the SQL literal.
        ConsultaSQL("SELECT * FROM Articulos WHERE GrupoColores='" & Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") & "'", ds, 20)
        If ds.Tables(0).Rows.Count > 0 Then
          MsgBox("Este Grupo de colores está siendo utilizado en algunos artículos. No se puede eliminar.", MsgBoxStyle.Exclamation)
        Else
          ' The group row and all colors with that group code are deleted by two separate
          ' statements, so a failure between them can leave orphaned colors.
          EjecutaSQL("DELETE FROM GruposColores WHERE Codigo='" & Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") & "'")
          EjecutaSQL("DELETE FROM Colores WHERE GrupoColores='" & Replace(Me.Tabla.SelectedItems.Item(0).Text, "'", "''") & "'")
          Me.GeneraTabla()
        End If
      End If
    End If
  End Sub


  Private Sub BarraTipo_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
    ' Actions are chosen by button position on the toolbar, so reordering or inserting buttons
    ' changes which action each one runs.
    Select Case Me.BarraTipo.Buttons.IndexOf(e.Button)
      Case 1
        Call Me.Close()
      Case 3
        Me.Añadir()
      Case 4
        Me.Eliminar()
      Case 5
        Me.Modificar()
    End Select
  End Sub


  Private Sub GeneraTabla()
    Dim ds As New DataSet
    Dim i As Integer

    ConsultaSQL("SELECT Codigo,Nombre FROM GruposColores ORDER BY Nombre", ds, 20)
    i = 0
    Me.Tabla.Items.Clear()
    ' The row count is used as a Boolean: zero means no rows; any other count is True.
    If ds.Tables(0).Rows.Count Then
      For Each dr As DataRow In ds.Tables(0).Rows
        ' The counter i keeps the index of the item just added, so the name subitem goes on the
        ' same row as its code.
        Me.Tabla.Items.Add(ExtraeCampo(dr(0), "", "dd/MM/yy"))
        Me.Tabla.Items(i).SubItems.Add(ExtraeCampo(dr(1), "", "dd/MM/yy"))
        i += 1
      Next
    End If
    ' The list has just been rebuilt with no selection, so editing and deleting stay disabled
    ' until a row is clicked again.
    Me.btnModificar.Enabled = False
    Me.btnEliminar.Enabled = False
    Call SetFocus2(Tabla)
  End Sub

  Private Sub Añadir()
    Dim dlg As New dlgAñadirGrupoColores
    Dim ds As New DataSet
    Dim i, Valor As Integer

    ' The proposed code is the highest numeric code plus one. For example, a maximum of 12 gives
    ' 13, shown as "013". On an empty table MAX yields null, ExtraeCampo returns 0, and the code
    ' becomes 1, shown as "001".
    ConsultaSQL("SELECT MAX(CAST(Codigo AS Int))+1 FROM GruposColores", ds, 20)
    i = 0
    If ds.Tables(0).Rows.Count Then
      For Each dr As DataRow In ds.Tables(0).Rows
        Valor = ExtraeCampo(dr(0), 0, "dd/MM/yy")
      Next
      If Valor <= 0 Then Valor = 1
      dlg.lblCodigo.Text = Format(Valor, "000")

      dlg.Owner = Me
      dlg.ShowDialog()
      ' The list is refreshed only when the dialog reports acceptance.
      If dlg.Aceptar Then
        Call GeneraTabla()
      End If
    End If

  End Sub


  Private Sub Modificar()
    If Me.Tabla.SelectedItems.Count > 0 Then
      Dim dialog As New dlgAñadirGrupoColores
      dialog.Owner = Me
      dialog.lblCodigo.Text = Me.Tabla.SelectedItems.Item(0).Text
      dialog.txtNombre.Text = Me.Tabla.SelectedItems.Item(0).SubItems(1).Text
      ' The dialog opens with the selected code and name filled in and Modificar set to True.
      dialog.Modificar = True
      dialog.ShowDialog()
      If dialog.Aceptar Then Call GeneraTabla()
    End If
  End Sub

  Private Sub dlgGruposColores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call GeneraTabla()
    Me.btnModificar.Enabled = False
    Me.btnEliminar.Enabled = False
  End Sub


  Private Sub dlgGruposColores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Select Case e.KeyCode
      Case Keys.Escape
        Me.Close()
      Case Keys.F2
        ' Function-key shortcuts follow the same enabled state as the buttons.
        If Me.btnAñadir.Enabled Then
          Me.Añadir()
        End If
      Case Keys.F3
        If Me.btnEliminar.Enabled Then
          Me.Eliminar()
        End If
      Case Keys.F4
        If Me.btnModificar.Enabled Then
          Me.Modificar()
        End If
    End Select
  End Sub


  Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
    If Me.Tabla.SelectedItems.Count = 1 Then
      Me.btnModificar.Enabled = True
      Me.btnEliminar.Enabled = True
    Else
      Me.btnModificar.Enabled = False
      Me.btnEliminar.Enabled = False
    End If
  End Sub
End Class
