' Handles the delivery-note dialog's customer panel and its list of concept lines. Typing a
' customer number that reaches five characters looks the customer up in Clientes, fills the
' customer labels and calls Desbloquear2; any other length clears the panel and the lines through
' LimpiarCli. Lines are added or edited through dlgAñadirConceptoAl, and each value from that
' dialog is copied into a fixed ListView sub-item position that btnModificar and Calcular later
' read back by index. Adding, deleting and a modify with a known customer all end with Calcular
' refreshing the total. Function keys on the form run the same actions as the buttons, but only
' while those buttons are enabled, and Nueva resets the form for a new note.
Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs the lookup with quotes in the number doubled, so O'Neil becomes O''Neil in the SQL
    ''' literal. If several rows match, the labels keep the last row's values. A match clears the
    ''' line list and calls Desbloquear2. No match calls LimpiarCli.
    ''' </summary>
    Private Sub RellenaDatos()
        Dim dts As New DataSet
        Dim dtr As DataRow

        ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", dts)
        If dts.Tables(0).Rows.Count > 0 Then
            For Each dtr In dts.Tables(0).Rows
                lblNombre.Text = ExtraeCampo(dtr("Nombre"))
                lblCIF.Text = ExtraeCampo(dtr("CIF"))
                lblCContabilidad.Text = ExtraeCampo(dtr("Codigo"))
                lblCP.Text = ExtraeCampo(dtr("CPostal"))
                lblDireccion.Text = ExtraeCampo(dtr("Direccion"))
                lblPais.Text = ExtraeCampo(dtr("Pais"))
                lblPoblacion.Text = ExtraeCampo(dtr("Poblacion"))
                lblProvincia.Text = ExtraeCampo(dtr("Provincia"))
                ' The clear sits inside the loop, so finding a customer throws away any lines
                ' already entered. This also happens when the same number is typed again.
                Tabla.Items.Clear()
            Next
            Desbloquear2()
        Else
            LimpiarCli()
        End If
    End Sub
    ''' <summary>
    ''' With SeriesOcultas set, only series whose IsVis is 1 or null are listed, because ISNULL
    ''' treats a missing flag as visible. The combo is cleared first so repeated calls do not stack
    ''' duplicates. The first series is then selected. With no rows the combo stays empty and has no
    ''' selection.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim Dts As New DataSet
        Dim Dtr As DataRow
        If SeriesOcultas = True Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbaranes WHERE ISNULL(IsVis,1)=1" & " ORDER BY Serie", Dts)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbaranes" & " ORDER BY Serie", Dts)
        End If
        Me.cmbSerie.Items.Clear()
        If Dts.Tables(0).Rows.Count > 0 Then
            For Each Dtr In Dts.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Dtr(0)))
            Next
            If cmbSerie.Items.Count > 0 Then
                cmbSerie.SelectedIndex = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' The lookup runs only when the text is exactly five characters. For example, typing "00042"
    ''' loads that customer on the fifth keystroke, and deleting back to "0004" calls LimpiarCli,
    ''' which also empties the line list.
    ''' </summary>
    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        FormatoTextBox(sender, 1)
        If Len(txtNCliente.Text) = 5 Then
            RellenaDatos()
        Else
            LimpiarCli()
        End If
    End Sub

    ''' <summary>
    ''' Pads a numeric entry to five digits, so "42" becomes "00042". That assignment raises
    ''' TextChanged, which then does the lookup. CLng needs numeric text here. A value above 99999
    ''' keeps six or more digits, so it clears the customer instead of loading one.
    ''' </summary>
    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        If txtNCliente.Text <> "" Then txtNCliente.Text = Format(CLng(txtNCliente.Text), "00000")
    End Sub
    ''' <summary>
    ''' A partial reset for when no customer is resolved. It empties the customer labels, lines and
    ''' total, sets ActivarConceptos to False and disables the three line buttons. It leaves the
    ''' customer number, series, date and observations as they are.
    ''' </summary>
    Private Sub LimpiarCli()
        Me.lblCContabilidad.Text = ""
        Me.lblCIF.Text = ""
        Me.lblNombre.Text = ""
        Me.lblDireccion.Text = ""
        Me.lblCP.Text = ""
        Me.lblPoblacion.Text = ""
        Me.lblProvincia.Text = ""
        Me.lblPais.Text = ""
        ActivarConceptos = False
        Me.btnAñadir.Enabled = False
        Me.btnModificar.Enabled = False
        Me.btnEliminar.Enabled = False
        Me.Tabla.Items.Clear()
        Me.lblTotal.Text = ""
    End Sub
    ''' <summary>
    ''' A full reset used by Nueva. If txtNCliente held text, emptying it raises TextChanged, which
    ''' also calls LimpiarCli and disables the line buttons. It also clears the Tag values of
    ''' cmbSerie and lblCodigo, sets the date to now and unticks the transfer box.
    ''' </summary>
    Private Sub limpiar()
        Me.cmbSerie.Tag = ""
        Me.lblCodigo.Tag = ""
        Me.txtNCliente.Text = ""
        Me.lblCContabilidad.Text = ""
        Me.lblCIF.Text = ""
        Me.lblNombre.Text = ""
        Me.lblDireccion.Text = ""
        Me.lblCP.Text = ""
        Me.lblPoblacion.Text = ""
        Me.lblProvincia.Text = ""
        Me.lblPais.Text = ""
        Me.txtObservaciones.Text = ""
        Me.Tabla.Items.Clear()
        Me.lblTotal.Text = ""
        Me.dpFecha.Value = Now
        Me.ckTranspaso.Checked = False
    End Sub
    ''' <summary>
    ''' Right arrow moves focus to the search button, and Enter moves it to the observations box.
    ''' </summary>
    Private Sub txtNCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        If e.KeyCode = Keys.Right Then
            Me.btnBuscar.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            Me.txtObservaciones.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each shortcut checks its button's Enabled state first, so keys follow the same rules as
    ''' clicking. Escape cancels the current edit when Cancelar is available and otherwise closes
    ''' the form. In txtObservaciones, Enter exits without calling SendEnter.
    ''' </summary>
    Private Sub dlgAlbaran_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If btnNuevo.Enabled Then Nueva()
            Case Keys.F3
                If btnMod.Enabled Then Modificar()
            Case Keys.F4
                If btnGuardar.Enabled Then Guardar()
            Case Keys.Escape
                If btnCancelar.Enabled Then
                    Cancelar()
                Else
                    Me.Close()
                End If
            Case Keys.F7
                If btnAñadir.Enabled Then btnAñadir.PerformClick()
            Case Keys.F8
                If btnEliminar.Enabled Then btnEliminar.PerformClick()
            Case Keys.F9
                If btnModificar.Enabled Then btnModificar.PerformClick()
            Case Keys.F6
                Imprimir(False)
            Case Keys.F12
                Imprimir(True)
            Case Keys.Enter
                If ActiveControl.Name = "txtObservaciones" Then
                    Exit Sub
                Else
                    SendEnter(Me)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the line dialog in add mode and passes the customer only when a five-character number
    ''' has resolved to a name. If the dialog is accepted, a numeric price is reformatted with
    ''' DecimVenta. The new row takes the code as its item text and then twelve sub-items in a fixed
    ''' order: quantity, concept, size, unit price, base price, article, size group, warehouse,
    ''' container, price code, and two blanks. btnModificar and Calcular read these positions, so
    ''' the order must be kept.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim dlgAux As New dlgAñadirConceptoAl
        Dim Dtslocal As New DataSet
        Dim Posicion As Integer
        dlgAux.Owner = Me
        dlgAux.Modificar = False
        If Len(txtNCliente.Text) = 5 And Not lblNombre.Text = "" Then dlgAux.Cliente = txtNCliente.Text
        dlgAux.ShowDialog()
        If dlgAux.Aceptar = True Then
            If IsNumeric(dlgAux.txtPrecio.Text) Then dlgAux.txtPrecio.Text = Format(CDbl(dlgAux.txtPrecio.Text), DecimVenta)
            With Me.Tabla.Items.Add(dlgAux.txtBuscarCodigo.Text)     'Codigo
                'Comprobamos si el stock es inferior al mínimo para avisar
                Dtslocal = New DataSet
                ' The stock row is matched on the article label and on the first two characters of
                ' the warehouse combo text, which serve as the warehouse code.
                ConsultaSQL("Select cantidadMin,cantidad from stock where codArticulo='" & Replace(dlgAux.lblArticulo.Text, "'", "''") & "' and codAlmacen='" & Replace(Microsoft.VisualBasic.Left(dlgAux.cmbAlmacen.Text, 2), "'", "''") & "'", Dtslocal)
                If Dtslocal.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(Dtslocal.Tables(0).Rows(0).Item("CantidadMin")) Then
                    ' The warning fires when the stock left after this line would fall below the
                    ' minimum. For example, with Cantidad 10, CantidadMin 5 and 6 units entered,
                    ' 10 - 6 = 4 is under 5, so it warns. The message shows the quantity before
                    ' subtracting. The line is still added, and with no stock row for this article
                    ' and warehouse, or no minimum set, there is no warning.
                    If Dtslocal.Tables(0).Rows(0).Item("CantidadMin") > CDbl(Dtslocal.Tables(0).Rows(0).Item("Cantidad") - TextoNumerico(dlgAux.txtCantidad.Text)) Then
                        MsgBox("Atencion, el stock es inferior al mínimo configurado" & vbNewLine & "Cantidad actual: " & Dtslocal.Tables(0).Rows(0).Item("Cantidad") & vbNewLine & "Cantidad minima: " & Dtslocal.Tables(0).Rows(0).Item("CantidadMin"), vbInformation)
                    End If
                End If


                .SubItems.Add(dlgAux.txtCantidad.Text)
                ' In VersionTPV 2, when the size group has three characters, the concept gets a "
                ' (T. size)" suffix. If the concept and suffix would not fit within MaxLength, the
                ' concept is cut first. For example, with MaxLength 50 and size M the suffix is 7
                ' characters, so a 45-character concept is cut to 43 and the result is 50.
                If VersionTPV = 2 And dlgAux.GrupoTallas.Length = 3 Then
                    If Len(dlgAux.txtConcepto.Text) < (dlgAux.txtConcepto.MaxLength - Len(" (T. " & dlgAux.cmbTalla.Text & ")")) Then
                        'Concepto concatenado con talla
                        .SubItems.Add(dlgAux.txtConcepto.Text & " (T. " & dlgAux.cmbTalla.Text & ")")
                    Else
                        ' Ajuestamos la longitud del concepto del artículo para que no supere el tamaño maximo 
                        'De la cadena de texto teniendo en cuenta la talla seleccionada
                        Posicion = dlgAux.txtConcepto.MaxLength
                        Posicion = dlgAux.txtConcepto.MaxLength - Len(" (T. " & dlgAux.cmbTalla.Text & ")")
                        ' Mid keeps the first Posicion characters. The cut text is written back
                        ' into the dialog's box before the concatenation reads it.
                        dlgAux.txtConcepto.Text = Mid(dlgAux.txtConcepto.Text, 1, Posicion)
                        ' Finalmente concatenamos la talla al concepto del artículo
                        .SubItems.Add(dlgAux.txtConcepto.Text & " (T. " & dlgAux.cmbTalla.Text & ")")
                    End If
                ElseIf VersionTPV = 3 And dlgAux.cmbEnvase.SelectedIndex >= 0 Then
                    ' Uses the same fit-or-truncate rule as for sizes, but with a " (container)"
                    ' suffix. It applies in VersionTPV 3 when a container is selected.
                    If Len(dlgAux.txtConcepto.Text) < (dlgAux.txtConcepto.MaxLength - Len(" (" & dlgAux.cmbEnvase.Text & ")")) Then
                        .SubItems.Add(dlgAux.txtConcepto.Text & " (" & dlgAux.cmbEnvase.Text & ")")
                        'Concepto concatenado con el envase
                    Else
                        'Ajustamos la longitud del concepto del artículo para que no supere el máximo
                        'De la cadena teniendo en cuenta el envase seleccionado
                        Posicion = dlgAux.txtConcepto.MaxLength
                        Posicion = dlgAux.txtConcepto.MaxLength - Len(" (" & dlgAux.cmbEnvase.Text & ")")
                        dlgAux.txtConcepto.Text = Mid(dlgAux.txtConcepto.Text, 1, Posicion)
                        'Finalmente concatenamos el envase al concepto del artículo
                        .SubItems.Add(dlgAux.txtConcepto.Text & " (" & dlgAux.cmbEnvase.Text & ")")
                    End If
                Else
                    .SubItems.Add(dlgAux.txtConcepto.Text)
                End If                              'Concepto
                ' The size and size-group columns are filled under exactly the same condition as
                ' the size suffix. btnModificar relies on this to know when to strip the suffix.
                .SubItems.Add(IIf(VersionTPV = 2 And dlgAux.GrupoTallas.Length = 3, dlgAux.cmbTalla.Text, ""))         'Talla
                .SubItems.Add(dlgAux.txtPrecio.Text)         'Valor unitario
                .SubItems.Add(dlgAux.lblBase.Text)         'PrecioBase
                .SubItems.Add(dlgAux.lblArticulo.Text)          'Tipo artículo
                .SubItems.Add(IIf(VersionTPV = 2 And dlgAux.GrupoTallas.Length = 3, dlgAux.GrupoTallas, ""))       ' Grupo de tallas
                .SubItems.Add(dlgAux.cmbAlmacen.Text)           ' Almacen
                .SubItems.Add(IIf(VersionTPV = 3 And dlgAux.cmbEnvase.SelectedIndex >= 0, dlgAux.cmbEnvase.Text, ""))       ' Envase
                ' The price code column is filled only in VersionTPV 4 with a non-empty code
                ' label; in every other case it stays empty.
                .SubItems.Add(IIf(VersionTPV = 4 And Not dlgAux.lblCodPrecio.Text = "", dlgAux.lblCodPrecio.Text, ""))      'Precio de Venta para Restauración
                .SubItems.Add("")
                .SubItems.Add("")

            End With
        End If
        dlgAux.Dispose()
        ' Runs even when the dialog was cancelled; in that case it just recomputes the same total.
        Calcular()
    End Sub
    ''' <summary>
    ''' After one confirmation, removes the selected rows one at a time, always taking index 0. Each
    ''' removal shrinks SelectedItems, so the loop ends when none are left. Enumerating the
    ''' collection while removing from it would fail.
    ''' </summary>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Dim Aux
        If Tabla.SelectedItems.Count > 0 Then
            Aux = MsgBox("¿Desea eliminar los conceptos seleccionados?", MsgBoxStyle.YesNo)
            If Aux = MsgBoxResult.Yes Then
                Do Until Tabla.SelectedItems.Count = 0
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                Loop
            End If
        End If
        Calcular()
    End Sub
    ''' <summary>
    ''' Works only when exactly one row is selected. It loads that row's columns into the dialog's
    ''' *Mod properties.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If Tabla.SelectedItems.Count = 1 Then
            Dim dlgAux As New dlgAñadirConceptoAl
            dlgAux.Owner = Me
            dlgAux.Modificar = True
            dlgAux.CodigoRefMod = Tabla.SelectedItems(0).Text
            dlgAux.CantidadMod = Tabla.SelectedItems(0).SubItems(1).Text
            ' Removes the size suffix from the stored concept so the dialog gets the bare text.
            ' For example, "Camiseta (T. M)" is 15 characters and the suffix is 7, which leaves
            ' the first 8: "Camiseta". The strip happens only when the concept is longer than the
            ' suffix.
            If VersionTPV = 2 And Len(Tabla.SelectedItems(0).SubItems(7).Text) = 3 And Len(Tabla.SelectedItems(0).SubItems(2).Text) > Len(" (T. " & Tabla.SelectedItems(0).SubItems(3).Text & ")") Then
                dlgAux.ConceptoMod = Mid(Tabla.SelectedItems(0).SubItems(2).Text, 1, Len(Tabla.SelectedItems(0).SubItems(2).Text) - Len(" (T. " & Tabla.SelectedItems(0).SubItems(3).Text & ")"))
            ElseIf VersionTPV = 3 And Len(Tabla.SelectedItems(0).SubItems(9).Text) > 0 And Len(Tabla.SelectedItems(0).SubItems(2).Text) > Len(" (" & Tabla.SelectedItems(0).SubItems(9).Text & ")") Then
                dlgAux.ConceptoMod = Mid(Tabla.SelectedItems(0).SubItems(2).Text, 1, Len(Tabla.SelectedItems(0).SubItems(2).Text) - Len(" (" & Tabla.SelectedItems(0).SubItems(9).Text & ")"))
            Else
                dlgAux.ConceptoMod = Tabla.SelectedItems(0).SubItems(2).Text
            End If
            dlgAux.PrecioMod = Tabla.SelectedItems(0).SubItems(4).Text
            dlgAux.Articulomod = Tabla.SelectedItems(0).SubItems(6).Text
            dlgAux.AlmacenMod = Tabla.SelectedItems(0).SubItems(8).Text
            dlgAux.GrupoTallasMod = Tabla.SelectedItems(0).SubItems(7).Text
            dlgAux.TallaMod = Tabla.SelectedItems(0).SubItems(3).Text
            dlgAux.CodEnvaseMod = Tabla.SelectedItems(0).SubItems(9).Text
            dlgAux.CodPrecioMod = Tabla.SelectedItems(0).SubItems(10).Text
            ' Unlike adding, editing needs a resolved customer. Without one the dialog is never
            ' shown, the row is left unchanged and Calcular is skipped.
            If Len(txtNCliente.Text) = 5 And Not lblNombre.Text = "" Then
                dlgAux.Cliente = txtNCliente.Text
                dlgAux.ShowDialog()
                If dlgAux.Aceptar = True Then
                    If IsNumeric(dlgAux.txtPrecio.Text) Then dlgAux.txtPrecio.Text = Format(CDbl(dlgAux.txtPrecio.Text), DecimVenta)
                    Tabla.SelectedItems(0).Text = dlgAux.txtBuscarCodigo.Text   'Codigo
                    Tabla.SelectedItems(0).SubItems(1).Text = dlgAux.txtCantidad.Text       'Cantidad
                    ' Rewrites the concept with the same suffix and truncation rules as btnAñadir,
                    ' so a later edit can strip the suffix again.
                    If VersionTPV = 2 And dlgAux.GrupoTallas.Length = 3 Then
                        'Concatenamos la talla al concepto si es producto tipo tallas
                        If Len(dlgAux.txtConcepto.Text) < (dlgAux.txtConcepto.MaxLength - Len(" (T. " & dlgAux.cmbTalla.Text & ")")) Then
                            'Concatena el concepto contcatenado con la talla
                            Tabla.SelectedItems(0).SubItems(2).Text = dlgAux.txtConcepto.Text & " (T. " & dlgAux.cmbTalla.Text & ")"
                            'Ajustamos la longitud del concepto del artículo para que no supere el tamaño maximo
                            'De la cadena de texto teniendo en cuenta la talla selecionada
                        Else
                            Dim Posicion As Integer
                            Posicion = dlgAux.txtConcepto.MaxLength
                            Posicion = dlgAux.txtConcepto.MaxLength - Len(" (T. " & dlgAux.cmbTalla.Text & ")")
                            dlgAux.txtConcepto.Text = Mid(dlgAux.txtConcepto.Text, 1, Posicion)
                            ' finalmente concatneamos la talla al concepto del artículo
                            Tabla.SelectedItems(0).SubItems(2).Text = dlgAux.txtConcepto.Text & " (T. " & dlgAux.cmbTalla.Text & ")"
                        End If
                    ElseIf VersionTPV = 3 And dlgAux.cmbEnvase.SelectedIndex >= 0 Then
                        If Len(dlgAux.txtConcepto.Text) < (dlgAux.txtConcepto.MaxLength - Len(" (" & dlgAux.cmbEnvase.Text & ")")) Then
                            'concatena el concepto concatenado con el envase
                            Tabla.SelectedItems(0).SubItems(2).Text = dlgAux.txtConcepto.Text & " (" & dlgAux.cmbEnvase.Text & ")"
                            'Ajustamos la longitud del concepto del artículo parta que no supere el tamaño máximo
                            'De la cadena de textoteniendo en cuenta el envase seleccionado
                        Else
                            Dim Posicion As Integer
                            Posicion = dlgAux.txtConcepto.MaxLength
                            Posicion = dlgAux.txtConcepto.MaxLength - Len(" (" & dlgAux.cmbEnvase.Text & ")")
                            dlgAux.txtConcepto.Text = Mid(dlgAux.txtConcepto.Text, 1, Posicion)
                            ' finalmente  concatenamos el envase al concepto del alrticulo
                            Tabla.SelectedItems(0).SubItems(2).Text = dlgAux.txtConcepto.Text & " (" & dlgAux.cmbEnvase.Text & ")"
                        End If
                    Else
                        Tabla.SelectedItems(0).SubItems(2).Text = dlgAux.txtConcepto.Text           'Concepto
                    End If
                    Tabla.SelectedItems(0).SubItems(4).Text = dlgAux.txtPrecio.Text     'Precio Unidad
                    Tabla.SelectedItems(0).SubItems(5).Text = dlgAux.lblBase.Text       'Precio Base
                    Tabla.SelectedItems(0).SubItems(6).Text = dlgAux.lblArticulo.Text       ' Articulo
                    Tabla.SelectedItems(0).SubItems(8).Text = dlgAux.cmbAlmacen.Text        ' Almacen
                    ' These writes use the same column positions as btnAñadir. The two trailing
                    ' blank columns are not touched.
                    Tabla.SelectedItems(0).SubItems(7).Text = IIf(VersionTPV = 2 And dlgAux.GrupoTallas.Length = 3, dlgAux.GrupoTallas, "") ' Grupo de tallas
                    Tabla.SelectedItems(0).SubItems(3).Text = IIf(VersionTPV = 2 And dlgAux.GrupoTallas.Length = 3, dlgAux.cmbTalla.Text, "")       ' Talla
                    Tabla.SelectedItems(0).SubItems(9).Text = IIf(VersionTPV = 3 And dlgAux.cmbEnvase.SelectedIndex >= 0, dlgAux.cmbEnvase.Text, "")       ' Envase
                    Tabla.SelectedItems(0).SubItems(10).Text = IIf(VersionTPV = 4 And Not dlgAux.lblCodPrecio.Text = "", dlgAux.lblCodPrecio.Text, "")      'Precio de Venta para Restauración
                End If
                Calcular()
            End If
            dlgAux.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The total adds column 5, the base price, not unit price times quantity. With no rows the
    ''' label shows 0.00, since Imprimir reads it with CDbl.
    ''' </summary>
    Private Sub Calcular()
        Dim Total As Double, Tabla As Windows.Forms.ListViewItem
        For Each Tabla In Me.Tabla.Items
            Total += TextoNumerico(Tabla.SubItems(5).Text)
        Next
        Me.lblTotal.Text = Format(Total, "#######0.00")
    End Sub
    Private Sub txtObservaciones_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub
    ''' <summary>
    ''' Resets state for a new note in a set order. limpiar clears the fields before RellenaSeries
    ''' refills the combo, so the first series, if there is one, is already selected when
    ''' NumeroAlbaran runs. ModAlbaran is set to False, the series combo is enabled and given focus,
    ''' and the window title changes.
    ''' </summary>
    Private Sub Nueva()
        Facturado = False
        limpiar()
        Desbloquear()
        RellenaSeries()
        NumeroAlbaran()
        Me.ckTranspaso.Enabled = True
        Me.cmbTerminales.Enabled = True
        ModAlbaran = False
        cmbSerie.Enabled = True
        MDIGestion.CambiarNombreForm(Me, "Nuevo Albarán Emitido")
        cmbSerie.Focus()
    End Sub
End Class
