' Loads a saved invoice, keyed by the series combo text followed by the number text, from Facturas
' and its related tables into this dialog, then locks the form. RellenaFactura drives the
' sequence: header fields first, then the payment-method description, the rectifying invoice
' summary, the line items in the Tabla ListView and the due dates in dgVencimientos2.
' SeleccionaIVA and SeleccionaRetension turn stored numeric rates back into combo descriptions.
' The order matters because RellenaFPago and RellenaRectificativa read labels that the header loop
' has just filled. The remaining handlers renumber and re-total due dates, apply the discount
' checkbox to the lines, and enable edit buttons by selection.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

#Region "Consultas"
    Private Sub RellenaFactura()
        GeneraTipos()
        ' PanelRectificativa is hidden here, but only PanelRectificativa2 is shown again below
        ' when a rectifying invoice exists.
        PanelRectificativa.Visible = False
        ' FormasPago must be visible before RellenaFPago runs, because that method exits at once
        ' when it is hidden.
        FormasPago.Visible = True
        Dim RsFactura As DataSet
        'conecto la base de datos
        ConsultaSQL("SELECT * FROM Facturas WHERE Codigo ='" & Replace(Me.cmbSerie.Text & Me.txtNumero.Text, "'", "''") & "'", RsFactura)
        If RsFactura.Tables(0).Rows.Count > 0 Then
            ' Controls are not cleared first, so if no row matches they keep their previous
            ' values. If several rows match, the last one wins.
            For Each fila As DataRow In RsFactura.Tables(0).Rows
                'relleno los campos con los datos del cliente.
                Me.dpFecha.Value = ExtraeCampo(fila.Item("Fecha"), "01/01/00", "dd/MM/yy")
                Me.txtNCliente.Text = ExtraeCampo(fila.Item("Cliente"), "", "dd/MM/yy")
                ' FPago is used directly as a position in cmbFPago, not looked up by text.
                Me.cmbFPago.SelectedIndex = ExtraeCampo(fila.Item("FPago"), 0, "dd/MM/yy")
                Me.lblFPago.Text = ExtraeCampo(fila.Item("Forma_Pago"), "", "dd/MM/yy")
                Me.txtEntidad.Text = ExtraeCampo(fila.Item("Entidad"), "", "dd/MM/yy")
                Me.txtOficina.Text = ExtraeCampo(fila.Item("Oficina"), "", "dd/MM/yy")
                Me.txtDC.Text = ExtraeCampo(fila.Item("DC"), "", "dd/MM/yy")
                Me.txtCuenta.Text = ExtraeCampo(fila.Item("Cuenta"), "", "dd/MM/yy")
                Me.txtObservaciones.Text = ExtraeCampo(fila.Item("Observaciones"), "", "dd/MM/yy")
                Me.txtFacturaRec.Text = ExtraeCampo(fila.Item("FacRectificada"), "", "dd/MM/yy")
                Me.lblFacturaRec2.Text = ExtraeCampo(fila.Item("FacRectificativa"), "", "dd/MM/yy")
                ' The "0.00" format forces two decimals, so a base of 1234.5 is shown as 1234.50.
                Me.lblBaseImponible.Text = Format(ExtraeCampo(fila.Item("BaseImponible"), 0, "dd/MM/yy"), "0.00")
                ' Both IVA and Recargo are passed because TiposIVA rows are told apart by rate
                ' plus surcharge. FindStringExact returns -1 when no item matches, which leaves
                ' the combo with nothing selected.
                Me.cmbTipoIVA.SelectedIndex = Me.cmbTipoIVA.FindStringExact(SeleccionaIVA(ExtraeCampo(fila.Item("IVA"), 0, "dd/MM/yy"), ExtraeCampo(fila.Item("Recargo"), 0, "dd/MM/yy")))
                Me.cmbTipoRetension.SelectedIndex = Me.cmbTipoRetension.FindStringExact(SeleccionaRetension(ExtraeCampo(fila.Item("TipoRetension"), 0, "dd/MM/yy")))
                Me.lblCuota.Text = Format(ExtraeCampo(fila.Item("CuotaIVA"), 0, "dd/MM/yy"), "0.00")
                Me.lblTotalFactura.Text = Format(ExtraeCampo(fila.Item("Total"), 0, "dd/MM/yy"), "0.00")
                ' Setting this to True fires ckDescuento_CheckedChanged, which empties
                ' txtDescuento. That is why the discount text is assigned on the next line.
                Me.ckDescuento.Checked = ExtraeCampo(fila.Item("ConDescuento"), False, "dd/MM/yy")
                Me.txtDescuento.Text = ExtraeCampo(fila.Item("Descuento"), "", "dd/MM/yy")

            Next
        End If
        'rellenamos los campos de las forma de pago
        RellenaFPago()
        'rellenamos los datos de la factura Rectificada
        If Me.lblFacturaRec2.Text <> "" Then
            ' This runs only when the header named a rectifying invoice code.
            RellenaRectificativa()
            Me.PanelRectificativa2.Visible = True
        End If
        'rellena los campos de los conceptos
        RellenaConceptos()
        'rellena los campos de los vencimientos
        RellenaVencimientos()
        'bloqueamos controles
        Bloquear()
        BotonesBloquear()
        'ponemos el foco en la rejilla de coceptos
        Tabla.Focus()
    End Sub
    Private Sub RellenaFPago()

        ' Exits early when the payment panel is hidden, leaving lblDescripcion untouched.
        If FormasPago.Visible = False Then Exit Sub
        Dim RsPago As DataSet
        Dim fila As DataRow
        ' Both a non-empty code and a visible label are required; otherwise the description keeps
        ' its old text.
        If Me.lblFPago.Text <> "" And Me.lblFPago.Visible = True Then
            RsPago = New DataSet
            ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(Me.lblFPago.Text, "'", "''") & "'" & " ORDER BY Descripcion", RsPago)
            If RsPago.Tables(0).Rows.Count > 0 Then
                For Each fila In RsPago.Tables(0).Rows
                    ' With several matches only the last one, in Descripcion order, remains.
                    Me.lblDescripcion.Text = ExtraeCampo(fila.Item(0), "", "dd/MM/yy")
                Next
            End If
        End If
    End Sub
    Private Sub RellenaRectificativa()

        If Me.lblFacturaRec2.Text <> "" Then
            Dim RsRectif As DataSet
            Dim fila As DataRow
            RsRectif = New DataSet
            ' The fields below are read by position, so the SELECT column order must stay Fecha,
            ' BaseImponible, IVA, CuotaIVA, Total.
            ConsultaSQL("SELECT Fecha,BaseImponible,IVA,CuotaIVA,Total FROM Facturas WHERE Codigo='" & Replace(Me.lblFacturaRec2.Text, "'", "''") & "'", RsRectif)
            If RsRectif.Tables(0).Rows.Count > 0 Then
                For Each fila In RsRectif.Tables(0).Rows
                    lblFechaRec2.Text = ExtraeCampo(fila.Item(0), "", "dd/MM/yy")
                    ' The base is shown as returned, while the three amounts below are formatted
                    ' to two decimals.
                    lblBaseRec2.Text = ExtraeCampo(fila.Item(1), "", "dd/MM/yy")
                    lblTipoIVARec2.Text = Format(ExtraeCampo(fila.Item(2), 0, "dd/MM/yy"), "0.00")
                    lblCuotaIVARec2.Text = Format(ExtraeCampo(fila.Item(3), 0, "dd/MM/yy"), "0.00")
                    lblTotalRec2.Text = Format(ExtraeCampo(fila.Item(4), 0, "dd/MM/yy"), "0.00")
                Next
            End If
        End If
    End Sub
    Private Sub RellenaConceptos()

        Dim RsConceptos As DataSet
        Dim fila As DataRow
        RsConceptos = New DataSet
        'Recuperamos el encabezado
        Encabezado()
        ' The aliases are the names read below. ORDER BY Indice keeps the lines in their stored
        ' order.
        ConsultaSQL("SELECT DetalleFacturas.CodigoRef," & _
                    "DetalleFacturas.Cantidad as Cantidad," & _
                   "DetalleFacturas.Concepto as Concepto," & _
                   "DetalleFacturas.Precio as Precio," & _
                   "DetalleFacturas.Descuento as Descuento," & _
                   "DetalleFacturas.Importe as BaseImp," & _
                   "DetalleFacturas.CodArticulo as CodArticulo," & _
                   "DetalleFacturas.CodAlmacen as CodAlmacen," & _
                   "DetalleFacturas.GrupoTallas as GrupoTallas," & _
                   "DetalleFacturas.Talla as Talla," & _
                   "DetalleFacturas.CodEnvase as CodEnvase " & _
                    "FROM DetalleFacturas WHERE DetalleFacturas.Codigo = '" & Replace(Me.cmbSerie.Text & Me.txtNumero.Text, "'", "''") & "' ORDER BY DetalleFacturas.Indice", RsConceptos)
        If RsConceptos.Tables(0).Rows.Count > 0 Then
            For Each fila In RsConceptos.Tables(0).Rows
                'añadimos valores al control listview
                With Me.Tabla.Items.Add(ExtraeCampo(fila.Item("CodigoRef"), "", "dd/MM/yy"))
                    ' A zero quantity is shown as a blank cell rather than 0, and the same rule
                    ' applies to price, discount and base below.
                    .SubItems.Add(IIf(ExtraeCampo(fila.Item("Cantidad"), 0, "dd/MM/yy") = 0, "", ExtraeCampo(fila.Item("Cantidad"), 0, "dd/MM/yy")))
                    .SubItems.Add(ExtraeCampo(fila.Item("Concepto"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(fila.Item("Talla"), "", "dd/MM/yy"))
                    ' Prices and bases use the DecimVenta format, while the discount always uses
                    ' two decimals.
                    .SubItems.Add(IIf(ExtraeCampo(fila.Item("Precio"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(fila.Item("Precio"), 0, "dd/MM/yy"), DecimVenta)))
                    .SubItems.Add(IIf(ExtraeCampo(fila.Item("Descuento"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(fila.Item("Descuento"), 0, "dd/MM/yy"), "0.00")))
                    .SubItems.Add(IIf(ExtraeCampo(fila.Item("BaseImp"), 0, "dd/MM/yy") = 0, "", Format(ExtraeCampo(fila.Item("BaseImp"), 0, "dd/MM/yy"), DecimVenta)))
                    .SubItems.Add(ExtraeCampo(fila.Item("CodArticulo"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(fila.Item("GrupoTallas"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(fila.Item("CodAlmacen"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(fila.Item("CodEnvase"), "", "dd/MM/yy"))
                End With
            Next
            ' Calcular(1) is reached only when at least one line was loaded.
            Calcular(1)


        End If
    End Sub

    Private Sub RellenaVencimientos()
        'generamos el dataset

        Dim RsVencim As DataSet
        RsVencim = New DataSet

        ConsultaSQL("SELECT Vencimientos.Indice as Numero," & _
                    "Vencimientos.Fecha as Fecha," & _
                   "Vencimientos.Total as Total," & _
                   "Vencimientos.Cobrado as Cobrado " & _
                   "FROM Vencimientos WHERE Vencimientos.NFactura = '" & Replace(Me.cmbSerie.Text & Me.txtNumero.Text, "'", "''") & "' ORDER BY Vencimientos.Indice", RsVencim)
        'añadimos valores a la rejilla.
        Me.dgVencimientos2.Rows.Clear()

        If RsVencim.Tables(0).Rows.Count > 0 Then
            For Each fila As DataRow In RsVencim.Tables(0).Rows
                ' Rows.Add returns the index of the new row, and that index is used to address its
                ' cells.
                Dim NFila As Integer = dgVencimientos2.Rows.Add()
                Me.dgVencimientos2.Rows(NFila).Cells(Me.cVencimNumero.Name).Value = ExtraeCampo(fila.Item("Numero"), "", "dd/MM/yy")
                ' Due dates use a four-digit year, matching the rows added by
                ' btnAñadirVencim_Click.
                Me.dgVencimientos2.Rows(NFila).Cells(Me.cVencimFecha.Name).Value = ExtraeCampo(fila.Item("Fecha"), "", "dd/MM/yyyy")
                Me.dgVencimientos2.Rows(NFila).Cells(Me.cVencimTotal.Name).Value = Format(ExtraeCampo(fila.Item("Total"), 0, "dd/MM/yy"), "0.00")
            Next
        End If
        ' This is called even with no rows, so the total label resets to 0.00.
        TotalVencimientos()
    End Sub

#End Region

    ''' <summary>
    ''' An empty Valor returns an empty description, which FindStringExact then fails to match.
    ''' </summary>
    Private Function SeleccionaIVA(ByVal Valor As String, ByVal Recargo As String) As String
        'para seleccionar el Combox de IVA
        If Valor = "" Then SeleccionaIVA = "" : Exit Function
        Dim RsIVA As DataSet
        RsIVA = New DataSet
        'conecto la base de datos
        ConsultaSQL("SELECT Descripcion " & _
                     " FROM TiposIVA " & _
                     " WHERE Valor='" & Str(TextoNumerico(Valor, "0", -1)) & "' AND isnull(Recargo,0)='" & Str(TextoNumerico(Recargo, "0", -1)) & "' ", RsIVA)
        If RsIVA.Tables(0).Rows.Count > 0 Then
            For Each fila As DataRow In RsIVA.Tables(0).Rows
                ' If several rows match, the description of the last one is returned.
                SeleccionaIVA = ExtraeCampo(fila.Item(0), "", "dd/MM/yy")
            Next
        Else
            SeleccionaIVA = ""
        End If
    End Function
    ''' <summary>
    ''' This follows the same pattern as SeleccionaIVA, but matches on the rate alone against
    ''' TiposRetensionIngresos.
    ''' </summary>
    Private Function SeleccionaRetension(ByVal Valor As String) As String
        'para seleccionar el Combox de Retension
        If Valor = "" Then SeleccionaRetension = "" : Exit Function
        Dim RsRetension As DataSet
        RsRetension = New DataSet
        'conecto la base de datos
        ConsultaSQL("SELECT Descripcion " & _
                     " FROM TiposRetensionIngresos " & _
                     " WHERE Valor='" & Str(TextoNumerico(Valor, "0", -1)) & "'", RsRetension)
        If RsRetension.Tables(0).Rows.Count > 0 Then
            For Each fila As DataRow In RsRetension.Tables(0).Rows
                SeleccionaRetension = ExtraeCampo(fila.Item(0), "", "dd/MM/yy")
            Next
        Else
            SeleccionaRetension = ""
        End If

    End Function
    ''' <summary>
    ''' Sums the total column of every grid row, so rows of 100.00 and 50.50 show 150.50.
    ''' </summary>
    Private Sub TotalVencimientos()
        If Me.dgVencimientos2.Rows.Count > 0 Then
            Dim Total As Double = 0
            Dim i As Integer
            For i = 0 To Me.dgVencimientos2.Rows.Count - 1
                Total += TextoNumerico(ExtraeCampo(Me.dgVencimientos2.Rows(i).Cells(Me.cVencimTotal.Name).Value, 0, "dd/MM/yy"), "0", -1)
            Next
            Me.lblTotalVencim.Text = Format(Total, "0.00")
        Else
            Me.lblTotalVencim.Text = Format(0, "0.00")
        End If
    End Sub
    Private Sub btnAñadirVencim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirVencim.Click
        ' A new row gets the next sequence number, the invoice date and a zero total.
        dgVencimientos2.Rows.Add(CStr(dgVencimientos2.Rows.Count + 1), dpFecha.Value.ToString("dd/MM/yyyy"), "0")
        TotalVencimientos()
    End Sub

    Private Sub btnElimVencim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimVencim.Click
        If Me.dgVencimientos2.SelectedRows.Count = 0 Then
            MsgBox("Seleccione una o mas filas para eliminarlas", vbInformation)
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar el vencimiento actual?", vbYesNo + vbInformation) = vbYes Then
            ' Each removal shrinks SelectedRows, so the loop always takes index 0. The new-row
            ' placeholder cannot be removed, so it is deselected instead, which lets the loop end.
            While dgVencimientos2.SelectedRows.Count > 0
                If Not dgVencimientos2.SelectedRows(0).IsNewRow Then
                    dgVencimientos2.Rows.Remove(dgVencimientos2.SelectedRows(0))
                Else
                    dgVencimientos2.SelectedRows(0).Selected = False
                End If
            End While
            ' Rows are renumbered from 1, so deleting row 2 of 3 leaves rows numbered 1 and 2.
            For Each fila As DataGridViewRow In dgVencimientos2.Rows
                fila.Cells(Me.cVencimNumero.Name).Value = fila.Index + 1
            Next
            TotalVencimientos()
        End If
    End Sub

    ''' <summary>
    ''' When checked, each line loses its own discount and its base becomes quantity times price, so
    ''' 3 × 2.50 gives 7.50 in DecimVenta format. Unchecking leaves the lines unchanged, and
    ''' Encabezado runs in both cases.
    ''' </summary>
    Private Sub ckDescuento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDescuento.CheckedChanged
        PanelDescuento.Visible = ckDescuento.Checked
        If ckDescuento.Checked Then
            txtDescuento.Text = ""
            For Each Item As ListViewItem In Tabla.Items
                Item.SubItems(5).Text = ""
                ' The IsNumeric checks guard the implicit string-to-number conversion used in the
                ' multiplication.
                If IsNumeric(Item.SubItems(1).Text) And IsNumeric(Item.SubItems(4).Text) Then
                    Item.SubItems(6).Text = Format((Item.SubItems(1).Text * Item.SubItems(4).Text), DecimVenta)
                End If
            Next
        End If
        Encabezado()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        'si está activo el btnGuardar hay fra activa
        If btnGuardar.Enabled = True And Len(Me.txtNCliente.Text) = 5 Then
            If Tabla.SelectedItems.Count = 1 Then
                btnModificar.Enabled = True
                btnEliminar.Enabled = True
            ElseIf Tabla.SelectedItems.Count > 1 Then
                btnModificar.Enabled = False
                btnEliminar.Enabled = True
            Else
                btnModificar.Enabled = False
                btnEliminar.Enabled = False
            End If
        Else
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
        End If

    End Sub
End Class
