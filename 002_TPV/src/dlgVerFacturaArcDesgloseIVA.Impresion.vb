' Fills a typed report dataset with the invoice shown on this form and previews it through one of
' four Crystal Reports layouts; it also rebuilds the per-VAT-rate totals for the shown lines.
' Imprimir reads the header labels, the lines in Tabla and the due dates in lstVencimientos, then
' takes the VAT flag from the invoice series. It passes the dataset and that flag to
' CargarDatosCabecera before binding the report. F6 on the grid runs Imprimir only while the print
' button is enabled. CalcularTabla rebuilds lstTotal from Tabla and the TiposIVA table, applying
' the discount percentage in lblDescuento.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class dlgVerFacturaArcDesgloseIVA
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    ' Imprimir factura
    Public Structure CabecFac
        ''' <summary>
        ''' Groups the printed invoice header settings: an active flag, a logo flag with its image
        ''' path, seven header text lines and a footer line.
        ''' </summary>
        Dim Activa As Boolean
        Dim Logo As Boolean
        Dim RutaImagen As String
        Dim Cabecera1 As String
        Dim Cabecera2 As String
        Dim Cabecera3 As String
        Dim Cabecera4 As String
        Dim Cabecera5 As String
        Dim Cabecera6 As String
        Dim Cabecera7 As String
        Dim PiePagina As String
    End Structure
#End Region

#Region "Imprimir"
    Private Sub Imprimir()
        ' *******************************************************************
        ' * Imprime la factura.                                             *
        ' *******************************************************************


        Dim dlgImprimir As dlgImprimir

        ' Creamos el dataset que contendrá los datos 
        Dim ds As New Dataset1

        ' Despite its name, this holds the result of the invoice-series lookup below.
        Dim rsCheques As New DataSet

        Dim ListItem As ListViewItem
        Dim i As Integer
        Dim SinIVA As Boolean
        ' If the series is not found, the flag keeps this default of True.
        SinIVA = True

        ' Comprobamos si el cliente necesita IVA o no.

        ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" & Replace(Mid(Me.lblFactura.Text, 1, 1), "'", "''") & "'", rsCheques)

        If rsCheques.Tables(0).Rows.Count > 0 Then
            ' The series is the first character of the invoice number, with single quotes doubled
            ' for the SQL literal; the IsVis column of the first matching row decides the flag,
            ' with True passed to ExtraeCampo as the fallback.
            SinIVA = CBool(ExtraeCampo(rsCheques.Tables(0).Rows(0)("IsVis"), True, "dd/MM/yy"))
        End If

        '*********************************************************
        'PROCEDIMIENTO DISTINTO AL DE LA VERSION NORMAL DEL TPV 
        '*********************************************************
        With ds.Factura
            ' One header row: the third field packs name, street, postcode with town, and province
            ' with country into a single block separated by line breaks, while the same address
            ' parts are also passed one by one; the discount texts go through TextoNumerico with
            ' "0" as the fallback.
            .AddFacturaRow _
            (Me.lblFactura.Text, _
             Me.lblNCliente.Text, _
             Me.lblNombre.Text & vbNewLine & _
             Me.lblDireccion.Text & vbNewLine & Me.lblCP.Text & " " & Me.lblPoblacion.Text & vbNewLine & Me.lblProvincia.Text & " " & Me.lblPais.Text, _
             Me.lblCIF.Text, _
             Me.lblDireccion.Text, _
             Me.lblCP.Text, _
             Me.lblPoblacion.Text, _
             Me.lblProvincia.Text, _
             Me.lblPais.Text, _
             Me.lblFecha.Text, _
             Me.lblBaseImponible.Text, _
             0, _
             Me.lblCuotaIVA.Text, _
             Me.lblTotal.Text, _
             Me.lblFormaPago.Text, _
             Me.lblFPago.Text, _
             Me.lblDescripcion.Text, _
             Me.lblEntidad.Text, _
             Me.lblOficina.Text, _
             Me.lblDC.Text, _
             Me.lblCuenta.Text, _
             Me.lblObservaciones.Text, _
             TextoNumerico(Me.lblDescuento.Text, "0", -1), _
             TextoNumerico(Me.lblDescuentoEur.Text, "0", -1), "", _
             0)
        End With

        ' Rellenamos el dataset con los datos
        For Each ListItem In Tabla.Items
            ' One detail row per grid line; CLng raises an error if the first column is not a
            ' whole number. Empty quantity, price and amount cells stay empty rather than showing
            ' zero, the description is prefixed with "code - ", the price and amount use the
            ' sale-decimals mask from Comun, and column 5 is always printed with two decimals.
            ds.Detalle.AddDetalleRow _
            (CLng(ListItem.Text), _
             IIf(ListItem.SubItems(1).Text = "", "", CStr(CDbl(TextoNumerico(ListItem.SubItems(1).Text, "0", -1)))), _
             IIf(ListItem.Text <> "", ListItem.Text & " - ", "") & ListItem.SubItems(2).Text, _
             IIf(ListItem.SubItems(4).Text = "", "", Format(CDbl(TextoNumerico(ListItem.SubItems(4).Text, "0", -1)), "##,###,##" & Comun.DecimVenta)), _
             Format(CDbl(TextoNumerico(ListItem.SubItems(5).Text, "0", -1)), "0.00"), _
             IIf(ListItem.SubItems(6).Text = "", "", Format(CDbl(TextoNumerico(ListItem.SubItems(6).Text, "0", -1)), "##,###,##" & Comun.DecimVenta)), _
             ListItem.SubItems(3).Text, "", "")
        Next

        ' Incluimos los vencimientos en el dataset
        For i = 0 To lstVencimientos.Items.Count - 1
            ' A due date that is not a valid date is replaced by "01/01/00", so the typed row
            ' still receives a date value.
            ds.Vencimientos2.AddVencimientos2Row(TextoNumerico(lstVencimientos.Items(i).Text, "0", -1), IIf(IsDate(lstVencimientos.Items(i).SubItems(1).Text), lstVencimientos.Items(i).SubItems(1).Text, "01/01/00"), TextoNumerico(lstVencimientos.Items(i).SubItems(2).Text, "0", -1))
        Next

        ' Must run after the rows above are added and before SetDataSource, so the header data
        ' reaches the report.
        CargarDatosCabecera(ds, SinIVA)

        ' Mostramos el diseño del informe
        dlgImprimir = New dlgImprimir
        dlgImprimir.Owner = Me
        ' Version 2 of the TPV uses the T layouts; in both branches the discount checkbox chooses
        ' between the layout with a discount column and the plain one.
        If Comun.VersionTPV = 2 Then
            If ckDescuento.Checked Then
                Dim rpt2 As New FacturaDescuentoT
                rpt2.SetDataSource(ds)
                dlgImprimir.Impresora.ReportSource = rpt2
                dlgImprimir.Impresora.Refresh()
                dlgImprimir.ShowDialog()
            Else
                Dim rpt2 As New FacturaT
                rpt2.SetDataSource(ds)
                dlgImprimir.Impresora.ReportSource = rpt2
                dlgImprimir.Impresora.Refresh()
                dlgImprimir.ShowDialog()
            End If
        Else
            If ckDescuento.Checked Then
                Dim rpt2 As New FacturaDescuento
                rpt2.SetDataSource(ds)
                dlgImprimir.Impresora.ReportSource = rpt2
                dlgImprimir.Impresora.Refresh()
                dlgImprimir.ShowDialog()
            Else
                Dim rpt2 As New Factura
                rpt2.SetDataSource(ds)
                dlgImprimir.Impresora.ReportSource = rpt2
                dlgImprimir.Impresora.Refresh()
                dlgImprimir.ShowDialog()
            End If
        End If
        ' The report is disposed through ReportSource once the modal preview closes, whichever of
        ' the four layouts was bound; the dialog is disposed afterwards.
        CType(dlgImprimir.Impresora.ReportSource, ReportDocument).Dispose()
        dlgImprimir.Dispose()


    End Sub
