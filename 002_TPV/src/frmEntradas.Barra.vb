' Handles the toolbar of a supplier goods-receipt form: validating a receipt before saving,
' starting, editing, cancelling, deleting and printing it, and recording purchase prices for newly
' added articles. Barra_ButtonClick maps each button position to one of these routines. Receipt
' lines live in the list view lstEntradas and are read by fixed SubItems column index, so every
' routine here depends on that column layout. GuardarPreciosNuevos opens the shared Conexion
' itself and always closes it when done; the other queries go through ConsultaSQL and EjecutaSQL.
Option Explicit On 
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

#Region "Funciones generales de Modificar,Nuevo,Cancelar,Cerrar,Abrir..."
    ''' <summary>
    ''' Returns True when a check fails, after showing a message, so callers must treat True as
    ''' "stop". When every check passes, control falls off the end and the function returns the
    ''' default False. Checks run in order: a series is selected, the receipt has at least one line,
    ''' and the supplier is known.
    ''' </summary>
    Public Function Seguridades() As Boolean
        Dim dsFamilia As New DataSet
        'Seguridades
        'Que exista un código y nombre de serie
        If cmbSerie.SelectedIndex < 0 Then
            MsgBox("Seleccione una serie válida", MsgBoxStyle.Information)
            cmbSerie.Focus()
            Return True
        End If
        'Que existan líneas de albarán
        If lstEntradas.Items.Count = 0 Then
            MsgBox("Por favor, introduce los artículos en el albarán.", MsgBoxStyle.Exclamation)
            Return True
        End If
        ' Both the supplier number and the displayed name must match the same row, so a name label
        ' that is out of sync with the number fails even when the number exists.
        ConsultaSQL("select * from proveedores where nproveedor='" & SQLstr(txtProveedor.Text) & "' and nombre='" & SQLstr(lblProveedor.Text) & "'", dsFamilia)
        If dsFamilia.Tables(0).Rows.Count = 0 Then
            MsgBox("El nombre o número de proveedor no es correcto.", MsgBoxStyle.Exclamation)
            dsFamilia.Clear()
            Return True
        Else
            dsFamilia.Clear()
        End If

    End Function
    ''' <summary>
    ''' Inserts one PreciosArticulos row for each list line flagged as new (column 15 = "1"). The
    ''' pair of article code (column 2) and own code (column 17) must not already have a price row,
    ''' and each pair is inserted only once per call.
    ''' </summary>
    Private Sub GuardarPreciosNuevos()

        Dim codigos() As Object
        Dim dr As DataRow
        Dim i As Integer
        Dim bcompra As Boolean
        Dim dspreciosact As New DataSet
        Dim cmSQLArticulos As SqlCommand
        Dim ibs As Integer
        Dim bexiste As Boolean
        Dim beneficio, precio3, precivaven, preciocompra, precivacom, preciven, precio2, precio1 As Double
        Dim recivaven, recivacom, beneef, recargoequiv, beneportantven, beneporant As Double
        Dim Artic As Boolean
        Dim preciobase, preciobasecompra, preciocosteproducto As Double

        ' The left join keeps price rows that have no matching article, and isnull turns their
        ' missing current price into 0.
        ConsultaSQL("SELECT PreciosArticulos.*, isnull(Articulos.PrecioActual,0) as PrecioActual" & _
        " FROM PreciosArticulos LEFT OUTER JOIN Articulos ON PreciosArticulos.CodArticulo=Articulos.CodArticulo", dspreciosact)
        If dspreciosact.Tables(0).Rows.Count > 0 Then
            ' The composite key CodArticulo+CodPropio lets Rows.Find take the codigos array, in
            ' the same order. The key is only set when rows exist, which is why Find is guarded
            ' further down: Find on a table without a primary key throws.
            Dim pk(2) As DataColumn
            pk(0) = dspreciosact.Tables(0).Columns("CodArticulo")
            pk(1) = dspreciosact.Tables(0).Columns("CodPropio")
            dspreciosact.Tables(0).PrimaryKey = pk
        End If

        dr = Nothing
        ' Two slots, one per key column, in key order.
        ReDim codigos(1)

        Artic = True
        cmSQLArticulos = New SqlCommand("", Conexion)
        ' One connection serves all inserts. Finally closes it even when an insert fails.
        Conexion.Open()
        Try
            For i = 0 To lstEntradas.Items.Count - 1
                If lstEntradas.Items.Item(i).SubItems(15).Text = "1" Then 'Guardar nuevos articulos
                    Artic = True
                    ' Resetting dr stops a match from an earlier line counting for this one when
                    ' the table is empty and Find is skipped.
                    dr = Nothing
                    'Para no guardar por duplicado el mismo precio del mismo artículo
                    For ibs = 0 To i - 1
                        If lstEntradas.Items.Item(ibs).SubItems(15).Text = "1" And lstEntradas.Items.Item(ibs).SubItems(2).Text = lstEntradas.Items.Item(i).SubItems(2).Text And lstEntradas.Items.Item(ibs).SubItems(17).Text = lstEntradas.Items.Item(i).SubItems(17).Text Then
                            Artic = False
                            Exit For
                        End If
                    Next

                    If Artic Then
                        codigos(0) = lstEntradas.Items.Item(i).SubItems(2).Text 'Codigo Articulo
                        codigos(1) = lstEntradas.Items.Item(i).SubItems(17).Text 'Código Propio


                        If dspreciosact.Tables(0).Rows.Count > 0 Then
                            dr = dspreciosact.Tables(0).Rows.Find(codigos)
                        End If

                        If dr Is Nothing Then
                            ' Purchase base is the unit price (column 11) less the discount
                            ' percent (column 12). For example, 20 with 10 gives 20 * 0.9 = 18.
                            preciobasecompra = (TextoNumerico(lstEntradas.Items.Item(i).SubItems(11).Text, "0", -1) * (1 - (TextoNumerico(lstEntradas.Items.Item(i).SubItems(12).Text, "0", -1) / 100)))
                            beneportantven = TextoNumerico(lstEntradas.Items.Item(i).SubItems(18).Text, "0", -1)
                            ' Adds VAT and equivalence surcharge together. With 21 and 5.2, a base
                            ' of 18 gives 18 * 1.262 = 22.716.
                            precivacom = preciobasecompra * (1 + ((ValorIVA + ValorRecargo) / 100))
                            preciocompra = preciobasecompra
                            ' Column 10 with the same discount applied. It is stored as
                            ' CosteGramo, while column 9 (preciobase) is stored as Peso.
                            preciocosteproducto = (TextoNumerico(lstEntradas.Items.Item(i).SubItems(10).Text, "0", -1) * (1 - (TextoNumerico(lstEntradas.Items.Item(i).SubItems(12).Text, "0", -1) / 100)))
                            preciobase = TextoNumerico(lstEntradas.Items.Item(i).SubItems(9).Text, "0", -1)
                            ' Marks the purchase price up by the column 18 percent. 18 at 30 gives
                            ' beneficio 23.4 and beneef 5.4. These go to BaseImpVenta, Beneficio
                            ' and BeneficioPor respectively.
                            beneficio = preciocompra * (1 + (beneportantven / 100))
                            beneef = beneficio - preciocompra
                            beneporant = TextoNumerico(lstEntradas.Items.Item(i).SubItems(19).Text, "0", -1)

                            ' All four sale prices (PVP3, PVP2, PVP1, PVP) take the column 19
                            ' value unchanged.
                            precio3 = beneporant

                            precio2 = beneporant

                            precio1 = beneporant

                            preciven = beneporant

                            ' Numbers go through Str, which always uses a period as decimal
                            ' separator, and are sent as quoted literals. Text values pass through
                            ' SQLstr. RecargoVenta is always written as 0.
                            cmSQLArticulos.CommandText = "INSERT INTO PreciosArticulos (CodArticulo,Indice,NProveedor,CodPropio" & _
                            ",PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra" & _
                            ",RecargoCompra,BaseImpCompra" & _
                            ",CosteGramo,Peso) " & _
                    "VALUES ('" & SQLstr(lstEntradas.Items.Item(i).SubItems(2).Text) & "','" & SQLstr(lstEntradas.Items.Item(i).SubItems(16).Text) & "','" & SQLstr(txtProveedor.Text) & "','" & _
                                SQLstr(lstEntradas.Items.Item(i).SubItems(17).Text) & "','" & Str(precio3) & "','" & Str(precio2) & "','" & Str(precio1) & "','" & Str(preciven) & _
                                "','" & Str(ValorIVA) & "','" & Str(0) & "','" & Str(beneficio) & "','" & Str(beneef) & "','" & Str(beneportantven) & "','" & Str(precivacom) & "','" & Str(ValorIVA) & _
                                "','" & Str(ValorRecargo) & "','" & Str(preciobasecompra) & _
                                "','" & Str(preciocosteproducto) & "','" & Str(preciobase) & "')"
                            cmSQLArticulos.ExecuteNonQuery()
                        End If
                    End If 'If Anterior
                End If 'If Nuevo articulo
            Next
        Catch exsql As SqlException
            ' Only SqlException is caught. The loop stops at the failing line, and rows inserted
            ' before it remain, since no transaction wraps them.
            MsgBox("Error guardando los datos: " & exsql.Message)
        Finally
            Conexion.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The order matters: the form is cleared before AsignarCodigo computes a number for the series
    ''' and date now showing.
    ''' </summary>
    Sub Nuevo()
        Desbloquea()
        Limpiar()
        LimpiarB()
        AsignarCodigo()
        RellenaAlmacen()
        txtAlbProveedor.Focus()
    End Sub
    ''' <summary>
    ''' A receipt number is the two-digit year of dtFecha followed by a five-digit sequence. The Tag
    ''' values are reused only when the series and year are unchanged and both tags are non-empty.
    ''' </summary>
    Sub AsignarCodigo()
        Dim ds As DataSet
        Dim ncat As String
        ds = New DataSet
        ncat = Format(dtFecha.Value, "yy")
        If (cmbSerie.Text <> cmbSerie.Tag) Or (Not (ncat = Mid(CType(lbNEntrada.Tag, String), 1, 2))) Or cmbSerie.Tag = "" Or lbNEntrada.Tag = "" Then
            ' Taking max over the last five characters works on text because codes are zero-padded
            ' to fixed width. If the highest suffix is 00041, the next number ends in 00042.
            ' "00000" is passed as the fallback when no receipt exists yet.
            ConsultaSQL("select max(right(codalbaran,5)) from albaranes WHERE Serie='" & SQLstr(cmbSerie.Text) & "' AND LEFT(CodAlbaran,2)='" & ncat & "'", ds)
            lbNEntrada.Text = RellenaCar(CType(ExtraeCampo(ds.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy"), Double) + 1, 5, "0")
            lbNEntrada.Text = ncat & lbNEntrada.Text
        Else
            ' Restores the stored series selection and number from the tags instead of generating
            ' a new one.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(CType(cmbSerie.Tag, String))
            lbNEntrada.Text = CType(lbNEntrada.Tag, String)
        End If
    End Sub
    ''' <summary>
    ''' Editing is refused when the receipt is invoiced (non-empty Factura) or marked as a transfer
    ''' (non-empty AlbaranTerm). A receipt not yet in the table can be edited.
    ''' </summary>
    Sub Modificar()
        Dim ds As New DataSet
        If EnBlanco(lbNEntrada, "el albarán") Then Exit Sub
        ConsultaSQL("Select ISNULL(Factura,''),AlbaranTerm FROM Albaranes WHERE  Serie='" & SQLstr(cmbSerie.Text) & "' AND CodAlbaran='" & SQLstr(lbNEntrada.Text) & "'", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            If ExtraeCampo(ds.Tables(0).Rows(0).Item(0), "", "dd/MM/yy") <> "" Then
                MsgBox("No se puede modificar el albarán '" & lbNEntrada.Text & "', ya ha sido facturado", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If ExtraeCampo(ds.Tables(0).Rows(0).Item(1), "", "dd/MM/yy") <> "" Then
                MsgBox("No se puede modificar el albarán '" & lbNEntrada.Text & "'. No se puede modficar un albarán de transpaso", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        RellenaAlmacen()
        Desbloquea()

    End Sub
    Sub Cancelar()
        ' The confirmation is only asked when something has been entered. An empty form is
        ' cancelled silently.
        If (Len(txtAlbProveedor.Text) > 0 Or Len(lblProveedor.Text) > 0 Or lstEntradas.Items.Count > 0) Then
            If MsgBox("¿Desea cancelar el albarán de entrada actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
        End If
        Bloquea()
        Limpiar()
    End Sub

    ''' <summary>
    ''' Builds a typed dataset with one header row and one detail row per list line. Columns 11 and
    ''' 13 are formatted with "##,###,##" followed by DecimCompra, and column 11 is also passed raw.
    ''' </summary>
    Private Sub Imprimir()
        'Imprime el resumen del albarán de entrada
        Dim dlgImp As dlgImprimir
        Dim Dsf1 As New Dataset1
        Dim d As ListViewItem
        Dsf1.Entrada.AddEntradaRow(cmbSerie.Text, lbNEntrada.Text, txtAlbProveedor.Text, dtFecha.Value, txtProveedor.Text, lblProveedor.Text, lbTotal.Text, txtObservaciones.Text)
        For Each d In lstEntradas.Items
            Dsf1.DetalleEntrada.AddDetalleEntradaRow(d.SubItems.Item(0).Text, TextoNumerico(d.SubItems.Item(1).Text, "0", -1), d.SubItems.Item(2).Text, _
            d.SubItems.Item(3).Text, d.SubItems.Item(5).Text, d.SubItems.Item(6).Text, Format(CDbl(TextoNumerico(d.SubItems.Item(11).Text, "0", -1)), "##,###,##" & DecimCompra), TextoNumerico(d.SubItems.Item(11).Text, "0", -1), Format(CDbl(TextoNumerico(d.SubItems.Item(13).Text, "0", -1)), "##,###,##" & DecimCompra))
        Next
        Dim rp As New AlbaranEntrada
        rp.SetDataSource(Dsf1)
        dlgImp = New dlgImprimir
        dlgImp.Owner = Me
        dlgImp.Impresora.ReportSource = rp
        dlgImp.Impresora.Refresh()
        dlgImp.ShowDialog()
    End Sub

    Private Sub Barra_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraEnt.ButtonClick

        ' Buttons are matched by position in the Buttons collection, so adding or reordering
        ' buttons shifts these cases. Positions not listed do nothing.
        Select Case BarraEnt.Buttons.IndexOf(e.Button)
            Case 1 'Salir
                Me.Close()
            Case 3 'Nuevo Albarán
                Nuevo()
            Case 4 'Modificar Facura/Albarán
                Modificar()
            Case 5 'Guardar Factura/Albarán
                Guardar()
            Case 6 ' Cancelar Factura/Albarán
                Cancelar()
            Case 7 'Eliminar
                Eliminar()
            Case 9 ' Abrir
                Abrir()
            Case 11 ' Imprimir
                Imprimir()
            Case 12 ' Imprimir Etiquetas
                ImprimirEtiquetas()
            Case 14
                NuevoArticulo("")

        End Select
    End Sub

    Sub Eliminar()
        ' EliminarStok runs before either delete. The header and its lines are then removed by
        ' series and receipt code, and the form is cleared.
        If MsgBox("¿Está seguro de eliminar el albarán? " & vbCrLf & "Nota: Si elimina el albarán se eliminará todo el stock del albarán.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EliminarStok()
            EjecutaSQL("delete from albaranes where Serie='" & SQLstr(cmbSerie.Text) & "' AND codalbaran='" & SQLstr(lbNEntrada.Text) & "'", True)
            EjecutaSQL("delete from albaraneslineas where Serie='" & SQLstr(cmbSerie.Text) & "' AND codalbaran='" & SQLstr(lbNEntrada.Text) & "'", True)
            Limpiar()
            LimpiarB()
        End If

    End Sub

#End Region

End Class
