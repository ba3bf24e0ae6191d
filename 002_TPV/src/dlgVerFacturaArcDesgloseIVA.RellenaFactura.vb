' Shows one stored invoice read-only, looked up by the code already placed in lblFactura before
' the form loads. On load, RellenaFactura reads the invoice header and then fills the client,
' payment method, rectified and rectifying invoices, detail lines and due dates from further
' queries, and finally works out the discount in euros. The labels act as shared state: values
' written from the header (client number, payment code, rectified codes, discount flag) and the
' panel visibility set there drive the later queries, so the call order inside RellenaFactura
' matters. Toolbar buttons and shortcut keys close the form or print it.
Partial Public Class dlgVerFacturaArcDesgloseIVA
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Everything is loaded here, so lblFactura.Text must hold the invoice code before the form is
    ''' shown.
    ''' </summary>
    Private Sub dlgVerFactura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cargara la factura pedida
        RellenaFactura()
        lstVencimientos.Focus()
    End Sub
    Private Sub Barra_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        ' Buttons are recognised by their position in the toolbar: index 1 closes and index 3
        ' prints, and any other index does nothing. Reordering or inserting buttons changes which
        ' action runs.
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Imprimir()
        End Select
    End Sub

    
    Private Sub dlgVerFactura_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The control box is turned off again on every resize, so the title-bar buttons stay
        ' hidden and the form is closed through the toolbar or Escape.
        Me.ControlBox = False
    End Sub

    Private Sub RellenaFactura()

        ' ================================================================================================
        ' Leemnos la factura
        ' ================================================================================================
        Dim RsCabecera As DataSet
        Dim RowCabecera As DataRow

        ' Mostramos los datos de Rectificativa solo si el codigo indica que es una factura rectificativa
        If Mid$(lblFactura.Text, 1, 1) = "R" Then
            PanelRectificativa.Visible = True
            FormaPago.Visible = False
        Else
            PanelRectificativa.Visible = False
            FormaPago.Visible = True
        End If
        ' Single quotes are doubled so that a code containing an apostrophe stays inside the SQL
        ' literal. If no row comes back, the header labels keep whatever text they already had.
        Call ConsultaSQL("SELECT * FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo ='" & Replace(lblFactura.Text, "'", "''") & "'", RsCabecera)
        If RsCabecera.Tables(0).Rows.Count > 0 Then
            ' Only the first matching header row is used because of the Exit For below.
            For Each RowCabecera In RsCabecera.Tables(0).Rows
                lblFecha.Text = ExtraeCampo(RowCabecera("Fecha"), , "dd/MM/yy")
                lblNCliente.Text = ExtraeCampo(RowCabecera("Cliente"), , "dd/MM/yy")
                ' A null FPago defaults to 0, and 0 means cash. The label text "Contado" is
                ' compared again on the next line, so changing that literal in one place breaks
                ' the check.
                lblFormaPago.Text = IIf(ExtraeCampo(RowCabecera("FPago"), 0, "dd/MM/yy") = 0, "Contado", "Forma de Pago")
                If lblFormaPago.Text = "Contado" Then
                    PanelFPago.Visible = False
                Else
                    PanelFPago.Visible = True
                    lblFPago.Text = ExtraeCampo(RowCabecera("Forma_Pago"), , "dd/MM/yy")
                End If
                lblEntidad.Text = ExtraeCampo(RowCabecera("Entidad"), , "dd/MM/yy")
                lblOficina.Text = ExtraeCampo(RowCabecera("Oficina"), , "dd/MM/yy")
                lblDC.Text = ExtraeCampo(RowCabecera("DC"), , "dd/MM/yy")
                lblCuenta.Text = ExtraeCampo(RowCabecera("Cuenta"), , "dd/MM/yy")
                lblObservaciones.Text = ExtraeCampo(RowCabecera("Observaciones"), , "dd/MM/yy")
                lblFacturaRec.Text = ExtraeCampo(RowCabecera("FacRectificada"), , "dd/MM/yy")
                lblFacturaRec2.Text = ExtraeCampo(RowCabecera("FacRectificativa"), , "dd/MM/yy")
                lblBaseImponible.Text = ExtraeCampo(RowCabecera("BaseImponible"), , "dd/MM/yy")
                lblCuotaIVA.Text = ExtraeCampo(RowCabecera("CuotaIVA"), , "dd/MM/yy")
                lblTotal.Text = ExtraeCampo(RowCabecera("Total"), , "dd/MM/yy")
                lblDescuento.Text = ExtraeCampo(RowCabecera("Descuento"), , "dd/MM/yy")
                ' A null ConDescuento counts as False. The checkbox also decides the column widths
                ' in Encabezado, so it has to be set before RellenaConceptos runs.
                ckDescuento.Checked = ExtraeCampo(RowCabecera("ConDescuento"), False, "dd/MM/yy")
                PanelDescuento.Visible = ckDescuento.Checked
                Exit For
            Next
        End If


        ' Datos del cliente
        Call RellenaCLiente()

        ' Descripcion de la forma de pago
        Call RellenaFPago()

        ' Si tiene datos de factura rectificada, los mostracemos
        Call RellenaRectificada()

        ' Si tiene datos de Factura Rectificativa
        If lblFacturaRec2.Text <> "" Then
            ' The panel is shown only when the header named a rectifying invoice.
            ' RellenaRectificativa repeats the same non-empty test.
            Call RellenaRectificativa()
            Me.PanelRectificativa2.Visible = True
        End If


        ' Si tiene registros en la tabla detalles (entonces tambien tendra encabezado)
        '  cargamos todo el detalle para visualizarlo
        Call RellenaConceptos()

        ' Rellenamos los datos de los vemcimientos
        Call RellenaVencimientos()

        ' Rellenamos la tabla con los datos de detalle agrupados por IVA.
        Call CalcularTabla()

        'Muetra el descuento en euros, como la cantidad resultante de
        'restar al Total de la linea el Total de la factura
        '(buscamos la proporción a partir del porcentaje de desceunto aplicado)
        If TextoNumerico(lblDescuento.Text) <> 100 Then
            lblDescuentoEur.Text = Format(TextoNumerico(lblBaseImponible.Text) * (1 / (1 - (TextoNumerico(lblDescuento.Text) / 100)) - 1), "0.00")
        Else
            'Caso especial: descuento del 100% (es un descuento por agradecimiento o regalo)
            'En ese caso el descuento sera el resultante de sumar los descuentos aplicados en cada linea.
            Dim Descuentos As Double = 0
            ' The code adds the number in sub-item 6 of each row that Tabla holds at this point,
            ' after CalcularTabla has run. In the row layout built by RellenaConceptos, sub-item 6
            ' is the line Importe.
            For Each itmX As ListViewItem In Tabla.Items
                Descuentos += TextoNumerico(itmX.SubItems(6).Text)
            Next
            lblDescuentoEur.Text = Format(Descuentos, "0.00")
        End If

    End Sub

    Private Sub RellenaCLiente()
        Dim RsCliente As New DataSet
        Dim RowCliente As DataRow
        ' The client is found by the number taken from the invoice header. Clientes has no
        ' database prefix, so it is read from the connection's current database. With several
        ' matching rows, the last one's values remain.
        Call ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(lblNCliente.Text, "'", "''") & "'", RsCliente)
        If RsCliente.Tables(0).Rows.Count > 0 Then
            For Each RowCliente In RsCliente.Tables(0).Rows
                lblNombre.Text = ExtraeCampo(RowCliente("Nombre"), , "dd/MM/yy")
                lblCIF.Text = ExtraeCampo(RowCliente("CIF"), , "dd/MM/yy")
                lblCContabilidad.Text = ExtraeCampo(RowCliente("Codigo"), , "dd/MM/yy")
                lblCP.Text = ExtraeCampo(RowCliente("CPostal"), , "dd/MM/yy")
                lblDireccion.Text = ExtraeCampo(RowCliente("Direccion"), , "dd/MM/yy")
                lblPais.Text = ExtraeCampo(RowCliente("Pais"), , "dd/MM/yy")
                lblPoblacion.Text = ExtraeCampo(RowCliente("Poblacion"), , "dd/MM/yy")
                lblProvincia.Text = ExtraeCampo(RowCliente("Provincia"), , "dd/MM/yy")
            Next
        End If



    End Sub

    Private Sub RellenaFPago()
        ' Rectifying invoices hide the payment area, so there is nothing to describe.
        If Me.FormaPago.Visible = False Then Exit Sub
        ' The description is looked up only for non-cash invoices that have a payment code.
        If lblFPago.Text <> "" And PanelFPago.Visible = True Then
            Dim RsFPago As New DataSet
            Dim RowFPago As DataRow
            Call ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", RsFPago)
            If RsFPago.Tables(0).Rows.Count > 0 Then
                ' Every row overwrites the label, so with duplicates the alphabetically last
                ' description is the one shown.
                For Each RowFPago In RsFPago.Tables(0).Rows
                    lblDescripcion.Text = (ExtraeCampo(RowFPago(0), , "dd/MM/yy"))
                Next
            End If
        End If
    End Sub

    Private Sub RellenaRectificada()
        ' This runs only for rectifying invoices that name the invoice they rectify.
        If lblFacturaRec.Text <> "" And PanelRectificativa.Visible = True Then
            Dim RsRec As New DataSet
            Dim RowRec As DataRow
            ' Columns are read back by position (0 to 4), so their order in this SELECT must match
            ' the assignments below.
            Call ConsultaSQL("SELECT " & DataBaseTPV2 & "..Facturas.Fecha," & DataBaseTPV2 & "..Facturas.BaseImponible," & DataBaseTPV2 & "..Facturas.IVA," & DataBaseTPV2 & "..Facturas.CuotaIVA," & DataBaseTPV2 & "..Facturas.Total FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & Replace(lblFacturaRec.Text, "'", "''") & "'", RsRec)
            If RsRec.Tables(0).Rows.Count > 0 Then
                For Each RowRec In RsRec.Tables(0).Rows
                    lblFechaRec.Text = ExtraeCampo(RowRec(0), , "dd/MM/yy")
                    lblBaseRec.Text = ExtraeCampo(RowRec(1), , "dd/MM/yy")
                    lblTipoIVARec.Text = ExtraeCampo(RowRec(2), , "dd/MM/yy")
                    lblCuotaRec.Text = ExtraeCampo(RowRec(3), , "dd/MM/yy")
                    lblTotalRec.Text = ExtraeCampo(RowRec(4), , "dd/MM/yy")
                Next
            End If
        End If
    End Sub

    Private Sub RellenaRectificativa()
        ' Unlike RellenaRectificada, this does not check any panel visibility. The caller makes
        ' the panel visible afterwards.
        If lblFacturaRec2.Text <> "" Then
            Dim RsRec As New DataSet
            Dim RowRec As DataRow
            Call ConsultaSQL("SELECT " & DataBaseTPV2 & "..Facturas.Fecha," & DataBaseTPV2 & "..Facturas.BaseImponible," & DataBaseTPV2 & "..Facturas.IVA," & DataBaseTPV2 & "..Facturas.CuotaIVA," & DataBaseTPV2 & "..Facturas.Total FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & Replace(lblFacturaRec2.Text, "'", "''") & "'", RsRec)
            If RsRec.Tables(0).Rows.Count > 0 Then
                For Each RowRec In RsRec.Tables(0).Rows
                    lblFechaRec2.Text = ExtraeCampo(RowRec(0), , "dd/MM/yy")
                    lblBaseRec2.Text = ExtraeCampo(RowRec(1), , "dd/MM/yy")
                    lblTipoIVARec2.Text = ExtraeCampo(RowRec(2), , "dd/MM/yy")
                    lblCuotaIVARec2.Text = ExtraeCampo(RowRec(3), , "dd/MM/yy")
                    lblTotalRec2.Text = ExtraeCampo(RowRec(4), , "dd/MM/yy")
                Next
            End If
        End If
    End Sub
    Private Sub RellenaConceptos()
        Dim RsDet As New DataSet
        Dim RowDet As DataRow
        ' The list is emptied and the column widths are set before any rows are added.
        Tabla.Items.Clear()
        Call Encabezado()

        ' The LEFT JOIN keeps lines that have no matching VAT type, which leaves their TipoIva
        ' blank. A null Recargo is matched as 0. Ordering by Indice keeps lines in their entered
        ' order.
        Call ConsultaSQL("SELECT " & DataBaseTPV2 & "..DetalleFacturas.CodigoRef," & DataBaseTPV2 & "..DetalleFacturas.Cantidad as Cantidad," & DataBaseTPV2 & "..DetalleFacturas.Concepto as Concepto," & DataBaseTPV2 & "..DetalleFacturas.Precio as Precio," & DataBaseTPV2 & "..DetalleFacturas.Descuento as Descuento," & DataBaseTPV2 & "..DetalleFacturas.Importe as Importe," & DataBaseTPV2 & "..DetalleFacturas.Talla as Talla,TiposIVA.Descripcion as TipoIva," & DataBaseTPV2 & "..DetalleFacturas.Total as Total FROM " & DataBaseTPV2 & "..DetalleFacturas LEFT OUTER JOIN TiposIVA ON " & DataBaseTPV2 & "..DetalleFacturas.TipoIVA=TiposIVA.Valor AND isnull(" & DataBaseTPV2 & "..DetalleFacturas.Recargo,0)=TiposIVA.Recargo WHERE " & DataBaseTPV2 & "..DetalleFacturas.Codigo = '" & Replace(lblFactura.Text, "'", "''") & "' ORDER BY " & DataBaseTPV2 & "..DetalleFacturas.Indice", RsDet)
        If RsDet.Tables(0).Rows.Count > 0 Then

            For Each RowDet In RsDet.Tables(0).Rows
                ' The order of the sub-items fixes the column indexes: 0 code, 1 quantity, 2
                ' concept, 3 size, 4 price, 5 discount, 6 amount, 7 VAT type, 8 total. Other code
                ' reads columns by these numbers.
                With Tabla.Items.Add(CStr(ExtraeCampo(RowDet("CodigoRef"), , "dd/MM/yy")))                  'Codigo
                    .SubItems.Add(ExtraeCampo(RowDet("Cantidad"), , "dd/MM/yy"))                            'Cantidad
                    .SubItems.Add(ExtraeCampo(RowDet("Concepto"), , "dd/MM/yy"))                            'Concepto
                    .SubItems.Add(ExtraeCampo(RowDet("Talla"), , "dd/MM/yy"))                               'Talla
                    ' Missing or non-numeric values become "0" before formatting, so CDbl does not
                    ' fail on empty fields.
                    .SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(RowDet("Precio"), , "dd/MM/yy"), "0")), DecimVenta))                 'Precio
                    .SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(RowDet("Descuento"), , "dd/MM/yy"), "0")), "#########0.00")) 'Descuento
                    .SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(RowDet("Importe"), , "dd/MM/yy"), "0")), DecimVenta))               'Importe
                    .SubItems.Add(ExtraeCampo(RowDet("TipoIva"), , "dd/MM/yy"))                             'Tipo IVA
                    .SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(RowDet("Total"), , "dd/MM/yy"), "0")), DecimVenta))                 'Total
                End With
            Next

        End If

    End Sub


    Private Sub RellenaVencimientos()

        ' Rellenamos los datos de los vemcimientos
        Dim RsVenc As New DataSet
        ' cont is the index of the item just appended. This holds only if lstVencimientos starts
        ' empty, because items are added in order from index 0.
        Dim cont As Integer
        Dim RowVenc As DataRow
        Call ConsultaSQL("SELECT " & DataBaseTPV2 & "..Vencimientos.Indice as Indice," & DataBaseTPV2 & "..Vencimientos.Fecha as Fecha," & DataBaseTPV2 & "..Vencimientos.Total as Total," & DataBaseTPV2 & "..Vencimientos.Cobrado as Cobrado FROM " & DataBaseTPV2 & "..Vencimientos WHERE " & DataBaseTPV2 & "..Vencimientos.NFactura = '" & Replace(lblFactura.Text, "'", "''") & "'", RsVenc)

        If RsVenc.Tables(0).Rows.Count > 0 Then
            cont = 0
            For Each RowVenc In RsVenc.Tables(0).Rows
                lstVencimientos.Items.Add(ExtraeCampo(RowVenc("Indice"), , "dd/MM/yy"))
                lstVencimientos.Items(cont).SubItems.Add(ExtraeCampo(RowVenc("Fecha"), , "dd/MM/yy"))
                lstVencimientos.Items(cont).SubItems.Add(Format(ExtraeCampo(RowVenc("Total"), 0, "dd/MM/yy"), "0.00"))
                ' A null Cobrado is treated as False and shown as "No".
                lstVencimientos.Items(cont).SubItems.Add(IIf(ExtraeCampo(RowVenc("Cobrado"), False, "dd/MM/yy"), "Si", "No"))
                cont += 1

            Next
        End If
    End Sub


    Private Sub Encabezado()

        ' Column 5 (discount) is shown only for invoices with a discount, and column 3 (size) only
        ' when VersionTPV is 2. The concept column takes up the freed space, so every case totals
        ' 485: 380+55+50, 430+55, 435+50, or 485 alone.
        If ckDescuento.Checked Then
            If VersionTPV = 2 Then
                Tabla.Columns(2).Width = 380
                Tabla.Columns(5).Width = 55
                Tabla.Columns(3).Width = 50
            Else
                Tabla.Columns(2).Width = 430
                Tabla.Columns(5).Width = 55
                Tabla.Columns(3).Width = 0
            End If
        Else
            If VersionTPV = 2 Then
                Tabla.Columns(2).Width = 435
                Tabla.Columns(5).Width = 0
                Tabla.Columns(3).Width = 50
            Else
                Tabla.Columns(2).Width = 485
                Tabla.Columns(5).Width = 0
                Tabla.Columns(3).Width = 0
            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns the description of a VAT rate, or an empty string when the input is empty or no rate
    ''' matches.
    ''' </summary>
    Private Function SeleccionaIVA(ByVal Valor As String) As String
        If Valor = "" Then
            SeleccionaIVA = ""
        Else


            Dim RsIVA As New DataSet
            Dim RowIVA As DataRow

            ' Str always writes a period as the decimal separator, whatever the regional settings.
            ' Every matching row overwrites the result, so the last one wins.
            Call ConsultaSQL("SELECT Descripcion " & _
                             " FROM TiposIVA " & _
                             " WHERE Valor='" & Str(CDbl(TextoNumerico(Valor, "0"))) & "'", RsIVA)
            If RsIVA.Tables(0).Rows.Count > 0 Then
                For Each RowIVA In RsIVA.Tables(0).Rows
                    SeleccionaIVA = ExtraeCampo(RowIVA(0), , "dd/MM/yy")
                Next
            Else
                SeleccionaIVA = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' These shortcuts mirror the toolbar actions.
    ''' </summary>
    Private Sub dlgVerFactura_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        'Teclas rapidas para Cerrar e Imprimir
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F6
                ' Printing by F6 follows the enabled state of btnImprimir, so the shortcut cannot
                ' print when that button is disabled.
                If Me.btnImprimir.Enabled = True Then Imprimir()

        End Select
    End Sub
End Class
