''' <summary>
''' Dialog that gathers one concept line (quantity, description, price, article code and warehouse)
''' and reports through the public Aceptar flag whether the user confirmed it. Before showing it, a
''' caller can set Modificar and the *Mod fields so the controls are prefilled on load. Picking an
''' article through frmBusArt1 fills the description and cost price from Articulos. A six-character
''' article code reloads the warehouse combo, and each warehouse selection looks up its name. Edits
''' to quantity or price recompute the base amount label.
''' </summary>
Public Class dlgAñadirConceptoPro
    ''' <summary>
    ''' The caller reads Aceptar after the dialog closes, and only btnAceptar sets it True.
    ''' Modificar must be set before Load runs to have any effect.
    ''' </summary>
    Public Aceptar As Boolean, Modificar As Boolean
    Public CantidadMod As String
    Public ConceptoMod As String
    Public PrecioMod As String
    Public Articulomod As String
    ''' <summary>
    ''' AlmacenMod must match a combo item exactly, or no warehouse ends up selected.
    ''' </summary>
    Public AlmacenMod As String

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' An empty concept keeps the dialog open with focus on the field, so Aceptar stays False.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'Hay que comprobar que se haya introducido algo en el campo Concepto
        If txtConcepto.Text = "" Then
            MsgBox("El campo Concepto no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtConcepto)
            Exit Sub
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgAñadirConcepto_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Resetting here means a reused instance does not report an earlier acceptance.
        Aceptar = False
        If Modificar = True Then
            Call CamposAnteriores()
        End If

    End Sub

    Private Sub Calcular()
        Dim Porcentaje As Double

        ' VB's Or does not short-circuit, so both CDbl calls run even when a box is empty.
        ' Appending "0" turns "" into "0" instead of failing, and a lone "-" becomes "-0", which
        ' counts as not positive.
        If txtCantidad.Text = "" Or txtPrecio.Text = "" Or (CDbl(txtCantidad.Text & "0") <= 0) Or (CDbl(txtPrecio.Text & "0") <= 0) Then
            lblBase.Text = ""
            Exit Sub
        End If
        Dim Cantidad As Double = CDbl(txtCantidad.Text)
        Dim Precio As Double = CDbl(txtPrecio.Text)
        ' Example: quantity 2 and price 12.5 give mTotal 25, shown in lblBase with the DecimCompra
        ' format.
        Dim mTotal As Double = Cantidad * Precio
        Dim Descontado As Double = mTotal - ((mTotal / 100) * Porcentaje)
        lblBase.Text = Format(Descontado, DecimCompra)

    End Sub

    Private Sub txtConcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConcepto.TextChanged
        Call FormatoTextBox(txtConcepto, 55)

    End Sub

    Private Sub dlgAñadirConcepto_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.Enter

                SendEnter(Me)

        End Select

        Select Case eventArgs.KeyCode
            Case Keys.F2
                If btnArticulos.Enabled = True Then
                    btnArticulos.PerformClick()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Each edit recalculates, so lblBase follows both fields and is blanked while either is empty
    ''' or not positive.
    ''' </summary>
    Private Sub txtCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        Call FormatoTextBox(sender, 5)
        Call Calcular()
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        Call FormatoTextBox(sender, 5)
        Call Calcular()
    End Sub

    Private Sub CamposAnteriores()
        'Paso los campos modificar a los textbox
        txtCantidad.Text = CantidadMod
        txtConcepto.Text = ConceptoMod
        txtPrecio.Text = PrecioMod
        ' Setting lblArticulo fires lblArticulo_TextChanged, which refills the combo before the
        ' next line looks up AlmacenMod. Reversing the two lines would search a stale list.
        lblArticulo.Text = Articulomod
        ' FindStringExact returns -1 on no match, which clears the selection and blanks
        ' lblAlmacen.
        cmbAlmacen.SelectedIndex = cmbAlmacen.FindStringExact(AlmacenMod)

    End Sub

    Private Sub txtConcepto_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtConcepto.KeyDown

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.Enter

                SendEnter(Me)

        End Select

    End Sub

    Private Sub btnArticulos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnArticulos.Click
        Dim BusArt As New frmBusArt1
        Dim DS As DataSet
        Dim DR As DataRow
        BusArt.Owner = Me
        BusArt.ShowDialog()
        ' The search form returns its choice through the shared BuscaArticulo object rather than
        ' through BusArt itself.
        If BuscaArticulo.CodArticulo <> "" Then
            lblArticulo.Text = BuscaArticulo.CodArticulo
            txtConcepto.Text = BuscaArticulo.Nombre
            DS = New DataSet
            ' Single quotes are doubled so the code stays inside the SQL literal. If several rows
            ' match, the last Coste read wins.
            ConsultaSQL("SELECT Coste FROM Articulos WHERE  CodArticulo='" & Replace(lblArticulo.Text, "'", "''") & "'", DS, 20)
            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR In DS.Tables(0).Rows
                    txtPrecio.Text = CStr(ExtraeCampo(DR.Item(0), "", "dd/MM/yy"))
                Next
            End If
        End If
        ' Clearing the shared code stops a later cancelled search from reusing this result.
        BuscaArticulo.CodArticulo = ""
        SetFocus2(txtConcepto)
    End Sub


    Private Sub lblArticulo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblArticulo.TextChanged
        ' Only a six-character code reloads the warehouses. Other lengths leave the combo as it
        ' was.
        If Len(lblArticulo.Text) = 6 Then
            'Si tiene datos el Articulo, rellemos la combo de almacenes
            cmbAlmacen.Items.Clear()
            Dim DSCombo As New DataSet
            Dim DRCombo As DataRow
            ConsultaSQL("SELECT Codigo FROM Almacenes", DSCombo, 20)
            If DSCombo.Tables(0).Rows.Count > 0 Then
                For Each DRCombo In DSCombo.Tables(0).Rows
                    ' Only two-character codes are listed. Selecting the first item then triggers
                    ' the name lookup below.
                    If Len(ExtraeCampo(DRCombo.Item(0), "", "dd/MM/yy")) = 2 Then
                        cmbAlmacen.Items.Add(ExtraeCampo(DRCombo.Item(0), "", "dd/MM/yy"))
                    End If
                Next
                If cmbAlmacen.Items.Count > 0 Then
                    cmbAlmacen.SelectedIndex = 0
                End If
            End If
        End If
    End Sub


    Private Sub cmbAlmacen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedIndexChanged
        If cmbAlmacen.SelectedIndex < 0 Then
            lblAlmacen.Text = ""
        Else
            'Sacar la descripcion del almacen.
            Dim DS As New DataSet
            Dim DR As DataRow

            ' When no warehouse row matches the selected code, the label is cleared instead of
            ' keeping an older name.
            ConsultaSQL("SELECT Nombre FROM Almacenes WHERE Codigo='" & Replace(CStr(cmbAlmacen.SelectedItem), "'", "''") & "'", DS, 20)
            If DS.Tables(0).Rows.Count > 0 Then
                For Each DR In DS.Tables(0).Rows
                    lblAlmacen.Text = CStr(ExtraeCampo(DR.Item(0), "", "dd/MM/yy"))
                Next
            Else
                lblAlmacen.Text = ""
            End If
        End If
    End Sub

    Private Sub lblArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblArticulo.Click

    End Sub
End Class
