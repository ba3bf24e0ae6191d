''' <summary>
''' Article search dialog: the user types partial codes, names, descriptions, references or barcodes
''' and can pick a family and a brand, and matching rows from Articulos are listed in Tabla. Each
''' filter change restarts Timer1 rather than querying at once, and its tick runs GeneraTabla, which
''' builds one of four SELECT statements depending on which combos are set and loads the result into
''' the list. Confirming a row by button, F4, Enter or double-click copies its cells into the shared
''' BuscaArticulo fields and closes the form, while cancelling blanks BuscaArticulo.CodArticulo. One
''' OrdenarFilas sorter serves both column-click sorting and the reattachment after each reload.
''' </summary>
Public Class frmBusArt1
    ''' <summary>
    ''' When False, every query adds the condition isnull(Descatalogado,0)='0', so rows flagged as
    ''' discontinued are hidden. Set it before the form loads to include them.
    ''' </summary>
    Public Descatalogados As Boolean = False
    ''' <summary>
    ''' Kept across reloads so a sort order chosen by clicking a column is reapplied when
    ''' GeneraTabla reattaches it.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter

    Private Sub GeneraTabla(Optional ByVal Codigo As String = "", Optional ByVal RefFab As String = "", Optional ByVal Articulo As String = "", Optional ByVal Familia As String = "", Optional ByVal Marca As String = "")
        Dim consulta As String
        Dim dts As New DataSet
        ' With every box empty and both combos on "<TODAS>" (index 0) or unselected (-1), the list
        ' is cleared and no query runs. The list therefore starts empty until the user types or
        ' picks something.
        If txtArticulo.Text = "" And txtCodArticulo.Text = "" And txtRefFab.Text = "" And cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex <= 0 And txtReferencia.Text = "" And txtCodBarras.Text = "" And txtCodPropio.Text = "" Then
            Tabla.Items.Clear()
            Return
        End If
        ' The four branches cover every combination of the two combos, so consulta is always
        ' assigned. For example, family index 2 with brand index 0 takes the second branch, which
        ' adds an exact Familias.Familia = '<combo text>' match.
        If cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex <= 0 Then
            ' The LIKE '%text%' tests match anywhere in the column, and an empty box gives '%%',
            ' which matches everything. Columns wrapped in isnull(...,'') also match when NULL.
            ' The unwrapped CodArticulo, nombre and Descripcion tests do not. txtRefFab filters
            ' Descripcion and txtReferencia filters RefFab. The LEFT JOIN to CodigosBarras yields
            ' one row per barcode, so an article can appear more than once within the 500-row cap.
            consulta = "SELECT TOP 500  Articulos.CodArticulo as [Cod.Art],Nombre, " & _
                                        "Articulos.CodigoBarras as [Cod.Propio]," & _
                                        " CodigosBarras.CodigoBarras as [Cod.Barras],Descripcion as [Descripcion],RefFab as [Ref. Fab.],Familias.Familia as Familia, Marcas.Marca as Marca," & _
                                        "CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP " & _
                                "FROM  Articulos LEFT OUTER JOIN " & _
                                        " Marcas ON  Articulos.CodigoMarca =  Marcas.Codigo LEFT OUTER JOIN " & _
                                        " Familias ON  Articulos.CodigoFam =  Familias.Codigo " & _
                                        "LEFT OUTER JOIN  CodigosBarras ON  Articulos.CodArticulo =  CodigosBarras.CodArticulo " & _
                                "WHERE  Articulos.CodArticulo like '%" + SQLstr(txtCodArticulo.Text) + "%' and  Articulos.nombre like '%" + SQLstr(txtArticulo.Text) & "%' and  Articulos.Descripcion like '%" + SQLstr(txtRefFab.Text) + "%' and isnull( Articulos.RefFab,'') like '%" + SQLstr(txtReferencia.Text) + "%' and isnull( Articulos.CodigoBarras,'') like '%" + SQLstr(txtCodPropio.Text) + "%' and isnull( CodigosBarras.CodigoBarras,'') like '%" + SQLstr(txtCodBarras.Text) + "%' " & IIf(Descatalogados, "", "and isnull( Articulos.Descatalogado,0)='0'") & _
                                " ORDER BY  Articulos.CodArticulo"
        ElseIf cbFamilia.SelectedIndex > 0 And cbMarca.SelectedIndex <= 0 Then
            consulta = "SELECT TOP 500 Articulos.CodArticulo as [Cod.Art],Nombre,Articulos.CodigoBarras as [Cod.Propio]," & _
                                        " CodigosBarras.CodigoBarras as [Cod.Barras],Descripcion as [Descripcion],RefFab as [Ref. Fab.],Familias.Familia as Familia,Marcas.Marca as Marca," & _
                                        "CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP " & _
                                "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo " & _
                                        "LEFT OUTER JOIN  CodigosBarras ON  Articulos.CodArticulo =  CodigosBarras.CodArticulo " & _
                                "WHERE Articulos.CodArticulo like '%" + SQLstr(txtCodArticulo.Text) + "%' and nombre like '%" + SQLstr(txtArticulo.Text) & "%' and Descripcion like '%" + SQLstr(txtRefFab.Text) + "%' and isnull( Articulos.CodigoBarras,'') like '%" + SQLstr(txtCodPropio.Text) + "%' and isnull( CodigosBarras.CodigoBarras,'') like '%" + SQLstr(txtCodBarras.Text) + "%' and Familias.Familia = '" + SQLstr(IIf(cbFamilia.SelectedIndex <= 0, "", cbFamilia.Text)) + "' and isnull( Articulos.RefFab,'') like '%" + SQLstr(txtReferencia.Text) & "%' " & IIf(Descatalogados, "", "and isnull( Articulos.Descatalogado,0)='0'") & _
                                " ORDER BY Articulos.CodArticulo"
        ElseIf cbFamilia.SelectedIndex <= 0 And cbMarca.SelectedIndex > 0 Then
            consulta = "SELECT TOP 500 Articulos.CodArticulo as [Cod.Art],Nombre,Articulos.CodigoBarras as [Cod.Propio]," & _
                                        " CodigosBarras.CodigoBarras as [Cod.Barras],Descripcion as [Descripcion],RefFab as [Ref. Fab.],Familias.Familia as Familia,Marcas.Marca as Marca," & _
                                        "CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP " & _
                                "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo " & _
                                        "LEFT OUTER JOIN  CodigosBarras ON  Articulos.CodArticulo =  CodigosBarras.CodArticulo " & _
                                "WHERE Articulos.CodArticulo like '%" + SQLstr(txtCodArticulo.Text) + "%' and nombre like '%" + SQLstr(txtArticulo.Text) & "%' and Descripcion like '%" + SQLstr(txtRefFab.Text) + "%' and isnull( Articulos.CodigoBarras,'') like '%" + SQLstr(txtCodPropio.Text) + "%' and isnull( CodigosBarras.CodigoBarras,'') like '%" + SQLstr(txtCodBarras.Text) + "%' and Marcas.Marca = '" + SQLstr(IIf(cbMarca.SelectedIndex <= 0, "", cbMarca.Text)) + "' and isnull( Articulos.RefFab,'') like '%" + SQLstr(txtReferencia.Text) + "%' " & IIf(Descatalogados, "", "and isnull( Articulos.Descatalogado,0)='0'") & _
                                " ORDER BY Articulos.CodArticulo"
        ElseIf cbFamilia.SelectedIndex > 0 And cbMarca.SelectedIndex > 0 Then

            consulta = "SELECT TOP 500 Articulos.CodArticulo as [Cod.Art],Nombre,Articulos.CodigoBarras as [Cod.Propio]," & _
                                        " CodigosBarras.CodigoBarras as [Cod.Barras],Descripcion as [Descripcion],RefFab as [Ref. Fab.],Familias.Familia as Familia,Marcas.Marca as Marca," & _
                                        "CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP " & _
                                "FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo " & _
                                        "LEFT OUTER JOIN  CodigosBarras ON  Articulos.CodArticulo =  CodigosBarras.CodArticulo " & _
                                "WHERE Articulos.CodArticulo like '%" + SQLstr(txtCodArticulo.Text) + "%' and nombre like '%" + SQLstr(txtArticulo.Text) & "%' and Descripcion like '%" + SQLstr(txtRefFab.Text) + "%' and isnull( Articulos.CodigoBarras,'') like '%" + SQLstr(txtCodPropio.Text) + "%' and isnull( CodigosBarras.CodigoBarras,'') like '%" + SQLstr(txtCodBarras.Text) + "%' and Marcas.Marca = '" + SQLstr(IIf(cbMarca.SelectedIndex <= 0, "", cbMarca.Text)) + "' and Familias.Familia = '" + SQLstr(IIf(cbFamilia.SelectedIndex <= 0, "", cbFamilia.Text)) + "' and isnull( Articulos.RefFab,'') like '%" + SQLstr(txtReferencia.Text) + "%' " & IIf(Descatalogados, "", "and isnull( Articulos.Descatalogado,0)='0'") & _
                                " ORDER BY Articulos.CodArticulo"

        End If

        ' Runs the query, which fills dts, and then shows its rows in Tabla.
        ConsultaSQL(consulta, dts)
        ' The sorter is detached while the rows are loaded so the ListView does not re-sort on
        ' each insert. Reassigning it afterwards sorts the new rows once with the last chosen
        ' column.
        Tabla.ListViewItemSorter = Nothing
        ListaData(dts, Tabla, 0, False)
        Tabla.ListViewItemSorter = OrdenarFilas
        If Tabla.Items.Count > 0 Then
            ' Preselecting the first row lets Enter or F4 accept straight away.
            Tabla.Items(0).Selected = True
        End If

    End Sub


    Private Sub frmBusArt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CambiarEstilo(Me)
        Dim dts As New DataSet
        ' The family combo is filled first, so the "<TODAS>" entry sits at index 0. Every
        ' SelectedIndex <= 0 check treats that index as "no filter".
        ConsultaSQL("SELECT Familia FROM Familias ORDER BY Familia", dts)


        cbFamilia.Items.Add("<TODAS>")
        Dim Dat As DataRow
        For Each Dat In dts.Tables(0).Rows
            ' The combo text is later compared for equality with Familias.Familia, so each entry
            ' must keep the stored value unchanged.
            cbFamilia.Items.Add(ExtraeCampo(Dat!Familia, "", "dd/MM/yy"))
        Next
        ' Changing the index from -1 to 0 raises SelectedIndexChanged, which starts Timer1. The
        ' later tick then runs GeneraTabla once more.
        cbFamilia.SelectedIndex = 0
        dts.Clear()

        Dim dts1 As New DataSet
        ConsultaSQL("SELECT Marca FROM Marcas ORDER BY Marca", dts1)


        cbMarca.Items.Add("<TODAS>")
        For Each Dat In dts1.Tables(0).Rows
            ' The brand combo is filled the same way as the family combo. Its text must equal
            ' Marcas.Marca for the exact match in the query.
            cbMarca.Items.Add(ExtraeCampo(Dat!Marca, "", "dd/MM/yy"))
        Next
        cbMarca.SelectedIndex = 0
        dts1.Clear()

        GeneraTabla()

        txtArticulo.Focus()

    End Sub

    ''' <summary>
    ''' Each filter handler turns Timer1 off and on again, which restarts its interval. Steady
    ''' typing therefore postpones the query until a pause.
    ''' </summary>
    Private Sub txtCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodArticulo.TextChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub txtArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArticulo.TextChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub txtRefFab_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRefFab.TextChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies cells by position, so the subitem indices must stay in step with the SELECT column
    ''' order and with how ListaData lays out the columns. Subitem 6 is skipped, and PVP is not
    ''' copied.
    ''' </summary>
    Sub Aceptar()
        ' Without a selected row, SelectedItems(0) would fail, so the user is warned and the form
        ' stays open.
        If Tabla.SelectedItems.Count <= 0 Then
            MsgBox("No has seleccionado ningún articulo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        BuscaArticulo.CodArticulo = Tabla.SelectedItems(0).SubItems(1).Text
        BuscaArticulo.Nombre = Tabla.SelectedItems(0).SubItems(2).Text
        BuscaArticulo.CodPropio = Tabla.SelectedItems(0).SubItems(3).Text
        BuscaArticulo.CodBarras = Tabla.SelectedItems(0).SubItems(4).Text
        BuscaArticulo.Descripcion = Tabla.SelectedItems(0).SubItems(5).Text
        BuscaArticulo.Familia = Tabla.SelectedItems(0).SubItems(7).Text
        BuscaArticulo.Marca = Tabla.SelectedItems(0).SubItems(8).Text
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Aceptar()
    End Sub

    ''' <summary>
    ''' Only CodArticulo is blanked, so an empty code is the sign that nothing was chosen. The other
    ''' BuscaArticulo fields keep whatever they held before.
    ''' </summary>
    Sub Cancelar()
        BuscaArticulo.CodArticulo = ""
        Me.Close()
    End Sub


    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Cancelar()
    End Sub

    Private Sub frmBusArt1_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.F4
                Aceptar()
            Case Keys.Escape
                Cancelar()
            ' Down moves focus from the filter boxes into the results so the arrow keys can browse
            ' them.
            Case Keys.Down
                Tabla.Focus()
        End Select
    End Sub

    Private Sub cbFamilia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFamilia.SelectedIndexChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub cbMarca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMarca.SelectedIndexChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub


    Private Sub frmBusArt1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter accepts only when exactly one row is selected and the list itself has focus.
            ' Otherwise SendEnter(Me) runs and the key is marked handled.
            If Tabla.SelectedItems.Count = 1 And Me.ActiveControl.Name = "Tabla" Then
                Aceptar()
            Else
                SendEnter(Me)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtReferencia_TextChanged(sender As Object, e As EventArgs) Handles txtReferencia.TextChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub txtCodBarras_TextChanged(sender As Object, e As EventArgs) Handles txtCodBarras.TextChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub txtCodPropio_TextChanged(sender As Object, e As EventArgs) Handles txtCodPropio.TextChanged
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so each pause in typing gives exactly one query, not one per
        ' interval.
        Timer1.Enabled = False
        GeneraTabla()
    End Sub

    Private Sub Tabla_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' Column clicks go through the shared OrdenarFilas instance, so the chosen order survives
        ' the next reload.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub

    Private Sub Tabla_KeyDown(sender As Object, e As KeyEventArgs) Handles Tabla.KeyDown
        ' Enter in the list with a single selected row accepts directly, the same as F4 or a
        ' double-click.
        If e.KeyCode = Keys.Enter And Tabla.SelectedItems.Count = 1 Then
            Aceptar()
        End If
    End Sub

    Private Sub Tabla_DoubleClick(sender As Object, e As EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then Aceptar()
    End Sub
End Class
