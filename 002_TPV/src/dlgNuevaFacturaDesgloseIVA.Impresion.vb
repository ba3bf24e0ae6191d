' Prints an invoice and its payment receipts through Crystal Reports, adds invoice line quantities
' to stock, and loads a client's data into the invoice form. Imprimir and ImprimirRecibo follow
' the same steps. Each reads the series' IsVis flag, copies the form's controls into a fresh
' Dataset1, passes it with that flag to CargarDatosCabecera, then binds it to a report to preview
' or print. Printing goes through the form's Impresora print dialog, whose settings are reset to
' defaults before it is shown. RellenaDatos sets ckDescuento from the client and calls Encabezado
' to fit the line columns to it, and Imprimir picks its invoice report by that same checkbox.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each line of invoice AñaFactura, adds the line's quantity to the matching stock row.
    ''' </summary>
    Public Sub AñadirStock(ByVal AñaFactura)
        Dim Tabla2 As DataSet
        Dim Stck As DataSet
        ' Lines are read in indice order. Every text value placed in the SQL has its single quotes
        ' doubled so it stays inside its literal.
        ConsultaSQL("select * from DetalleFacturas where codigo='" + Replace(AñaFactura, "'", "''") + "' order by indice ", Tabla2)
        For Each Lin As DataRow In Tabla2.Tables(0).Rows
            ' A stock row matches on article, warehouse, size group, size and container. Isnull
            ' turns NULL columns into '', so a line with an empty size matches a stock row whose
            ' size is NULL.
            ConsultaSQL("select * from stock where  codarticulo='" & Replace(ExtraeCampo(Lin("CodArticulo"), "", "dd/MM/yy"), "'", "''") & "' and codalmacen='" & Replace(ExtraeCampo(Lin("CodAlmacen"), "", "dd/MM/yy"), "'", "''") & "' and Isnull(GrupoTallas,'')='" & Replace(ExtraeCampo(Lin("GrupoTallas"), "", "dd/MM/yy"), "'", "''") & "' and Isnull(Talla,'')='" & Replace(ExtraeCampo(Lin("Talla"), "", "dd/MM/yy"), "'", "''") & "' and Isnull(CodEnvase,'')='" & Replace(ExtraeCampo(Lin("CodEnvase"), "", "dd/MM/yy"), "'", "''") & "' ", Stck)
            ' When no stock row matches, the line is skipped and no stock row is created.
            If Stck.Tables(0).Rows.Count > 0 Then
                Dim Resta As Double
                ' Example: a stock quantity of 10 plus a line quantity of 3 gives 13, and a
                ' negative line quantity lowers the stock.
                Resta = ExtraeCampo(Stck.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(Lin("Cantidad"), 0, "dd/MM/yy")
                ' Str always writes '.' as the decimal separator, whatever the regional settings,
                ' and puts a leading space before non-negative numbers, so 13.5 becomes " 13.5".
                ' The update uses the same five-column filter as the select.
                EjecutaSQL("update stock set cantidad='" & Str(Resta) & "' where  codarticulo='" & Replace(ExtraeCampo(Lin("CodArticulo"), "", "dd/MM/yy"), "'", "''") & "' and codalmacen='" & Replace(ExtraeCampo(Lin("CodAlmacen"), "", "dd/MM/yy"), "'", "''") & "' and Isnull(GrupoTallas,'')='" & Replace(ExtraeCampo(Lin("GrupoTallas"), "", "dd/MM/yy"), "'", "''") & "' and Isnull(Talla,'')='" & Replace(ExtraeCampo(Lin("Talla"), "", "dd/MM/yy"), "'", "''") & "' and Isnull(CodEnvase,'')='" & Replace(ExtraeCampo(Lin("CodEnvase"), "", "dd/MM/yy"), "'", "''") & "' ", True)
            End If
            Stck.Clear()
        Next
        Tabla2.Clear()
    End Sub


    ''' <summary>
    ''' Returns True only when the invoice was sent to a printer after OK in the print dialog, and
    ''' False on cancel. The preview path has no Return, so it yields the Boolean default False.
    ''' </summary>
    Private Function Imprimir(Optional ByVal Previsualizar As Boolean = False) As Boolean
        Dim Dat As New Dataset1
        Dim Aux As Dataset1.FacturaDataTable = Dat.Factura


        Dim TablaSerie As New DataSet
        ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" + Replace(Me.cmbSerie.Text, "'", "''") + "'", TablaSerie)
        ' Vis stays True when the selected series has no row in SeriesFacturacion.
        Dim Vis As Boolean = True
        If TablaSerie.Tables(0).Rows.Count > 0 Then
            Vis = ExtraeCampo(TablaSerie.Tables(0).Rows(0)("IsVis"), True, "dd/MM/yy")
        End If

        ' Adds the single header row. The invoice code is the selected series followed by the
        ' number, and the address block is name, address, "CP city" and "province country" on
        ' separate lines. The date goes through "dd/MM/yy" text and CDate, so only the day reaches
        ' the report.
        Aux.AddFacturaRow(cmbSerie.SelectedItem & txtNumero.Text, txtNCliente.Text, lblNombre.Text & vbCrLf & lblDireccion.Text & vbCrLf & lblCP.Text & " " & lblPoblacion.Text & vbCrLf & lblProvincia.Text & " " & lblPais.Text, lblCIF.Text, lblDireccion.Text, lblCP.Text, lblPoblacion.Text, lblProvincia.Text, lblPais.Text, CDate(Format(dpFecha.Value, "dd/MM/yy")), lblBaseImponible.Text, "", lblCuota.Text, lblTotalFactura.Text, Me.cmbFPago.Text, lblFPago.Text, lblDescripcion.Text, txtEntidad.Text, txtOficina.Text, txtDC.Text, txtCuenta.Text, txtObservaciones.Text, TextoNumerico(Me.txtDescuento.Text, "0", -1), TextoNumerico(lblDescuentoEur.Text, "0", -1), "", lbCuotaRecargo.Text)

        ' Line numbers start at 1 and rise by one per list item, in list order.
        Dim I As Long = 1
        Dim Lin As ListViewItem
        For Each Lin In Tabla.Items
            ' Empty subitems 1, 4 and 6 stay empty strings rather than 0, so the report shows a
            ' blank cell. Subitems 4 and 6 use "##,###,##" followed by DecimVenta, and subitem 5
            ' always gets two decimals. The item's own text, when present, is put before subitem 2
            ' with " - ".
            Dat.Detalle.AddDetalleRow(I, IIf(Lin.SubItems(1).Text = "", "", CDbl(TextoNumerico(Lin.SubItems(1).Text, "0", -1))), IIf(Lin.Text <> "", Lin.Text & " - ", "") & Lin.SubItems(2).Text, IIf(Lin.SubItems(4).Text = "", "", Format(CDbl(TextoNumerico(Lin.SubItems(4).Text, "0", -1)), "##,###,##" & DecimVenta)), Format(CDbl(TextoNumerico(Lin.SubItems(5).Text, "0", -1)), "0.00"), IIf(Lin.SubItems(6).Text = "", "", Format(CDbl(TextoNumerico(Lin.SubItems(6).Text, "0", -1)), "##,###,##" & DecimVenta)), Lin.SubItems(3).Text, Lin.SubItems(7).Text, Lin.SubItems(8).Text)
            I = I + 1
        Next


        ' Each VAT total row goes into IvaFacturaPro. Its text and subitem 4 pass straight through
        ' CDbl, so they must hold numbers.
        For Each Lin In Me.lstTotal.Items
            Dat.IvaFacturaPro.AddIvaFacturaProRow(CDbl(Lin.Text), Lin.SubItems(1).Text, Lin.SubItems(2).Text, Lin.SubItems(3).Text, CDbl(Lin.SubItems(4).Text))
        Next

        CargarDatosCabecera(Dat, Vis)

        Dim row As DataGridViewRow

        ' One row per due-date grid row. An empty number becomes 1 and an empty total becomes 0.
        For Each row In Me.dgVencimientos2.Rows
            Dat.Vencimientos2.AddVencimientos2Row(CInt(TextoNumerico(ExtraeCampo(row.Cells(cVencimNumero.Name).Value, "1", "dd/MM/yy"), "0", -1)), row.Cells(cVencimFecha.Name).Value, TextoNumerico(ExtraeCampo(row.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1))
        Next

        If Previsualizar = True Then

            ' The preview shows the report modally in dlgImprimir. The Using blocks dispose the
            ' report and the dialog once it is closed.
            Using dRecibos As New dlgImprimir
            dRecibos.Owner = Me
            ' With the discount checked, FacturaDescuentoM is used instead of FacturaM; the print
            ' branch makes the same choice.
            If Me.ckDescuento.Checked = True Then
                Using rptDoc As New FacturaDescuentoM
                rptDoc.SetDataSource(Dat)
                dRecibos.Impresora.ReportSource = rptDoc
                dRecibos.Impresora.Refresh()
                dRecibos.ShowDialog()
                End Using
            Else
                Using rptDoc As New FacturaM
                rptDoc.SetDataSource(Dat)
                dRecibos.Impresora.ReportSource = rptDoc
                dRecibos.Impresora.Refresh()
                dRecibos.ShowDialog()
                End Using
            End If
            End Using

        Else

            If Me.ckDescuento.Checked = True Then
                Using rptDoc As New FacturaDescuentoM
                rptDoc.SetDataSource(Dat)
                ' A new PrinterSettings makes the dialog open on defaults each time rather than on
                ' the last choice.
                Impresora.PrinterSettings = New PrinterSettings
                If Impresora.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rptDoc.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                    rptDoc.PrintToPrinter(Impresora.PrinterSettings.Copies,
                                          Impresora.PrinterSettings.Collate,
                                          Impresora.PrinterSettings.FromPage,
                                          Impresora.PrinterSettings.ToPage
                                         )
                    Return True
                Else
                    Return False
                End If
                End Using
            Else
                Using rptDoc As New FacturaM
                rptDoc.SetDataSource(Dat)
                Impresora.PrinterSettings = New PrinterSettings
                If Impresora.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rptDoc.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                    rptDoc.PrintToPrinter(Impresora.PrinterSettings.Copies, _
                                          Impresora.PrinterSettings.Collate, _
                                          Impresora.PrinterSettings.FromPage, _
                                          Impresora.PrinterSettings.ToPage _
                                         )
                    Return True
                Else
                    Return False
                End If
                End Using
            End If

        End If

    End Function

    ''' <summary>
    ''' Prints one receipt per due-date row. Impres is passed by value and reset to False below, so
    ''' the caller's value has no effect.
    ''' </summary>
    Private Sub ImprimirRecibo(ByVal Impres As Boolean)
        ' With no due dates there is nothing to print.
        If Me.dgVencimientos2.Rows.Count <= 0 Then
            Exit Sub
        End If

        Dim CodCliente As String
        Dim Cliente As String
        Dim Direccion As String
        Dim CP As String
        Dim CIF As String
        Dim Poblacion As String
        Dim Provincia As String
        Dim Pais As String
        Dim Entidad As String
        Dim Oficina As String
        Dim DC As String
        Dim Cuenta As String
        Dim Fecha As Date
        Dim FechaVencimiento As Date
        Dim Lugar As String

        Dim Tabla3 As New DataSet
        ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" + Replace(Me.cmbSerie.Text, "'", "''") + "'", Tabla3)
        Dim Vis As Boolean = True
        If Tabla3.Tables(0).Rows.Count > 0 Then
            Vis = ExtraeCampo(Tabla3.Tables(0).Rows(0)("IsVis"), True, "dd/MM/yy")
        End If

        ' The place printed on receipts ("Lugar") is read from the current user's registry. If the
        ' key is missing it is created with an empty Lugar, so the first receipts print it blank.
        Dim Reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura", True)
        If IsNothing(Reg) Then
            'creamos la clave en caso de que no exista...
            Reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura")
            Reg.SetValue("Lugar", "")
        End If
        Lugar = Reg.GetValue("Lugar", "")
        Reg.Close()

        Dim vtcodigo As String = Me.cmbSerie.Text & Me.txtNumero.Text
        CodCliente = Me.txtNCliente.Text
        Cliente = Me.lblNombre.Text
        Direccion = Me.lblDireccion.Text
        CP = Me.lblCP.Text
        CIF = Me.lblCIF.Text
        Poblacion = Me.lblPoblacion.Text
        Provincia = Me.lblProvincia.Text
        Pais = Me.lblPais.Text
        Entidad = Me.txtEntidad.Text
        Oficina = Me.txtOficina.Text
        DC = Me.txtDC.Text
        Cuenta = Me.txtCuenta.Text

        Fecha = Me.dpFecha.Value

        ' Cliente is rebuilt as a block: name, address, "CP city (province)", country.
        Cliente = Cliente & vbCrLf & Direccion & vbCrLf & CP & " " & Poblacion & " (" & Provincia & ")" & vbCrLf & Pais
        ' The bank account is joined as entity - office - DC - account.
        Cuenta = Entidad & " - " & Oficina & " - " & DC & " - " & Cuenta

        Impres = False

        Dim Row As DataGridViewRow
        For Each Row In Me.dgVencimientos2.Rows

            ' Empty cells fall back to number 0, date "01/01/00" and amount 0.
            Dim Numero As Integer = CInt(TextoNumerico(ExtraeCampo(Row.Cells(cVencimNumero.Name).Value, "0", "dd/MM/yy"), "0", -1))

            FechaVencimiento = CDate(ExtraeCampo(Row.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy"))

            Dim Importe As Double
            Importe = TextoNumerico(ExtraeCampo(Row.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy"), "0", -1)

            ' A fresh Dataset1 for each row makes each report hold only that receipt.
            Dim Dat As New Dataset1

            ' The amount in words is upper-cased after "LA CANTIDAD DE ", and the amount itself is
            ' narrowed to Single.
            Dat.Recibo.AddReciboRow(vtcodigo, Cliente, UCase("LA CANTIDAD DE " + Moneda_A_Letras(Importe)), CStr(Numero), CSng(Importe), FechaVencimiento, Cuenta, Fecha, Lugar)

            CargarDatosCabecera(Dat, Vis)
            ' Only the first accepted dialog is needed. After OK, Impres becomes True and later
            ' receipts go straight to the same printer settings; after cancel, the next row asks
            ' again. Example: three due dates with OK on the first give one dialog and three
            ' receipts.
            If Impres = True Then
                Using rptDoc As New Recibo
                rptDoc.SetDataSource(Dat)
                rptDoc.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                rptDoc.PrintToPrinter(Impresora.PrinterSettings.Copies, _
                                      Impresora.PrinterSettings.Collate, _
                                      Impresora.PrinterSettings.FromPage, _
                                      Impresora.PrinterSettings.ToPage _
                                     )
                End Using
            Else

                Using rptDoc As New Recibo
                rptDoc.SetDataSource(Dat)
                Impresora.PrinterSettings = New PrinterSettings
                If Impresora.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rptDoc.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                    rptDoc.PrintToPrinter(Impresora.PrinterSettings.Copies, _
                                          Impresora.PrinterSettings.Collate, _
                                          Impresora.PrinterSettings.FromPage, _
                                          Impresora.PrinterSettings.ToPage _
                                         )
                    Impres = True
                End If
                End Using
            End If
        Next

    End Sub

    ''' <summary>
    ''' Disables every editing area and button so the invoice cannot be changed.
    ''' </summary>
    Private Sub Bloquear()
        Me.PanelRectificativa.Enabled = False
        Me.DatosFactura.Enabled = False
        Me.DatosCliente.Enabled = False
        Me.Observaciones.Enabled = False
        Me.btnAñadir.Enabled = False
        Me.btnAñadirAlbaran.Enabled = False
        Me.btnEliminar.Enabled = False
        Me.btnModificar.Enabled = False
        Me.FormasPago.Enabled = False
        Me.lstTotal.Enabled = False
        Me.txtDescuento.Enabled = False
    End Sub

    Private Sub Encabezado()
        ' Column 2 shrinks by exactly the width column 5 gains (355 + 55 = 410), so the list keeps
        ' the same total width.
        If Me.ckDescuento.Checked = True Then
            Tabla.Columns(2).Width = 355
            Tabla.Columns(5).Width = 55
        Else
            Tabla.Columns(2).Width = 410
            Tabla.Columns(5).Width = 0
            'borrando descuentos si hubiera
            Dim lvi As ListViewItem
            ' Without a discount, column 5 is hidden and emptied on every line so no discount
            ' stays in the data.
            For Each lvi In Tabla.Items
                lvi.SubItems(5).Text = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the client named by txtNCliente into the form, or clears the client fields when none
    ''' exists.
    ''' </summary>
    Private Sub RellenaDatos()
        ' This local Tabla hides the form's line list of the same name only inside this method;
        ' Encabezado still works on the list.
        Dim Tabla As New DataSet
        ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", Tabla)

        If Tabla.Tables(0).Rows.Count > 0 Then

            Dim Lin As DataRow
            For Each Lin In Tabla.Tables(0).Rows
                Me.lblNombre.Text = ExtraeCampo(Lin("Nombre"), "", "dd/MM/yy")
                Me.lblCIF.Text = ExtraeCampo(Lin("CIF"), "", "dd/MM/yy")
                Me.lblCContabilidad.Text = ExtraeCampo(Lin("Codigo"), "", "dd/MM/yy")
                Me.lblCP.Text = ExtraeCampo(Lin("CPostal"), "", "dd/MM/yy")
                Me.txtCuenta.Text = ExtraeCampo(Lin("Cuenta"), "", "dd/MM/yy")
                Me.txtDC.Text = ExtraeCampo(Lin("DC"), "", "dd/MM/yy")
                Me.lblDireccion.Text = ExtraeCampo(Lin("Direccion"), "", "dd/MM/yy")
                Me.txtEntidad.Text = ExtraeCampo(Lin("Entidad"), "", "dd/MM/yy")
                Me.txtOficina.Text = ExtraeCampo(Lin("Oficina"), "", "dd/MM/yy")
                Me.lblPais.Text = ExtraeCampo(Lin("Pais"), "", "dd/MM/yy")
                Me.lblPoblacion.Text = ExtraeCampo(Lin("Poblacion"), "", "dd/MM/yy")
                Me.lblProvincia.Text = ExtraeCampo(Lin("Provincia"), "", "dd/MM/yy")

                ' Payment type "0" selects the first entry, and any other value selects the
                ' second.
                Me.cmbFPago.SelectedIndex = IIf(ExtraeCampo(Lin("FPago"), "0", "dd/MM/yy") = "0", 0, 1)

                Me.lblFPago.Text = ExtraeCampo(Lin("CPago"), "", "dd/MM/yy")
                Me.ckDescuento.Checked = ExtraeCampo(Lin("Descuento"), False, "dd/MM/yy")
                Me.txtEntidad.Text = ExtraeCampo(Lin("Entidad"), "", "dd/MM/yy")
                Me.txtDC.Text = ExtraeCampo(Lin("DC"), "", "dd/MM/yy")
                Me.txtOficina.Text = ExtraeCampo(Lin("Oficina"), "", "dd/MM/yy")
                Me.txtCuenta.Text = ExtraeCampo(Lin("Cuenta"), "", "dd/MM/yy")

                ' The discount panel and the column layout follow the client's discount flag.
                Me.PanelDescuento.Visible = ckDescuento.Checked
                Encabezado()
            Next

            ' Looks up the description of the client's payment code. If several rows match, the
            ' last one in Descripcion order is kept.
            If Me.lblFPago.Text <> "" Then
                Dim Tabla2 As New DataSet
                ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(Me.lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", Tabla2)
                If Tabla2.Tables(0).Rows.Count > 0 Then
                    Dim Lin2 As DataRow
                    For Each Lin2 In Tabla2.Tables(0).Rows
                        Me.lblDescripcion.Text = ExtraeCampo(Lin2.Item(0), "", "dd/MM/yy")
                    Next
                End If
            End If

            ' Runs only when the client exists; otherwise LimpiarCli clears the client data.
            Me.Desbloquear2()
        Else
            LimpiarCli()
        End If

    End Sub

End Class
