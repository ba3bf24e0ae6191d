' Windows Forms screen for maintaining suppliers: search, create, edit, delete and print supplier
' records stored in the Proveedores table. The form is in one of two states. Bloquear locks the
' data panels for viewing, and DesBloquear unlocks them for editing. Toolbar clicks and the
' function keys in KeyDown both lead to the same private actions (Nuevo, Modificar, Guardar,
' Cancelar, Eliminar, printing, search). ProActual holds the number of the supplier last loaded or
' saved, so Cancelar can reload it. Whether txtNProveedor is enabled tells Guardar if the record
' is new (set by Nuevo) or an edit (set by Modificar).
Partial Public Class frmProveedores

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Evento As Boolean
    Private Numero As String

    Dim OrdenarFilas As New ListViewColumnSorter()
    ''' <summary>
    ''' Number of the supplier currently shown, set after a search or a save and cleared by Limpiar;
    ''' Cancelar reloads it with Leer, or clears the form when it is empty.
    ''' </summary>
    Dim ProActual As String = ""

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, e.g. it's
    ''' becomes it''s; every value concatenated into SQL in this form goes through here.
    ''' </summary>
    Private Function Comillas(ByVal Texto As String) As String
        Return Replace(Texto, "'", "''")
    End Function

    Private Sub BarraProveedores_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraProveedores.ButtonClick

        ' Cases are the buttons' positions in the toolbar collection, so inserting or reordering
        ' buttons shifts these numbers; indices with no case do nothing.
        Select Case BarraProveedores.Buttons.IndexOf(e.Button)
            Case 1 'Cerrar
                Me.Close()
            Case 3
                Nuevo()
            Case 4
                Modificar()
            Case 5 'Guardar
                ' Saving and cancelling ask for confirmation here; the F4 and Escape shortcuts in
                ' KeyDown call the same methods without this prompt.
                If MsgBox("¿Está seguro que desea guardar los cambios?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Guardar()
                End If
            Case 6 'Cancelar 
                If MsgBox("¿Está seguro que desea cancelar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Cancelar()
                End If
            Case 7 'Eliminar
                Eliminar()
            Case 9 'Lista
                ImprimirLista()
            Case 10 'Ficha
                ImprimirFicha()
            Case 12 ' Buscar
                BuscarProveedor()
            Case 13 ' Contactos
                ' The contacts dialog is opened only when a supplier number is on screen, and gets
                ' that number both in its title and in its NProveedor property.
                If txtNProveedor.Text <> "" Then
                    Dim Contacto As New dlgContactosPro
                    Contacto.Owner = Me
                    Contacto.Text = Contacto.Text + " '" + txtNProveedor.Text + "'"
                    Contacto.NProveedor = txtNProveedor.Text
                    Contacto.ShowDialog()
                End If
        End Select

    End Sub

    Private Sub frmProveedores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)


        ' Selecting index 0 before Bloquear means Bloquear sees SelectedIndex <= 0 and hides the
        ' payment-code label, description and change button on first display.
        cmbFPago.SelectedIndex = 0
        Bloquear()
    End Sub


    ''' <summary>
    ''' The search dialog hands back its choice through NProveedor_, read after the dialog is
    ''' disposed; an empty value leaves the form as it was.
    ''' </summary>
    Private Sub BuscarProveedor()
        Dim Obj As New dlgBuscarProveedor
        Obj.Owner = Me
        Obj.ShowDialog()
        Obj.Dispose()
        If NProveedor_ <> "" Then
            txtNProveedor.Text = NProveedor_
            ProActual = txtNProveedor.Text
            Leer(txtNProveedor.Text)
            ' These enables come after Leer, so on a hit they repeat what Leer already set.
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnContactos.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads one supplier into the controls by number; when no row matches, it clears the form and
    ''' disables delete, modify and contacts, so those buttons track whether a record is loaded.
    ''' </summary>
    Private Sub Leer(ByVal NProveedor As String)
        Dim SWTablas As New DataSet
        ConsultaSQL("SELECT NProveedor,Nombre,CIF,Direccion,Poblacion,Provincia,CPostal,Pais,Telefono,Fax,EMail,Web,ObsProveedor,SubCuenta,FPago,CPago FROM Proveedores WHERE NProveedor='" + Comillas(NProveedor) + "' ORDER BY Nombre", SWTablas)
        If SWTablas.Tables(0).Rows.Count > 0 Then
            ' The WHERE filters on the key, so at most one row is expected; if several came back,
            ' the last one's values would remain in the controls.
            For Each Fila As DataRow In SWTablas.Tables(0).Rows
                Me.txtNProveedor.Text = ExtraeCampo(Fila("NProveedor"), "", "dd/MM/yy")
                Me.txtNombre.Text = ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy")
                Me.txtCIF.Text = ExtraeCampo(Fila("CIF"), "", "dd/MM/yy")
                Me.txtDireccion.Text = ExtraeCampo(Fila("Direccion"), "", "dd/MM/yy")
                Me.txtPoblacion.Text = ExtraeCampo(Fila("Poblacion"), "", "dd/MM/yy")
                Me.txtProvincia.Text = ExtraeCampo(Fila("Provincia"), "", "dd/MM/yy")
                Me.txtCP.Text = ExtraeCampo(Fila("CPostal"), "", "dd/MM/yy")
                Me.txtPais.Text = ExtraeCampo(Fila("Pais"), "", "dd/MM/yy")
                Me.txtTelefono.Text = ExtraeCampo(Fila("Telefono"), "", "dd/MM/yy")
                Me.txtFax.Text = ExtraeCampo(Fila("Fax"), "", "dd/MM/yy")
                Me.txtEMail.Text = ExtraeCampo(Fila("EMail"), "", "dd/MM/yy")
                Me.txtWeb.Text = ExtraeCampo(Fila("Web"), "", "dd/MM/yy")
                Me.txtObservaciones.Text = ExtraeCampo(Fila("ObsProveedor"), "", "dd/MM/yy")
                Me.txtSubCuenta.Text = ExtraeCampo(Fila("SubCuenta"), "", "dd/MM/yy")
                ' FPago is stored as the combo's index (Guardar writes CStr(SelectedIndex)), so it
                ' is read back as an index; changing the combo's item order changes the meaning of
                ' stored rows.
                Me.cmbFPago.SelectedIndex = CInt(ExtraeCampo(Fila("FPago"), 0, "dd/MM/yy"))
                Me.lblFPago.Text = ExtraeCampo(Fila("CPago"), "", "dd/MM/yy")
            Next
            ' The payment code CPago is resolved to its description in FormasPago only when a code
            ' is present; an unknown code leaves lblDescripcion unchanged.
            If lblFPago.Text <> "" Then
                Dim SWTablas2 As New DataSet
                ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" + Comillas(lblFPago.Text) + "' ORDER BY Descripcion", SWTablas2)
                If SWTablas2.Tables(0).Rows.Count > 0 Then
                    For Each Fila2 As DataRow In SWTablas2.Tables(0).Rows
                        Me.lblDescripcion.Text = ExtraeCampo(Fila2.Item(0), "", "dd/MM/yy")
                    Next
                End If
            End If


            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnContactos.Enabled = True
        Else
            Limpiar()
            btnEliminar.Enabled = False
            btnModificar.Enabled = False
            btnContactos.Enabled = False

        End If
    End Sub


    ''' <summary>
    ''' Starts a new record: it enforces the demo limit, unlocks and clears the form, then proposes
    ''' the next free number and enables the number box, which marks the record as new for Guardar.
    ''' </summary>
    Private Sub Nuevo()
        Dim SWTablas As New DataSet

        If VersionDemostrativa Then
            ConsultaSQL("SELECT * FROM Proveedores", SWTablas)
            ' In demo mode the row count of a full SELECT is compared with 10, so the eleventh
            ' supplier cannot be created.
            If SWTablas.Tables(0).Rows.Count >= 10 Then
                MsgBox("No se pueden crear mas de 10 proveedores en la version demostrativa." + vbCrLf + "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        Me.DesBloquear()
        btnEliminar.Enabled = False
        Limpiar()
        ' Proposes one more than the highest number cast to integer, e.g. a highest stored number
        ' of 00041 gives 42, shown padded to five characters by Rellena.
        ConsultaSQL("SELECT MAX(Cast(NProveedor as Int))+1 FROM Proveedores", SWTablas)
        For Each fila As DataRow In SWTablas.Tables(0).Rows
            ' MAX over an empty table yields NULL, so the first supplier gets 00001.
            If IsDBNull(fila.Item(0)) Then
                Me.txtNProveedor.Text = "00001"
            Else
                Me.txtNProveedor.Text = Rellena(CStr(fila.Item(0)), 5)
            End If
            Numero = Me.txtNProveedor.Text
        Next
        ' Leaving the number editable is what Guardar later reads as "new record", which turns on
        ' the duplicate-number check and skips the delete-before-insert.
        Me.txtNProveedor.Enabled = True
        SetFocus2(txtNProveedor)
    End Sub
    ''' <summary>
    ''' Edit mode keeps the number locked so the key cannot change; Guardar uses that disabled state
    ''' to replace the existing row.
    ''' </summary>
    Private Sub Modificar()
        Me.DesBloquear()
        Me.btnEliminar.Enabled = False
        Me.txtNProveedor.Enabled = False
    End Sub
    ''' <summary>
    ''' Validates the on-screen data in order (number format, duplicate number, name, subaccount
    ''' length, duplicate name, tax document), stopping at the first failure with focus on the
    ''' offending box, then writes the row and returns to locked mode.
    ''' </summary>
    Private Sub Guardar()
        Dim SWTablas As New DataSet
        Dim Pass As String
        ' Appending "0" turns an all-zero number into 0 so it is rejected, while e.g. 00012
        ' becomes 000120, which is 120 and passes; the length must be exactly five.
        If Len(Me.txtNProveedor.Text) <> 5 Or CLng(Me.txtNProveedor.Text & "0") <= 0 Then
            MsgBox("El campo Nº Proveedor no está cumplimentado correctamente, el formato es de 5 cifras", _
                   MsgBoxStyle.Information)
            SetFocus2(txtNProveedor)
            Exit Sub
        End If
        ' Only a new record (number box enabled) can collide with an existing number; an edited
        ' record keeps its own number.
        If Me.txtNProveedor.Enabled = True Then
            ConsultaSQL("SELECT NProveedor FROM Proveedores  WHERE " + _
                    "NProveedor='" + Comillas(Me.txtNProveedor.Text) + "'", SWTablas)
            If SWTablas.Tables(0).Rows.Count > 0 Then
                MsgBox("Ya existe un proveedor con este número. Cambielo para poder guardar.", _
               MsgBoxStyle.Information)
                SetFocus2(txtNProveedor)
                Exit Sub
            End If
        End If

        If Trim(Me.txtNombre.Text) = "" Then
            MsgBox("El campo Nombre no está cumplimentado correctamente, debe tener un nombre", _
                   MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' An empty subaccount is allowed; otherwise its length must equal DigitosSubCuenta, e.g.
        ' with 8 digits required a 7-character entry is refused.
        If DigitosSubCuenta <> Len(txtSubCuenta.Text) And Len(txtSubCuenta.Text) > 0 Then
            MsgBox("La subcuenta contable no tiene los " & CInt(DigitosSubCuenta) & " digitos necesarios", MsgBoxStyle.Information)
            SetFocus2(txtSubCuenta)
            Exit Sub
        End If

        ' Names are compared case-insensitively and the supplier's own number is excluded, so
        ' re-saving an edited record does not match itself.
        ConsultaSQL("SELECT NProveedor FROM Proveedores WHERE " + _
                    "UPPER(Nombre)=UPPER('" + Comillas(Me.txtNombre.Text) + "') AND NProveedor<>'" + Comillas(Me.txtNProveedor.Text) + "'", SWTablas)
        If SWTablas.Tables(0).Rows.Count > 0 Then
            MsgBox("Ya existe un proveedor con el mismo nombre, cambielo para poder guardar", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        ' A CIF that fails ComprobarDocumento can still be saved if the user answers Yes; Pass
        ' carries the check's message to show first.
        If Trim(Me.txtCIF.Text) <> "" AndAlso Not ComprobarDocumento(txtCIF.Text, Pass) Then
            If MsgBox(Pass + ". Si se trata de un proveedor español o residente, pulse 'No' y compruebe que sea correcto. En caso de un cliente extranjero pulse 'si'." + vbCrLf + "¿Desea seguir guardando el cliente?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                SetFocus2(Me.txtCIF)
                Exit Sub
            End If
        End If

        ' For an edit the old row is deleted and then reinserted by GuardaDatos with the same key;
        ' the duplicate checks above must therefore pass before this point.
        If Not txtNProveedor.Enabled Then
            EjecutaSQL("DELETE FROM Proveedores WHERE " + _
                    "NProveedor='" + Comillas(Me.txtNProveedor.Text) + "'", True)
        End If

        GuardaDatos("Proveedores", "NProveedor,Nombre,Direccion,CPostal,CIF,Poblacion,Provincia,Pais,Telefono,Fax,Email,Web,ObsProveedor,SubCuenta,FPago,CPago", _
        "'" + Comillas(Me.txtNProveedor.Text) + "','" + Comillas(Me.txtNombre.Text) + "','" + _
        Comillas(Me.txtDireccion.Text) + "','" + Comillas(Me.txtCP.Text) + "','" + Comillas(Me.txtCIF.Text) + "','" + Comillas(Me.txtPoblacion.Text) + "','" + _
        Comillas(Me.txtProvincia.Text) + "','" + Comillas(Me.txtPais.Text) + "','" + Comillas(Me.txtTelefono.Text) + "','" + _
        Comillas(Me.txtFax.Text) + "','" + Comillas(Me.txtEMail.Text) + "','" + Comillas(Me.txtWeb.Text) + "','" + _
        Comillas(Me.txtObservaciones.Text) + "','" + Comillas(Me.txtSubCuenta.Text) + "','" + CStr(Me.cmbFPago.SelectedIndex) + "','" + Comillas(Me.lblFPago.Text) + "'")
        ' Bloquear disables modify and delete, so the re-enabling below has to come after it to
        ' leave the saved record actionable.
        Bloquear()

        If txtNProveedor.Text <> "" Then
            ProActual = txtNProveedor.Text
            btnModificar.Enabled = True
            btnEliminar.Enabled = True
            btnContactos.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Discards edits by locking the form and reloading the last loaded or saved supplier from the
    ''' database, or clearing the form if none was loaded.
    ''' </summary>
    Private Sub Cancelar()
        Bloquear()
        If ProActual <> "" Then
            Leer(ProActual)
        Else
            Limpiar()
        End If

    End Sub
    ''' <summary>
    ''' Deletion is refused while the supplier appears in delivery notes (Albaranes.CodProveedor) or
    ''' supplier invoices (FacturasPro.Proveedor); otherwise the supplier row and its
    ''' ContactosProveedores rows are both removed.
    ''' </summary>
    Private Sub Eliminar()
        Dim MSG As Object = MsgBox("Desea eliminar el proveedor '" & txtNProveedor.Text & "'", MsgBoxStyle.YesNo)
        Dim dset As DataSet
        If MSG = MsgBoxResult.Yes Then

            'Comprobamos si el proveedor está relacionado con Albaranes de Entrada
            ConsultaSQL("SELECT * FROM Albaranes WHERE " & _
                        "CodProveedor='" & Comillas(Me.txtNProveedor.Text) & "'", dset)
            If dset.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar este proveedor ya que hay Albaranes de Entrada hechos con el mismo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'Comprobamos si el proveedor está relacionado con Facturas de Proveedor
            ConsultaSQL("SELECT * FROM FacturasPro WHERE " & _
                        "Proveedor='" & Comillas(Me.txtNProveedor.Text) & "'", dset)
            If dset.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar este proveedor ya que hay Facturas de proveedor hechas con el mismo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If


            EjecutaSQL("DELETE Proveedores WHERE NProveedor='" + Comillas(Me.txtNProveedor.Text) + "'", True)
            EjecutaSQL("DELETE ContactosProveedores WHERE NProveedor='" + Comillas(Me.txtNProveedor.Text) + "'", True)
            ' After deletion the form is locked and cleared, which also empties ProActual so a
            ' later Cancelar will not try to reload the deleted supplier.
            Bloquear()
            Limpiar()
        End If
    End Sub

    ''' <summary>
    ''' Prints all suppliers ordered by name: ConsultaSQL2 fills the ListadoProveedores table of a
    ''' typed Dataset1, which feeds the report shown in the print dialog.
    ''' </summary>
    Private Sub ImprimirLista()
        Dim Obj As New dlgImprimir
        Dim Report As ListadoProveedores
        Dim Objeto As New Dataset1
        ConsultaSQL2("SELECT NProveedor as Codigo, Nombre, Direccion, Poblacion, CPostal, " & _
                    "Provincia, Telefono, Fax, Email, Cif FROM Proveedores order by Nombre", Objeto, "ListadoProveedores")
        Obj.Owner = Me
        Report = New ListadoProveedores
        Report.SetDataSource(Objeto)
        Obj.Impresora.ReportSource = Report
        Obj.Impresora.Refresh()
        Obj.ShowDialog()
    End Sub
    ''' <summary>
    ''' Prints the supplier sheet from the values in the text boxes rather than from the database,
    ''' building a single FichaProveedor row; it does nothing unless the number has five characters.
    ''' </summary>
    Private Sub ImprimirFicha()
        Dim Objeto As New Dataset1
        If Len(txtNProveedor.Text) <> 5 Then Exit Sub
        Objeto.FichaProveedor.AddFichaProveedorRow(txtNProveedor.Text, txtNombre.Text, txtCIF.Text, txtSubCuenta.Text, _
        txtDireccion.Text, txtCP.Text, txtPoblacion.Text, txtProvincia.Text, txtPais.Text, _
        txtTelefono.Text, txtFax.Text, txtEMail.Text, txtWeb.Text, txtObservaciones.Text)
        Dim Obj As New dlgImprimir
        Obj.Owner = Me
        Dim Report As New FichaProveedor
        Report.SetDataSource(Objeto)
        Obj.Impresora.ReportSource = Report
        Obj.Impresora.Refresh()
        Obj.ShowDialog()
    End Sub
    ''' <summary>
    ''' View mode: data panels disabled, only new, search, contacts and printing available; modify
    ''' and delete stay off until a caller that has loaded a record turns them on.
    ''' </summary>
    Private Sub Bloquear()
        Me.DatosPro.Enabled = False
        Me.Observaciones.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnBuscar.Enabled = True
        btnContactos.Enabled = True
        btnLista.Enabled = True
        btnFicha.Enabled = True

        ' The payment-code widgets are shown for any combo index above 0 and hidden for 0 or no
        ' selection.
        If cmbFPago.SelectedIndex <= 0 Then
            lblFPago.Visible = False
            lblDescripcion.Visible = False
            btnCambiarFP.Visible = False
            Label20.Visible = False
        Else
            lblFPago.Visible = True
            lblDescripcion.Visible = True
            btnCambiarFP.Visible = True
            Label20.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Edit mode: data panels enabled, only undo, save and delete available, so search, printing
    ''' and contacts cannot run mid-edit.
    ''' </summary>
    Private Sub DesBloquear()
        Me.DatosPro.Enabled = True
        Me.Observaciones.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True
        btnBuscar.Enabled = False
        btnContactos.Enabled = False
        btnLista.Enabled = False
        btnFicha.Enabled = False

        If cmbFPago.SelectedIndex <= 0 Then
            lblFPago.Visible = False
            lblDescripcion.Visible = False
            btnCambiarFP.Visible = False
            Label20.Visible = False
        Else
            lblFPago.Visible = True
            lblDescripcion.Visible = True
            btnCambiarFP.Visible = True
            Label20.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Resets every field and ProActual; it does not touch button states, so callers set those
    ''' themselves.
    ''' </summary>
    Private Sub Limpiar()
        With Me
            .ProActual = ""
            .txtCIF.Text = ""
            .txtCP.Text = ""
            .txtDireccion.Text = ""
            .txtEMail.Text = ""
            .txtFax.Text = ""
            .txtNProveedor.Text = ""
            .txtNombre.Text = ""
            .txtObservaciones.Text = ""
            .txtPais.Text = ""
            .txtPoblacion.Text = ""
            .txtProvincia.Text = ""
            .txtTelefono.Text = ""
            .txtWeb.Text = ""
            .txtSubCuenta.Text = ""
            .lblFPago.Text = ""
            .lblFPago.Visible = False
            .Label20.Visible = False
            ' Setting index 0 can raise SelectedIndexChanged, which hides the payment-code widgets
            ' again.
            .cmbFPago.SelectedIndex = 0
        End With
    End Sub


    ''' <summary>
    ''' Each TextChanged handler passes its box to FormatoTextBox; the number, telephone, fax and
    ''' subaccount boxes pass 1 and the rest pass 55, so changing a field's formatting means
    ''' changing its argument here.
    ''' </summary>
    Private Sub txtNProveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNProveedor.TextChanged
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
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCP.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtCIF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCIF.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Pads the typed number with "0" to five characters before Guardar checks its length.
    ''' </summary>
    Private Sub txtNProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNProveedor.LostFocus
        Me.txtNProveedor.Text = RellenaCar(txtNProveedor.Text, 5, "0")
    End Sub

    ''' <summary>
    ''' Every key press reaches Tabular as its character code.
    ''' </summary>
    Private Sub frmProveedores_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Tabular(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' Hides the title bar's control box again on every resize.
    ''' </summary>
    Private Sub frmProveedores_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Function keys mirror the toolbar: F2 new, F3 modify, F4 save, F5 delete, F6 list, F7 sheet,
    ''' F8 search, F9 contacts. Each one acts only when its toolbar button is enabled and visible,
    ''' so keyboard and toolbar follow the same mode rules. Shifted keys are ignored.
    ''' </summary>
    Private Sub frmProveedores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim Boton As ToolBarButton = Nothing
        Select Case e.Shift
            Case False
                Select Case e.KeyCode
                    Case Keys.F2
                        Boton = btnNuevo
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then Nuevo()
                        End If
                    Case Keys.F3
                        Boton = btnModificar
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then Modificar()
                        End If
                    ' Escape cancels the edit while undo is available; otherwise it closes the
                    ' form, provided the close button is enabled and visible.
                    Case Keys.Escape
                        If Me.btnDeshacer.Enabled = True Then
                            Boton = Me.btnDeshacer
                            If Not Boton Is Nothing Then
                                If Boton.Enabled = True And Boton.Visible = True Then Cancelar()
                            End If
                        Else
                            Boton = Me.btnCerrar
                            If Not Boton Is Nothing Then
                                If Boton.Enabled = True And Boton.Visible = True Then Me.Close()
                            End If
                        End If
                    Case Keys.F4
                        Boton = btnGuardar
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then Guardar()
                        End If
                    Case Keys.F5
                        Boton = btnEliminar
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then Eliminar()
                        End If
                    Case Keys.F6
                        Boton = btnLista
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then ImprimirLista()
                        End If
                    Case Keys.F7
                        Boton = btnFicha
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then ImprimirFicha()
                        End If
                    Case Keys.F8
                        Boton = btnBuscar
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then BuscarProveedor()
                        End If
                    Case Keys.F9
                        Boton = btnContactos
                        If Not Boton Is Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then
                                If txtNProveedor.Text <> "" Then
                                    Dim Contacto As New dlgContactosPro
                                    Contacto.Owner = Me
                                    Contacto.Text = Contacto.Text + " '" + txtNProveedor.Text + "'"
                                    Contacto.NProveedor = txtNProveedor.Text
                                    Contacto.ShowDialog()
                                End If

                            End If
                        End If
                End Select
        End Select
    End Sub

    Private Sub txtSubCuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Takes the chosen payment code and description only when the dialog returns a non-empty code
    ''' and Validar is true; otherwise the current code stays.
    ''' </summary>
    Private Sub btnCambiarFP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarFP.Click
        Dim Obj As New dlgFpago
        Obj.Owner = Me
        Obj.ShowDialog()
        If Obj.FPago <> "" And Obj.Validar = True Then
            lblFPago.Text = Obj.FPago
            lblDescripcion.Text = Obj.Descripcion
        End If
    End Sub

    ''' <summary>
    ''' Unlike Bloquear and DesBloquear, which show the payment-code widgets for any index above 0,
    ''' this handler shows them only for index 1.
    ''' </summary>
    Private Sub cmbFPago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFPago.SelectedIndexChanged
        If cmbFPago.SelectedIndex = 1 Then
            lblFPago.Visible = True
            lblDescripcion.Visible = True
            Label20.Visible = True
            btnCambiarFP.Visible = True

        Else
            lblFPago.Visible = False
            lblDescripcion.Visible = False
            Label20.Visible = False
            btnCambiarFP.Visible = False
        End If

    End Sub

End Class
