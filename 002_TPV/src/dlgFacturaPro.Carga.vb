' Part of the supplier invoice form: it routes toolbar clicks, handles the supplier lookup, sets
' up the form on load and starts a new or edited invoice. On load the form fits its grid columns,
' locks itself and fills its data. It then opens a blank invoice through Nuevo unless a routine
' called during load has stored a code in txtCodigo.Tag. Nuevo unlocks and clears the form, then
' gets the next invoice number from AsignarCodigo.
Option Strict Off
Option Explicit On 

Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form

    Private Sub BarraGastos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        ' Actions are chosen by the button's position in the toolbar. Indices not listed do
        ' nothing, so reordering the buttons changes which action runs.
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1 : Me.Close()
            Case 3 : Nuevo()
            Case 4 : Modificar()
            Case 5 : Guardar()
            Case 6 : Cancelar()
            Case 8 : Imprimir()
        End Select
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Dlg As New dlgBuscarProveedor

        Dlg.Owner = Me
        Dlg.ShowDialog()
        Dlg.Dispose()
        ' The fields are updated only when NProveedor_ is non-empty after the dialog closes;
        ' otherwise the previous supplier stays.
        If NProveedor_ <> "" Then
            txtProveedor.Text = NProveedor_
            lblProveedor.Text = NombreProveedor
        End If
        Call SetFocus2(txtProveedor)
    End Sub
    Private Sub frmFacturasPro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call RellenaSeries()

        ' Version 2 shows the size column and narrows the concept column. Any other version hides
        ' the size column by giving it width 0.
        If VersionTPV = 2 Then
            Me.cTalla.Width = 55
            Me.cConcepto.Width = 215
        Else
            Me.cTalla.Width = 0
            Me.cConcepto.Width = 265
        End If
        ' Clearing both tags makes AsignarCodigo query a fresh number instead of restoring a
        ' stored one.
        Me.cmbSerie.Tag = ""
        Me.txtCodigo.Tag = ""
        Bloquear()
        Call GeneraTipos()
        Call RellenaFactura()
        Call TablaStock()

        Me.tbAlmacenes.ColWidth(0) = 300
        Me.tbAlmacenes.ColWidth(1) = 2400
        Me.tbAlmacenes.ColWidth(2) = 950
        Me.tbAlmacenes.ColWidth(3) = 900
        Me.tbAlmacenes.ColWidth(4) = 1000

        If ConfigTPV.ActualizarPrecios = True Then
            Me.Tabla.CheckBoxes = True
            Me.Marcados = True
        Else
            Me.Marcados = False
            Me.Tabla.CheckBoxes = False
        End If
        If Len(Me.txtCodigo.Tag) = 0 Then
            Call Nuevo()
        End If
    End Sub

    Private Sub Nuevo()
        Call DesBloquear()
        Call Limpiar()
        Call AsignarCodigo()
        If Me.cmbTipoIVA.Items.Count > 0 Then Me.cmbTipoIVA.SelectedIndex = 0
        Me.txtCodigo.Enabled = True
        MDIGestion.CambiarNombreForm(Me, "Nueva Factura de Proveedor")
        Call SetFocus2(Me.txtFactura)
    End Sub
    Public Sub AsignarCodigo()
        Dim Q As String
        Dim r As DataSet
        Dim fila As DataRow

        r = New DataSet
        Q = Format(Me.dpFecha.Value, "yy")
        ' A new number is fetched if the series changed, the stored code's two-digit year prefix
        ' differs from the date's, or either tag is empty. For example, a date in 2024 gives Q =
        ' "24", so a stored "23000015" forces a query.
        If Me.cmbSerie.Tag <> cmbSerie.Text Or Not (Mid(txtCodigo.Tag, 1, 2) = Q) Or Me.cmbSerie.Tag = "" Or Me.txtCodigo.Tag = "" Then
            Call ConsultaSQL("SELECT MAX(Cast(Codigo as Int))+1 FROM FacturasPro WHERE Serie='" & Replace(Me.cmbSerie.Text, "'", "''") & "' AND Left(Codigo,2)='" & Q & "'", r)
            For Each fila In r.Tables(0).Rows
                ' When the series has no codes for that year, MAX returns NULL and numbering
                ' starts at Q followed by "000001".
                If IsDBNull(fila.Item(0)) Then
                    Me.txtCodigo.Text = Q + "000001"
                Else
                    Me.txtCodigo.Text = Rellena(fila.Item(0), 8)
                End If
                Me.Numero = txtCodigo.Text
            Next
        Else
            ' Otherwise the stored series and code are restored unchanged.
            Me.cmbSerie.SelectedIndex = Me.cmbSerie.FindStringExact(Me.cmbSerie.Tag)
            Me.txtCodigo.Text = Me.txtCodigo.Tag
        End If
    End Sub
    ''' <summary>
    ''' Editing only unlocks the form; the invoice number is kept.
    ''' </summary>
    Private Sub Modificar()
        Call DesBloquear()
        Call SetFocus2(Me.txtFactura)
    End Sub

End Class
