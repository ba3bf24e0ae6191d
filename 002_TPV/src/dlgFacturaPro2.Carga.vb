' Drives a supplier-invoice form: it dispatches toolbar clicks, builds shelf labels from the
' invoice lines, looks up a supplier, sets up the form on load and assigns the next invoice
' number. Label printing runs in order: ImprimirEtiquetas raises the Imprimiendo flag,
' ImprimirEtiq resets BufferEtiq and calls ImprimirEtiqAuto once per eligible line, and
' ImprimirEtiqAuto queries the article and hands one row to AñadirEtiq. A print dialog is chosen
' once the buffer holds entries. Invoice numbering keeps the last series and code in cmbSerie.Tag
' and txtCodigo.Tag, so AsignarCodigo only queries the database when these no longer match the
' screen.
Imports System.Data
Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    Private Sub BarraGastos_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick

        ' Dispatch is by button position, so reordering toolbar buttons changes which action runs;
        ' indices 0, 2, 7 and any above 9 do nothing.
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1 'Salir
                Me.Close()
            Case 3 'Nuevo
                Nuevo()
            Case 4 'Modificar
                Modificar()
            Case 5 'Guardar
                Guardar()
            Case 6 'Deshacer
                Cancelar()
            Case 8 'Imprimir
                Imprimir()
            Case 9 'Etiqs
                ImprimirEtiquetas()
        End Select

    End Sub

    Private Sub ImprimirEtiquetas()

        ' Guards against a second click starting label printing again before the dialogs shown
        ' below have closed.
        If Imprimiendo Then
            Exit Sub
        End If
        Imprimiendo = True
        ImprimirEtiq()

        ' ReDim BufferEtiq(0) leaves one element, so a length above 1 is taken to mean labels were
        ' added after the reset.
        If BufferEtiq.GetLength(0) > 1 Then
            ' ImpresorasDef.IndPuerto selects between the two label dialogs: dlgImprimirEtiquetas
            ' when set, otherwise the sheet dialog.
            If ImpresorasDef.IndPuerto Then
                Dim fImpEt As New dlgImprimirEtiquetas
                fImpEt.Owner = Me
                fImpEt.ShowDialog()
            Else
                Dim fImpEt As New dlgImprimirEtiquetasHoja
                fImpEt.Owner = Me
                fImpEt.ShowDialog()
            End If
        Else
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information)
        End If
        Imprimiendo = False

    End Sub

    Private Sub ImprimirEtiq()
        Dim lItem As ListViewItem

        If Tabla.Items.Count > 0 Then

            'vaciamos el buffer de etiquetas y su posición
            ReDim BufferEtiq(0)
            For Each lItem In Tabla.Items

                ' Only lines whose column 11 (article code) is exactly 6 characters get labels;
                ' other lines are skipped silently. Column 2 gives the label count through
                ' TextoNumerico.
                If Len(lItem.SubItems(11).Text) = 6 Then
                    ' Column 15 equal to "1" asks for a price-specific label, and column 17 then
                    ' supplies the price code.
                    If VersionTPV = 4 Then ' la versión 4 permite elegir el tipo de precio a imprimir
                        ImprimirEtiqAuto(lItem.SubItems(11).Text, TextoNumerico(lItem.SubItems(2).Text, "1", -1), IIf(lItem.SubItems(15).Text = "1", True, False), lItem.SubItems(17).Text)
                    Else
                        ImprimirEtiqAuto(lItem.SubItems(11).Text, TextoNumerico(lItem.SubItems(2).Text, "1", -1))
                    End If
                End If
            Next
        Else
            MsgBox("Introduzca conceptos en la factura para generar las etiquetas", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub ImprimirEtiqAuto(ByVal CodArticulo As String, ByVal Num As Integer, Optional ByVal UsarPrecios As Boolean = False, Optional ByVal CodPrecio As String = "")
        Dim Tabla As New DataSet
        Dim row As DataRow


        ' This branch reads costs and prices from PreciosArticulos. The WHERE test on
        ' PreciosArticulos.CodPropio drops rows without a matching price, so an article with no
        ' such price record gets no label. Single quotes in both codes are doubled before being
        ' placed in the SQL.
        If VersionTPV = 4 And UsarPrecios Then
            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo" & _
"         ,Familias.Familia as Familia" & _
"         ,Marcas.Marca as Marca" & _
"         ,Articulos.Nombre as Nombre" & _
"         ,Articulos.Descripcion as Descripcion" & _
"         ,Articulos.RefFab as RefFab" & _
"         ,PreciosArticulos.CodPropio as CodPropio" & _
"         ,CodigosBarras.CodigoBarras as CodBarras" & _
"         ,PreciosArticulos.BaseImpCompra as CosteSIva" & _
"         ,PreciosArticulos.PrecioIvaCompra as CosteCIva" & _
"         ,TiposIvaCompras.Descripcion as TipoIvaCompras" & _
"         ,PreciosArticulos.BeneficioPor as BeneficioPor" & _
"         ,(isnull(PreciosArticulos.BaseImpVenta,0) - isnull(PreciosArticulos.BaseImpCompra,0)) as Beneficio" & _
"         ,PreciosArticulos.BaseImpVenta as PrecioSIva" & _
"         ,TiposIva.Descripcion as TipoIvaVentas" & _
"         ,CASE Articulos.PrecioActual WHEN 1 THEN PreciosArticulos.PVP1 WHEN 2 THEN PreciosArticulos.PVP2 WHEN 3 THEN PreciosArticulos.PVP3 ELSE PreciosArticulos.PVP END as PVP" & _
"         ,PreciosArticulos.PVP1 as PVP1" & _
"         ,PreciosArticulos.PVP2 as PVP2" & _
"         ,PreciosArticulos.PVP3 as PVP3" & _
"         ,Articulos.RutaEtiq as RutaEtiq" & _
"         ,Articulos.TipoEtiq as TipoEtiq, Articulos.UsarPeso " & _
"  FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo" & _
"  LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo" & _
"  LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo" & _
"  LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo" & _
"  LEFT OUTER JOIN TiposIva ON PreciosArticulos.TipoIvaVenta=TiposIva.Valor" & _
"  LEFT OUTER JOIN TiposIvaCompras ON PreciosArticulos.TipoIvaCompra=TiposIvaCompras.Valor AND PreciosArticulos.RecargoCompra=TiposIvaCompras.Recargo" & _
"  WHERE Articulos.CodArticulo='" & Replace(CodArticulo, "'", "''") & "' AND PreciosArticulos.CodPropio='" & Replace(CodPrecio, "'", "''") & "'", Tabla)
        Else
            ' Reads prices straight from Articulos, with CodPropio taken from
            ' Articulos.CodigoBarras. Both queries return the same column names, so the code after
            ' them does not depend on which branch ran.
            ConsultaSQL("SELECT Articulos.CodArticulo as CodArticulo" & _
"         ,Familias.Familia as Familia" & _
"         ,Marcas.Marca as Marca" & _
"         ,Articulos.Nombre as Nombre" & _
"         ,Articulos.Descripcion as Descripcion" & _
"         ,Articulos.RefFab as RefFab" & _
"         ,Articulos.CodigoBarras as CodPropio" & _
"         ,CodigosBarras.CodigoBarras as CodBarras" & _
"         ,Articulos.CosteR as CosteSIva" & _
"         ,Articulos.Coste as CosteCIva" & _
"         ,TiposIvaCompras.Descripcion as TipoIvaCompras" & _
"         ,Articulos.Beneficio as BeneficioPor" & _
"         ,(isnull(Articulos.Precio,0) - isnull(Articulos.CosteR,0)) as Beneficio" & _
"         ,Articulos.Precio as PrecioSIva" & _
"         ,TiposIva.Descripcion as TipoIvaVentas" & _
"         ,CASE Articulos.PrecioActual WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3 ELSE Articulos.PVP END as PVP" & _
"         ,Articulos.PVP1 as PVP1" & _
"         ,Articulos.PVP2 as PVP2" & _
"         ,Articulos.PVP3 as PVP3" & _
"         ,Articulos.RutaEtiq as RutaEtiq" & _
"         ,Articulos.TipoEtiq as TipoEtiq, Articulos.UsarPeso " & _
"  FROM Articulos LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo" & _
"  LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo" & _
"  LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo" & _
"  LEFT OUTER JOIN TiposIva ON Articulos.Impuestos=TiposIva.Valor" & _
"    LEFT OUTER JOIN TiposIvaCompras ON Articulos.ImpuestosR=TiposIvaCompras.Valor AND Articulos.Recargo=TiposIvaCompras.Recargo" & _
"  WHERE Articulos.CodArticulo='" & Replace(CodArticulo, "'", "''") & "'", Tabla)
        End If

        ' An article can return several rows because of its joins, for example when it has more
        ' than one barcode. Only the first row is used. ExtraeCampo gets "" for text columns and 0
        ' for numeric ones.
        If Tabla.Tables(0).Rows.Count > 0 Then
            For Each row In Tabla.Tables(0).Rows
                AñadirEtiq(Num, ExtraeCampo(row("CodArticulo"), "", "dd/MM/yy"), ExtraeCampo(row("Familia"), "", "dd/MM/yy"), ExtraeCampo(row("Marca"), "", "dd/MM/yy"), ExtraeCampo(row("Nombre"), "", "dd/MM/yy"), ExtraeCampo(row("Descripcion"), "", "dd/MM/yy"), ExtraeCampo(row("RefFab"), "", "dd/MM/yy"), ExtraeCampo(row("CodPropio"), "", "dd/MM/yy"), ExtraeCampo(row("CodBarras"), "", "dd/MM/yy"), ExtraeCampo(row("CosteSIva"), 0, "dd/MM/yy"), ExtraeCampo(row("CosteCIva"), 0, "dd/MM/yy"), ExtraeCampo(row("TipoIvaCompras"), "", "dd/MM/yy"), ExtraeCampo(row("BeneficioPor"), 0, "dd/MM/yy"), ExtraeCampo(row("Beneficio"), 0, "dd/MM/yy"), ExtraeCampo(row("PrecioSIva"), 0, "dd/MM/yy"), ExtraeCampo(row("TipoIvaVentas"), "", "dd/MM/yy"), ExtraeCampo(row("PVP"), 0, "dd/MM/yy"), ExtraeCampo(row("PVP1"), 0, "dd/MM/yy"), ExtraeCampo(row("PVP2"), 0, "dd/MM/yy"), ExtraeCampo(row("PVP3"), 0, "dd/MM/yy"), ExtraeCampo(row("RutaEtiq"), "", "dd/MM/yy"), ExtraeCampo(row("TipoEtiq"), "", "dd/MM/yy"), 0.0)
                Exit For 'tiene que sólo habrá una fila
            Next
        End If
    End Sub

    ''' <summary>
    ''' After the search dialog closes, NProveedor_ and NombreProveedor are read. When NProveedor_
    ''' is empty, the supplier fields keep their previous values.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim BuscarProveedor As New dlgBuscarProveedor

        BuscarProveedor.Owner = Me
        BuscarProveedor.ShowDialog()
        BuscarProveedor.Dispose()
        If NProveedor_ <> "" Then
            txtProveedor.Text = NProveedor_
            lblProveedor.Text = NombreProveedor
        End If
        SetFocus2(txtProveedor)
    End Sub

    ''' <summary>
    ''' The order matters. The tags are cleared so the first AsignarCodigo call queries for a
    ''' number. RellenaFactura runs before the Tag test at the end, so whatever it leaves in
    ''' txtCodigo.Tag decides whether a new invoice is started.
    ''' </summary>
    Private Sub frmFacturasPro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RellenaSeries()

        ' The size column (cTalla) is visible only in version 2. Otherwise it is hidden with width
        ' 0, and the concept column takes the space.
        If VersionTPV = 2 Then
            cTalla.Width = 55
            cConcepto.Width = 245
        Else
            cTalla.Width = 0
            cConcepto.Width = 300
        End If

        cmbSerie.Tag = ""
        txtCodigo.Tag = ""

        Bloquear()
        GeneraTipos()
        RellenaFactura()
        TablaStock()

        tbAlmacenes.ColWidth(0) = 300
        tbAlmacenes.ColWidth(1) = 2400
        tbAlmacenes.ColWidth(2) = 950
        tbAlmacenes.ColWidth(3) = 900
        tbAlmacenes.ColWidth(4) = 1000

        ' With ActualizarPrecios on, the lines show check boxes and Marcados mirrors that state.
        If ConfigTPV.ActualizarPrecios Then
            Tabla.CheckBoxes = True
            Marcados = True
        Else
            Marcados = False
            Tabla.CheckBoxes = False
        End If


        If Len(txtCodigo.Tag) = 0 Then
            Nuevo()
        End If
    End Sub

    ''' <summary>
    ''' DesBloquear and Limpiar run before AsignarCodigo, which reads dpFecha and cmbSerie to build
    ''' the number.
    ''' </summary>
    Private Sub Nuevo()

        DesBloquear()
        Limpiar()
        AsignarCodigo()
        txtCodigo.Enabled = True

        MDIgestion.CambiarNombreForm(Me, "Nueva Factura de Proveedor")

        SetFocus2(txtFactura)

    End Sub

    Public Sub AsignarCodigo()
        Dim fila As DataRow
        Dim tabla As New DataSet
        Dim fecha As String

        fecha = Format(dpFecha.Value, "yy")
        ' The stored code is reused only when the series is unchanged, the code's first two
        ' characters equal the two-digit year of dpFecha, and neither tag is empty. Otherwise the
        ' next number is taken as MAX+1 for that series and year prefix. For example, with prefix
        ' 12, the highest code 12000041 yields 12000042.
        If cmbSerie.Tag <> cmbSerie.Text Or _
            Not (Mid(txtCodigo.Tag, 1, 2) = fecha) Or _
             cmbSerie.Tag = "" Or txtCodigo.Tag = "" Then

            ' The integer cast drops a leading zero: with prefix 05, 05000041+1 becomes 5000042.
            ' The result goes through Rellena with width 8 before display.
            ConsultaSQL("SELECT MAX(Cast(Codigo as Int))+1 FROM FacturasPro WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "' AND Left(Codigo,2)='" & fecha & "'", tabla)

            For Each fila In tabla.Tables(0).Rows
                ' MAX over no matching invoices returns NULL, so the first invoice of a series and
                ' year is the prefix followed by 000001. The aggregate returns one row, so Numero
                ' is set once.
                If IsDBNull(fila(0)) Then
                    txtCodigo.Text = fecha & "000001"
                Else
                    txtCodigo.Text = Rellena(fila(0), 8)
                End If
                Numero = txtCodigo.Text
            Next
        Else
            ' Restores the remembered series and code instead of querying again.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(cmbSerie.Tag)
            txtCodigo.Text = txtCodigo.Tag
        End If

    End Sub

    ''' <summary>
    ''' Only unlocks the controls; the invoice code stays as it is.
    ''' </summary>
    Private Sub Modificar()
        DesBloquear()
        SetFocus2(txtFactura)
    End Sub
End Class
