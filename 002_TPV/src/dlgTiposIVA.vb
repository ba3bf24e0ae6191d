''' <summary>
''' Keeps the VAT types of the TiposIVA table in the Tabla list view, with columns for code,
''' description, rate, surcharge, subaccount and a default marker. Each change (add, delete, modify,
''' make default) runs SQL through EjecutaSQL and then calls GeneraTabla to reload the list. The
''' reload also disables the selection-dependent buttons until a row is picked again. Toolbar clicks
''' and function keys lead to the same private routines, and the keys first check the matching
''' button's Enabled state, so the selection rule governs them as well. Adding and modifying share
''' the dlgAñadirTipoIVA dialog, which gets a Codigo of "-1" for a new row.
''' </summary>
Public Class dlgTiposIVA
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region

    Private Sub Eliminar()

        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        ' The prompt shows the description (subitem 1), but the DELETE matches on the code held in
        ' the item's own text; only the message warns against deleting a type already in use.
        If MsgBox("¿Desea eliminar el tipo de IVA '" & Tabla.SelectedItems.Item(0).SubItems(1).Text & "'?" & vbNewLine & _
                   "No elimine este tipo de iva si lo ha utilizado en algún artículo, factura, etc.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EjecutaSQL("DELETE TiposIVA WHERE Codigo='" & Tabla.SelectedItems.Item(0).Text & "'", True)
            GeneraTabla()
        End If

    End Sub

    Private Sub Predeterminar()

        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        ' Every row is cleared before the chosen one is set, so at most one row is the default; in
        ' the other order the first statement would wipe the new default.
        EjecutaSQL("UPDATE TiposIVA SET Defecto='0'", True)
        EjecutaSQL("UPDATE TiposIVA SET Defecto='1' WHERE Codigo='" & Tabla.SelectedItems.Item(0).SubItems(0).Text & "'", True)
        GeneraTabla()

    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick

        ' The cases are button positions within BarraTipo, so reordering the toolbar changes which
        ' routine runs; positions not listed do nothing.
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

        Dim ds As DataSet
        Dim i As Int32

        ds = New DataSet
        ' Sorting on Defecto DESC lists the default type first, then the rest by surcharge and
        ' rate.
        ConsultaSQL("SELECT Codigo,Descripcion,Valor,Recargo,Subcuenta,Defecto FROM TiposIVA ORDER BY Defecto DESC,Recargo,Valor", ds)

        ' i is the index of the item just added, so its subitems attach to the current row; it
        ' must advance exactly once per row.
        i = 0
        Tabla.Items.Clear()

        If ds.Tables(0).Rows.Count > 0 Then

            Dim row As DataRow

            For Each row In ds.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(row.Item(0), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(row.Item(1), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(row.Item(2), 0, "dd/MM/yy")))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(row.Item(3), 0, "dd/MM/yy")))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(row.Item(4), "", "dd/MM/yy")))
                ' Only the default row gets a sixth subitem and a coloured background; the other
                ' rows have five subitems.
                If ExtraeCampo(row.Item(5), False, "dd/MM/yy") = True Then
                    Tabla.Items(i).SubItems.Add("(Predet.)")
                    Tabla.Items(i).BackColor = Color.FromArgb(-6226016)
                End If
                i = i + 1
            Next

        End If

        ' A reload leaves nothing selected, so the buttons that act on a selection are disabled.
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        btnPredeterminar.Enabled = False
        SetFocus2(Tabla)

    End Sub

    Private Sub Añadir()

        Dim F As New dlgAñadirTipoIVA
        Dim ds As DataSet
        Dim i As Int32
        Dim row As DataRow
        Dim sql As String
        Dim CodigoNuevo As Integer

        F.Owner = Me
        F.Codigo = "-1"
        F.ShowDialog()
        If F.Aceptar Then
            If F.txtDescripcion.Text = "" Then Exit Sub
            ds = New DataSet
            ConsultaSQL("SELECT MAX(Codigo)+1 FROM TiposIVA", ds)
            i = 0
            ' The list is emptied here and refilled by GeneraTabla after the insert.
            Tabla.Items.Clear()
            If ds.Tables(0).Rows.Count > 0 Then
                For Each row In ds.Tables(0).Rows
                    CodigoNuevo = ExtraeCampo(row.Item(0), 0, "dd/MM/yy")
                Next
                If CodigoNuevo <= 0 Then CodigoNuevo = 1
                ' Non-numeric rate or surcharge text is stored as 0; Str writes a period as the
                ' decimal separator, and quotes in the text fields are doubled so they stay inside
                ' the SQL literals.
                sql = "INSERT INTO TiposIVA " & _
                                "(Codigo,Descripcion," & _
                                "Valor,Recargo,Subcuenta) " & _
                                "values(" & _
                               "'" & CodigoNuevo & "','" & Replace(F.txtDescripcion.Text, "'", "''") & "','" & _
                               Str(CDbl(IIf(Not IsNumeric(F.txtIVA.Text), "0", F.txtIVA.Text))) & "'," & _
                               "'" & Str(CDbl(IIf(Not IsNumeric(F.txtRecargo.Text), "0", F.txtRecargo.Text))) & "'," & _
                               "'" & Replace(Trim(F.txtSubCuenta.Text), "'", "''") & "')"
                EjecutaSQL(sql, True)
                GeneraTabla()
            End If
        End If

    End Sub

    Private Sub Modificar()

        ' No tiene que permitir modificar el codigo, ni el IVA, ni el RE

        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        Dim F As New dlgAñadirTipoIVA
        Dim sql As String

        F.Owner = Me
        F.Codigo = Tabla.SelectedItems.Item(0).Text
        F.txtDescripcion.Text = Tabla.SelectedItems.Item(0).SubItems(1).Text
        F.txtIVA.Text = Tabla.SelectedItems.Item(0).SubItems(2).Text
        F.txtRecargo.Text = Tabla.SelectedItems.Item(0).SubItems(3).Text
        F.txtSubCuenta.Text = Tabla.SelectedItems.Item(0).SubItems(4).Text
        ' Only the description and subaccount stay editable, matching the two columns the UPDATE
        ' writes.
        F.txtIVA.Enabled = False
        F.txtRecargo.Enabled = False
        F.ShowDialog()

        If F.Aceptar Then
            ' The WHERE reads the selected item after the modal dialog closes, relying on the
            ' selection not having changed meanwhile.
            sql = "UPDATE TiposIVA SET " & _
                  "Descripcion='" & Replace(F.txtDescripcion.Text, "'", "''") & "'," & _
                  " SubCuenta='" & Replace(F.txtSubCuenta.Text, "'", "''") & "' WHERE Codigo='" & Tabla.SelectedItems.Item(0).Text & "'"
            EjecutaSQL(sql, True)
            GeneraTabla()
        End If

    End Sub

    Private Sub dlgTiposIVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    Private Sub dlgTiposIVA_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.Escape
                Me.Close()

            Case Keys.F2
                ' Checking Enabled first makes each key follow the same rules as its button.
                If btnAñadir.Enabled Then Añadir()

            Case Keys.F3
                If btnEliminar.Enabled Then Eliminar()

            Case Keys.F4
                If btnModificar.Enabled Then Modificar()

            Case Keys.F5
                If btnPredeterminar.Enabled Then Predeterminar()

        End Select

    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged

        ' The actions read item 0, so they are enabled only when exactly one item is selected.
        If Tabla.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnPredeterminar.Enabled = True
        Else
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
            btnPredeterminar.Enabled = False
        End If

    End Sub

End Class
