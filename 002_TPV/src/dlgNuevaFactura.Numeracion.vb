' Handles the invoice editing dialog: picking a customer and payment method, adding concept rows
' to the grid, and choosing the series and number of the invoice. Load decides whether an existing
' invoice is opened, a new number is drawn, or Nueva runs. NumeroFactura builds the next code from
' the series, the two-digit year of dpFecha and CodigoTerminal, taking the higher of the local
' Facturas table and the one in DataBaseTPV2. It then calls ComprobarHuecosFacturacion, which can
' replace that number with the first free one in a gap. The FacturaINI and txtNumero.Tag values
' steer when renumbering is skipped.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


#Region "Cliente"
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim f As New dlgBuscarCliente
        f.Owner = Me
        f.ShowDialog()
        ' The customer is taken only when the search returns a number, but RellenaDatos still runs
        ' after a cancelled search.
        If f.NCliente <> "" Then
            txtNCliente.Text = f.NCliente
            lblNombre.Text = f.Nombre
            SetFocus2(txtNCliente)
        End If
        RellenaDatos()
    End Sub
    Private Sub btnCambiarFP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarFP.Click
        Dim f As New dlgFpago
        f.Owner = Me
        f.ShowDialog()
        ' Both conditions must hold, so a chosen payment method that fails Validar leaves the
        ' labels unchanged.
        If f.FPago <> "" And f.Validar Then
            lblFPago.Text = f.FPago
            lblDescripcion.Text = f.Descripcion
        End If
    End Sub
#End Region

#Region "Barra"
    Private Sub Barra_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        ' Buttons are matched by position in Barra, so reordering the toolbar changes which action
        ' runs; indexes not listed do nothing.
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                Nueva()
            Case 4
                Modificar()
            Case 5
                Guardar()
            Case 6
                Cancelar()
            Case 8
                Imprimir(True)
            Case 9
                Imprimir(False)
        End Select
    End Sub
#End Region

#Region "Conceptos Facturas"
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim f As New dlgAñadirConcepto, NewLenght As Integer
        f.Owner = Me
        ' The discount panel is hidden unless the invoice uses discounts, and the customer is
        ' passed only when a five-character number has a resolved name.
        If Not ckDescuento.Checked Then f.PanelDescuento.Visible = False
        f.Modificar = False
        If Len(txtNCliente.Text) = 5 And lblNombre.Text <> "" Then f.Cliente = txtNCliente.Text
        f.ShowDialog()
        If f.Aceptar Then

            If (IsNumeric(f.txtPrecio.Text)) Then f.txtPrecio.Text = Format(CDbl(f.txtPrecio.Text), DecimVenta)
            Dim cc As ListViewItem = Tabla.Items.Add(f.txtBuscarCodigo.Text)
            cc.SubItems.Add(f.txtCantidad.Text)
            If VersionTPV = 2 And f.GrupoTallas.Length = 3 Then
                ' The size suffix is appended only if it fits within MaxLength; otherwise the
                ' concept is cut so concept plus suffix equals MaxLength. Example: MaxLength 50
                ' and size "XL" give the 8-character suffix " (T. XL)", so a 45-character concept
                ' is cut to 42.
                If Len(f.txtConcepto.Text) < (f.txtConcepto.MaxLength - Len(" (T. " & f.cmbTalla.Text & ")")) Then
                    cc.SubItems.Add(f.txtConcepto.Text & " (T. " & f.cmbTalla.Text & ")")
                Else
                    NewLenght = f.txtConcepto.MaxLength
                    NewLenght = f.txtConcepto.MaxLength - Len(" (T. " & f.cmbTalla.Text & ")")
                    f.txtConcepto.Text = Mid(f.txtConcepto.Text, 1, NewLenght)
                    cc.SubItems.Add(f.txtConcepto.Text & " (T. " & f.cmbTalla.Text & ")")
                End If
            ElseIf VersionTPV = 3 And f.cmbEnvase.SelectedIndex >= 0 Then
                ' Same fitting rule as for sizes, using the container name as the suffix.
                If Len(f.txtConcepto.Text) < (f.txtConcepto.MaxLength - Len(" (" & f.cmbEnvase.Text & ")")) Then
                    cc.SubItems.Add(f.txtConcepto.Text & " (" & f.cmbEnvase.Text & ")")
                Else
                    NewLenght = f.txtConcepto.MaxLength
                    NewLenght = f.txtConcepto.MaxLength - Len(" (" & f.cmbEnvase.Text & ")")
                    f.txtConcepto.Text = Mid(f.txtConcepto.Text, 1, NewLenght)
                    cc.SubItems.Add(f.txtConcepto.Text & " (" & f.cmbEnvase.Text & ")")
                End If
            Else
                cc.SubItems.Add(f.txtConcepto.Text)
            End If

            ' The sub-item order (code, quantity, concept, size, price, discount, base, article,
            ' size group, warehouse, container) is the column layout other code reads, so it must
            ' not change.
            cc.SubItems.Add(IIf(VersionTPV = 2 And f.GrupoTallas.Length = 3, f.cmbTalla.Text, ""))
            cc.SubItems.Add(f.txtPrecio.Text)
            cc.SubItems.Add(f.txtDescuento.Text)
            cc.SubItems.Add(f.lblBase.Text)
            cc.SubItems.Add(f.lblArticulo.Text)
            cc.SubItems.Add(IIf(VersionTPV = 2 And f.GrupoTallas.Length = 3, f.GrupoTallas, ""))
            cc.SubItems.Add(f.cmbAlmacen.Text)
            cc.SubItems.Add(IIf(VersionTPV = 3 And f.cmbEnvase.SelectedIndex >= 0, f.cmbEnvase.Text, ""))
            cc = Nothing
        End If
        ' Totals are recalculated even when the dialog was cancelled.
        Calcular(1)
    End Sub
