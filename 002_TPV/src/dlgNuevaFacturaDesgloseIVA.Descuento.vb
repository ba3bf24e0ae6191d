' Event handlers for an invoice dialog with a VAT breakdown. They react to the discount checkbox,
' the line list, the series selector for the invoice being rectified, a due-date grid and a
' gap-search button. When the discount is switched off, each line's amounts are rebuilt from its
' own subitems and from VAT rates looked up in the TiposIVA table, and then Encabezado and
' Calcular run. In the due-date grid, a TextChanged handler is attached to the editing textbox of
' the total column while a cell is edited and detached when editing ends, after which
' TotalVencimientos runs.
Option Strict Off
Option Explicit On

Imports System.Transactions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    Private Sub ckDescuento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckDescuento.CheckedChanged
        Dim miTipoIVA As DataRow
        PanelDescuento.Visible = ckDescuento.Checked
        If ckDescuento.Checked = False Then txtDescuento.Text = ""

        ' Line amounts are rebuilt only when the discount is turned off; turning it on only shows
        ' the panel before Encabezado and Calcular run.
        If ckDescuento.Checked = False Then
            Dim dtsTiposIVA As New DataSet
            ConsultaSQL("SELECT * FROM TiposIVA", dtsTiposIVA)
            ' With no VAT types the handler returns early, so Encabezado and Calcular are skipped.
            If dtsTiposIVA.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' Keying the table on Descripcion lets Rows.Find match the description text stored in
            ' subitem 7 of each line.
            Dim primaryKeyColumns(1) As DataColumn
            primaryKeyColumns(0) = dtsTiposIVA.Tables(0).Columns("Descripcion")
            dtsTiposIVA.Tables(0).PrimaryKey = primaryKeyColumns

            Dim Aux As ListViewItem
            For Each Aux In Tabla.Items
                Dim Porcentaje, Porcentaje_RE As Double
                Dim arDatos() As Object
                Aux.SubItems(5).Text = ""
                ' Lines whose subitem 1 or 4 is not numeric keep their previous subitems 6 and 8;
                ' only subitem 5 is blanked.
                If IsNumeric(Aux.SubItems(1).Text) And IsNumeric(Aux.SubItems(4).Text) Then

                    Aux.SubItems(6).Text = Format(CDbl(Aux.SubItems(1).Text) * CDbl(Aux.SubItems(4).Text), DecimVenta)
                    Porcentaje = 0
                    Porcentaje_RE = 0
                    ReDim arDatos(0)
                    arDatos(0) = Aux.SubItems(7).Text

                    If dtsTiposIVA.Tables(0).Rows.Count > 0 Then
                        miTipoIVA = dtsTiposIVA.Tables(0).Rows.Find(arDatos)
                    End If

                    ' When no VAT type matches, both percentages stay 0, so subitem 8 equals
                    ' subitem 6.
                    If Not miTipoIVA Is Nothing Then
                        Porcentaje = ExtraeCampo(miTipoIVA.Item("Valor"), 0, "dd/MM/yy")
                        Porcentaje_RE = ExtraeCampo(miTipoIVA.Item("Recargo"), 0, "dd/MM/yy")
                    End If

                    ' Example: subitems 1 and 4 of 2 and 10 give 20 in subitem 6, and Valor 21
                    ' with Recargo 5.2 gives 20 × 1.262 = 25.24.
                    Aux.SubItems(8).Text = Format(CDbl(Aux.SubItems(6).Text) * (1 + (Porcentaje + Porcentaje_RE) / 100), DecimVenta)

                End If
            Next

        End If


        Encabezado()
        Calcular()
    End Sub


    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' The buttons can be enabled only while saving is allowed and the customer number is
        ' exactly 5 characters long. Modify needs exactly one selected line, while delete accepts
        ' one or more.
        If btnGuardar.Enabled And Len(txtNCliente.Text) = 5 Then
            If Tabla.SelectedItems.Count = 1 Then
                btnModificar.Enabled = True
                btnEliminar.Enabled = True
            ElseIf Tabla.SelectedItems.Count > 1 Then
                btnModificar.Enabled = False
                btnEliminar.Enabled = True
            Else
                btnModificar.Enabled = False
                btnEliminar.Enabled = False
            End If
        Else
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
        End If
    End Sub

    Private Sub cmbSerieRec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerieRec.SelectedIndexChanged

        ' The rectified invoice is filled only when a 9-character number and a series are both
        ' present; otherwise the rectification fields are cleared.
        If Len(txtFacturaRec.Text) = 9 And cmbSerieRec.SelectedIndex >= 0 Then
            RellenaFacturaRec(cmbSerieRec.Text + txtFacturaRec.Text)
        Else
            LimpiarRec()
        End If


    End Sub

    Private Sub dgVencimientos2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVencimientos2.CellEndEdit
        'actualizamos la totalidad
        If Not TextodgVencimientos Is Nothing Then
            ' Detaching here stops handlers from piling up on an editing control that the grid
            ' reuses, because each edit of the total column attaches the handler again.
            RemoveHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        End If
        TotalVencimientos()
    End Sub

    Private Sub dgVencimientos2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVencimientos2.EditingControlShowing
        'obtiene el control de edicion
        If dgVencimientos2.SelectedCells.Count > 0 AndAlso dgVencimientos2.Columns(dgVencimientos2.SelectedCells(0).ColumnIndex).Name = cVencimTotal.Name Then
            TextodgVencimientos = e.Control
            AddHandler TextodgVencimientos.TextChanged, AddressOf TextodgTextoVencimientos_TextChanged
        End If
    End Sub

    Private Sub dgVencimientos2_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVencimientos2.RowValidating
        If e.RowIndex >= 0 Then
            If IsNumeric(dgVencimientos2.Rows(e.RowIndex).Cells(cVencimTotal.Name).Value) Then
                dgVencimientos2.Rows(e.RowIndex).ErrorText = ""
            Else
                ' Only error text is set and e.Cancel is not changed, so the user can still leave
                ' a row with a blank total.
                dgVencimientos2.Rows(e.RowIndex).ErrorText = "El importe total del vencimiento no puede estar en blanco"
            End If
        End If
    End Sub

    Private Sub TextodgTextoVencimientos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'obtenemos el texto
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub btnUtilizarHueco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUtilizarHueco.Click
        'En la fecha que nos pasan nos fijamos si existen huecos y, en caso afirmativo, saltamos a ellos
        ComprobarHuecosFacturacion(False)
    End Sub
End Class
