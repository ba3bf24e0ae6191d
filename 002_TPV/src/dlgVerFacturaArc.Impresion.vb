' Prints the invoice shown on this form. Imprimir copies the header labels, the lines of Tabla and
' the due dates in lstVencimientos into a Dataset1, then CargarDatosCabecera adds the header data.
' It then picks one of four report classes from VersionTPV and the discount checkbox and previews
' it in a modal dlgImprimir. Escape closes the form, and F6 prints only while btnImprimir is
' enabled. SeleccionaRetension turns a retention value into its description.
Option Strict Off
Option Explicit On
Partial Public Class dlgVerFacturaArc
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "" for an empty value or when no row matches. The value is parsed with TextoNumerico
    ''' and CDbl, then turned back into text with Str, so that it can be compared with the stored
    ''' Valor column. If several rows match, the description of the last row is kept.
    ''' </summary>
    Private Function SeleccionaRetension(ByVal Valor As String) As String
        If Valor = "" Then
            SeleccionaRetension = ""
        Else
            Dim ds As New DataSet
            Dim dr As DataRow
            ConsultaSQL("SELECT Descripcion  FROM TiposRetensionIngresos  WHERE Valor='" & Str(CDbl(TextoNumerico(Valor, "0", -1))) & "'", ds)
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr In ds.Tables(0).Rows
                    SeleccionaRetension = ExtraeCampo(dr(0), "", "dd/MM/yy")
                Next
            Else
                SeleccionaRetension = ""
            End If
        End If
    End Function
    Private Sub dlgVerFactura_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As System.Windows.Forms.Keys = e.KeyCode
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
            Case System.Windows.Forms.Keys.F6 ' Imprimir
                If Me.btnImprimir.Enabled Then
                    Imprimir()
                End If
        End Select
    End Sub
    Private Sub Imprimir()
        Dim ds As New DataSet
        Dim SerieTieneIva As Boolean = True

        Dim Dialogo As dlgImprimir
        Dim dset As Dataset1
        Dim itemimp As ListViewItem
        Dim i As Integer

        ' The series is the first character of the invoice number in lblFactura, and its quotes
        ' are doubled before it goes into the SQL. If the series has no row, SerieTieneIva stays
        ' True.
        ConsultaSQL("SELECT IsVis FROM SeriesFacturacion WHERE Serie='" & Replace(Mid(Me.lblFactura.Text, 1, 1), "'", "''") & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            SerieTieneIva = ExtraeCampo(ds.Tables(0).Rows(0).Item("IsVis"), True, "dd/MM/yy")
        End If

        dset = New Dataset1
        With dset.Factura
            ' When the series has no VAT, the CIF column is left blank. The payment text comes
            ' from lblFormaPago while PanelFPago is hidden and from lblDescripcion while it is
            ' shown. The bank account is built from four parts joined by " - ". The CDate and CDbl
            ' conversions throw an exception if a label does not hold a valid date or number.
            .AddFacturaRow(Me.lblFactura.Text, Me.lblNCliente.Text, Me.lblNombre.Text _
                & vbNewLine & Me.lblDireccion.Text & vbNewLine & Me.lblCP.Text & " " & Me.lblPoblacion.Text _
                & vbNewLine & Me.lblProvincia.Text & " " & Me.lblPais.Text, IIf(SerieTieneIva, Me.lblCIF.Text, ""), Me.lblDireccion.Text, _
                            Me.lblCP.Text, Me.lblPoblacion.Text, Me.lblProvincia.Text, _
                            Me.lblPais.Text, CDate(Me.lblFecha.Text), CDbl(Me.lblBaseImponible.Text), Me.lblTipoIVA.Text, CDbl(Me.lblCuotaIVA.Text), CDbl(Me.lblTotal.Text), _
                            "", "", _
                            IIf(Not Me.PanelFPago.Visible, Me.lblFormaPago.Text, Me.lblDescripcion.Text), "", "", "", Me.lblEntidad.Text & " - " & Me.lblOficina.Text _
                            & " - " & Me.lblDC.Text & " - " & Me.lblCuenta.Text, Me.lblObservaciones.Text, _
                            TextoNumerico(Me.lblDescuento.Text, "0", -1), _
                            TextoNumerico(Me.lblDescuentoEur.Text, "0", -1), _
                            Me.lblTipoRetension.Text, _
                TextoNumerico(Me.lblCuotaRetension.Text, "0", -1))
        End With

        ' Detail rows are numbered from 1 in the order they appear in the list.
        i = 1
        For Each itemimp In Me.Tabla.Items
            ' An empty quantity, price or amount cell stays empty. Otherwise the cell is parsed,
            ' and price and amount are reformatted with DecimVenta. The fifth column is always
            ' parsed and rounded to two decimals through Format, so 3.456 becomes "3.46" and then
            ' 3.46.
            dset.Detalle.AddDetalleRow(i, IIf(itemimp.SubItems(1).Text = "", "", CStr(CDbl(TextoNumerico(itemimp.SubItems(1).Text, "0", -1)))), _
                                       IIf(itemimp.Text = "", "", itemimp.Text & " - ") & itemimp.SubItems(2).Text, _
                                       IIf(itemimp.SubItems(4).Text = "", "", Format(CDbl(TextoNumerico(itemimp.SubItems(4).Text, "0", -1)), "##,###,##" & DecimVenta)), _
                                       CDbl(Format(CDbl(TextoNumerico(itemimp.SubItems(5).Text, "0", -1)), "0.00")), _
                                       IIf(itemimp.SubItems(6).Text = "", "", Format(CDbl(TextoNumerico(itemimp.SubItems(6).Text, "0", -1)), "##,###,##" & DecimVenta)), _
                                       itemimp.SubItems(3).Text, "", "")

            i = i + 1
        Next

        For i = 0 To Me.lstVencimientos.Items.Count - 1
            ' A due date that IsDate rejects is replaced by the literal "01/01/00", so CDate does
            ' not fail on that row.
            dset.Vencimientos2.AddVencimientos2Row(CInt(TextoNumerico(Me.lstVencimientos.Items(i).Text, "0", -1)), CDate(IIf(IsDate(Me.lstVencimientos.Items(i).SubItems(1).Text), Me.lstVencimientos.Items(i).SubItems(1).Text, "01/01/00")), CDbl(TextoNumerico(Me.lstVencimientos.Items(i).SubItems(2).Text, "0", -1)))
        Next

        CargarDatosCabecera(dset, SerieTieneIva)

        Dialogo = New dlgImprimir
        Dialogo.Owner = Me

        ' The version sets the family of report (the T classes or the plain ones), and ckDescuento
        ' picks the variant with discount columns. Each branch sets the data source before it
        ' assigns and refreshes the viewer.
        If VersionTPV = 2 Then
            If ckDescuento.Checked = True Then
                Dim report As New FacturaDescuentoT
                report.SetDataSource(dset)
                Dialogo.Impresora.ReportSource = report
                Call Dialogo.Impresora.Refresh()
                Dialogo.ShowDialog()
            Else
                Dim report As New FacturaT
                report.SetDataSource(dset)
                Dialogo.Impresora.ReportSource = report
                Call Dialogo.Impresora.Refresh()
                Dialogo.ShowDialog()
            End If
        Else
            If ckDescuento.Checked = True Then
                Dim report As New FacturaDescuento
                report.SetDataSource(dset)
                Dialogo.Impresora.ReportSource = report
                Call Dialogo.Impresora.Refresh()
                Dialogo.ShowDialog()
            Else
                Dim report As New Factura
                report.SetDataSource(dset)
                Dialogo.Impresora.ReportSource = report
                Call Dialogo.Impresora.Refresh()
                Dialogo.ShowDialog()
            End If
        End If
        ' This runs after the modal dialog closes, so the report is disposed only once the user
        ' has finished with the preview.
        CType(Dialogo.Impresora.ReportSource, IDisposable).Dispose()
        Dialogo.Dispose()
    End Sub
    ''' <summary>
    ''' Uses raw key codes 27 and 117, which are Escape and F6, and so gives the same actions as the
    ''' form's KeyUp handler.
    ''' </summary>
    Private Sub Tabla_KeyUpEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyUpEvent)
        Dim KeyCode As Short = e.keyCode
        Select Case KeyCode
            Case 27 ' Escape
                Me.Close()
            Case 117 'F6 Imprimir
                If Me.btnImprimir.Enabled Then
                    Imprimir()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Holds invoice header settings: an active flag, a logo flag, an image path, seven header
    ''' lines and a footer.
    ''' </summary>
    Public Structure CabecFac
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
End Class
