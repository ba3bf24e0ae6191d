' Saves the invoice being edited in the dialog to SQL Server, after a chain of checks that each
' abort with a message. The checks cover the invoice code (its format, and uniqueness across the
' local Facturas table and the one in the DataBaseTPV2 database), date order against other
' invoices of the same series, the customer, the lines, the totals and the due-date rows. The
' writes then run in one transaction on Conexion: links to a corrected invoice, removal of the
' previous version when ModFactura is set, the header, the detail lines, delivery notes marked as
' invoiced, and the due dates. Only after the commit are stock quantities reduced, the form locked
' and printing offered. ConsultaSQLParam and EjecutaSQLParam bind their extra arguments by
' position to @p0, @p1 and so on, and ConsultaSQLParam replaces the tables of the DataSet it is
' given, so one DataSet can be reused for successive lookups.
Imports System.Data.SqlClient
Imports ModuloComun
Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each failed check shows a message, usually moves focus to the offending control, and returns
    ''' before anything is written. Nothing reaches the database until every check has passed and
    ''' the code has been confirmed free a second time.
    ''' </summary>
    Private Sub Guardar()
        'Los errores se generan en el numero de factura, el num de cliente y los totales
        Dim dsVerifNFactura As New DataSet
        ' Holds the number of the previous due-date row while their sequence is checked.
        Dim demora As Integer
        Dim Fila_Vencim As DataGridViewRow, Fila_Produc As ListViewItem
        Dim myQuery As String
        Dim dsDatos As DataSet
        Dim DataCol() As DataColumn
        'Variables para añadir las cantidades de stock a factura modificada
        Dim cantidad As Double, i As Integer

        ' The UNION removes duplicates, so the count is of distinct invoice codes across both
        ' databases. Ten or more blocks any further save.
        If VersionDemostrativa Then
            ConsultaSQL("SELECT Codigo FROM Facturas UNION SELECT " + DataBaseTPV2 + "..Facturas.Codigo FROM " + DataBaseTPV2 + "..Facturas", dsVerifNFactura)
            If dsVerifNFactura.Tables(0).Rows.Count >= 10 Then
                MsgBox("No se pueden crear mas de 10 facturas en la version demostrativa." & vbCrLf & _
                    "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        'Verificaciones previas
        NFactura = cmbSerie.Text + txtNumero.Text
        ' A fresh DataSet is needed here because the demo query above left its result in the old
        ' one.
        dsVerifNFactura = New DataSet
        ConsultaSQLParam("SELECT Codigo FROM Facturas  WHERE Codigo=@p0 " & _
                  "UNION SELECT " + DataBaseTPV2 + "..Facturas.Codigo FROM " + DataBaseTPV2 + "..Facturas  " & _
                  "WHERE " + DataBaseTPV2 + "..Facturas.Codigo=@p0", dsVerifNFactura, NFactura)
        ' If the typed code already exists, NumeroFactura is called and NFactura is rebuilt from
        ' the controls afterwards, so that it reflects whatever they now hold.
        If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
            NumeroFactura()
            NFactura = cmbSerie.Text + txtNumero.Text
        End If
        ' Or evaluates both sides. A number that is not exactly nine characters long, or a series
        ' that has not been selected, stops the save.
        If Len(txtNumero.Text) <> 9 Or cmbSerie.SelectedIndex < 0 Then
            MsgBox("El Nº de factura no está cumplimentado correctamente, La serie de facturación o el número no son correctos", MsgBoxStyle.Information)
            SetFocus2(Me.txtNumero)
            Exit Sub
        End If
        'Comprobar si la factura es modificada o nueva
        If UtilizaHueco Then
            ' Both sides are compared by date only, so the time part of the picker cannot push an
            ' invoice on the last allowed day out of range.
            If FechaMin.Date > dpFecha.Value.Date Or dpFecha.Value.Date > FechaMax.Date Then
                MsgBox("La fecha de esta factura debe estar entre el " + Format(FechaMin, "dd/MM/yy") + " y el " + Format(FechaMax, "dd/MM/yy") + vbCrLf + _
                       "al estar utilizando un Nº de Factura correspondiente a un hueco." + vbCrLf + _
                       "No se ha podido guardar la factura", MsgBoxStyle.Information)
                SetFocus2(Me.dpFecha)
                Exit Sub
            End If
        ElseIf ModFactura Then
            ' The dates are compared against the sentinel "01/01/00", which is passed as the
            ' default to ExtraeCampo and means that no neighboring invoice was found. FechaInf
            ' ends up as the earliest date of a later invoice, and FechaSup as the latest date of
            ' an earlier one.
            Dim FechaInf, FechaSup, FechaMinTPV, FechaMaxTPV As Date
            ' The first five characters of the code select the series. The rest, from the sixth
            ' character on, is compared as text against the last five characters of each stored
            ' code to find invoices numbered after this one.
            ConsultaSQLParam("SELECT MIN(Fecha) FROM Facturas WHERE LEFT(Codigo,5)=@p0 AND RIGHT(Codigo,5) > @p1", dsVerifNFactura, Mid(NFactura, 1, 5), Mid(NFactura, 6))
            If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
                ' An aggregate query returns a single row, NULL when nothing matches, so this loop
                ' reads one value.
                For Each Fila As DataRow In dsVerifNFactura.Tables(0).Rows
                    FechaInf = ExtraeCampo(Fila.Item(0), "01/01/00", "dd/MM/yy")
                Next
            End If
            ConsultaSQLParam("SELECT MIN(" + DataBaseTPV2 + "..Facturas.Fecha) FROM " + _
                        DataBaseTPV2 + "..Facturas WHERE LEFT(" + DataBaseTPV2 + "..Facturas.Codigo,5)=@p0 AND RIGHT(" + _
                        DataBaseTPV2 + "..Facturas.Codigo,5) > @p1", dsVerifNFactura, Mid(NFactura, 1, 5), Mid(NFactura, 6))
            If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In dsVerifNFactura.Tables(0).Rows
                    FechaMinTPV = ExtraeCampo(Fila.Item(0), "01/01/00", "dd/MM/yy")
                Next
            End If
            ConsultaSQLParam("SELECT MAX(Fecha) FROM Facturas WHERE LEFT(Codigo,5)=@p0 AND RIGHT(Codigo,5) < @p1", dsVerifNFactura, Mid(NFactura, 1, 5), Mid(NFactura, 6))
            If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In dsVerifNFactura.Tables(0).Rows
                    FechaSup = ExtraeCampo(Fila.Item(0), "01/01/00", "dd/MM/yy")
                Next
            End If
            ConsultaSQLParam("SELECT MAX(" + DataBaseTPV2 + "..Facturas.Fecha) FROM " + _
                        DataBaseTPV2 + "..Facturas WHERE LEFT(" + DataBaseTPV2 + "..Facturas.Codigo,5)=@p0 AND RIGHT(" + _
                        DataBaseTPV2 + "..Facturas.Codigo,5) < @p1", dsVerifNFactura, Mid(NFactura, 1, 5), Mid(NFactura, 6))
            If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In dsVerifNFactura.Tables(0).Rows
                    FechaMaxTPV = ExtraeCampo(Fila.Item(0), "01/01/00", "dd/MM/yy")
                Next
            End If
            ' The earliest later date from the second database replaces the local one when it
            ' exists and is earlier, or when no local date was found.
            If FechaMinTPV <> "01/01/00" And (FechaMinTPV < FechaInf Or FechaInf = "01/01/00") Then
                FechaInf = FechaMinTPV
            End If
            ' The later of the two "previous invoice" dates is kept. An unset date is the sentinel
            ' and loses to any real date.
            If FechaMaxTPV > FechaSup Then
                FechaSup = FechaMaxTPV
            End If

            ' Only an earlier invoice exists, so the date must not be before it. The comparison
            ' uses the picker value including its time.
            If FechaInf = "01/01/00" And FechaSup <> "01/01/00" Then
                If FechaSup > Me.dpFecha.Value Then
                    MsgBox("La fecha de la factura debe ser mayor o igual a la de la última factura con fecha " + Format(FechaSup, "dd/MM/yy") + _
                           vbCrLf + "No se ha podido guardar la factura", MsgBoxStyle.Information)
                    Exit Sub
                End If
            ElseIf FechaInf = "01/01/00" Then
                If FechaSup <> "01/01/00" Then
                    If FechaSup > Me.dpFecha.Value Then
                        MsgBox("La fecha de la factura debe ser mayor o igual a la de la última factura con fecha " + Format(FechaSup, "dd/MM/yy") + _
                           vbCrLf + "No se ha podido guardar la factura", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            ElseIf FechaSup = "01/01/00" Then
                ' Only later invoices exist, so the date must not be after the earliest of them.
                If FechaInf < Me.dpFecha.Value.Date Then
                    MsgBox("La fecha de la factura debe ser menor o igual a la factura posterior con fecha " + Format(FechaInf, "dd/MM/yy") + _
                           vbCrLf + "No se ha podido guardar la factura", MsgBoxStyle.Information)
                    Exit Sub
                End If
            ElseIf FechaInf < Me.dpFecha.Value.Date Or FechaSup > Me.dpFecha.Value Then
                MsgBox("La fecha de la factura debe estar entre la fecha " + Format(FechaSup, "dd/MM/yy") + " y la fecha " + Format(FechaInf, "dd/MM/yy") + _
                           vbCrLf + "No se ha podido guardar la factura", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            'si no es modificada
            Dim FechaInf, FechaSup As Date
            ' For a new invoice, the date must not be earlier than the latest date already used in
            ' its series in either database. When the series has no invoices yet, the default is 1
            ' January of the two-digit year taken from characters two and three of the code.
            ConsultaSQLParam("SELECT MAX(Fecha) FROM Facturas WHERE LEFT(Codigo,5)=@p0", dsVerifNFactura, Mid(NFactura, 1, 5))
            If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In dsVerifNFactura.Tables(0).Rows
                    FechaInf = ExtraeCampo(Fila.Item(0), "01/01/" + Mid(NFactura, 2, 2), "dd/MM/yy")
                Next
            End If
            ConsultaSQLParam("SELECT MAX(" + DataBaseTPV2 + "..Facturas.Fecha) FROM " + _
                        DataBaseTPV2 + "..Facturas WHERE LEFT(" + DataBaseTPV2 + "..Facturas.Codigo,5)=@p0", dsVerifNFactura, Mid(NFactura, 1, 5))
            If dsVerifNFactura.Tables(0).Rows.Count > 0 Then
                For Each Fila As DataRow In dsVerifNFactura.Tables(0).Rows
                    FechaSup = ExtraeCampo(Fila.Item(0), "01/01/" + Mid(NFactura, 2, 2), "dd/MM/yy")
                Next
            End If
            If FechaInf > Me.dpFecha.Value Or FechaSup > Me.dpFecha.Value Then
                ' The message reports whichever of the two maxima is later, since that is the one
                ' that actually blocked the save.
                MsgBox("La fecha de la factura debe ser mayor o igual a la de la última factura con fecha " + Format(IIf(FechaSup > FechaInf, FechaSup, FechaInf), "dd/MM/yy") + _
                       vbCrLf + "No se ha podido guardar la factura", MsgBoxStyle.Information)
                SetFocus2(Me.dpFecha)
                Exit Sub
            End If
        End If
        'Fin Verificaciones
        If Len(txtNCliente.Text) <> 5 OrElse Not IsNumeric(txtNCliente.Text) OrElse CLng(txtNCliente.Text + "0") <= 0 Then
            MsgBox("El campo Nº Cliente no está cumplimentado correctamente, el formato es de 5 cifras", MsgBoxStyle.Information)
            SetFocus2(Me.txtNCliente)
            Exit Sub
        End If
        'Verificar si el cliente existe
        dsVerifNFactura = New DataSet
        ' Checks that the customer number exists in the Clientes table.
        ConsultaSQLParam("SELECT NCliente FROM CLientes  WHERE NCliente=@p0", dsVerifNFactura, txtNCliente.Text)
        If dsVerifNFactura.Tables(0).Rows.Count <= 0 Then
            MsgBox("No existe el Nº de cliente introducido en la base de datos, modifíquelo y vuelva a guardar", MsgBoxStyle.Information)
            SetFocus2(Me.txtNCliente)
            Exit Sub
        Else
            ' An empty CIF label is allowed only if the user confirms.
            If lblCIF.Text = "" Then
                If MsgBox("No existe el CIF/NIF del cliente seleccionado. No se debe crear una factura con un cliente sin CIF/NIF." + vbCrLf + _
                            "¿Está seguro de continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    SetFocus2(Me.txtNCliente)
                    Exit Sub
                End If
            End If
        End If

        If Tabla.Items.Count <= 0 Then
            MsgBox("No ha introducido ningún concepto en la factura, debe haber al menos un concepto para poder guardar la factura", MsgBoxStyle.Information)
            SetFocus2(btnAñadir)
            Exit Sub
        End If
        'Verificacion de totales
        If Not IsNumeric(lblBaseImponible.Text) Or Not IsNumeric(lblCuota.Text) Or Not IsNumeric(lblTotalFactura.Text) Then
            MsgBox("los valores de la factura son erroneos compruébelos y vuelva a guardar", MsgBoxStyle.Information)
            Exit Sub
        End If
        'Verificacion de Vencimientos
        dgVencimientos2.EndEdit()
        If dgVencimientos2.Rows.Count <= 0 Then
            MsgBox("No existen vencimientos, no se puede guardar la factura", MsgBoxStyle.Information)
            SetFocus2(Me.dgVencimientos2)
            Exit Sub
        Else
            ' The grid's placeholder new row is skipped here because its error text is not
            ' meaningful.
            For Each Fila_Vencim In Me.dgVencimientos2.Rows
                If Not Fila_Vencim.IsNewRow() Then
                    If Fila_Vencim.ErrorText <> "" Then
                        MsgBox("Atención: Algún vencimiento no está indicado correctamente." + vbCrLf + "Revise los vencimientos marcados", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
            Next
            demora = 0
            ' Due-date numbers must run 1, 2, 3… with no gaps. For example, rows numbered 1, 2, 3
            ' pass, while 1, 3 fails at the second row because 3 is not 1 + 1. A missing number
            ' reads as -1 and also fails.
            For Each Fila_Vencim In Me.dgVencimientos2.Rows
                If ExtraeCampo(Fila_Vencim.Cells(Me.cVencimNumero.Name).Value, -1, "dd/MM/yy") <> demora + 1 Then
                    MsgBox("Los Vencimientos son incorrectos, no se puede guardar la factura", MsgBoxStyle.Information)
                    SetFocus2(Me.dgVencimientos2)
                    Exit Sub
                End If
                demora = ExtraeCampo(Fila_Vencim.Cells(Me.cVencimNumero.Name).Value, -1, "dd/MM/yy")
            Next
        End If
        ' TotalVencimientos refreshes lblTotalVencim before the comparison, so a mismatch with the
        ' invoice total only asks for confirmation and does not block the save.
        TotalVencimientos()
        If CDbl(TextoNumerico(lblTotalVencim.Text, "0", -1)) <> CDbl(TextoNumerico(lblTotalFactura.Text, "0", -1)) Then
            If MsgBox("El total de la suma de vencimientos es distinta del total de la factura, ¿Está seguro de guardar la factura a pesar del descuadre?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        dsDatos = New DataSet
        ' The VAT types are keyed by Descripcion so that each line's VAT description (column 7 of
        ' the list) can be looked up with Rows.Find when the details are inserted.
        ConsultaSQL("SELECT * FROM TiposIVA", dsDatos)
        If dsDatos.Tables(0).Rows.Count > 0 Then
            ' Make a one-column primary key.
            ReDim DataCol(1)
            DataCol(0) = dsDatos.Tables(0).Columns("Descripcion")
            ' Make the Descripcion column the primary key.
            dsDatos.Tables(0).PrimaryKey = DataCol
        Else
            MsgBox("No existen ningún tipo de iva, no se pueden cargar los albaranes", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The code is checked again just before writing, because another user may have saved the
        ' same code while this form was being filled in. A match is allowed when modifying, since
        ' the old version is deleted inside the transaction.
        dsVerifNFactura = New DataSet
        ConsultaSQLParam("SELECT Codigo FROM Facturas  WHERE Codigo=@p0 " & _
                 "UNION SELECT " + DataBaseTPV2 + "..Facturas.Codigo FROM " + DataBaseTPV2 + "..Facturas  " & _
                 "WHERE " + DataBaseTPV2 + "..Facturas.Codigo=@p0", dsVerifNFactura, NFactura)
        'COMIENZO DE LA TRANSACCION DE INSERT PARA GUARDAR EN LA BD LA FACTURA
        If dsVerifNFactura.Tables(0).Rows.Count <= 0 Or ModFactura Then
            dsVerifNFactura.Clear()
            If ModFactura Then
                ' AñadirStock runs before the connection is opened and outside the transaction. It
                ' is not undone if the transaction later rolls back.
                AñadirStock(NFactura)
            End If
            Dim comand As SqlCommand
            comand = Conexion.CreateCommand
            Conexion.Open()
            Dim myTrans As SqlTransaction
            Dim Confirmada As Boolean = False
            ' The transaction is named "Transaccion" so that the Rollback below can refer to it by
            ' the same name. Every command in the Try block must carry myTrans, or SQL Server
            ' rejects it on a connection that has a pending transaction.
            myTrans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            comand.Connection = Conexion
            comand.Transaction = myTrans
            Try
                ' A non-empty txtFacturaRec marks this invoice as correcting another one. The
                ' corrected invoice's FacRectificativa field is pointed at NFactura.
                If txtFacturaRec.Text <> "" Then
                    'Si es factura rectificativa
                    If ModFactura Then
                        'Quitar el código de la factura rectificativa de todas aquellas que lo tuviesen, para no duplicarlo en facturas que ya
                        'fuesen rectificativas y se le cambiase la que rectifica
                        myQuery = "UPDATE Facturas SET FacRectificativa='' WHERE FacRectificativa=@Codigo"
                        comand.CommandText = myQuery
                        comand.Parameters.Clear()
                        comand.Parameters.AddWithValue("@Codigo", txtNumero.Tag & "")
                        comand.ExecuteNonQuery()
                    End If
                    'Modificar el indicador de la factura
                    myQuery = "UPDATE Facturas SET FacRectificativa=@NFactura WHERE Codigo=@Codigo"
                    comand.CommandText = myQuery
                    comand.Parameters.Clear()
                    comand.Parameters.AddWithValue("@NFactura", NFactura)
                    comand.Parameters.AddWithValue("@Codigo", txtFacturaRec.Text)
                    comand.ExecuteNonQuery()
                End If
                ' When modifying, the header and lines are deleted under the old code and then
                ' inserted again under NFactura. This lets a modified invoice change its code.
                If ModFactura Then
                    'Borrar la factura 
                    myQuery = "DELETE FROM Facturas WHERE Codigo=@Codigo"
                    comand.CommandText = myQuery
                    comand.Parameters.Clear()
                    comand.Parameters.AddWithValue("@Codigo", txtNumero.Tag & "")
                    comand.ExecuteNonQuery()
                    'Borrar los conceptos de la factura
                    myQuery = "DELETE FROM DetalleFacturas WHERE Codigo=@Codigo"
                    comand.CommandText = myQuery
                    comand.Parameters.Clear()
                    comand.Parameters.AddWithValue("@Codigo", txtNumero.Tag & "")
                    comand.ExecuteNonQuery()
                End If
                'Insertar la factura eN la tabla de facturas                    
                myQuery = "INSERT INTO Facturas (Codigo,Cliente,Fecha,FPago,Forma_Pago,Entidad,Oficina,DC,Cuenta,Cobrada,Observaciones," & _
                    "FacRectificada,BaseImponible,CuotaIVA,Total,Descuento,ConDescuento,CuotaRetension) VALUES (@Codigo,@Cliente,@Fecha,@FPago," & _
                    "@Forma_Pago,@Entidad,@Oficina,@DC,@Cuenta,@Cobrada,@Observaciones,@FacRectificada,@BaseImponible,@CuotaIVA,@Total," & _
                    "@Descuento,@ConDescuento,@CuotaRetension)"
                comand.CommandText = myQuery
                comand.Parameters.Clear()
                comand.Parameters.AddWithValue("@Codigo", NFactura)
                comand.Parameters.AddWithValue("@Cliente", txtNCliente.Text)
                ' The date is stored as dd/MM/yy text, the same format used when reading dates
                ' back.
                comand.Parameters.AddWithValue("@Fecha", Format(dpFecha.Value, "dd/MM/yy"))
                comand.Parameters.AddWithValue("@FPago", CStr(cmbFPago.SelectedIndex))
                comand.Parameters.AddWithValue("@Forma_Pago", lblFPago.Text)
                comand.Parameters.AddWithValue("@Entidad", txtEntidad.Text)
                comand.Parameters.AddWithValue("@Oficina", txtOficina.Text)
                comand.Parameters.AddWithValue("@DC", txtDC.Text)
                comand.Parameters.AddWithValue("@Cuenta", txtCuenta.Text)
                comand.Parameters.AddWithValue("@Cobrada", "No")
                comand.Parameters.AddWithValue("@Observaciones", txtObservaciones.Text)
                comand.Parameters.AddWithValue("@FacRectificada", txtFacturaRec.Text)
                ' Str always writes a period as the decimal separator, whatever the regional
                ' settings, so amounts shown with a comma are stored with a period. The retention
                ' amount gets the same result through Replace.
                comand.Parameters.AddWithValue("@BaseImponible", Str(CDbl(TextoNumerico(lblBaseImponible.Text, "0", -1))))
                comand.Parameters.AddWithValue("@CuotaIVA", Str(CDbl(TextoNumerico(lblCuota.Text, "0", -1))))
                comand.Parameters.AddWithValue("@Total", Str(CDbl(TextoNumerico(lblTotalFactura.Text, "0", -1))))
                comand.Parameters.AddWithValue("@Descuento", Str(CDbl(TextoNumerico(txtDescuento.Text, "0", -1))))
                comand.Parameters.AddWithValue("@ConDescuento", IIf(ckDescuento.Checked, "1", "0"))
                comand.Parameters.AddWithValue("@CuotaRetension", Replace(lbCuotaRecargo.Text, ",", "."))
                comand.ExecuteNonQuery()

                ' Line numbers (Indice) start at 1 and follow the order of the list view.
                i = 1
                For Each Fila_Produc In Tabla.Items
                    Dim Valor As Double = 0.0
                    Dim Recargo As Double = 0.0
                    Dim FilaPorc As DataRow
                    Dim Articulo(0) As Object
                    ' List columns used below: 0 is the reference, 1 the quantity, 2 the concept,
                    ' 3 the size, 4 the price, 5 the discount, 6 the amount, 7 the VAT
                    ' description, 8 the total, 9 the article, 10 the size group, 11 the warehouse
                    ' and 12 the container.
                    Articulo(0) = Fila_Produc.SubItems(7).Text
                    If dsDatos.Tables(0).Rows.Count > 0 Then
                        FilaPorc = dsDatos.Tables(0).Rows.Find(Articulo)
                    End If
                    ' A line whose VAT description is not among the types keeps a rate and
                    ' surcharge of 0.
                    If Not FilaPorc Is Nothing Then
                        Valor = ExtraeCampo(FilaPorc("Valor"), 0, "dd/MM/yy")
                        Recargo = ExtraeCampo(FilaPorc("Recargo"), 0, "dd/MM/yy")
                    End If
                    'Inserta los datos de la factura en la tabla DetalleFacturas
                    myQuery = "INSERT INTO DetalleFacturas (Codigo,Indice,CodigoRef,Cantidad,Concepto,Precio,Descuento,Importe,TipoIva,Recargo,Total," & _
                        "CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase) VALUES (@Codigo,@Indice,@CodigoRef,@Cantidad,@Concepto,@Precio," & _
                        "@Descuento,@Importe,@TipoIva,@Recargo,@Total,@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase)"
                    comand.CommandText = myQuery
                    comand.Parameters.Clear()
                    comand.Parameters.AddWithValue("@Codigo", NFactura)
                    comand.Parameters.AddWithValue("@Indice", CStr(i))
                    comand.Parameters.AddWithValue("@CodigoRef", Fila_Produc.Text)
                    comand.Parameters.AddWithValue("@Cantidad", Str(CDbl(TextoNumerico(Fila_Produc.SubItems(1).Text, "0", -1))))
                    comand.Parameters.AddWithValue("@Concepto", Fila_Produc.SubItems(2).Text)
                    comand.Parameters.AddWithValue("@Precio", Str(CDbl(TextoNumerico(Fila_Produc.SubItems(4).Text, "0", -1))))
                    comand.Parameters.AddWithValue("@Descuento", Str(CDbl(TextoNumerico(Fila_Produc.SubItems(5).Text, "0", -1))))
                    comand.Parameters.AddWithValue("@Importe", Str(CDbl(TextoNumerico(Fila_Produc.SubItems(6).Text, "0", -1))))
                    comand.Parameters.AddWithValue("@TipoIva", Str(Valor))
                    comand.Parameters.AddWithValue("@Recargo", Str(Recargo))
                    comand.Parameters.AddWithValue("@Total", Str(CDbl(TextoNumerico(Fila_Produc.SubItems(8).Text, "0", -1))))
                    comand.Parameters.AddWithValue("@CodArticulo", Fila_Produc.SubItems(9).Text)
                    comand.Parameters.AddWithValue("@CodAlmacen", Fila_Produc.SubItems(11).Text)
                    comand.Parameters.AddWithValue("@GrupoTallas", Fila_Produc.SubItems(10).Text)
                    comand.Parameters.AddWithValue("@Talla", Fila_Produc.SubItems(3).Text)
                    comand.Parameters.AddWithValue("@CodEnvase", Fila_Produc.SubItems(12).Text)
                    comand.ExecuteNonQuery()
                    i += 1
                Next
                ' Only entries of exactly eight characters are treated as delivery-note codes.
                ' Those notes are set to Facturado 'Si' and linked to NFactura.
                For i = 0 To AlbaranesIn.GetLongLength(0) - 1
                    If Len(AlbaranesIn(i)) = 8 Then
                        'Establecer Albaranes facturado en la tabla AlbaranesS como Facturado Si
                        myQuery = "UPDATE AlbaranesS SET Facturado='Si',Factura=@NFactura WHERE Codigo=@Codigo"
                        comand.CommandText = myQuery
                        comand.Parameters.Clear()
                        comand.Parameters.AddWithValue("@NFactura", NFactura)
                        comand.Parameters.AddWithValue("@Codigo", AlbaranesIn(i))
                        comand.ExecuteNonQuery()
                    End If
                Next

                'Borrar la tabla de vencimientos si se está modificando
                If ModFactura Then
                    ' The old due dates are removed under the previous code (the Tag) before the
                    ' current grid rows are inserted under NFactura.
                    myQuery = "DELETE FROM Vencimientos WHERE NFactura=@NFactura"
                    comand.CommandText = myQuery
                    comand.Parameters.Clear()
                    comand.Parameters.AddWithValue("@NFactura", txtNumero.Tag & "")
                    comand.ExecuteNonQuery()
                End If

                For Each Fila_Vencim In dgVencimientos2.Rows
                    myQuery = "INSERT INTO Vencimientos (NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado) VALUES (@NFactura,@Indice,@Fecha,@FPago,@CPago,@Total,@Cobrado)"
                    comand.CommandText = myQuery
                    comand.Parameters.Clear()
                    comand.Parameters.AddWithValue("@NFactura", NFactura)
                    ' The row number entered in the grid becomes Indice, already checked above to
                    ' be consecutive from 1.
                    comand.Parameters.AddWithValue("@Indice", ExtraeCampo(Fila_Vencim.Cells(Me.cVencimNumero.Name).Value, 0, "dd/MM/yy") & "")
                    comand.Parameters.AddWithValue("@Fecha", ExtraeCampo(Fila_Vencim.Cells(Me.cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy") & "")
                    comand.Parameters.AddWithValue("@FPago", CStr(cmbFPago.SelectedIndex))
                    comand.Parameters.AddWithValue("@CPago", lblFPago.Text)
                    comand.Parameters.AddWithValue("@Total", Str(CDbl(TextoNumerico(ExtraeCampo(Fila_Vencim.Cells(Me.cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))))
                    comand.Parameters.AddWithValue("@Cobrado", "0")
                    comand.ExecuteNonQuery()
                    ' For cash payment the user is asked once per due-date row, while the
                    ' transaction is still open. A yes marks that row as collected, using the
                    ' current time as the collection date.
                    If cmbFPago.Text = "Contado" Then
                        If MsgBox("Desea marcar la factura como cobrada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            myQuery = "Update vencimientos set cobrado='1', fechaCobro=@FechaCobro where nfactura=@NFactura and indice=@Indice"
                            comand.CommandText = myQuery
                            comand.Parameters.Clear()
                            comand.Parameters.AddWithValue("@FechaCobro", CStr(Date.Now))
                            comand.Parameters.AddWithValue("@NFactura", NFactura)
                            comand.Parameters.AddWithValue("@Indice", ExtraeCampo(Fila_Vencim.Cells(Me.cVencimNumero.Name).Value, 0, "dd/MM/yy") & "")
                            comand.ExecuteNonQuery()
                        End If
                    End If
                Next
                myTrans.Commit()
                ' Confirmada separates errors after the commit (stock updates, printing) from
                ' errors before it, which must roll back.
                Confirmada = True
                Conexion.Close()
                'Variables de stock usadas para descontar las unidades facturadas
                For Each Fila_Produc In Tabla.Items
                    ' Only lines whose article code is six characters after trimming affect stock.
                    ' The stock row is matched on article, warehouse, size group, size and
                    ' container, with NULLs compared as empty strings.
                    If Len(Trim(Fila_Produc.SubItems(9).Text)) = 6 Then
                        'Descuenta las unidades facturadas en el almacen correspondiente
                        ConsultaSQLParam("select * from stock where codarticulo=@p0 and codalmacen=@p1 and IsNull(GrupoTallas,'')=@p2 and IsNull(Talla,'')=@p3 and IsNull(CodEnvase,'')=@p4", dsVerifNFactura, _
                                    Fila_Produc.SubItems(9).Text, Fila_Produc.SubItems(11).Text, Fila_Produc.SubItems(10).Text, Fila_Produc.SubItems(3).Text, Fila_Produc.SubItems(12).Text)
                        If dsVerifNFactura.Tables(0).Rows.Count = 0 Then
                            ' With no stock row yet, one is created holding the negated quantity.
                            ' A non-numeric quantity counts as 0.
                            cantidad = -1 * CDbl(IIf(IsNumeric(Fila_Produc.SubItems(1).Text), Fila_Produc.SubItems(1).Text, 0))
                            EjecutaSQLParam("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) " & _
                                        "values (@p0,@p1,@p2,@p3,@p4,@p5)", _
                                        Fila_Produc.SubItems(9).Text, Fila_Produc.SubItems(11).Text, Str(cantidad), Fila_Produc.SubItems(10).Text, Fila_Produc.SubItems(3).Text, Fila_Produc.SubItems(12).Text)
                        Else
                            ' Otherwise the invoiced quantity is subtracted from the current one.
                            ' For example, 10 in stock and 3 invoiced leaves 7.
                            cantidad = (dsVerifNFactura.Tables(0).Rows(0)("Cantidad") - CDbl(IIf(IsNumeric(Fila_Produc.SubItems(1).Text), Fila_Produc.SubItems(1).Text, 0)))
                            ' EjecutaSQLParam opens and closes Conexion itself, which works here
                            ' because the connection was closed after the commit. Each stock write
                            ' is separate and outside the transaction.
                            EjecutaSQLParam("update stock set cantidad=@p0 where codarticulo=@p1" & _
                                         " and codalmacen=@p2 and IsNull(GrupoTallas,'')=@p3 and IsNull(Talla,'')=@p4 and IsNull(CodEnvase,'')=@p5", _
                                         Str(cantidad), Fila_Produc.SubItems(9).Text, Fila_Produc.SubItems(11).Text, Fila_Produc.SubItems(10).Text, Fila_Produc.SubItems(3).Text, Fila_Produc.SubItems(12).Text)
                        End If
                        dsVerifNFactura.Clear()
                    End If
                Next
                Bloquear()
                BotonesBloquear()
                Guardada = True
                NumFacturaTPV = Me.NFactura
                ' The Tag now holds the saved code, so a later save with ModFactura deletes and
                ' replaces this version.
                txtNumero.Tag = NFactura
                If Not Me.MdiParent Is Nothing Then
                    MDIGestion.CambiarNombreForm(Me, "Factura Emitida '" & NFactura & "'")
                End If

                Dim imp As Boolean = False
                If MsgBox("¿Desea imprimir la factura?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The result of printing the invoice is passed on to receipt printing.
                    imp = Imprimir(False)
                End If
                If MsgBox("¿Desea imprimir los recibos de la factura?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ImprimirRecibo(imp)
                End If
            Catch ex As Exception
                ' After a commit, only the error is reported. Exit Try skips the rollback, and
                ' Finally still closes the connection.
                If Confirmada Then
                    MsgBox("La factura se ha guardado, pero ha ocurrido el siguiente error: " + ex.Message, MsgBoxStyle.Critical)
                    Exit Try
                End If
                Try
                    myTrans.Rollback("Transaccion")
                Catch ex2 As Exception
                    ' SqlTransaction.Connection is Nothing once the transaction is finished or the
                    ' connection is lost, so a rollback failure is shown only while the connection
                    ' still exists.
                    If Not myTrans.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " + ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                MsgBox("Ha ocurrido el siguiente error guardando en la base de datos: " + ex.Message + vbCrLf + "No se ha podido guardar la factura", MsgBoxStyle.Critical)
            Finally
                ' Closing an already closed SqlConnection does nothing, so this is harmless on
                ' paths that closed it earlier.
                Conexion.Close()
            End Try
        Else
            MsgBox("El Nº de Factura introducido ya se encuentra en el sistema." + vbCrLf + _
                       "Puede que otro usuario haya generado una factura con el mismo código mientras se cumplimentaba esta factura." + vbCrLf + _
                       "No se ha podido guardar", MsgBoxStyle.Information)
            Me.txtNumero.Focus()
        End If
    End Sub

    Private Sub ConsultaSQLParam(ByVal consulta As String, ByVal ds As DataSet, ByVal ParamArray valores() As Object)
        Using cmd As SqlCommand = Conexion.CreateCommand()
            cmd.CommandText = consulta
            For n As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            ds.Tables.Clear()
            Using da As New SqlDataAdapter(cmd)
                da.Fill(ds)
            End Using
        End Using
    End Sub

    Private Sub EjecutaSQLParam(ByVal consulta As String, ByVal ParamArray valores() As Object)
        Using cmd As SqlCommand = Conexion.CreateCommand()
            cmd.CommandText = consulta
            For n As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            Conexion.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                Conexion.Close()
            End Try
        End Using
    End Sub
End Class
