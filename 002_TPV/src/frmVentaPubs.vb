Imports System.Data.SqlClient
''' <summary>
''' Ventana de cobro de los TPV de hostelería: la de frmVenta para las líneas que el que llama pone
''' en lstTicket (Cantidad, Concepto, PVP, Importe, CodArticulo, CodAlmacen, GrupoTallas, Talla,
''' CodEnvase, EnCocina) y TotalVenta. Al cerrar deja ResulVenta.Pago a 0 si no se aceptó, o
''' 1 (efectivo) / 2 (solo tarjeta). FACTURA pasa las líneas a una factura; si se guarda, Factura
''' queda a True y el que llama no graba el ticket.
''' </summary>
Public Class frmVentaPubs
    Public Factura As Boolean = False

    Private Sub frmVentaPubs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Ok Then
            ResulVenta.Pago = ComPago.Cancelar
        ElseIf TextoNumerico(ResulVenta.EntregaEfectivo, "0", -1) = 0 And TextoNumerico(ResulVenta.EntregaTarjeta, "0", -1) <> 0 Then
            ResulVenta.Pago = TipoPago.Tarjeta
        Else
            ResulVenta.Pago = TipoPago.Efectivo
        End If
    End Sub

    ''' <summary>
    ''' Como HACER FACTURA del TPV táctil: precios sin IVA al tipo del artículo (o del envase),
    ''' o al tipo por defecto si no lo tiene.
    ''' </summary>
    Private Sub btnFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactura.Click
        Dim Ds As New DataSet, DsIva As New DataSet
        Dim Unico As dlgNuevaFactura = Nothing, Desglose As dlgNuevaFacturaDesgloseIVA = Nothing
        Dim Tabla As ListView
        Dim Lin As ListViewItem, ValorIva, IvaDefecto As Double
        Dim TDv As DataView

        ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto='1'", Ds)
        IvaDefecto = IIf(Ds.Tables(0).Rows.Count > 0, ExtraeCampo(Ds.Tables(0).Rows(0).Item("Valor"), 16), 16)
        ConsultaSQL("SELECT * from TiposIva", DsIva)
        TDv = New DataView(DsIva.Tables(0))
        If ConfigTPV.IvaUnico Then
            Unico = New dlgNuevaFactura With {.Owner = Me, .FacturaTPV = True}
            Unico.Nueva()
            Tabla = Unico.Tabla
        Else
            Desglose = New dlgNuevaFacturaDesgloseIVA With {.Owner = Me, .FacturaTPV = True}
            Desglose.Nueva()
            Tabla = Desglose.Tabla
        End If
        For Each Lin In lstTicket.Items
            If Lin.SubItems(8).Text <> "" Then
                ConsultaSQL("SELECT TipoIvaVenta FROM PreciosEnvases WHERE CodArticulo=@CodArticulo AND CodEnvase=@CodEnvase", Ds, New SqlParameter("@CodArticulo", Lin.SubItems(4).Text), New SqlParameter("@CodEnvase", Lin.SubItems(8).Text))
            Else
                ConsultaSQL("SELECT Impuestos FROM Articulos WHERE CodArticulo=@CodArticulo", Ds, New SqlParameter("@CodArticulo", Lin.SubItems(4).Text))
            End If
            ValorIva = IvaDefecto
            If Ds.Tables(0).Rows.Count > 0 Then ValorIva = ExtraeCampo(Ds.Tables(0).Rows(0).Item(0), IvaDefecto)
            With Tabla.Items.Add("")
                .SubItems.Add(Lin.Text)
                .SubItems.Add(Lin.SubItems(1).Text)
                .SubItems.Add(Lin.SubItems(7).Text)
                .SubItems.Add(Format(TextoNumerico(Lin.SubItems(2).Text, "0", -1) / (1 + ValorIva / 100), DecimVenta))
                .SubItems.Add("")
                .SubItems.Add(Format(TextoNumerico(Lin.SubItems(3).Text, "0", -1) / (1 + ValorIva / 100), DecimVenta))
                If Not ConfigTPV.IvaUnico Then
                    TDv.RowFilter = "Valor='" & Str(ValorIva) & "' AND Recargo='0'"
                    .SubItems.Add(If(TDv.Count > 0, ExtraeCampo(TDv(0).Item("Descripcion"), ""), ""))
                    .SubItems.Add(Lin.SubItems(3).Text)
                End If
                .SubItems.Add(Lin.SubItems(4).Text)
                .SubItems.Add(Lin.SubItems(6).Text)
                .SubItems.Add(Lin.SubItems(5).Text)
                .SubItems.Add("")
            End With
        Next
        If Unico IsNot Nothing Then
            Unico.ShowDialog()
            Factura = Unico.Guardada
        Else
            Desglose.ShowDialog()
            Factura = Desglose.Guardada
        End If
        If Factura Then Close()
    End Sub
End Class
