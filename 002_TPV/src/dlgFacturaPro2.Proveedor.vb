' Handles the supplier, tax-type and amount fields of a supplier invoice dialog, along with its
' keyboard shortcuts. A complete five-character supplier code looks up the supplier's name,
' payment method and payment description. LeerValorIVA loads the tax rate and surcharge of the
' chosen tax type into the shared fields ValorIVA and ValorRecargo. Calcular then sums the item
' amounts and writes the base, tax, surcharge and total. Editing the amount directly recomputes
' from whatever ValorIVA and ValorRecargo already hold, without reading the tax type again.
' Function keys trigger a toolbar action only when that button is both enabled and visible.
Imports VB = Microsoft.VisualBasic
Imports TPV.ModuloComun
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        FormatoTextBox(sender, 1)
        Dim ds_Proveedores As DataSet
        Dim dr_Proveedores As DataRow
        Dim ds_FPago As DataSet
        Dim dr_FPago As DataRow

        ' Any other length clears the supplier name and skips the query entirely; for example,
        ' "12" clears it and "00012" looks it up.
        If Len(sender.Text) = 5 Then 'Solo buscamos cuando la longitud es de 5 digitos (Texto completo)
            ds_Proveedores = New DataSet
            ConsultaSQL("SELECT Nombre,FPago,CPago FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", ds_Proveedores)
            If ds_Proveedores.Tables(0).Rows.Count > 0 Then
                ' If more than one row matches, each pass overwrites the labels, so the last row
                ' returned wins.
                For Each dr_Proveedores In ds_Proveedores.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(dr_Proveedores.Item(0), "", "dd/MM/yy")
                    ' A null FPago defaults to "0", so both null and "0" select the first payment
                    ' option, and any other value selects the second.
                    cmbFPago.SelectedIndex = IIf(ExtraeCampo(dr_Proveedores.Item("FPago"), "0", "dd/MM/yy") = "0", 0, 1)
                    lblFPago.Text = ExtraeCampo(dr_Proveedores.Item("CPago"), "", "dd/MM/yy")
                Next
                ' The payment description is cleared first and filled only when the supplier has a
                ' payment code.
                lblDescripcion.Text = ""
                If lblFPago.Text <> "" Then
                    ds_FPago = New DataSet
                    ConsultaSQL("SELECT Descripcion FROM FormasPago WHERE CPago='" & Replace(lblFPago.Text, "'", "''") & "' ORDER BY Descripcion", ds_FPago)
                    If ds_FPago.Tables(0).Rows.Count > 0 Then
                        For Each dr_FPago In ds_FPago.Tables(0).Rows
                            lblDescripcion.Text = ExtraeCampo(dr_FPago.Item(0), "", "dd/MM/yy")
                        Next
                    End If
                End If
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    Private Sub txtimporte_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.TextChanged
        Dim ImpIVA, ImpRecargo, Total As Double

        FormatoTextBox(sender, 6)
        'Calculamos el texto
        ImpIVA = TextoNumerico(txtImporte.Text, "0", -1) * (IIf(ValorIVA < 0, 0, ValorIVA) / 100)
        ImpRecargo = TextoNumerico(txtImporte.Text, "0", -1) * (ValorRecargo / 100)
        lblIVA.Text = Format(ImpIVA, "0.00")
        lblRecargo.Text = Format(ImpRecargo, "0.00")
        Total = ImpIVA + ImpRecargo + TextoNumerico(txtImporte.Text, "0", -1)
        lblTotal.Text = Format(Total, "0.00")
    End Sub

    Private Sub cmbTipoIVA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.TextChanged
        FormatoTextBox(sender, 55)
        If CambiaCombo2 Then
            BuscaCombo(sender)
        End If
    End Sub

    Private Sub frmFacturasPro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim bAlternativa As Boolean = True
        Dim ToolBarButton As ToolBarButton = Nothing

        ' Without Shift, the function keys map to the main actions; with Shift held, only F2 is
        ' handled, and it clicks btnAlbaran.
        Select Case e.Shift
            Case False
                Select Case e.KeyCode
                    Case Keys.F2
                        ToolBarButton = btnNuevo
                        If Not ToolBarButton Is Nothing Then
                            If ToolBarButton.Enabled And ToolBarButton.Visible Then Nuevo()
                        End If
                    Case Keys.F3
                        ToolBarButton = btnMod
                        If Not ToolBarButton Is Nothing Then
                            If ToolBarButton.Enabled And ToolBarButton.Visible Then Modificar()
                        End If
                    Case Keys.Escape
                        'Cerrar la ventana o Cancelar la modificacion
                        If btnCancelar.Enabled Then
                            ToolBarButton = btnCancelar
                            If Not ToolBarButton Is Nothing Then
                                If ToolBarButton.Enabled And ToolBarButton.Visible Then Cancelar()
                            End If
                        Else
                            ToolBarButton = btnCerrar
                            If Not ToolBarButton Is Nothing Then
                                ' Escape does not close the form while the dgVencimientos control
                                ' has focus.
                                If ToolBarButton.Enabled And ToolBarButton.Visible And ActiveControl.Name <> "dgVencimientos" Then Me.Close()
                            End If
                        End If
                    Case Keys.F4
                        'GUARDAR
                        ToolBarButton = btnGuardar
                        If Not ToolBarButton Is Nothing Then
                            If ToolBarButton.Enabled And ToolBarButton.Visible Then
                                ' Moving focus to the toolbar first fires the LostFocus handler of
                                ' the control being edited, such as the supplier-code padding,
                                ' before Guardar runs.
                                Barra.Focus()
                                Guardar()
                            End If
                        End If
                    Case Keys.F6
                        ToolBarButton = btnImprimir
                        If Not ToolBarButton Is Nothing Then
                            If ToolBarButton.Enabled And ToolBarButton.Visible Then Imprimir()
                        End If
                    Case Keys.Enter
                        ' Enter in txtObservaciones is left alone so the memo gets its line break;
                        ' everywhere else it goes to SendEnter.
                        If ActiveControl.Name = "txtObservaciones" Then Exit Sub 'Salto de linea en listviews o memos
                        SendEnter(Me)
                    Case Keys.F8
                        ' Buscar
                        If btnBuscar.Enabled Then btnBuscar.PerformClick()
                    Case Keys.F10
                        If btnAñadir.Enabled Then btnAñadir.PerformClick()
                    Case Keys.F11
                        If btnQuitar.Enabled Then btnQuitar.PerformClick()
                End Select
            Case True
                Select Case e.KeyCode
                    Case Keys.F2
                        If btnAlbaran.Enabled Then btnAlbaran.PerformClick()
                End Select
        End Select
    End Sub

    Private Sub txtProveedor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.GotFocus
        SetFocus2(sender)
    End Sub
    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub cmbTipoIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTipoIVA.KeyDown
        ' Backspace and Delete clear CambiaCombo2, so the TextChanged that follows does not call
        ' BuscaCombo. Any other key turns it back on.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            CambiaCombo2 = False
        Else
            CambiaCombo2 = True
        End If
    End Sub

    Private Sub txtProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.LostFocus
        If txtProveedor.Text <> "" Then
            ' The code is zero-padded to five digits, for example "12" becomes "00012". That new
            ' text fires txtProveedor_TextChanged, which at length five repeats the full lookup. A
            ' value of zero or less, such as "0", is cleared instead.
            txtProveedor.Text = Format(CLng(txtProveedor.Text), "00000")
            'Damos formato al codigo del proveedor
            If CLng(txtProveedor.Text) <= 0 Then txtProveedor.Text = ""
        End If
        'Comprobamos si existe el codigo al salir del campo para que compruebe si esta registrado o no
        Dim ds_Proveedores As New DataSet
        ' This query runs even when the field has been emptied, and it refreshes only the supplier
        ' name, not the payment fields.
        ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", ds_Proveedores)
        Dim dr_Proveedores As DataRow
        If ds_Proveedores.Tables(0).Rows.Count > 0 Then
            For Each dr_Proveedores In ds_Proveedores.Tables(0).Rows
                lblProveedor.Text = ExtraeCampo(dr_Proveedores.Item(0), "", "dd/MM/yy")
            Next
        Else
            lblProveedor.Text = ""
        End If
    End Sub
    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        ' The Right arrow key jumps straight to the search button.
        If e.KeyCode = Keys.Right Then btnBuscar.Focus()
        If e.KeyCode = Keys.Enter Then SendEnter(Me)
    End Sub

    Public Sub Calcular()
        'Calculamos los valores
        Dim Total As Double = 0
        Dim Impuesto1 As Double = 0
        Dim Impuesto2 As Double = 0
        Dim aux As Double = 0
        Dim Artic As ListViewItem
        Dim ContRef As Integer = 0

        ' Column 9 of each row in Tabla holds that line's amount; the values are summed to give
        ' the taxable base.
        For Each Artic In Tabla.Items
            Total += TextoNumerico(Artic.SubItems(9).Text, "0", -1)     ' Importe
        Next

        ' The tax rate and surcharge are re-read from the current combo text before each
        ' calculation, so totals follow the selected tax type.
        LeerValorIVA()

        Impuesto1 = Total * (IIf(ValorIVA < 0, 0, ValorIVA) / 100) 'Calculo del IVA
        Impuesto2 = Total * (ValorRecargo / 100)       'Calculo el recargo

        aux = Total + Impuesto1 + Impuesto2

        ' Writing txtImporte fires txtimporte_TextChanged. That handler recalculates the same
        ' three labels from the same rate and surcharge values.
        txtImporte.Text = Format(Total, "0.00")
        lblIVA.Text = Format(Impuesto1, "0.00")
        lblRecargo.Text = Format(Impuesto2, "0.00")
        lblTotal.Text = Format(aux, "0.00")

    End Sub

    ''' <summary>
    ''' Selects the tax-type combo entry whose rate and surcharge match the given values. An empty
    ''' Valor clears the selection, and a non-numeric Recargo, including the default "", is treated
    ''' as a surcharge of 0.
    ''' </summary>
    Private Sub SeleccionaIVA(ByVal Valor, Optional ByVal Recargo = "")
        'Busca en la tabla de tipos de iva el IVA por su valor
        Dim ds_TiposIVA As DataSet
        Dim dr_TiposIVA As DataRow
        Dim strSQL(4) As String

        If CStr(Valor) = "" Then
            cmbTipoIVA.SelectedIndex = -1
        Else
            ds_TiposIVA = New DataSet

            If IsNumeric(Recargo) Then
                strSQL(0) = "SELECT Descripcion " & _
                        " FROM TiposIVACompras " & _
                        " WHERE Valor='"
                strSQL(1) = Str(CDbl(Valor))
                strSQL(2) = "' AND isnull(Recargo,0)='"
                strSQL(3) = Str(CDbl(Recargo))
                strSQL(4) = "'"
                ConsultaSQL(strSQL(0) & strSQL(1) & strSQL(2) & strSQL(3) & strSQL(4), ds_TiposIVA)

            Else 'No pasan nada por el comil deberá ser siempre uno
                ConsultaSQL("SELECT Descripcion " & _
                        " FROM TiposIVACompras " & _
                        " WHERE Valor='" & Str(CDbl(Valor)) & "' and isnull(Recargo,0)='0'", ds_TiposIVA)
            End If

            ' FindStringExact returns -1 when the description is not in the combo list, which
            ' leaves nothing selected. When several rows match, the last one decides.
            If ds_TiposIVA.Tables(0).Rows.Count > 0 Then
                For Each dr_TiposIVA In ds_TiposIVA.Tables(0).Rows
                    cmbTipoIVA.SelectedIndex = cmbTipoIVA.FindStringExact(ExtraeCampo(dr_TiposIVA.Item(0), "", "dd/MM/yy"))
                Next
            Else
                cmbTipoIVA.SelectedIndex = -1
            End If
        End If
    End Sub

    Private Sub LeerValorIVA()
        'Busca en la tabla de tipos de iva el IVA por su Descripcion
        Dim ds_TiposIVA As DataSet
        Dim dr_TiposIVA As DataRow

        ' With no tax type chosen, ValorIVA becomes -1 and ValorRecargo 0, so Calcular applies no
        ' tax and no surcharge.
        If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then
            ValorIVA = -1
            ValorRecargo = 0
            Exit Sub
        End If

        ds_TiposIVA = New DataSet
        ConsultaSQL("SELECT Valor,Recargo FROM TiposIVACompras WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", ds_TiposIVA)

        If ds_TiposIVA.Tables(0).Rows.Count > 0 Then
            For Each dr_TiposIVA In ds_TiposIVA.Tables(0).Rows
                ' Null columns fall back to 0. If several rows share the description, the last
                ' row's values are kept.
                ValorIVA = ExtraeCampo(dr_TiposIVA.Item(0), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(dr_TiposIVA.Item(1), 0, "dd/MM/yy")
            Next
        Else
            ValorIVA = -1
            ValorRecargo = 0
        End If

    End Sub

    ''' <summary>
    ''' Every change of tax type recalculates the taxes and total from the item lines.
    ''' </summary>
    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
        'Calculamos que si existe cambio de Valor en el IVA
        Calcular()
    End Sub

    Private Sub frmFacturasPro_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The control box is switched off again on every resize.
        Me.ControlBox = False
    End Sub

    Private Sub txtFactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFactura.TextChanged
        FormatoTextBox(txtFactura, 56)
    End Sub

    ''' <summary>
    ''' An empty code returns "" without calling CodificaLetras; any other code is passed to it
    ''' unchanged.
    ''' </summary>
    Private Function NuevoCodPrecio(ByVal Cod As String) As String
        'Codifica un nombre con numeros
        If Cod = "" Then Return ""
        NuevoCodPrecio = CodificaLetras(Cod)
    End Function

End Class
