' Drives the customer form's toolbar actions: searching, creating, editing, saving, cancelling and
' deleting customers, along with their contacts, documents, history and photos. Bloquear and
' DesBloquear switch the form between read-only and editing. Nuevo or Modificar must run before
' Guardar, because the txtNCliente.Enabled state they set tells Guardar whether to insert a new
' customer or replace an existing one. Guardar validates the fields, writes the Clientes row, then
' deletes and rewrites each child table for the customer from the lists on screen. CliActual holds
' the last loaded or saved number, which Cancelar reloads and Limpiar clears.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the clicked button's position in BarraClientes.Buttons; positions with no
    ''' case, such as 0, 2 or 8, do nothing. Saving and undoing each ask for confirmation first, and
    ''' answering No leaves the form unchanged.
    ''' </summary>
    Private Sub BarraClientes_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraClientes.ButtonClick
        Select Case BarraClientes.Buttons.IndexOf(e.Button)
            Case 1 ' Salir
                Me.Close()
            Case 3 ' Nuevo
                Nuevo()
            Case 4 ' Modificar
                Modificar()
            Case 5 ' Grabar
                If MsgBox("¿Está seguro que desea guardar los cambios?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Guardar()
                End If
            Case 6 ' Deshacer
                If MsgBox("¿Está seguro que desea cancelar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Cancelar()
                End If
            Case 7 ' Eliminar
                Eliminar()
            Case 9 ' Imprimir Lista
                ImprimirLista()
            Case 10 ' Imprimir Ficha
                ImprimirFicha()
            Case 12 ' Buscar
                BuscarCliente()
            ' Position 13 opens the treatments list dialog.
            Case 13
                ConfigurarTratamientos()
        End Select
    End Sub


    ''' <summary>
    ''' Shows the treatments list modally, owned by this form, and returns only once it is closed.
    ''' </summary>
    Private Sub ConfigurarTratamientos()
        Dim dlg As New dlgListadoTratamientos
        dlg.Owner = Me
        dlg.ShowDialog()
    End Sub


    ''' <summary>
    ''' Refills the treatment combo: index 0 is the placeholder Seleccione, followed by each
    ''' Descripcion from tratamientos in query order. Guardar later maps the shown text back to
    ''' cdtratamiento, so the placeholder matches no row and leaves the code at 0.
    ''' </summary>
    Private Sub cargarTratamientos()
        Me.cbTratamientos.Items.Clear()
        Me.cbTratamientos.Items.Add("Seleccione")
        Dim ds As New DataSet
        ConsultaSQL("Select * from tratamientos", ds)
        For Each row As DataRow In ds.Tables.Item(0).Rows
            Me.cbTratamientos.Items.Add(row.Item("Descripcion"))
        Next
        Me.cbTratamientos.SelectedIndex = 0
    End Sub
    Private Sub frmClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only VersionTPV 5 keeps the photo and history tabs and the treatments button and loads
        ' the treatment combo; other versions drop those tabs, hide the button and select TabPage1
        ' explicitly.
        If VersionTPV <> 5 Then
            TabControl1.TabPages.Remove(tpFotografias)
            TabControl1.TabPages.Remove(tpHistorial)
            Application.DoEvents()
            TabControl1.SelectedTab = TabPage1
            btnTratamientos.Visible = False
        Else
            cargarTratamientos()
        End If

        CambiarEstilo(Me)
        cmbFPago.SelectedIndex = 0
        ' Bloquear turns off Eliminar and Modificar, so when a customer number was passed in
        ' through NClienteIni the block below loads that customer and turns them back on, the same
        ' steps BuscarCliente takes.
        Bloquear()
        If NClienteIni <> "" Then
            txtNCliente.Text = NClienteIni
            CliActual = txtNCliente.Text
            Leer(txtNCliente.Text)
            CargarDocumentacion(txtNCliente.Text)
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
        End If
        'Añadido para que no salgan las ventanas en las versiones mini

        If TipoVersionTPV = 4 Then
            TabControl1.TabPages.Remove(tpTickets)
        ElseIf TipoVersionTPV = 5 Then
            TabControl1.TabPages.Remove(tpFotografias)
        End If


        'FinAñadido
    End Sub
    ''' <summary>
    ''' Opens the search dialog modally; an empty NCliente on return means nothing was chosen and
    ''' the form is left as it was. Otherwise the chosen customer and its documents are loaded,
    ''' CliActual is set so Cancelar can reload it, and editing and deleting become available.
    ''' </summary>
    Private Sub BuscarCliente()
        Dim dlg As New dlgBuscarCliente

        dlg.Owner = Me
        dlg.ShowDialog()
        If dlg.NCliente <> "" Then
            txtNCliente.Text = dlg.NCliente
            CliActual = txtNCliente.Text
            Leer(txtNCliente.Text)
            CargarDocumentacion(txtNCliente.Text)
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Prepares the form for a new customer: unlocks it, clears it and proposes the next number.
    ''' </summary>
    Private Sub Nuevo()
        Dim ds As New DataSet
        Dim row As DataRow

        ' In the demo version the row count of Clientes caps creation: with 10 existing customers,
        ' 10 >= 10 and the form stays locked.
        If VersionDemostrativa Then
            'Si es version Demostrativa solo deixaremos crear 10 clientes
            ConsultaSQL("SELECT * FROM Clientes", ds)
            If ds.Tables(0).Rows.Count >= 10 Then
                MsgBox("No se pueden crear mas de 10 clientes en la version demostrativa." + vbCrLf + "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        DesBloquear()
        Limpiar()
        ' Proposes one more than the largest numeric NCliente. With customers up to 00041 the
        ' query returns 42, which Rellena is asked to bring to 5 characters, the length Guardar
        ' requires; on an empty table MAX gives NULL and 00001 is used instead.
        ConsultaSQL("SELECT MAX(Cast(NCliente as Int))+1 FROM Clientes", ds)
        For Each row In ds.Tables(0).Rows
            If IsDBNull(row.Item(0)) Then
                txtNCliente.Text = "00001"
            Else
                txtNCliente.Text = Rellena(CStr(row.Item(0)), 5)
            End If
            Numero = txtNCliente.Text
        Next
        ' Leaving txtNCliente enabled lets the user change the proposed number and also marks this
        ' as a new customer for Guardar.
        txtNCliente.Enabled = True
        SetFocus2(txtNCliente)
    End Sub
    ''' <summary>
    ''' Unlocks the form for editing an existing customer; disabling txtNCliente keeps its key fixed
    ''' and tells Guardar to replace the existing row.
    ''' </summary>
    Private Sub Modificar()
        DesBloquear()
        txtNCliente.Enabled = False
        txtNombre.Focus()
    End Sub
    ''' <summary>
    ''' Validates the form, then writes the customer and all its child rows. Nothing is written
    ''' unless every check passes; each failure shows a message and moves focus to the field
    ''' concerned.
    ''' </summary>
    Private Sub Guardar()
        Dim ds As New DataSet
        Dim row As DataRow
        Dim Item, Item2 As ListViewItem
        Dim Buffer() As Byte
        Dim Longitud As Integer
        Dim Comando As SqlCommand
        Dim BD As String
        Dim Documento As SqlParameter
        Dim NCliente, NDoc As SqlParameter
        Dim NomDoc, Ext, DescDoc As SqlParameter
        Dim leyenda As String
        Dim dscontador As New DataSet
        Dim cdtrat As Integer


        ' The number must be exactly 5 characters, the width Nuevo proposes. These three checks
        ' form one chain, so the first failure skips all saving in the Else branch.
        If Len(txtNCliente.Text) <> 5 Then
            MsgBox("En codigo de cliente no es correcto.", MsgBoxStyle.Information)
            SetFocus2(txtNCliente)
        ElseIf (DigitosSubCuenta <> Len(txtCodigo.Text)) And Len(txtCodigo.Text) > 0 Then
            MsgBox("La subcuenta contable no tiene los " & DigitosSubCuenta & " digitos necesarios", MsgBoxStyle.Information)
            SetFocus2(txtCodigo)
        ElseIf txtNombre.Text = "" Then
            MsgBox("El campo Nombre no está cumplimentado correctamente", MsgBoxStyle.Information)
            SetFocus2(txtNombre)
        Else
            'Añadido para comprobar que no tenga ya otro cliente con el mismo nombre
            ConsultaSQL("SELECT NCliente FROM Clientes WHERE UPPER(Nombre)=UPPER('" + TextoSQL(txtNombre.Text) + "') AND NCliente<>'" + TextoSQL(txtNCliente.Text) + "'", ds)
            ' The name match ignores case through UPPER and excludes the customer's own number, so
            ' re-saving an edited customer does not collide with itself.
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("Ya existe un cliente con el mismo nombre, cambielo para poder guardar", MsgBoxStyle.Information)
                SetFocus2(txtNombre)
                Exit Sub
            End If
            'Final Añadido
            'Comprobar que la cuenta corriente introducida sea correcta 
            If Trim(txtEntidad.Text) <> "" Or Trim(txtOficina.Text) <> "" Or Trim(txtDC.Text) <> "" Or Trim(txtCuenta.Text) <> "" Then
                ' The account is checked only when any of its four parts holds non-blank text;
                ' leaving all four blank is accepted.
                If Not CalcularCuentaCorrecta(txtEntidad.Text, txtOficina.Text, txtDC.Text, txtCuenta.Text) Then
                    MsgBox("La cuenta corriente introducida no es correcta, Compruebela y vuelva a guardar o dejela en blanco si la desconoce", MsgBoxStyle.Information)
                    SetFocus2(txtEntidad)
                    Exit Sub
                End If
            End If
            'Compruebo el documento de identidad
            If Trim(txtCIF.Text) <> "" Then
                Dim msgResult As MsgBoxResult

                ' A failed identity-document check does not block the save: the user may go on
                ' with Yes, as for a foreign customer, and only No returns focus to txtCIF. The
                ' message opens with leyenda as left by ComprobarDocumento.
                If Not ComprobarDocumento(txtCIF.Text, leyenda) Then
                    'siempre damos la posibilidad de guardarlo
                    msgResult = MsgBox(leyenda + ". Si se trata de un cliente español o residente, pulse 'No' y compruebe que sea correcto. En caso de un cliente extranjero pulse 'si'." & vbCrLf & _
                                            "¿Desea seguir guardando el cliente?", MsgBoxStyle.YesNo)
                    If msgResult = MsgBoxResult.No Then
                        SetFocus2(txtCIF)
                        Exit Sub
                    End If
                End If
            End If

            'Recojo el valor del tratamiento
            ConsultaSQL("Select cdtratamiento from tratamientos where descripcion = '" + TextoSQL(Me.cbTratamientos.Text) + "'", dscontador)
            ' cdtrat stays 0 when the combo text matches no treatment, for example when the
            ' Seleccione placeholder is still selected.
            If dscontador.Tables(0).Rows.Count > 0 Then
                cdtrat = CInt(dscontador.Tables(0).Rows(0)("cdtratamiento"))
            End If


            ' One INSERT statement serves both new and modified customers. The payment method and
            ' default tariff are stored as combo indexes, CPago as the method code shown in
            ' lblFPago, and Descuento as 1 or 0.
            BD = "INSERT INTO Clientes (NCliente,Nombre,Codigo,Direccion,CPostal,CIF,Poblacion,Provincia,Pais,Telefono,Fax,Email,Web,DireccionE,PoblacionE,ProvinciaE,PaisE,FPago,CPago,Entidad,Oficina,DC,Cuenta,ObsCliente,cdTratamiento,ComentarioTratamiento,Descuento,TarifaDefecto)" & _
  " VALUES ('" & TextoSQL(txtNCliente.Text) & "','" & _
                                TextoSQL(txtNombre.Text) & "','" & _
                                TextoSQL(txtCodigo.Text) & "','" & _
                                TextoSQL(txtDireccion.Text) & "','" & _
                                TextoSQL(txtCP.Text) & "','" & _
                                TextoSQL(txtCIF.Text) & "','" & _
                                TextoSQL(txtPoblacion.Text) & "','" & _
                                TextoSQL(txtProvincia.Text) & "','" & _
                                TextoSQL(txtPais.Text) & "','" & _
                                TextoSQL(txtTelefono.Text) & "','" & _
                                TextoSQL(txtFax.Text) & "','" & _
                                TextoSQL(txtEMail.Text) & "','" & _
                                TextoSQL(txtWeb.Text) & "','" & _
                                TextoSQL(txtDireccionE.Text) & "','" & _
                                TextoSQL(txtPoblacionE.Text) & "','" & _
                                TextoSQL(txtProvinciaE.Text) & "','" & _
                                TextoSQL(txtPaisE.Text) & "','" & _
                                cmbFPago.SelectedIndex & "','" & _
                                TextoSQL(lblFPago.Text) & "','" & _
                                TextoSQL(txtEntidad.Text) & "','" & _
                                TextoSQL(txtOficina.Text) & "','" & _
                                TextoSQL(txtDC.Text) & "','" & _
                                TextoSQL(txtCuenta.Text) & "','" & _
                                TextoSQL(txtObservaciones.Text) & "','" & cdtrat & "','" & TextoSQL(txtComentarioTrat.Text) & "','" & IIf(ckDescuento.Checked, "1", "0") & "','" & cbTarifaDefecto.SelectedIndex & "')"
            ' Nuevo enables txtNCliente and Modificar disables it. A new customer is inserted only
            ' after checking that its number is unused; a modified one has its row deleted and
            ' reinserted from the form.
            If txtNCliente.Enabled Then
                ' Guardando Cliente Nuevo
                ConsultaSQL("SELECT NCliente FROM Clientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", ds)
                If ds.Tables(0).Rows.Count = 0 Then
                    EjecutaSQL(BD, True)
                Else
                    MsgBox("El Nº de Cliente introducido ya se encuentra en el sistema, cambielo y vuelva a guardar", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Else
                ' Guardando Modificación
                EjecutaSQL("DELETE Clientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
                EjecutaSQL(BD, True)
            End If

            'Los contactos
            EjecutaSQL("DELETE FROM ContactosClientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
            ' Contacts are replaced wholesale: all rows for the customer were just deleted, and
            ' each list item is inserted again, with Text as NContacto and subitems 1 to 5 as the
            ' remaining columns.
            For Each Item In ListaContactos.Items
                EjecutaSQL("INSERT INTO ContactosClientes(NCliente,NContacto,Contacto,Cargo,Telefono,EMail,ObsContacto)" & _
                            " VALUES ('" & TextoSQL(txtNCliente.Text) & "','" & TextoSQL(Item.Text) & "','" & TextoSQL(Item.SubItems(1).Text) & "','" & TextoSQL(Item.SubItems(2).Text) & "','" & _
                            TextoSQL(Item.SubItems(3).Text) & "','" & TextoSQL(Item.SubItems(4).Text) & "','" & TextoSQL(Item.SubItems(5).Text) & "')", True)
            Next Item

            'Una vez eliminados los documentos anteriores, guardan los Nuevos o los modificados
            EjecutaSQL("DELETE from Documentacion WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
            ' Each document gets its own command with typed parameters. The file bytes come from
            ' the item's Tag, which is expected to hold a Byte array, and the extension comes from
            ' the Tag of subitem 1.
            For Each Item2 In TablaDocumentacion.Items
                'almacenará los documentos en una bd de SQL con esta instruccion
                Comando = Conexion.CreateCommand
                BD = "INSERT INTO Documentacion (NCliente,NDocumento,NombreDocumento,Descripcion,Documento,Extension)" & " VALUES (@NCliente,@NDocumento,@NombreDocumento,@Descripcion,@Documento,@Extension)"
                'Define los atributos
                NCliente = New SqlParameter("@NCliente", SqlDbType.Char)
                NDoc = New SqlParameter("@NDocumento", SqlDbType.Char)
                NomDoc = New SqlParameter("@NombreDocumento", SqlDbType.NVarChar)
                DescDoc = New SqlParameter("@Descripcion", SqlDbType.NVarChar)
                Documento = New SqlParameter("@Documento", SqlDbType.Image)
                Ext = New SqlParameter("@Extension", SqlDbType.NVarChar)
                'Rellena con los datos proporcionados los atributos
                NCliente.Value = txtNCliente.Text
                NDoc.Value = Item2.SubItems(0).Text
                Ext.Value = Item2.SubItems(1).Tag
                NomDoc.Value = Item2.SubItems(1).Text
                DescDoc.Value = Item2.SubItems(2).Text
                Buffer = CType(Item2.Tag, Byte())
                Longitud = Buffer.Length
                Documento.Value = Buffer
                'Define Los parametros
                Comando.Parameters.Add(NCliente)
                Comando.Parameters.Add(NDoc)
                Comando.Parameters.Add(NomDoc)
                Comando.Parameters.Add(DescDoc)
                Comando.Parameters.Add(Documento)
                Comando.Parameters.Add(Ext)
                ' The shared Conexion is opened just for this insert and closed in Finally, so it
                ' is closed again even if the insert throws.
                Conexion.Open()
                Try
                    Comando.CommandText = BD
                    Comando.ExecuteNonQuery()
                    Comando.Parameters.Clear()
                Finally
                    Conexion.Close()
                End Try
            Next


            'Los elementos del historial de Cliente (Solo  en el caso de la versión orientada a clinicas
            If VersionTPV = 5 Then
                ' History and photos are handled only in VersionTPV 5, the version whose tabs
                ' survive Load. History rows are replaced like contacts, with list columns 0 to 4,
                ' 6 and 7 filling the table columns.
                EjecutaSQL("DELETE FROM HistorialClientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
                For Each Item In lstHistorial.Items
                    EjecutaSQL("INSERT INTO HistorialClientes(NCliente,NLinea,Fecha,Concepto,Comentario,NTratamiento,codArticulo,cantidad)" & _
                                " VALUES ('" & TextoSQL(txtNCliente.Text) & "','" & TextoSQL(Item.Text) & "','" & TextoSQL(Item.SubItems(1).Text) & "','" & TextoSQL(Item.SubItems(2).Text) & "','" & _
                                TextoSQL(Item.SubItems(3).Text) & "','" & TextoSQL(Item.SubItems(4).Text) & "','" & TextoSQL(Item.SubItems(6).Text) & "','" & TextoSQL(Item.SubItems(7).Text) & "')", True)
                Next

                'Guardando las fotografias
                Try
                    ' The photo delete and every insert share one command and one open connection.
                    ' An error anywhere in them is reported in a message and not rethrown, and
                    ' Finally closes the connection.
                    Comando = New SqlClient.SqlCommand("DELETE FROM FotografiasClientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", Conexion)
                    Conexion.Open()

                    Comando.ExecuteNonQuery()
                    For Each Item In lstFotografias.Items
                        ' Parameters from the previous photo are cleared so each insert carries
                        ' only its own @NFotografia and @Imagen.
                        Comando.Parameters.Clear()
                        ' Items with no Image in Tag are skipped, so after the delete above they
                        ' are not stored.
                        If Not Item.Tag Is Nothing Then
                            Dim picture_item As Image = CType(Item.Tag, Image)
                            Dim strm_out As New System.IO.MemoryStream()
                            Dim bytes() As Byte
                            Dim NFotografia As SqlParameter
                            Dim Fichero As SqlParameter
                            Dim Instruccion As String

                            ' Each image is re-encoded as JPEG into memory, then copied into a
                            ' byte array sized to the stream: a 2048-byte stream gives ReDim
                            ' bytes(2047) and one Read of 2048 bytes from position 0.
                            picture_item.Save(strm_out, System.Drawing.Imaging.ImageFormat.Jpeg)
                            ReDim bytes(CInt(strm_out.Length - 1))
                            strm_out.Position = 0
                            Call strm_out.Read(bytes, 0, CInt(strm_out.Length))

                            'Define Los atributos
                            NFotografia = New SqlParameter("@NFotografia", SqlDbType.Int)
                            Fichero = New SqlParameter("@Imagen", SqlDbType.Image)
                            Instruccion = "INSERT INTO FotografiasClientes (NCliente,NFotografia,Descripcion,Fecha,Imagen)" & _
                                            " VALUES ('" & TextoSQL(txtNCliente.Text) & "',@NFotografia,'" & TextoSQL(Item.SubItems(1).Text) & "','" & TextoSQL(Item.SubItems(2).Text) & "',@Imagen)"

                            Fichero.Value = bytes
                            ' The item's Text must convert to an integer to be used as
                            ' NFotografia.
                            NFotografia.Value = CInt(Item.Text)
                            'Define los parametros
                            Comando.Parameters.Add(Fichero)
                            Comando.Parameters.Add(NFotografia)
                            'Ejecuta la Instruccion SQL
                            Comando.CommandText = Instruccion
                            Comando.ExecuteNonQuery()

                        End If
                    Next

                Catch E As Exception
                    MsgBox("Error Guardando fotografias del cliente." & vbCrLf & E.Message, MsgBoxStyle.Critical)
                Finally
                    Conexion.Close()
                End Try

            End If

            ' Returns the form to read-only. Bloquear disables Modificar and Eliminar, so they are
            ' re-enabled here, and CliActual records the saved number for Cancelar.
            Bloquear()
            If txtNCliente.Text <> "" Then
                CliActual = txtNCliente.Text
                btnModificar.Enabled = True
                btnEliminar.Enabled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Discards edits by reloading the last loaded or saved customer. After Nuevo, CliActual is
    ''' empty because Limpiar resets it, so cancelling a new customer clears the form instead.
    ''' </summary>
    Private Sub Cancelar()
        Bloquear()
        If CliActual <> "" Then
            Leer(CliActual)
        Else
            Limpiar()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the current customer after confirmation, but refuses when any row in AlbaranesS or
    ''' Facturas references its number.
    ''' </summary>
    Private Sub Eliminar()
        Dim res As MsgBoxResult
        Dim Instruccion As String
        Dim dsComprobar As DataSet
        res = MsgBox("Se va a eliminar el cliente seleccionado,¿Desea Continuar?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.Yes Then
            'Comprobamos que no allan hecho albaranes al mismo
            ConsultaSQL("SELECT * FROM AlbaranesS WHERE Cliente='" & TextoSQL(txtNCliente.Text) & "'", dsComprobar)
            If dsComprobar.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar este cliente ya que hay Albaranes hechos con el mismo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'Comprobamos que no allan hecho facturas al mismo 
            ConsultaSQL("SELECT * FROM Facturas WHERE Cliente='" & TextoSQL(txtNCliente.Text) & "'", dsComprobar)
            If dsComprobar.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar este cliente ya que hay Facturas hechas con el mismo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'Fin Comprobacion
            Instruccion = "DELETE FROM Clientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'"
            ' The customer row goes first, then its contacts, history and photos. The form is then
            ' locked and cleared, which also empties CliActual.
            EjecutaSQL(Instruccion, True)
            EjecutaSQL("DELETE FROM ContactosClientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
            EjecutaSQL("DELETE FROM HistorialClientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
            EjecutaSQL("DELETE FROM FotografiasClientes WHERE NCliente='" & TextoSQL(txtNCliente.Text) & "'", True)
            Bloquear()
            Limpiar()
        End If
    End Sub

    ''' <summary>
    ''' Only payment method index 1 shows the method code, its description and the button to change
    ''' it.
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

    ''' <summary>
    ''' Takes the dialog's choice only when it returned a non-empty FPago and Validar is True;
    ''' otherwise the previous code and description stay.
    ''' </summary>
    Private Sub btnCambiarFP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarFP.Click
        Dim dlg As New dlgFpago
        dlg.Owner = Me
        dlg.ShowDialog()

        If dlg.FPago <> "" And dlg.Validar = True Then
            lblFPago.Text = dlg.FPago
            lblDescripcion.Text = dlg.Descripcion
        End If
    End Sub

    ''' <summary>
    ''' Read-only mode: the data panels and the treatment and document groups are disabled, and only
    ''' Nuevo and Buscar stay on. Callers that have a customer loaded re-enable Modificar and
    ''' Eliminar afterwards.
    ''' </summary>
    Private Sub Bloquear()
        DatosCli.Enabled = False
        PanelBotonesContactos.Enabled = False
        PanelBotonesFotografias.Enabled = False
        PanelBotonesHistorial.Enabled = False

        DirEntrega.Enabled = False
        Observaciones.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnBuscar.Enabled = True
        gbTratamientos.Enabled = False
        gbDocumentos.Enabled = False
        ' Here any index above 0 shows the payment details, while index 0 or no selection hides
        ' them.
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
    ''' Editing mode, the mirror of Bloquear: the data panels are on and only Deshacer and Guardar
    ''' are active, so searching or starting another customer waits until the edit is saved or
    ''' cancelled.
    ''' </summary>
    Private Sub DesBloquear()
        DatosCli.Enabled = True
        PanelBotonesContactos.Enabled = True
        PanelBotonesFotografias.Enabled = True
        PanelBotonesHistorial.Enabled = True

        DirEntrega.Enabled = True
        Observaciones.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = False
        btnBuscar.Enabled = False
        gbTratamientos.Enabled = True
        gbDocumentos.Enabled = True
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
    ''' Clears every field and list and resets the combos to index 0. It also empties CliActual, so
    ''' Cancelar afterwards has nothing to reload.
    ''' </summary>
    Private Sub Limpiar()
        With Me
            CliActual = ""
            .txtCIF.Text = ""
            .txtCodigo.Text = ""
            .txtCP.Text = ""
            .txtCuenta.Text = ""
            .txtDC.Text = ""
            .txtDireccion.Text = ""
            .txtDireccionE.Text = ""
            .txtEMail.Text = ""
            .txtEntidad.Text = ""
            .txtFax.Text = ""
            .txtNCliente.Text = ""
            .txtNombre.Text = ""
            .txtObservaciones.Text = ""
            .txtOficina.Text = ""
            .txtPais.Text = ""
            .txtPaisE.Text = ""
            .txtPoblacion.Text = ""
            .txtPoblacionE.Text = ""
            .txtProvincia.Text = ""
            .txtProvinciaE.Text = ""
            .txtTelefono.Text = ""
            .txtWeb.Text = ""
            .lblDescripcion.Text = ""
            .lblDescripcion.Visible = False
            .lblFPago.Text = ""
            .lblFPago.Visible = False
            .Label20.Visible = False
            .cmbFPago.SelectedIndex = 0
            .ckDescuento.Checked = False

            ' CargandoComentario is True only while the treatment comment is being cleared here.
            CargandoComentario = True
            .txtComentarioTrat.Text = ""
            CargandoComentario = False
            ListaContactos.Items.Clear()
            TablaDocumentacion.Items.Clear()
            lstFotografias.Items.Clear()
            lstHistorial.Items.Clear()
            Me.cbTarifaDefecto.SelectedIndex = 0

        End With

    End Sub

    ''' <summary>
    ''' The customer number and the subaccount both go through FormatoTextBox with mode 1 on every
    ''' change.
    ''' </summary>
    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    ''' <summary>
    ''' Once Entidad reaches four characters, focus moves on to Oficina, and a four-character
    ''' Oficina moves it to DC, so the account parts can be typed in one run before Guardar checks
    ''' them together.
    ''' </summary>
    Private Sub txtEntidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntidad.TextChanged
        FormatoTextBox(sender, 1)
        If Len(txtEntidad.Text) = 4 Then
            txtOficina.Focus()
        End If
    End Sub
    Private Sub txtOficina_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOficina.TextChanged
        FormatoTextBox(sender, 1)
        If Len(txtOficina.Text) = 4 Then
            txtDC.Focus()
        End If
    End Sub
End Class
