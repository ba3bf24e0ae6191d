''' <summary>
''' Collects a stock quantity, a minimum and an optional barcode for one size and color of an
''' article. The caller sets CodArticulo, Talla, Color and DatosTc before showing it, then reads
''' Aceptar and the text boxes. Aceptar becomes True only when every check passes. The barcode is
''' checked against the CodigosBarrasT table for other articles, then against this article's own
''' barcode grid.
''' </summary>
Public Class dlgIntroStockTalla
    ''' <summary>
    ''' Stays False on Cancel or close, so the caller can tell acceptance from cancellation.
    ''' </summary>
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' Needs a "CodigosBarras" table with the color in column 0 and one column per size, named
    ''' after the size.
    ''' </summary>
    Public DatosTc As DataSet
    Public CodArticulo, Talla, Color, GrupoTallas, GrupoColores As String
    Dim CantidadInicial, CantidadFinal As Double

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        FormatoTextBox(sender, 7)
    End Sub

    Private Sub txtMinimo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinimo.TextChanged
        FormatoTextBox(sender, 7)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim DatosAux As New DataSet

        If IsNumeric(txtCantidad.Text) = False Then
            MsgBox("Introduzca un valor numerico en el campo Cantidad", MsgBoxStyle.Information)
            SetFocus2(txtCantidad)
            Exit Sub
        End If

        If IsNumeric(txtMinimo.Text) = False Then
            MsgBox("Introduzca un valor numerico en el campo Mínimo", MsgBoxStyle.Information)
            SetFocus2(txtMinimo)
            Exit Sub
        End If

        Dim i As Integer

        ' An empty barcode skips both duplicate checks.
        If txtCodBarras.Text <> "" Then

            ' Quotes are doubled so each value stays inside its SQL string literal.
            ConsultaSQL("SELECT * FROM CodigosBarrasT WHERE CodBarras='" & Replace(txtCodBarras.Text, "'", "''") & "' AND CodArticulo<>'" & Replace(CodArticulo, "'", "''") & "'", DatosAux, 20)
            If DatosAux.Tables(0).Rows.Count > 0 Then
                MsgBox("Atención: ya existe este código de barras en otro artículo", MsgBoxStyle.Information)
                SetFocus2(txtCodBarras)
                Exit Sub
            End If

            Dim DatosRow As DataRow

            For Each DatosRow In DatosTc.Tables("CodigosBarras").Rows

                ' Starts at 1 to skip the color column.
                For i = 1 To DatosTc.Tables("CodigosBarras").Columns.Count - 1

                    If ExtraeCampo(DatosRow.Item(i), "", "dd/MM/yy") = txtCodBarras.Text Then

                        ' A match in this Color and Talla cell is the barcode already assigned
                        ' here and is accepted. With Color "Rojo" and Talla "M", a match in row
                        ' "Azul", column "M" is rejected.
                        If DatosRow.Item(0) = Color And DatosTc.Tables("CodigosBarras").Columns.Item(i).ColumnName = Talla Then
                            ' Leaves only the column loop, so the remaining rows are still
                            ' checked.
                            Exit For
                        Else
                            MsgBox("Atención: ya existe este código de barras en este artículo", MsgBoxStyle.Information)
                            SetFocus2(txtCodBarras)
                            Exit Sub
                        End If

                    End If

                Next

            Next

        End If


        Aceptar = True
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgIntroStockTalla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then SendEnter(Me)

    End Sub


    Private Sub dlgIntroStockTalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The implicit conversion to Double needs the text to be numeric at load.
        CantidadInicial = txtCantidad.Text
        SetFocus2(txtCantidad)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodBarras.TextChanged
        FormatoTextBox(sender, 55)

    End Sub
End Class
