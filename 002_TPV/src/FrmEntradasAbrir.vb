' Shows a filterable list of supplier delivery notes and lets the user pick one, returning its
' series and number through the public fields. Every filter control (text boxes, date pickers,
' series combo) calls Redibuja, which rebuilds one SQL query from all current filter values and
' refills the list. Aceptar and Cancelar close the form, and the caller reads Serie and NEntrada
' afterwards. The column sorter is shared between the refill and the column-click handler.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class FrmEntradasAbrir
    ''' <summary>
    ''' Set from the selected row by Aceptar and cleared to empty strings by Cancelar, so callers
    ''' read them after the form closes.
    ''' </summary>
    Public Serie As String
    Public NEntrada As String

    ''' <summary>
    ''' One sorter instance kept across refills so the column-click sort order survives each
    ''' Redibuja.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter()

    Private Sub chkActivar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dtInicio.Enabled = Not dtInicio.Enabled
        dtFinal.Enabled = Not dtFinal.Enabled

    End Sub

    Private Sub txtAlbaran_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        Redibuja()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch using the text boxes, date range and series combo together,
    ''' so any single change re-applies every filter.
    ''' </summary>
    Sub Redibuja()
        Dim Rs As DataSet
        Dim TodoRight As String
        Dim Item As ListViewItem
        Dim FiltroSerie As String

        ' Starts from a true condition so each date bound can be appended with "and". The start is
        ' taken from midnight and the end up to 23:59:59, so the whole final day is included.
        TodoRight = "1=1"
        TodoRight = TodoRight & " and  fecha>='" & Format(dtInicio.Value, "dd/MM/yyyy 00:00:00") & "'"
        TodoRight = TodoRight & " and  fecha<='" & Format(dtFinal.Value, "dd/MM/yyyy 23:59:59") & "'"

        ' Index 0 is the "<Todas>" entry and -1 means nothing is selected, so both leave the
        ' series unfiltered. The trailing AND joins this clause to the LIKE conditions that
        ' follow.
        If cmbSerie.SelectedIndex > 0 Then
            FiltroSerie = "(Albaranes.Serie='" & SQLstr(cmbSerie.Text) & "') AND"
        Else
            FiltroSerie = ""
        End If

        ' When SeriesOcultas is on, the left join plus isnull(IsVis,1)=1 keeps series that have no
        ' SeriesAlbEntrada row or a null flag, and hides only those whose flag is set to something
        ' other than 1. The supplier join maps null codes on both sides to '00000', so notes
        ' without a supplier still match.
        ConsultaSQL("SELECT     Albaranes.Serie as Serie,Albaranes.CodAlbaran as [Albarán], Albaranes.AlbaranProveedor as [Alb.Proveedor], isnull(Proveedores.Nombre,''), Albaranes.Fecha, Albaranes.SerieFactura + Albaranes.Factura as Factura" & _
                    " FROM  Albaranes INNER JOIN" & _
                    " Proveedores ON isnull(Albaranes.CodProveedor,'00000') = isnull(Proveedores.NProveedor,'00000') " & _
                     IIf(SeriesOcultas, "LEFT OUTER JOIN SeriesAlbEntrada ON Albaranes.Serie=SeriesAlbEntrada.Serie ", "") + _
                    "WHERE   " & _
                     IIf(SeriesOcultas, "isnull(SeriesAlbEntrada.IsVis,1)=1 AND ", "") & _
                    FiltroSerie & _
                    " (Albaranes.AlbaranProveedor LIKE '%" & SQLstr(txtAlbaranCliente.Text) & "%') AND (isnull(Proveedores.Nombre,'') LIKE '%" & SQLstr(txtProveedor.Text) & "%') AND (Albaranes.CodAlbaran LIKE '%" & SQLstr(txtAlbaran.Text) & "%') and (" & TodoRight & ") " & _
                    " Order By Albaranes.Fecha DESC ", Rs)

        Tabla1.BeginUpdate()
        ' The sorter is detached while filling so rows stay in the query's date-descending order,
        ' then reattached for column clicks.
        Tabla1.ListViewItemSorter = Nothing
        ListaData(Rs, Tabla1, 0, False)
        Tabla1.EndUpdate()

        Tabla1.BeginUpdate()
        For Each Item In Tabla1.Items
            ' Rows with text in subitem 6 are highlighted.
            If Item.SubItems(6).Text <> "" Then Item.BackColor = Color.FromArgb(-20304)
        Next
        Tabla1.ListViewItemSorter = OrdenarFilas
        Tabla1.EndUpdate()

        ' The rows have already been copied into the list, so the dataset is no longer needed.
        Rs.Clear()
    End Sub

    Private Sub txtAlbaranCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlbaranCliente.TextChanged
        Redibuja()
    End Sub

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        Redibuja()
    End Sub


    Private Sub FrmEntradasAbrir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CambiarEstilo(Me)

        ' Filling the combo selects "<Todas>", which fires SelectedIndexChanged and redraws once
        ' before the explicit call below.
        RellenaSeries()

        Redibuja()
        ' Moving the start date back two months fires dtInicio_ValueChanged, which redraws again
        ' with the wider range.
        dtInicio.Value = dtInicio.Value.AddMonths(-2)
    End Sub
   
    Private Sub optFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Redibuja()
    End Sub

    Private Sub OptAlbaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Redibuja()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Cancelar()
    End Sub
    ''' <summary>
    ''' Closes without setting DialogResult to OK, so a caller checking for OK sees no selection.
    ''' </summary>
    Sub Cancelar()
        Serie = ""
        NEntrada = ""

        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Aceptar()
    End Sub

    Sub Aceptar()
        If Me.Tabla1.SelectedItems.Count <= 0 Then
            MsgBox("Selecciona un albarán.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Subitems 1 and 2 are used as series and number, following the column layout that
        ' ListaData builds.
        Serie = Me.Tabla1.SelectedItems(0).SubItems(1).Text
        NEntrada = Me.Tabla1.SelectedItems(0).SubItems(2).Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub FrmEntradasAbrir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F4 accepts and Escape cancels, the same as the two buttons.
        Select Case e.KeyCode
            Case Keys.F4
                Aceptar()
            Case Keys.Escape
                Cancelar()
            Case Keys.Enter
                Call SendEnter(Me)
        End Select

    End Sub

    Private Sub dtInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtInicio.ValueChanged
        Redibuja()
    End Sub

    Private Sub dtFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFinal.ValueChanged
        Redibuja()
    End Sub

    Private Sub txtAlbaran_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAlbaran.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.Tabla1.Focus()
        End If
    End Sub

    Private Sub txtAlbaranCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAlbaranCliente.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.Tabla1.Focus()
        End If
    End Sub

    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.Tabla1.Focus()
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla1.DoubleClick
        ' Only a single selected row is accepted, routed through the button so the same checks in
        ' Aceptar apply.
        If Me.Tabla1.SelectedItems.Count = 1 Then
            Me.btnAceptar.PerformClick()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla1.ColumnClick
        Call OrdenarListView(e.Column, Tabla1, OrdenarFilas)
    End Sub

    Private Sub RellenaSeries()
        Dim Rs As DataSet = New DataSet()

        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Rs)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada ORDER BY Serie", Rs)
        End If

        Me.cmbSerie.Items.Clear()
        ' Added first so that index 0 always means all series, which Redibuja relies on.
        Me.cmbSerie.Items.Add("<Todas>")

        If Rs.Tables(0).Rows.Count > 0 Then
            For Each Rw As DataRow In Rs.Tables(0).Rows
                Me.cmbSerie.Items.Add(ExtraeCampo(Rw(0), "", "dd/MM/yy"))
            Next
            ' Setting the index here fires cmbSerie_SelectedIndexChanged and therefore a redraw.
            ' With no series rows the index stays -1, which Redibuja also treats as all series.
            If Me.cmbSerie.Items.Count > 0 Then
                Me.cmbSerie.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        Me.Redibuja()
    End Sub
End Class
