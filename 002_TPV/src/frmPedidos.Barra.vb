' Handles the toolbar of a supplier order form and the actions behind its buttons.
' Barra_ButtonClick maps a button's position to a routine. Nuevo resets the form and gets the next
' order number from AsignarCodigo. Eliminar deletes an order by series and number. Imprimir
' combines the form fields, the list lines and header settings kept in the registry into a report.
' GuardarPreciosNuevos adds PreciosArticulos rows for flagged list lines that have no price row
' yet. The routines share the lstEntradas subitem columns, the Tag values of cmbSerie and
' lbNEntrada, and the connection held in Conexion.
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    Private Sub GuardarPreciosNuevos()
        Dim dsArticulos As New DataSet
        ' Loads every existing price row, with the article's current price; isnull turns a missing
        ' article price into 0.
        ConsultaSQL("SELECT PreciosArticulos.*, isnull(Articulos.PrecioActual,0) as PrecioActual FROM PreciosArticulos LEFT OUTER JOIN Articulos ON PreciosArticulos.CodArticulo=Articulos.CodArticulo", dsArticulos)
        ' The key is set only when rows exist, because Rows.Find on a table without a primary key
        ' throws; the lookup below is guarded by the same check.
        If dsArticulos.Tables(0).Rows.Count > 0 Then
            Dim Llave(2) As DataColumn
            Llave(0) = dsArticulos.Tables(0).Columns("CodArticulo")
            Llave(1) = dsArticulos.Tables(0).Columns("CodPropio")
            dsArticulos.Tables(0).PrimaryKey = Llave
        End If
        Dim i As Integer
        Dim k As Integer
        Dim PrecioActual As Double
        Dim PrecioNuevo As Double
        Dim dr As DataRow = Nothing
        ' The key values must follow the key column order: CodArticulo from subitem 2, then
        ' CodPropio from subitem 17.
        Dim Clave(1) As Object
        Dim Unico As Boolean = True
        Dim cmdAdd As New SqlClient.SqlCommand("", Conexion)
        ' One open connection serves every insert, and Finally closes it even after a
        ' SqlException.
        Conexion.Open()
        Try
            For i = 0 To lstEntradas.Items.Count - 1
                ' Only lines whose subitem 15 is "1" are considered.
                If lstEntradas.Items.Item(i).SubItems(15).Text = "1" Then
                    Unico = True
                    dr = Nothing
                    For k = 0 To i - 1
                        If lstEntradas.Items.Item(k).SubItems(15).Text = "1" And lstEntradas.Items.Item(k).SubItems(2).Text = lstEntradas.Items.Item(i).SubItems(2).Text And lstEntradas.Items.Item(k).SubItems(17).Text = lstEntradas.Items.Item(i).SubItems(17).Text Then
                            Unico = False
                            Exit For
                        End If
                    Next
                    If Unico = True Then
                        Clave(0) = lstEntradas.Items.Item(i).SubItems(2).Text
                        Clave(1) = lstEntradas.Items.Item(i).SubItems(17).Text
                        If dsArticulos.Tables(0).Rows.Count > 0 Then
                            dr = dsArticulos.Tables(0).Rows.Find(Clave)
                        End If
                        ' Only missing pairs are inserted; price rows that already exist are left
                        ' unchanged.
                        If dr Is Nothing Then
                            Dim BaseImponible As Double
                            Dim Beneficio As Double
                            Dim BeneficioPor As Double
                            Dim BaseImponibleCompra As Double
                            Dim PIvaCompra As Double
                            Dim Peso As Double
                            Dim PrecioVenta As Double
                            Dim PVP As Double
                            Dim PVP1 As Double
                            Dim PVP2 As Double
                            Dim PVP3 As Double

                            ' Net purchase price is the subitem 11 price less the subitem 12
                            ' discount percent. For example, 10.00 with a 5 discount gives 9.50.
                            PrecioNuevo = CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(11).Text, "0", -1)) * (1 - CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(12).Text, "0", -1)) / 100)
                            BeneficioPor = CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(18).Text, "0", -1))
                            ' Adds VAT and surcharge percentages. For example, 9.50 with 21 and
                            ' 5.2 gives 9.50 × 1.262 = 11.989.
                            PIvaCompra = PrecioNuevo * (1 + (ValorIVA + ValorRecargo) / 100)
                            BaseImponibleCompra = PrecioNuevo
                            ' Applies the same discount to subitem 10; the result is stored as
                            ' CosteGramo.
                            PrecioActual = CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(10).Text, "0", -1)) * (1 - CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(12).Text, "0", -1)) / 100)
                            Peso = CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(9).Text, "0", -1))
                            ' The sale base is the purchase base plus the margin percent from
                            ' subitem 18. For example, 9.50 at 30 gives 12.35, so Beneficio is
                            ' 2.85.
                            BaseImponible = BaseImponibleCompra * (1 + BeneficioPor / 100)
                            Beneficio = BaseImponible - BaseImponibleCompra

                            ' All four PVP levels get the same sale price from subitem 19.
                            PrecioVenta = CDbl(TextoNumerico(lstEntradas.Items.Item(i).SubItems(19).Text, "0", -1))
                            PVP3 = PrecioVenta
                            PVP2 = PrecioVenta
                            PVP1 = PrecioVenta
                            PVP = PrecioVenta

                            With cmdAdd
                                ' Str always writes a period as the decimal separator, whatever
                                ' the culture. Text fields have their quotes doubled. The sale VAT
                                ' repeats ValorIVA and the sale surcharge is fixed at 0.
                                .CommandText = "INSERT INTO PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso) " & _
                                "VALUES ('" & Replace(lstEntradas.Items.Item(i).SubItems(2).Text, "'", "''") & "','" & Replace(lstEntradas.Items.Item(i).SubItems(16).Text, "'", "''") & "','" & Replace(txtProveedor.Text, "'", "''") & "','" & Replace(lstEntradas.Items.Item(i).SubItems(17).Text, "'", "''") & "','" & Str(PVP3) & "','" & Str(PVP2) & "','" & Str(PVP1) & "','" & Str(PVP) & "','" & Str(ValorIVA) & "','" & Str(0) & "','" & Str(BaseImponible) & "','" & Str(Beneficio) & "','" & Str(BeneficioPor) & "','" & Str(PIvaCompra) & "','" & Str(ValorIVA) & "','" & Str(ValorRecargo) & "','" & Str(BaseImponibleCompra) & "','" & Str(PrecioActual) & "','" & Str(Peso) & "')"
                            End With
                            cmdAdd.ExecuteNonQuery()
                        End If
                    End If
                End If
            Next
        Catch ex As SqlClient.SqlException
            ' A SqlException stops the remaining lines, but rows already inserted stay in the
            ' table.
            MsgBox("Error guardando los datos: " & ex.Message)
        Finally
            Conexion.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Order matters: the form is unlocked and cleared before a new number is assigned, and
    ''' warehouses are reloaded last.
    ''' </summary>
    Public Sub Nuevo()
        Desbloquea()
        Limpiar()
        LimpiarB()
        AsignarCodigo()
        RellenaAlmacen()
        cmbSerie.Focus()
    End Sub

    Public Sub AsignarCodigo()
        Dim dsEntradas As New DataSet, Codigo As String
        ' The order number starts with the two-digit year of dtFecha.
        Codigo = Format(dtFecha.Value, "yy")
        ' The number is recalculated when the series or year prefix differs from the stored Tags,
        ' or when either Tag is empty. Otherwise the remembered series and number are restored.
        If cmbSerie.Text <> cmbSerie.Tag Or Not Codigo = Mid(CStr(lbNEntrada.Tag), 1, 2) Or cmbSerie.Tag = "" Or lbNEntrada.Tag = "" Then
            ' Finds the highest five-digit sequence among orders of this series and year prefix.
            ConsultaSQL("select max(right(CodPedido,5)) from Pedidos WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND LEFT(CodPedido,2)='" & Codigo & "'", dsEntradas)
            ' Adds one to the highest sequence and left-pads it with zeros to five characters. For
            ' example, a highest value of 00042 gives 00043, and with prefix YY the number becomes
            ' YY00043.
            lbNEntrada.Text = RellenaCar(CStr(CDbl(ExtraeCampo(dsEntradas.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy")) + 1), 5, "0")
            lbNEntrada.Text = Codigo & lbNEntrada.Text
        Else
            ' Reselects the series saved in the Tag, matching its text exactly.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(cmbSerie.Tag)
            lbNEntrada.Text = lbNEntrada.Tag
        End If
    End Sub
    Public Sub Modificar()
        Dim ds As DataSet
        ' Stops if no order number is shown; otherwise warehouses are reloaded and the form is
        ' unlocked for editing.
        If EnBlanco(lbNEntrada, "el pedido") Then Exit Sub
        ds = New DataSet
        RellenaAlmacen()
        Desbloquea()
    End Sub
    Public Sub Cancelar()
        ' Asks for confirmation only when a supplier name is shown or lines exist; answering No
        ' leaves the form as it is.
        If Len(lblProveedor.Text) > 0 Or lstEntradas.Items.Count > 0 Then
            If MsgBox("¿Desea cancelar el pedido actual?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        Bloquea()
        Limpiar()
    End Sub
    Private Sub Imprimir()
        ' Opens the header settings key with write access; if it is absent, the key is created
        ' with inactive and empty defaults.
        Dim regImprimir As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura", True)
        If regImprimir Is Nothing Then
            regImprimir = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura")
            regImprimir.SetValue("Cabecera", False)
            regImprimir.SetValue("Logo", False)
            regImprimir.SetValue("RutaImagen", "")
            regImprimir.SetValue("Cabecera1", "")
            regImprimir.SetValue("Cabecera2", "")
            regImprimir.SetValue("Cabecera3", "")
            regImprimir.SetValue("Cabecera4", "")
            regImprimir.SetValue("Cabecera5", "")
            regImprimir.SetValue("Cabecera6", "")
            regImprimir.SetValue("Cabecera7", "")
            regImprimir.SetValue("PiePagina", "")
        End If
        ' Each setting falls back to the GetValue default when its value is missing.
        Dim Cabecera As CabecFac
        Cabecera.Activa = CBool(regImprimir.GetValue("Cabecera", False))
        Cabecera.Logo = CBool(regImprimir.GetValue("Logo", False))
        Cabecera.RutaImagen = CStr(regImprimir.GetValue("RutaImagen", ""))
        Cabecera.Cabecera1 = CStr(regImprimir.GetValue("Cabecera1", ""))
        Cabecera.Cabecera2 = CStr(regImprimir.GetValue("Cabecera2", ""))
        Cabecera.Cabecera3 = CStr(regImprimir.GetValue("Cabecera3", ""))
        Cabecera.Cabecera4 = CStr(regImprimir.GetValue("Cabecera4", ""))
        Cabecera.Cabecera5 = CStr(regImprimir.GetValue("Cabecera5", ""))
        Cabecera.Cabecera6 = CStr(regImprimir.GetValue("Cabecera6", ""))
        Cabecera.Cabecera7 = CStr(regImprimir.GetValue("Cabecera7", ""))
        Cabecera.PiePagina = CStr(regImprimir.GetValue("PiePagina", ""))
        regImprimir.Close()

        ' The report data has one Entrada header row and one DetalleEntrada row per list line;
        ' prices are formatted with the DecimCompra decimal pattern.
        Dim ds As Dataset1 = New Dataset1
        ds.Entrada.AddEntradaRow(cmbSerie.Text, lbNEntrada.Text, "", dtFecha.Value, txtProveedor.Text, lblProveedor.Text, lbTotal.Text, txtObservaciones.Text)
        Dim ilstEntrada As ListViewItem
        For Each ilstEntrada In lstEntradas.Items
            ds.DetalleEntrada.AddDetalleEntradaRow(ilstEntrada.SubItems(0).Text, CDbl(TextoNumerico(ilstEntrada.SubItems(1).Text, "0", -1)), ilstEntrada.SubItems(2).Text, ilstEntrada.SubItems(3).Text, ilstEntrada.SubItems(5).Text, ilstEntrada.SubItems(6).Text, Format(CDbl(TextoNumerico(ilstEntrada.SubItems(11).Text, "0", -1)), "##,###,##" & DecimCompra), TextoNumerico(ilstEntrada.SubItems(11).Text, "0", -1), Format(CDbl(TextoNumerico(ilstEntrada.SubItems(13).Text, "0", -1)), "##,###,##" & DecimCompra))
        Next ilstEntrada
        ' A header row is added only when the header is active. If reading the image fails for any
        ' reason, a one-byte array is used so the header text still prints.
        If Cabecera.Activa = True Then
            Try
                Using fs As New System.IO.FileStream(Cabecera.RutaImagen, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
                    Dim picture(fs.Length) As Byte
                    fs.Read(picture, 0, System.Convert.ToInt32(fs.Length))
                    ds.CabeceraFactura.AddCabeceraFacturaRow(picture, Cabecera.Cabecera1, Cabecera.Cabecera2, Cabecera.Cabecera3, Cabecera.Cabecera4, Cabecera.Cabecera5, Cabecera.Cabecera6, Cabecera.Cabecera7, Cabecera.PiePagina)
                End Using
            Catch ex As Exception
                Dim picture(0) As Byte
                ds.CabeceraFactura.AddCabeceraFacturaRow(picture, Cabecera.Cabecera1, Cabecera.Cabecera2, Cabecera.Cabecera3, Cabecera.Cabecera4, Cabecera.Cabecera5, Cabecera.Cabecera6, Cabecera.Cabecera7, Cabecera.PiePagina)
            End Try

        End If

        ' The report is bound to the filled dataset and shown in a modal print dialog owned by
        ' this form.
        Dim oPedido As New PedidoProveedor
        oPedido.SetDataSource(ds)
        Dim oImprimir As New dlgImprimir
        oImprimir.Owner = Me
        oImprimir.Impresora.ReportSource = oPedido
        oImprimir.Impresora.Refresh()
        oImprimir.ShowDialog()
    End Sub

    Private Sub Barra_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraEnt.ButtonClick
        ' Buttons are matched by position, so inserting or moving a button changes which routine
        ' runs. Positions not listed, such as 0, 2, 8, 10 and 13, do nothing.
        Select Case BarraEnt.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Nuevo()
            Case 4
                Modificar()
            Case 5
                Guardar()
            Case 6
                Cancelar()
            Case 7
                Eliminar()
            Case 9
                Abrir()
            Case 11
                Imprimir()
            Case 12
                ImprimirEtiquetas()
            Case 14
                NuevoArticulo("")
        End Select
    End Sub

    Public Sub Eliminar()
        ' The order header is deleted first, then its lines, as two separate statements; the form
        ' is then cleared.
        If MsgBox("¿Está seguro de eliminar el pedido? " & Chr(13) & Chr(10), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EjecutaSQL("delete from Pedidos where Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND CodPedido='" & Replace(lbNEntrada.Text, "'", "''") & "'", True)
            EjecutaSQL("delete from PedidosLineas where Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND CodPedido='" & Replace(lbNEntrada.Text, "'", "''") & "'", True)
            Limpiar()
            LimpiarB()
        End If
    End Sub
    Public Sub Abrir()
        Dim frmAbrir As New FrmPedidosAbrir
        frmAbrir.Owner = Me
        ' Loads the chosen order only when the dialog returns OK, passing its number and series.
        If frmAbrir.ShowDialog = DialogResult.OK Then
            AbrirPedido(frmAbrir.NPedido, frmAbrir.Serie)
        End If
    End Sub

End Class
