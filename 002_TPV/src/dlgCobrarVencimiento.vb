' Dialog that records the collection of a single due instalment. The caller sets FechaVto,
' FechaCobro and ImporteVto before showing it, and Load copies them into the controls, with the
' amount box starting at the full total. Accept checks the entered amount against the total and
' writes the date, amount and paid flag back into the same public fields for the caller to read
' after the form closes. Ticking the payment date shows GroupBox2 and choosing full payment hides
' the amount panel.
Partial Public Class dlgCobrarVencimiento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only after the amount passes validation, so Cancel or Escape leave it False for
    ''' the caller to test.
    ''' </summary>
    Public Aceptar As Boolean = False
    Public FechaVto As String
    Public FechaCobro As String
    Public Cobrado As Boolean
    Public CantidadCobrada As Double
    Public ImporteVto As Double

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub dlgCobrarVencimiento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call CambiarEstilo(Me)
        Me.dtFechaVto.Value = FechaVto
        Me.lbImporteVto.Text = Format(ImporteVto, "0.00")
        Me.txtCantidad.Text = Format(ImporteVto, "0.00")
        Me.dtFechaCobro.Checked = False
        ' Called directly so GroupBox2 starts hidden to match the unticked payment date.
        dtFechaCobro_ValueChanged(sender, e)
        If FechaCobro <> "" Then
            Me.dtFechaCobro.Value = IIf(FechaCobro = "", "01/01/1900", FechaCobro)
            Me.dtFechaCobro.Checked = True
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Call Me.Close()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' With full payment selected, the typed amount is replaced by the total before it is
        ' parsed.
        If opCobroTotal.Checked Then txtCantidad.Text = lbImporteVto.Text

        CantidadCobrada = TextoNumerico(txtCantidad.Text, "0", -1)
        ' The sign of the total picks the check: with a total of -50.00 an entry of -60 is
        ' rejected as too low, with 50.00 an entry of 60 is rejected as too high.
        If TextoNumerico(lbImporteVto.Text, "0", -1) < 0 Then
            If CantidadCobrada < lbImporteVto.Text Then
                Call MsgBox("La cantidad cobrada no puede ser inferior a la cantidad total", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            If CantidadCobrada > lbImporteVto.Text Then
                Call MsgBox("La cantidad cobrada no puede ser superior a la cantidad total", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        Aceptar = True
        FechaCobro = IIf(dtFechaCobro.Checked = True, CStr(dtFechaCobro.Value), "")
        FechaVto = dtFechaVto.Value
        Cobrado = opCobroTotal.Checked
        ' Entering exactly the total, for example 50.00 against 50.00, marks the instalment paid
        ' even under partial payment.
        If CantidadCobrada = Me.lbImporteVto.Text Then Cobrado = True
        ' With no payment date checked the dialog still returns Aceptar True, but the collected
        ' amount is forced to 0 and the instalment is returned as not paid.
        If FechaCobro = "" Then
            CantidadCobrada = 0
            Cobrado = False
        End If
        Call Me.Close()

    End Sub

    Private Sub dtFechaVto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaVto.ValueChanged

    End Sub

    Private Sub dtFechaCobro_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaCobro.ValueChanged

        If dtFechaCobro.Checked Then GroupBox2.Visible = True Else GroupBox2.Visible = False

    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged

        Call FormatoTextBox(sender, 5)

    End Sub

    Private Sub dlgCobrarVencimiento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then
            Call SendEnter(Me)
        ElseIf e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        End If
    End Sub

    Private Sub opCobroTotal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opCobroTotal.CheckedChanged

        ' Full payment fills the amount box with the total and hides it, while partial payment
        ' shows the panel for editing.
        If opCobroTotal.Checked Then
            txtCantidad.Text = lbImporteVto.Text
            PanelCantidad.Visible = False
        Else
            PanelCantidad.Visible = True
        End If

    End Sub
End Class
