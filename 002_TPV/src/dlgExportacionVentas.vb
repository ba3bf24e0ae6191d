Public Class dlgExportacionVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, so O'Neil
    ''' becomes O''Neil. Convert.ToString turns Nothing or DBNull into an empty string, so a null
    ''' column gives '' rather than failing.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the filters, lists the rows, asks for a file name, then writes one line per listed
    ''' row with its totals. Any exception inside the loop still closes the file and re-enables the
    ''' button through Finally, but it skips Me.Close, so the dialog stays open.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim sCondicion As String = ""
        Dim dsListado As DataSet
        Dim dsAlbaranes As DataSet
        Dim dsTickets As DataSet
        Dim recepcion As Integer
        Dim RecepcionImporte As Double
        Dim valor As String
        Dim Kile As Integer
        Dim CompraImp As Double
        Dim CompraUds As Integer
        Dim VentasUds As Integer
        Dim VentasIMp As Double
        Dim FamiliasAyuda As String
        Dim MarcasAyuda As String
        Dim TemporadasAyuda As String
        Dim SeccionesAyuda As String
        Dim DepartamentosAyuda As String
        Dim fichero As System.IO.StreamWriter
        Dim reg As DataRow

        If cbFamilia.Text = "<TODOS>" Then
            FamiliasAyuda = ""
        Else
            FamiliasAyuda = " AND Familias.Familia ='" & TextoSQL(cbFamilia.Text) & "'"
        End If

        If cbMarca.Text = "<TODOS>" Then
            MarcasAyuda = ""
        Else
            MarcasAyuda = " AND Marcas.Marca ='" & TextoSQL(cbMarca.Text) & "'"
        End If

        If cbTemporada.Text = "<TODOS>" Then
            TemporadasAyuda = ""
        Else
            ' The season clause refers to Temporadas, so it can only be used in queries that join
            ' that table.
            TemporadasAyuda = " AND Temporadas.Temporada ='" & TextoSQL(cbTemporada.Text) & "'"
        End If

        If cbSeccion.Text = "<TODOS>" Then
            SeccionesAyuda = ""
        Else
            SeccionesAyuda = " AND Secciones.Seccion ='" & TextoSQL(cbSeccion.Text) & "'"
        End If

        If cbDepartamento.Text = "<TODOS>" Then
            DepartamentosAyuda = ""
        Else
            DepartamentosAyuda = " AND Departamentos.Departamento ='" & TextoSQL(cbDepartamento.Text) & "'"
        End If

        If cbSexo.Text = "<TODOS>" Then
            valor = ""
        Else
            ' cbSexo's items are not loaded in this class, so this mapping relies on the
            ' designer's item order: index 1 is N, 2 is M and 3 is F. Any other index leaves valor
            ' as Nothing, which & concatenates as an empty string, so no sex filter is applied.
            Select Case cbSexo.SelectedIndex
                Case 1
                    valor = " AND Articulos.Sexo = 'N'"
                Case 2
                    valor = " AND Articulos.Sexo = 'M'"
                Case 3
                    valor = " AND Articulos.Sexo = 'F'"
            End Select
        End If


        ' sCondicion holds all six filters, season included. Only the delivery-note and order
        ' branches below use it, because they join Temporadas.
        sCondicion = FamiliasAyuda & MarcasAyuda & TemporadasAyuda & SeccionesAyuda & DepartamentosAyuda & valor

        ' Three branches list article, size and colour combinations from ticket lines,
        ' delivery-note lines and order lines. UNION removes duplicate rows across them, so a
        ' combination found in several sources appears once. The ticket branch joins no Temporadas
        ' table, so it gets every filter except the season. An article linked to several suppliers
        ' gives one row per supplier name, and each of those rows gets the same totals. The final
        ' argument 20 is passed to ConsultaSQL in every call in this class.
        ModuloComun.ConsultaSQL(" Select DISTINCT Articulos.CodigoTemporada, Articulos.CodArticulo, Articulos.Nombre AS Articulo, Articulos.RefFab, Marcas.Marca, Departamentos.Departamento, " & _
                                "  Secciones.Seccion AS Seccion1, Familias.Familia AS Familia1, Proveedores.Nombre AS Proveedor, Articulos.Sexo, Articulos.Tipo, " & _
                                "  Articulos.Seccion AS Sec, Articulos.Familia AS Fam, Articulos.GrupoArticulo, Tickets.Talla, Tickets.Color " & _
                                " FROM Secciones RIGHT OUTER JOIN Articulos INNER JOIN " & _
                                " Tickets ON Articulos.CodArticulo = Tickets.CodArticulo LEFT OUTER JOIN ProveedoresArt INNER JOIN " & _
                                " Proveedores ON ProveedoresArt.NProveedor = Proveedores.NProveedor ON Articulos.CodArticulo = ProveedoresArt.CodArticulo LEFT OUTER JOIN " & _
                                " Familias ON Articulos.CodigoFam = Familias.Codigo ON Secciones.Codigo = Articulos.CodigoSeccion LEFT OUTER JOIN " & _
                                " Departamentos ON Articulos.CodigoDepartamento = Departamentos.Codigo LEFT OUTER JOIN " & _
                                " Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & _
                                " WHERE 1=1 " & FamiliasAyuda & MarcasAyuda & SeccionesAyuda & DepartamentosAyuda & valor & _
                                "  UNION  " & _
                                " Select DISTINCT Articulos.CodigoTemporada, Articulos.CodArticulo, Articulos.Nombre AS Articulo, Articulos.RefFab, Marcas.Marca, Departamentos.Departamento, " & _
                                "  Secciones.Seccion AS Seccion1, Familias.Familia AS Familia1, Proveedores.Nombre AS Proveedor, Articulos.Sexo, Articulos.Tipo, " & _
                                "  Articulos.Seccion AS Sec, Articulos.Familia AS Fam, Articulos.GrupoArticulo, AlbaranesLineas.Talla, AlbaranesLineas.Color " & _
                                " FROM Familias RIGHT OUTER JOIN Articulos INNER JOIN " & _
                                " AlbaranesLineas ON Articulos.CodArticulo = AlbaranesLineas.CodArticulo INNER JOIN " & _
                                " Albaranes ON AlbaranesLineas.CodAlbaran = Albaranes.CodAlbaran LEFT OUTER JOIN " & _
                                " Temporadas ON Albaranes.NTemporada = Temporadas.Codigo LEFT OUTER JOIN " & _
                                " ProveedoresArt INNER JOIN " & _
                                " Proveedores ON ProveedoresArt.NProveedor = Proveedores.NProveedor ON Articulos.CodArticulo = ProveedoresArt.CodArticulo ON  " & _
                                " Familias.Codigo = Articulos.CodigoFam LEFT OUTER JOIN " & _
                                " Secciones ON Articulos.CodigoSeccion = Secciones.Codigo LEFT OUTER JOIN " & _
                                " Departamentos ON Articulos.CodigoDepartamento = Departamentos.Codigo LEFT OUTER JOIN " & _
                                " Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & _
                                 " WHERE 1=1 " & sCondicion & "  UNION  " & _
                                " Select DISTINCT Articulos.CodigoTemporada, Articulos.CodArticulo, Articulos.Nombre AS Articulo, Articulos.RefFab, Marcas.Marca, Departamentos.Departamento, " & _
                                "  Secciones.Seccion AS Seccion1, Familias.Familia AS Familia1, Proveedores.Nombre AS Proveedor, Articulos.Sexo, Articulos.Tipo, " & _
                                "  Articulos.Seccion AS Sec, Articulos.Familia AS Fam, Articulos.GrupoArticulo, PedidosLineas.Talla, PedidosLineas.Color " & _
                                " FROM Familias RIGHT OUTER JOIN Articulos INNER JOIN " & _
                                " PedidosLineas ON Articulos.CodArticulo = PedidosLineas.CodArticulo INNER JOIN " & _
                                " Pedidos ON PedidosLineas.CodPedido = Pedidos.CodPedido LEFT OUTER JOIN " & _
                                " Temporadas ON Pedidos.NTemporada = Temporadas.Codigo LEFT OUTER JOIN " & _
                                " ProveedoresArt INNER JOIN " & _
                                " Proveedores ON ProveedoresArt.NProveedor = Proveedores.NProveedor ON Articulos.CodArticulo = ProveedoresArt.CodArticulo ON  " & _
                                " Familias.Codigo = Articulos.CodigoFam LEFT OUTER JOIN " & _
                                " Secciones ON Articulos.CodigoSeccion = Secciones.Codigo LEFT OUTER JOIN " & _
                                " Departamentos ON Articulos.CodigoDepartamento = Departamentos.Codigo LEFT OUTER JOIN " & _
                                " Marcas ON Articulos.CodigoMarca = Marcas.Codigo " & _
                                " WHERE 1=1 " & sCondicion & "  ORDER BY Articulos.CodArticulo", dsListado, 20)


        ' The listing query has already run at this point, so cancelling the save dialog throws
        ' that result away and leaves the form open.
        SaveFileDialog1.FileName = "Articulos.txt"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' File.CreateText overwrites any existing file with that name. The call sits outside the
        ' Try, so if it fails, the button state is left as it was and the exception goes up to the
        ' caller.
        fichero = System.IO.File.CreateText(SaveFileDialog1.FileName)
        Try
        ' DoEvents in the loop lets the form handle clicks while the export runs. Disabling the
        ' button stops a second click from starting another export into the same writer.
        btnAceptar.Enabled = False

        ' There are 24 columns. Their order must match the fields written for each row below.
        fichero.WriteLine("TEMPORADA;CODIGO;ARTICULO;REF FAB;MARCA;DEPART.;SECCION;PROVEEDOR;FAMILIA;SEXO;TIPO ELVERIX;SECC.BEN;GRUPO;FAM.BEN;TALLA;COLOR;U.COM;IMP.COM;U.VEN;IMP.VEN;U.STCK;UDS.PED;IMP.PED;UDS.PTES.")

        ' The maximum is the row count, and Value goes up once per row, so the bar reaches Maximum
        ' when the last line is written.
        Barra.Maximum = dsListado.Tables(0).Rows.Count
        Barra.Minimum = 0

        For Each reg In dsListado.Tables(0).Rows
            ' Ordered units and amount for this article, size and colour. The season filter
            ' applies to the order's season; with no filter, orders with no matching season count
            ' too. The upper date is one day past dtFinal so entries later in the final day
            ' still fall inside BETWEEN. For example, 01/03/2024 to 31/03/2024 queries up to
            ' 01/04/2024. The literals are day first, so the server must read them that way. All
            ' three grouping columns are fixed, so the result has zero or one row.
            ModuloComun.ConsultaSQL("SELECT SUM(Cantidad) AS Cantidad, SUM(Importe) AS Importe FROM PedidosLineas" & _
                                    " INNER JOIN Pedidos ON Pedidos.CodPedido = PedidosLineas.CodPedido" & _
                                    " LEFT OUTER JOIN Temporadas ON Pedidos.NTemporada = Temporadas.Codigo" & _
                                    " WHERE Pedidos.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yyyy") & _
                                    "' AND CodArticulo='" & TextoSQL(reg("CodArticulo")) & "' AND Talla='" & TextoSQL(reg("Talla")) & "' AND Color='" & TextoSQL(reg("Color")) & "' " & TemporadasAyuda & _
                                    " GROUP BY CodArticulo, Talla, Color ", dsAlbaranes, 20)

            ' No row means nothing was ordered in the range, so both order totals become zero.
            If dsAlbaranes.Tables(0).Rows.Count > 0 Then
                ' dsAlbaranes is used again by the next three queries, so these order totals must
                ' be read before the next ConsultaSQL call.
                CompraUds = ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy")
                CompraImp = ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Importe"), 0, "dd/MM/yy")
            Else
                CompraUds = 0
                CompraImp = 0
            End If


            ' This query gives received units and amount from delivery notes in the same date and
            ' season range. Returns are subtracted from them further down.
            ModuloComun.ConsultaSQL("SELECT SUM(Cantidad) AS Cantidad, SUM(Importe) AS Importe FROM AlbaranesLineas" & _
                                    " INNER JOIN Albaranes ON Albaranes.CodAlbaran = AlbaranesLineas.CodAlbaran" & _
                                    " LEFT OUTER JOIN Temporadas ON Albaranes.NTemporada = Temporadas.Codigo" & _
                                    " WHERE Albaranes.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yyyy") & _
                                    "' AND CodArticulo='" & TextoSQL(reg("CodArticulo")) & "' AND Talla='" & TextoSQL(reg("Talla")) & "' AND Color='" & TextoSQL(reg("Color")) & "' " & TemporadasAyuda & _
                                    " GROUP BY CodArticulo, Talla, Color ", dsAlbaranes, 20)

            If dsAlbaranes.Tables(0).Rows.Count > 0 Then
                recepcion = ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy")
                RecepcionImporte = ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Importe"), 0, "dd/MM/yy")
            Else
                recepcion = 0
                RecepcionImporte = 0
            End If


            ' This query counts again only the delivery-note lines whose SinPedido is '0' or null.
            ' Kile holds units received against orders and is used only for the pending column.
            ' Returns are not subtracted from Kile.
            ModuloComun.ConsultaSQL("SELECT SUM(Cantidad) AS Cantidad, SUM(Importe) AS Importe FROM AlbaranesLineas" & _
                                    " INNER JOIN Albaranes ON Albaranes.CodAlbaran = AlbaranesLineas.CodAlbaran" & _
                                    " LEFT OUTER JOIN Temporadas ON Albaranes.NTemporada = Temporadas.Codigo" & _
                                    " WHERE Albaranes.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yyyy") & _
                                    "' AND CodArticulo='" & TextoSQL(reg("CodArticulo")) & "' AND Talla='" & TextoSQL(reg("Talla")) & "' AND Color='" & TextoSQL(reg("Color")) & "' AND (SinPedido='0' OR SinPedido IS NULL) " & TemporadasAyuda & _
                                    " GROUP BY CodArticulo, Talla, Color ", dsAlbaranes, 20)

            If dsAlbaranes.Tables(0).Rows.Count > 0 Then
                Kile = ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy")
            Else
                Kile = 0
            End If

            '*** DEVOLUCIONES
            ModuloComun.ConsultaSQL("SELECT SUM(Cantidad) AS Cantidad, SUM(Importe) AS Importe FROM AlbaranesDevolucionLineas" & _
                                    " INNER JOIN AlbaranesDevolucion ON AlbaranesDevolucion.CodAlbaran = AlbaranesDevolucionLineas.CodAlbaran" & _
                                    " LEFT OUTER JOIN Temporadas ON AlbaranesDevolucion.NTemporada = Temporadas.Codigo" & _
                                    " WHERE AlbaranesDevolucion.Fecha BETWEEN '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yyyy") & _
                                    "' AND CodArticulo='" & TextoSQL(reg("CodArticulo")) & "' AND Talla='" & TextoSQL(reg("Talla")) & "' AND Color='" & TextoSQL(reg("Color")) & "' " & TemporadasAyuda & _
                                    " GROUP BY CodArticulo, Talla, Color ", dsAlbaranes, 20)

            ' Returns reduce the received quantity and amount. When there are no return lines
            ' there is nothing to subtract, so no else branch is needed.
            If dsAlbaranes.Tables(0).Rows.Count > 0 Then
                recepcion = recepcion - ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Cantidad"), 0, "dd/MM/yy")
                RecepcionImporte = RecepcionImporte - ExtraeCampo(dsAlbaranes.Tables(0).Rows(0)("Importe"), 0, "dd/MM/yy")
            End If

            ' Sales come from tickets dated on their header's Fecha_Hora. A ticket number starting
            ' with 'D' counts as negative, so a sale of 3 units and a 'D' ticket of 1 unit give 2.
            ' The amount is quantity times pvpdescuento with the same sign rule. No season or
            ' other combo filter applies here, only the row's article, size and colour.
            ModuloComun.ConsultaSQL("SELECT SUM(CASE LEFT(Tickets.NTicket, 1) WHEN 'D' THEN - Tickets.Cantidad ELSE Tickets.Cantidad END) AS Cantidad, SUM(CASE LEFT(Tickets.NTicket, 1) WHEN 'D' THEN - Tickets.cantidad * tickets.pvpdescuento ELSE Tickets.cantidad * tickets.pvpdescuento END) AS Importe" & _
                                    " FROM Tickets INNER JOIN CabTicket ON Tickets.NTicket=Cabticket.NTicket" & _
                                    " WHERE Cabticket.Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND '" & Format(dtFinal.Value.AddDays(+1), "dd/MM/yyyy") & _
                                    "' AND CodArticulo='" & TextoSQL(reg("CodArticulo")) & "' AND Talla='" & TextoSQL(reg("Talla")) & "' AND Color='" & TextoSQL(reg("Color")) & _
                                    "' GROUP BY CodArticulo, Talla, Color ", dsTickets, 20)

            If dsTickets.Tables(0).Rows.Count > 0 Then
                VentasUds = ExtraeCampo(dsTickets.Tables(0).Rows(0)("Cantidad"), "", "dd/MM/yy")
                VentasIMp = ExtraeCampo(dsTickets.Tables(0).Rows(0)("Importe"), 0, "dd/MM/yy")
            Else
                VentasUds = 0
                VentasIMp = 0
            End If

            ' The fields follow the header order. The descriptive values come from the listing
            ' row, and the figures are derived here. For example, received 8 with 2 returned gives
            ' U.COM 6, and selling 5 gives U.STCK 6 - 5 = 1. Ordering 10 with 6 received against
            ' orders gives UDS.PTES 10 - 6 = 4. Amounts use "0.00", so the decimal separator
            ' follows the current culture.
            fichero.WriteLine(ExtraeCampo(reg("CodigoTemporada"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("CodArticulo"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Articulo"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("RefFab"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Marca"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Departamento"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Seccion1"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Proveedor"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Familia1"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Sexo"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Tipo"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Sec"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("GrupoArticulo"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Fam"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Talla"), "", "dd/MM/yy") + ";" + _
                              ExtraeCampo(reg("Color"), "", "dd/MM/yy") + ";" + _
                              CStr(recepcion) + ";" + Format(RecepcionImporte, "0.00") + ";" + CStr(VentasUds) + ";" + _
                              Format(VentasIMp, "0.00") + ";" + CStr(recepcion - VentasUds) + ";" + _
                              CStr(CompraUds) + ";" + Format(CompraImp, "0.00") + ";" + CStr(CompraUds - Kile))


            Barra.Value = Barra.Value + 1
            ' Lets the form repaint the progress bar and handle messages between rows. This is why
            ' the accept button is disabled during the loop.
            Application.DoEvents()
        Next


        fichero.Flush()
        Finally
        ' Close runs even when a query or write fails midway, so a partial file is not left open.
        ' The accept button is enabled again in every case.
        fichero.Close()
        btnAceptar.Enabled = True
        End Try

        ' Reached only when the loop finishes without an exception.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the dialog without querying or writing anything.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub dlgExportacionVentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarCombos()
    End Sub

    Private Sub CargarCombos()
        Dim ds As New DataSet

        cbFamilia.Items.Clear()
        ConsultaSQL("SELECT * FROM Familias ORDER BY Familia", ds, 20)

        cbFamilia.Items.Add("<TODOS>")
        For Each reg As DataRow In ds.Tables(0).Rows
            cbFamilia.Items.Add(ExtraeCampo(reg.Item("Familia"), "", "dd/MM/yy"))
        Next
        cbFamilia.SelectedIndex = 0

        cbMarca.Items.Clear()
        ConsultaSQL("SELECT * FROM Marcas ORDER BY Marca", ds, 20)

        cbMarca.Items.Add("<TODOS>")
        For Each reg As DataRow In ds.Tables(0).Rows
            cbMarca.Items.Add(ExtraeCampo(reg.Item("Marca"), "", "dd/MM/yy"))
        Next
        cbMarca.SelectedIndex = 0

        cbTemporada.Items.Clear()
        ConsultaSQL("SELECT * FROM Temporadas ORDER BY Temporada", ds, 20)

        cbTemporada.Items.Add("<TODOS>")
        For Each reg As DataRow In ds.Tables(0).Rows
            cbTemporada.Items.Add(ExtraeCampo(reg.Item("Temporada"), "", "dd/MM/yy"))
        Next
        cbTemporada.SelectedIndex = 0

        cbSeccion.Items.Clear()
        ConsultaSQL("SELECT * FROM Secciones ORDER BY Seccion", ds, 20)

        cbSeccion.Items.Add("<TODOS>")
        For Each reg As DataRow In ds.Tables(0).Rows
            cbSeccion.Items.Add(ExtraeCampo(reg.Item("Seccion"), "", "dd/MM/yy"))
        Next
        cbSeccion.SelectedIndex = 0

        cbDepartamento.Items.Clear()
        ConsultaSQL("SELECT * FROM Departamentos ORDER BY Departamento", ds, 20)

        cbDepartamento.Items.Add("<TODOS>")
        For Each reg As DataRow In ds.Tables(0).Rows
            cbDepartamento.Items.Add(ExtraeCampo(reg.Item("Departamento"), "", "dd/MM/yy"))
        Next
        cbDepartamento.SelectedIndex = 0

        cbSexo.SelectedIndex = 0

    End Sub

End Class
