' Dialog for choosing a purchase order from the Pedidos table by series, supplier name, order code
' and date range. Each filter change calls Redibuja, which rebuilds one SQL query and refills
' Tabla1. On load the series combo is filled, the list is drawn, and the start date is then moved
' back two months, which redraws it again. Aceptar stores the selected row's series and number in
' public fields and closes with DialogResult OK. Cancelar blanks both fields and closes, so
' callers read Serie and NPedido after the form shuts.
Option Strict Off
Option Explicit On

Public Class FrmPedidosAbrir

    ''' <summary>
    ''' Results for the caller: set from the selected row by Aceptar and set to empty strings by
    ''' Cancelar.
    ''' </summary>
    Public Serie As String
    Public NPedido As String

    Private OrdenarFilas As New ListViewColumnSorter

    ''' <summary>
    ''' Toggles rather than sets, so both pickers stay in step only if they start with the same
    ''' Enabled state.
    ''' </summary>
    Private Sub chkActivar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        dtInicio.Enabled = Not dtInicio.Enabled
        dtFinal.Enabled = Not dtFinal.Enabled
    End Sub

    Private Sub txtAlbaran_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        Redibuja()
    End Sub

    Public Sub Redibuja()
        Dim DSAux As DataSet
        Dim SQL As String
        Dim cWhereSeries As String

        ' A "1=1" seed lets every date clause be appended with a leading " and ".
        SQL = "1=1"

        ' Start is pinned to midnight and end to 23:59:59, so both boundary days are fully
        ' included; the literal is day-first text.
        SQL = SQL & " and  fecha>='" & Format(dtInicio.Value, "dd/MM/yyyy 00:00:00") & "'"
        SQL = SQL & " and  fecha<='" & Format(dtFinal.Value, "dd/MM/yyyy 23:59:59") & "'"

        ' Index 0 is "<Todas>" and -1 is no selection; neither adds a series filter.
        If cmbSerie.SelectedIndex > 0 Then
            cWhereSeries = "(Pedidos.Serie='" & SQLstr(cmbSerie.Text) & "') AND"
        Else
            cWhereSeries = ""
        End If

        ' The isnull '00000' join pairs orders with no supplier to a supplier row with a null
        ' number. With SeriesOcultas, series flagged IsVis=0 are hidden, while series absent from
        ' SeriesPedidos stay visible. Empty text boxes give LIKE '%%', which matches everything.
        Call ConsultaSQL("SELECT     Pedidos.Serie as Serie,Pedidos.CodPedido as [Pedidos], isnull(Proveedores.Nombre,''), Pedidos.Fecha FROM  Pedidos INNER JOIN " & _
            "Proveedores ON isnull(Pedidos.CodProveedor,'00000') = isnull(Proveedores.NProveedor,'00000') " & IIf(SeriesOcultas, "LEFT OUTER JOIN SeriesPedidos ON Pedidos.Serie=SeriesPedidos.Serie ", "") + "WHERE   " & IIf(SeriesOcultas, "isnull(SeriesPedidos.IsVis,1)=1 AND ", "") & cWhereSeries & " (isnull(Proveedores.Nombre,'') LIKE '%" & SQLstr(Me.txtProveedor.Text) & "%') AND (Pedidos.CodPedido LIKE '%" & SQLstr(txtAlbaran.Text) & "%') and (" & SQL & ") " & " Order By Pedidos.Fecha DESC ", DSAux)
        With Tabla1
            .BeginUpdate()
            ' The sorter is detached while rows are loaded and reattached afterwards.
            .ListViewItemSorter = Nothing
            Call ListaData(DSAux, Tabla1, 0, False)
            .ListViewItemSorter = Me.OrdenarFilas
            .EndUpdate()
        End With
        DSAux.Clear()
    End Sub

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        Call Redibuja()
    End Sub

    Private Sub FrmEntradasAbrir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        Call RellenaSeries()

        Call Redibuja()
        ' Changing the date raises ValueChanged, so Redibuja runs again with the two-month range.
        dtInicio.Value = dtInicio.Value.AddMonths(-2)
    End Sub

    Private Sub optFecha_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Redibuja()
    End Sub

    Private Sub OptAlbaran_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Redibuja()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Call Cancelar()
    End Sub
    Public Sub Cancelar()
        Me.Serie = ""
        Me.NPedido = ""
        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call Aceptar()
    End Sub
    Public Sub Aceptar()

        ' With no selection a warning is shown, the form stays open and the fields keep their
        ' values.
        If Tabla1.SelectedItems.Count > 0 Then
            Me.Serie = Tabla1.SelectedItems(0).SubItems.Item(1).Text
            Me.NPedido = Tabla1.SelectedItems(0).SubItems.Item(2).Text
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("Selecciona un pedido.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' F4 accepts, Escape cancels, and Return is passed to SendEnter.
    ''' </summary>
    Private Sub FrmEntradasAbrir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F4 ' F4
                Call Aceptar()
            Case Keys.Escape ' Escape
                Call Cancelar()
            Case Keys.Return
                Call SendEnter(Me)
        End Select
    End Sub

    Private Sub dtInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtInicio.ValueChanged
        Call Redibuja()
    End Sub

    Private Sub dtFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFinal.ValueChanged
        Call Redibuja()
    End Sub
    ''' <summary>
    ''' Down arrow in a filter box moves focus to the list.
    ''' </summary>
    Private Sub txtAlbaran_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAlbaran.KeyDown
        If e.KeyCode = Keys.Down Then
            Tabla1.Focus()
        End If
    End Sub

    Private Sub txtAlbaranCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Down Then
            Tabla1.Focus()
        End If
    End Sub

    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        If e.KeyCode = Keys.Down Then
            Tabla1.Focus()
        End If
    End Sub
    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla1.DoubleClick
        ' Only a single selected row triggers acceptance, routed through the button's click.
        If Tabla1.SelectedItems.Count = 1 Then
            btnAceptar.PerformClick()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla1.ColumnClick
        Call OrdenarListView(e.Column, Tabla1, Me.OrdenarFilas)
    End Sub
    Private Sub RellenaSeries()
        Dim DSAux As New DataSet

        ' Uses the same IsVis rule as Redibuja, so hidden series are also absent from the combo.
        If SeriesOcultas = True Then
            Call ConsultaSQL("SELECT Serie FROM SeriesPedidos WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", DSAux)
        Else
            Call ConsultaSQL("SELECT Serie FROM SeriesPedidos ORDER BY Serie", DSAux)
        End If


        cmbSerie.Items.Clear()

        ' "<Todas>" must stay at index 0 because Redibuja treats that index as no filter.
        cmbSerie.Items.Add("<Todas>")

        Dim dr As DataRow
        If DSAux.Tables(0).Rows.Count > 0 Then
            For Each dr In DSAux.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(dr.Item(0), "", "dd/MM/yy"))
            Next

            ' Setting the index raises SelectedIndexChanged, which redraws the list.
            If (cmbSerie.Items.Count > 0) Then cmbSerie.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        Call Redibuja()
    End Sub
End Class
