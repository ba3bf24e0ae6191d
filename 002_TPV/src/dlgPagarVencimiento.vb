''' <summary>
''' Dialog for recording payment of one instalment. The caller fills FechaVto, FechaCobro and
''' ImporteVto before showing it. Load copies those values into the controls. Accept checks the
''' entered amount against the total, writes the results back into the public fields and closes.
''' Cancel closes without changing Aceptar. GroupBox2 is visible only while a payment date is
''' checked, and the amount panel is hidden while full payment is selected.
''' </summary>
Public Class dlgPagarVencimiento

    ''' <summary>
    ''' Becomes True only after Accept passes validation, so the caller should read the other fields
    ''' only when it is set.
    ''' </summary>
    Public Aceptar As Boolean = False
    Public FechaVto As String
    Public FechaCobro As String
    Public Cobrado As Boolean
    Public CantidadCobrada As Double
    Public ImporteVto As Double

    Private Sub dlgCobrarVencimiento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dtFechaVto.Value = FechaVto
        lbImporteVto.Text = Format(ImporteVto, "0.00")
        txtCantidad.Text = Format(ImporteVto, "0.00")
        dtFechaCobro.Checked = False
        ' Calling the handler directly hides GroupBox2 even if setting Checked raised no
        ' ValueChanged event.
        dtFechaCobro_ValueChanged(sender, e)

        If FechaCobro <> "" Then
            dtFechaCobro.Value = IIf(FechaCobro = "", "01/01/1900", FechaCobro)
            dtFechaCobro.Checked = True
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If opCobroTotal.Checked Then
            txtCantidad.Text = lbImporteVto.Text
        End If

        CantidadCobrada = TextoNumerico(txtCantidad.Text, "0", -1)

        ' For a negative total the limit is reversed: with a total of -50.00, entering -60.00 is
        ' rejected, while -40.00 is accepted.
        If TextoNumerico(lbImporteVto.Text, "0", -1) < 0 Then
            If CantidadCobrada < lbImporteVto.Text Then
                MsgBox("La cantidad pagada no puede ser inferior a la cantidad total", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            If CantidadCobrada > lbImporteVto.Text Then
                MsgBox("La cantidad pagada no puede ser superior a la cantidad total", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        Aceptar = True
        ' An empty string means no payment date was given.
        FechaCobro = IIf(dtFechaCobro.Checked, CStr(dtFechaCobro.Value), "")
        FechaVto = dtFechaVto.Value
        Cobrado = opCobroTotal.Checked

        ' A partial entry that equals the total still marks the instalment as paid.
        If CantidadCobrada = lbImporteVto.Text Then Cobrado = True
        ' Without a payment date, the amount paid is recorded as zero and the instalment is not settled.
        If FechaCobro = "" Then
            CantidadCobrada = 0
            Cobrado = False
        End If

        Me.Close()

    End Sub

    Private Sub dtFechaVto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaVto.ValueChanged

    End Sub

    Private Sub dtFechaCobro_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaCobro.ValueChanged
        If dtFechaCobro.Checked Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub dlgCobrarVencimiento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape goes through the cancel button, so Aceptar stays False.
            btnCancelar.PerformClick()
        End If

    End Sub

    Private Sub opCobroTotal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opCobroTotal.CheckedChanged
        If opCobroTotal.Checked Then
            ' Full payment forces the amount to equal the total, and Accept copies it again.
            txtCantidad.Text = lbImporteVto.Text
            PanelCantidad.Visible = False
        Else
            PanelCantidad.Visible = True
        End If
    End Sub
End Class
