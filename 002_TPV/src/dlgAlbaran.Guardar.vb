' Drives the window that creates, edits and saves a delivery note (albarán) for a customer, with
' an optional stock transfer to a store or a remote terminal. NumeroAlbaran works out the note
' number from the series, the two-digit year of the date and the highest counter already stored.
' Guardar validates the screen, runs the transfer, then deletes and rewrites the note and its
' lines in one SQL transaction. The shared flags ModAlbaran, Nuevo, Facturado and the Tag values
' of cmbSerie and lblCodigo decide whether a number is recalculated, which stored version is
' replaced and whether stock must first be returned.
Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim dlgB As New dlgBuscarCliente
        dlgB.Owner = Me
        dlgB.ShowDialog()
        If dlgB.NCliente <> "" Then
            Me.txtNCliente.Text = dlgB.NCliente
            Me.lblNombre.Text = dlgB.Nombre
        End If
        ' Runs even when the search is closed without choosing a customer, so the customer data is
        ' refreshed from whatever number is already in the box.
        RellenaDatos()
    End Sub

    Private Sub Barra_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        ' Buttons are picked by their position on the toolbar, so reordering or inserting buttons
        ' changes which action runs; any index not listed does nothing.
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close() 'SALIR
            Case 3
                Nueva() 'NUEVO
            Case 4
                Modificar() 'MODIFICAR
            Case 5
                Guardar() 'GUARDAR
            Case 6
                Cancelar() 'CANCELAR
            Case 8
                Imprimir(True) 'IMPRIMIR
            Case 9
                Imprimir(False) 'VISTA PRELIMINAR
        End Select
    End Sub

    Private Sub dlgAlbaran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet

        Call CambiarEstilo(Me)
        Call Bloquear()
        ' An existing note gets its series and contents loaded and its edit and print buttons
        ' enabled; a new one stays locked until Nueva is called.
        If Nuevo = False Then
            RellenaSeries()
            Me.btnMod.Enabled = True
            Me.btnImprimir.Enabled = True
            Me.btnImprimir2.Enabled = True
            RellenaAlbaran()
        End If

        ConsultaSQL("SELECT ActuTermFichero,ActuTermRemoto FROM Configuracion", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            ' If Configuracion has several rows, the values from the last row read are the ones
            ' kept.
            For Each FilaC As DataRow In ds.Tables(0).Rows
                TranspasoFichero = ExtraeCampo(FilaC.Item("ActuTermFichero"), False, "dd/MM/yy")
                TranspasoRemoto = ExtraeCampo(FilaC.Item("ActuTermRemoto"), False, "dd/MM/yy")
            Next
        End If
    End Sub

    Private Sub RellenaAlmacenes()
        Dim rc As New DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes", rc)
        Me.cmbAlmacen.Items.Clear()
        If rc.Tables(0).Rows.Count > 0 Then
            For Each MiFila As DataRow In rc.Tables(0).Rows
                ' Each entry is "code - name"; Guardar takes the first two characters of the
                ' selected text as the warehouse code.
                Me.cmbAlmacen.Items.Add(ExtraeCampo(MiFila.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(MiFila.Item(1), "", "dd/MM/yy"))
            Next
            Me.cmbAlmacen.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        NumeroAlbaran()
    End Sub

    Private Sub dlgAlbaran_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Hides the title bar buttons on every resize, so the window can only be closed through
        ' the toolbar.
        Me.ControlBox = False
    End Sub

    'PROCEDIMIENTOS PRIVADOS DEL MANTENIMIENTO
    Private Sub NumeroAlbaran()
        Dim Ayo As String
        Dim rc As New DataSet
        Ayo = Format(Me.dpFecha.Value, "yy")

        ' The number is recalculated only when the series differs from the saved one, the year of
        ' the date differs from the first two characters of the saved number, or nothing has been
        ' saved yet; otherwise the saved series and number are put back, so an edited note keeps
        ' its number.
        If cmbSerie.Text <> cmbSerie.Tag Or (Ayo <> Mid(lblCodigo.Tag, 1, 2)) Or lblCodigo.Tag = "" Then
            ' Stored codes are series plus year plus a five-digit counter, so the first three
            ' characters identify series and year; e.g. series "A" and a 2024 date search for
            ' 'A24', and a highest counter of 41 yields 42 after the year digits. No matching rows
            ' gives NULL, which starts the count at 00001.
            ConsultaSQL("SELECT MAX(Cast(RIGHT(Codigo,5) as Int))+1 FROM AlbaranesS WHERE left(Codigo,3)='" & Replace(cmbSerie.Text & Ayo, "'", "''") & "'", rc)
            For Each MiFila As DataRow In rc.Tables(0).Rows
                If IsDBNull(MiFila.Item(0)) Then
                    Me.lblCodigo.Text = Ayo & "00001"
                Else
                    Me.lblCodigo.Text = Ayo & Rellena(ExtraeCampo(MiFila.Item(0), "", "dd/MM/yy"), 5)
                End If
            Next
            Dim Ax As String
            ' The same maximum is read from the AlbaranesS table in the DataBaseTPV2 database, so
            ' a number already used there is not handed out again.
            ConsultaSQL("SELECT MAX(Cast(RIGHT(Codigo,5) as Int))+1 FROM " & DataBaseTPV2 & "..AlbaranesS WHERE left(" & DataBaseTPV2 & "..AlbaranesS.Codigo,3)='" & Replace(cmbSerie.Text & Ayo, "'", "''") & "'", rc)
            For Each MiFila As DataRow In rc.Tables(0).Rows
                If IsDBNull(MiFila.Item(0)) = False Then
                    Ax = Ayo & Rellena(ExtraeCampo(MiFila.Item(0), "", "dd/MM/yy"), 5)
                End If
            Next
            ' The comparison is on text, which orders correctly because both values are two year
            ' digits followed by a five-digit counter.
            If lblCodigo.Text < Ax Then
                Me.lblCodigo.Text = Ax
            End If
        Else
            Me.cmbSerie.SelectedIndex = Me.cmbSerie.FindStringExact(Me.cmbSerie.Tag)
            Me.lblCodigo.Text = Me.lblCodigo.Tag
        End If
    End Sub

    Private Sub Modificar()
        ' A note already invoiced cannot be edited at all.
        If Facturado Then
            MsgBox("No se puede modificar un albarán ya facturado", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Call Desbloquear()
            ' ModAlbaran makes Guardar skip the first renumbering and return the previous stock
            ' before transferring again; the transfer options are locked so the destination cannot
            ' change while editing.
            ModAlbaran = True
            ckTranspaso.Enabled = False
            cmbTerminales.Enabled = False
            Call Desbloquear2()
            dpFecha.Focus()
        End If
    End Sub

    Private Sub Guardar()
        Dim Transp As String
        Dim Transp2 As String
        Dim ComandoSQL As SqlClient.SqlCommand
        Dim ds As New DataSet
        Dim CadenaSQL As String
        Dim Codigo As String
        Dim iTransp As ListViewItem
        Dim CodLinea As Long

        Transp2 = ""
        ' A new note needs a number before the length check below; an edited note keeps the one it
        ' has.
        If ModAlbaran = False Then Call NumeroAlbaran()
        ' The number must be two year digits plus a five-digit counter, seven characters in all.
        If Len(lblCodigo.Text) <> 7 Or Me.cmbSerie.SelectedIndex < 0 Then
            MsgBox("El Nº de Albaran no está cumplimentado correctamente, La serie de albarán o el número no son correctos", MsgBoxStyle.Information)
            Call SetFocus2(cmbSerie)
            Exit Sub
        End If
        ' Appending "0" lets CLng read the text as a number; "00012" becomes 120 and passes, while
        ' "00000" becomes 0 and is rejected.
        If Len(txtNCliente.Text) <> 5 Or CLng(txtNCliente.Text & "0") <= 0 Then
            MsgBox("El campo Nº Cliente no está cumplimentado correctamente, el formato es de 5 cifras", MsgBoxStyle.Information)
            Call SetFocus2(txtNCliente)
            Exit Sub
        Else
            ds = New DataSet
            ConsultaSQL("SELECT NCliente FROM CLientes  WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", ds)
            If ds.Tables(0).Rows.Count <= 0 Then
                MsgBox("No existe el Nº de cliente introducido en la base de datos, modifíquelo y vuelva a guardar", MsgBoxStyle.Information)
                Call SetFocus2(txtNCliente)
                Exit Sub
            End If
        End If
        If Tabla.Items.Count <= 0 Then
            MsgBox("No existe ningún concepto a guardar, debe haber al menos un concepto para poder guardar el albarán", MsgBoxStyle.Information)
            Call SetFocus2(btnAñadir)
            Exit Sub
        Else
            ' Recalculated again just before saving, in case the series or date changed during
            ' validation.
            Call NumeroAlbaran()
        End If

        ' Codigo is the previously saved code, taken from the Tags, and is used to delete that
        ' stored version; NAlbaran is the code the note is written under now.
        Codigo = cmbSerie.Tag & lblCodigo.Tag
        NAlbaran = cmbSerie.Text & lblCodigo.Text
        Transp = ""
        If ckTranspaso.Checked Then
            ' Both transfer branches run before the transaction below is opened, and any failure
            ' leaves Guardar before anything is deleted or written.
            If TranspasoRemoto = False Then
                If cmbAlmacen.SelectedIndex < 0 Or cmbAlmacen.Text = "" Then
                    MsgBox("Debe elegir un almacén al cual realizar el transpaso", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    ' Warehouse code is the first two characters of the entry built by
                    ' RellenaAlmacenes.
                    Transp = Microsoft.VisualBasic.Left(cmbAlmacen.Text, 2)
                    If ModAlbaran = True Then
                        ' When editing, the stock moved by the earlier save is returned first so
                        ' the transfer is not applied twice.
                        If DevolverStock() = False Then
                            MsgBox("Error realizando el transpaso, no se ha guardado el albarán ni se han realizado cambios en los almacenes", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If

                    If TranspasarAlbaran(Microsoft.VisualBasic.Left(cmbAlmacen.Text, 2)) = False Then
                        MsgBox("Error realizando el transpaso, no se ha guardado el albarán ni se han realizado cambios en los almacenes", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            Else
                Dim dlgT As New dlgDatosTransTermLocal
                dlgT.Owner = Me
                ' The terminal code is the last two characters of the selected terminal text.
                dlgT.Terminal = Microsoft.VisualBasic.Right(cmbTerminales.Text, 2)
                dlgT.ShowDialog()
                ' The transfer goes ahead only if the dialog was accepted with exactly one row
                ' selected and a five-character supplier number.
                If dlgT.Aceptar = True And dlgT.Tabla.SelectedItems.Count = 1 And Len(dlgT.lblNProveedor.Text) = 5 Then
                    Transp = dlgT.Tabla.SelectedItems(0).Text
                    ProvTerm = dlgT.lblNProveedor.Text
                Else
                    MsgBox("Se ha abortado el proceso de transpaso. No se ha efectuado ninguna operación", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Transp2 = Microsoft.VisualBasic.Right(cmbTerminales.Text, 2)
                If ModAlbaran = True Then
                    If DevolverStock() = False Then
                        MsgBox("Error realizando el transpaso, no se ha guardado el albarán ni se han realizado cambios en el terminal " & cmbTerminales.Text, MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If

                If TranspasarAlbaranRemoto(Transp2) = False Then
                    MsgBox("Error realizando el transpaso, no se ha guardado el albarán ni se han realizado cambios en el terminal " & cmbTerminales.Text, MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If
        ds.Clear()
        'INICIO LA TRANSACCION
        ComandoSQL = Conexion.CreateCommand
        Conexion.Open()
        ' From here the deletion of the old note and the writing of the new one succeed or fail
        ' together.
        Dim Transaccion As SqlClient.SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        ComandoSQL.Connection = Conexion
        ComandoSQL.Transaction = Transaccion
        Try
            ' With no saved code there is nothing to replace, so no rows are deleted.
            If Codigo <> "" Then
                CadenaSQL = "DELETE FROM AlbaranesS WHERE Codigo=@Codigo"
                ComandoSQL.CommandText = CadenaSQL
                ComandoSQL.Parameters.Clear()
                ComandoSQL.Parameters.AddWithValue("@Codigo", Codigo)
                ComandoSQL.ExecuteNonQuery()
                CadenaSQL = "DELETE FROM AlbaranesLineasS WHERE CodAlbaran=@Codigo"
                ComandoSQL.CommandText = CadenaSQL
                ComandoSQL.Parameters.Clear()
                ComandoSQL.Parameters.AddWithValue("@Codigo", Codigo)
                ComandoSQL.ExecuteNonQuery()
            End If

            CadenaSQL = "INSERT INTO AlbaranesS (Codigo,Cliente,Fecha,Facturado,Observaciones,Transpaso,AlmTerm) VALUES (@Codigo,@Cliente,@Fecha,@Facturado,@Observaciones,@Transpaso,@AlmTerm)"
            ComandoSQL.CommandText = CadenaSQL
            ComandoSQL.Parameters.Clear()
            ComandoSQL.Parameters.AddWithValue("@Codigo", NAlbaran)
            ComandoSQL.Parameters.AddWithValue("@Cliente", txtNCliente.Text)
            ' The date is stored as "dd/MM/yy" text, not as a date value.
            ComandoSQL.Parameters.AddWithValue("@Fecha", Format(dpFecha.Value, "dd/MM/yy"))
            ComandoSQL.Parameters.AddWithValue("@Facturado", "No")
            ComandoSQL.Parameters.AddWithValue("@Observaciones", txtObservaciones.Text)
            ComandoSQL.Parameters.AddWithValue("@Transpaso", IIf(ckTranspaso.Checked, "1", "0"))
            ComandoSQL.Parameters.AddWithValue("@AlmTerm", Transp)
            ComandoSQL.ExecuteNonQuery()
            ' Lines are numbered from 1 in the order they appear in the list and stored as three
            ' digits, 001, 002 and so on.
            CodLinea = 1

            ' List columns: text is the reference code; subitems 1 quantity, 2 concept, 3 size, 4
            ' price, 5 amount, 6 article code, 7 size group, 8 warehouse, 9 container code, 10
            ' price code.
            For Each iTransp In Tabla.Items
                CadenaSQL = "INSERT INTO AlbaranesLineasS (CodAlbaran,CdLinea,CodigoRef,CodArticulo,Cantidad,Concepto,CodAlmacen,Precio,Importe,GrupoTallas,Talla,CodEnvase,CodPrecio) VALUES (@CodAlbaran,@CdLinea,@CodigoRef,@CodArticulo,@Cantidad,@Concepto,@CodAlmacen,@Precio,@Importe,@GrupoTallas,@Talla,@CodEnvase,@CodPrecio)"

                ComandoSQL.CommandText = CadenaSQL
                ComandoSQL.Parameters.Clear()
                ComandoSQL.Parameters.AddWithValue("@CodAlbaran", NAlbaran)
                ComandoSQL.Parameters.AddWithValue("@CdLinea", Format(CLng(TextoNumerico(CodLinea, "0", -1)), "000"))
                ComandoSQL.Parameters.AddWithValue("@CodigoRef", iTransp.Text)
                ComandoSQL.Parameters.AddWithValue("@CodArticulo", iTransp.SubItems(6).Text)
                ' Str always writes a period as decimal separator whatever the regional settings,
                ' and puts a leading space before non-negative numbers.
                ComandoSQL.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(iTransp.SubItems(1).Text, "0", -1))))
                ComandoSQL.Parameters.AddWithValue("@Concepto", iTransp.SubItems(2).Text)
                ComandoSQL.Parameters.AddWithValue("@CodAlmacen", iTransp.SubItems(8).Text)
                ComandoSQL.Parameters.AddWithValue("@Precio", Str(CDbl(TextoNumerico(iTransp.SubItems(4).Text, "0", -1))))
                ComandoSQL.Parameters.AddWithValue("@Importe", Str(CDbl(TextoNumerico(iTransp.SubItems(5).Text, "0", -1))))
                ComandoSQL.Parameters.AddWithValue("@GrupoTallas", iTransp.SubItems(7).Text)
                ComandoSQL.Parameters.AddWithValue("@Talla", iTransp.SubItems(3).Text)
                ComandoSQL.Parameters.AddWithValue("@CodEnvase", iTransp.SubItems(9).Text)
                ComandoSQL.Parameters.AddWithValue("@CodPrecio", iTransp.SubItems(10).Text)
                ComandoSQL.ExecuteNonQuery()
                CodLinea = CodLinea + 1
            Next
            'SI LLEGAMOS HASTA AQUI ES QUE NO SE HA PRODUCIDO NINGUN ERROR ASI QUE GUARDAMOS TODAS LAS OPERACIONES
            Transaccion.Commit()
            ' The Tags now hold the saved series and number, so the next NumeroAlbaran keeps them
            ' and the next save deletes this version by that code.
            cmbSerie.Tag = cmbSerie.Text
            lblCodigo.Tag = lblCodigo.Text
            Call Bloquear()
            Me.btnMod.Enabled = True
            Me.btnImprimir.Enabled = True
            Me.btnImprimir2.Enabled = True
            MDIGestion.CambiarNombreForm(Me, "Albarán Emitido '" & NAlbaran & "'")
            If MsgBox("¿Desea Imprimir el Albarán?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Imprimir(False)
            End If
        Catch ex As Exception
            ' A failed rollback is reported only while the transaction still has a connection; the
            ' save error is shown in either case.
            Try
                'Se ha producido un error en el proceso asi que procedemos a deshacer los cambios.
                Transaccion.Rollback("Transaccion")
            Catch Exw As SqlClient.SqlException
                If Not Transaccion.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & Exw.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error guardando en la base de datos: " & ex.Message & vbCrLf & "No se ha podido guardar el albarán", MsgBoxStyle.Critical)
        Finally
            'CERRAMOS LA CONEXION
            Conexion.Close()
        End Try
    End Sub

End Class
