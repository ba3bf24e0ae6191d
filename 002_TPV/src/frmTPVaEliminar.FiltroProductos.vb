' Keeps the sales screen's article panel, customer display and product search up to date. Changes
' to the warehouse, size and colour labels run queries that fill the warehouse name and stock
' figures. Buttons open modal dialogs for stock by size, credit, operations and the article image,
' and some of them add ticket lines through AñadirLinTicket. MensajeVisor writes to the customer
' display and restarts tEsperaVisor, whose Tick shows the next PubliVisor message while the ticket
' is empty. Every filter control restarts tEsperaTabla, and only its Tick runs GeneraTabla, unless
' BloqProductos is set.
Partial Public Class frmTPVaEliminar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indice of the next PubliVisor row to show. It starts at 0, so the first Tick finds no row
    ''' with Indice '0' (unless one exists) and falls back to 1.
    ''' </summary>
    Dim IndicePubliVisor As Integer
    ''' <summary>
    ''' Holds the list returned by dlgOperTPV. Its items are read late-bound through fields such as
    ''' cantidad, descripcion and precio.
    ''' </summary>
    Public lineasTicket As ArrayList
    ''' <summary>
    ''' While True, the filter handlers return before touching tEsperaTabla, so changing filter
    ''' controls does not start a search.
    ''' </summary>
    Dim BloqProductos As Boolean

    Friend WithEvents cmbTemporada As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDepto As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Debounce timer for the product search. Each filter change restarts its countdown, so
    ''' GeneraTabla runs once, after input pauses.
    ''' </summary>
    Friend WithEvents tEsperaTabla As System.Windows.Forms.Timer

    ''' <summary>
    ''' Needs all four of size, size group, colour and colour group to be non-empty. Otherwise the
    ''' three stock labels are cleared.
    ''' </summary>
    Private Sub lblTalla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTalla.TextChanged
        If lblTalla.Text <> "" And lblGrupoTallas.Text <> "" And lblColor.Text <> "" And lblGrupoColores.Text <> "" Then
            Dim DatosStock As New DataSet
            ' The Stock row is keyed by article, warehouse, size group, size, colour group and
            ' colour. Diferencia is worked out in SQL, so Cantidad 12 and CantidadMin 5 give 7.
            ConsultaSQL("SELECT Cantidad,CantidadMin,(Cantidad - CantidadMin) as Diferencia FROM Stock WHERE CodArticulo='" & SQLstr(lblCdArticulo.Text) & "' AND CodAlmacen='" & SQLstr(lblCodAlmacen.Text) & _
                        "' AND GrupoTallas='" & SQLstr(lblGrupoTallas.Text) & "' AND Talla='" & SQLstr(lblTalla.Text) & "' AND GrupoColores='" & SQLstr(lblGrupoColores.Text) & "' AND Color='" & SQLstr(lblColor.Text) & "'", DatosStock, 20)
            If DatosStock.Tables(0).Rows.Count > 0 Then
                ' If several rows match, each one overwrites the labels and the last row's values
                ' stay.
                For Each row As DataRow In DatosStock.Tables(0).Rows
                    lblCantidad.Text = ExtraeCampo(row("Cantidad"), "", "dd/MM/yy")
                    lblMinimo.Text = ExtraeCampo(row("CantidadMin"), "0", "dd/MM/yy")
                    lblDiferencia.Text = ExtraeCampo(row("Diferencia"), "0", "dd/MM/yy")
                Next
            Else
                lblCantidad.Text = ""
                lblMinimo.Text = ""
                lblDiferencia.Text = ""
            End If
        Else
            lblCantidad.Text = ""
            lblMinimo.Text = ""
            lblDiferencia.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs the same lookup as lblTalla_TextChanged, so the stock refreshes whether size or colour
    ''' is filled in last.
    ''' </summary>
    Private Sub lblColor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor.TextChanged
        If lblTalla.Text <> "" And lblGrupoTallas.Text <> "" And lblColor.Text <> "" And lblGrupoColores.Text <> "" Then
            Dim DatosStock As New DataSet
            ConsultaSQL("SELECT Cantidad,CantidadMin,(Cantidad - CantidadMin) as Diferencia FROM Stock WHERE CodArticulo='" & SQLstr(lblCdArticulo.Text) & "' AND CodAlmacen='" & SQLstr(lblCodAlmacen.Text) & _
                        "' AND GrupoTallas='" & SQLstr(lblGrupoTallas.Text) & "' AND Talla='" & SQLstr(lblTalla.Text) & "' AND GrupoColores='" & SQLstr(lblGrupoColores.Text) & "' AND Color='" & SQLstr(lblColor.Text) & "'", DatosStock, 20)
            If DatosStock.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In DatosStock.Tables(0).Rows
                    lblCantidad.Text = ExtraeCampo(row("Cantidad"), "", "dd/MM/yy")
                    lblMinimo.Text = ExtraeCampo(row("CantidadMin"), "0", "dd/MM/yy")
                    lblDiferencia.Text = ExtraeCampo(row("Diferencia"), "0", "dd/MM/yy")
                Next
            Else
                lblCantidad.Text = ""
                lblMinimo.Text = ""
                lblDiferencia.Text = ""
            End If
        Else
            lblCantidad.Text = ""
            lblMinimo.Text = ""
            lblDiferencia.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows the name of the warehouse whose Codigo equals lblCodAlmacen. An empty code or no
    ''' matching row clears the name.
    ''' </summary>
    Private Sub lblCodAlmacen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodAlmacen.TextChanged
        If lblCodAlmacen.Text <> "" Then
            Dim DatosStock As New DataSet
            ConsultaSQL("SELECT Nombre FROM Almacenes WHERE Codigo='" & SQLstr(lblCodAlmacen.Text) & "'", DatosStock, 20)
            If DatosStock.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In DatosStock.Tables(0).Rows
                    lblAlmacen.Text = ExtraeCampo(row("Nombre"), "", "dd/MM/yy")
                Next
            Else
                lblAlmacen.Text = ""
            End If
        Else
            lblAlmacen.Text = ""
        End If
    End Sub
    Private Sub lblGrupoTallas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGrupoTallas.TextChanged

    End Sub
    ''' <summary>
    ''' Acts only when both a size group and an article code are shown. The dialog gets the article
    ''' and both groups, and on Ok it returns warehouse, size and colour.
    ''' </summary>
    Private Sub btnStockTallas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockTallas.Click
        If lblGrupoTallas.Text <> "" And lblCdArticulo.Text <> "" Then
            Dim frmM As New dlgStockTallas
            frmM.Owner = Me
            frmM.Text = "Stock del Artículo '" & lblCdArticulo.Text & " - " & lbArticulo.Text & "'"
            frmM.CodArticulo = lblCdArticulo.Text
            frmM.GrupoTallas = lblGrupoTallas.Text
            frmM.GrupoColores = lblGrupoColores.Text
            frmM.ShowDialog()

            ' Nothing is added when the dialog closes without Ok, but focus still returns to
            ' txtBuscarCodigo.
            If frmM.Ok Then
                ' The price is that of the article shown, as AÑADIR ARTICULO takes it. The line is
                ' added with quantity 1.
                AñadirLinTicket(1, lbArticulo.Text, lbPrecio.Text, frmM.CodArticulo, frmM.Almacen, frmM.GrupoTallas, frmM.Talla, frmM.GrupoColores, frmM.Color, False)
            End If

            SetFocus2(txtBuscarCodigo)
        End If
    End Sub
    ''' <summary>
    ''' Opens the image viewer only when the article code is exactly 6 characters long.
    ''' </summary>
    Private Sub btnImagenArticulo_Click(sender As System.Object, e As System.EventArgs)
        If Len(lblCdArticulo.Text) = 6 Then
            Dim Dlg As New dlgVerImagen
            Dlg.Owner = Me
            Dlg.CodArticulo = lblCdArticulo.Text
            Dlg.Text = "Imagen de Artículo " & lblCdArticulo.Text & " - " & lbArticulo.Text
            Dlg.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Sends a message to the customer display through ComVisor. After each write it loops on
    ''' DoEvents until OutBufferCount reaches 0, so the form keeps handling events while the bytes
    ''' drain. If any step throws, the remaining writes are skipped and tEsperaVisor is not started.
    ''' </summary>
    Private Sub MensajeVisor(ByVal Texto1 As String, ByVal Texto2 As String)
        If Ticket.Visor Then
            Try
                ' The six clear-display bytes come from Ticket settings. They are sent first so
                ' each message replaces the previous one.
                ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)
                While ComVisor.OutBufferCount > 0
                    Application.DoEvents()
                End While
                ' With Lin1Visor set, each text follows its own two positioning bytes. These come
                ' from Ticket's Lin1VisorA/B and Lin2VisorA/B after TextoNumerico. Without it,
                ' both texts go out back to back.
                If Ticket.Lin1Visor Then
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Chr(TextoNumerico(Ticket.Lin1VisorA, "0", -1)) & Chr(TextoNumerico(Ticket.Lin1VisorB, "0", -1)))
                    While ComVisor.OutBufferCount > 0
                        Application.DoEvents()
                    End While
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Texto1)
                    While ComVisor.OutBufferCount > 0
                        Application.DoEvents()
                    End While
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Chr(TextoNumerico(Ticket.Lin2VisorA, "0", -1)) & Chr(TextoNumerico(Ticket.Lin2VisorB, "0", -1)))
                    While ComVisor.OutBufferCount > 0
                        Application.DoEvents()
                    End While
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Texto2)
                Else
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Texto1 & Texto2)
                End If
                While ComVisor.OutBufferCount > 0
                    Application.DoEvents()
                End While
                ' Restarting the timer here chains the cycle: Tick shows a message, the message
                ' restarts the timer, and the next Tick shows the following one.
                tEsperaVisor.Enabled = True
                tEsperaVisor.Start()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows advertising only while lstTicket has no items. Once a sale has lines, the Tick does
    ''' nothing and the index stays where it was.
    ''' </summary>
    Private Sub tEsperaVisor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tEsperaVisor.Tick
        If Ticket.Visor Then
            If lstTicket.Items.Count <= 0 Then
                Dim Datos As New DataSet
                ConsultaSQL("SELECT * FROM PubliVisor", Datos, 20)
                ' Wraps the index when it passes the row count. With 3 rows, index 4 gives 3 < 4,
                ' so it becomes 1. Index 3 is still shown, then becomes 4 and wraps on the next
                ' Tick.
                If Datos.Tables(0).Rows.Count < IndicePubliVisor Then
                    IndicePubliVisor = 1
                End If
                ConsultaSQL("SELECT * FROM PubliVisor WHERE Indice='" & IndicePubliVisor & "'", Datos, 20)
                ' Only the first matching row is used. If no row has that Indice, the index
                ' restarts at 1 and no message is shown on this Tick.
                If Datos.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In Datos.Tables(0).Rows
                        ' Each line goes through RellenaCar2 with width 20 and a space before it
                        ' is sent.
                        MensajeVisor(RellenaCar2(ExtraeCampo(row("Linea1"), "", "dd/MM/yy"), 20, " "), RellenaCar2(ExtraeCampo(row("Linea2"), "", "dd/MM/yy"), 20, " "))
                        Exit For
                    Next
                    IndicePubliVisor = IndicePubliVisor + 1
                Else
                    IndicePubliVisor = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The vendor code is characters 18 and 19 of btnVendedor's caption. A caption shorter than 18
    ''' characters gives "", which counts as no vendor selected.
    ''' </summary>
    Private Sub btnCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCredito.Click
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR ESTA OPERACIÓN", MsgBoxStyle.Information)
            Return
        End If
        Dim Dlg As New dlgCredito2
        Dlg.Vendedor = Mid(btnVendedor.Text, 18, 2)
        ' The name is everything from character 18 onward, so it begins with the two-character
        ' code.
        Dlg.NomVendedor = Mid(btnVendedor.Text, 18)
        Dlg.Owner = Me
        Dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles btnAcciones. The operator code is taken from the same caption position, but it is
    ''' not checked here.
    ''' </summary>
    Private Sub btnClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcciones.Click
        Dim Dlg As New dlgOperTPV
        Dlg.Owner = Me
        Dlg.Operario = Mid(btnVendedor.Text, 18, 2)
        Dlg.ShowDialog()
        ' Every line the dialog returns becomes a ticket line, with its own quantity, price,
        ' warehouse, size and colour. The form's lineasTicket is replaced by the dialog's list.
        If Dlg.lineasTicket.Count > 0 Then
            lineasTicket = Dlg.lineasTicket
            For g As Integer = 0 To lineasTicket.Count - 1
                AñadirLinTicket(lineasTicket.Item(g).cantidad, lineasTicket.Item(g).descripcion, lineasTicket.Item(g).precio, lineasTicket.Item(g).cdArticulo, _
                                lineasTicket.Item(g).almacen, lineasTicket.Item(g).grupoTallas, lineasTicket.Item(g).talla, lineasTicket.Item(g).grupoColores, lineasTicket.Item(g).Color, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' FormatoTextBox runs even while BloqProductos is set. Only the timer restart is suppressed.
    ''' </summary>
    Private Sub txtArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos Then Return
        ' Stopping, disabling, enabling and starting the timer resets its countdown, so each
        ' keystroke pushes the search back.
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub
    Private Sub txtRefFab_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub cmbFamilia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub
    Private Sub cmbMarca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub
    Private Sub txtCodBarras_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub
    Private Sub txtCodPropio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub
    Private Sub txtCodigoArt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub
    ''' <summary>
    ''' The timer is stopped before the search so GeneraTabla runs once per pause instead of on
    ''' every interval.
    ''' </summary>
    Private Sub tEsperaTabla_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        GeneraTabla()
    End Sub
    ''' <summary>
    ''' Builds an article query from the filter controls, fills lstProductos, and then formats and
    ''' colours the rows.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim DatosArticulos As New DataSet
        ' With every text box empty and neither family nor brand chosen, the list is cleared and
        ' no query runs. Season and department are not part of this test, so choosing only one of
        ' them leaves the list empty.
        If txtArticulo.Text = "" And txtCodigoArt.Text = "" And txtRefFab.Text = "" And cmbFamilia.SelectedIndex <= 0 And cmbMarca.SelectedIndex <= 0 And txtRefFab.Text = "" And txtCodBarras.Text = "" And txtCodPropio.Text = "" Then
            lstProductos.Items.Clear()
            Return
        End If

        Dim Filtro As String
        Dim FiltroDpto As String
        Dim FiltroTemporada As String
        Dim FiltroFamilia As String
        Dim FiltroMarca As String
        Dim FiltroArt As String
        Dim FiltroRefFab As String
        Dim FiltroCodigo As String
        Dim FiltroCodBarras As String
        Dim FiltroCodPropio As String
        Dim Sql As String

        ' Only index 0 skips a combo filter. Any other index, including -1, adds a LIKE on the
        ' combo's current text.
        If cmbFamilia.SelectedIndex = 0 Then
            FiltroFamilia = ""
        Else
            FiltroFamilia = " and Familias.Familia like '%" & SQLstr(cmbFamilia.Text) & "%'"
        End If

        If cmbMarca.SelectedIndex = 0 Then
            FiltroMarca = ""
        Else
            FiltroMarca = " and Marcas.Marca like '%" & SQLstr(cmbMarca.Text) & "%'"
        End If

        If cmbTemporada.SelectedIndex = 0 Then
            FiltroTemporada = ""
        Else
            FiltroTemporada = " and Temporadas.Temporada like '%" & SQLstr(cmbTemporada.Text) & "%'"
        End If
        If cmbDepto.SelectedIndex = 0 Then
            FiltroDpto = ""
        Else
            FiltroDpto = " and Departamentos.Departamento like '%" & SQLstr(cmbDepto.Text) & "%'"
        End If



        ' The text filters are always added. An empty box gives LIKE '%%', which matches any
        ' non-null value, so rows whose field is NULL are left out.
        FiltroArt = " and Articulos.Nombre like '%" & SQLstr(txtArticulo.Text) & "%'"
        FiltroRefFab = " and Articulos.RefFab like '%" & SQLstr(txtRefFab.Text) & "%'"
        FiltroCodBarras = " and Articulos.CodigoBarras like '%" & SQLstr(txtCodBarras.Text) & "%'"
        FiltroCodPropio = " and Articulos.CodArticulo like '%" & SQLstr(txtCodigoArt.Text) & "%'"

        Filtro = FiltroFamilia & FiltroMarca & FiltroTemporada & FiltroDpto & FiltroArt & FiltroRefFab & FiltroCodigo & FiltroCodBarras & FiltroCodPropio
        ' Returns at most 500 rows, ordered by name. The price column follows PrecioActual: '2'
        ' picks PVP2, and any value other than '1', '2' or '3' picks PVP. The LEFT joins keep
        ' articles that have no brand, family, barcode, department or season. The GROUP BY folds
        ' the extra rows from several barcodes back into one row per article.
        Sql = "SELECT TOP 500  Nombre,Articulos.CodArticulo as [Cod.Art], CASE " & _
                "Articulos.PrecioActual" & _
                " WHEN '1' THEN Articulos.PVP1" & _
                " WHEN '2' THEN Articulos.PVP2" & _
                " WHEN '3' THEN Articulos.PVP3" & _
                " ELSE Articulos.PVP" & _
                " END as [PVP]" & _
                " FROM " & _
                " Articulos LEFT OUTER JOIN " & _
                " Marcas ON " & _
                " Articulos.CodigoMarca = " & _
                " Marcas.Codigo LEFT OUTER JOIN " & _
                " Familias ON " & _
                " Articulos.CodigoFam = " & _
                " Familias.Codigo LEFT OUTER JOIN " & _
                " CodigosBarras ON " & _
                " Articulos.CodArticulo = " & _
                " CodigosBarras.CodArticulo LEFT OUTER JOIN " & _
                " Departamentos ON " & _
                " Articulos.CodigoDepartamento = " & _
                " Departamentos.Codigo LEFT OUTER JOIN " & _
                " Temporadas ON " & _
                " Articulos.CodigoTemporada = " & _
                " Temporadas.Codigo" & _
                " WHERE isnull( Articulos.Descatalogado,0)=0" & Filtro & _
                " GROUP BY Articulos.CodArticulo,Articulos.Nombre,Articulos.PrecioActual,Articulos.PVP,Articulos.PVP1,Articulos.PVP2,Articulos.PVP3,Articulos.CodigoDepartamento,Articulos.CodigoTemporada ORDER BY Articulos.Nombre"
        ConsultaSQL(Sql, DatosArticulos, 20)
        ' Column order follows the SELECT: name, code, then price, which is why the price is
        ' SubItems(2).
        ListaDataSinNum(DatosArticulos, lstProductos, 0, False)
        For Each Fila As ListViewItem In lstProductos.Items
            ' Even-indexed rows are GreenYellow and odd ones Yellow, so neighbouring rows
            ' alternate.
            If Fila.Index Mod 2 = 0 Then
                Fila.BackColor = Color.GreenYellow
            Else
                Fila.BackColor = Color.Yellow
            End If
            ' The price text is read back as a number with TextoNumerico and then reformatted with
            ' the thousands pattern and DecimVenta.
            Fila.SubItems(2).Text = Format(CDbl(TextoNumerico(Fila.SubItems(2).Text, "0", -1)), "##,###,##" & DecimVenta)
        Next
        ' Selects the first result so it is highlighted as soon as the search finishes.
        If lstProductos.Items.Count > 0 Then lstProductos.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' The Down arrow moves focus from the field into the result list.
    ''' </summary>
    Private Sub txtRefFab_KeyUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Down Then
            lstProductos.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The combo filters restart the same debounce timer, without the text formatting step.
    ''' </summary>
    Private Sub cmbDepto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

    Private Sub cmbTemporada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If BloqProductos Then Return
        tEsperaTabla.Stop()
        tEsperaTabla.Enabled = False
        tEsperaTabla.Enabled = True
        tEsperaTabla.Start()
    End Sub

End Class
