' Handles the customer form's field formatting, loads one customer record into the controls,
' prints the single-customer card and the full customer list, maps function keys to toolbar
' actions, and edits the contact, photo and history lists in memory. Leer is the entry point for
' showing a record: it fills the text boxes, then the payment description, contacts, photos and
' history, and only then enables Modificar and Eliminar. The three list views are the shared
' state: their sub-item column order must match the SQL column order used to fill them and the
' order read back by the edit handlers, and each photo row keeps its image in Tag. The add, edit
' and delete handlers here change only the lists and never write to the database.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region " Control de cajas de texto "

    ''' <summary>
    ''' After FormatoTextBox runs, focus jumps to txtCuenta only when the text is exactly two
    ''' characters long, so typing the second digit advances the cursor, while a longer paste
    ''' (length 3 or more) leaves focus where it is.
    ''' </summary>
    Private Sub txtDC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDC.TextChanged
        FormatoTextBox(sender, 1)
        If Len(txtDC.Text) = 2 Then
            txtCuenta.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Passes 1 as the second argument, as txtDC does, while the other text boxes in this region
    ''' pass 55.
    ''' </summary>
    Private Sub txtCuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtDireccion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPoblacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPoblacion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPais_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPais.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEMail.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtWeb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeb.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtProvincia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProvincia.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtTelefono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefono.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCP.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtDireccionE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccionE.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPoblacionE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPoblacionE.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtProvinciaE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProvinciaE.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPaisE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaisE.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCIF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCIF.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

#End Region

    ''' <summary>
    ''' Loads customer NCliente into every control. The left outer join keeps customers with no
    ''' matching treatment row, and the joined description is aliased as tratamiento. When no row
    ''' matches, nothing is changed and the Modificar and Eliminar buttons keep their previous
    ''' state.
    ''' </summary>
    Private Sub Leer(ByVal NCliente As String)
        ' cargar la informacion de la bd en los controles
        Dim rs As New DataSet
        Dim rw As DataRow
        Dim rsItems As DataSet
        Dim rowItems As DataRow

        ' Single quotes in the key are doubled so the SQL literal stays closed, e.g. O'B becomes
        ' 'O''B'.
        Call ConsultaSQL("SELECT *,tratamientos.descripcion as tratamiento FROM Clientes left outer join tratamientos on clientes.cdtratamiento = tratamientos.cdtratamiento WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", rs)

        ' If several rows were returned the loop would overwrite the controls each time, so the
        ' last row's values are the ones left on screen.
        If rs.Tables(0).Rows.Count > 0 Then
            For Each rw In rs.Tables(0).Rows
                ' Each ExtraeCampo call receives the column value, a default of the type the
                ' control needs ("" for text, 0 for indexes, False for the check box) and a date
                ' format string.
                txtCIF.Text = ExtraeCampo(rw("CIF"), "", "dd/MM/yy")
                txtCodigo.Text = ExtraeCampo(rw("Codigo"), "", "dd/MM/yy")
                txtCP.Text = ExtraeCampo(rw("CPostal"), "", "dd/MM/yy")
                txtCuenta.Text = ExtraeCampo(rw("Cuenta"), "", "dd/MM/yy")
                txtDC.Text = ExtraeCampo(rw("DC"), "", "dd/MM/yy")
                txtDireccion.Text = ExtraeCampo(rw("Direccion"), "", "dd/MM/yy")
                txtDireccionE.Text = ExtraeCampo(rw("DireccionE"), "", "dd/MM/yy")
                txtEMail.Text = ExtraeCampo(rw("Email"), "", "dd/MM/yy")
                txtEntidad.Text = ExtraeCampo(rw("Entidad"), "", "dd/MM/yy")
                txtFax.Text = ExtraeCampo(rw("Fax"), "", "dd/MM/yy")
                txtNCliente.Text = ExtraeCampo(rw("NCliente"), "", "dd/MM/yy")
                txtNombre.Text = ExtraeCampo(rw("Nombre"), "", "dd/MM/yy")
                txtObservaciones.Text = ExtraeCampo(rw("ObsCliente"), "", "dd/MM/yy")
                txtOficina.Text = ExtraeCampo(rw("Oficina"), "", "dd/MM/yy")
                txtPais.Text = ExtraeCampo(rw("Pais"), "", "dd/MM/yy")
                txtPaisE.Text = ExtraeCampo(rw("PaisE"), "", "dd/MM/yy")
                txtPoblacion.Text = ExtraeCampo(rw("Poblacion"), "", "dd/MM/yy")
                txtPoblacionE.Text = ExtraeCampo(rw("PoblacionE"), "", "dd/MM/yy")
                txtProvincia.Text = ExtraeCampo(rw("Provincia"), "", "dd/MM/yy")
                txtProvinciaE.Text = ExtraeCampo(rw("ProvinciaE"), "", "dd/MM/yy")
                txtTelefono.Text = ExtraeCampo(rw("Telefono"), "", "dd/MM/yy")
                txtWeb.Text = ExtraeCampo(rw("Web"), "", "dd/MM/yy")
                ' The stored FPago value is used directly as the combo index, so it must lie
                ' within the combo's item count; ComboBox.SelectedIndex throws
                ' ArgumentOutOfRangeException otherwise.
                cmbFPago.SelectedIndex = ExtraeCampo(rw("FPago"), 0, "dd/MM/yy")
                lblFPago.Text = ExtraeCampo(rw("CPago"), "", "dd/MM/yy")
                ckDescuento.Checked = ExtraeCampo(rw("Descuento"), False, "dd/MM/yy")
                cbTarifaDefecto.SelectedIndex = ExtraeCampo(rw("TarifaDefecto"), 0, "dd/MM/yy")
                ' Uses the alias from the join; a customer with no matching treatment gets
                ' "Seleccione" as the default.
                cbTratamientos.Text = ExtraeCampo(rw("tratamiento"), "Seleccione", "dd/MM/yy")
            Next
            ' Runs after the field loop, so the customer's controls are already filled when the
            ' tickets load.
            Call CargarTickets(NCliente)
            ' seleccionar la forma de pago
            If lblFPago.Text <> "" Then
                ' This lookup reads lblFPago, so it must come after the field loop that fills it.
                ' When several descriptions match, the last one in Descripcion order ends up in
                ' the label; when none match, lblDescripcion keeps its earlier text.
                rsItems = New DataSet

                Call ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", rsItems)

                If rsItems.Tables(0).Rows.Count > 0 Then
                    For Each rowItems In rsItems.Tables(0).Rows
                        lblDescripcion.Text = ExtraeCampo(rowItems(0), "", "dd/MM/yy")
                    Next
                End If
            End If
            ' cargar los contactos
            Call CargarContactos(NCliente)
            ' Photos are loaded between contacts and history; each loader clears its own list
            ' first, so switching customers leaves no rows from the previous one.
            Call CargarFotografias(NCliente)
            ' cargar el historial
            Call CargarHistorial(NCliente)
            ' These buttons are enabled only once a record has been found, and frmClientes_KeyDown
            ' checks them before running F3 and F5.
            btnModificar.Enabled = True
            btnEliminar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' On leaving the number box, the text goes through RellenaCar with 5 and "0". ImprimirFicha
    ''' accepts only a five-character number.
    ''' </summary>
    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        txtNCliente.Text = RellenaCar(txtNCliente.Text, 5, "0")
    End Sub

    ''' <summary>
    ''' Sends the character code of every key pressed on the form to Tabular.
    ''' </summary>
    Private Sub frmClientes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Call Tabular(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' ControlBox is set back to False on every resize.
    ''' </summary>
    Private Sub frmClientes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ControlBox = False
    End Sub

    ''' <summary>
    ''' Prints the card from the current contents of the controls, not from the database, so edits
    ''' that have not been saved also appear. The method returns silently unless txtNCliente holds
    ''' exactly five characters. The report is shown modally, and both the dialog and the report are
    ''' disposed after it closes.
    ''' </summary>
    Private Sub ImprimirFicha()
        Dim dts As New Dataset1
        If Len(txtNCliente.Text) <> 5 Then Exit Sub
        ' The argument order must match the columns of the FichaCliente table in Dataset1, because
        ' the row is built positionally.
        dts.FichaCliente.AddFichaClienteRow(txtNCliente.Text, txtNombre.Text, txtCIF.Text, txtCodigo.Text, _
                                       txtDireccion.Text, cmbFPago.Text, _
                                       lblFPago.Text, lblDescripcion.Text, _
                                        txtCP.Text, txtPoblacion.Text, txtProvincia.Text, _
                                        txtPais.Text, txtTelefono.Text, txtFax.Text, txtEMail.Text, _
                                        txtWeb.Text, txtEntidad.Text, txtOficina.Text, _
                                        txtDC.Text, txtCuenta.Text, txtDireccionE.Text, _
                                        txtPoblacionE.Text, txtProvinciaE.Text, txtPaisE.Text, txtObservaciones.Text)
        Dim dlg As New dlgImprimir
        dlg.Owner = Me
        Dim report As FichaCliente = New FichaCliente()
        report.SetDataSource(dts)
        dlg.Impresora.ReportSource = report
        dlg.Impresora.Refresh()
        dlg.ShowDialog()
        dlg.Dispose()
        report.Dispose()
    End Sub

    ''' <summary>
    ''' Prints every customer ordered by name. NCliente is aliased as Codigo so that the result
    ''' columns match the ListadoClientes table the report is bound to.
    ''' </summary>
    Private Sub ImprimirLista()
        Dim dlg As New dlgImprimir
        Dim dts As New Dataset1
        ' ConsultaSQL2 receives the target table name so that the rows land in the typed table the
        ' report reads.
        Call ConsultaSQL2("SELECT NCliente as Codigo, Nombre, Direccion, Poblacion, CPostal, Provincia, Telefono, Fax, Email,CIF FROM Clientes order by Nombre", dts, "ListadoClientes")

        dlg.Owner = Me
        Dim report As ListadoClientes = New ListadoClientes()
        report.SetDataSource(dts)
        dlg.Impresora.ReportSource = report
        dlg.Impresora.Refresh()
        dlg.ShowDialog()
        dlg.Dispose()
        report.Dispose()
    End Sub

    ''' <summary>
    ''' Any shortcut pressed with Shift held does nothing. Each key runs its action only when the
    ''' matching toolbar button is both enabled and visible, so the shortcuts follow the same state
    ''' as the toolbar: F2 new, F3 edit, F4 save, F5 delete, F6 list, F7 card, F8 search.
    ''' </summary>
    Private Sub frmClientes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim objButton As System.Windows.Forms.ToolBarButton = Nothing

        If e.Shift = False Then
            Select Case e.KeyCode

                Case Keys.F2 ' Add
                    objButton = Me.btnNuevo
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.Nuevo()
                        End If
                    End If

                Case Keys.F3 ' Edit
                    objButton = Me.btnModificar
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.Modificar()
                        End If
                    End If

                ' Escape has two roles: it cancels the current edit while btnDeshacer is enabled,
                ' and otherwise closes the form if btnCerrar allows it.
                Case Keys.Escape  ' Cancel
                    If btnDeshacer.Enabled Then
                        objButton = Me.btnDeshacer
                        If (Not (objButton) Is Nothing) Then
                            If objButton.Enabled = True And objButton.Visible = True Then
                                Call Me.Cancelar()
                            End If
                        End If
                    Else
                        objButton = Me.btnCerrar
                        If (Not (objButton) Is Nothing) Then
                            If objButton.Enabled = True And objButton.Visible = True Then
                                Call Me.Close()
                            End If
                        End If
                    End If


                Case Keys.F4 ' Save
                    objButton = Me.btnGuardar
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.Guardar()
                        End If
                    End If

                Case Keys.F5 ' Delete
                    objButton = Me.btnEliminar
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.Eliminar()
                        End If
                    End If

                Case Keys.F6
                    objButton = Me.btnLista
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.ImprimirLista()
                        End If
                    End If

                Case Keys.F7
                    objButton = Me.btnFicha
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.ImprimirFicha()
                        End If
                    End If

                Case Keys.F8
                    objButton = Me.btnBuscar
                    If (Not (objButton) Is Nothing) Then
                        If objButton.Enabled = True And objButton.Visible = True Then
                            Call Me.BuscarCliente()
                        End If
                    End If

                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adds a contact from the dialog. The new number is the last row's number plus one, padded to
    ''' three digits. This assumes the last row holds the highest number, which CargarContactos
    ''' ensures by ordering on NContacto.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirContacto.Click
        Dim NContacto As String
        Dim exist As Boolean

        Dim dlg As New dlgAñadirContacto

        dlg.Nombre = ""
        dlg.Cargo = ""
        dlg.Telefonos = ""
        dlg.Observaciones = ""
        dlg.EMail = ""
        dlg.ShowDialog()

        If dlg.Ok Then

            ' buscar como hay que enumerarlo
            If ListaContactos.Items.Count = 0 Then
                ' An empty list starts numbering at "001".
                NContacto = "001"
            Else
                ' Example: a last row of "007" gives CInt 7, plus 1 is 8, formatted as "008". A
                ' non-numeric last row would make CInt throw.
                NContacto = Format(CInt(ListaContactos.Items(ListaContactos.Items.Count - 1).Text) + 1, "000")
            End If

            ' buscamos que no exista
            exist = False

            Dim l As Integer
            For l = 0 To ListaContactos.Items.Count - 1
                ' Column 1 holds the contact name. A name equal to an existing one stops the add
                ' before any row is created, so the computed number is simply discarded.
                If ListaContactos.Items(l).SubItems(1).Text = dlg.Nombre Then
                    exist = True
                    Exit For
                End If
            Next
            If exist Then
                MsgBox("Ya existe este nombre de contacto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The sub-items are added in the order number, name, position, phones, e-mail, notes.
            ' This must match both the SELECT in CargarContactos and the SubItems(1) to
            ' SubItems(5) indexes read in btnModificarContacto_Click.
            ListaContactos.Items.Add(NContacto)

            ' y guardamos
            ListaContactos.Items(ListaContactos.Items.Count - 1).SubItems.Add(dlg.Nombre)
            ListaContactos.Items(ListaContactos.Items.Count - 1).SubItems.Add(dlg.Cargo)
            ListaContactos.Items(ListaContactos.Items.Count - 1).SubItems.Add(dlg.Telefonos)
            ListaContactos.Items(ListaContactos.Items.Count - 1).SubItems.Add(dlg.EMail)
            ListaContactos.Items(ListaContactos.Items.Count - 1).SubItems.Add(dlg.Observaciones)
        End If
    End Sub

    ''' <summary>
    ''' The loop runs once per originally selected row and removes SelectedItems(0) on each pass.
    ''' The selection shrinks with every removal, so index 0 is always the next selected row; for
    ''' example, three selected rows are removed in three passes.
    ''' </summary>
    Private Sub btnEliminarContacto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarContacto.Click
        Dim h As Integer

        If ListaContactos.SelectedItems.Count > 0 Then
            For h = 0 To ListaContactos.SelectedItems.Count - 1
                ListaContactos.Items.RemoveAt(ListaContactos.SelectedItems(0).Index)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Edits only the first selected contact, even when several are selected.
    ''' </summary>
    Private Sub btnModificarContacto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarContacto.Click
        ' modificar el contacto seleccionado
        Dim exist As Boolean
        Dim h As Integer


        If ListaContactos.SelectedItems.Count > 0 Then
            Dim dlg As New dlgAñadirContacto
            dlg.Nombre = ListaContactos.SelectedItems(0).SubItems(1).Text
            dlg.Cargo = ListaContactos.SelectedItems(0).SubItems(2).Text
            dlg.Telefonos = ListaContactos.SelectedItems(0).SubItems(3).Text
            dlg.EMail = ListaContactos.SelectedItems(0).SubItems(4).Text
            dlg.Observaciones = ListaContactos.SelectedItems(0).SubItems(5).Text
            dlg.Owner = Me
            dlg.ShowDialog()

            If dlg.Ok Then
                ' buscamos que no exista
                exist = False

                Dim l As Integer
                For l = 0 To ListaContactos.Items.Count - 1
                    ' The duplicate test skips the row whose number matches the one being edited,
                    ' so saving the same name unchanged is not reported as a clash.
                    If ListaContactos.Items(l).SubItems(1).Text = dlg.Nombre And (Not ListaContactos.Items(l).Text = ListaContactos.SelectedItems(0).Text) Then
                        exist = True
                        Exit For
                    End If
                Next
                If exist Then
                    MsgBox("Ya existe este contacto", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' lo modificamos
                ListaContactos.SelectedItems(0).SubItems(1).Text = dlg.Nombre
                ListaContactos.SelectedItems(0).SubItems(2).Text = dlg.Cargo
                ListaContactos.SelectedItems(0).SubItems(3).Text = dlg.Telefonos
                ListaContactos.SelectedItems(0).SubItems(4).Text = dlg.EMail
                ListaContactos.SelectedItems(0).SubItems(5).Text = dlg.Observaciones
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the editor only while PanelBotonesContactos is enabled, so the list
    ''' stays read-only when its buttons are disabled.
    ''' </summary>
    Private Sub ListaContactos_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaContactos.DoubleClick
        If PanelBotonesContactos.Enabled Then
            If ListaContactos.SelectedItems.Count > 0 Then btnModificarContacto.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Clears the list and refills it from ContactosClientes ordered by number. The column order of
    ''' the SELECT sets the sub-item positions that the add and edit handlers rely on.
    ''' </summary>
    Private Sub CargarContactos(ByVal NCliente As String)
        ' cargar lista de contactos
        Dim rss As DataSet

        ListaContactos.Items.Clear()

        Call ConsultaSQL("SELECT NContacto,Contacto,Cargo,Telefono,EMail,ObsContacto FROM ContactosClientes WHERE NCliente='" & Replace(NCliente, "'", "''") & "' ORDER BY NContacto", rss)

        Call ListaDataSinNum(rss, ListaContactos, 0, False)

    End Sub

    ''' <summary>
    ''' Needs exactly one selected photo. The stored date text is parsed back with CDate, which
    ''' depends on the current culture matching the dd/MM/yyyy format used when the rows were
    ''' written.
    ''' </summary>
    Private Sub btnModificarFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarFoto.Click
        If lstFotografias.SelectedItems.Count <> 1 Then Exit Sub

        Dim dlg As New dlgAñadirFotoCliente
        dlg.Owner = Me

        ' cargar datos de la foto
        dlg.txtDescripcion.Text = lstFotografias.SelectedItems(0).SubItems(1).Text
        dlg.dpFecha.Value = CDate(lstFotografias.SelectedItems(0).SubItems(2).Text)
        dlg.Imagen1 = CType(lstFotografias.SelectedItems(0).Tag, Image)

        ' Only OK writes back to the row. The date is stored again as dd/MM/yyyy and the possibly
        ' replaced image goes back into Tag.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lstFotografias.SelectedItems(0).SubItems(1).Text = dlg.txtDescripcion.Text
            lstFotografias.SelectedItems(0).SubItems(2).Text = Format(dlg.dpFecha.Value, "dd/MM/yyyy")
            lstFotografias.SelectedItems(0).Tag = dlg.Imagen1
        End If
    End Sub

    ''' <summary>
    ''' Removes the first selected item until no item is selected, which also handles a multiple
    ''' selection.
    ''' </summary>
    Private Sub btnEliminarFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarFoto.Click
        If lstFotografias.SelectedItems.Count > 0 Then
            Do While lstFotografias.SelectedItems.Count > 0
                lstFotografias.Items.Remove(lstFotografias.SelectedItems.Item(0))
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Adds a photo row dated now by default. The row number is the last row's number plus one,
    ''' e.g. "4" gives "5", or "1" when the list is empty.
    ''' </summary>
    Private Sub btnAñadirFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirFoto.Click
        Dim retval As System.Nullable(Of DialogResult)
        Dim strN As String
        Dim istItem As ListViewItem

        Dim dlg As New dlgAñadirFotoCliente
        dlg.Owner = Me

        ' cargar datos predeterminados
        dlg.dpFecha.Value = Now

        ' cargamos el formulario
        retval = dlg.ShowDialog()

        If retval = System.Windows.Forms.DialogResult.OK Then
            If lstFotografias.Items.Count = 0 Then
                strN = "1"
            Else
                strN = CStr(CDbl(lstFotografias.Items(lstFotografias.Items.Count - 1).Text) + 1)
            End If
            istItem = lstFotografias.Items.Add(strN)
            istItem.SubItems.Add(dlg.txtDescripcion.Text)
            istItem.SubItems.Add(dlg.dpFecha.Value.ToString("dd/MM/yyyy"))
            ' The image travels in Tag. The viewer and the editor read it back from there, as
            ' CargarFotografias also stores it there.
            istItem.Tag = dlg.Imagen1

            istItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Requires exactly one selection. The viewer is opened with Show rather than ShowDialog, so it
    ''' is modeless and several viewers can be open alongside the form.
    ''' </summary>
    Private Sub btnVerFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerFoto.Click
        'compruebo que haya un elemento seleccionado 
        If lstFotografias.SelectedItems.Count <> 1 Then Exit Sub
        ' necesito un formulario
        Dim dlg As New dlgVerFotoCliente

        dlg.Imagen1 = CType(lstFotografias.SelectedItems(0).Tag, Image)
        dlg.NomCliente = txtNombre.Text

        dlg.lblDescripcion.Text = lstFotografias.SelectedItems(0).SubItems(1).Text
        dlg.lblFecha.Text = lstFotografias.SelectedItems(0).SubItems(2).Text

        dlg.Show()
    End Sub

    ''' <summary>
    ''' Same gate as the contacts list: editing by double-click needs the photo button panel enabled
    ''' and exactly one row selected.
    ''' </summary>
    Private Sub lstFotografias_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFotografias.DoubleClick
        If Me.PanelBotonesFotografias.Enabled Then
            If lstFotografias.SelectedItems.Count = 1 Then Me.btnModificarFoto.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Fills one row per stored photo with its number, description and date as dd/MM/yyyy, and
    ''' turns the Imagen bytes into an Image kept in Tag.
    ''' </summary>
    Private Sub CargarFotografias(ByVal NCliente As String)

        Dim rss As New DataSet
        ' cargar lista de fotografias
        lstFotografias.Items.Clear()

        Call ConsultaSQL("SELECT NFotografia,Descripcion,Fecha,Imagen FROM FotografiasClientes WHERE NCliente='" & Replace(NCliente, "'", "''") & "' ORDER BY NFotografia", rss)

        For Each rw As DataRow In rss.Tables(0).Rows
            Dim istItem As ListViewItem
            Dim imagen1 As Image

            istItem = lstFotografias.Items.Add(CStr(ExtraeCampo(rw("NFotografia"), "", "dd/MM/yy")))
            istItem.SubItems.Add(ExtraeCampo(rw("Descripcion"), "", "dd/MM/yy"))
            istItem.SubItems.Add(ExtraeCampo(rw("Fecha"), "", "dd/MM/yyyy"))

            ' recogemos la imagen:
            Try
                Dim bytemapString() As Byte = Nothing
                ' A null column fails this cast with an exception, which lands in the Catch. The
                ' MemoryStream is left open, as Image.FromStream requires for as long as the image
                ' is used.
                bytemapString = CType(rw("Imagen"), Byte())
                Dim lowBound As Integer = Nothing
                lowBound = bytemapString.GetUpperBound(0)

                ' Convert the byte array to a stream
                Dim GIFstream As New IO.MemoryStream(bytemapString)
                ' we now have a stream, read it and build the image
                imagen1 = Image.FromStream(GIFstream)
            Catch ex As Exception
                ' Any failure to read or decode the bytes leaves Tag as Nothing, so the row is
                ' still listed without an image rather than stopping the load.
                imagen1 = Nothing
            End Try

            ' metemos el tag
            istItem.Tag = imagen1

            istItem = Nothing
        Next

    End Sub

    ''' <summary>
    ''' Needs exactly one selected history row. Columns 1 to 5 hold the date, concept, comment,
    ''' treatment number and treatment name, and the same positions are written back on OK.
    ''' </summary>
    Private Sub btnModificarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarHistorial.Click
        If lstHistorial.SelectedItems.Count <> 1 Then Exit Sub

        Dim dlg As New dlgAñadirHistorial
        dlg.Owner = Me

        ' cargar datos del item
        dlg.dpFecha.Value = CDate(lstHistorial.SelectedItems(0).SubItems(1).Text)
        dlg.txtConcepto.Text = lstHistorial.SelectedItems(0).SubItems(2).Text
        dlg.txtComentario.Text = lstHistorial.SelectedItems(0).SubItems(3).Text
        dlg.NTratamiento = lstHistorial.SelectedItems(0).SubItems(4).Text
        dlg.NomTratamiento = lstHistorial.SelectedItems(0).SubItems(5).Text


        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lstHistorial.SelectedItems(0).SubItems(1).Text = Format(dlg.dpFecha.Value, "dd/MM/yyyy")
            lstHistorial.SelectedItems(0).SubItems(2).Text = dlg.txtConcepto.Text
            lstHistorial.SelectedItems(0).SubItems(3).Text = dlg.txtComentario.Text
            lstHistorial.SelectedItems(0).SubItems(4).Text = dlg.NTratamiento
            lstHistorial.SelectedItems(0).SubItems(5).Text = dlg.NomTratamiento
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the photo removal: the loop runs until the selection is empty.
    ''' </summary>
    Private Sub btnEliminarHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarHistorial.Click
        If lstHistorial.SelectedItems.Count > 0 Then
            Do While lstHistorial.SelectedItems.Count > 0
                lstHistorial.Items.Remove(lstHistorial.SelectedItems.Item(0))
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Adds a history entry dated now by default, numbered like the photo list: the last row's
    ''' number plus one via CDbl, or "1" when the list is empty.
    ''' </summary>
    Private Sub btnAñadirHistorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirHistorial.Click
        Dim retval As System.Nullable(Of DialogResult)
        Dim strN As String
        Dim istItem As ListViewItem

        Dim dlg As New dlgAñadirHistorial
        dlg.Owner = Me

        ' cargar datos predeterminados
        dlg.dpFecha.Value = Now

        ' cargamos el formulario
        retval = dlg.ShowDialog()

        If retval = System.Windows.Forms.DialogResult.OK Then
            If lstHistorial.Items.Count = 0 Then
                strN = "1"
            Else
                strN = CStr(CDbl(lstHistorial.Items(lstHistorial.Items.Count - 1).Text) + 1)
            End If
            istItem = lstHistorial.Items.Add(strN)
            istItem.SubItems.Add(dlg.dpFecha.Value.ToString("dd/MM/yyyy"))
            istItem.SubItems.Add(dlg.txtConcepto.Text)
            istItem.SubItems.Add(dlg.txtComentario.Text)
            istItem.SubItems.Add(dlg.NTratamiento)
            istItem.SubItems.Add(dlg.NomTratamiento)
            ' Columns 6 and 7 are filled with empty text, so the new row has cells at those
            ' positions.
            istItem.SubItems.Add("")
            istItem.SubItems.Add("")
            ' Only rows added through this handler are painted LightSalmon here.
            istItem.BackColor = System.Drawing.Color.LightSalmon

            istItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Double-click editing needs the history button panel enabled and exactly one row selected.
    ''' </summary>
    Private Sub lstHistorial_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstHistorial.DoubleClick
        If PanelBotonesHistorial.Enabled Then
            If lstHistorial.SelectedItems.Count = 1 Then Me.btnModificarHistorial.PerformClick()
        End If
    End Sub

End Class
