' Builds a VAT-type breakdown of an invoice and moves the invoice dialog between its idle, new and
' editing states. CalcularTabla rebuilds the lstTotal summary from the item rows in Tabla, with
' one summary row per type found in the TiposIVA table. Nueva, Modificar and Cancelar combine
' Bloquear/Desbloquear, which set the input panels, with BotonesBloquear/BotonesDesbloquear, which
' set the toolbar. These helpers touch overlapping controls, so the order of the calls decides the
' final state. The ModFactura flag, set by Nueva or Modificar, tells Cancelar whether to reload
' the saved invoice or return to the idle state.
Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups the item rows of Tabla by the VAT description in column 7. Each group sums the
    ''' discounted base from column 6, then derives the VAT amount, the surcharge and the gross
    ''' total from that group's Valor and Recargo percentages.
    ''' </summary>
    Private Sub CalcularTabla()
        Dim DA_IVA As DataSet
        ' The general discount is a percentage applied to every line as the factor (1 - Descuento
        ' / 100), so 10 gives 0.9.
        Dim Descuento As Double = CDbl(TextoNumerico(txtDescuento.Text, "0", -1))

        ConsultaSQL("SELECT * FROM TiposIVA", DA_IVA)

        ' Making Descripcion the primary key lets Rows.Find look up a type directly by the
        ' description text stored in column 7 of each item row.
        If DA_IVA.Tables(0).Rows.Count > 0 Then
            Dim columna(1) As DataColumn
            columna(0) = DA_IVA.Tables(0).Columns.Item("Descripcion")
            DA_IVA.Tables(0).PrimaryKey = columna
        Else
            ' With no VAT types, no line can be priced, so the summary is left untouched and the
            ' method stops.
            MsgBox("No existen ningún tipo de iva, no se puede guardar la factura", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The summary is rebuilt from scratch on each call, so calling it again after an edit does
        ' not double-count lines.
        lstTotal.Items.Clear()
        Dim i, k As Integer

        ' An item row is skipped if column 6 or column 8 is not numeric, or if its description is
        ' not found in TiposIVA.
        For i = 0 To Tabla.Items.Count - 1
            If lstTotal.Items.Count > 0 Then
                For k = 0 To lstTotal.Items.Count - 1
                    ' Summary rows are matched on the description text, so two types whose
                    ' descriptions differ only in spelling become separate rows.
                    If lstTotal.Items(k).SubItems(1).Text = Tabla.Items(i).SubItems(7).Text Then
                        If IsNumeric(Tabla.Items(i).SubItems(6).Text) And IsNumeric(Tabla.Items(i).SubItems(8).Text) Then
                            Dim iva2(0) As Object
                            Dim iva21 As DataRow
                            Dim TotalRec As Double
                            iva2(0) = Tabla.Items(i).SubItems(7).Text
                            If DA_IVA.Tables(0).Rows.Count > 0 Then
                                iva21 = DA_IVA.Tables(0).Rows.Find(iva2)
                            End If

                            If iva21 Is Nothing Then
                                ' An unknown VAT description ends the scan for this item without
                                ' adding anything.
                                Exit For
                            End If
                            TotalRec = IIf(IsNumeric(Tabla.Items(i).SubItems(5).Text), Tabla.Items(i).SubItems(5).Text, "0")
                            ' The accumulated base is parsed back from its "0.00" text and the
                            ' discounted line base is added to it. For example, 90.00 plus a 50
                            ' base at a 10 discount gives 135.00.
                            lstTotal.Items(k).SubItems(0).Text = Format(lstTotal.Items(k).SubItems(0).Text + (Tabla.Items(i).SubItems(6).Text * (1 - Descuento / 100)), "0.00")
                            ' Tax, surcharge and total are recomputed on the whole accumulated
                            ' base, not per line. With Valor 21 and Recargo 5.2, a base of 90.00
                            ' gives 18.90, then 4.68, then 113.58.
                            lstTotal.Items(k).SubItems(2).Text = Format(lstTotal.Items(k).SubItems(0).Text * (ExtraeCampo(iva21.Item("Valor"), 0, "dd/MM/yy") / 100), "0.00")
                            lstTotal.Items(k).SubItems(3).Text = Format(lstTotal.Items(k).SubItems(0).Text * (ExtraeCampo(iva21.Item("Recargo"), 0, "dd/MM/yy") / 100), "0.00")
                            lstTotal.Items(k).SubItems(4).Text = Format(lstTotal.Items(k).SubItems(0).Text * (1 + ((ExtraeCampo(iva21.Item("Valor"), 0, "dd/MM/yy") + ExtraeCampo(iva21.Item("Recargo"), 0, "dd/MM/yy")) / 100)), "0.00")
                            Exit For
                        End If
                    End If

                    ' This is reached only when no summary row matched, because a match leaves the
                    ' loop first. So a new summary row is appended only after the last existing
                    ' row has been compared.
                    If k = lstTotal.Items.Count - 1 AndAlso (IsNumeric(Tabla.Items(i).SubItems(6).Text) And IsNumeric(Tabla.Items(i).SubItems(8).Text)) Then
                        Dim iva2(0) As Object
                        Dim iva22 As DataRow
                        iva2(0) = Tabla.Items(i).SubItems(7).Text
                        If DA_IVA.Tables(0).Rows.Count > 0 Then
                            iva22 = DA_IVA.Tables(0).Rows.Find(iva2)
                        End If

                        If iva22 Is Nothing Then
                            Exit For
                        End If
                        Dim TotalRec As Double = IIf(IsNumeric(Tabla.Items(i).SubItems(5).Text), Tabla.Items(i).SubItems(5).Text, "0")
                        ' k was Count - 1, so k + 1 is the index the row about to be added will
                        ' occupy.
                        k += 1
                        ' The new row stores the discounted base in column 0 and the description
                        ' in column 1, which is the key compared at the match above. Columns 2 to
                        ' 4 are filled the same way as in the merge case.
                        lstTotal.Items.Add(Format((Tabla.Items(i).SubItems(6).Text * (1 - Descuento / 100)), "0.00"))
                        lstTotal.Items(k).SubItems.Add(Tabla.Items(i).SubItems(7).Text)
                        lstTotal.Items(k).SubItems.Add(Format(lstTotal.Items(k).SubItems(0).Text * (ExtraeCampo(iva22.Item("Valor"), 0, "dd/MM/yy") / 100), "0.00"))
                        lstTotal.Items(k).SubItems.Add(Format(lstTotal.Items(k).SubItems(0).Text * (ExtraeCampo(iva22.Item("Recargo"), 0, "dd/MM/yy") / 100), "0.00"))
                        lstTotal.Items(k).SubItems.Add(Format(lstTotal.Items(k).SubItems(0).Text * (1 + ((ExtraeCampo(iva22.Item("Valor"), 0, "dd/MM/yy") + ExtraeCampo(iva22.Item("Recargo"), 0, "dd/MM/yy")) / 100)), "0.00"))
                        Exit For
                    End If
                Next k
            Else
                If IsNumeric(Tabla.Items(i).SubItems(6).Text) And IsNumeric(Tabla.Items(i).SubItems(8).Text) Then
                    Dim iva(0) As Object
                    Dim iva1 As DataRow
                    Dim TotalRec As Double
                    iva(0) = Tabla.Items(i).SubItems(7).Text
                    If DA_IVA.Tables(0).Rows.Count > 0 Then
                        iva1 = DA_IVA.Tables(0).Rows.Find(iva)
                    End If
                    If Not iva1 Is Nothing Then
                        TotalRec = IIf(IsNumeric(Tabla.Items(i).SubItems(5).Text), Tabla.Items(i).SubItems(5).Text, "0")
                        ' The list is empty in this branch, so the first row added sits at index
                        ' 0.
                        k = 0
                        lstTotal.Items.Add(Format((Tabla.Items(i).SubItems(6).Text * (1 - Descuento / 100)), "0.00"))
                        lstTotal.Items(k).SubItems.Add(Tabla.Items(i).SubItems(7).Text)
                        lstTotal.Items(k).SubItems.Add(Format(lstTotal.Items(k).SubItems(0).Text * (ExtraeCampo(iva1.Item("Valor"), 0, "dd/MM/yy") / 100), "0.00"))
                        lstTotal.Items(k).SubItems.Add(Format(lstTotal.Items(k).SubItems(0).Text * (ExtraeCampo(iva1.Item("Recargo"), 0, "dd/MM/yy") / 100), "0.00"))
                        lstTotal.Items(k).SubItems.Add(Format(lstTotal.Items(k).SubItems(0).Text * (1 + ((ExtraeCampo(iva1.Item("Valor"), 0, "dd/MM/yy") + ExtraeCampo(iva1.Item("Recargo"), 0, "dd/MM/yy")) / 100)), "0.00"))
                    End If
                End If
            End If

        Next i
    End Sub

    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A change of VAT type triggers a recalculation through Calcular.
        Calcular()
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        ' The observations box uses FormatoTextBox mode 55, while the bank-account fields below
        ' use mode 1.
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtEntidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntidad.TextChanged
        FormatoTextBox(sender, 1)
        ' Focus moves on as soon as 4 characters are typed. The Focused check keeps text filled in
        ' by code from triggering SendEnter.
        If Len(sender.Text) = 4 And sender.Focused Then SendEnter(Me)
    End Sub

    Private Sub txtOficina_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOficina.TextChanged
        FormatoTextBox(sender, 1)
        If Len(sender.Text) = 4 And sender.Focused Then SendEnter(Me)
    End Sub

    Private Sub txtDC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDC.TextChanged
        FormatoTextBox(sender, 1)
        ' The DC field advances after 2 characters instead of 4.
        If Len(sender.Text) = 2 And sender.Focused Then SendEnter(Me)
    End Sub

    Private Sub txtCuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Later settings override earlier ones. For example, Desbloquear turns lstTotal and
    ''' txtDescuento back on and leaves FormasPago disabled but visible. ModFactura = False makes a
    ''' later Cancelar reset the form instead of reloading an invoice.
    ''' </summary>
    Public Sub Nueva()
        limpiar()
        Bloquear()
        PanelRectificativa.Enabled = False
        PanelRectificativa.Visible = False
        PanelRectificativa2.Visible = False
        DatosFactura.Enabled = True
        dpFecha.Enabled = False
        FormasPago.Enabled = False
        FormasPago.Visible = True
        UtilizaHueco = False
        lstTotal.Enabled = False
        txtDescuento.Enabled = False
        RellenaSeries()
        cmbFPago.SelectedIndex = 0
        BotonesDesbloquear()
        DatosCliente.Enabled = False
        ModFactura = False
        Desbloquear()
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        PanelRectificativa.Visible = False
        FormasPago.Visible = True
        DatosCliente.Enabled = True
        ' The form is renamed through MDIGestion only when it is hosted as an MDI child.
        If Not Me.MdiParent Is Nothing Then
            MDIGestion.CambiarNombreForm(Me, "Nueva Factura Emitida")
        End If
        cmbSerie.Focus()
    End Sub

    Private Sub Modificar()
        ' An invoice showing the rectified panel cannot be edited.
        If PanelRectificativa2.Visible Then
            MsgBox("No se puede modificar una factura rectificada", MsgBoxStyle.Information)
            Exit Sub
        End If
        Desbloquear()
        BotonesDesbloquear()
        DatosFactura.Enabled = True
        dpFecha.Enabled = True
        FormasPago.Enabled = True
        FormasPago.Visible = True
        UtilizaHueco = False
        lstTotal.Enabled = True
        txtDescuento.Enabled = True
        DatosCliente.Enabled = True
        ' These lines must run after Desbloquear, which disables btnAñadir and FormasPago.
        btnAñadir.Enabled = True
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        ' This flag makes Cancelar reload the saved invoice through RellenaFactura instead of
        ' clearing the form.
        ModFactura = True
    End Sub

    Private Sub Cancelar()
        Dim Msg
        ' Nothing is discarded unless the user answers Yes.
        Msg = MsgBox("¿Desea cancelar la factura actual? La factura no será guardada", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.Yes Then
            limpiar()
            If ModFactura Then
                RellenaFactura()
            Else
                Bloquear()
                PanelRectificativa.Enabled = False
                PanelRectificativa.Visible = False
                DatosFactura.Enabled = True
                dpFecha.Enabled = False
                FormasPago.Enabled = False
                FormasPago.Visible = True
                lstTotal.Enabled = False
                txtDescuento.Enabled = False
                RellenaSeries()
                cmbFPago.SelectedIndex = 0
                cmbSerie.Enabled = False
                SetFocus2(cmbSerie)
                ' BotonesBloquear enables print, preview and modify, so the next lines switch them
                ' off again because no invoice is shown.
                BotonesBloquear()
                btnImprimir.Enabled = False
                btnPrevisualizar.Enabled = False
                btnModFactura.Enabled = False
                DatosCliente.Enabled = False
                UtilizaHueco = False

            End If

        End If
    End Sub

    ''' <summary>
    ''' This toolbar state is the opposite of BotonesDesbloquear: the invoice can be printed or
    ''' modified, but not saved or cancelled.
    ''' </summary>
    Private Sub BotonesBloquear()
        btnGuardar.Enabled = False
        btnNuevo.Enabled = True
        btnModFactura.Enabled = True
        btnCancelar.Enabled = False
        btnImprimir.Enabled = True
        btnPrevisualizar.Enabled = True
    End Sub

    Private Sub BotonesDesbloquear()
        btnGuardar.Enabled = True
        btnNuevo.Enabled = False
        btnModFactura.Enabled = False
        btnCancelar.Enabled = True
        btnImprimir.Enabled = False
        btnPrevisualizar.Enabled = False
    End Sub

    ''' <summary>
    ''' This opens the header, client and observation panels, but keeps the line-editing buttons and
    ''' payment methods off until Desbloquear2 runs.
    ''' </summary>
    Private Sub Desbloquear()
        PanelRectificativa.Enabled = True
        DatosFactura.Enabled = True
        cmbSerie.Enabled = True
        dpFecha.Enabled = True
        DatosCliente.Enabled = True
        Observaciones.Enabled = True
        btnAñadir.Enabled = False
        btnAñadirAlbaran.Enabled = False
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        FormasPago.Enabled = False
        lstTotal.Enabled = True
        txtDescuento.Enabled = True
    End Sub

    Private Sub Desbloquear2()
        btnAñadir.Enabled = True
        Dim DA_Series As New DataSet
        ConsultaSQL("SELECT SerieAlbaranes FROM ConfigSeries", DA_Series)
        Dim DatosSerie As DataRow
        If DA_Series.Tables(0).Rows.Count > 0 Then
            For Each DatosSerie In DA_Series.Tables(0).Rows
                ' Each ConfigSeries row overwrites the result, so only the last row decides. The
                ' delivery-note button is enabled only when the chosen series equals that row's
                ' SerieAlbaranes and is one character long.
                If cmbSerie.Text = ExtraeCampo(DatosSerie.Item(0), "", "dd/MM/yy") And Len(cmbSerie.Text) = 1 Then
                    btnAñadirAlbaran.Enabled = True
                Else
                    btnAñadirAlbaran.Enabled = False
                End If
            Next
        Else
            btnAñadirAlbaran.Enabled = False
        End If
        ' Payment methods become editable together with line entry.
        FormasPago.Enabled = True
    End Sub

End Class
