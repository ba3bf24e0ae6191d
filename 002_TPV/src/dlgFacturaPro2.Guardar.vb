' Saves the supplier invoice on the form, either as a new record or as an update of the record
' whose keys are held in the Tag properties of cmbSerie and txtCodigo. Guardar first checks the
' form fields and the due-date grid. Then, inside one ReadCommitted transaction on Conexion, it
' writes the FacturasPro header, replaces the DetalleFacturasPro lines, links new articles to the
' supplier in ProveedoresArt, points referenced delivery notes in Albaranes at the invoice and
' writes the VencimCompra rows. After the commit it runs the price routines and adds each line's
' quantity to the stock table through EjecutaSQL, outside the transaction. On success the Tags
' take the saved keys, so the next call takes the update branch.
Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    Private Sub Guardar()

        Dim data As New DataSet
        Dim data2 As New DataSet
        Dim data4 As New DataSet
        Dim data5 As New DataSet
        ' Every text value is embedded between single quotes in hand-built SQL, so any quote
        ' inside it is doubled; for example d'or becomes d''or and stays one literal.
        Dim Comillas As Func(Of Object, String) = Function(v As Object) Replace(CStr(v), "'", "''")

        ' The checks run in this order and the first one that fails shows its message and ends the
        ' save without touching the database.
        If cmbSerie.SelectedIndex < 0 Then
            MsgBox("Seleccione una serie de facturación", MsgBoxStyle.Information)
            SetFocus2(cmbSerie)
            Exit Sub
        End If

        ' Only the length is tested, so any eight characters pass, digits or not.
        If Len(txtCodigo.Text) <> 8 Then
            MsgBox("El campo 'Codigo' no tiene un número válido de 8 digitos", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lblProveedor.Text = "" Then
            MsgBox("El campo 'Proveedor' no se ha cumplimentado correctamente", MsgBoxStyle.Information)
            SetFocus2(txtProveedor)
            Exit Sub
        End If

        If Tabla.Items.Count <= 0 Then
            MsgBox("No se han introducido conceptos en la factura. No se puede guardar la factura", MsgBoxStyle.Information)
            SetFocus2(txtCodArticulo)
            Exit Sub
        End If

        If (txtImporte.Text = "") Then
            MsgBox("El campo 'Importe' no se ha cumplimentado correctamente", MsgBoxStyle.Information)
            SetFocus2(txtImporte)
            Exit Sub
        End If

        If cmbTipoIVA.SelectedIndex < 0 Then
            MsgBox("Selecione un tipo de iva para la factura", MsgBoxStyle.Information)
            SetFocus2(cmbTipoIVA)
            Exit Sub
        End If

        ' Loads every article already linked to this supplier; the detail loops look an article
        ' code up here to decide whether a new ProveedoresArt link is needed.
        ConsultaSQL("SELECT DISTINCT * FROM ProveedoresArt WHERE NProveedor='" & Comillas(txtProveedor.Text) & "'", data5)
        Dim dc(1) As DataColumn
        ' The key is set only when rows came back; both later Rows.Find calls are guarded by the
        ' same row-count test, because Find needs a primary key.
        If data5.Tables(0).Rows.Count > 0 Then
            ' CodArticulo becomes the primary key, so Rows.Find with a one-element key array
            ' returns the linked row or Nothing.
            dc(0) = data5.Tables(0).Columns("CodArticulo")
            data5.Tables(0).PrimaryKey = dc
        End If

        ' Commits any cell still being edited, so the row checks and the inserts below read the
        ' values the user last typed.
        dgVencimientos2.EndEdit()
        If dgVencimientos2.Rows.Count <= 0 Then
            MsgBox("No existen vencimientos, no se puede guardar la factura", MsgBoxStyle.Information)
            SetFocus2(cmbTipoIVA)
            Exit Sub
        End If

        ' ValorIVA and ValorRecargo are written into the header and into every detail line below,
        ' and they are read only after this call.
        LeerValorIVA()

        Dim cmd As SqlClient.SqlCommand
        Dim i As Integer
        Dim t As SqlClient.SqlTransaction
        Dim sql As String
        Dim Cantidad As Double
        Dim P(0) As Object
        Dim R As DataRow

        ' Comprobamos que los campos de los vencimientos estén indicados correctamente
        For Each rw As DataGridViewRow In dgVencimientos2.Rows
            ' The grid's placeholder row for new entries is skipped; any other row that carries
            ' error text stops the save.
            If rw.IsNewRow Then
            ElseIf rw.ErrorText <> "" Then
                MsgBox("Atención: Algún vencimiento no está indicado correctamente." & vbNewLine & "Revise los vencimientos marcados", MsgBoxStyle.Exclamation)
                Return
            End If
        Next

        Dim i2 As Integer = 0
        For Each W As DataGridViewRow In dgVencimientos2.Rows
            ' Due-date numbers must run 1, 2, 3… in grid order; for rows numbered 1, 2, 4 the
            ' third row expects 3, gets 4 and the save is refused. A cell that yields -1 never
            ' matches.
            If ExtraeCampo(W.Cells(cVencimNumero.Name).Value, -1, "dd/MM/yy") <> i2 + 1 Then
                MsgBox("Los Vencimientos son incorrectos, no se puede guardar la factura", MsgBoxStyle.Information)
                SetFocus2(cmbTipoIVA)
                Exit Sub
            Else
                ' i2 holds the number just accepted, so the next row must carry exactly one more.
                i2 = CInt(ExtraeCampo(W.Cells(cVencimNumero.Name).Value, -1, "dd/MM/yy"))
            End If
        Next

        ' The due-date total is recalculated before comparing. For an invoice total of 121.00 and
        ' due dates that add up to 120.00, the user is asked, and answering No aborts the save.
        TotalVencimientos()
        If CDbl(TextoNumerico(lblTotalVencim.Text, "0", -1)) <> CDbl(TextoNumerico(lblTotal.Text, "0", -1)) Then
            If MsgBox("El total de la suma de vencimientos es distinta del total de la factura, ¿Está seguro de guardar la factura a pesar del descuadre?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                SetFocus2(cmbTipoIVA)
                Exit Sub
            End If
        End If


        ' An empty txtCodigo.Tag means the form has not been saved yet and takes the insert path;
        ' otherwise the Tags hold the stored Serie and Codigo being edited.
        If txtCodigo.Tag = "" Then   ' Determinamos si es un Alta o una Modificación

            data = New DataSet
            ' Looks up the new Serie and Codigo pair to avoid inserting a key that is already
            ' stored.
            ConsultaSQL("SELECT Codigo FROM FacturasPro  WHERE  Serie='" & Comillas(cmbSerie.Text) & "' AND Codigo='" & Comillas(txtCodigo.Text) & "'", data)

            If data.Tables(0).Rows.Count > 0 Then
                ' Ya existe la factura, asignamos otro codigo y guardamos la factura nuevamente
                AsignarCodigo()
            End If
            ' Empties data so it can be reused for the stock lookups after the commit.
            data.Clear()

            cmd = Conexion.CreateCommand
            Conexion.Open()

            ' The transaction is named so the Rollback call in the Catch can refer to it; every
            ' command below runs on cmd, which is bound to it.
            t = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            cmd.Connection = Conexion
            cmd.Transaction = t

            ' Everything up to the Catch shares this Try, including the post-commit price and
            ' stock steps, so a failure there also ends in the error message.
            Try

                'Grabar la factura en FacturasPro
                sql = "INSERT INTO FacturasPro (Serie,Codigo,Fecha,FPago,Forma_Pago,Proveedor,Factura,Importe,CuotaIVA,Total,CuotaRecargo,ValorIva,ValorRecargo) VALUES ('" _
                    & Comillas(cmbSerie.Text) & "','" _
                    & Comillas(txtCodigo.Text) & "','" _
                    & Format(dpFecha.Value, "dd/MM/yy") & "','" _
                    & cmbFPago.SelectedIndex & "','" _
                    & Comillas(lblFPago.Text) & "','" _
                    & Comillas(txtProveedor.Text) & "','" _
                    & Comillas(txtFactura.Text) & "','" _
                    & Str(CDbl(IIf(txtImporte.Text = "", "0", txtImporte.Text))) & "','" _
                    & Str(CDbl(TextoNumerico(lblIVA.Text, "0", -1))) & "','" _
                    & Str(CDbl(TextoNumerico(lblTotal.Text, "0", -1))) & "','" _
                    & Str(CDbl(TextoNumerico(lblRecargo.Text, "0", -1))) & "','" _
                    & Str(ValorIVA) & "','" _
                    & Str(ValorRecargo) & "')"

                ' Str writes numbers with a period as decimal separator whatever the regional
                ' settings, which keeps amounts typed with a comma from breaking the SQL. The date
                ' is stored as dd/MM/yy text.
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                'Borrar los items asignados a esta factura (en Detalles)

                sql = "DELETE FROM DetalleFacturasPro WHERE  Serie='" & Comillas(cmbSerie.Text) & "' AND Codigo='" & Comillas(txtCodigo.Text) & "'"
                cmd.CommandText = sql
                ' Removes any detail rows already stored under this Serie and Codigo before the
                ' form's lines are inserted with indexes 1 to n.
                cmd.ExecuteNonQuery()

                'Ahora insertamos los articulos de la tabla
                If Tabla.Items.Count > 0 Then
                    For i = 0 To Tabla.Items.Count - 1
                        'Comprobamos que el articulo elegido no exista ya en los 
                        'detalles (pudo ser un item que había que especificar un precio)
                        'y si ya está no lo tratamos (sólo la primera vez)
                        ReDim P(0)
                        ' True only for the first table line with its article code. For codes A,
                        ' B, A the results are True, True, False, so an article repeated on
                        ' several lines is checked and linked once.
                        Dim esta As Boolean = PrimeraLineaDelArticulo(i)

                        If esta = True Then
                            'Insertamos el proveedor en la tabla ProveedoresArt, para que la próxima vez
                            'sea de mvoimiento automático

                            P(0) = Tabla.Items.Item(i).SubItems(11).Text
                            ' Find runs only when the supplier has links, because only then was
                            ' the primary key set.
                            If data5.Tables(0).Rows.Count > 0 Then
                                R = data5.Tables(0).Rows.Find(P)
                            End If

                            ' R is Nothing when the article is not linked or the supplier has no
                            ' links at all. Links inserted here are not added to data5, which is
                            ' why only first lines get this far.
                            If R Is Nothing And Len(lblProveedor.Text) > 0 Then
                                'No esta en la tabla, insertamos el codigo de articulo y el proveedor
                                'automáticamente un nuevo registro en la tabla de proveedores x articulo
                                sql = "INSERT INTO ProveedoresArt (CodArticulo, NProveedor) VALUES ('" _
                                       & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "','" _
                                       & Comillas(txtProveedor.Text) & "')"

                                cmd.CommandText = sql
                                cmd.ExecuteNonQuery()

                            End If

                        End If

                        ' Indice is the 1-based table position. TipoIVA and TipoRecargo take the
                        ' form-level ValorIVA and ValorRecargo, so every line stores the same
                        ' rates. SubItems(13) is split into its first character, SerieAlbaran, and
                        ' the rest, CodAlbaran. A non-numeric quantity is stored as 0.
                        sql = "INSERT INTO DetalleFacturasPro (Serie,Codigo,Indice,CodigoBarras,Cantidad,Concepto,PrecioUNI,Descuento1,Descuento2,TipoIVA,TipoRecargo,Total,CodArticulo,GrupoTallas,Talla,CodAlmacen,SerieAlbaran,CodAlbaran,CodEnvase,UsarPrecios,IndicePrecios,CodPrecio,Beneficio,PVP) VALUES ('" _
                            & Comillas(cmbSerie.Text) & "','" _
                            & Comillas(txtCodigo.Text) & "','" _
                            & i + 1 & "','" _
                            & Comillas(Tabla.Items(i).SubItems(1).Text) & "','" _
                            & Str(CDbl(IIf(IsNumeric(Tabla.Items.Item(i).SubItems(2).Text), Tabla.Items.Item(i).SubItems(2).Text, "0"))) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(3).Text) & "','" _
                            & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(6).Text, "0", -1))) & "','" _
                            & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(7).Text, "0", -1))) & "','" _
                            & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(8).Text, "0", -1))) & "','" _
                            & Str(ValorIVA) & "','" _
                            & Str(ValorRecargo) & "','" _
                            & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(9).Text, "0", -1))) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "','" _
                            & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 1, 1)) & "','" _
                            & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 2)) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "','" _
                            & TextoNumerico(Tabla.Items.Item(i).SubItems(15).Text, "0", -1) & "','" _
                            & TextoNumerico(Tabla.Items.Item(i).SubItems(16).Text, "0", -1) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(17).Text) & "','" _
                            & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(18).Text, "0", -1))) & "','" _
                            & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(19).Text, "0", -1))) & "')"

                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()

                        ' A line whose concept starts with ALBARAN: and whose reference is eight
                        ' characters marks that delivery note as invoiced. A reference of A0000123
                        ' updates Serie 'A', CodAlbaran '0000123' with this invoice's series and
                        ' code.
                        If Mid(Tabla.Items.Item(i).SubItems(3).Text, 1, 8) = "ALBARAN:" And Len(Tabla.Items.Item(i).SubItems(13).Text) = 8 Then
                            sql = "UPDATE Albaranes SET SerieFactura='" & Comillas(cmbSerie.Text) & "', Factura='" & Comillas(txtCodigo.Text) & "' " _
                                 & "WHERE Serie='" & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 1, 1)) & "' AND " _
                                 & "CodAlbaran='" & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 2)) & "'"

                            cmd.CommandText = sql
                            cmd.ExecuteNonQuery()
                        End If

                    Next

                End If


                '' ---------------------------------------------------------------------------------------------------------------------
                '' Guardamos los vencimientos.
                '' ---------------------------------------------------------------------------------------------------------------------

                For Each rw As DataGridViewRow In dgVencimientos2.Rows
                    ' One row is written per grid row, taking its number, date and amount from the
                    ' cells. FPago is the index of the payment-method combo and CPago the text of
                    ' lblFPago. Cobrado always starts at 0.
                    sql = "INSERT INTO VencimCompra (Serie,NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado) VALUES ('" & Comillas(cmbSerie.Text) & "','" & Comillas(txtCodigo.Text) & "','" & ExtraeCampo(rw.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy") & "','" & ExtraeCampo(rw.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy") & "','" & cmbFPago.SelectedIndex & "','" & Comillas(lblFPago.Text) & "','" & Str(CDbl(TextoNumerico(CStr(ExtraeCampo(rw.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1))) & "','" & "0" & "')"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next rw

                ' Header, lines, supplier links, delivery-note marks and due dates become
                ' permanent together here; the steps below run on separate calls outside this
                ' transaction.
                t.Commit()

                Conexion.Close()

                ' GuardarPreciosNuevos runs only when VersionTPV is 4, while ActualizarPrecios
                ' runs on every successful save. Both run after the connection is closed.
                If VersionTPV = 4 Then
                    GuardarPreciosNuevos()
                End If

                ' Se actualizan los precios
                ActualizarPrecios()

                '' ---------------------------------------------------------------------------------------------------------------------
                '' Se modifica el stock.
                '' ---------------------------------------------------------------------------------------------------------------------

                'Para cada elemento del Tabla buscamos el codigo de articulo del formulario en la base de datos
                For i = 0 To Tabla.Items.Count - 1
                    ' Stock moves only for lines with an article code and no delivery-note
                    ' reference in SubItems(13).
                    If Tabla.Items.Item(i).SubItems(11).Text <> "" And Tabla.Items.Item(i).SubItems(13).Text = "" Then
                        ' A stock row is identified by article, warehouse, size group, size and
                        ' container, and isnull lets a NULL column match an empty form value.
                        ConsultaSQL("select * from stock where codarticulo='" & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "' and codalmacen='" & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "' AND isnull(GrupoTallas,'')='" & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "' AND isnull(Talla,'')='" & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "' AND isnull(CodEnvase,'')='" & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "' ", data)
                        If data.Tables(0).Rows.Count <= 0 Then
                            ' No stock row exists yet, so one is created holding just this line's
                            ' quantity.
                            Cantidad = TextoNumerico(Tabla.Items.Item(i).SubItems(2).Text, "0", -1)
                            EjecutaSQL("insert into stock (codarticulo,codalmacen,GrupoTallas,Talla,CodEnvase,cantidad)values('" _
                            & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "','" _
                            & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "','" _
                            & Str(Cantidad) & "')", True)
                        Else
                            ' The line quantity is added to the stored amount: 10 in stock plus a
                            ' line of 3 gives 13.
                            Cantidad = ExtraeCampo(data.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(2).Text, "0", -1))
                            EjecutaSQL("update stock set cantidad='" _
                            & Str(Cantidad) & "' where codarticulo='" _
                            & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "' and codalmacen='" _
                            & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "' AND isnull(GrupoTallas,'')='" _
                            & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "' AND isnull(Talla,'')='" _
                            & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "' AND isnull(CodEnvase,'')='" _
                            & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "'", True)

                        End If
                        ' Cleared after every lookup so the next query's row count and Rows(0)
                        ' describe only that article.
                        data.Clear()
                    End If
                Next

                ' The saved keys move into the Tags, so a later Guardar takes the update branch
                ' and finds this record by them.
                cmbSerie.Tag = cmbSerie.Text
                txtCodigo.Tag = txtCodigo.Text

                ' Re-enables the modify button and calls Bloquear once the save has completed.
                btnMod.Enabled = True
                Bloquear()

                MDIGestion.CambiarNombreForm(Me, "Factura de Proveedor '" & cmbSerie.Text & txtCodigo.Text & "'")

            Catch ex As Exception

                Try
                    ' Rolls back by the name given in BeginTransaction. If the failure came after
                    ' the commit, this call throws instead.
                    t.Rollback("Transaccion")
                Catch myex As Exception
                    ' After a commit or rollback the transaction's Connection is Nothing. So the
                    ' rollback error message is skipped in that case, and only the general message
                    ' below appears.
                    If Not (t.Connection Is Nothing) Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & myex.Message, MsgBoxStyle.Critical)
                    End If
                End Try

                MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine & "No se han podido Guardar los datos referentes a esta factura de proveedor", MsgBoxStyle.Critical)

            Finally

                ' Runs on every path. Closing an already closed connection, as after the commit,
                ' is allowed.
                Conexion.Close()

            End Try

        Else

            data = New DataSet
            ' The lookup uses the Tags, the keys as last saved, not the current text, so the user
            ' may have changed the series or code on screen.
            ConsultaSQL("SELECT Codigo FROM FacturasPro  WHERE Serie='" & Comillas(cmbSerie.Tag) & "' AND Codigo='" & Comillas(txtCodigo.Tag) & "'", data)

            If data.Tables(0).Rows.Count > 0 Then   ' La factura existe

                ' The rows are cleared here so the same DataSet can serve the stock lookups after
                ' the commit.
                data.Clear()
                cmd = Conexion.CreateCommand
                Conexion.Open()

                ' Same named ReadCommitted transaction as the insert path; the Catch below rolls
                ' it back by that name.
                t = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                cmd.Connection = Conexion
                cmd.Transaction = t

                Try
                    ' These two calls run on cmd, inside the transaction, so a rollback also
                    ' restores the stock and the delivery-note marks they change.
                    EliminarStok(cmd)
                    DesmarcarEntradas(cmd)

                    'Modificamos la factura en FacturasPro
                    sql = "UPDATE FacturasPro SET Serie='" & Comillas(cmbSerie.Text) & "', " _
                                              & "Codigo='" & Comillas(txtCodigo.Text) & "', " _
                                              & "Fecha='" & Format(dpFecha.Value, "dd/MM/yy") & "', " _
                                              & "FPago='" & CStr(cmbFPago.SelectedIndex) & "', " _
                                              & "Forma_Pago='" & Comillas(lblFPago.Text) & "', " _
                                              & "Proveedor='" & Comillas(txtProveedor.Text) & "', " _
                                              & "Factura='" & Comillas(txtFactura.Text) & "', " _
                                              & "Importe='" & Str(CDbl(IIf(txtImporte.Text = "", "0", txtImporte.Text))) & "', " _
                                              & "ValorIva='" & Str(ValorIVA) & "', " _
                                              & "ValorRecargo='" & Str(ValorRecargo) & "', " _
                                              & "CuotaIVA='" & Str(CDbl(IIf(lblIVA.Text = "", "0", lblIVA.Text))) & "', " _
                                              & "CuotaRecargo='" & Str(CDbl(IIf(lblRecargo.Text = "", "0", lblRecargo.Text))) & "', " _
                                              & "Total='" & Str(CDbl(IIf(lblTotal.Text = "", "0", lblTotal.Text))) & "' " _
                                              & "WHERE Serie='" & Comillas(cmbSerie.Tag) & "' AND Codigo='" & Comillas(txtCodigo.Tag) & "'"

                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    'Borramos tdos los items asignados a esta factura (en Detalles)

                    sql = "DELETE FROM DetalleFacturasPro WHERE Serie='" & Comillas(cmbSerie.Tag) & "' AND Codigo='" & Comillas(txtCodigo.Tag) & "'"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    'Ahora Insertamos nuevamente todos los articulos (incluidos los cambiados)
                    If Tabla.Items.Count > 0 Then
                        For i = 0 To Tabla.Items.Count - 1
                            'Antes de tratar cada posición o detalle, realizamos los siguientes pasos:
                            ' 1) Comprobamos si tiene asignado codigo de proveedor, ya que puede ser que al hacer la factura
                            ' nos hemos olvidado incluir alguna linea de artículos, y por tanto, no se asignó el código de proveedor
                            ' al artículo.
                            '    1.1) Buscar en Proveedores Artículos si existe el artículo con ese proveedor
                            '    1.2) Si existe, entonces se trata el siguiente paso
                            '    1.3) Si no existe, entonces se inserta tal regitro

                            ReDim P(0)
                            ' R is declared outside the loop and is reassigned by Find only when
                            ' data5 has rows.
                            P(0) = Tabla.Items.Item(i).SubItems(11).Text
                            If data5.Tables(0).Rows.Count > 0 Then
                                R = data5.Tables(0).Rows.Find(P)
                            End If

                            ' On update only the first line carrying a given article code is
                            ' checked against data5, so the link is not written twice in one save.
                            If PrimeraLineaDelArticulo(i) And R Is Nothing And Len(lblProveedor.Text) > 0 Then
                                'No esta en la tabla, insertamos el codigo de articulo y el proveedor
                                'automáticamente un nuevo registro en la tabla de proveedores x articulo
                                sql = "INSERT INTO ProveedoresArt (CodArticulo, NProveedor) VALUES ('" _
                                       & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "','" _
                                       & Comillas(txtProveedor.Text) & "')"

                                cmd.CommandText = sql
                                cmd.ExecuteNonQuery()

                            End If

                            ' Unlike the insert path, the quantity goes through TextoNumerico, and
                            ' UsarPrecios is stored as 1 only when the cell reads exactly 1; any
                            ' other text gives 0.
                            sql = "INSERT INTO DetalleFacturasPro (Serie,Codigo,Indice,CodigoBarras,Cantidad,Concepto,PrecioUNI,Descuento1,Descuento2,TipoIVA,TipoRecargo,Total,CodArticulo,GrupoTallas,Talla,CodAlmacen,SerieAlbaran,CodAlbaran,CodEnvase,UsarPrecios,IndicePrecios,CodPrecio,Beneficio,PVP) VALUES ('" _
                                  & Comillas(cmbSerie.Text) & "','" _
                                  & Comillas(txtCodigo.Text) & "','" _
                                  & i + 1 & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(1).Text) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(2).Text, "0", -1))) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(3).Text) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(6).Text, "0", -1))) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(7).Text, "0", -1))) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(8).Text, "0", -1))) & "','" _
                                  & Str(ValorIVA) & "','" _
                                  & Str(ValorRecargo) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(9).Text, "0", -1))) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "','" _
                                  & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 1, 1)) & "','" _
                                  & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 2)) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "','" _
                                  & IIf(Tabla.Items.Item(i).SubItems(15).Text = "1", "1", "0") & "','" _
                                  & TextoNumerico(Tabla.Items.Item(i).SubItems(16).Text, "0", -1) & "','" _
                                  & Comillas(Tabla.Items.Item(i).SubItems(17).Text) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(18).Text, "0", -1))) & "','" _
                                  & Str(CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(19).Text, "0", -1))) & "')"

                            cmd.CommandText = sql
                            cmd.ExecuteNonQuery()
                            ' Same delivery-note marking as for a new invoice, using the current
                            ' series and code, so a renumbered invoice is still found from its
                            ' delivery notes.
                            If Mid(Tabla.Items.Item(i).SubItems(3).Text, 1, 8) = "ALBARAN:" And Len(Tabla.Items.Item(i).SubItems(13).Text) = 8 Then
                                sql = "UPDATE Albaranes SET SerieFactura='" & Comillas(cmbSerie.Text) & "', Factura='" & Comillas(txtCodigo.Text) & "' " _
                                      & "WHERE Serie='" & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 1, 1)) & "' AND " _
                                      & "CodAlbaran='" & Comillas(Mid(Tabla.Items.Item(i).SubItems(13).Text, 2)) & "'"

                                cmd.CommandText = sql
                                cmd.ExecuteNonQuery()
                            End If

                        Next

                    End If

                    '' ---------------------------------------------------------------------------------------------------------------------
                    '' Guardamos los vencimientos.
                    '' ---------------------------------------------------------------------------------------------------------------------

                    sql = "DELETE FROM VencimCompra WHERE Serie='" & Comillas(cmbSerie.Tag) & "' AND NFactura='" & Comillas(txtCodigo.Tag) & "'"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    For Each rw As DataGridViewRow In dgVencimientos2.Rows
                        sql = "INSERT INTO VencimCompra (Serie,NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado) VALUES ('" & Comillas(cmbSerie.Text) & "','" & Comillas(txtCodigo.Text) & "','" & ExtraeCampo(rw.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy") & "','" & ExtraeCampo(rw.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy") & "','" & cmbFPago.SelectedIndex & "','" & Comillas(lblFPago.Text) & "','" & Str(CDbl(TextoNumerico(CStr(ExtraeCampo(rw.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1))) & "','" & "0" & "')"
                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    Next rw

                    ' Everything from EliminarStok to the new due dates is committed together; the
                    ' stock additions below run afterwards, outside the transaction.
                    t.Commit()

                    Conexion.Close()

                    If VersionTPV = 4 Then
                        GuardarPreciosNuevos()
                    End If

                    ' Se actualizan los precios
                    ActualizarPrecios()

                    '' ---------------------------------------------------------------------------------------------------------------------
                    '' Se modifica el stock.
                    '' ---------------------------------------------------------------------------------------------------------------------

                    For i = 0 To Tabla.Items.Count - 1
                        ' Same rule as the insert path: only lines with an article code and no
                        ' delivery-note reference add their quantity to stock.
                        If Tabla.Items.Item(i).SubItems(11).Text <> "" And Tabla.Items.Item(i).SubItems(13).Text = "" Then
                            ConsultaSQL("select * from stock where codarticulo='" & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "' and codalmacen='" & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "' AND isnull(GrupoTallas,'')='" & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "' AND isnull(Talla,'')='" & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "' AND isnull(CodEnvase,'')='" & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "' ", data)
                            If data.Tables(0).Rows.Count <= 0 Then
                                Cantidad = TextoNumerico(Tabla.Items.Item(i).SubItems(2).Text, "0", -1)
                                EjecutaSQL("insert into stock (codarticulo,codalmacen,GrupoTallas,Talla,CodEnvase,cantidad)values('" _
                                & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "','" _
                                & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "','" _
                                & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "','" _
                                & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "','" _
                                & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "','" _
                                & Str(Cantidad) & "')", True)
                            Else
                                ' Adds the line quantity to the quantity currently stored for the
                                ' same article, warehouse, size group, size and container.
                                Cantidad = ExtraeCampo(data.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(2).Text, "0", -1))
                                EjecutaSQL("update stock set cantidad='" _
                                & Str(Cantidad) & "' where codarticulo='" _
                                & Comillas(Tabla.Items.Item(i).SubItems(11).Text) & "' and codalmacen='" _
                                & Comillas(Tabla.Items.Item(i).SubItems(12).Text) & "' AND isnull(GrupoTallas,'')='" _
                                & Comillas(Tabla.Items.Item(i).SubItems(4).Text) & "' AND isnull(Talla,'')='" _
                                & Comillas(Tabla.Items.Item(i).SubItems(5).Text) & "' AND isnull(CodEnvase,'')='" _
                                & Comillas(Tabla.Items.Item(i).SubItems(14).Text) & "'", True)

                            End If
                            data.Clear()
                        End If
                    Next


                    ' The Tags take the possibly renumbered keys, so the next update finds the
                    ' record under its new series and code.
                    cmbSerie.Tag = cmbSerie.Text
                    txtCodigo.Tag = txtCodigo.Text

                    btnMod.Enabled = True
                    Bloquear()

                    MDIGestion.CambiarNombreForm(Me, "Factura de Proveedor '" & cmbSerie.Text & txtCodigo.Text & "'")

                Catch ex As Exception
                    Try
                        ' If the rollback itself fails, its message is shown only while the
                        ' transaction still has a connection, that is, before a commit.
                        t.Rollback("Transaccion")
                    Catch myex As Exception
                        If Not (t.Connection Is Nothing) Then
                            MsgBox("Hubo el siguiente error deshaciendo los cambios: " & myex.Message, MsgBoxStyle.Critical)
                        End If
                    End Try
                    MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine & "No se han podido Guardar los datos referentes a esta factura", MsgBoxStyle.Critical)
                Finally
                    Conexion.Close()
                End Try


            Else
                ' The Tags point to a record that is no longer stored, so nothing is written and
                ' no transaction is opened.
                MsgBox("No existe la factura a modificar en la base de datos", MsgBoxStyle.Critical)
            End If

        End If

    End Sub

    ''' <summary>True when no earlier line of the table carries the article code of line i.</summary>
    Private Function PrimeraLineaDelArticulo(ByVal i As Integer) As Boolean
        For j As Integer = 0 To i - 1
            If Tabla.Items.Item(j).SubItems(11).Text = Tabla.Items.Item(i).SubItems(11).Text Then Return False
        Next
        Return True
    End Function

End Class
