' Manages the purchase VAT types stored in the TiposIVACompras table through a list view and a
' toolbar. GeneraTabla reloads the list from the database and resets the toolbar. Añadir,
' Eliminar, Modificar and Predeterminar each write through EjecutaSQL and then call GeneraTabla to
' redraw. Selection changes enable the row buttons, and the F-key shortcuts only act while the
' matching button is enabled.
Imports Microsoft.VisualBasic.ControlChars
Imports System.Data.SqlClient

Public Class dlgTiposIVACompra
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

    Private Sub Eliminar()
        ' The item's own Text is the Codigo column, and SubItems(1) is the description shown in
        ' the prompt.
        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("¿Desea eliminar el tipo de iva '" & Tabla.SelectedItems(0).SubItems(1).Text & "'?" & vbCrLf & "No elimine este tipo de iva si lo ha utilizado en algún artículo, factura, etc.",  _
            MsgBoxStyle.YesNo) =  _
            MsgBoxResult.Yes Then
                EjecutaSQL("DELETE TiposIVACompras WHERE Codigo='" & Tabla.SelectedItems(0).Text & "'", True)
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub Predeterminar()
        Dim tmp As String
        If Tabla.SelectedItems.Count > 0 Then
            ' Every row is cleared before the chosen one is set, so at most one row ends up marked
            ' as the default.
            EjecutaSQL("UPDATE TiposIVACompras SET Defecto='0'", True)
            tmp = Tabla.SelectedItems(0).SubItems(cCodigo.Index).Text
            EjecutaSQL("UPDATE TiposIVACompras SET Defecto='1' WHERE Codigo='" & tmp & "'", True)
            GeneraTabla()
        End If
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Only indexes 1, 3, 4, 5 and 7 run an action; a click on any other button index does
        ' nothing.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1 'Cerrar
                Me.Close()
            Case 3 'Añadir
                Añadir()
            Case 4 'Eliminar
                Eliminar()
            Case 5 'Modificar
                Modificar()
            Case 7 'Predeterminar
                Predeterminar()
        End Select
    End Sub

    Private Sub GeneraTabla()
        Dim Grid As DataSet
        Dim DR As DataRow
        Dim i As Integer

        Grid = New DataSet
        ' Sorting by Defecto DESC puts the default type first, then the rows follow by surcharge
        ' and rate.
        ConsultaSQL("SELECT Codigo,Descripcion,Valor,Recargo,SubCuenta,SubcuentaRecargo,Defecto FROM TiposIVACompras ORDER BY Defecto DESC,Recargo,Valor", Grid)
        i = 0
        ' The list is cleared first, so the counter i always equals the index of the item just
        ' added.
        Tabla.Items.Clear()
        If Grid.Tables(0).Rows.Count > 0 Then
            For Each DR In Grid.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(DR("Codigo"), "", "dd/MM/yy"))
                ' Sub-items must be added in the same order as the columns, because Modificar
                ' reads them back through cNombre.Index, cValor.Index and the other column
                ' indexes.
                Tabla.Items(i).SubItems.Add(ExtraeCampo(DR("Descripcion"), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(DR("Valor"), 0, "dd/MM/yy")))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(DR("Recargo"), 0, "dd/MM/yy")))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(DR("Subcuenta"), "", "dd/MM/yy")))
                Tabla.Items(i).SubItems.Add(CStr(ExtraeCampo(DR("SubcuentaRecargo"), "", "dd/MM/yy")))
                If ExtraeCampo(DR("Defecto"), False, "dd/MM/yy") = True Then
                    Tabla.Items(i).SubItems.Add("(Predet.)")
                    Tabla.Items(i).BackColor = System.Drawing.Color.FromArgb(-6226016)
                Else
                    Tabla.Items(i).SubItems.Add("")
                End If
                i = i + 1
            Next
        End If

        ' Refilling the list drops the selection, so the row buttons stay off until
        ' Tabla_SelectedIndexChanged sees exactly one selected row.
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        btnPredeterminar.Enabled = False
        SetFocus2(Tabla)
    End Sub

    Private Sub Añadir()
        Dim dlg As dlgAñadirTipoIVACompra
        Dim SQL As String
        Dim Tabla As DataSet
        Dim DR As DataRow
        Dim Numero As Integer

        dlg = New dlgAñadirTipoIVACompra
        dlg.Owner = Me
        ' The code "-1" is passed for a new entry, while Modificar passes the existing code.
        dlg.Codigo = "-1"
        dlg.ShowDialog()
        If dlg.Aceptar = True Then
            ' An empty description cancels the insert with no message.
            If dlg.txtDescripcion.Text = "" Then
                dlg.Dispose()
                Exit Sub
            End If
            ' This local DataSet named Tabla hides the form's list view, which is why the next
            ' lines reach the list through Me.Tabla.
            Tabla = New DataSet
            ConsultaSQL("SELECT MAX(Codigo)+1 FROM TiposIVACompras", Tabla)
            Dim i As Integer
            i = 0
            Me.Tabla.Items.Clear()
            If Tabla.Tables(0).Rows.Count > 0 Then
                For Each DR In Tabla.Tables(0).Rows
                    Numero = ExtraeCampo(DR.Item(0), 0, "dd/MM/yy")
                Next
                ' If the query gives no usable number, Numero stays at 0 or below and becomes 1;
                ' with existing codes 1 to 4 it becomes 5.
                If Numero <= 0 Then
                    Numero = 1
                End If
                ' Text that is not numeric becomes "0". Str always writes a point decimal, so
                ' under a comma-decimal culture "21,5" is stored as " 21.5". Quotes in text fields
                ' are doubled to stay inside the SQL literals.
                SQL = "INSERT INTO TiposIVACompras (Codigo,Descripcion,Valor,Recargo,SubCuenta,SubcuentaRecargo) values('" & Numero & "','" & Replace(dlg.txtDescripcion.Text, "'", "''") & "','" & Str(CDbl(IIf(IsNumeric(dlg.txtIVA.Text) = False, "0", dlg.txtIVA.Text))) & "','" & Str(CDbl(IIf(IsNumeric(dlg.txtRecargo.Text) = False, "0", dlg.txtRecargo.Text))) & "','" & Replace(Trim(dlg.txtSubCuenta.Text), "'", "''") & "','" & Replace(Trim(dlg.txtSubcuentaRecargo.Text), "'", "''") & "')"
                EjecutaSQL(SQL, True)

                GeneraTabla()
            End If
        End If
        dlg.Dispose()
    End Sub

    Private Sub Modificar()
        Dim dlg As dlgAñadirTipoIVACompra
        Dim SQL As String

        If Tabla.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        dlg = New dlgAñadirTipoIVACompra
        dlg.Owner = Me
        dlg.Codigo = Tabla.SelectedItems(0).Text
        dlg.txtDescripcion.Text = Tabla.SelectedItems(0).SubItems(cNombre.Index).Text
        dlg.txtIVA.Text = Tabla.SelectedItems(0).SubItems(cValor.Index).Text
        dlg.txtRecargo.Text = Tabla.SelectedItems(0).SubItems(cRecargo.Index).Text
        dlg.txtSubCuenta.Text = Tabla.SelectedItems(0).SubItems(cSubCuenta.Index).Text
        dlg.txtSubcuentaRecargo.Text = Tabla.SelectedItems(0).SubItems(cSubcuentaRecargo.Index).Text
        ' The rate and surcharge boxes are locked, and the UPDATE below only rewrites the
        ' description and the two subaccounts.
        dlg.txtIVA.Enabled = False
        dlg.txtRecargo.Enabled = False
        dlg.ShowDialog()
        If dlg.Aceptar = True Then
            ' The row is found again by the selected item's Codigo, which is still selected
            ' because the dialog is modal.
            SQL = "UPDATE TiposIVACompras SET Descripcion='" & Replace(dlg.txtDescripcion.Text, "'", "''") & "', SubCuenta='" & Replace(dlg.txtSubCuenta.Text, "'", "''") & "', SubcuentaRecargo='" & Replace(dlg.txtSubcuentaRecargo.Text, "'", "''") & "' WHERE Codigo='" & Tabla.SelectedItems(0).Text & "'"
            EjecutaSQL(SQL, True)

            GeneraTabla()
        End If
        dlg.Dispose()
    End Sub

    Private Sub dlgTiposRecargo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' The shortcuts check each button's Enabled state, so they follow the same single-selection
    ''' rule as the toolbar.
    ''' </summary>
    Private Sub dlgTiposRecargo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F2
                If btnAñadir.Enabled Then
                    Añadir()
                End If
            Case Keys.F3
                If btnEliminar.Enabled Then
                    Eliminar()
                End If
            Case Keys.F4
                If btnModificar.Enabled Then
                    Modificar()
                End If
            Case Keys.F5
                If btnPredeterminar.Enabled Then
                    Predeterminar()
                End If
        End Select
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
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
