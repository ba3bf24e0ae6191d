' Fills and drives the price part of the new-article dialog. TablaPrecios runs one query that
' joins article prices with supplier names and with the descriptions of the purchase and sale VAT
' types, then rebuilds lstPrecios from the rows. The selection in that list sets which price
' buttons are enabled, and a checkbox swaps the two price panels. The label handlers choose a
' label file or a six-character label code and look up its name. A change to the sales surcharge
' reformats the text under the Bloq flag and recalculates the price only while btnNuevo is
' disabled.
Imports System

Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    Private Sub TablaPrecios()
        Dim Rs As New DataSet
        Dim Fila As DataRow

        ' Each VAT join matches on both the rate and the surcharge, with a null surcharge read as
        ' 0, so a row without a surcharge still finds its type. Left joins keep price rows that
        ' have no supplier or VAT match, and those columns come back null. With no WHERE clause,
        ' every row of PreciosArticulos is listed.
        Call ConsultaSQL("SELECT PreciosArticulos.*, Proveedores.Nombre as Proveedor, TiposIva.Descripcion as TipoIva, TiposIvaCompras.Descripcion as TipoIvaCompras FROM PreciosArticulos LEFT OUTER JOIN Proveedores ON PreciosArticulos.NProveedor=Proveedores.NProveedor LEFT OUTER JOIN TiposIva ON isnull(PreciosArticulos.RecargoVenta,0)=TiposIva.Recargo AND PreciosArticulos.TipoIvaVenta=TiposIva.Valor LEFT OUTER JOIN TiposIvaCompras ON isnull(PreciosArticulos.RecargoCompra,0)=TiposIvaCompras.Recargo AND PreciosArticulos.TipoIvaCompra=TiposIvaCompras.Valor", Rs)

        ' Drawing is suspended while the list is cleared and refilled, and resumes at EndUpdate.
        Me.lstPrecios.BeginUpdate()
        Me.lstPrecios.Items.Clear()
        For Each Fila In Rs.Tables(0).Rows
            ' The order of the sub-items must match the column order of lstPrecios.
            With lstPrecios.Items.Add(CStr(ExtraeCampo(Fila("Indice"), "", "dd/MM/yy")))
                .SubItems.Add(ExtraeCampo(Fila("NProveedor"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("Proveedor"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("CodPropio"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("Peso"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("CosteGramo"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("BaseImpCompra"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("TipoIvaCompras"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("PrecioIvaCompra"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("BeneficioPor"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("Beneficio"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("BaseImpVenta"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("TipoIva"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("PVP1"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("PVP2"), 0, "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Fila("PVP3"), 0, "dd/MM/yy"))
            End With
        Next
        Me.lstPrecios.EndUpdate()

    End Sub

    Private Sub ckPreciosArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckPreciosArticulo.CheckedChanged
        If ckPreciosArticulo.Checked = True Then
            PanelPreciosArt.Visible = True
            PanelPrecios.Visible = False
        Else
            PanelPreciosArt.Visible = False
            PanelPrecios.Visible = True
        End If


    End Sub

    Private Sub lstPrecios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPrecios.SelectedIndexChanged
        ' Modify needs exactly one selected row. Delete accepts one or more rows, and with no
        ' selection both buttons are disabled.
        If lstPrecios.SelectedItems.Count = 1 Then
            btnModificarPrecio.Enabled = True
            btnEliminarPrecio.Enabled = True
        ElseIf lstPrecios.SelectedItems.Count > 1 Then
            btnModificarPrecio.Enabled = False
            btnEliminarPrecio.Enabled = True
        Else
            btnModificarPrecio.Enabled = False
            btnEliminarPrecio.Enabled = False
        End If
    End Sub

    Private Sub btnEtiqArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEtiqArchivo.Click
        If AbrirArchivo.ShowDialog() = Windows.Forms.DialogResult.OK Then

            lblRutaEtiqueta.Text = AbrirArchivo.FileName
            ' A path that does not exist is not kept, so the label is cleared again.
            If IO.File.Exists(lblRutaEtiqueta.Text) = False Then
                MsgBox("El archivo de formato de etiqueta no existe", MsgBoxStyle.Information)
                lblRutaEtiqueta.Text = ""
            End If

        End If
    End Sub

    Private Sub btnEtiqHoja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEtiqHoja.Click
        Dim dlgBuscar As New dlgAbrirTipo

        dlgBuscar.Owner = Me
        dlgBuscar.ShowDialog()

        ' Only a code of exactly six characters is accepted. Any other result leaves the form as
        ' it was, and Limpiar runs before the new code is stored.
        If Len(dlgBuscar.Codigo) = 6 Then
            Limpiar()

            lbNEtiqueta.Text = dlgBuscar.Codigo
            RellenaTipoEtiqueta()

        End If
        dlgBuscar.Dispose()
    End Sub

    Private Sub RellenaTipoEtiqueta()
        Dim Reg As DataRow
        Dim RsAux As New DataSet

        ' Single quotes are doubled so the code cannot end the SQL literal. If several rows match,
        ' the last name wins. If none match, lbEtiqueta keeps its old text.
        Call ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(lbNEtiqueta.Text, "'", "''") & "'", RsAux)

        If RsAux.Tables(0).Rows.Count > 0 Then
            For Each Reg In RsAux.Tables(0).Rows
                lbEtiqueta.Text = CStr(ExtraeCampo(Reg("Nombre"), "", "dd/MM/yy"))
            Next
        End If
    End Sub

    Private Sub txtRecargoVenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecargoVenta.TextChanged
        ' FormatoTextBox changes the text and raises TextChanged again. The nested call sees Bloq
        ' set and returns at once.
        If Bloq = True Then Exit Sub

        Bloq = True
        FormatoTextBox(sender, 5)
        Bloq = False

        ' Operando stays True for the whole recalculation.
        If btnNuevo.Enabled = False Then
            Operando = True
            CalculoPrecio(False)
            Operando = False
        End If
    End Sub

End Class
