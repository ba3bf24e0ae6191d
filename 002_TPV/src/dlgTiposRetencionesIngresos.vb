''' <summary>
''' Shows the income withholding types stored in TiposRetensionIngresos in a list and lets the user
''' add, delete, edit and mark one as the default. Toolbar buttons and the Escape, F2 and F3 keys
''' route to these actions. Each action writes through EjecutaSQL and then calls GeneraTabla to
''' reload the list from the database. Every action identifies a row by its code, read from the
''' first column of the selected item, which GeneraTabla fills with Codigo.
''' </summary>
Public Class dlgTiposRetencionesIngresos

    Private Sub Eliminar()
        If Tabla.SelectedItems.Count <= 0 Then
            MsgBox("Seleccione algún tipo de retencion de ingresos de la tabla para poder eliminarlo", MsgBoxStyle.Information)
        Else
            Dim opc
            ' The confirmation shows the description (column 1), while the delete itself uses the
            ' code held in the item text.
            opc = MsgBox("Desea eliminar el tipo de retencion de ingresos '" & Tabla.SelectedItems(0).SubItems(1).Text & "'", MsgBoxStyle.YesNo)
            If opc = MsgBoxResult.Yes Then
                ' Single quotes are doubled so a code containing an apostrophe stays inside the
                ' SQL literal.
                Call EjecutaSQL("DELETE TiposRetensionIngresos WHERE Codigo='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub Predeterminar()
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        ' Clearing Defecto on every row before setting it on the selected code leaves only that
        ' code marked. Running the two updates in the opposite order would clear the new default
        ' as well.
        Call EjecutaSQL("UPDATE TiposRetensionIngresos SET Defecto='0'", True)
        Call EjecutaSQL("UPDATE TiposRetensionIngresos SET Defecto='1' WHERE Codigo='" & Replace(Tabla.SelectedItems(0).SubItems(0).Text, "'", "''") & "'", True)
        Call GeneraTabla()
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' The index counts every button on the toolbar, so indices 0, 2 and 6 match no case and do
        ' nothing.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Añadir()
            Case 4
                Eliminar()
            Case 5
                Modificar()
            Case 7
                Predeterminar()
        End Select
    End Sub

    Private Sub GeneraTabla()
        Dim datos As DataSet
        Dim rs As DataRow
        Dim i As Integer
        Dim Linea As String
        Dim strCelda As String

        datos = New DataSet
        ' Sorting by Defecto descending puts the default rows at the top, with the rest ordered by
        ' ascending Valor.
        Call ConsultaSQL("SELECT Codigo,Descripcion,Valor,SubCuenta,Defecto FROM TiposRetensionIngresos ORDER BY Defecto DESC,Valor", datos)

        i = 0
        Tabla.Items.Clear()
        If datos.Tables(0).Rows.Count > 0 Then
            For Each rs In datos.Tables(0).Rows
                With Tabla
                    ' i tracks the item just added: the list was cleared first, so the nth row
                    ' read lands at index n.
                    .Items.Add(ExtraeCampo(rs(0), "", "dd/MM/yy"))          ' Codigo
                    .Items(i).SubItems.Add(ExtraeCampo(rs(1), "", "dd/MM/yy"))
                    .Items(i).SubItems.Add(CStr(ExtraeCampo(rs(2), "", "dd/MM/yy")))
                    .Items(i).SubItems.Add(ExtraeCampo(rs(3), "", "dd/MM/yy"))

                    ' Only default rows get a fifth column, so other rows carry four columns in
                    ' total.
                    If ExtraeCampo(rs(4), False, "dd/MM/yy") = True Then
                        'Pinta los predeterminados
                        .Items(i).SubItems.Add("(Predet.)")
                        .Items(i).BackColor = Color.FromArgb(-6226016)    '160,255,160
                    End If
                    i = i + 1
                End With
            Next
        End If

        ' Botones
        If Tabla.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
        Else
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
        End If

        SetFocus2(Tabla)
    End Sub

    Private Sub Añadir()
        Dim datos As DataSet
        Dim rs As DataRow
        Dim i As Integer
        Dim Linea As String
        Dim NuevoCod As Integer
        Dim dlg As dlgAñadirTipoRetIngresos

        dlg = New dlgAñadirTipoRetIngresos
        dlg.Owner = Me
        dlg.ShowDialog()
        If dlg.Aceptar Then
            If dlg.txtDescripcion.Text = "" Then
                dlg.Dispose()
                Exit Sub
            Else
                datos = New DataSet
                ' With existing codes 1, 2 and 5 the query returns 6. On an empty table MAX yields
                ' no value, and the check below turns any result of zero or less into 1.
                Call ConsultaSQL("SELECT MAX(Codigo)+1 FROM TiposRetensionIngresos", datos)

                i = 0
                Tabla.Items.Clear()
                If datos.Tables(0).Rows.Count > 0 Then
                    For Each rs In datos.Tables(0).Rows
                        NuevoCod = ExtraeCampo(rs(0), 0, "dd/MM/yy")        ' Calculamos nuevo codigo
                    Next

                    If NuevoCod <= 0 Then NuevoCod = 1
                    Linea = "INSERT INTO TiposRetensionIngresos" & _
                            " (Codigo,Descripcion,SubCuenta,Valor)" & _
                            " values('" & NuevoCod & _
                            "','" & Replace(dlg.txtDescripcion.Text, "'", "''") & _
                            "','" & Replace(dlg.txtSubCuenta.Text, "'", "''") & _
                            "','" & Str(CDbl(IIf(dlg.txtIRPF.Text = "", "0", dlg.txtIRPF.Text))) & "')"
                    Call EjecutaSQL(Linea, True)

                    GeneraTabla()
                End If
            End If
        End If
        dlg.Dispose()
    End Sub

    Private Sub Modificar()
        Dim datos As DataSet
        Dim rs As DataRow
        Dim NumRegistros As Integer
        Dim i As Integer
        Dim dlg As dlgAñadirTipoRetIngresos
        Dim Linea As String
        Dim Codigo As String
        Dim OpIva As String

        If Tabla.SelectedItems.Count <= 0 Then
            MsgBox("Seleccione algún tipo de retención de ingresos de la tabla para poder modificarlo", MsgBoxStyle.Information)
        Else
            Codigo = Tabla.SelectedItems(0).SubItems(0).Text

            dlg = New dlgAñadirTipoRetIngresos
            dlg.Owner = Me
            ' The IRPF box is disabled and the UPDATE below sets only Descripcion and SubCuenta,
            ' so an existing row's Valor is never changed here.
            dlg.txtIRPF.Enabled = False
            dlg.txtDescripcion.Text = Tabla.SelectedItems(0).SubItems(1).Text
            dlg.txtIRPF.Text = Tabla.SelectedItems(0).SubItems(2).Text
            dlg.txtSubCuenta.Text = Tabla.SelectedItems(0).SubItems(3).Text
            dlg.ShowDialog()
            If dlg.Aceptar Then
                ' An empty description abandons the edit without writing anything.
                If dlg.txtDescripcion.Text = "" Then
                    dlg.Dispose()
                    Exit Sub
                Else
                    Tabla.Items.Clear()
                    Linea = "UPDATE TiposRetensionIngresos" & _
                            " SET Descripcion='" & Replace(dlg.txtDescripcion.Text, "'", "''") & _
                            "', SubCuenta='" & Replace(dlg.txtSubCuenta.Text, "'", "''") & _
                            "' WHERE Codigo='" & Replace(Codigo, "'", "''") & "'"
                    Call EjecutaSQL(Linea, True)
                    Call GeneraTabla()
                End If
            End If
            dlg.Dispose()
        End If
    End Sub

    Private Sub dlgTiposRetensionesGastos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    Private Sub dlgTiposRetensionesGastos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F2
                ' F2 and F3 honour the enabled state of the matching buttons, so F3 deletes only
                ' when exactly one row is selected.
                If btnAñadir.Enabled Then Añadir()
            Case Keys.F3
                If btnEliminar.Enabled Then Eliminar()
        End Select
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' This applies the same button rule as the end of GeneraTabla: delete and modify are
        ' enabled only when exactly one row is selected.
        If Tabla.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
        Else
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub

End Class
