''' <summary>
''' A dialog for entering or editing one invoice concept line. It takes a description, a price and a
''' discount, plus a VAT type when more than one rate is configured, and previews the base and the
''' total as the fields change. Before showing it, the caller sets Modificar, the *Mod fields and
''' CantidadFac. On load, the VAT combo is filled before CamposAnteriores restores the earlier
''' values. Calcular runs on price, discount and VAT-type changes, using rates that LeerValorIVA
''' leaves in ValorIVA and ValorRecargo. Aceptar is True only after the accept button passes
''' validation.
''' </summary>
Public Class dlgConceptoFacTpv

    Public Aceptar As Boolean
    Public Cliente As String = ""
    Public Modificar As Boolean
    Public ConceptoMod As String
    Public PrecioMod As String
    Public DescuentoMod As String
    Public CantidadFac As String
    Public TipoIvaMod As String

    ''' <summary>
    ''' A value of -1 marks "no rate found", and Calcular then blanks the total.
    ''' </summary>
    Private ValorIVA As Double = 0
    Private ValorRecargo As Double = 0

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If txtConcepto.Text = "" Then
            MsgBox("El campo Concepto no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtConcepto)
            Exit Sub
        End If

        ' A discount above 100 would make the base negative in Calcular.
        If TextoNumerico(txtDescuento.Text, "0", -1) > 100 Then
            MsgBox("El campo Descuento no puede ser mayor que el cien por cien", MsgBoxStyle.Information)
            SetFocus2(txtDescuento)
            Exit Sub
        End If

        Aceptar = True

        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Aceptar = False

        Me.Close()

    End Sub

    Private Sub dlgAñadirConcepto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)

        If Not ConfigTPV.IvaUnico Then
            PanelIva.Visible = True
            RellenaTiposIva()
        Else
            PanelIva.Visible = False
        End If

        Aceptar = False

        ' This runs after RellenaTiposIva so FindStringExact can match the stored type. Setting
        ' the text boxes fires their TextChanged handlers, which recalculate.
        If Modificar Then CamposAnteriores()

    End Sub


    Private Sub Calcular()

        ' CantidadFac cannot be edited here, so if it is not numeric both labels simply stay
        ' blank. Or evaluates every operand.
        If Not IsNumeric(CantidadFac) Or Not IsNumeric(txtPrecio.Text) Or TextoNumerico(txtDescuento.Text, "0", -1) > 100 Then
            lblBase.Text = ""
            lblTotal.Text = ""
            Exit Sub
        End If

        Dim Cant As Double = CantidadFac
        Dim Prec As Double = txtPrecio.Text
        Dim dto As Double = TextoNumerico(txtDescuento.Text, "0", -1)
        Dim Base As Double

        Base = Cant * Prec
        ' For example, Cant 2, Prec 10 and dto 15 give 20 - 3 = 17.
        Base = Base - (Base / 100 * dto)

        lblBase.Text = Format(Base, DecimVenta)

        ' With a single VAT rate, lblTotal is never filled here.
        If Not ConfigTPV.IvaUnico Then
            LeerValorIVA()
            If ValorIVA = -1 Then
                lblTotal.Text = ""
                Exit Sub
            End If
            ' For example, a base of 17 with 21 VAT and 5.2 surcharge gives 17 * 1.262 = 21.454.
            Base = Base * (1 + (ValorIVA + ValorRecargo) / 100)
            lblTotal.Text = Format(Base, DecimVenta)
        End If

    End Sub

    Private Sub LeerValorIVA()

        If cmbTipoIva.SelectedIndex < 0 Or cmbTipoIva.Text = "" Then
            ValorIVA = -1
            ValorRecargo = 0
            Exit Sub
        End If

        Dim Rs As New DataSet

        ConsultaSQL("SELECT Valor,Recargo FROM TiposIVA WHERE Descripcion='" & Replace(cmbTipoIva.Text, "'", "''") & "'", Rs)
        If Rs.Tables(0).Rows.Count > 0 Then
            ' If several rows share the description, the last one's values remain.
            For Each tpFila As DataRow In Rs.Tables(0).Rows
                ValorIVA = ExtraeCampo(tpFila.Item(0), 0, "dd/MM/yy")
                ValorRecargo = ExtraeCampo(tpFila.Item(1), 0, "dd/MM/yy")
            Next
        Else
            ValorIVA = -1
            ValorRecargo = 0
        End If

    End Sub

    Private Sub txtConcepto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConcepto.TextChanged

        FormatoTextBox(txtConcepto, 55)

    End Sub

    Private Sub dlgAñadirConcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If

    End Sub


    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged

        FormatoTextBox(sender, 6)
        Calcular()

    End Sub

    Private Sub CamposAnteriores()

        txtConcepto.Text = ConceptoMod
        txtPrecio.Text = PrecioMod
        txtDescuento.Text = DescuentoMod
        If Not ConfigTPV.IvaUnico Then
            ' FindStringExact returns -1 when there is no match, leaving nothing selected, so
            ' LeerValorIVA reports -1.
            cmbTipoIva.SelectedIndex = cmbTipoIva.FindStringExact(TipoIvaMod)
        End If

    End Sub

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged

        FormatoTextBox(sender, 5)
        Calcular()

    End Sub

    Private Sub RellenaTiposIva()

        Dim Rs As New DataSet
        ' Sorting on Defecto descending puts the default types first, so index 0 below selects one
        ' of them.
        ConsultaSQL("SELECT Descripcion FROM TiposIVA ORDER BY Defecto DESC,Recargo,Valor", Rs)
        cmbTipoIva.Items.Clear()
        If Rs.Tables(0).Rows.Count > 0 Then
            For Each tpFila As DataRow In Rs.Tables(0).Rows
                cmbTipoIva.Items.Add(ExtraeCampo(tpFila.Item(0), "", "dd/MM/yy"))
            Next
            ' Setting SelectedIndex raises SelectedIndexChanged, which runs Calcular.
            If cmbTipoIva.Items.Count > 0 Then cmbTipoIva.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmbTipoIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoIva.SelectedIndexChanged

        Calcular()

    End Sub

End Class
