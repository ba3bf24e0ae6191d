' Handles the user actions of an invoice dialog, builds its concept lines and works out the
' invoice number. On load, a ten-character FacturaINI opens an existing invoice, FacturaTPV
' numbers and totals an incoming one, and otherwise Nueva starts a blank invoice. Adding a concept
' opens dlgAñadirConcepto, warns on low stock, appends a row to Tabla and recalculates totals.
' NumeroFactura takes the next free number from the Facturas table of both the current database
' and Comun.DataBaseTPV2, then ComprobarHuecosFacturacion looks for a gap in that sequence and may
' offer it. txtNumero.Tag, FacturaINI, UtilizaHueco, FechaMin, FechaMax and BloqueoNumeroFecha
' carry state between these steps.
Partial Public Class dlgNuevaFacturaDesgloseIVA
    Inherits System.Windows.Forms.Form

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Buscar As New dlgBuscarCliente
        Buscar.Owner = Me
        Buscar.ShowDialog()
        ' An empty NCliente means the search was closed without a choice, so the current client
        ' stays.
        If Buscar.NCliente <> "" Then
            txtNCliente.Text = Buscar.NCliente
            lblNombre.Text = Buscar.Nombre
            ModuloComun.SetFocus2(txtNCliente)
        End If
        ' Runs even when the search was cancelled.
        RellenaDatos()
    End Sub

    Private Sub btnCambiarFP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarFP.Click
        Dim f As New dlgFpago
        f.Owner = Me
        f.ShowDialog()
        ' And is not short-circuit, so both values are read; the labels change only when a code
        ' came back and Validar is set.
        If f.FPago <> "" And f.Validar Then
            lblFPago.Text = f.FPago
            lblDescripcion.Text = f.Descripcion
        End If
    End Sub

    Private Sub Barra_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        Dim intIndice As Integer
        ' Button positions 0, 2 and 7, and any above 9, fall through and do nothing.
        intIndice = Barra.Buttons.IndexOf(e.Button)
        Select Case intIndice
            Case 1
                Me.Close()
            Case 3 'Nueva factura
                Nueva()
            Case 4 'Modificar factura
                Modificar()
            Case 5 'Guardar factura
                Guardar()
            Case 6 'Cancelar
                Cancelar()
            Case 8 'imprimir factura
                Imprimir(True)
            Case 9 'imprimir Albaran
                Imprimir(False)
        End Select
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        'Añadir Concepto a la lista
        Dim Añadir As New dlgAñadirConcepto
        Dim Fila As ListViewItem
        Dim Datos As DataSet
        Datos = New DataSet
        Dim Tamaño As Integer
        Dim Tamaño2 As Integer
        Añadir.Owner = Me
        ' The discount panel is offered only while the discount checkbox is ticked.
        If Not ckDescuento.Checked Then
            Añadir.PanelDescuento.Visible = False
        End If
        Añadir.Modificar = False
        ' The client is passed only when the code has exactly five characters and a name was
        ' resolved.
        If Len(Me.txtNCliente.Text) = 5 And Me.lblNombre.Text <> "" Then
            Añadir.Cliente = Me.txtNCliente.Text
        End If
        Añadir.ShowDialog()
        ' On cancel no row is added, but Calcular below still runs.
        If Añadir.Aceptar Then
            ' Stock is looked up for the article in the warehouse whose code is the first two
            ' characters of the combo text; quotes are doubled for the SQL literal.
            ConsultaSQL("Select cantidadMin,cantidad from stock where codArticulo='" & Replace(Añadir.lblArticulo.Text, "'", "''") & "' and codAlmacen='" & Replace(Microsoft.VisualBasic.Left(Añadir.cmbAlmacen.Text, 2), "'", "''") & "'", Datos)
            ' Warning only, and the line is still added: with Cantidad 10, CantidadMin 5 and a
            ' quantity of 7, the remaining 3 is below 5, so the message shows.
            If Datos.Tables(0).Rows.Count > 0 Then If ExtraeCampo(Datos.Tables(0).Rows(0).Item("CantidadMin"), 0, "dd/MM/yy") > CDbl(Datos.Tables(0).Rows(0).Item("Cantidad") - TextoNumerico(Añadir.txtCantidad.Text, "0", -1)) Then MsgBox("Atencion, el stock es inferior al mínimo configurado" & vbCrLf & "Cantidad actual: " & Datos.Tables(0).Rows(0).Item("Cantidad") & vbCrLf & "Cantidad minima: " & Datos.Tables(0).Rows(0).Item("CantidadMin"), MsgBoxStyle.Information)
            ' Only a numeric price is reformatted with DecimVenta; other text goes into the row
            ' unchanged.
            If IsNumeric(Añadir.txtPrecio.Text) Then Añadir.txtPrecio.Text = Format(CDbl(Añadir.txtPrecio.Text), DecimVenta)
            ' The item text is the code, and the subitems follow in a fixed order: quantity,
            ' concept, size, price, discount, base, VAT type, total, article, size group,
            ' warehouse, container.
            Fila = Me.Tabla.Items.Add(Añadir.txtBuscarCodigo.Text)
            Fila.SubItems.Add(Añadir.txtCantidad.Text)
            ' In size mode, " (T. size)" is appended and the concept is cut so the whole text fits
            ' MaxLength: with MaxLength 40 and size "M" the suffix has 7 characters, so a
            ' 35-character concept is cut to 33.
            If VersionTPV = 2 And Añadir.GrupoTallas.Length = 3 Then 'Forma de Tallas
                If Len(Añadir.txtConcepto.Text) < Añadir.txtConcepto.MaxLength - Len(" (T. " & Añadir.cmbTalla.Text & ")") Then
                    Fila.SubItems.Add(Añadir.txtConcepto.Text & " (T. " & Añadir.cmbTalla.Text & ")")
                Else
                    Tamaño = Añadir.txtConcepto.MaxLength
                    Tamaño = Añadir.txtConcepto.MaxLength - Len(" (T. " & Añadir.cmbTalla.Text & ")")
                    ' The cut concept is written back into the dialog's textbox before it is
                    ' copied into the row.
                    Añadir.txtConcepto.Text = Microsoft.VisualBasic.Mid(Añadir.txtConcepto.Text, 1, Tamaño)
                    Fila.SubItems.Add(Añadir.txtConcepto.Text & " (T. " & Añadir.cmbTalla.Text & ")")
                End If
            ElseIf VersionTPV = 3 And Añadir.cmbEnvase.SelectedIndex >= 0 Then 'Forma de Envases
                If Len(Añadir.txtConcepto.Text) < Añadir.txtConcepto.MaxLength - Len(" (" & Añadir.cmbEnvase.Text & ")") Then
                    Fila.SubItems.Add(Añadir.txtConcepto.Text & " (" & Añadir.cmbEnvase.Text & ")")
                Else
                    Tamaño2 = Añadir.txtConcepto.MaxLength
                    Tamaño2 = Añadir.txtConcepto.MaxLength - Len(" (" & Añadir.cmbEnvase.Text & ")")
                    Añadir.txtConcepto.Text = Microsoft.VisualBasic.Mid(Añadir.txtConcepto.Text, 1, Tamaño2)
                    Fila.SubItems.Add(Añadir.txtConcepto.Text & " (" & Añadir.cmbEnvase.Text & ")")
                End If
            Else
                Fila.SubItems.Add(Añadir.txtConcepto.Text)
            End If
            ' For Tallas Nueva Columna
            Fila.SubItems.Add(IIf(VersionTPV = 2 And Añadir.GrupoTallas.Length = 3, Añadir.cmbTalla.Text, ""))
            Fila.SubItems.Add(Añadir.txtPrecio.Text)
            Fila.SubItems.Add(Añadir.txtDescuento.Text)
            Fila.SubItems.Add(Añadir.lblBase.Text)
            Fila.SubItems.Add(Añadir.cmbTipoIva.Text)
            Fila.SubItems.Add(Añadir.lblTotal.Text)
            Fila.SubItems.Add(Añadir.lblArticulo.Text)
            ' The size group and container columns stay empty unless their mode applied above.
            Fila.SubItems.Add(IIf(VersionTPV = 2 And Añadir.GrupoTallas.Length = 3, Añadir.GrupoTallas, ""))
            Fila.SubItems.Add(Añadir.cmbAlmacen.Text)
            Fila.SubItems.Add(IIf(VersionTPV = 3 And Añadir.cmbEnvase.SelectedIndex >= 0, Añadir.cmbEnvase.Text, ""))

            Fila = Nothing
        End If
        ' Recalculates totals whether or not a row was added.
        Calcular()
    End Sub

    Private Sub dlgNuevaFactura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Consulta As DataSet
        Consulta = New DataSet
        RellenaSeries()
        ' An empty Tag tells NumeroFactura that this is a new invoice.
        txtNumero.Tag = ""
        ' A ten-character code is the series character followed by the nine-digit number of an
        ' existing invoice.
        If Len(FacturaINI) = 10 Then
            ' Setting the series raises SelectedIndexChanged, which skips renumbering only because
            ' FacturaINI still has ten characters here.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(FacturaINI, 1, 1))
            txtNumero.Text = Mid(FacturaINI, 2)
            ' The Tag keeps the original code, so NumeroFactura restores it unless the series or
            ' year changes.
            txtNumero.Tag = FacturaINI
            RellenaFactura()
        ElseIf FacturaTPV Then
            NumeroFactura()
            Calcular()
            btnNuevo.Visible = False
        Else
            Nueva()
        End If
        ' FacturaINI is cleared only after loading, so later series changes renumber.
        FacturaINI = ""
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        ' Renumbering is skipped while an existing invoice is being loaded.
        If Len(FacturaINI) <> 10 Then
            NumeroFactura()
        End If
        PanelRectificativa.Visible = False
        FormasPago.Visible = True
    End Sub

    Private Sub btnBuscarFac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarFac.Click
        Dim Factura As New dlgBuscarFactura

        Factura.Owner = Me
        Factura.ShowDialog()
        ' Only a full ten-character code is split into series and number; anything else clears the
        ' fields.
        If Len(Factura.NFactura) = 10 Then
            cmbSerieRec.SelectedIndex = cmbSerieRec.FindStringExact(Mid(Factura.NFactura, 1, 1))
            txtFacturaRec.Text = Mid(Factura.NFactura, 2)
        Else
            limpiar()
        End If
    End Sub

    Private Sub dlgNuevaFactura_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The control box is hidden again on every resize.
        Me.ControlBox = False
    End Sub

    Private Sub NumeroFactura()
        Dim ValorN As String
        Dim inherit As String
        Dim Consulta As DataSet
        Consulta = New DataSet
        inherit = cmbSerie.Text & txtNumero.Text
        Dim Fila As DataRow
        ValorN = Format(dpFecha.Value, "yy")
        ' Or evaluates every part. A number is computed when the Tag is empty, or its series
        ' character or its two year digits differ from the current series and the date's year;
        ' otherwise the Tag's number is restored.
        If Mid(txtNumero.Tag, 1, 1) <> cmbSerie.Text Or Mid(txtNumero.Tag, 2, 2) <> ValorN Or txtNumero.Tag = "" Then ' Si hay un cambio en serie o ejercicio o es una factura nueva
            ' Takes the highest last-nine-digit value plus one among codes starting with series,
            ' year and terminal; the result is NULL when no code matches.
            ConsultaSQL("SELECT MAX(Cast(RIGHT(Codigo,9) as Int))+1 FROM Facturas WHERE left(Codigo,5)='" & Replace(cmbSerie.Text, "'", "''") & ValorN & Comun.CodigoTerminal & "'", Consulta)
            For Each Fila In Consulta.Tables(0).Rows
                If IsDBNull(Fila(0)) Then
                    ' The first invoice for this prefix gets sequence 00001 after the year and
                    ' terminal code.
                    txtNumero.Text = ValorN & Comun.CodigoTerminal & "00001"
                Else
                    ' The integer cast drops leading zeros, and the value is passed through
                    ' Rellena with a width of 9.
                    txtNumero.Text = Rellena(ExtraeCampo(Fila(0), "", "dd/MM/yy"), 9)
                    ' A value whose first two characters sort below the year digits restarts the
                    ' sequence at 00001.
                    If Microsoft.VisualBasic.Left(txtNumero.Text, 2) < ValorN Then txtNumero.Text = ValorN & Comun.CodigoTerminal & "00001"
                End If
            Next
            Dim txtNumeroTPV2 As String
            ' The same query runs against the Facturas table in Comun.DataBaseTPV2; a NULL result
            ' leaves txtNumeroTPV2 unset.
            ConsultaSQL("SELECT MAX(Cast(RIGHT(Codigo,9) as Int))+1 FROM " & Comun.DataBaseTPV2 & "..Facturas WHERE left(" & Comun.DataBaseTPV2 & "..Facturas.Codigo,5)='" & Replace(cmbSerie.Text, "'", "''") & ValorN & Comun.CodigoTerminal & "'", Consulta)
            For Each Fila In Consulta.Tables(0).Rows
                If Not IsDBNull(Fila(0)) Then
                    txtNumeroTPV2 = Rellena(ExtraeCampo(Fila(0), "", "dd/MM/yy"), 9)
                    If Microsoft.VisualBasic.Left(txtNumero.Text, 2) < ValorN Then txtNumeroTPV2 = ValorN & Comun.CodigoTerminal & "00001"
                End If
            Next

            ' The strings are compared as text, so the larger number wins. An unset txtNumeroTPV2
            ' compares as an empty string, which keeps the local number.
            If txtNumero.Text < txtNumeroTPV2 Then
                txtNumero.Text = txtNumeroTPV2
            End If
            ' The freshly computed number is then checked for an earlier gap, asking the user
            ' first.
            ComprobarHuecosFacturacion(True)
        Else
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(txtNumero.Tag, 1, 1))
            txtNumero.Text = Microsoft.VisualBasic.Mid(txtNumero.Tag, 2)
        End If
    End Sub

    Private Sub ComprobarHuecosFacturacion(Optional ByVal Preguntar As Boolean = False)
        Dim Consulta As DataSet
        Consulta = New DataSet
        ' UNION joins the codes of both databases that share the current five-character prefix,
        ' drops duplicates and sorts by code, so the loop below walks a single sequence.
        ConsultaSQL("SELECT Facturas.Codigo,Facturas.Fecha FROM Facturas WHERE LEFT(Codigo,5)='" & Replace(Mid(cmbSerie.Text & txtNumero.Text, 1, 5), "'", "''") & "' UNION SELECT " & Comun.DataBaseTPV2 & "..Facturas.Codigo," & Comun.DataBaseTPV2 & "..Facturas.Fecha FROM " & Comun.DataBaseTPV2 & "..Facturas WHERE LEFT(" & Comun.DataBaseTPV2 & "..Facturas.Codigo,5)='" & Replace(Mid(cmbSerie.Text & txtNumero.Text, 1, 5), "'", "''") & "' Order By Facturas.Codigo", Consulta)
        Dim Fila As DataRow
        Dim NumeroAnterior As String
        Dim NumeroPosterior As String
        Dim NumeroHueco As String
        Dim resultado As String
        For Each Fila In Consulta.Tables(0).Rows
            ' The first row only seeds NumeroAnterior, whose length is still zero.
            If Len(NumeroAnterior) = 10 Then
                ' Each code that follows the previous one by exactly one moves the window on, and
                ' FechaMin records its date.
                If CLng(Mid(NumeroAnterior, 2, 9)) + 1 = Mid(ExtraeCampo(Fila(0), "", "dd/MM/yy"), 2, 9) Then
                    NumeroAnterior = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                    FechaMin = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                Else
                    NumeroPosterior = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                    FechaMax = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                    ' Only the first break is reported. With A123400001, A123400002 and
                    ' A123400005, the gap is A123400003 between A123400002 and A123400005.
                    NumeroHueco = Mid(NumeroAnterior, 1, 1) & Format((CLng(Mid(NumeroAnterior, 2, 9)) + 1), "000000000")
                    Exit For
                End If
            Else
                NumeroAnterior = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                FechaMin = ExtraeCampo(Fila(1), "", "dd/MM/yy")
            End If
        Next
        ' A gap exists only if some code broke the sequence; contiguous codes, or fewer than two
        ' rows, clear the gap state.
        If Len(NumeroPosterior) = 10 And Len(NumeroHueco) = 10 Then
            If Preguntar Then
                ' The visible button marks that the question was already asked, so it is not
                ' repeated.
                If Not btnUtilizarHueco.Visible Then
                    btnUtilizarHueco.Visible = True
                    resultado = MsgBox("Se ha encontrado un hueco en la facturación entre las facturas: " & vbCrLf & "'" & NumeroAnterior & "' con fecha " & Format(FechaMin, "dd/MM/yy") & vbCrLf & "'" & NumeroPosterior & "' con fecha " & Format(FechaMax, "dd/MM/yy") & vbCrLf & "¿Desea Utilizar un Nº de factura perteneciente al hueco?", MsgBoxStyle.YesNo)
                    If resultado = vbYes Then
                        txtNumero.Text = Mid(NumeroHueco, 2, 9)
                        BloqueoNumeroFecha = True
                        ' The date is set to that of the invoice after the gap, with
                        ' BloqueoNumeroFecha True only during the change.
                        dpFecha.Value = FechaMax
                        BloqueoNumeroFecha = False
                        UtilizaHueco = True
                    Else
                        UtilizaHueco = False
                    End If
                End If
            Else
                ' Without Preguntar, the gap number and date are taken without asking.
                txtNumero.Text = Mid(NumeroHueco, 2, 9)
                BloqueoNumeroFecha = True
                dpFecha.Value = FechaMax
                BloqueoNumeroFecha = False
                UtilizaHueco = True
            End If
        Else
            btnUtilizarHueco.Visible = False
            UtilizaHueco = False
        End If
    End Sub

End Class
