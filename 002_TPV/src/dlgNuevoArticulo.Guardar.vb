' Saves the article being edited in the dialog, whether it is new or existing. Guardar first
' refreshes the tax fields and checks the form: required fields, brand or family, IAE length, and
' uniqueness of codes, name, description and manufacturer reference against other articles. It
' then opens one transaction on the shared Conexion and replaces each stored piece of the article
' by deleting and re-inserting it: the Articulos row, the extra barcodes, the image and, in
' version 4, the per-article price rows. After a commit the form is locked and the user either
' closes the window or starts a new article.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Data.SqlClient

Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check that fails shows a message and leaves with Exit Sub before the transaction
    ''' opens, so nothing is written until all checks have passed.
    ''' </summary>
    Public Sub Guardar()
        'Guarda el articulo, en nuevo o en edicion
        Dim g As DataSet
        ' i holds the purchase VAT types and ds the sales VAT types; both are later keyed by
        ' description so the price rows can look up their rates.
        Dim i As DataSet = New DataSet
        Dim ds As DataSet = New DataSet
        ' MiPVP records which of the four price options is selected and is stored as PrecioActual.
        Dim MiConsultaSQL, Familia, Marca, MiPVP As String
        Dim Dr, Drc As DataRow
        Dim comm As SqlCommand
        ' Salir is set only when the transaction fails, so the success steps after the Try block
        ' are skipped.
        Dim Salir As Boolean = False

        ' BloquearCalculos stays True while the four tax boxes are overwritten with the rates just
        ' read, and is set back to False before validation begins.
        BloquearCalculos = True
        LeerValorIVA()
        LeerValorIVACompras()
        txtImpuestos.Text = ValorIVA
        txtRecargoVenta.Text = ValorRecargo
        txtImpuestosCompras.Text = ValorIVACompras
        txtRecargoCompras.Text = ValorRecargoCompras

        BloquearCalculos = False
        ' EnBlanco returns True for an empty box, and the first empty field stops the save.
        If EnBlanco(txtNombre, "el nombre") Then Exit Sub
        If EnBlanco(txtDescripcion, "la descripcion") Then Exit Sub
        If EnBlanco(txtCompra, "el precio de compra") Then Exit Sub
        If EnBlanco(txtBeneficio, "el beneficio") Then Exit Sub
        If EnBlanco(txtBeneficio1, "el % del beneficio") Then Exit Sub
        If EnBlanco(txtPrecio, "el precio del articulo") Then Exit Sub
        If EnBlanco(txtImpuestos, "el IVA de Venta del articulo") Then Exit Sub
        If EnBlanco(txtPVP, "el precio oficial del artículo") Then Exit Sub
        If EnBlanco(txtPVP1, "el PVP1 del artículo") Then Exit Sub
        If EnBlanco(txtPVP2, "el PVP2 del artículo") Then Exit Sub
        If EnBlanco(txtPVP3, "el PVP3 oficial del artículo") Then Exit Sub
        If EnBlanco(txtCosteCompras, "El Precio de Coste del artículo") Then Exit Sub
        If EnBlanco(txtImpuestosCompras, "El IVA de compra del artículo ") Then Exit Sub
        If EnBlanco(txtRecargoCompras, "El Recargo de Compra del artículo") Then Exit Sub

        ' Weight and cost per gram are required only in version 4 when weight is ticked and
        ' per-article prices are not. With per-article prices, the weight lives in the price rows
        ' instead.
        If VersionTPV = 4 AndAlso (ckPeso.Checked And ckPreciosArticulo.Checked = False) Then
            If EnBlanco(txtPeso, "El peso del artículo") Then Exit Sub
            If EnBlanco(txtCosteGramos, "El coste por gramo del artículo") Then Exit Sub
        End If

        ' Options are tested in order, so if more than one were checked the last one (PVP3) would
        ' win; for example, opPVP2 alone gives "2".
        If opPVPOF.Checked = True Then
            MiPVP = "0"
        End If
        If opPVP1.Checked = True Then
            MiPVP = "1"
        End If

        If opPVP2.Checked = True Then
            MiPVP = "2"
        End If
        If opPVP3.Checked = True Then
            MiPVP = "3"
        End If

        Dim cont As Integer
        ' The article is always saved as not composite (Compuesto 0), and this placeholder list is
        ' stored with it.
        Dim LstCompuesto As String = "||"

        'Leer marca
        If cbMarca.SelectedIndex > 0 Then
            Marca = LeerMarca(cbMarca.Text)
        Else
            Marca = ""
        End If
        'Leer familia
        If cbFamilia.SelectedIndex > 0 Then
            Familia = LeerFamilia(cbFamilia.Text)
        Else
            Familia = ""
        End If

        ' An article needs at least a family or a brand; an empty string marks each one as
        ' missing.
        If Marca = "" And Familia = "" Then
            MsgBox("El artículo debe pertenecer como mínimo a una familia o a una marca. No se ha podido guardar", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Comprobar longitud IAE
        If txtIAE.Visible = True And Len(txtIAE.Text) <> DigitosSubCuenta And Len(DigitosSubCuenta) > 0 Then
            MsgBox("El IAE debe tener " & DigitosSubCuenta & " digitos. No se ha podido guardar", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Comprobación de códigos de barras repetidos
        'Comprobacion que el codigo de barras no este repetido
        If Trim(txtCodBarras.Text) <> "" And (txtCodBarras.Tag = "" Or Trim(txtCodBarras.Tag) <> Trim(txtCodBarras.Text)) Then
            ConsultaSQL("SELECT * FROM ARTICULOS WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtCodBarras.Text, "'", "''") & "') AND CodArticulo <> '" & lbCodigo.Text & "'", g)
            If g.Tables(0).Rows.Count > 0 Then
                g.Clear()
                MsgBox("El código propio ya existe para otro artículo.", MsgBoxStyle.Exclamation)
                txtCodBarras.Focus()
                Exit Sub
            End If
            g.Clear()
        End If

        'Comprobación de códigos de barras repetidos

        ConsultaSQL("SELECT * FROM CodigosBarras WHERE UPPER(CodigoBarras) = UPPER('" & Replace(txtCodBarras.Text, "'", "''") & "') AND CodArticulo <> '" & lbCodigo.Text & "'", g)


        If g.Tables(0).Rows.Count > 0 Then
            g.Clear()
            MsgBox("El código propio ya existe como codigo de barras en otro Articulo", MsgBoxStyle.Exclamation)
            txtCodBarras.Focus()
            Exit Sub
        End If

        'Comprobación de nombres de articulos repetidos
        If ConfigTPV.UniNomArt = True Then
            ConsultaSQL("SELECT * FROM ARTICULOS WHERE UPPER(Nombre)=UPPER('" & Replace(txtNombre.Text, "'", "''") & "') AND CodArticulo <> '" & lbCodigo.Text & "'", g)
            If g.Tables(0).Rows.Count > 0 Then
                g.Clear()
                MsgBox("El nombre del articulo ya existe en otro artículo.", MsgBoxStyle.Exclamation)
                SetFocus2(txtNombre)
                Exit Sub
            End If
        End If
        'Comprobación de descripcion de articulos repetidos
        If ConfigTPV.UniDescArt = True Then
            ConsultaSQL("SELECT * FROM ARTICULOS WHERE UPPER(Descripcion)=UPPER('" & Replace(txtDescripcion.Text, "'", "''") & "') AND CodArticulo <> '" & lbCodigo.Text & "'", g)
            If g.Tables(0).Rows.Count > 0 Then
                g.Clear()
                MsgBox("La descripcion del articulo ya existe en otro artículo.", MsgBoxStyle.Exclamation)
                SetFocus2(txtDescripcion)
                Exit Sub
            End If
        End If
        'Comprobacion que la referencia de fabricantes no este repetida
        If ConfigTPV.UniRefFab And txtRefFab.Text <> "" Then
            ConsultaSQL("SELECT * FROM ARTICULOS WHERE UPPER(RefFab)=UPPER('" & Replace(txtRefFab.Text, "'", "''") & "') AND CodArticulo <> '" & lbCodigo.Text & "'", g)
            If g.Tables(0).Rows.Count > 0 Then
                g.Clear()
                If MsgBox("La referencia del fabricante indicada ya existe en otro artículo." & vbCrLf & "¿Quiere guardar el articulo de todos modos?", _
                MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    SetFocus2(txtRefFab)
                    Exit Sub

                End If
            End If
        End If

        g.Clear()
        'Comprobar que el codigo de barras de la grilla no este repetido
        For cont = 1 To tbCodBarras.Rows - 1

            ' The UNION covers both the CodigosBarras list and the CodigoBarras column of
            ' Articulos in one query.
            ConsultaSQL("SELECT CodigoBarras FROM CodigosBarras where UPPER(CodigoBarras)= UPPER('" & Replace(tbCodBarras.TextMatrix(cont, 1), "'", "''") & "') " & _
                        "AND CodArticulo <> '" & lbCodigo.Text & "' UNION SELECT CodigoBarras FROM ARTICULOS WHERE UPPER(CodigoBarras)=UPPER('" & Replace(tbCodBarras.TextMatrix(cont, 1), "'", "''") & "') " & _
                        "AND CodArticulo <> '" & lbCodigo.Text & "'", g)
            If g.Tables(0).Rows.Count > 0 Then
                MsgBox("El codigo de barras'" & tbCodBarras.TextMatrix(cont, 1) & "' ya existe como codigo de barras o codigo propio en otro Articulo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If tbCodBarras.TextMatrix(cont, 1) = txtCodBarras.Text Then
                MsgBox("El código propio ya existe como codigo de barras en este artículo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If VersionTPV = 4 Then
                ConsultaSQL("SELECT * FROM PreciosArticulos WHERE UPPER(CodPropio)=UPPER('" & Replace(tbCodBarras.TextMatrix(cont, 1), "'", "''") & "') AND CodArticulo <> '" & lbCodigo.Text & "'", g)
                If g.Tables(0).Rows.Count > 0 Then
                    MsgBox("El codigo de barras'" & tbCodBarras.TextMatrix(cont, 1) & "' ya existe como codigo propio de precio en otro Articulo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next
        ' Both VAT tables are loaded once, before the transaction, and reused for every price row.
        ConsultaSQL("SELECT Descripcion,Valor,Recargo FROM TiposIvaCompras", i)
        ConsultaSQL("SELECT Descripcion,Valor,Recargo FROM TiposIva", ds)

        If i.Tables(0).Rows.Count > 0 Then
            ' Setting the first column (Descripcion) as the primary key is what lets Rows.Find
            ' look up a rate by the description text stored in the price grid.
            Dim Cols(1) As DataColumn
            Cols(0) = i.Tables(0).Columns(0)
            i.Tables(0).PrimaryKey = Cols
        End If

        If ds.Tables(0).Rows.Count > 0 Then
            Dim Cols1(1) As DataColumn
            Cols1(0) = ds.Tables(0).Columns(0)
            ds.Tables(0).PrimaryKey = Cols1
        End If

        ' BloquearCalculos is raised again for the whole write and lowered after the article
        ' insert, or in the Catch block if that fails.
        BloquearCalculos = True
        comm = Conexion.CreateCommand
        Conexion.Open()

        ' All commands below use this one ReadCommitted transaction, so a failure at any step
        ' rolls back the deletes as well as the inserts.
        Dim Transaccion As SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        comm.Connection = Conexion
        comm.Transaction = Transaccion
        Try

            ' Saving is always delete then insert, for new and edited articles alike. Every column
            ' not taken from the form is reset on each save.
            MiConsultaSQL = "delete from articulos where codarticulo='" & lbCodigo.Text & "'"
            comm.CommandText = MiConsultaSQL
            comm.ExecuteNonQuery()

            ' Numeric values go in as parameters while text values are built into the string with
            ' single quotes doubled. PrecioActual, Compuesto and the Pedir flags are written as
            ' literals.
            MiConsultaSQL = "INSERT INTO Articulos(CodArticulo,Nombre,Descripcion,CodigoFam,Observaciones,Coste,PVP,Beneficio,Impuestos,RecargoVenta,Precio,Compuesto,LstCompuesto,CodigoBarras,CodigoMarca,RefFab,PVP1,PVP2,PVP3,PrecioActual,Recargo,ImpuestosR,CosteR,CostePeso,Peso,PedirCantidad,PedirPrecio,PedirDescripcion,Detalle,GrupoTallas,UsarTallas,CFondoBoton,CTextoBoton,ACocina,UsarEnvases,UsarPeso,IAE,RutaEtiq,TipoEtiq,PasarAWeb,FechaAlta,PrecioWeb,AlInicioWeb,EstrellaWeb,UsarPrecios) " & _
            "VALUES('" & lbCodigo.Text & "','" & Replace(txtNombre.Text, "'", "''") & "','" & _
            Replace(txtDescripcion.Text, "'", "''") & "','" & Familia & "','" & "" & "'," & _
            "@Coste,@PVP,@Beneficio,@Impuestos,@RecargoVenta,@Precio," & _
            "0" & ",'" & LstCompuesto & "','" & _
            Replace(txtCodBarras.Text, "'", "''") & "','" & Marca & "','" & _
            Replace(txtRefFab.Text, "'", "''") & "'," & _
            "@PVP1,@PVP2,@PVP3," & _
            Replace(MiPVP, ",", ".") & "," & _
            "@Recargo,@ImpuestosR,@CosteR,@CostePeso,@Peso," & _
            "0" & "," & _
            "0" & "," & _
            "0" & ",'" & "" & "','" & "" & "','" & "0" & "','" & CStr(Color.FromKnownColor(KnownColor.Control).ToArgb) & "','"
            ' Button colours are stored as ARGB integers: the system Control colour for the
            ' background and black for the text.
            Dim C As System.Drawing.Color = System.Drawing.Color.FromKnownColor(KnownColor.Black)
            ' UsarPeso follows the weight box only in version 4 and is 0 otherwise. PasarAWeb is
            ' always 1, FechaAlta gets today's date as dd/MM/yy, and UsarPrecios follows the
            ' per-article prices box.
            MiConsultaSQL = MiConsultaSQL & CStr(C.ToArgb) & "','" & "0" & "','" & _
            "0" & "','" & IIf(VersionTPV = 4, IIf(ckPeso.Checked, "1", "0"), "0") & "','" & SQLstr(txtIAE.Text) & _
            "','" & SQLstr(lblRutaEtiqueta.Text) & "','" & SQLstr(lbNEtiqueta.Text) & "','" & "1" & "','" & Format(Now, "dd/MM/yy") & _
            "','" & "0" & "','" & "0" & "','" & "0" & "','" & IIf(ckPreciosArticulo.Checked = True, "1", "0") & "')"

            ' Commas are replaced with dots, so a value typed as "12,50" is sent as "12.50".
            comm.Parameters.AddWithValue("@Coste", Replace(txtCompra.Text, ",", "."))
            comm.Parameters.AddWithValue("@PVP", Replace(txtPVP.Text, ",", "."))
            comm.Parameters.AddWithValue("@Beneficio", Replace(txtBeneficio1.Text, ",", "."))
            comm.Parameters.AddWithValue("@Impuestos", Replace(txtImpuestos.Text, ",", "."))
            comm.Parameters.AddWithValue("@RecargoVenta", Replace(txtRecargoVenta.Text, ",", "."))
            comm.Parameters.AddWithValue("@Precio", Replace(txtPrecio.Text, ",", "."))
            comm.Parameters.AddWithValue("@PVP1", Replace(txtPVP1.Text, ",", "."))
            comm.Parameters.AddWithValue("@PVP2", Replace(txtPVP2.Text, ",", "."))
            comm.Parameters.AddWithValue("@PVP3", Replace(txtPVP3.Text, ",", "."))
            comm.Parameters.AddWithValue("@Recargo", Replace(txtRecargoCompras.Text, ",", "."))
            comm.Parameters.AddWithValue("@ImpuestosR", Replace(txtImpuestosCompras.Text, ",", "."))
            comm.Parameters.AddWithValue("@CosteR", Replace(txtCosteCompras.Text, ",", "."))
            ' Weight and cost per gram are passed through TextoNumerico because they are only
            ' required in the version 4 case checked above.
            comm.Parameters.AddWithValue("@CostePeso", Replace(TextoNumerico(txtCosteGramos.Text), ",", "."))
            comm.Parameters.AddWithValue("@Peso", Replace(TextoNumerico(txtPeso.Text), ",", "."))

            comm.CommandText = MiConsultaSQL
            comm.ExecuteNonQuery()
            ' The same command object is reused for every later statement, so the article
            ' parameters are cleared here before the next commands run.
            comm.Parameters.Clear()
            BloquearCalculos = False


            ' The extra barcodes are replaced wholesale from grid rows 1 onward; an empty grid
            ' leaves the article with no extra barcodes.
            MiConsultaSQL = "delete from CodigosBarras where codarticulo='" & lbCodigo.Text & "'"
            comm.CommandText = MiConsultaSQL
            comm.ExecuteNonQuery()

            For cont = 1 To tbCodBarras.Rows - 1
                MiConsultaSQL = "INSERT INTO CodigosBarras (CodArticulo,CodigoBarras) " & _
                "VALUES('" & lbCodigo.Text & "','" & Replace(tbCodBarras.TextMatrix(cont, 1), "'", "''") & "')"
                comm.CommandText = MiConsultaSQL
                comm.ExecuteNonQuery()
            Next

            ' The stored image is always removed, so an article without Imagen1 ends up with no
            ' image row.
            MiConsultaSQL = "DELETE from ImagenesArt WHERE CodArticulo='" & lbCodigo.Text & "'"
            comm.CommandText = MiConsultaSQL
            comm.ExecuteNonQuery()
            If Not Imagen1 Is Nothing Then
                Dim MiMemoryImage As MemoryStream = New MemoryStream
                Dim TamanyoImagen1, TamanyoImagen As Long
                ' Pixel areas are compared and the smaller image is saved as JPEG. For example,
                ' Imagen1 at 800x600 (480000) against Imagen.Image at 200x150 (30000) stores
                ' Imagen.Image.
                TamanyoImagen1 = Imagen1.Size.Height * Imagen1.Size.Width
                TamanyoImagen = Imagen.Image.Size.Height * Imagen.Image.Size.Width
                If TamanyoImagen1 > TamanyoImagen Then
                    Imagen.Image.Save(MiMemoryImage, ImageFormat.Jpeg)
                Else
                    Imagen1.Save(MiMemoryImage, ImageFormat.Jpeg)
                End If
                ' The upper bound Length - 1 gives exactly Length bytes, and Position is reset
                ' because Save leaves the stream at its end.
                Dim Bytes(MiMemoryImage.Length - 1) As Byte
                MiMemoryImage.Position = 0
                MiMemoryImage.Read(Bytes, 0, MiMemoryImage.Length)

                MiConsultaSQL = "INSERT INTO ImagenesArt (CodArticulo,Imagen) VALUES (@CodArticulo,@Imagen)"


                ' CodArticulo is sent as a six-character fixed-length value, and the image goes as
                ' a binary parameter.
                Dim MiParams As SqlParameter = New SqlParameter("@CodArticulo", SqlDbType.Char, 6)
                Dim MiParams1 As SqlParameter = New SqlParameter("@Imagen", SqlDbType.Image)

                comm.CommandText = MiConsultaSQL
                MiParams1.Value = Bytes
                MiParams.Value = lbCodigo.Text

                comm.Parameters.Add(MiParams1)
                comm.Parameters.Add(MiParams)

                comm.ExecuteNonQuery()
            End If


            'Guarda el precio del articulo si es necesario
            If VersionTPV = 4 And ckPreciosArticulo.Checked = True Then
                Dim ValorIvaVenta, ValorRecargoVenta, BIP, BI, PVP3, PVP2, PVP1, PVP, BeneficioPor, BasePorcentaje, ValorIvaCompra, ValorRecargoCompra As Double
                Dim TipoIvaCompra, TIpoIvaVenta As String
                'Borra los precios del articulo
                MiConsultaSQL = "DELETE FROM PreciosArticulos WHERE CodArticulo='" & lbCodigo.Text & "'"
                comm.CommandText = MiConsultaSQL
                comm.ExecuteNonQuery()
                'Recorre la grilla de Precios y Guarda todos los datos en una linea
                Dim R As ListViewItem = New ListViewItem
                ' Each row's subitems are read by position (13 to 16 for the four PVPs, 11 for the
                ' sales base, 12 for the sales VAT description), so changing the column order of
                ' lstPrecios changes what is saved.
                For Each R In lstPrecios.Items
                    PVP3 = TextoNumerico(R.SubItems(16).Text)
                    PVP2 = TextoNumerico(R.SubItems(15).Text)
                    PVP1 = TextoNumerico(R.SubItems(14).Text)
                    PVP = TextoNumerico(R.SubItems(13).Text)
                    BasePorcentaje = TextoNumerico(R.SubItems(11).Text)
                    TIpoIvaVenta = R.SubItems(12).Text
                    Dim Key1(0) As Object
                    Key1(0) = TIpoIvaVenta
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' The sales VAT description is looked up in ds. When no row is found, 16
                        ' and 0 are used for the rate and the surcharge.
                        Dr = ds.Tables(0).Rows.Find(Key1)
                    End If
                    If Not Dr Is Nothing Then
                        ValorIvaVenta = ExtraeCampo(Dr(1), 16, "dd/MM/yy")
                        ValorRecargoVenta = ExtraeCampo(Dr(2), 0, "dd/MM/yy")
                    Else
                        ValorIvaVenta = 16
                        ValorRecargoVenta = 0
                    End If

                    BI = TextoNumerico(R.SubItems(10).Text)
                    BIP = TextoNumerico(R.SubItems(9).Text)
                    BeneficioPor = TextoNumerico(R.SubItems(8).Text)
                    TipoIvaCompra = R.SubItems(7).Text
                    Dim Key(0) As Object
                    Key(0) = TipoIvaCompra
                    If i.Tables(0).Rows.Count > 0 Then
                        ' The purchase VAT description from subitem 7 is looked up the same way in
                        ' i, with the same 16 and 0 fallback.
                        Drc = i.Tables(0).Rows.Find(Key)
                    End If
                    If Not Drc Is Nothing Then
                        ValorIvaCompra = ExtraeCampo(Drc(1), 16, "dd/MM/yy")
                        ValorRecargoCompra = ExtraeCampo(Drc(2), 0, "dd/MM/yy")
                    Else
                        ValorIvaCompra = 16
                        ValorRecargoCompra = 0
                    End If

                    Dim PrecioIvaCompra, Beneficio, Peso As Double

                    PrecioIvaCompra = TextoNumerico(R.SubItems(6).Text)
                    Beneficio = TextoNumerico(R.SubItems(5).Text)
                    Peso = TextoNumerico(R.SubItems(4).Text)

                    ' R.Text goes to Indice, subitem 1 to NProveedor and subitem 3 to CodPropio.
                    ' Str always writes a dot as the decimal separator, whatever the regional
                    ' settings.
                    MiConsultaSQL = "INSERT INTO PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso) values ('" & _
                    lbCodigo.Text & "','" & Replace(R.Text, "'", "''") & "','" & Replace(R.SubItems(1).Text, "'", "''") & "','" & Replace(R.SubItems(3).Text, "'", "''") & "','" & _
                    Str(PVP3) & "','" & Str(PVP2) & "','" & Str(PVP1) & "','" & Str(PVP) & "','" & Str(ValorIvaVenta) & "','" & Str(ValorRecargoVenta) & "','" & _
                    Str(BasePorcentaje) & "','" & Str(BI) & "','" & Str(BIP) & "','" & Str(BeneficioPor) & "','" & Str(ValorIvaCompra) & "','" & _
                    Str(ValorRecargoCompra) & "','" & Str(PrecioIvaCompra) & "','" & Str(Beneficio) & "','" & Str(Peso) & "')"

                    comm.CommandText = MiConsultaSQL
                    comm.ExecuteNonQuery()
                Next
            End If

            ' The commit happens only after every step has succeeded; until then none of the
            ' deletes or inserts are visible to other connections.
            Transaccion.Commit()

        Catch ex As Exception
            ' Rollback uses the name given to BeginTransaction. A failed rollback is reported only
            ' if the transaction is still attached to a connection.
            Try
                Transaccion.Rollback("Transaccion")
            Catch ExRollback As Exception
                If Transaccion.Connection Is Nothing = False Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ExRollback.Message, MsgBoxStyle.Critical)
                End If
            End Try
            BloquearCalculos = False
            ' The error message is shown after the rollback, and Salir skips the lock-and-ask
            ' steps that follow.
            Salir = True
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbCrLf & "No se ha guardado el articulo", MsgBoxStyle.Critical)

        Finally
            ' The connection is closed in Finally whether the save committed or rolled back.
            Conexion.Close()

        End Try
        If Salir = True Then Exit Sub

        ' BloqueoGuardar is True only while Bloquear runs after a successful save.
        BloqueoGuardar = True
        Bloquear()
        BloqueoGuardar = False
        NuevoCodBarras = ""

        Dim R0 As MsgBoxResult
        R0 = MsgBox("El articulo ha sido guardado correctamente." & vbCrLf & _
                          "¿Desea cerrar esta ventana?" & vbCrLf & _
                          "(Pulse 'No' para crear un nuevo articulo)", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
        ' Yes closes the dialog, and No calls Nuevo so the form is ready for another article.
        If R0 = MsgBoxResult.Yes Then
            Me.Close()
        ElseIf R0 = MsgBoxResult.No Then
            Nuevo()
        End If
    End Sub


End Class
