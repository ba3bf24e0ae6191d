''' <summary>
''' Precios de un artículo: coste sin IVA, IVA de compra, coste con IVA, beneficio (en % sobre el
''' coste y en importe), precio sin IVA, IVA de venta y P.V.P., con el precio por peso si el
''' artículo lo usa. Cambiar uno recalcula los demás como en la ficha del artículo
''' (dlgNuevoArticulo). frmEntradas y frmPedidos lo llenan con Bloq puesto y guardan lo que
''' queda si se cierra con OK; dlgAñadirPrecio lo amplía para los precios por proveedor.
''' </summary>
Public Class dlgPreciosArticulos
    ''' <summary>Con Bloq puesto los cambios no formatean ni recalculan nada.</summary>
    Public Bloq As Boolean = False
    ''' <summary>Con BloquearCalculos se formatea lo escrito pero no se recalcula.</summary>
    Public BloquearCalculos As Boolean = False
    ''' <summary>True mientras un cálculo escribe en las casillas, para que no se recalculen a su vez.</summary>
    Public Operando As Boolean = False

    Private Function Num(ByVal Caja As TextBox) As Double
        Return TextoNumerico(Caja.Text, "0", -1)
    End Function

    ' Los dos porcentajes (IVA y recargo) se suman, no se encadenan: 21 y 5,2 dan 1,262.
    Private Function Factor(ByVal Iva As TextBox, ByVal Recargo As TextBox) As Double
        Return 1 + (Num(Iva) + Num(Recargo)) / 100
    End Function

    Private Sub Importe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCosteCompras.TextChanged, _
            txtImpuestosCompras.TextChanged, txtRecargoCompras.TextChanged, txtCompra.TextChanged, txtBeneficio1.TextChanged, _
            txtBeneficio.TextChanged, txtPrecio.TextChanged, txtImpuestos.TextChanged, txtRecargoVenta.TextChanged, _
            txtPVP.TextChanged, txtPeso.TextChanged, txtCosteGramos.TextChanged
        If Bloq Or Operando Then Exit Sub
        Bloq = True
        FormatoTextBox(sender, IIf(sender Is txtBeneficio Or sender Is txtBeneficio1, 6, 5))
        Bloq = False
        If BloquearCalculos Then Exit Sub

        Operando = True
        If sender Is txtPeso Or sender Is txtCosteGramos Then
            ' Con precio por peso el coste es el peso por el coste de un gramo: 250 a 0,012 dan 3.
            If PanelPeso.Visible Then
                txtCosteCompras.Text = Format(Num(txtPeso) * Num(txtCosteGramos), DecimCompra)
                sender = txtCosteCompras
            End If
        End If
        If sender Is txtCosteCompras Then
            CalculoIvaCompra()
            CalculoPrecio(False)
        ElseIf sender Is txtImpuestosCompras Or sender Is txtRecargoCompras Then
            CalculoIvaCompra()
        ElseIf sender Is txtCompra Then
            ' Del coste con IVA al coste sin él: 125 con 21 y 4 dan 100.
            txtCosteCompras.Text = Format(Num(txtCompra) / Factor(txtImpuestosCompras, txtRecargoCompras), DecimCompra)
            CalculoBeneficio()
        ElseIf sender Is txtBeneficio1 Or sender Is txtImpuestos Or sender Is txtRecargoVenta Then
            CalculoPrecio(False)
        ElseIf sender Is txtBeneficio Then
            CalculoPrecio(True)
        ElseIf sender Is txtPrecio Then
            txtPVP.Text = Format(Num(txtPrecio) * Factor(txtImpuestos, txtRecargoVenta), DecimVenta)
            CalculoBeneficio()
        ElseIf sender Is txtPVP Then
            ' Del P.V.P. al precio sin IVA: 121 con 21 da 100.
            txtPrecio.Text = Format(Num(txtPVP) / Factor(txtImpuestos, txtRecargoVenta), DecimVenta)
            CalculoBeneficio()
        End If
        Operando = False
    End Sub

    Private Sub CalculoIvaCompra()
        txtCompra.Text = Format(Num(txtCosteCompras) * Factor(txtImpuestosCompras, txtRecargoCompras), DecimCompra)
    End Sub

    ''' <summary>
    ''' Precio y P.V.P. desde el coste y el beneficio, en porcentaje sobre el coste o, con
    ''' Importe, en euros: coste 80 al 25 % da beneficio 20, precio 100 y, con IVA 21, P.V.P. 121.
    ''' </summary>
    Private Sub CalculoPrecio(ByVal Importe As Boolean)
        Dim Coste As Double = Num(txtCosteCompras)
        If Importe Then
            txtBeneficio1.Text = IIf(Coste <> 0, Format(Num(txtBeneficio) * 100 / Coste, "0.00"), "0")
        Else
            txtBeneficio.Text = Format(Coste * Num(txtBeneficio1) / 100, DecimVenta)
        End If
        txtPrecio.Text = Format(Coste + Num(txtBeneficio), DecimVenta)
        txtPVP.Text = Format(Num(txtPrecio) * Factor(txtImpuestos, txtRecargoVenta), DecimVenta)
    End Sub

    ''' <summary>El beneficio que deja el precio sobre el coste; sin coste o sin precio, 0.</summary>
    Private Sub CalculoBeneficio()
        If Num(txtCosteCompras) <> 0 And Num(txtPrecio) <> 0 Then
            txtBeneficio.Text = Format(Num(txtPrecio) - Num(txtCosteCompras), DecimVenta)
            txtBeneficio1.Text = Format(Num(txtBeneficio) / Num(txtCosteCompras) * 100, "0.00")
        Else
            txtBeneficio.Text = "0"
            txtBeneficio1.Text = "0"
        End If
    End Sub

    ' Elegir un tipo de IVA pone sus porcentajes, que recalculan como si se escribieran.
    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged, cmbTipoIVACompras.SelectedIndexChanged
        Dim DS As New DataSet
        If Bloq Or sender.SelectedIndex < 0 Then Exit Sub
        ConsultaSQL("SELECT Valor,Recargo FROM " & IIf(sender Is cmbTipoIVA, "TiposIVA", "TiposIVACompras") & " WHERE Descripcion=@Descripcion", DS, _
                    New SqlClient.SqlParameter("@Descripcion", sender.Text))
        If DS.Tables(0).Rows.Count = 0 Then Exit Sub
        If sender Is cmbTipoIVA Then
            txtImpuestos.Text = ExtraeCampo(DS.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
            txtRecargoVenta.Text = ExtraeCampo(DS.Tables(0).Rows(0).Item(1), 0, "dd/MM/yy")
        Else
            txtImpuestosCompras.Text = ExtraeCampo(DS.Tables(0).Rows(0).Item(0), 0, "dd/MM/yy")
            txtRecargoCompras.Text = ExtraeCampo(DS.Tables(0).Rows(0).Item(1), 0, "dd/MM/yy")
        End If
    End Sub

    Private Sub Caja_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCosteCompras.GotFocus, txtCompra.GotFocus, _
            txtBeneficio1.GotFocus, txtBeneficio.GotFocus, txtPrecio.GotFocus, txtPVP.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub dlgPreciosArticulos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub
End Class
