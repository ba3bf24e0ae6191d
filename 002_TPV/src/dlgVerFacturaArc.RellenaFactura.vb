' Displays a stored invoice read-only. On load it looks up the invoice whose code is in
' lblFactura, copies its header fields into labels, then runs follow-up lookups for the customer,
' payment method, linked corrective invoices, line items and due dates. Those follow-up routines
' read the labels and panel visibility set by RellenaFactura, so they only work in the order it
' calls them. Encabezado sizes the line-item columns from the discount checkbox before any rows
' are added. The toolbar offers closing and printing.
Option Strict Off
Option Explicit On
Partial Public Class dlgVerFacturaArc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects lblFactura to hold the invoice code before the form loads. Style is applied first,
    ''' then every label and list is filled, and focus goes to the due-date list.
    ''' </summary>
    Private Sub dlgVerFactura_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaFactura()
        lstVencimientos.Focus()
    End Sub
    Private Sub Barra_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        ' IndexOf is zero-based, so case 1 is the second toolbar button and case 3 the fourth;
        ' other buttons do nothing.
        Select Case Barra.Buttons.IndexOf(eventArgs.Button)
            Case 1
                Me.Close()
            Case 3
                Imprimir()
        End Select
    End Sub
    Private Sub dlgVerFactura_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' ControlBox is reset on every resize, so the title bar never shows the control menu or
        ' its close buttons; the toolbar is the way to close.
        Me.ControlBox = False
    End Sub

    ''' <summary>
    ''' Loads the invoice header first, because later routines test lblFPago, lblFacturaRec,
    ''' lblFacturaRec2, ckDescuento and panel visibility set here.
    ''' </summary>
    Private Sub RellenaFactura()
        Dim Datos As DataSet 'Contiene los datos de la factura
        Dim Fila As DataRow
        Dim cTotal As Double
        Dim Item As ListViewItem

        ' A code starting with "R" marks a corrective invoice. It shows the corrected-invoice
        ' panel instead of the payment section, which makes RellenaFPago exit early and lets
        ' RellenaRectificada run.
        If Mid(Me.lblFactura.Text, 1, 1) = "R" Then
            ' Es una factura Rectificativa
            PanelRectificativa.Visible = True
            FormaPago.Visible = False
        Else
            PanelRectificativa.Visible = False
            FormaPago.Visible = True
        End If
        ' Single quotes in the code are doubled so the value stays inside the SQL string literal.
        ConsultaSQL("SELECT * FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo ='" & Replace(Me.lblFactura.Text, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            ' Only the first matching row is read, because Exit For stops after it. If no row
            ' matches, the labels keep their existing text.
            For Each Fila In Datos.Tables(0).Rows
                Me.lblFecha.Text = ExtraeCampo(Fila.Item("Fecha"))
                Me.lblNCliente.Text = ExtraeCampo(Fila.Item("Cliente"))
                ' A missing or zero FPago defaults to 0 and means cash payment, which hides the
                ' payment-method panel; any other value shows the Forma_Pago code in lblFPago.
                Me.lblFormaPago.Text = IIf(ExtraeCampo(Fila.Item("FPago"), 0) = 0, "Contado", "Forma de Pago")
                If Me.lblFormaPago.Text = "Contado" Then
                    Me.PanelFPago.Visible = False
                Else
                    Me.PanelFPago.Visible = True
                    Me.lblFPago.Text = ExtraeCampo(Fila.Item("Forma_Pago"))
                End If
                Me.lblEntidad.Text = ExtraeCampo(Fila.Item("Entidad"))
                Me.lblOficina.Text = ExtraeCampo(Fila.Item("Oficina"))
                Me.lblDC.Text = ExtraeCampo(Fila.Item("DC"))
                Me.lblCuenta.Text = ExtraeCampo(Fila.Item("Cuenta"))
                Me.lblObservaciones.Text = ExtraeCampo(Fila.Item("Observaciones"))
                Me.lblFacturaRec.Text = ExtraeCampo(Fila.Item("FacRectificada"))
                Me.lblFacturaRec2.Text = ExtraeCampo(Fila.Item("FacRectificativa"))
                Me.lblBaseImponible.Text = ExtraeCampo(Fila.Item("BaseImponible"))
                ' The IVA rate and surcharge are turned into a description through TiposIVA, and a
                ' missing surcharge counts as 0.
                Me.lblTipoIVA.Text = SeleccionaIVA(ExtraeCampo(Fila.Item("IVA")), ExtraeCampo(Fila.Item("Recargo"), 0))
                Me.lblCuotaIVA.Text = ExtraeCampo(Fila.Item("CuotaIVA"))
                Me.lblTipoRetension.Text = SeleccionaRetension(ExtraeCampo(Fila.Item("TipoRetension")))
                Me.lblCuotaRetension.Text = Format(ExtraeCampo(Fila.Item("CuotaRetension"), 0), "0.00")
                Me.lblTotal.Text = ExtraeCampo(Fila.Item("Total"))
                Me.lblDescuento.Text = ExtraeCampo(Fila.Item("Descuento"))
                ' ConDescuento defaults to False when missing; the checkbox drives both the
                ' discount panel and the column layout in Encabezado.
                Me.ckDescuento.Checked = ExtraeCampo(Fila.Item("ConDescuento"), False)
                Me.PanelDescuento.Visible = Me.ckDescuento.Checked
                Exit For
            Next
        End If
        RellenaCLiente()
        RellenaFPago()
        RellenaRectificada()
        ' The second corrective panel is shown only when this invoice names another invoice that
        ' corrects it.
        If Me.lblFacturaRec2.Text <> "" Then
            RellenaRectificativa()
            PanelRectificativa2.Visible = True
        End If

        ' RellenaConceptos must follow the header load because Encabezado reads ckDescuento.
        RellenaConceptos()
        RellenaVencimientos()
        ' The base is taken as the already-discounted amount, so the discount in euros is base ×
        ' (1/(1 − d/100) − 1). For example, base 90 with d = 10 gives 90 × (1/0.9 − 1) = 10.00. At
        ' d = 100 that divisor would be zero, so the else branch instead sums subitem 6 (Importe)
        ' of every line.
        If TextoNumerico(lblDescuento.Text, "0") <> 100 Then
            lblDescuentoEur.Text = Format(TextoNumerico(lblBaseImponible.Text, "0") * (1 / (1 - TextoNumerico(lblDescuento.Text, "0") / 100) - 1), "0.00")
        Else
            cTotal = 0
            For Each Item In Tabla.Items
                cTotal = cTotal + TextoNumerico(Item.SubItems(6).Text)
            Next Item
            lblDescuentoEur.Text = Format(cTotal, "0.00")
        End If
    End Sub
    Private Sub RellenaCLiente()
        Dim Datos As New DataSet
        Dim Fila As DataRow
        ' Every matching customer row overwrites the labels, so the last row returned wins.
        ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(Me.lblNCliente.Text, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila In Datos.Tables(0).Rows
                Me.lblNombre.Text = ExtraeCampo(Fila.Item("Nombre"))
                Me.lblCIF.Text = ExtraeCampo(Fila.Item("CIF"))
                Me.lblCContabilidad.Text = ExtraeCampo(Fila.Item("Codigo"))
                Me.lblCP.Text = ExtraeCampo(Fila.Item("CPostal"))
                Me.lblDireccion.Text = ExtraeCampo(Fila.Item("Direccion"))
                Me.lblPais.Text = ExtraeCampo(Fila.Item("Pais"))
                Me.lblPoblacion.Text = ExtraeCampo(Fila.Item("Poblacion"))
                Me.lblProvincia.Text = ExtraeCampo(Fila.Item("Provincia"))
            Next
        End If
    End Sub
    Private Sub RellenaFPago()
        Dim Datos As DataSet
        Dim Fila As DataRow
        ' Corrective invoices hide FormaPago and cash invoices hide PanelFPago, so the description
        ' is fetched only for non-corrective invoices with a payment code.
        If Me.FormaPago.Visible = False Then Exit Sub
        If Me.lblFPago.Text <> "" And Me.PanelFPago.Visible = True Then
            Datos = New DataSet
            ' Rows are ordered by description and each one overwrites the label, so with several
            ' matches the alphabetically last description is shown.
            ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(Me.lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    Me.lblDescripcion.Text = ExtraeCampo(Fila.Item(0))
                Next
            End If
        End If
    End Sub

    Private Sub RellenaRectificada()
        Dim Datos As DataSet
        Dim Fila As DataRow
        ' Runs only for corrective invoices that reference the invoice they correct. The five
        ' selected columns are read by position, so their order in the SELECT must match the
        ' indexes below.
        If Me.lblFacturaRec.Text <> "" And PanelRectificativa.Visible = True Then
            Datos = New DataSet
            ConsultaSQL("SELECT " & DataBaseTPV2 & "..Facturas.Fecha," & DataBaseTPV2 & "..Facturas.BaseImponible," & DataBaseTPV2 & "..Facturas.IVA," & DataBaseTPV2 & "..Facturas.CuotaIVA," & DataBaseTPV2 & "..Facturas.Total FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & Replace(Me.lblFacturaRec.Text, "'", "''") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    Me.lblFechaRec.Text = ExtraeCampo(Fila.Item(0))
                    Me.lblBaseRec.Text = ExtraeCampo(Fila.Item(1))
                    Me.lblTipoIVARec.Text = ExtraeCampo(Fila.Item(2))
                    Me.lblCuotaRec.Text = ExtraeCampo(Fila.Item(3))
                    Me.lblTotalRec.Text = ExtraeCampo(Fila.Item(4))
                Next
            End If
        End If
    End Sub


    Private Sub RellenaRectificativa()
        Dim Datos As DataSet
        Dim Fila As DataRow
        ' Uses the same positional read as RellenaRectificada, filling the second panel for the
        ' invoice that corrects this one.
        If Me.lblFacturaRec2.Text <> "" Then
            Datos = New DataSet
            ConsultaSQL("SELECT " & DataBaseTPV2 & "..Facturas.Fecha," & DataBaseTPV2 & "..Facturas.BaseImponible," & DataBaseTPV2 & "..Facturas.IVA," & DataBaseTPV2 & "..Facturas.CuotaIVA," & DataBaseTPV2 & "..Facturas.Total FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & Replace(Me.lblFacturaRec2.Text, "'", "''") & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    Me.lblFechaRec2.Text = ExtraeCampo(Fila.Item(0))
                    Me.lblBaseRec2.Text = ExtraeCampo(Fila.Item(1))
                    Me.lblTipoIVARec2.Text = ExtraeCampo(Fila.Item(2))
                    Me.lblCuotaIVARec2.Text = ExtraeCampo(Fila.Item(3))
                    Me.lblTotalRec2.Text = ExtraeCampo(Fila.Item(4))
                Next
            End If
        End If
    End Sub
    Private Sub RellenaConceptos()
        Dim Fila As DataRow
        Dim Datos As New DataSet
        Dim ItemX As ListViewItem
        ' The list is cleared and the columns resized before rows are added, so reloading does not
        ' duplicate lines.
        Tabla.Items.Clear()
        Encabezado()

        ' Lines come back in Indice order, which keeps the order in which they were stored.
        ConsultaSQL("SELECT " & DataBaseTPV2 & "..DetalleFacturas.CodigoRef," & DataBaseTPV2 & "..DetalleFacturas.Cantidad as Cantidad," & DataBaseTPV2 & "..DetalleFacturas.Concepto as Concepto," _
        & DataBaseTPV2 & "..DetalleFacturas.Precio as Precio," & DataBaseTPV2 & "..DetalleFacturas.Descuento as Descuento," _
        & DataBaseTPV2 & "..DetalleFacturas.Importe as Importe," & DataBaseTPV2 & "..DetalleFacturas.Talla as Talla FROM " & DataBaseTPV2 & "..DetalleFacturas WHERE " _
        & DataBaseTPV2 & "..DetalleFacturas.Codigo = '" & Replace(Me.lblFactura.Text, "'", "''") & "' ORDER BY " & DataBaseTPV2 & "..DetalleFacturas.Indice", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila In Datos.Tables(0).Rows
                ' Subitem positions are fixed: 0 reference, 1 quantity, 2 concept, 3 size, 4
                ' price, 5 discount, 6 amount. RellenaFactura reads index 6, and Encabezado hides
                ' columns 3 and 5 by width.
                ItemX = Me.Tabla.Items.Add(ExtraeCampo(Fila.Item("CodigoRef")))
                ItemX.SubItems.Add(ExtraeCampo(Fila.Item("Cantidad")))
                ItemX.SubItems.Add(ExtraeCampo(Fila.Item("Concepto")))
                ItemX.SubItems.Add(ExtraeCampo(Fila.Item("Talla")))
                ' Non-numeric prices and amounts fall back to "0" before being formatted with
                ' DecimVenta; the discount always uses two decimals.
                ItemX.SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(Fila.Item("Precio")), "0")), DecimVenta))
                ItemX.SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(Fila.Item("Descuento")), "0")), "#########0.00"))
                ItemX.SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(Fila.Item("Importe")), "0")), DecimVenta))
                ItemX = Nothing
            Next
        End If
    End Sub

    Private Sub RellenaVencimientos()
        Dim Fila As DataRow
        Dim Datos As New DataSet
        Dim c As Integer

        ' c tracks the index of the item just added. Because the list is cleared first, it equals
        ' that item's position.
        Me.lstVencimientos.Items.Clear()
        ConsultaSQL("SELECT " & DataBaseTPV2 & "..Vencimientos.Indice as Indice," & DataBaseTPV2 & "..Vencimientos.Fecha as Fecha," & DataBaseTPV2 & "..Vencimientos.Total as Total," & DataBaseTPV2 & "..Vencimientos.Cobrado as Cobrado FROM " & DataBaseTPV2 & "..Vencimientos WHERE " & DataBaseTPV2 & "..Vencimientos.NFactura = '" & Replace(Me.lblFactura.Text, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            c = 0
            For Each Fila In Datos.Tables(0).Rows
                Me.lstVencimientos.Items.Add(ExtraeCampo(Fila.Item("Indice")))
                Me.lstVencimientos.Items(c).SubItems.Add(ExtraeCampo(Fila.Item("Fecha")))
                Me.lstVencimientos.Items(c).SubItems.Add(Format(ExtraeCampo(Fila.Item("Total"), 0), "0.00"))
                ' A missing Cobrado value counts as False and shows "No".
                Me.lstVencimientos.Items(c).SubItems.Add(IIf(ExtraeCampo(Fila.Item("Cobrado"), False), "Si", "No"))
                c = c + 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets widths so that the concept, size and discount columns always add up to 720. A width of
    ''' 0 hides size or discount, and the concept column takes up the freed space; for example,
    ''' discount on with VersionTPV 2 gives 600 + 60 + 60.
    ''' </summary>
    Private Sub Encabezado()
        If Me.ckDescuento.Checked = True Then
            If VersionTPV = 2 Then
                Tabla.Columns.Item(2).Width = 600
                Tabla.Columns.Item(5).Width = 60
                Tabla.Columns.Item(3).Width = 60
            Else
                Tabla.Columns.Item(2).Width = 660
                Tabla.Columns.Item(5).Width = 60
                Tabla.Columns.Item(3).Width = 0
            End If
        Else
            If VersionTPV = 2 Then
                Tabla.Columns.Item(2).Width = 660
                Tabla.Columns.Item(5).Width = 0
                Tabla.Columns.Item(3).Width = 60
            Else
                Tabla.Columns.Item(2).Width = 720
                Tabla.Columns.Item(5).Width = 0
                Tabla.Columns.Item(3).Width = 0
            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns "" when Valor is empty or when no TiposIVA row matches both rate and surcharge. With
    ''' several matches, the last row's description is returned.
    ''' </summary>
    Private Function SeleccionaIVA(ByVal Valor As String, ByVal Recargo As String) As String
        Dim Datos As DataSet
        Dim Fila As DataRow

        If Valor = "" Then
            SeleccionaIVA = ""
        Else
            Datos = New DataSet
            ' Str writes the numbers with a period decimal separator whatever the current culture,
            ' so the SQL text does not depend on regional settings.
            ConsultaSQL("SELECT Descripcion " & _
            " FROM TiposIVA " & _
            " WHERE Valor='" & Str(CDbl(TextoNumerico(Valor))) & "' AND isnull(Recargo,0)='" & Str(CDbl(TextoNumerico(Recargo, "0"))) & "' ", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    SeleccionaIVA = ExtraeCampo(Fila.Item(0))
                Next
            Else
                SeleccionaIVA = ""
            End If
        End If
    End Function

End Class