#End Region

#Region "Eventos de la tabla"
    Private Sub Tabla_KeyUpEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyUpEvent)
        Select Case e.keyCode
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
            Case System.Windows.Forms.Keys.F6
                ' Mirrors the print button, so F6 cannot print while that button is disabled.
                If btnImprimir.Enabled = True Then Imprimir()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Each lstTotal row holds the discounted base, the VAT description, the VAT amount and the
    ''' total. Example: a 10% discount, a line of 100 at 21% gives 90.00, 18.90 and 108.90; a second
    ''' line of 50 at the same rate raises the base to 135.00, the VAT to 28.35 and the total to
    ''' 163.35.
    ''' </summary>
    Private Sub CalcularTabla()
        ' *********************************************************************
        ' * Muestra el total de las lineas a mostrar a partir del descuento   *
        ' * introducido.                                                      *
        ' *********************************************************************

        Dim tiposiva As DataSet
        Dim i As Integer
        Dim keys() As DataColumn
        Dim j As Integer
        Dim myValueArray(0) As Object
        Dim myRowIva As DataRow
        Dim DescTotal As Double

        ' Discount as a percentage; an empty or non-numeric label gives 0, so lines are totalled
        ' undiscounted.
        DescTotal = TextoNumerico(lblDescuento.Text, "0", -1)

        ConsultaSQL("SELECT * FROM TiposIVA", tiposiva)

        ' Rates are looked up by their description, which is made the primary key so that
        ' Rows.Find can be used below.
        If tiposiva.Tables(0).Rows.Count > 0 Then
            ReDim keys(1)
            keys(0) = tiposiva.Tables(0).Columns("Descripcion")
            tiposiva.Tables(0).PrimaryKey = keys
        Else
            MsgBox("No existen ningún tipo de iva, no se puede guardar la factura", _
                MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Totals are always rebuilt from scratch, so calling this again after the discount changes
        ' does not add lines twice.
        lstTotal.Items.Clear()
        For i = 0 To Tabla.Items.Count - 1
            If lstTotal.Items.Count > 0 Then
                For j = 0 To lstTotal.Items.Count - 1
                    ' Column 7 of the grid holds the VAT description and is the grouping key. A
                    ' line is only counted when its columns 6 and 8 are numeric and its rate
                    ' exists in TiposIVA; otherwise it is skipped.
                    If lstTotal.Items(j).SubItems(1).Text = Tabla.Items(i).SubItems(7).Text Then
                        If IsNumeric(Tabla.Items(i).SubItems(6).Text) And IsNumeric(Tabla.Items(i).SubItems(8).Text) Then
                            myValueArray(0) = Tabla.Items(i).SubItems(7).Text
                            If tiposiva.Tables(0).Rows.Count > 0 Then
                                myRowIva = tiposiva.Tables(0).Rows.Find(myValueArray)
                            End If
                            If Not myRowIva Is Nothing Then
                                Dim ImporteIva As Double = IIf(IsNumeric(Tabla.Items(i).SubItems(5).Text), Tabla.Items(i).SubItems(5).Text, "0")
                                ' The base is accumulated on the stored two-decimal text, so each
                                ' line is rounded to cents before it is added. VAT and total are
                                ' then recomputed from the whole accumulated base, not summed per
                                ' line.
                                lstTotal.Items(j).SubItems(0).Text = Format(CDbl(lstTotal.Items(j).SubItems(0).Text) + Tabla.Items(i).SubItems(6).Text * (1 - DescTotal / 100), "0.00")
                                lstTotal.Items(j).SubItems(2).Text = Format(CDbl(lstTotal.Items(j).SubItems(0).Text) * (ExtraeCampo(myRowIva("Valor"), 0, "dd/MM/yy") / 100), "0.00")
                                lstTotal.Items(j).SubItems(3).Text = Format(CDbl(lstTotal.Items(j).SubItems(0).Text) * (1 + (ExtraeCampo(myRowIva("Valor"), 0, "dd/MM/yy") / 100)), "0.00")
                            End If
                            Exit For
                        End If
                    ElseIf j = lstTotal.Items.Count - 1 Then
                        If IsNumeric(Tabla.Items(i).SubItems(6).Text) And IsNumeric(Tabla.Items(i).SubItems(8).Text) Then
                            myValueArray(0) = Tabla.Items(i).SubItems(7).Text
                            If tiposiva.Tables(0).Rows.Count > 0 Then
                                myRowIva = tiposiva.Tables(0).Rows.Find(myValueArray)
                            End If
                            If Not myRowIva Is Nothing Then
                                Dim ImporteIva As Double

                                ImporteIva = IIf(IsNumeric(Tabla.Items(i).SubItems(5).Text), Tabla.Items(i).SubItems(5).Text, "0")
                                ' The new row is appended at index Count, which is the last index
                                ' plus one; Exit For then leaves the loop, so the changed counter
                                ' is not reused.
                                j += 1
                                lstTotal.Items.Add(Format(Tabla.Items(i).SubItems(6).Text * (1 - DescTotal / 100), "0.00"))
                                lstTotal.Items(j).SubItems.Add(Tabla.Items(i).SubItems(7).Text)
                                lstTotal.Items(j).SubItems.Add(Format(CDbl(lstTotal.Items(j).SubItems(0).Text) * (ExtraeCampo(myRowIva("Valor"), 0, "dd/MM/yy") / 100), "0.00"))
                                lstTotal.Items(j).SubItems.Add(Format(CDbl(lstTotal.Items(j).SubItems(0).Text) * (1 + (ExtraeCampo(myRowIva("Valor"), 0, "dd/MM/yy") / 100)), "0.00"))
                            End If
                            Exit For
                        End If
                    End If
                Next
            Else
                ' The first countable line always starts the list at index 0.
                If IsNumeric(Tabla.Items(i).SubItems(6).Text) And IsNumeric(Tabla.Items(i).SubItems(8).Text) Then
                    myValueArray(0) = Tabla.Items(i).SubItems(7).Text
                    If tiposiva.Tables(0).Rows.Count > 0 Then
                        myRowIva = tiposiva.Tables(0).Rows.Find(myValueArray)
                    End If
                    If Not myRowIva Is Nothing Then
                        Dim ImporteIva As Double

                        ImporteIva = IIf(IsNumeric(Tabla.Items(i).SubItems(5).Text), Tabla.Items(i).SubItems(5).Text, "0")
                        j = 0
                        lstTotal.Items.Add(Format(Tabla.Items(i).SubItems(6).Text * (1 - DescTotal / 100), "0.00"))
                        lstTotal.Items(j).SubItems.Add(Tabla.Items(i).SubItems(7).Text)
                        lstTotal.Items(j).SubItems.Add(Format(CDbl(lstTotal.Items(j).SubItems(0).Text) * (ExtraeCampo(myRowIva("Valor"), 0, "dd/MM/yy") / 100), "0.00"))
                        lstTotal.Items(j).SubItems.Add(Format(CDbl(lstTotal.Items(j).SubItems(0).Text) * (1 + (ExtraeCampo(myRowIva("Valor"), 0, "dd/MM/yy") / 100)), "0.00"))
                    End If
                End If
            End If
        Next
    End Sub
End Class
