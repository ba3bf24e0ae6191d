' Restores stock from a saved invoice's lines, fills the typed report dataset Dataset1 from this
' dialog's controls to preview or print the invoice and one payment receipt per due date, locks
' the form, and resizes the line list for the discount column. Imprimir and ImprimirRecibo both
' look up the series' IsVis flag, build their rows, call CargarDatosCabecera with that flag, and
' then hand the dataset to a Crystal report. AñadirStock works from rows already stored in
' DetalleFacturas, not from the on-screen list. Every text value placed inside a SQL literal goes
' through EscaparSQL.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds each stored line of invoice AñaFactura back into the stock table. A plain article adds
    ''' the line quantity to the stock row matching its article, warehouse, size group, size and
    ''' container. A compound article adds line quantity × component quantity to each component's
    ''' row instead. When no stock row matches, that line changes nothing, because no row is
    ''' inserted.
    ''' </summary>
    Public Sub AñadirStock(ByVal AñaFactura)


        Dim DsAñadirStock As New DataSet
        Dim Compuesto() As String
        Dim Comp As Boolean
        Dim datosStock2 As DataSet
        Dim CantidadTotal As Double
        Dim Articulo, Cantidad As String
        Dim datosStock As DataSet

        ' Lines are processed in their stored indice order.
        ConsultaSQL("select * from DetalleFacturas where codigo='" + EscaparSQL(AñaFactura) + "' order by indice ", datosStock)

        For Each d As DataRow In datosStock.Tables(0).Rows


            ConsultaSQL("Select * from articulos where codarticulo='" & EscaparSQL(ExtraeCampo(d.Item("CodArticulo"), "", "dd/MM/yy")) & "'", DsAñadirStock)

            ' Comp is reset for each line, so an article missing from articulos is handled as a
            ' plain article.
            Comp = False
            If DsAñadirStock.Tables(0).Rows.Count > 0 Then
                Comp = ExtraeCampo(DsAñadirStock.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                ' LstCompuesto holds "code$qty" entries separated by "|". For example,
                ' "A1$3|B2$1|" splits into "A1$3", "B2$1" and a trailing empty entry.
                Compuesto = ExtraeCampo(DsAñadirStock.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")

            End If
            If Comp = False Then

                ' Isnull(...,'') makes a NULL stock column equal an empty value on the invoice
                ' line, so lines without size or container still find their row.
                ConsultaSQL("select * from stock where  codarticulo='" & EscaparSQL(ExtraeCampo(d.Item("CodArticulo"), "", "dd/MM/yy")) & "' and codalmacen='" & EscaparSQL(ExtraeCampo(d.Item("CodAlmacen"), "", "dd/MM/yy")) & "' and Isnull(GrupoTallas,'')='" & _
                             EscaparSQL(ExtraeCampo(d.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and Isnull(Talla,'')='" & EscaparSQL(ExtraeCampo(d.Item("Talla"), "", "dd/MM/yy")) & "' and Isnull(CodEnvase,'')='" & _
                         EscaparSQL(ExtraeCampo(d.Item("CodEnvase"), "", "dd/MM/yy")) & "' ", datosStock2)

                If datosStock2.Tables(0).Rows.Count > 0 Then

                    ' The new quantity is the current stock plus the line quantity. For example, a
                    ' stock of 10 and a line of 3 give 13.
                    CantidadTotal = ExtraeCampo(datosStock2.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(d.Item("Cantidad"), 0, "dd/MM/yy")

                    ' Str always uses a period as the decimal separator and puts a leading space
                    ' before non-negative numbers, so 13 is written as ' 13'.
                    EjecutaSQL("update stock set cantidad='" + Str(CantidadTotal) + "' where  codarticulo='" & EscaparSQL(ExtraeCampo(d.Item("CodArticulo"), "", "dd/MM/yy")) & "' and codalmacen='" & EscaparSQL(ExtraeCampo(d.Item("CodAlmacen"), "", "dd/MM/yy")) & "' and Isnull(GrupoTallas,'')='" & _
                            EscaparSQL(ExtraeCampo(d.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and Isnull(Talla,'')='" & EscaparSQL(ExtraeCampo(d.Item("Talla"), "", "dd/MM/yy")) & "' and Isnull(CodEnvase,'')='" & _
                        EscaparSQL(ExtraeCampo(d.Item("CodEnvase"), "", "dd/MM/yy")) & "' ", True)
                End If

            Else

                For Each Cadena As String In Compuesto
                    ' Empty entries, such as the one after a trailing "|", are skipped.
                    If Not Cadena = "" Then

                        ' An entry without a "$" has no element 1 in its split, and reading
                        ' Cantidad then raises an exception.
                        Articulo = Cadena.Split("$")(0)
                        Cantidad = Cadena.Split("$")(1)

                        ConsultaSQL("select * from stock where  codarticulo='" + EscaparSQL(Articulo) + "' and codalmacen='" & EscaparSQL(ExtraeCampo(d.Item("CodAlmacen"), "", "dd/MM/yy")) & "' and Isnull(GrupoTallas,'')='" & _
                            EscaparSQL(ExtraeCampo(d.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and Isnull(Talla,'')='" & EscaparSQL(ExtraeCampo(d.Item("Talla"), "", "dd/MM/yy")) & "' and Isnull(CodEnvase,'')='" & _
                        EscaparSQL(ExtraeCampo(d.Item("CodEnvase"), "", "dd/MM/yy")) & "' ", datosStock2)

                        If datosStock2.Tables(0).Rows.Count > 0 Then

                            ' Cantidad is a string, so it is converted to a number for the
                            ' multiplication. For example, a line quantity of 2 with the entry
                            ' "A1$3" adds 6 to A1's stock.
                            CantidadTotal = ExtraeCampo(datosStock2.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + (ExtraeCampo(d.Item("Cantidad"), 0, "dd/MM/yy") * Cantidad)

                            EjecutaSQL("update stock set cantidad='" + Str(CantidadTotal) + "' where  codarticulo='" + EscaparSQL(Articulo) + "' and codalmacen='" & EscaparSQL(ExtraeCampo(d.Item("CodAlmacen"), "", "dd/MM/yy")) & "' and Isnull(GrupoTallas,'')='" & _
                            EscaparSQL(ExtraeCampo(d.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and Isnull(Talla,'')='" & EscaparSQL(ExtraeCampo(d.Item("Talla"), "", "dd/MM/yy")) & "' and Isnull(CodEnvase,'')='" & _
                        EscaparSQL(ExtraeCampo(d.Item("CodEnvase"), "", "dd/MM/yy")) & "' ", True)
                        End If
                    End If
                Next
            End If
            ' The stock lookup is cleared after each invoice line, before the next query fills it
            ' again.
            datosStock2.Clear()
        Next
        datosStock.Clear()
    End Sub

    ''' <summary>
    ''' Builds one Factura row, one Detalle row per list item and one Vencimientos2 row per due-date
    ''' grid row. It then previews or prints FacturaDescuento when ckDescuento is checked, and
    ''' Factura otherwise. It returns True after a preview or a confirmed print, and False when the
    ''' printer dialog is cancelled.
    ''' </summary>
    Private Function Imprimir(Optional ByVal Previsualizar As Boolean = False) As Boolean
        Dim datosImprimir As New Dataset1
        Dim datosSerie As New DataSet
        ' If the series is not found in SeriesFacturacion, IsVis stays True.
        Dim IsVis As Boolean = True

        ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" & EscaparSQL(cmbSerie.Text) & "'", datosSerie)


        If datosSerie.Tables(0).Rows.Count > 0 Then
            IsVis = ExtraeCampo(datosSerie.Tables(0).Rows(0).Item("IsVis"), True, "dd/MM/yy")
        End If

        With datosImprimir.Factura
            ' The invoice number is the series followed by the number. The address block is joined
            ' with CRLF, and the CIF is left blank when IsVis is False. The payment text comes
            ' from lblDescripcion while it is visible, otherwise from cmbFPago. The bank account
            ' fields are joined with " - ".
            .AddFacturaRow(cmbSerie.SelectedItem & txtNumero.Text, txtNCliente.Text, _
                           lblNombre.Text & vbCrLf & lblDireccion.Text & vbCrLf & _
                           lblCP.Text & " " & lblPoblacion.Text & vbCrLf & _
                           lblProvincia.Text & " " & lblPais.Text, IIf(IsVis = True, lblCIF.Text, ""), lblDireccion.Text, _
                           lblCP.Text, lblPoblacion.Text, lblProvincia.Text, lblPais.Text, _
                           Format(dpFecha.Value, "dd/MM/yy"), lblBaseImponible.Text, cmbTipoIVA.Text, _
                           lblCuota.Text, lblTotalFactura.Text, "", "", IIf(lblDescripcion.Visible = False, cmbFPago.Text, lblDescripcion.Text), "", "", "", _
                           txtEntidad.Text & " - " & txtOficina.Text & " - " & txtDC.Text & " - " & txtCuenta.Text, txtObservaciones.Text, _
                           CDbl(TextoNumerico(txtDescuento.Text, "0", -1)), CDbl(TextoNumerico(txtDescuentoEur.Text, "0", -1)), cmbTipoRetension.Text, CDbl(TextoNumerico(lblCuotaRetension.Text, "0", -1)))
        End With

        ' Detail rows are numbered from 1 in list order.
        Dim contador As Long = 1
        For Each Item As ListViewItem In Tabla.Items
            ' List columns map as follows: 1 is quantity, 2 is description (prefixed by the item
            ' text and " - " when that text is present), 3 is passed as the seventh field, 4 is
            ' price, 5 is discount and 6 is amount. Blank quantity, price or amount cells stay
            ' blank instead of printing 0.
            datosImprimir.Detalle.AddDetalleRow(contador, _
                                                IIf(Item.SubItems.Item(1).Text = "", "", CStr(CDbl(TextoNumerico(Item.SubItems.Item(1).Text, "0", -1)))), _
                                                IIf(Item.Text = "", "", Item.Text & " - ") & Item.SubItems.Item(2).Text, _
                                                IIf(Item.SubItems.Item(4).Text = "", "", Format(CDbl(TextoNumerico(Item.SubItems.Item(4).Text, "0", -1)), "##,###,##" & DecimVenta)), _
                                                Format(CDbl(TextoNumerico(Item.SubItems.Item(5).Text, "0", -1)), "0.00"), _
                                                IIf(Item.SubItems.Item(6).Text = "", "", Format(CDbl(TextoNumerico(Item.SubItems.Item(6).Text, "0", -1)), "##,###,##" & DecimVenta)), _
                                                Item.SubItems.Item(3).Text, "", "")
            contador = contador + 1
        Next

        ' The header data is loaded after the rows, with the same IsVis flag used for the CIF
        ' above.
        CargarDatosCabecera(datosImprimir, IsVis)

        For Each FilaDG As DataGridViewRow In dgVencimientos2.Rows
            ' A missing due-date number falls back to "1".
            datosImprimir.Vencimientos2.AddVencimientos2Row(TextoNumerico(CStr(ExtraeCampo(FilaDG.Cells.Item(cVencimNumero.Name).Value, "1", "dd/MM/yy")), "0", -1), CDate(FilaDG.Cells.Item(cVencimFecha.Name).Value), CDbl(TextoNumerico(CStr(ExtraeCampo(FilaDG.Cells.Item(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1)))
        Next

        If Previsualizar = True Then
            ' Preview never prompts for a printer, so this branch always returns True once the
            ' preview window is closed.
            Using FormPreImp As New dlgImprimir
            FormPreImp.Owner = Me
            If ckDescuento.Checked = True Then
                Using PrintReportDesc As New FacturaDescuento
                PrintReportDesc.SetDataSource(datosImprimir)
                FormPreImp.Impresora.ReportSource = PrintReportDesc
                FormPreImp.Impresora.Refresh()
                FormPreImp.ShowDialog()
                End Using
            Else
                Using PrintReport As New Factura
                PrintReport.SetDataSource(datosImprimir)
                FormPreImp.Impresora.ReportSource = PrintReport
                FormPreImp.Impresora.Refresh()
                FormPreImp.ShowDialog()
                End Using
            End If
            End Using

            Imprimir = True
        Else

            If ckDescuento.Checked = True Then
                Using PrintReportDesc As New FacturaDescuento
                PrintReportDesc.SetDataSource(datosImprimir)
                ' Fresh PrinterSettings make the dialog start from the default printer rather than
                ' from the previous choice.
                Impresora.PrinterSettings = New Printing.PrinterSettings
                If Impresora.ShowDialog = Windows.Forms.DialogResult.OK Then
                    PrintReportDesc.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                    PrintReportDesc.PrintToPrinter(Impresora.PrinterSettings.Copies, Impresora.PrinterSettings.Collate, Impresora.PrinterSettings.FromPage, Impresora.PrinterSettings.ToPage)
                    Imprimir = True
                Else
                    Imprimir = False
                End If
                End Using
            Else
                Using PrintReport As New Factura
                PrintReport.SetDataSource(datosImprimir)
                Impresora.PrinterSettings = New Printing.PrinterSettings
                If Impresora.ShowDialog = Windows.Forms.DialogResult.OK Then
                    PrintReport.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                    PrintReport.PrintToPrinter(Impresora.PrinterSettings.Copies, Impresora.PrinterSettings.Collate, Impresora.PrinterSettings.FromPage, Impresora.PrinterSettings.ToPage)
                    Imprimir = True
                Else
                    Imprimir = False
                End If
                End Using
            End If

        End If

    End Function

    ''' <summary>
    ''' Prints one Recibo report per due-date row, with each amount also spelled out through
    ''' Moneda_A_Letras and uppercased. It does nothing when the grid has no rows.
    ''' </summary>
    Private Sub ImprimirRecibo(ByVal Impres As Boolean)
        If dgVencimientos2.Rows.Count <= 0 Then Exit Sub


        Dim CIF, NCliente As String
        Dim datosImprimir As New Dataset1
        Dim datosfacturaRecibo As New DataSet
        Dim Cliente, DirC, numerofactura, CPC As String
        Dim FFechaFactura As DateTime
        Dim ImporteRecibo As Double
        Dim Numvencimiento As Integer
        Dim Entidad, Oficina, DC, Cuenta As String

        Dim FvencimientoR As DateTime
        Dim datosSerie As New DataSet
        Dim IsVis As Boolean = True

        ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" & EscaparSQL(cmbSerie.Text) & "'", datosSerie)


        If datosSerie.Tables(0).Rows.Count > 0 Then
            IsVis = ExtraeCampo(datosSerie.Tables(0).Rows(0).Item("IsVis"), True, "dd/MM/yy")
        End If


        Dim key As Microsoft.Win32.RegistryKey
        ' The place name printed on every receipt is read from the current user's registry. If the
        ' key is missing, it is created with an empty Lugar value.
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura", True)
        If key Is Nothing Then
            key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura")
            key.SetValue("Lugar", "")
        End If

        Dim Lugar As String = key.GetValue("Lugar", "")
        key.Close()


        numerofactura = cmbSerie.Text & txtNumero.Text
        FFechaFactura = dpFecha.Value
        NCliente = txtNCliente.Text
        Cliente = lblNombre.Text
        DirC = lblDireccion.Text
        CPC = lblCP.Text
        CIF = lblCIF.Text

        ' The client block is name, address, postcode with town and province in parentheses, and
        ' country, separated by CRLF.
        Cliente = Cliente & vbCrLf & DirC & vbCrLf & CPC & " " & lblPoblacion.Text & " (" & lblProvincia.Text & ")" & vbCrLf & lblPais.Text
        Entidad = txtEntidad.Text
        Oficina = txtOficina.Text
        DC = txtDC.Text
        Cuenta = txtCuenta.Text
        Cuenta = Entidad & " - " & Oficina & " - " & DC & " - " & Cuenta
        ' Impres is set to False here, so the first receipt always shows the printer dialog. Once
        ' a printer is accepted, later receipts reuse those settings without asking. After a
        ' cancel, the next receipt asks again.
        Impres = False
        For Each FilaDG As DataGridViewRow In dgVencimientos2.Rows
            Numvencimiento = CInt(TextoNumerico(CStr(ExtraeCampo(FilaDG.Cells.Item(cVencimNumero.Name).Value, "0", "dd/MM/yy")), "0", -1))
            ' A missing due date falls back to "01/01/00".
            FvencimientoR = CDate(ExtraeCampo(FilaDG.Cells.Item(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy"))
            ImporteRecibo = CDbl(TextoNumerico(CStr(ExtraeCampo(FilaDG.Cells.Item(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1))

            ' A new Dataset1 for each row means each printed report holds exactly one Recibo row.
            datosImprimir = New Dataset1
            datosImprimir.Recibo.AddReciboRow(numerofactura, Cliente, UCase("LA CANTIDAD DE " & Moneda_A_Letras(ImporteRecibo)), CStr(Numvencimiento), ImporteRecibo, FvencimientoR, Cuenta, FFechaFactura, Lugar)
            CargarDatosCabecera(datosImprimir, IsVis)


            If Impres = True Then
                Using PrintReport As New Recibo
                PrintReport.SetDataSource(datosImprimir)
                ' This reuses the Impresora settings accepted for an earlier receipt in this loop.
                PrintReport.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                PrintReport.PrintToPrinter(Impresora.PrinterSettings.Copies, Impresora.PrinterSettings.Collate, Impresora.PrinterSettings.FromPage, Impresora.PrinterSettings.ToPage)
                End Using
            Else

                Using PrintReport As New Recibo
                PrintReport.SetDataSource(datosImprimir)
                Impresora.PrinterSettings = New Printing.PrinterSettings
                If Impresora.ShowDialog = Windows.Forms.DialogResult.OK Then
                    PrintReport.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                    PrintReport.PrintToPrinter(Impresora.PrinterSettings.Copies, Impresora.PrinterSettings.Collate, Impresora.PrinterSettings.FromPage, Impresora.PrinterSettings.ToPage)
                    Impres = True
                End If
                End Using
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disables the form's editing controls, so header, client, lines, payment terms, tax types and
    ''' discount can no longer be changed.
    ''' </summary>
    Private Sub Bloquear()

        PanelRectificativa.Enabled = False
        DatosFactura.Enabled = False
        DatosCliente.Enabled = False
        Observaciones.Enabled = False
        btnAñadir.Enabled = False
        btnAñadirAlbaran.Enabled = False
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        FormasPago.Enabled = False
        cmbTipoIVA.Enabled = False
        cmbTipoRetension.Enabled = False
        txtDescuento.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows or hides the discount column of the line list. Without a discount, the description
    ''' takes the discount's 55 pixels (500 + 55 = 555), the discount column gets width 0, and every
    ''' line's discount text is cleared.
    ''' </summary>
    Private Sub Encabezado()
        If ckDescuento.Checked Then
            Tabla.Columns(2).Width = 500
            Tabla.Columns(5).Width = 55
        Else
            Tabla.Columns(2).Width = 555
            Tabla.Columns(5).Width = 0
            For Each Item As ListViewItem In Tabla.Items
                Item.SubItems(5).Text = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each quote, so D'Or becomes
    ''' D''Or. Nothing and DBNull give an empty string, which then matches empty or NULL columns in
    ''' queries that use Isnull(...,'').
    ''' </summary>
    Private Function EscaparSQL(ByVal Valor As Object) As String
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return CStr(Valor).Replace("'", "''")
    End Function

End Class
