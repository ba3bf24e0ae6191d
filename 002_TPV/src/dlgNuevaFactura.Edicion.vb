' Edits an invoice line by line, recalculates its totals, and switches the form between the
' read-only state and the editable state for new or modified invoices. A line edit copies the
' selected row's columns into a dlgAñadirConcepto dialog and writes the accepted values back, then
' Calcular totals. Calcular adds up column 6 of every row and applies the global discount. It then
' fetches the VAT, surcharge and withholding rates by the descriptions in the combos and fills the
' total labels. Nueva, Modificar and Cancelar share the ModFactura flag, which tells Cancelar
' whether to reload the stored invoice or reset to a blank locked form.
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports Microsoft.VisualBasic.Constants
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms.ScrollBars

Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column layout used by the copy below and the write-back: 0 code, 1 quantity, 2 concept with
    ''' an optional suffix, 3 size, 4 price, 5 discount, 6 line base, 7 article, 8 size group, 9
    ''' warehouse, 10 container.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim f As dlgAñadirConcepto

        ' Does nothing unless exactly one row is selected, so SelectedItems(0) below always refers
        ' to that row.
        If Me.Tabla.SelectedItems.Count <> 1 Then Exit Sub

        f = New dlgAñadirConcepto
        f.Owner = Me
        f.Modificar = True

        ' When the invoice-level discount box is unchecked, the dialog's discount panel is hidden.
        If Not ckDescuento.Checked Then f.PanelDescuento.Visible = False

        f.CodigoRefMod = Me.Tabla.SelectedItems(0).Text
        f.CantidadMod = Me.Tabla.SelectedItems(0).SubItems(1).Text
        ' In version 2 with a three-character size group, column 2 ends with " (T. size)", and
        ' that suffix is cut off. Example: "Camisa (T. M)" has 13 characters, the suffix " (T. M)"
        ' has 7, and Mid keeps 6, giving "Camisa". The length test keeps the count from reaching
        ' zero or going negative.
        If VersionTPV = 2 And Len(Me.Tabla.SelectedItems(0).SubItems(8).Text) = 3 And _
        Len(Me.Tabla.SelectedItems(0).SubItems(2).Text) > Len(" (T. " & Me.Tabla.SelectedItems(0).SubItems(3).Text & ")") Then
            f.ConceptoMod = Mid(Me.Tabla.SelectedItems(0).SubItems(2).Text, 1, Len(Me.Tabla.SelectedItems(0).SubItems(2).Text) - Len(" (T. " & Me.Tabla.SelectedItems(0).SubItems(3).Text & ")"))
        ElseIf VersionTPV = 3 And Len(Me.Tabla.SelectedItems(0).SubItems(10).Text) > 0 And _
        Len(Me.Tabla.SelectedItems(0).SubItems(2).Text) > Len(" (" & Me.Tabla.SelectedItems(0).SubItems(10).Text & ")") Then
            ' Version 3 removes the container suffix " (container)" in the same way, using the
            ' text in column 10.
            f.ConceptoMod = Mid(Me.Tabla.SelectedItems(0).SubItems(2).Text, 1, Len(Me.Tabla.SelectedItems(0).SubItems(2).Text) - Len(" (" & Me.Tabla.SelectedItems(0).SubItems(10).Text & ")"))
        Else
            ' Any other line passes its concept to the dialog unchanged.
            f.ConceptoMod = Me.Tabla.SelectedItems(0).SubItems(2).Text
        End If

        f.PrecioMod = Me.Tabla.SelectedItems(0).SubItems(4).Text
        f.DescuentoMod = Me.Tabla.SelectedItems(0).SubItems(5).Text
        f.Articulomod = Me.Tabla.SelectedItems(0).SubItems(7).Text
        f.AlmacenMod = Me.Tabla.SelectedItems(0).SubItems(9).Text
        f.GrupoTallasMod = Me.Tabla.SelectedItems(0).SubItems(8).Text
        f.TallaMod = Me.Tabla.SelectedItems(0).SubItems(3).Text
        f.CodEnvaseMod = Me.Tabla.SelectedItems(0).SubItems(10).Text
        ' The dialog opens only when the customer number has five characters and a name has been
        ' resolved. Otherwise nothing is edited and no recalculation runs.
        If Len(txtNCliente.Text) = 5 And lblNombre.Text <> "" Then
            f.Cliente = txtNCliente.Text
            f.ShowDialog()
            If f.Aceptar Then
                ' The price is reformatted with DecimVenta before it is copied back, so the column
                ' shows the sale-decimal format.
                If IsNumeric(f.txtPrecio.Text) Then f.txtPrecio.Text = Strings.Format(CDbl(f.txtPrecio.Text), DecimVenta)
                Me.Tabla.SelectedItems(0).Text = f.txtBuscarCodigo.Text
                Me.Tabla.SelectedItems(0).SubItems(1).Text = f.txtCantidad.Text

                ' The suffix is added back after editing. If concept plus suffix would not fit
                ' below MaxLength, the concept is shortened. Example: MaxLength 50 and a
                ' 7-character suffix keep 43 concept characters, for 50 in all.
                If VersionTPV = 2 And f.GrupoTallas.Length = 3 Then
                    If Len(f.txtConcepto.Text) < f.txtConcepto.MaxLength - Len(" (T. " & f.cmbTalla.Text & ")") Then
                        Me.Tabla.SelectedItems(0).SubItems(2).Text = f.txtConcepto.Text & " (T. " & f.cmbTalla.Text & ")"
                    Else
                        Dim j As Integer = f.txtConcepto.MaxLength
                        j = f.txtConcepto.MaxLength - Len(" (T. " & f.cmbTalla.Text & ")")
                        ' The shortened concept is also written back into the dialog's text box
                        ' before the row is built.
                        f.txtConcepto.Text = Mid(f.txtConcepto.Text, 1, j)
                        Me.Tabla.SelectedItems(0).SubItems(2).Text = f.txtConcepto.Text & " (T. " & f.cmbTalla.Text & ")"
                    End If
                ElseIf VersionTPV = 3 And f.cmbEnvase.SelectedIndex >= 0 Then
                    If Len(f.txtConcepto.Text) < f.txtConcepto.MaxLength - Len(" (" & f.cmbEnvase.Text & ")") Then
                        Me.Tabla.SelectedItems(0).SubItems(2).Text = f.txtConcepto.Text & " (" & f.cmbEnvase.Text & ")"
                    Else
                        Dim j As Integer = f.txtConcepto.MaxLength
                        j = f.txtConcepto.MaxLength - Len(" (" & f.cmbEnvase.Text & ")")
                        f.txtConcepto.Text = Mid(f.txtConcepto.Text, 1, j)
                        Me.Tabla.SelectedItems(0).SubItems(2).Text = f.txtConcepto.Text & " (" & f.cmbEnvase.Text & ")"
                    End If
                Else
                    Me.Tabla.SelectedItems(0).SubItems(2).Text = f.txtConcepto.Text
                End If

                Me.Tabla.SelectedItems(0).SubItems(4).Text = f.txtPrecio.Text
                Me.Tabla.SelectedItems(0).SubItems(5).Text = f.txtDescuento.Text
                Me.Tabla.SelectedItems(0).SubItems(6).Text = f.lblBase.Text
                Me.Tabla.SelectedItems(0).SubItems(7).Text = f.lblArticulo.Text
                Me.Tabla.SelectedItems(0).SubItems(9).Text = f.cmbAlmacen.Text
                ' Columns 8, 3 and 10 are cleared when the line is not a size or container line.
                ' This lets the suffix-stripping test on the next edit see that there is no
                ' suffix. IIf evaluates both branches every time.
                Me.Tabla.SelectedItems(0).SubItems(8).Text = IIf(VersionTPV = 2 And f.GrupoTallas.Length = 3, f.GrupoTallas, "")
                Me.Tabla.SelectedItems(0).SubItems(3).Text = IIf(VersionTPV = 2 And f.GrupoTallas.Length = 3, f.cmbTalla.Text, "")
                Me.Tabla.SelectedItems(0).SubItems(10).Text = IIf(VersionTPV = 3 And f.cmbEnvase.SelectedIndex >= 0, f.cmbEnvase.Text, "")
            End If
            ' Runs whether the dialog was accepted or not, as long as it was shown.
            Calcular(1)
        End If

    End Sub

    ''' <summary>
    ''' TipoBloqueo 1 lets the discount percentage drive the euro amount; any other value computes
    ''' the percentage from the euros. BloqueoCalculo is True while the method runs and is reset at
    ''' the end.
    ''' </summary>
    Private Sub Calcular(Optional ByVal TipoBloqueo As Integer = 1)
        Dim BaseImponible As Double
        Dim Elemento As ListViewItem
        Dim resultado As LecValIvaRec, DescuentoTotalPct As Double, DescuentoTotalEur As Double

        BloqueoCalculo = True
        If Tabla.Items.Count > 0 Then
            BaseImponible = 0
            For Each Elemento In Tabla.Items
                BaseImponible = BaseImponible + TextoNumerico(Elemento.SubItems(6).Text, "0", -1)
            Next
            If PanelDescuento.Visible Then
                DescuentoTotalPct = 0
                ' Example: base 200 at 10% gives txtDescuentoEur "20.00" and a base of 180.
                If TipoBloqueo = 1 Then
                    DescuentoTotalPct = TextoNumerico(txtDescuento.Text, "0", -1)
                    txtDescuentoEur.Text = Strings.Format(BaseImponible / 100 * DescuentoTotalPct, "0.00")
                    BaseImponible = BaseImponible - (BaseImponible / 100 * DescuentoTotalPct)
                Else
                    ' Example: base 200 with 30 euros gives 15%, leaving 170. A zero or negative
                    ' base sets the percentage to 0 rather than dividing.
                    DescuentoTotalEur = TextoNumerico(txtDescuentoEur.Text, "0", -1)
                    If BaseImponible > 0 Then
                        txtDescuento.Text = DescuentoTotalEur / BaseImponible * 100
                    Else
                        txtDescuento.Text = 0
                    End If
                    BaseImponible = BaseImponible - DescuentoTotalEur
                End If
            End If

            ' The total adds the already-formatted label values, so it always equals the sum of
            ' the amounts shown.
            lblBaseImponible.Text = Strings.Format(BaseImponible, "#######0.00")
            resultado = LeerValorIVA()
            ValorIVA = resultado.ValorIva
            ValorRecargo = resultado.ValorRecargo
            ValorRetension = LeerValorRetension()

            ' The surcharge rate is added to the VAT rate. Example: base 180 at 21% plus 5.2%
            ' gives a tax of 47.16. A 15% withholding gives -27.00, so the total is 200.16.
            lblCuota.Text = Strings.Format(BaseImponible * ((ValorIVA + ValorRecargo) / 100), "########0.00")
            lblCuotaRetension.Text = Strings.Format((-1 * BaseImponible * (ValorRetension / 100)), "0.00")
            lblTotalFactura.Text = Strings.Format(CDbl(lblBaseImponible.Text) + CDbl(lblCuota.Text) + CDbl(lblCuotaRetension.Text), "########0.00")
        Else
            ' An empty line list blanks the labels instead of showing zeros.
            lblBaseImponible.Text = ""
            lblCuota.Text = ""
            lblCuotaRetension.Text = ""
            lblTotalFactura.Text = ""
        End If
        BloqueoCalculo = False
    End Sub

    ''' <summary>
    ''' Looks up the selected VAT description in TiposIVA, doubling any quote marks inside the
    ''' literal. With no selection, or no matching row, both rates are 0. If several rows match, the
    ''' last one read wins.
    ''' </summary>
    Private Function LeerValorIVA() As LecValIvaRec
        Dim consulta As DataSet
        Dim Fila As DataRow
        Dim resultado As LecValIvaRec

        If cmbTipoIVA.SelectedIndex < 0 Or cmbTipoIVA.Text = "" Then
            resultado.ValorIva = 0
            resultado.ValorRecargo = 0
        Else
            consulta = New DataSet
            ConsultaSQL("SELECT Valor,Recargo FROM TiposIVA WHERE Descripcion='" & Replace(cmbTipoIVA.Text, "'", "''") & "'", consulta)
            If consulta.Tables(0).Rows.Count > 0 Then
                For Each Fila In consulta.Tables(0).Rows
                    resultado.ValorIva = ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                    resultado.ValorRecargo = ExtraeCampo(Fila.Item(1), 0, "dd/MM/yy")
                Next Fila
            Else
                resultado.ValorIva = 0
                resultado.ValorRecargo = 0
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Same lookup for the withholding rate in TiposRetensionIngresos, with the same zero and
    ''' last-row-wins rules.
    ''' </summary>
    Private Function LeerValorRetension() As Double
        Dim consulta As DataSet
        Dim Fila As DataRow
        Dim resultado As Double

        If cmbTipoRetension.SelectedIndex < 0 Or cmbTipoRetension.Text = "" Then
            resultado = 0
        Else
            consulta = New DataSet
            ConsultaSQL("SELECT Valor FROM TiposRetensionIngresos WHERE Descripcion='" & Replace(cmbTipoRetension.Text, "'", "''") & "'", consulta)
            If consulta.Tables(0).Rows.Count > 0 Then
                For Each Fila In consulta.Tables(0).Rows
                    resultado = ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy")
                Next Fila
            Else
                resultado = 0
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Changing the VAT type recalculates with the discount percentage as the driver.
    ''' </summary>
    Private Sub cmbTipoIVA_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTipoIVA.SelectedIndexChanged
        Calcular(1)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtEntidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntidad.TextChanged
        FormatoTextBox(sender, 1)
        ' Once four digits are typed, the form sends Enter to move on. The Focused check stops
        ' text set by code from advancing the form.
        If Len(sender.Text) = 4 And sender.Focused Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub txtOficina_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOficina.TextChanged
        FormatoTextBox(sender, 1)
        If Len(sender.Text) = 4 And sender.Focused Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub txtDC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDC.TextChanged
        FormatoTextBox(sender, 1)
        ' The check-digit box advances after two characters. The account box further down never
        ' auto-advances.
        If Len(sender.Text) = 2 And sender.Focused Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub txtCuenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuenta.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    ''' <summary>
    ''' Prepares a blank new invoice. The later Desbloquear call re-enables the date, VAT type and
    ''' discount that were disabled above, and disables payment methods again, so the final state
    ''' comes from Desbloquear. ModFactura False makes Cancelar reset rather than reload.
    ''' </summary>
    Public Sub Nueva()
        FacturaINI = ""
        limpiar()

        Bloquear()

        PanelRectificativa.Enabled = False
        PanelRectificativa.Visible = False
        PanelRectificativa2.Visible = False
        DatosFactura.Enabled = True
        dpFecha.Enabled = False
        FormasPago.Enabled = False
        FormasPago.Visible = True
        UtilizaHueco = False
        cmbTipoIVA.Enabled = False
        txtDescuento.Enabled = False
        GeneraTipos()
        RellenaSeries()
        ' Assumes the payment-method combo holds at least one item, because index 0 on an empty
        ' list throws.
        cmbFPago.SelectedIndex = 0

        BotonesDesbloquear()

        DatosCliente.Enabled = False
        ModFactura = False

        Desbloquear()
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        PanelRectificativa.Visible = False
        FormasPago.Visible = True
        DatosCliente.Enabled = True

        ' The MDI title is renamed only when the form is hosted in an MDI parent.
        If Not (Me.MdiParent Is Nothing) Then MDIGestion.CambiarNombreForm(Me, "Nueva Factura Emitida")

        cmbSerie.Focus()
    End Sub

    ''' <summary>
    ''' A rectified invoice (second rectification panel visible) cannot be edited. Otherwise
    ''' everything is enabled, including line addition, and ModFactura is set so Cancelar reloads
    ''' through RellenaFactura.
    ''' </summary>
    Private Sub Modificar()

        If PanelRectificativa2.Visible Then
            MsgBox("No se puede modificar una factura rectificada", MsgBoxStyle.Information)
            Exit Sub
        End If

        Desbloquear()
        BotonesDesbloquear()

        DatosFactura.Enabled = True
        dpFecha.Enabled = True
        FormasPago.Enabled = True
        FormasPago.Visible = True
        UtilizaHueco = False
        cmbTipoIVA.Enabled = True
        txtDescuento.Enabled = True
        DatosCliente.Enabled = True
        btnAñadir.Enabled = True
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        ModFactura = True

    End Sub

    ''' <summary>
    ''' After confirmation, the form is cleared. A modified invoice is then reloaded. A new one
    ''' returns to the locked blank state with printing, preview and modify disabled.
    ''' </summary>
    Private Sub Cancelar()
        Dim respuesta As Object

        respuesta = MsgBox("¿Desea cancelar la factura actual? La factura no será guardada", MsgBoxStyle.YesNo)
        If respuesta = MsgBoxResult.Yes Then

            limpiar()

            If ModFactura Then
                RellenaFactura()
            Else

                Bloquear()
                PanelRectificativa.Enabled = False
                PanelRectificativa.Visible = False
                DatosFactura.Enabled = True
                dpFecha.Enabled = False
                FormasPago.Enabled = False
                FormasPago.Visible = True
                cmbTipoIVA.Enabled = False
                txtDescuento.Enabled = False
                GeneraTipos()
                RellenaSeries()
                cmbFPago.SelectedIndex = 0
                cmbSerie.Enabled = False
                SetFocus2(cmbSerie)

                BotonesBloquear()
                btnImprimir.Enabled = False
                btnPrevisualizar.Enabled = False
                btnModFactura.Enabled = False

                DatosCliente.Enabled = False
                UtilizaHueco = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Viewing state: saving and cancelling are off, while new, modify, print and preview are on.
    ''' BotonesDesbloquear is its exact mirror for editing.
    ''' </summary>
    Private Sub BotonesBloquear()
        btnGuardar.Enabled = False
        btnNuevo.Enabled = True
        btnModFactura.Enabled = True
        btnCancelar.Enabled = False
        btnImprimir.Enabled = True
        btnPrevisualizar.Enabled = True
    End Sub

    Private Sub BotonesDesbloquear()
        btnGuardar.Enabled = True
        btnNuevo.Enabled = False
        btnModFactura.Enabled = False
        btnCancelar.Enabled = True
        btnImprimir.Enabled = False
        btnPrevisualizar.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the header fields for editing but keeps the line buttons and payment methods disabled.
    ''' Desbloquear2 enables line addition and payment methods.
    ''' </summary>
    Private Sub Desbloquear()
        PanelRectificativa.Enabled = True
        DatosFactura.Enabled = True
        cmbSerie.Enabled = True
        dpFecha.Enabled = True
        DatosCliente.Enabled = True
        Observaciones.Enabled = True
        btnAñadir.Enabled = False
        btnAñadirAlbaran.Enabled = False
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        FormasPago.Enabled = False
        cmbTipoIVA.Enabled = True
        cmbTipoRetension.Enabled = True
        txtDescuento.Enabled = True
    End Sub

    ''' <summary>
    ''' Enables adding lines and payment methods. The delivery-note button depends on the series: it
    ''' is enabled only when the series is one character and equals SerieAlbaranes. Each row in
    ''' ConfigSeries overwrites the result, so the last row decides.
    ''' </summary>
    Private Sub Desbloquear2()
        Dim consulta As DataSet
        Dim Fila As DataRow

        btnAñadir.Enabled = True


        consulta = New DataSet
        ConsultaSQL("SELECT SerieAlbaranes FROM ConfigSeries", consulta)
        If consulta.Tables(0).Rows.Count > 0 Then
            For Each Fila In consulta.Tables(0).Rows
                If cmbSerie.Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy") And (Len(cmbSerie.Text) = 1) Then
                    btnAñadirAlbaran.Enabled = True
                Else
                    btnAñadirAlbaran.Enabled = False
                End If
            Next Fila
        Else
            btnAñadirAlbaran.Enabled = False
        End If
        FormasPago.Enabled = True
    End Sub

End Class
