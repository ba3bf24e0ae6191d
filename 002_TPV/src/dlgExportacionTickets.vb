''' <summary>
''' Exports ticket lines sold in a date range, optionally limited to one terminal, to a
''' semicolon-separated text file. On load, the terminal list is filled with items whose text ends
''' in the terminal code. When the export runs, the last two characters of the chosen item become a
''' ticket-number filter for the query. The user then picks the output file, and the rows are
''' written under a header line while a progress bar advances.
''' </summary>
Public Class dlgExportacionTickets

#Region " Etiquetas de Comandos del Formulario "

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Pos As String
        Dim Datos As New DataSet
        Dim AuxSQL As String
        Dim DR As DataRow
        Dim writer As System.IO.StreamWriter
        If cmbTerminales.SelectedIndex <= 0 Then
            AuxSQL = ""
        Else
            ' Items end with the terminal code, so this takes its last two characters. For
            ' example, "Terminal Local - 0107" gives "07".
            Pos = Strings.Right(cmbTerminales.SelectedItem, 2)
            ' The pattern matches ticket numbers whose fourth and fifth characters equal Pos. With
            ' Pos "07", "T0107123" matches because "___" accepts any three characters. Single
            ' quotes are doubled so the value stays inside the SQL literal.
            AuxSQL = " AND LEFT(Cabticket.NTicket,5) LIKE '___" & Replace(Pos, "'", "''") & "%'"
        End If
        ' The end date is moved one day forward so tickets from any hour of the final day fall
        ' before the end. Tickets whose number starts with "D" have quantity and amount negated so
        ' they subtract. Pending columns stay 0 unless the ticket state is "P". The outer joins
        ' keep lines without a customer or population.
        ConsultaSQL("SELECT  CabTicket.Fecha_Hora, CabTicket.NTicket, CabTicket.Vendedor, Clientes.Nombre AS Cliente, Clientes.FechaNacimiento, Poblaciones.Nombre as Pob, " & _
                    " Articulos.RefFab, Articulos.Nombre as Articulo, Articulos.CodigoTemporada, Marcas.Marca, Familias.Familia as Familia1, Departamentos.Departamento, " & _
                    " Articulos.Sexo, Articulos.Tipo, Articulos.Seccion as Sec, Articulos.GrupoArticulo,Articulos.Familia as Fam, Secciones.Seccion as Seccion1, Tickets.Talla, Tickets.Color, Articulos.Coste," & _
                    " case substring(cabticket.nticket,1,1) WHEN 'D' THEN - Tickets.Cantidad ELSE Tickets.Cantidad END AS Cantidad, Articulos.PVP as Precio, " & _
                    " case substring(cabticket.nticket,1,1) WHEN 'D' THEN -Tickets.Cantidad * Tickets.PVPDescuento ELSE Tickets.Cantidad * Tickets.PVPDescuento END AS Importe," & _
                    " CASE CabTicket.Estado WHEN 'P' THEN CASE substring(cabticket.nticket,1,1) WHEN 'D' THEN - Tickets.Cantidad ELSE Tickets.Cantidad END ELSE '0' END as PendientesCobrar," & _
                    " case cabticket.estado WHEN 'P' THEN CASE substring(cabticket.nticket,1,1) WHEN 'D' THEN - Tickets.Cantidad * Tickets.PVPDescuento ELSE Tickets.Cantidad * Tickets.PVPDescuento END ELSE '0' END AS ImportePendiente " & _
                    " FROM  Poblaciones RIGHT OUTER JOIN Clientes ON Poblaciones.Codigo = Clientes.NPoblacion AND Poblaciones.NProvincia = Clientes.NProvincia AND" & _
                    " Poblaciones.NPais = Clientes.NPais RIGHT OUTER JOIN Tickets INNER JOIN CabTicket ON Tickets.NTicket = CabTicket.NTicket INNER JOIN Articulos ON" & _
                    " Tickets.CodArticulo = Articulos.CodArticulo LEFT OUTER JOIN Secciones ON Articulos.CodigoSeccion = Secciones.Codigo LEFT OUTER JOIN Departamentos ON Articulos.CodigoDepartamento" & _
                    " = Departamentos.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam = Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca = Marcas.Codigo ON" & _
                    " Clientes.NCliente = CabTicket.Cliente WHERE CabTicket.Fecha_Hora >= '" & Format(dtInicio.Value, "dd/MM/yyyy") & "' AND CabTicket.Fecha_Hora < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yyyy") & "'" & _
                    AuxSQL & " ORDER BY CabTicket.Fecha_Hora", Datos, 20)
        ' The query has already run at this point, so cancelling the file dialog discards the
        ' results without writing anything.
        SaveFileDialog1.FileName = "Tickets.txt"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' File.CreateText overwrites an existing file of the same name.
        writer = System.IO.File.CreateText(SaveFileDialog1.FileName)
        Try
        ' DoEvents inside the loop lets clicks through, so the button stays disabled until the
        ' Finally block re-enables it.
        btnAceptar.Enabled = False
        ' The maximum equals the row count, so each written row advances the bar by exactly one.
        ' With no rows, only the header is written.
        Barra.Maximum = Datos.Tables(0).Rows.Count
        Barra.Minimum = 0
        ' There are 27 header columns, matching the order of the fields below. SECCION, FAMILIA
        ' and DEPARTAMENTO come from the joined name tables, while SECC.BEN and FAM.BEN come from
        ' the article's own Seccion and Familia fields.
        writer.WriteLine("FECHA;HORA;Nº TICKET;DEPENDIENTE;CLIENTE;FECHA NACIMIENTO;POBLACION;REFERENCIA;ARTICULO;TEMPORADA;SECCION;DEPARTAMENTO;FAMILIA;MARCA;SEXO;TIPO;SECC.BEN;GRUPO;FAM.BEN;TALLA;COLOR;COSTE;CANTIDAD;PVP;IMPORTE;UDS.PEN;IMP.PEN")
        For Each DR In Datos.Tables(0).Rows
            ' Text fields pass an empty default and numeric fields pass 0. Numbers are formatted
            ' "0.00", so 3 becomes "3.00" and a returned -2.5 becomes "-2.50". Pending units go
            ' through CStr instead and keep their natural form.
            writer.WriteLine(Format(DR.Item("Fecha_Hora"), "dd/MM/yy") + ";" + _
            Format(DR.Item("Fecha_Hora"), "HH:mm") + ";" + _
            ExtraeCampo(DR.Item("NTicket"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Vendedor"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Cliente"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("FechaNacimiento"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Pob"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("RefFab"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Articulo"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("CodigoTemporada"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Seccion1"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Departamento"), "", "dd/MM/yy") + ";" + _
                ExtraeCampo(DR.Item("Familia1"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Marca"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Sexo"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Tipo"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Sec"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("GrupoArticulo"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Fam"), "", "dd/MM/yy") + ";" + _
                ExtraeCampo(DR.Item("Talla"), "", "dd/MM/yy") + ";" + _
            ExtraeCampo(DR.Item("Color"), "", "dd/MM/yy") + ";" + _
                Format(ExtraeCampo(DR.Item("Coste"), 0, "dd/MM/yy"), "0.00") + ";" + _
                Format(ExtraeCampo(DR.Item("Cantidad"), 0, "dd/MM/yy"), "0.00") + ";" + _
                Format(ExtraeCampo(DR.Item("Precio"), 0, "dd/MM/yy"), "0.00") + ";" + _
                Format(ExtraeCampo(DR.Item("Importe"), 0, "dd/MM/yy"), "0.00") + ";" + _
                CStr(ExtraeCampo(DR.Item("PendientesCobrar"), 0, "dd/MM/yy")) + ";" + _
                Format(ExtraeCampo(DR.Item("ImportePendiente"), 0, "dd/MM/yy"), "0.00"))
            Barra.Value = Barra.Value + 1
            ' This keeps the form repainting and the progress bar visible during long exports.
            Application.DoEvents()
        Next
        writer.Flush()
        Finally
            ' The file is closed even if a write throws.
            writer.Close()
            btnAceptar.Enabled = True
        End Try
        ' This is reached only when the loop finishes. An exception leaves the form open after the
        ' Finally runs.
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dlgExportacionTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaTerminales()
    End Sub

    Private Sub RellenaTerminales()
        Dim Datos As New DataSet
        Dim DR As DataRow
        cmbTerminales.Items.Clear()
        cmbTerminales.Items.Add("<Todos>")
        cmbTerminales.Items.Add("Terminal Local - " & CodigoTerminal)
        ' The local terminal is excluded here because it was already added at index 1.
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & Replace(CodigoTerminal, "'", "''") & "' Order BY Descripcion", Datos, 20)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each DR In Datos.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(DR.Item("Descripcion"), "", "dd/MM/yy") & " - " & ExtraeCampo(DR.Item("NTerminal"), "", "dd/MM/yy"))
            Next
        End If
        ' The dialog opens with no terminal filter.
        cmbTerminales.SelectedIndex = 0
    End Sub
#End Region

End Class
