' Validates a supplier invoice form and persists it with SQL strings built by hand, passing the
' text taken from controls and grid cells through TextoSQL so embedded quotes are doubled. Guardar
' runs a chain of checks, each of which shows a message and exits before anything is written, and
' then follows one of two parallel save paths. The paths differ mainly in whether their WHERE
' clauses use the stored Tag values or the current control text. Tabla supplies every invoice line
' at fixed SubItem positions, which the detail insert, delivery-note update, price recalculation
' and stock update all rely on. PrimeraLineaDelArticulo is checked per line so that one save adds
' at most one ProveedoresArt row per article code.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the invoice shown on the form. An empty txtCodigo.Tag means it has never been saved,
    ''' so it is inserted. Otherwise the stored row keyed by cmbSerie.Tag and txtCodigo.Tag is
    ''' rewritten. Header, lines, supplier links, delivery-note links and due dates all go through
    ''' one SqlTransaction, as does taking the old lines' stock out on a modification. Cost-price
    ''' updates and the new lines' stock run through EjecutaSQL only after that transaction has
    ''' committed.
    ''' </summary>
    Private Sub Guardar()
        ' DSCabFacturas serves as a scratch dataset. It is reused for the key-existence check, the
        ' Decimales read, the article and packaging price reads and every stock lookup, and is
        ' cleared between uses.
        Dim DSCabFacturas As New DataSet
        Dim DSTiposIVA As New DataSet
        Dim DSProveedores As New DataSet
        Dim DSVencimientos As New DataSet
        ' Validation runs in a fixed order, and the first failure shows its message, usually moves
        ' focus to the offending control, and leaves the database untouched. The order is: series
        ' selected, code length, supplier resolved, at least one line, amount filled, then VAT
        ' types and due dates.
        If cmbSerie.SelectedIndex < 0 Then
            MsgBox("Seleccione una serie de facturación", MsgBoxStyle.Information)
            SetFocus2(cmbSerie)
            Exit Sub
        ElseIf Len(txtCodigo.Text) <> 8 Then
            MsgBox("El campo 'Codigo' no tiene un número válido de 8 digitos", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lblProveedor.Text = "" Then
            MsgBox("El campo 'Proveedor' no se ha cumplimentado correctamente", MsgBoxStyle.Information)
            SetFocus2(txtProveedor)
            Exit Sub
        ElseIf Tabla.Items.Count <= 0 Then
            MsgBox("No se han introducido conceptos en la factura. No se puede guardar la factura", MsgBoxStyle.Information)
            SetFocus2(txtCodArticulo)
            Exit Sub
        ElseIf txtImporte.Text = "" Then
            MsgBox("El campo 'Importe' no se ha cumplimentado correctamente", MsgBoxStyle.Information)
            SetFocus2(txtImporte)
            Exit Sub
        End If
        ' The VAT table is keyed on Descripcion so that each line, which carries the VAT
        ' description in SubItem 9, can fetch its Valor and Recargo with Rows.Find. An empty table
        ' stops the save because no line could get a rate.
        ConsultaSQL("SELECT * FROM TiposIVACompras", DSTiposIVA)
        If DSTiposIVA.Tables(0).Rows.Count > 0 Then
            Dim columna(1) As DataColumn
            columna(0) = DSTiposIVA.Tables(0).Columns("Descripcion")
            DSTiposIVA.Tables(0).PrimaryKey = columna
        Else
            MsgBox("No existen ningún tipo de iva, no se puede guardar la factura", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' This loads the articles already linked to the supplier code typed in txtProveedor. The
        ' key on CodArticulo is set only when rows exist, and every Find below checks the same row
        ' count first, so Find never runs on a table without a key.
        ConsultaSQL("SELECT DISTINCT * FROM ProveedoresArt WHERE NProveedor='" & TextoSQL(txtProveedor.Text) & "'", DSProveedores)
        If DSProveedores.Tables(0).Rows.Count > 0 Then
            Dim Columna(1) As DataColumn
            Columna(0) = DSProveedores.Tables(0).Columns("CodArticulo")
            DSProveedores.Tables(0).PrimaryKey = Columna
        End If
        ' EndEdit commits a cell that is still being edited, so its value and any ErrorText set by
        ' the grid's own validation are visible to the checks that follow.
        dgVencimientos2.EndEdit()
        If dgVencimientos2.Rows.Count <= 0 Then
            MsgBox("No existen vencimientos, no se puede guardar la factura", MsgBoxStyle.Information)
            SetFocus2(dgVencimientos2)
            Exit Sub
        Else
            Dim vencimiento As DataGridViewRow
            ' The placeholder new row is skipped. Any other row whose ErrorText is not empty
            ' blocks the save.
            For Each vencimiento In dgVencimientos2.Rows
                If Not vencimiento.IsNewRow Then
                    If vencimiento.ErrorText <> "" Then
                        MsgBox("Atención: Algún vencimiento no está indicado correctamente." _
                               & vbNewLine & "Revise los vencimientos marcados",
                               MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
            Next
        End If
        ' The due-date numbers must run 1, 2, 3… in grid order. For example, rows numbered 1, 2, 3
        ' pass, while 1, 3 fail on the second row because 3 <> 0 + 1 + 1.
        Dim numero As Integer = 0
        Dim venc As DataGridViewRow
        For Each venc In dgVencimientos2.Rows
            If ExtraeCampo(venc.Cells(cVencimNumero.Name).Value, -1, "dd/MM/yy") <> numero + 1 Then
                MsgBox("Los Vencimientos son incorrectos, no se puede guardar la factura", MsgBoxStyle.Information)
                SetFocus2(dgVencimientos2)
                Exit Sub
            Else
                numero = ExtraeCampo(venc.Cells(cVencimNumero.Name).Value, -1, "dd/MM/yy")
            End If
        Next
        ' TotalVencimientos refreshes lblTotalVencim before the comparison, so the check uses the
        ' grid's current sums rather than a stale label.
        TotalVencimientos()
        ' Both labels are parsed with TextoNumerico and compared exactly. For example, due dates
        ' summing 120.00 against an invoice total of 121.00 prompt the user, and answering No
        ' exits with focus on the VAT combo.
        If CDbl(TextoNumerico(lblTotalVencim.Text, "0", -1)) <> CDbl(TextoNumerico(lblTotal.Text, "0", -1)) Then
            If MsgBox("El total de la suma de vencimientos es distinta del total de la factura, " _
            & "¿Está seguro de guardar la factura a pesar del descuadre?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                SetFocus2(cmbTipoIVA)
                Exit Sub
            End If
        End If
        ' Se va comprobar si el registro se ha creado desde 0 o si se está modificando.
        If txtCodigo.Tag = "" Then
            ' Se ha creado una factura desde 0
            Dim i As Integer
            DSCabFacturas = New DataSet()
            ' Before inserting, the program checks whether the series and code shown are already
            ' stored.
            ConsultaSQL("SELECT Codigo FROM FacturasPro  WHERE " _
                         & "Serie='" & TextoSQL(cmbSerie.Text) & "' AND " _
                         & "Codigo='" & TextoSQL(txtCodigo.Text) & "'", DSCabFacturas)
            ' If the key is taken, AsignarCodigo runs before any write, so the INSERT statements
            ' below use whatever txtCodigo holds after that call.
            If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                AsignarCodigo()
            End If
            ' Clearing empties the dataset so the later price and stock queries start from no
            ' rows.
            DSCabFacturas.Clear()
            ' The command is bound to the transaction. SqlClient refuses to run a command on a
            ' connection with a pending local transaction unless the command's Transaction
            ' property is set, so every write through comany must go through this object.
            Dim comany As SqlCommand = Conexion.CreateCommand
            Dim sqlTran As SqlTransaction
            'SE INICIA LA TRANSACCION
            Conexion.Open()
            ' ReadCommitted isolation is used. The name "Transaccion" is the one passed to
            ' Rollback in the Catch block.
            sqlTran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            'SE INDICA A 'comany' QUE SE TRATA DE UNA TRANSACCION
            comany.Connection = Conexion
            comany.Transaction = sqlTran
            'ACCIONES A REALIZAR SOBRE LAS TABLAS RELACIONADAS
            Try
                'INSERTO EL REGISTRO EN LA CARPETA SELECIONADA
                Dim CadenaInsertModifi As String
                ' In the header, FPago stores the payment combo's index and Forma_Pago stores its
                ' label text. Amounts go through CDbl and then Str, which always writes a period
                ' as the decimal separator: for example, a total parsed as 121.5 is written as "
                ' 121.5", with a leading space for values that are not negative.
                CadenaInsertModifi = "INSERT INTO FacturasPro (Serie,Codigo,Fecha,FPago,Forma_Pago,Proveedor,Factura,Importe,CuotaIVA,Total,CuotaRecargo) VALUES ('" _
                & TextoSQL(cmbSerie.Text) & "','" _
                & TextoSQL(txtCodigo.Text) & "','" _
                & Format(dpFecha.Value, "dd/MM/yy") & "','" _
                & cmbFPago.SelectedIndex & "','" _
                & TextoSQL(lblFPago.Text) & "','" _
                & TextoSQL(txtProveedor.Text) & "','" _
                & TextoSQL(txtFactura.Text) & "','" _
                & Str(CDbl(IIf(txtImporte.Text = "", "0", txtImporte.Text))) & "','" _
                & Str(CDbl(TextoNumerico(lblIVA.Text, "0", -1))) & "','" _
                & Str(CDbl(TextoNumerico(lblTotal.Text, "0", -1))) & "','" _
                & Str(CDbl(TextoNumerico(lblRecargo.Text, "0", -1))) & "')"
                comany.CommandText = CadenaInsertModifi
                comany.ExecuteNonQuery()
                ' insertar los articulos facturados
                CadenaInsertModifi = "DELETE FROM DetalleFacturasPro WHERE " _
                                  & " Serie='" & TextoSQL(cmbSerie.Text) & "' AND " _
                                  & "Codigo='" & TextoSQL(txtCodigo.Text) & "'"
                ' Any detail rows already stored under this series and code are removed first, so
                ' the inserts below, indexed 1..n in grid order, are the only lines for the new
                ' invoice.
                comany.CommandText = CadenaInsertModifi
                comany.ExecuteNonQuery()
                If Tabla.Items.Count > 0 Then
                    ' Tabla SubItems map to columns as follows: 1 CodigoBarras, 2 Cantidad, 3
                    ' Concepto, 4 GrupoTallas, 5 Talla, 6 PrecioUNI, 7 and 8 the two discounts, 9
                    ' the VAT description, 10 Total, 12 CodArticulo, 13 CodAlmacen, 14 the
                    ' delivery-note reference and 15 CodEnvase.
                    For i = 0 To Tabla.Items.Count - 1
                        Dim Clave1(0) As Object
                        Dim Clave3(0) As Object
                        Dim Nuevo As Boolean
                        Dim row1 As DataRow = Nothing
                        Dim row3 As DataRow = Nothing
                        ' DSProveedores is a snapshot taken before the loop and never sees rows
                        ' inserted in it. Limiting the link insert to the first line of each
                        ' article code keeps two lines of the same article from inserting the same
                        ' ProveedoresArt row twice.
                        Nuevo = PrimeraLineaDelArticulo(i)
                        ' The VAT description in SubItem 9 is the lookup key into the
                        ' TiposIVACompras rows loaded earlier.
                        Clave1(0) = Tabla.Items(i).SubItems(9).Text
                        If DSTiposIVA.Tables(0).Rows.Count > 0 Then
                            row1 = DSTiposIVA.Tables(0).Rows.Find(Clave1)
                        End If
                        ' aqui hay que ver que si el articulo no existe en ProveedoresArt lo metemos, 
                        ' solo en el caso de que el proveedor sea correcto
                        If Nuevo Then
                            ' The article code in SubItem 12 is the key for the supplier-article
                            ' snapshot.
                            Clave3(0) = Tabla.Items(i).SubItems(12).Text
                            If DSProveedores.Tables(0).Rows.Count > 0 Then
                                row3 = DSProveedores.Tables(0).Rows.Find(Clave3)
                            End If
                            ' If the article is not yet linked to this supplier in the snapshot, a
                            ' new ProveedoresArt row pairs it with the supplier code typed in
                            ' txtProveedor.
                            If row3 Is Nothing And Len(lblProveedor.Text) > 0 Then
                                CadenaInsertModifi = "INSERT INTO ProveedoresArt" & " (CodArticulo, NProveedor)" & " VALUES ('" _
                                              & TextoSQL(Tabla.Items(i).SubItems(12).Text) & "','" _
                                              & TextoSQL(txtProveedor.Text) _
                                              & "')"
                                comany.CommandText = CadenaInsertModifi
                                comany.ExecuteNonQuery()
                            End If
                        End If
                        ' When the line's VAT description matches a stored type, that type's Valor
                        ' and Recargo are written as TipoIVA and TipoRecargo. Numeric cells that
                        ' fail IsNumeric, including empty ones, are written as 0.
                        If Not (row1 Is Nothing) Then
                            CadenaInsertModifi = "INSERT INTO DetalleFacturasPro" & " (Serie,Codigo,Indice,CodigoBarras,Cantidad,Concepto,PrecioUNI,Descuento1,Descuento2,TipoIVA,TipoRecargo,Total,CodArticulo,GrupoTallas,Talla,CodAlmacen,SerieAlbaran,CodAlbaran,CodEnvase)" & " VALUES ('" _
                                              & TextoSQL(cmbSerie.Text) & "','" _
                                              & TextoSQL(txtCodigo.Text) & "','" _
                                              & i + 1 & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(1).Text) & "','" _
                                              & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(2).Text), Tabla.Items(i).SubItems(2).Text, "0"))) & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(3).Text) & "','" _
                                              & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(6).Text), Tabla.Items(i).SubItems(6).Text, "0"))) & "','" _
                                              & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(7).Text), Tabla.Items(i).SubItems(7).Text, "0"))) & "','" _
                                              & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(8).Text), Tabla.Items(i).SubItems(8).Text, "0"))) & "','" _
                                              & Str(ExtraeCampo(row1.Item("Valor"), 0, "dd/MM/yy")) & "','" _
                                              & Str(ExtraeCampo(row1.Item("Recargo"), 0, "dd/MM/yy")) & "','" _
                                              & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(10).Text), Tabla.Items(i).SubItems(10).Text, "0"))) & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(12).Text) & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(4).Text) & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(5).Text) & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(13).Text) & "','" _
                                              & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 1, 1)) & "','" _
                                              & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 2)) & "','" _
                                              & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                              & "')"
                            comany.CommandText = CadenaInsertModifi
                            comany.ExecuteNonQuery()
                        Else
                            ' When no VAT type matches the description, both TipoIVA and
                            ' TipoRecargo are stored as -1. Every other column is written the same
                            ' way as in the matched case.
                            CadenaInsertModifi = "INSERT INTO DetalleFacturasPro" & " (Serie,Codigo,Indice,CodigoBarras,Cantidad,Concepto,PrecioUNI,Descuento1,Descuento2,TipoIVA,TipoRecargo,Total,CodArticulo,GrupoTallas,Talla,CodAlmacen,SerieAlbaran,CodAlbaran,CodEnvase)" & " VALUES ('" _
                                    & TextoSQL(cmbSerie.Text) & "','" _
                                    & TextoSQL(txtCodigo.Text) & "','" _
                                    & i + 1 & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(1).Text) & "','" _
                                    & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(2).Text), Tabla.Items(i).SubItems(2).Text, "0"))) & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(3).Text) & "','" _
                                    & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(6).Text), Tabla.Items(i).SubItems(6).Text, "0"))) & "','" _
                                    & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(7).Text), Tabla.Items(i).SubItems(7).Text, "0"))) & "','" _
                                    & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(8).Text), Tabla.Items(i).SubItems(8).Text, "0"))) & "','" _
                                    & Str(-1) & "','" _
                                    & Str(-1) & "','" _
                                    & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(10).Text), Tabla.Items(i).SubItems(10).Text, "0"))) & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(12).Text) & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(4).Text) & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(5).Text) & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(13).Text) & "','" _
                                    & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 1, 1)) & "','" _
                                    & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 2)) & "','" _
                                    & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                    & "')"
                            comany.CommandText = CadenaInsertModifi
                            comany.ExecuteNonQuery()
                        End If
                        ' A concept beginning "ALBARAN:" with an 8-character reference in SubItem
                        ' 14 links the delivery note to this invoice. The first character of the
                        ' reference is the note's series and the remaining seven are its code, so
                        ' "A0000123" matches Serie "A" and CodAlbaran "0000123".
                        If (Mid(Tabla.Items(i).SubItems(3).Text, 1, 8)) = "ALBARAN:" And Len(Tabla.Items(i).SubItems(14).Text) = 8 Then
                            ' The delivery note's SerieFactura and Factura are set to this
                            ' invoice's series and code inside the same transaction, so a rollback
                            ' also clears the link.
                            CadenaInsertModifi = "UPDATE " & "Albaranes " & " SET " _
                                    & "SerieFactura='" & TextoSQL(cmbSerie.Text) & "', " _
                                    & "Factura='" & TextoSQL(txtCodigo.Text) & "'" & " WHERE " _
                                    & " Serie='" & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 1, 1)) & "' AND " _
                                    & "CodAlbaran='" & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 2)) & "'"

                            comany.CommandText = CadenaInsertModifi
                            comany.ExecuteNonQuery()

                        End If
                    Next
                End If

                ' se introducen los nuevos vencimientos
                ' en procesos modificar se borraban directamente, no se pregunta si existen
                For Each venc In dgVencimientos2.Rows
                    ' Each grid row becomes one VencimCompra row. Indice comes from the number
                    ' cell, Fecha from the date cell and Total from the amount cell after
                    ' TextoNumerico. Every due date copies the invoice's payment index and label,
                    ' and Cobrado starts at '0'.
                    CadenaInsertModifi = "INSERT INTO VencimCompra" _
                                            & " (Serie,NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado)" _
                                            & " VALUES ('" _
                                            & TextoSQL(cmbSerie.Text) & "','" _
                                            & TextoSQL(txtCodigo.Text) & "','" _
                                            & TextoSQL(ExtraeCampo(venc.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy")) & "','" _
                                            & TextoSQL(ExtraeCampo(venc.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")) & "','" _
                                            & cmbFPago.SelectedIndex & "','" _
                                            & TextoSQL(lblFPago.Text) & "','" _
                                            & Str(CDbl(TextoNumerico(ExtraeCampo(venc.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))) & "','" _
                                            & "0" _
                                            & "')"
                    comany.CommandText = CadenaInsertModifi
                    comany.ExecuteNonQuery()
                Next
                ' After the commit, the connection is closed. The price and stock work below goes
                ' through ConsultaSQL and EjecutaSQL and is not part of the committed transaction.
                sqlTran.Commit()
                Conexion.Close()
                ' para decimales de precios de coste
                If ConfigTPV.ActualizarPrecios Then
                    ' DecimCompra sets the rounding for every cost figure below. If Decimales
                    ' holds several rows, the value from the last row read wins, and if it holds
                    ' none, 2 decimals are used.
                    ConsultaSQL("SELECT * FROM Decimales", DSCabFacturas)
                    Dim DecimCompra As Integer
                    If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                        For Each FilaCabFacturas As DataRow In DSCabFacturas.Tables(0).Rows
                            DecimCompra = ExtraeCampo(FilaCabFacturas.Item("DecimCompra"), 2, "dd/MM/yy")
                        Next
                    Else
                        DecimCompra = 2
                    End If
                    ' Only lines ticked in Tabla are recalculated, and each must have a
                    ' six-character article code and no delivery-note reference. Lines without a
                    ' packaging code update Articulos. Lines with one update PreciosEnvases, but
                    ' only when VersionTPV is 3.
                    For Each item As ListViewItem In Tabla.CheckedItems
                        If Len(item.SubItems(15).Text) <= 0 Then
                            If Len(item.SubItems(12).Text) = 6 And Len(item.SubItems(14).Text) <= 0 Then
                                ConsultaSQL("SELECT" _
                                            & " CosteR,ImpuestosR,Recargo," _
                                            & "Coste,Beneficio,Precio" _
                                            & " FROM Articulos WHERE" _
                                            & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) & "'",
                                            DSCabFacturas)
                                If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                                    ' Each Articulos row matching the code is read. CosteR,
                                    ' ImpuestosR and Recargo come from the row, and Precio is
                                    ' rounded to DecimCompra.
                                    Dim CosteAn, PrecioAn, CosteIvaAn, BeneficioAn, ImpuestosAn, RecargoAn As Double
                                    For Each FilaCabFacturas As DataRow In DSCabFacturas.Tables(0).Rows
                                        CosteAn = ExtraeCampo(FilaCabFacturas.Item("CosteR"), 0, "dd/MM/yy")
                                        ImpuestosAn = ExtraeCampo(FilaCabFacturas.Item("ImpuestosR"), 0, "dd/MM/yy")
                                        RecargoAn = ExtraeCampo(FilaCabFacturas.Item("Recargo"), 0, "dd/MM/yy")
                                        PrecioAn = Round(ExtraeCampo(FilaCabFacturas.Item("Precio"), 0, "dd/MM/yy"), DecimCompra)
                                        ' In this path, the CosteR just read is replaced by the
                                        ' line's unit price from SubItem 6, rounded to
                                        ' DecimCompra, with no discount taken off.
                                        CosteAn = Round(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)), DecimCompra)
                                        ImpuestosAn += RecargoAn
                                        ' The tax rate plus the surcharge is applied to the cost.
                                        ' For example, a cost of 10 with 21 and 5.2 gives 10 ×
                                        ' 1.262 = 12.62 at two decimals.
                                        CosteIvaAn = Round(CosteAn * (1 + ImpuestosAn / 100), DecimCompra)
                                        If CosteAn <> 0 Then
                                            ' Beneficio is the markup of the selling price over
                                            ' the cost, as a percentage: a price of 15 on a cost
                                            ' of 10 gives 100 × (1.5 − 1) = 50. A zero cost stores
                                            ' 0 instead of dividing by zero, which with Double
                                            ' would produce Infinity.
                                            BeneficioAn = 100 * (PrecioAn / CosteAn - 1)
                                        Else
                                            BeneficioAn = 0
                                        End If
                                        ' Only CosteR, Coste and Beneficio are rewritten. The
                                        ' article's selling Precio is left as stored.
                                        EjecutaSQL("UPDATE Articulos SET " _
                                                   & "CosteR='" & Str(CosteAn) _
                                                   & "',Coste='" & Str(CosteIvaAn) _
                                                   & "',Beneficio='" & Str(BeneficioAn) _
                                                   & "' WHERE" _
                                                   & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) & "'", True)
                                    Next
                                End If
                            End If
                        ElseIf VersionTPV = 3 Then
                            ' The packaging row is found by both article code and packaging code
                            ' (SubItem 15).
                            If Len(item.SubItems(12).Text) = 6 And Len(item.SubItems(14).Text) <= 0 Then
                                ConsultaSQL("SELECT" _
                                            & " BaseImpCompra,TipoIvaCompra,RecargoCompra," _
                                            & "BaseImpVenta" _
                                            & " FROM PreciosEnvases WHERE" _
                                            & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) _
                                            & "' and CodEnvase='" & TextoSQL(item.SubItems(15).Text) _
                                            & "'",
                                            DSCabFacturas)
                                ' For each matching packaging row, the stored purchase VAT and
                                ' surcharge rates and the sale base, rounded to DecimCompra, are
                                ' read before the purchase base is recomputed from the line.
                                If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                                    Dim BaseImpCompraAn, BaseImpVentaAn, PrecioIvaCompraAn, TipoIvaCompraAn, BeneficioAn, BeneficioPorAn, RecargoCompraAn As Double
                                    For Each FilaCabFacturas As DataRow In DSCabFacturas.Tables(0).Rows
                                        BaseImpCompraAn = ExtraeCampo(FilaCabFacturas.Item("BaseImpCompra"), 0, "dd/MM/yy")
                                        TipoIvaCompraAn = ExtraeCampo(FilaCabFacturas.Item("TipoIvaCompra"), 0, "dd/MM/yy")
                                        RecargoCompraAn = ExtraeCampo(FilaCabFacturas.Item("RecargoCompra"), 0, "dd/MM/yy")
                                        BaseImpVentaAn = Round(ExtraeCampo(FilaCabFacturas.Item("BaseImpVenta"), 0, "dd/MM/yy"), DecimCompra)
                                        ' The purchase base here is the unit price less both
                                        ' discounts added together as percentages, not compounded.
                                        ' A price of 100 with 10 and 5 gives 100 − 100 × 0.15 =
                                        ' 85.
                                        BaseImpCompraAn = Round(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)) - CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)) * ((CDbl(TextoNumerico(item.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(item.SubItems(8).Text, "0", -1))) / 100), DecimCompra)
                                        ' The surcharge is added to the VAT rate before it is
                                        ' applied, just as the Articulos branch does with
                                        ' ImpuestosR and Recargo.
                                        TipoIvaCompraAn = TipoIvaCompraAn + RecargoCompraAn
                                        PrecioIvaCompraAn = Round(BaseImpCompraAn * (1 + TipoIvaCompraAn / 100), DecimCompra)
                                        ' BeneficioAn is the absolute margin and BeneficioPorAn is
                                        ' the percentage. A sale base of 12 against a purchase
                                        ' base of 8 gives 4 and 100 × (1.5 − 1) = 50.
                                        BeneficioAn = Round(BaseImpVentaAn - BaseImpCompraAn, DecimCompra)
                                        If BaseImpCompraAn <> 0 Then
                                            BeneficioPorAn = 100 * (BaseImpVentaAn / BaseImpCompraAn - 1)
                                        Else
                                            BeneficioPorAn = 0
                                        End If
                                        ' This writes the recomputed purchase base, its price with
                                        ' VAT and both margins back to the same article and
                                        ' packaging pair that was read.
                                        EjecutaSQL("UPDATE PreciosEnvases SET " _
                                                   & "BaseImpCompra='" & Str(BaseImpCompraAn) _
                                                   & "',PrecioIvaCompra='" & Str(PrecioIvaCompraAn) _
                                                   & "',Beneficio='" & Str(BeneficioAn) _
                                                   & "',BeneficioPor='" & Str(BeneficioPorAn) _
                                                   & "' WHERE" _
                                                   & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) _
                                                   & "' AND CodEnvase='" & TextoSQL(item.SubItems(15).Text) _
                                                   & "'", True)
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If

                ' The stock update covers every line, not just ticked ones, and only lines that
                ' have an article code and no delivery-note reference change stock.
                For i = 0 To Tabla.Items.Count - 1
                    If Tabla.Items(i).SubItems(12).Text <> "" And Tabla.Items(i).SubItems(14).Text = "" Then
                        ' Stock is keyed by article, warehouse, size group, size and packaging.
                        ' isnull maps stored NULLs to '' so that they match the empty grid cells.
                        ConsultaSQL("select * from stock where codarticulo='" & TextoSQL(Tabla.Items(i).SubItems(12).Text) _
                                    & "' and codalmacen='" & TextoSQL(Tabla.Items(i).SubItems(13).Text) _
                                    & "' AND isnull(GrupoTallas,'')='" & TextoSQL(Tabla.Items(i).SubItems(4).Text) _
                                    & "' AND isnull(Talla,'')='" & TextoSQL(Tabla.Items(i).SubItems(5).Text) _
                                    & "' AND isnull(CodEnvase,'')='" & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                    & "' ", DSCabFacturas)
                        ' If no stock row exists, one is inserted with the line quantity.
                        ' Otherwise the quantity is added to the stored amount: 5 in stock plus a
                        ' line of 3 is written as 8.
                        If DSCabFacturas.Tables(0).Rows.Count <= 0 Then
                            Dim cantidad As Double
                            ' The line quantity is parsed with TextoNumerico. The modification
                            ' path below uses an IsNumeric test for the same value instead.
                            cantidad = TextoNumerico(Tabla.Items(i).SubItems(2).Text, "0", -1)
                            EjecutaSQL("insert into stock (codarticulo,codalmacen,GrupoTallas,Talla,CodEnvase,cantidad)values('" & TextoSQL(Tabla.Items(i).SubItems(12).Text) _
                                       & "','" & TextoSQL(Tabla.Items(i).SubItems(13).Text) _
                                       & "','" & TextoSQL(Tabla.Items(i).SubItems(4).Text) _
                                       & "','" & TextoSQL(Tabla.Items(i).SubItems(5).Text) _
                                       & "','" & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                       & "','" & Str(cantidad) & "')", True)
                        Else
                            Dim cantidad As Double
                            cantidad = ExtraeCampo(DSCabFacturas.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + CDbl(TextoNumerico(Tabla.Items(i).SubItems(2).Text, "0", -1))
                            EjecutaSQL("update stock set cantidad='" & Str(cantidad) _
                                       & "' where codarticulo='" & TextoSQL(Tabla.Items(i).SubItems(12).Text) _
                                       & "' and codalmacen='" & TextoSQL(Tabla.Items(i).SubItems(13).Text) _
                                       & "' AND isnull(GrupoTallas,'')='" & TextoSQL(Tabla.Items(i).SubItems(4).Text) _
                                       & "' AND isnull(Talla,'')='" & TextoSQL(Tabla.Items(i).SubItems(5).Text) _
                                       & "' AND isnull(CodEnvase,'')='" & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                       & "'", True)
                        End If
                        ' The scratch dataset is cleared after each line so the next lookup's row
                        ' count reflects only that line's query.
                        DSCabFacturas.Clear()
                    End If
                Next
                ' Storing the key shown in the Tags routes the next call of Guardar to the
                ' modification path. It also lets that path find this record even if the series or
                ' code is edited later.
                cmbSerie.Tag = cmbSerie.Text
                txtCodigo.Tag = txtCodigo.Text
                btnMod.Enabled = True
                Bloquear()
                MDIGestion.CambiarNombreForm(Me, "Factura de Proveedor " & "'" & cmbSerie.Text & txtCodigo.Text & "'")
            Catch ex As Exception
                ' The rollback has its own Try. A SqlTransaction reports Connection as Nothing
                ' once it has been committed or rolled back, so a failure during the post-commit
                ' price or stock work makes Rollback throw without the secondary message box
                ' appearing.
                Try
                    sqlTran.Rollback("Transaccion")
                Catch ex2 As Exception
                    If Not sqlTran.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                ' The user sees the original error, and the Tags are not updated on this route, so
                ' the form stays on its current path.
                MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine _
                       & "No se han podido Guardar los datos referentes a esta factura de proveedor", _
                       MsgBoxStyle.Critical)
                Exit Sub
            Finally
                ' Finally runs even after the Exit Sub in the Catch block. Closing a SqlConnection
                ' that is already closed does not throw.
                Conexion.Close()
            End Try
        Else
            ' Se va a modificar el registro      
            DSCabFacturas = New DataSet()
            ' The stored record is located by the old key kept in the Tags, not by what the
            ' controls now show.
            ConsultaSQL("SELECT Codigo FROM FacturasPro  WHERE " _
                         & "Serie='" & TextoSQL(cmbSerie.Tag) & "' AND " _
                         & "Codigo='" & TextoSQL(txtCodigo.Tag) & "'", DSCabFacturas)
            ' The modification proceeds only when that old record exists. The scratch dataset is
            ' cleared before the transaction starts.
            If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                DSCabFacturas.Clear()
                Dim Comanda As SqlCommand = Conexion.CreateCommand
                Dim sqlTran As SqlTransaction
                'SE INICIA LA TRANSACCION
                Conexion.Open()
                ' The transaction is set up the same way as for an insert: same isolation level,
                ' same name used by the rollback, and the command is bound before any write.
                sqlTran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                'SE INDICA A 'Comanda' QUE SE TRATA DE UNA TRANSACCION
                Comanda.Connection = Conexion
                Comanda.Transaction = sqlTran
                Try
                    ' These two calls run on Comanda, inside sqlTran, so the rollback below also
                    ' restores the stock and the delivery-note marks they change.
                    EliminarStok(Comanda)
                    DesmarcarEntradas(Comanda)
                    Dim CadenaUpdate As String
                    'INSERTO EL REGISTRO EN LA CARPETA SELECIONADA
                    CadenaUpdate = "UPDATE FacturasPro SET " _
                                    & "Serie='" & TextoSQL(cmbSerie.Text) & "', " _
                                    & "Codigo='" & TextoSQL(txtCodigo.Text) & "', " _
                                    & "Fecha='" & Format(dpFecha.Value, "dd/MM/yy") & "', " _
                                    & "FPago='" & cmbFPago.SelectedIndex & "', " _
                                    & "Forma_Pago='" & TextoSQL(lblFPago.Text) & "', " _
                                    & "Proveedor='" & TextoSQL(txtProveedor.Text) & "', " _
                                    & "Factura='" & TextoSQL(txtFactura.Text) & "', " _
                                    & "Importe='" & Str(CDbl(IIf(txtImporte.Text = "", "0", txtImporte.Text))) & "', " _
                                    & "CuotaIVA='" & Str(CDbl(IIf(lblIVA.Text = "", "0", lblIVA.Text))) & "', " _
                                    & "CuotaRecargo='" & Str(CDbl(IIf(lblRecargo.Text = "", "0", lblRecargo.Text))) & "', " _
                                    & "Total='" & Str(CDbl(IIf(lblTotal.Text = "", "0", lblTotal.Text))) & "' " _
                                    & "WHERE Serie='" & TextoSQL(cmbSerie.Tag) _
                                    & "' AND " _
                                    & "Codigo='" & TextoSQL(txtCodigo.Tag) _
                                    & "'"
                    ' The header's SET uses the current series and code, while its WHERE uses the
                    ' Tags, so a changed series or code renames the stored invoice. Unlike the
                    ' insert, CuotaIVA, CuotaRecargo and Total are passed to CDbl as the label
                    ' text, with only an empty label mapped to 0.
                    Comanda.CommandText = CadenaUpdate
                    Comanda.ExecuteNonQuery()
                    ' The old lines are deleted by the old key and then reinserted under the
                    ' current key, indexed 1..n in grid order.
                    CadenaUpdate = "DELETE FROM DetalleFacturasPro WHERE " _
                                    & "Serie='" & TextoSQL(cmbSerie.Tag) _
                                    & "' AND " _
                                    & "Codigo='" & TextoSQL(txtCodigo.Tag) _
                                    & "'"
                    Comanda.CommandText = CadenaUpdate
                    Comanda.ExecuteNonQuery()
                    ' insertar los articulos facturados
                    Dim i As Integer
                    If Tabla.Items.Count > 0 Then
                        For i = 0 To Tabla.Items.Count - 1
                            Dim Clave1(0) As Object
                            Dim Clave3(0) As Object
                            Dim row1 As DataRow = Nothing
                            Dim row3 As DataRow = Nothing
                            ' The VAT lookup by description in SubItem 9 is the same as on insert.
                            ' An unmatched description writes -1 for both rates below.
                            Clave1(0) = Tabla.Items(i).SubItems(9).Text
                            If DSTiposIVA.Tables(0).Rows.Count > 0 Then
                                row1 = DSTiposIVA.Tables(0).Rows.Find(Clave1)
                            End If
                            ' Here the supplier-article lookup runs for every line, and the
                            ' first-line test sits in the condition below rather than around the
                            ' lookup.
                            Clave3(0) = Tabla.Items(i).SubItems(12).Text
                            If DSProveedores.Tables(0).Rows.Count > 0 Then
                                row3 = DSProveedores.Tables(0).Rows.Find(Clave3)
                            End If
                            ' As on insert, only the first line with a given article code is linked.
                            If PrimeraLineaDelArticulo(i) And row3 Is Nothing And Len(lblProveedor.Text) > 0 Then
                                CadenaUpdate = "INSERT INTO ProveedoresArt" & " (CodArticulo, NProveedor)" & " VALUES ('" _
                                              & TextoSQL(Tabla.Items(i).SubItems(12).Text) & "','" _
                                              & TextoSQL(txtProveedor.Text) _
                                              & "')"
                                Comanda.CommandText = CadenaUpdate
                                Comanda.ExecuteNonQuery()
                            End If
                            ' The values are written column by column just as in the insert path,
                            ' but they go under the current series and code.
                            If Not (row1 Is Nothing) Then
                                CadenaUpdate = "INSERT INTO DetalleFacturasPro" & " (Serie,Codigo,Indice,CodigoBarras,Cantidad,Concepto,PrecioUNI,Descuento1,Descuento2,TipoIVA,TipoRecargo,Total,CodArticulo,GrupoTallas,Talla,CodAlmacen,SerieAlbaran,CodAlbaran,CodEnvase)" & " VALUES ('" _
                                                  & TextoSQL(cmbSerie.Text) & "','" _
                                                  & TextoSQL(txtCodigo.Text) & "','" _
                                                  & i + 1 & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(1).Text) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(2).Text), Tabla.Items(i).SubItems(2).Text, "0"))) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(3).Text) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(6).Text), Tabla.Items(i).SubItems(6).Text, "0"))) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(7).Text), Tabla.Items(i).SubItems(7).Text, "0"))) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(8).Text), Tabla.Items(i).SubItems(8).Text, "0"))) & "','" _
                                                  & Str(ExtraeCampo(row1.Item("Valor"), 0, "dd/MM/yy")) & "','" _
                                                  & Str(ExtraeCampo(row1.Item("Recargo"), 0, "dd/MM/yy")) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(10).Text), Tabla.Items(i).SubItems(10).Text, "0"))) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(12).Text) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(4).Text) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(5).Text) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(13).Text) & "','" _
                                                  & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 1, 1)) & "','" _
                                                  & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 2)) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                                  & "')"
                                Comanda.CommandText = CadenaUpdate
                                Comanda.ExecuteNonQuery()
                            Else
                                ' No VAT type matched the description, so TipoIVA and TipoRecargo
                                ' are stored as -1.
                                CadenaUpdate = "INSERT INTO DetalleFacturasPro" & " (Serie,Codigo,Indice,CodigoBarras,Cantidad,Concepto,PrecioUNI,Descuento1,Descuento2,TipoIVA,TipoRecargo,Total,CodArticulo,GrupoTallas,Talla,CodAlmacen,SerieAlbaran,CodAlbaran,CodEnvase)" & " VALUES ('" _
                                                  & TextoSQL(cmbSerie.Text) & "','" _
                                                  & TextoSQL(txtCodigo.Text) & "','" _
                                                  & i + 1 & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(1).Text) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(2).Text), Tabla.Items(i).SubItems(2).Text, "0"))) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(3).Text) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(6).Text), Tabla.Items(i).SubItems(6).Text, "0"))) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(7).Text), Tabla.Items(i).SubItems(7).Text, "0"))) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(8).Text), Tabla.Items(i).SubItems(8).Text, "0"))) & "','" _
                                                  & Str(-1) & "','" _
                                                  & Str(-1) & "','" _
                                                  & Str(CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(10).Text), Tabla.Items(i).SubItems(10).Text, "0"))) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(12).Text) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(4).Text) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(5).Text) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(13).Text) & "','" _
                                                  & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 1, 1)) & "','" _
                                                  & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 2)) & "','" _
                                                  & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                                  & "')"
                                Comanda.CommandText = CadenaUpdate
                                Comanda.ExecuteNonQuery()
                            End If
                            ' As on insert, the delivery-note link is written only when column 14
                            ' is exactly 8 characters long.
                            If Mid(Tabla.Items(i).SubItems(3).Text, 1, 8) = "ALBARAN:" And Len(Tabla.Items(i).SubItems(14).Text) = 8 Then
                                ' The delivery note is pointed at the invoice's current series and
                                ' code, which can differ from the old Tags.
                                CadenaUpdate = "UPDATE " & "Albaranes " & " SET " _
                                    & "SerieFactura='" & TextoSQL(cmbSerie.Text) & "', " _
                                    & "Factura='" & TextoSQL(txtCodigo.Text) & "'" & " WHERE " _
                                    & " Serie='" & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 1, 1)) & "' AND " _
                                    & "CodAlbaran='" & TextoSQL(Mid(Tabla.Items(i).SubItems(14).Text, 2)) & "'"

                                Comanda.CommandText = CadenaUpdate
                                Comanda.ExecuteNonQuery()
                            End If
                        Next
                    End If
                    ' se meten los nuevos vencimientos
                    ' en procesos modificar se borraban directamente, no se pregunta si existen
                    CadenaUpdate = "DELETE FROM VencimCompra WHERE " _
                                      & "Serie='" & TextoSQL(cmbSerie.Tag) _
                                      & "' AND " _
                                      & "NFactura='" & TextoSQL(txtCodigo.Tag) _
                                      & "'"
                    ' Due dates stored under the old key are removed before the grid rows are
                    ' inserted under the current key.
                    Comanda.CommandText = CadenaUpdate
                    Comanda.ExecuteNonQuery()
                    ' The due-date values written are the same as on insert: number, date, amount
                    ' after TextoNumerico, the invoice's payment index and label, and Cobrado '0'.
                    For Each venc In dgVencimientos2.Rows
                        CadenaUpdate = "INSERT INTO VencimCompra" _
                                & " (Serie,NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado)" _
                                & " VALUES ('" _
                                & TextoSQL(cmbSerie.Text) & "','" _
                                & TextoSQL(txtCodigo.Text) & "','" _
                                & TextoSQL(ExtraeCampo(venc.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy")) & "','" _
                                & TextoSQL(ExtraeCampo(venc.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")) & "','" _
                                & cmbFPago.SelectedIndex & "','" _
                                & TextoSQL(lblFPago.Text) & "','" _
                                & Str(CDbl(TextoNumerico(ExtraeCampo(venc.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))) & "','" _
                                & "0" _
                                & "')"
                        Comanda.CommandText = CadenaUpdate
                        Comanda.ExecuteNonQuery()
                    Next
                    ' The commit covers the header, lines, links, due dates and the stock and
                    ' delivery-note changes made by EliminarStok and DesmarcarEntradas. Everything
                    ' below runs outside it.
                    sqlTran.Commit()
                    Conexion.Close()
                    ' para decimales de precios de coste
                    If ConfigTPV.ActualizarPrecios Then
                        ' DecimCompra is resolved as on insert: the last Decimales row read wins,
                        ' or 2 when the table is empty.
                        ConsultaSQL("SELECT * FROM Decimales", DSCabFacturas)
                        Dim DecimCompra As Integer
                        If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                            For Each FilaCabFacturas As DataRow In DSCabFacturas.Tables(0).Rows
                                DecimCompra = ExtraeCampo(FilaCabFacturas.Item("DecimCompra"), 2, "dd/MM/yy")
                            Next
                        Else
                            DecimCompra = 2
                        End If
                        ' The filters are the same as on insert: ticked lines only, a
                        ' six-character article code, no delivery-note reference, and the
                        ' packaging branch only when VersionTPV is 3.
                        For Each item As ListViewItem In Tabla.CheckedItems
                            If Len(item.SubItems(15).Text) <= 0 Then
                                If Len(item.SubItems(12).Text) = 6 And Len(item.SubItems(14).Text) <= 0 Then
                                    ConsultaSQL("SELECT" _
                                                & " CosteR,ImpuestosR,Recargo," _
                                                & "Coste,Beneficio,Precio" _
                                                & " FROM Articulos WHERE" _
                                                & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) & "'",
                                                DSCabFacturas)
                                    If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                                        Dim CosteAn, PrecioAn, CosteIvaAn, BeneficioAn, ImpuestosAn, RecargoAn As Double
                                        For Each FilaCabFacturas As DataRow In DSCabFacturas.Tables(0).Rows
                                            CosteAn = ExtraeCampo(FilaCabFacturas.Item("CosteR"), 0, "dd/MM/yy")
                                            ImpuestosAn = ExtraeCampo(FilaCabFacturas.Item("ImpuestosR"), 0, "dd/MM/yy")
                                            RecargoAn = ExtraeCampo(FilaCabFacturas.Item("Recargo"), 0, "dd/MM/yy")
                                            PrecioAn = Round(ExtraeCampo(FilaCabFacturas.Item("Precio"), 0, "dd/MM/yy"), DecimCompra)
                                            ' In this path, the article cost is the unit price
                                            ' less SubItems 7 and 8 added together as percentages:
                                            ' 100 with 10 and 5 gives 85, which is then rounded to
                                            ' DecimCompra.
                                            CosteAn = Round(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)) - CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)) * ((CDbl(TextoNumerico(item.SubItems(7).Text, "0", -1)) + CDbl(TextoNumerico(item.SubItems(8).Text, "0", -1))) / 100), DecimCompra)
                                            ImpuestosAn += RecargoAn
                                            CosteIvaAn = Round(CosteAn * (1 + ImpuestosAn / 100), DecimCompra)
                                            If CosteAn <> 0 Then
                                                ' This is the markup percentage of the stored Precio
                                                ' over the new cost, with 0 when the cost is 0.
                                                BeneficioAn = 100 * (PrecioAn / CosteAn - 1)
                                            Else
                                                BeneficioAn = 0
                                            End If
                                            EjecutaSQL("UPDATE Articulos SET " _
                                                       & "CosteR='" & Str(CosteAn) _
                                                       & "',Coste='" & Str(CosteIvaAn) _
                                                       & "',Beneficio='" & Str(BeneficioAn) _
                                                       & "' WHERE" _
                                                       & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) & "'", True)
                                        Next
                                    End If
                                End If
                            ElseIf VersionTPV = 3 Then
                                If Len(item.SubItems(12).Text) = 6 And Len(item.SubItems(14).Text) <= 0 Then
                                    ConsultaSQL("SELECT" _
                                                & " BaseImpCompra,TipoIvaCompra,RecargoCompra," _
                                                & "BaseImpVenta" _
                                                & " FROM PreciosEnvases WHERE" _
                                                & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) _
                                                & "' and CodEnvase='" & TextoSQL(item.SubItems(15).Text) _
                                                & "'",
                                                DSCabFacturas)
                                    If DSCabFacturas.Tables(0).Rows.Count > 0 Then
                                        Dim BaseImpCompraAn, BaseImpVentaAn, PrecioIvaCompraAn, TipoIvaCompraAn, BeneficioAn, BeneficioPorAn, RecargoCompraAn As Double
                                        For Each FilaCabFacturas As DataRow In DSCabFacturas.Tables(0).Rows
                                            BaseImpCompraAn = ExtraeCampo(FilaCabFacturas.Item("BaseImpCompra"), 0, "dd/MM/yy")
                                            TipoIvaCompraAn = ExtraeCampo(FilaCabFacturas.Item("TipoIvaCompra"), 0, "dd/MM/yy")
                                            RecargoCompraAn = ExtraeCampo(FilaCabFacturas.Item("RecargoCompra"), 0, "dd/MM/yy")
                                            BaseImpVentaAn = Round(ExtraeCampo(FilaCabFacturas.Item("BaseImpVenta"), 0, "dd/MM/yy"), DecimCompra)
                                            ' In this path, the packaging purchase base is the
                                            ' rounded unit price from SubItem 6 with no discount
                                            ' applied.
                                            BaseImpCompraAn = Round(CDbl(TextoNumerico(item.SubItems(6).Text, "0", -1)), DecimCompra)
                                            TipoIvaCompraAn = TipoIvaCompraAn + RecargoCompraAn
                                            PrecioIvaCompraAn = Round(BaseImpCompraAn * (1 + TipoIvaCompraAn / 100), DecimCompra)
                                            ' The absolute margin and the percentage margin are
                                            ' computed from the same sale base. A zero purchase
                                            ' base stores a percentage of 0.
                                            BeneficioAn = Round(BaseImpVentaAn - BaseImpCompraAn, DecimCompra)
                                            If BaseImpCompraAn <> 0 Then
                                                BeneficioPorAn = 100 * (BaseImpVentaAn / BaseImpCompraAn - 1)
                                            Else
                                                BeneficioPorAn = 0
                                            End If
                                            EjecutaSQL("UPDATE PreciosEnvases SET " _
                                                       & "BaseImpCompra='" & Str(BaseImpCompraAn) _
                                                       & "',PrecioIvaCompra='" & Str(PrecioIvaCompraAn) _
                                                       & "',Beneficio='" & Str(BeneficioAn) _
                                                       & "',BeneficioPor='" & Str(BeneficioPorAn) _
                                                       & "' WHERE" _
                                                       & " CodArticulo='" & TextoSQL(item.SubItems(12).Text) _
                                                       & "' AND CodEnvase='" & TextoSQL(item.SubItems(15).Text) _
                                                       & "'", True)
                                        Next
                                    End If
                                End If
                            End If
                        Next
                    End If
                    ' Stock is re-added for the current lines after EliminarStok took out the old
                    ' ones inside the transaction. This addition is not part of it.
                    For i = 0 To Tabla.Items.Count - 1
                        If Tabla.Items(i).SubItems(12).Text <> "" And Tabla.Items(i).SubItems(14).Text = "" Then
                            ConsultaSQL("select * from stock where codarticulo='" & TextoSQL(Tabla.Items(i).SubItems(12).Text) _
                                        & "' and codalmacen='" & TextoSQL(Tabla.Items(i).SubItems(13).Text) _
                                        & "' AND isnull(GrupoTallas,'')='" & TextoSQL(Tabla.Items(i).SubItems(4).Text) _
                                        & "' AND isnull(Talla,'')='" & TextoSQL(Tabla.Items(i).SubItems(5).Text) _
                                        & "' AND isnull(CodEnvase,'')='" & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                        & "' ", DSCabFacturas)
                            If DSCabFacturas.Tables(0).Rows.Count <= 0 Then
                                Dim cantidad As Double
                                ' A quantity that fails IsNumeric is taken as 0. A numeric string
                                ' is converted implicitly to Double.
                                cantidad = IIf(IsNumeric(Tabla.Items(i).SubItems(2).Text), Tabla.Items(i).SubItems(2).Text, "0")
                                EjecutaSQL("insert into stock (codarticulo,codalmacen,GrupoTallas,Talla,CodEnvase,cantidad)values('" & TextoSQL(Tabla.Items(i).SubItems(12).Text) _
                                           & "','" & TextoSQL(Tabla.Items(i).SubItems(13).Text) _
                                           & "','" & TextoSQL(Tabla.Items(i).SubItems(4).Text) _
                                           & "','" & TextoSQL(Tabla.Items(i).SubItems(5).Text) _
                                           & "','" & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                           & "','" & Str(cantidad) & "')", True)
                            Else
                                Dim cantidad As Double
                                ' The line quantity is added to the stored amount, for example 5 +
                                ' 3 = 8, and the row is matched on the same five fields as the
                                ' lookup.
                                cantidad = ExtraeCampo(DSCabFacturas.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + CDbl(IIf(IsNumeric(Tabla.Items(i).SubItems(2).Text), Tabla.Items(i).SubItems(2).Text, "0"))
                                EjecutaSQL("update stock set cantidad='" & Str(cantidad) _
                                           & "' where codarticulo='" & TextoSQL(Tabla.Items(i).SubItems(12).Text) _
                                           & "' and codalmacen='" & TextoSQL(Tabla.Items(i).SubItems(13).Text) _
                                           & "' AND isnull(GrupoTallas,'')='" & TextoSQL(Tabla.Items(i).SubItems(4).Text) _
                                           & "' AND isnull(Talla,'')='" & TextoSQL(Tabla.Items(i).SubItems(5).Text) _
                                           & "' AND isnull(CodEnvase,'')='" & TextoSQL(Tabla.Items(i).SubItems(15).Text) _
                                           & "'", True)
                            End If
                            DSCabFacturas.Clear()
                        End If
                    Next
                    ' Poner guardada
                    cmbSerie.Tag = cmbSerie.Text
                    ' After the rename, the Tags hold the new key, so a further save targets the
                    ' record under its current series and code.
                    txtCodigo.Tag = txtCodigo.Text
                    btnMod.Enabled = True
                    Bloquear()
                    MDIGestion.CambiarNombreForm(Me, "Factura de Proveedor " & "'" & cmbSerie.Text & txtCodigo.Text & "'")
                Catch ex As Exception
                    Try
                        ' This rollback follows the same pattern as the insert path. A failure
                        ' after the commit makes Rollback throw, and because Connection is Nothing
                        ' by then, only the main error is shown.
                        sqlTran.Rollback("Transaccion")
                    Catch ex2 As Exception
                        If Not sqlTran.Connection Is Nothing Then
                            MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                        End If
                    End Try
                    MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbNewLine _
                           & "No se han podido Guardar los datos referentes a esta factura", _
                           MsgBoxStyle.Critical)
                    Exit Sub
                Finally
                    ' The connection is closed on every exit from the Try, whether it succeeded or
                    ' failed.
                    Conexion.Close()
                End Try
            Else
                ' No stored row matches the key in the Tags, so nothing is written and the form
                ' keeps its data.
                MsgBox("No existe la factura a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote so that a value can sit between quotes in SQL, for example a'b
    ''' becomes a''b. Convert.ToString turns Nothing into an empty string, so a missing Tag yields
    ''' ''.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>True when no earlier line of the table carries the article code of line i.</summary>
    Private Function PrimeraLineaDelArticulo(ByVal i As Integer) As Boolean
        For j As Integer = 0 To i - 1
            If Tabla.Items(j).SubItems(12).Text = Tabla.Items(i).SubItems(12).Text Then Return False
        Next
        Return True
    End Function

End Class