#End Region

    Private Sub dlgNuevaFactura_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        RellenaSeries()
        txtNumero.Tag = ""
        ' A ten-character FacturaINI is a full code: one series character followed by the
        ' nine-digit number; the tag keeps it so NumeroFactura later restores it instead of
        ' drawing a new one.
        If Len(FacturaINI) = 10 Then
            ' cmbSerie_SelectedIndexChanged skips NumeroFactura while FacturaINI holds the code, so
            ' neither this selection nor the one in RellenaSeries renumbers or asks about gaps.
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(FacturaINI, 1, 1))
            txtNumero.Text = Mid(FacturaINI, 2)
            txtNumero.Tag = FacturaINI
            RellenaFactura()
        ElseIf FacturaTPV Then
            NumeroFactura()
            Calcular(1)
            btnNuevo.Visible = False
        Else
            Nueva()
        End If
        ' Clearing FacturaINI lets later series changes renumber the invoice.
        FacturaINI = ""
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If Len(FacturaINI) <> 10 Then NumeroFactura()
    End Sub

    Private Sub btnBuscarFac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarFac.Click
        Dim f As New dlgBuscarFactura
        f.Owner = Me
        f.ShowDialog()
        ' Only a full ten-character code is split into series and number; anything else clears the
        ' fields through limpiar.
        If Len(f.NFactura) = 10 Then
            cmbSerieRec.SelectedIndex = cmbSerieRec.FindStringExact(Mid(f.NFactura, 1, 1))
            txtFacturaRec.Text = Mid(f.NFactura, 2)
        Else
            limpiar()
        End If
    End Sub

    Private Sub dlgNuevaFactura_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' ControlBox is switched off again on every resize.
        Me.ControlBox = False
    End Sub

    Private Sub NumeroFactura()
        Dim Fecha, Va, MaxTPV As String
        Dim ds As New DataSet

        Va = cmbSerie.Text & txtNumero.Text
        Fecha = Format(dpFecha.Value, "yy")

        ' A new number is drawn when there is no stored code or when the series or year differ
        ' from it; otherwise the stored code is put back, so an opened invoice keeps its number.
        If Mid(txtNumero.Tag, 1, 1) <> cmbSerie.Text Or Mid(txtNumero.Tag, 2, 2) <> Fecha Or txtNumero.Tag = "" Then

            ' The five-character prefix is series + year + terminal code, and the last nine
            ' characters are year + terminal + counter. The Int cast drops leading zeros: year 05
            ' and max 050300041 give 50300042, which Rellena receives with width 9.
            ConsultaSQL("SELECT MAX(Cast(RIGHT(Codigo,9) as Int))+1 FROM Facturas WHERE left(Codigo,5)='" & TextoSQL(cmbSerie.Text & Fecha & CodigoTerminal) & "'", ds)

            For Each fila As DataRow In ds.Tables(0).Rows
                If IsDBNull(fila(0)) Then
                    ' No invoice with this prefix yet, so the counter starts at 00001.
                    txtNumero.Text = Fecha & CodigoTerminal & "00001"
                Else
                    txtNumero.Text = Rellena(CStr(ExtraeCampo(fila(0), "", "dd/MM/yy")), 9)
                    If VB.Left(txtNumero.Text, 2) < Fecha Then txtNumero.Text = Fecha & CodigoTerminal & "00001"
                End If
            Next

            ' The same maximum is read from DataBaseTPV2 so both databases share one sequence.
            ConsultaSQL("SELECT MAX(Cast(RIGHT(Codigo,9) as Int))+1 FROM " & DataBaseTPV2 & "..Facturas WHERE left(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & TextoSQL(cmbSerie.Text & Fecha & CodigoTerminal) & "'", ds)

            For Each fila As DataRow In ds.Tables(0).Rows

                If Not IsDBNull(fila(0)) Then
                    MaxTPV = Rellena(CStr(ExtraeCampo(fila(0), "", "dd/MM/yy")), 9)
                    If VB.Left(txtNumero.Text, 2) < Fecha Then MaxTPV = Fecha & CodigoTerminal & "00001"
                End If

            Next

            ' Both values are nine-character digit strings, so the text comparison follows numeric
            ' order; if the second query gave no value, MaxTPV stays Nothing, which VB compares as
            ' an empty string, so the local number stands.
            If txtNumero.Text < MaxTPV Then txtNumero.Text = MaxTPV
            ComprobarHuecosFacturacion(True)
        Else
            cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(txtNumero.Tag, 1, 1))
            txtNumero.Text = Mid(txtNumero.Tag, 2)
        End If
    End Sub

    Private Shared Function TextoSQL(ByVal Valor As String) As String
        ' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        Return Replace(Valor, "'", "''")
    End Function

    Private Sub ComprobarHuecosFacturacion(Optional ByVal Preguntar As Boolean = False)
        Dim FacturaAnt, Siguiente, FecMax As String
        Dim ds As New DataSet

        ' UNION merges codes from both databases with the current prefix and drops rows repeated
        ' in both, sorted by code so consecutive numbers sit next to each other.
        ConsultaSQL("SELECT Facturas.Codigo,Facturas.Fecha FROM Facturas WHERE LEFT(Codigo,5)='" & TextoSQL(Mid(cmbSerie.Text & txtNumero.Text, 1, 5)) & "' UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo," & DataBaseTPV2 & "..Facturas.Fecha FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & TextoSQL(Mid(cmbSerie.Text & txtNumero.Text, 1, 5)) & "' Order By Facturas.Codigo", ds)

        For Each fila As DataRow In ds.Tables(0).Rows
            ' The first row only seeds FacturaAnt; each later row either continues the run or ends
            ' the walk at the first gap. Example: 0001, 0002, 0005 leave FacturaAnt at 0002,
            ' FecMax at 0005 and Siguiente at 0003.
            If Len(FacturaAnt) = 10 Then
                If CLng(Mid(FacturaAnt, 2, 9)) + 1 = CDbl(Mid(CStr(ExtraeCampo(fila(0), "", "dd/MM/yy")), 2, 9)) Then
                    FacturaAnt = CStr(ExtraeCampo(fila(0), "", "dd/MM/yy"))
                    FechaMin = CDate(ExtraeCampo(fila(1), "", "dd/MM/yy"))
                Else
                    ' FecMax holds the code right after the gap, not a date; FechaMax is that
                    ' invoice's date.
                    FecMax = CStr(ExtraeCampo(fila(0), "", "dd/MM/yy"))
                    FechaMax = CDate(ExtraeCampo(fila(1), "", "dd/MM/yy"))
                    Siguiente = Mid(FacturaAnt, 1, 1) & Format(CLng(Mid(FacturaAnt, 2, 9)) + 1, "000000000")
                    Exit For
                End If
            Else
                FacturaAnt = CStr(ExtraeCampo(fila(0), "", "dd/MM/yy"))
                FechaMin = CDate(ExtraeCampo(fila(1), "", "dd/MM/yy"))
            End If
        Next


        If Len(FecMax) = 10 And Len(Siguiente) = 10 Then
            If Preguntar Then
                ' The question is asked only while the button is hidden, so the user is not asked
                ' again until a check without gaps hides it.
                If Not btnUtilizarHueco.Visible Then
                    btnUtilizarHueco.Visible = True
                    Select Case CInt(MsgBox("Se ha encontrado un hueco en la facturación entre las facturas: " & Chr(13) & Chr(10) & "'" & FacturaAnt & "' con fecha " & Format(FechaMin, "dd/MM/yy") & Chr(13) & Chr(10) & "'" & FecMax & "' con fecha " & Format(FechaMax, "dd/MM/yy") & Chr(13) & Chr(10) & "¿Desea Utilizar un Nº de factura perteneciente al hueco?", MsgBoxStyle.YesNo))
                        ' 6 is the Yes answer; the invoice takes the first free number and the
                        ' date of the invoice after the gap, with BloqueoNumeroFecha raised only
                        ' while the date is assigned.
                        Case 6
                            txtNumero.Text = Mid(Siguiente, 2, 9)
                            BloqueoNumeroFecha = True
                            dpFecha.Value = FechaMax
                            BloqueoNumeroFecha = False
                            UtilizaHueco = True
                        Case Else
                            UtilizaHueco = False
                    End Select
                End If
            Else
                ' Without Preguntar the first free number and its date are applied directly.
                txtNumero.Text = Mid(Siguiente, 2, 9)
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
