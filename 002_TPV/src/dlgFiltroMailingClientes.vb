Public Class dlgFiltroMailingClientes
    Inherits System.Windows.Forms.Form

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub dlgExportacionVentas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarCombos()
    End Sub
    Private Sub CargarCombos()
        Dim Tabla As New DataSet, Fila As DataRow

        With cbMarca
            .Items.Clear()
            ConsultaSQL("SELECT * FROM Marcas ORDER BY Marca", Tabla, 20)
            .Items.Add("<TODOS>")
            For Each Fila In Tabla.Tables(0).Rows
                .Items.Add(ExtraeCampo(Fila("Marca"), "", "dd/MM/yy"))
            Next
            .SelectedIndex = 0
        End With
        With cbDepartamento
            .Items.Clear()
            ConsultaSQL("SELECT * FROM Departamentos ORDER BY Departamento", Tabla, 20)
            .Items.Add("<TODOS>")
            For Each Fila In Tabla.Tables(0).Rows
                .Items.Add(ExtraeCampo(Fila("Departamento"), "", "dd/MM/yy"))
            Next
            .SelectedIndex = 0
        End With

    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Tabla As New DataSet, strWhereMarca As String, strWhereFecha As String, strWhereDepartamento As String, strWhereNacim As String
        Dim strWhereVentas As String, fila As DataRow, n As Integer, dlgImpresion As dlgImprimirEtiquetaDevolucionHoja

        ' Any other entry is matched by its displayed text, with single quotes doubled, so a brand
        ' shown as D'Or becomes Marca='D''Or'.
        If cbMarca.SelectedIndex = 0 Then
            strWhereMarca = ""
        Else
            strWhereMarca = " AND Marcas.Marca='" & Replace(cbMarca.Text, "'", "''") & "'"
        End If
        If cbDepartamento.SelectedIndex = 0 Then
            strWhereDepartamento = ""
        Else
            strWhereDepartamento = " AND Departamentos.Departamento='" & Replace(cbDepartamento.Text, "'", "''") & "'"
        End If

        ' The final date is moved forward one day so tickets from any time on the chosen last day
        ' still fall inside the range; a final date of 10/03 gives an upper bound of 11/03.
        strWhereFecha = " AND Fecha_Hora BETWEEN '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yyyy") & "'"
        ' The birth date range is half-open (>= start, < day after end), so the whole end day is
        ' included.
        strWhereNacim = " AND FechaNacimiento >= '" & Format(dtInicioNacim.Value, "dd/MM/yyyy") & "' AND FechaNacimiento < '" & Format(dtFinNacim.Value.AddDays(1), "dd/MM/yyyy") & "'"

        ' This fragment is added only to the outer query, so it filters each customer's summed
        ' Ventas rather than single tickets.
        strWhereVentas = " AND Ventas BETWEEN '" & Replace(txtVentasDesde.Text, "'", "''") & "' AND '" & Replace(txtVentasHasta.Text, "'", "''") & "'"

        ' Customers are grouped by name and address, so two customers sharing both come out as one
        ' label. Each ticket is taken once, however many of its lines match, so its total is
        ' summed once.
        ConsultaSQL("SELECT * FROM (SELECT SUM(Total) AS Ventas, Cliente, Direccion, Pai, Prov, Pob, CP FROM (SELECT DISTINCT CabTicket.NTicket, CabTicket.Total, Clientes.Nombre as Cliente,Clientes.Direccion, Paises.Nombre AS Pai, Provincias.Nombre AS Prov, Poblaciones.Nombre AS Pob,  Poblaciones.CPostal AS CP FROM Marcas RIGHT OUTER JOIN Articulos RIGHT OUTER JOIN CabTicket INNER JOIN Tickets ON CabTicket.NTicket = Tickets.NTicket INNER JOIN Clientes ON CabTicket.Cliente = Clientes.NCliente LEFT OUTER JOIN Provincias ON Clientes.NProvincia = Provincias.Codigo AND Clientes.NPais = Provincias.NPais LEFT OUTER JOIN Poblaciones ON Clientes.NPoblacion = Poblaciones.Codigo AND Clientes.NPais = Poblaciones.NPais AND  Clientes.NProvincia = Poblaciones.NProvincia LEFT OUTER JOIN Paises ON Clientes.NPais = Paises.Codigo ON Articulos.CodArticulo = Tickets.CodArticulo ON Marcas.Codigo = Articulos.CodigoMarca LEFT OUTER JOIN Departamentos ON Articulos.CodigoDepartamento = Departamentos.Codigo WHERE 1=1 " & strWhereMarca & _
                strWhereDepartamento & strWhereFecha & strWhereNacim & ") TICKETSTBL GROUP BY Cliente, Direccion, Pai, Prov, Pob, CP) DERIVEDTBL WHERE 1=1" & strWhereVentas, Tabla, 20)

        ' ReDim without Preserve clears any earlier contents. With n starting at 0, a result of 3
        ' rows fills slots 0 to 2 of the 5 created and leaves the rest empty.
        ReDim BufferEtiqDevolucion(Tabla.Tables(0).Rows.Count + 1)

        With Tabla.Tables(0)
            For Each fila In .Rows
                ' Prov, Pob and CP come from LEFT OUTER JOINs, so they can be null for a customer
                ' without a matching province or town; each goes through ExtraeCampo with an
                ' empty-string second argument before CStr.
                BufferEtiqDevolucion(n).RazonSocial = CStr(ExtraeCampo(fila("Cliente"), "", "dd/MM/yy"))
                BufferEtiqDevolucion(n).Direccion = CStr(ExtraeCampo(fila("Direccion"), "", "dd/MM/yy"))
                BufferEtiqDevolucion(n).CPostal = CStr(ExtraeCampo(fila("CP"), "", "dd/MM/yy"))
                BufferEtiqDevolucion(n).Poblacion = CStr(ExtraeCampo(fila("Pob"), "", "dd/MM/yy"))
                BufferEtiqDevolucion(n).Provincia = CStr(ExtraeCampo(fila("Prov"), "", "dd/MM/yy"))
                n = n + 1
            Next
        End With
        If ImpresorasDef.IndPuerto Then

        Else
            ' mailing and Owner are both set before ShowDialog, so they are already in place when
            ' the modal dialog opens.
            dlgImpresion = New dlgImprimirEtiquetaDevolucionHoja
            dlgImpresion.mailing = True
            dlgImpresion.Owner = Me
            dlgImpresion.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Both sales bounds use the same FormatoTextBox call, so the two texts later quoted into the
    ''' Ventas range are formatted alike.
    ''' </summary>
    Private Sub txtVentasDesde_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVentasDesde.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub txtVentasHasta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVentasHasta.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

End Class
