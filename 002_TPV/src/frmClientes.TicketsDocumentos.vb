' Fills the customer form's history, pending-ticket and documentation lists from the database, and
' writes treatment comments straight back to it. Reads go through ConsultaSQL into a DataSet whose
' first table is turned row by row into ListView items, and writes go through EjecutaSQL. A
' document moves through these steps: btnBuscarDocumento shows AbrirDocumento,
' AbrirDocumento_FileOk keeps the opened stream, name and extension in form fields,
' btnAñadirDocumento copies the stream into a byte array held in the new item's Tag, and
' VerDocumento writes those bytes to the temp folder and opens them. CargandoComentario is shared
' by the treatment combo handler and the comment TextChanged handler.
Imports System.Data.OleDb
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' True only while cbTratamientos_SelectedIndexChanged is filling txtComentarioTrat, so that
    ''' txtComentarioTrat_TextChanged skips its UPDATE for text that was loaded rather than typed.
    ''' </summary>
    Private CargandoComentario As Boolean
#End Region

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

#Region "Historial Cliente"

    ''' <summary>
    ''' Lists every history line of the customer in NLinea order; the LEFT OUTER JOIN keeps lines
    ''' whose treatment number has no match in Tratamientos, and NomTratamiento is then null.
    ''' </summary>
    Private Sub CargarHistorial(ByVal NCliente As String)
        Dim Dr As DataRow
        Dim Ds As New DataSet
        lstHistorial.Items.Clear()
        lstHistorial.BeginUpdate()
        lstHistorial.Items.Clear()
        ' isnull turns a missing CodArticulo into '' so the colour test below sees an empty string
        ' instead of a null.
        ConsultaSQL("SELECT isnull(HistorialClientes.CodArticulo,'') as codArticulo,HistorialClientes.NLinea, " & _
                    " HistorialClientes.Fecha,HistorialClientes.Cantidad,HistorialClientes.Concepto,HistorialClientes.Comentario,HistorialClientes.NTratamiento, " & _
                    " Tratamientos.Descripcion as NomTratamiento" & _
                    " FROM HistorialClientes LEFT OUTER JOIN Tratamientos ON " & _
                    " HistorialClientes.NTratamiento=Tratamientos.cdTratamiento " & _
                    " WHERE HistorialClientes.NCliente='" & TextoSQL(NCliente) & "' " & _
                    " ORDER BY HistorialClientes.NLinea", Ds)
        For Each Dr In Ds.Tables(0).Rows
            ' The item text is the line number, and each SubItems.Add must follow the ListView's
            ' column order: date, concept, comment, treatment number, treatment name, article
            ' code, quantity.
            With lstHistorial.Items.Add(ExtraeCampo(Dr("NLinea"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Dr("Fecha"), "", "dd/MM/yyyy"))
                .SubItems.Add(ExtraeCampo(Dr("Concepto"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Dr("Comentario"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Dr("NTratamiento"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(Dr("NomTratamiento"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(ExtraeCampo(Dr("codArticulo"), "", "dd/MM/yy"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(ExtraeCampo(Dr("cantidad"), "", "dd/MM/yy"), "", "dd/MM/yy"))
                ' Lines without an article code are shown in salmon and lines with one in green.
                If ExtraeCampo(Dr("codArticulo"), "", "dd/MM/yy") = "" Then
                    .backcolor = Color.LightSalmon
                Else
                    .backcolor = Color.LightGreen
                End If
            End With
        Next
        lstHistorial.EndUpdate()
    End Sub


#End Region

#Region "Tickets pendientes"
    ''' <summary>
    ''' Rebuilds Tabla with the customer's ticket lines and then reselects the first row whose
    ''' second column text equals the one that was selected before the reload.
    ''' </summary>
    Private Sub CargarTickets(ByVal NCliente As String)
        Dim sql As String
        Dim Dr As DataRow
        Dim Ds As New DataSet
        Dim TextoBuscado As String = ""
        Dim NReg As Integer
        Dim TextoSeleccionado As String
        If Tabla.SelectedItems.Count > 0 Then
            TextoSeleccionado = Tabla.SelectedItems(0).SubItems(1).Text
        Else
            TextoSeleccionado = ""
        End If

        Tabla.BeginUpdate()
        ' The sorter is detached while rows are added and reselected, and it is attached again
        ' only at the end.
        Tabla.ListViewItemSorter = Nothing
        If opcionFiltrar.Checked Then
            ' With filtering on, Fecha_Hora must lie between dpDesde and the day after dpHasta;
            ' for example, 01/03 to 05/03 becomes BETWEEN '01/03/..' AND '06/03/..', so lines
            ' later on 5 March are included. Both branches match NTicket with LIKE '%text%', so an
            ' empty txtNTicket matches every ticket.
            sql = "SELECT Tickets.NTicket, CabTicket.Fecha_Hora, Tickets.Concepto, Tickets.Cantidad, Tickets.PVP as PVPDescuento, Articulos.CodigoBarras " & _
                  " FROm Tickets LEFT OUTER JOIN " & _
                  " CabTicket ON Tickets.NTicket = CabTicket.NTicket LEFT OUTER JOIN " & _
                  " Articulos ON Tickets.CodArticulo = Articulos.CodArticulo " & _
                  " WHERE (Fecha_Hora BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value.AddDays(1), "dd/MM/yy") & "') AND CabTicket.Cliente='" & TextoSQL(NCliente) & "' and CabTicket.Nticket like '%" & TextoSQL(txtNTicket.Text) & "%'"
            ConsultaSQL(sql, Ds)
        Else
            ConsultaSQL("SELECT Tickets.NTicket, CabTicket.Fecha_Hora, Tickets.Concepto, Tickets.Cantidad, Tickets.PVP as PVPDescuento, Articulos.CodigoBarras " & _
                        " FROm Tickets LEFT OUTER JOIN " & _
                        " CabTicket ON Tickets.NTicket = CabTicket.NTicket LEFT OUTER JOIN " & _
                        " Articulos ON Tickets.CodArticulo = Articulos.CodArticulo " & _
                        " WHERE CabTicket.Cliente='" & TextoSQL(NCliente) & "' and CabTicket.Nticket like '%" & TextoSQL(txtNTicket.Text) & "%'", Ds)

        End If
        NReg = 0
        Tabla.Items.Clear()
        For Each Dr In Ds.Tables(0).Rows
            Tabla.Items.Add(ExtraeCampo(Dr("NTicket"), "", "dd/MM/yy"))
            Tabla.Items(NReg).SubItems.Add(ExtraeCampo(Dr("FECHA_HORA"), "", "dd/MM/yy"))
            Tabla.Items(NReg).SubItems.Add(ExtraeCampo(Dr("Concepto"), "", "dd/MM/yy"))
            Tabla.Items(NReg).SubItems.Add(ExtraeCampo(Dr("Cantidad"), "", "dd/MM/yy"))
            Tabla.Items(NReg).SubItems.Add(ExtraeCampo2(Dr("PVPDescuento"), ""))
            ' The line total is PVPDescuento times Cantidad; for example 2.5 × 4 gives 10.
            Tabla.Items(NReg).SubItems.Add(CDbl(ExtraeCampo2(Dr("PVPDescuento"), "")) * CDbl(ExtraeCampo(Dr("cantidad"), "", "dd/MM/yy")))
            Tabla.Items(NReg).SubItems.Add(ExtraeCampo2(Dr("CodigoBarras"), ""))
            ' NReg is the index of the item just added, because the sub-items are added through
            ' Tabla.Items(NReg).
            NReg = NReg + 1
            TextoBuscado = ExtraeCampo(Dr.Item(1), "", "dd/MM/yy")
        Next
        Bloquear()
        If TextoSeleccionado <> "" Then
            ' NReg is reused here as a loop counter, and only the first matching row is selected.
            For NReg = 0 To Tabla.Items.Count - 1
                If Tabla.Items(NReg).SubItems(1).Text = TextoSeleccionado Then
                    Tabla.Items(NReg).Selected = True
                    Tabla.Items(NReg).Focused = True
                    Tabla.Items(NReg).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        Tabla.ListViewItemSorter = OrdenarTickets
        Tabla.EndUpdate()
    End Sub

    ''' <summary>
    ''' The date pickers and their labels are visible only while filtering is on, and the list is
    ''' reloaded when a customer number is present.
    ''' </summary>
    Private Sub opcionFiltrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcionFiltrar.CheckedChanged
        If opcionFiltrar.Checked = True Then
            dpDesde.Visible = True
            dpHasta.Visible = True
            Label27.Visible = True
            Label28.Visible = True
        Else
            dpDesde.Visible = False
            dpHasta.Visible = False
            Label27.Visible = False
            Label28.Visible = False
        End If
        If txtNCliente.Text <> "" Then
            CargarTickets(txtNCliente.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each date change reloads the tickets, but only when a customer number is present; dpHasta
    ''' behaves the same way.
    ''' </summary>
    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        If txtNCliente.Text <> "" Then
            CargarTickets(txtNCliente.Text)
        End If
    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        If txtNCliente.Text <> "" Then
            CargarTickets(txtNCliente.Text)
        End If
    End Sub

#End Region

#Region "Calculos del panel inferior (control de tickets)"
    Private Sub Calcular()

    End Sub
#End Region

    ''' <summary>
    ''' Sorts by the clicked column with the comparer held in OrdenarTickets, which is the same one
    ''' CargarTickets attaches again after a reload.
    ''' </summary>
    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        OrdenarListView(e.Column, Tabla, OrdenarTickets)
    End Sub

    ''' <summary>
    ''' Reloads on every keystroke and, unlike the date handlers, does not check for an empty
    ''' customer number.
    ''' </summary>
    Private Sub txtNTicket_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNTicket.TextChanged
        CargarTickets(txtNCliente.Text)
    End Sub

    ''' <summary>
    ''' When the dialog ends with Ok, the treatment combo is reloaded before DLG.Nombre is assigned,
    ''' so a treatment that was just created is already in the list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DLG As New dlgListadoTratamientos
        DLG.Owner = Me
        DLG.ShowDialog()
        If DLG.Ok = True Then
            Call cargarTratamientos()
            cbTratamientos.Text = DLG.Nombre
        End If
    End Sub

    ''' <summary>
    ''' Shows the comment of the customer's most recent history line (top 1 by fecha desc) for the
    ''' chosen treatment name, or an empty box when there is none.
    ''' </summary>
    Private Sub cbTratamientos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTratamientos.SelectedIndexChanged
        Dim data As New DataSet
        ConsultaSQL("Select top 1 comentario from HistorialClientes left outer join tratamientos on HistorialClientes.ntratamiento=tratamientos.cdtratamiento " & _
                    " where tratamientos.descripcion='" & TextoSQL(cbTratamientos.Text) & "' and HistorialClientes.ncliente='" & TextoSQL(txtNCliente.Text) & "' order by fecha desc", data)

        ' The flag brackets the assignment so that the TextChanged handler does not write the
        ' loaded comment back.
        CargandoComentario = True
        If data.Tables(0).Rows.Count > 0 Then
            txtComentarioTrat.Text = ExtraeCampo(data.Tables(0).Rows(0).Item("comentario"), "", "dd/MM/yy")
        Else
            txtComentarioTrat.Text = ""
        End If
        CargandoComentario = False

    End Sub

    ''' <summary>
    ''' Writes the text to every history line of this customer whose treatment has this name.
    ''' Setting Text from cbTratamientos_SelectedIndexChanged does not trigger this update.
    ''' </summary>
    Private Sub txtComentarioTrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComentarioTrat.TextChanged
        ' Without this guard, each combo change would rewrite the loaded comment into every
        ' matching history line.
        If CargandoComentario Then Exit Sub
        EjecutaSQL("update historialclientes set  historialclientes.comentario = '" & TextoSQL(txtComentarioTrat.Text) & "'" & _
                   " from historialclientes inner join tratamientos on HistorialClientes.ntratamiento=tratamientos.cdtratamiento " & _
                   " where tratamientos.descripcion='" & TextoSQL(cbTratamientos.Text) & "' and HistorialClientes.ncliente='" & TextoSQL(txtNCliente.Text) & "'", True)
    End Sub


#Region "Documentacion"
    ''' <summary>
    ''' The path and tag are cleared and any stream from an earlier pick is closed before the dialog
    ''' opens; the new stream is set in AbrirDocumento_FileOk.
    ''' </summary>
    Private Sub btnBuscarDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarDocumento.Click
        txtPathDocumento.Text = ""
        txtPathDocumento.Tag = ""
        CerrarDocumentoAbierto()
        AbrirDocumento.ShowDialog()
    End Sub

    ''' <summary>
    ''' Also handles FormClosed, so the last chosen file is released when the form closes; the
    ''' Nothing check lets it run repeatedly.
    ''' </summary>
    Private Sub CerrarDocumentoAbierto() Handles Me.FormClosed
        If strDocumento IsNot Nothing Then
            strDocumento.Close()
            strDocumento = Nothing
        End If
    End Sub

    Private Function AsignaCodigoDocumento() As String
        Dim CodigoDocumento As String
        ' The code is the highest listed code plus one, padded to two digits. With 01..03 it gives "04".
        Dim Maximo As Integer = 0
        ' Val gives 0 for a non-numeric code, so such items never raise the maximum; an empty list
        ' gives "01", and a maximum of 99 gives "100".
        For Each Item As System.Windows.Forms.ListViewItem In TablaDocumentacion.Items
            If Val(Item.Text) > Maximo Then Maximo = CInt(Val(Item.Text))
        Next
        CodigoDocumento = Format(Maximo + 1, "00")
        AsignaCodigoDocumento = CodigoDocumento
    End Function


    ''' <summary>
    ''' Requires a non-empty path that exists on disk, but the bytes are taken from the stream kept
    ''' in strDocumento and not read again from that path.
    ''' </summary>
    Private Sub btnAñadirDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirDocumento.Click
        Dim docbinario() As Byte
        Dim strdoc As System.IO.FileStream

        If txtPathDocumento.Text = "" Then
            MsgBox("Debe elegir un documento para poder añadirlo", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtPathDocumento.Text) Then
            MsgBox("El documento indicado no existe, indique otro", MsgBoxStyle.Information)
            btnBuscarDocumento.PerformClick()
            Exit Sub
        End If

        ' The name and extension used below also come from the fields set in
        ' AbrirDocumento_FileOk.
        strdoc = strDocumento

        TablaDocumentacion.Items.Add(AsignaCodigoDocumento)
        TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).SubItems.Add(NombreDocumento)
        TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).SubItems.Add(txtDescripcionDocumento.Text)
        ' The layout matches CargarDocumentacion: the extension is in the name sub-item's Tag and
        ' the file bytes are in the item's Tag.
        TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).SubItems(1).Tag = ExtensionDocumento
        ' The upper bound is Length - 1, so a 1500-byte file gives indices 0 to 1499.
        ReDim docbinario(CInt(strdoc.Length - 1))
        TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).Tag = docbinario
        ' The stream is rewound because it stays open and may already have been read when the same
        ' pick is added a second time.
        strdoc.Position = 0
        strdoc.Read(docbinario, 0, CInt(strdoc.Length))

    End Sub

    ''' <summary>
    ''' Removes the item only from the list; this handler runs no SQL.
    ''' </summary>
    Private Sub btnEliminarDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarDocumento.Click
        If TablaDocumentacion.SelectedItems.Count > 0 Then
            If MsgBox("¿Desea eliminar el documento " & TablaDocumentacion.SelectedItems(0).SubItems(0).Text & " ?", vbQuestion + vbYesNo + vbCritical) = vbYes Then
                TablaDocumentacion.Items.RemoveAt(TablaDocumentacion.SelectedItems(0).Index)
            End If
        Else
            MsgBox("Debe seleccionar un documento para poder eliminarlo", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnVerDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerDocumento.Click
        If TablaDocumentacion.SelectedItems.Count > 0 Then
            VerDocumento(TablaDocumentacion.SelectedItems(0).Text)
        Else
            MsgBox("Debe seleccionar un documento para poder visualizarlo")
        End If
    End Sub
    ''' <summary>
    ''' Writes the selected item's bytes to the temp folder under its stored file name, replacing
    ''' any file of that name because of FileMode.Create, and opens it with the program associated
    ''' by the shell; any exception is shown in a message box.
    ''' </summary>
    Private Sub VerDocumento(ByVal NDocumento As String)
        If TablaDocumentacion.SelectedItems.Count > 0 Then
            Dim OutputFilePath As String
            OutputFilePath = TablaDocumentacion.SelectedItems(0).SubItems(1).Text
            Try
                ' GetTempPath ends with a directory separator, so the file name can be appended
                ' directly.
                System.IO.Directory.CreateDirectory(System.IO.Path.GetTempPath)
                Dim docbinario As Byte()
                Dim strdoc As System.IO.FileStream
                docbinario = CType(TablaDocumentacion.SelectedItems(0).Tag, Byte())
                strdoc = New System.IO.FileStream(System.IO.Path.GetTempPath & OutputFilePath, System.IO.FileMode.Create)
                strdoc.Write(docbinario, 0, docbinario.GetLength(0))
                strdoc.Close()
                Dim info As New ProcessStartInfo(System.IO.Path.GetTempPath & OutputFilePath)
                info.UseShellExecute = True
                System.Diagnostics.Process.Start(info)
            Catch ex As Exception
                MsgBox("Error abriendo archivo" + vbNewLine + "Error: " + ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' A double-click reuses the view button, including its no-selection message.
    ''' </summary>
    Private Sub TablaDocumentacion_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablaDocumentacion.DoubleClick
        btnVerDocumento.PerformClick()
    End Sub

    ''' <summary>
    ''' Loads the customer's stored documents into the same layout that btnAñadirDocumento builds,
    ''' with the code as item text, then name and description, the extension in the name sub-item's
    ''' Tag and the bytes in the item's Tag.
    ''' </summary>
    Private Sub CargarDocumentacion(ByVal NCliente As String)
        Dim Dr As DataRow
        Dim Ds As New DataSet
        Dim NReg As Integer
        Dim tamaño As Integer
        Dim miArray As Byte()
        NReg = 0

        TablaDocumentacion.Items.Clear()
        ConsultaSQL("Select Extension, NDocumento, Descripcion, Documento, NombreDocumento from documentacion where NCliente='" & TextoSQL(NCliente) & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                TablaDocumentacion.Items.Add(ExtraeCampo(Dr("NDocumento"), 0, "dd/MM/yy"))
                TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).SubItems.Add(ExtraeCampo(Dr("NombreDocumento"), "", "dd/MM/yy"))
                TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).SubItems.Add(ExtraeCampo(Dr("Descripcion"), "", "dd/MM/yy"))
                TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).SubItems(1).Tag = ExtraeCampo(Dr("Extension"), "", "dd/MM/yy")
                ' The Documento column is cast to a byte array so that VerDocumento can write it
                ' out unchanged.
                miArray = CType(ExtraeCampo(Dr("Documento"), "", "dd/MM/yy"), Byte())
                tamaño = miArray.Length
                TablaDocumentacion.Items(TablaDocumentacion.Items.Count - 1).Tag = miArray
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs after the user confirms a file; the stream it opens stays open in strDocumento until
    ''' CerrarDocumentoAbierto closes it, and the name and extension are kept for
    ''' btnAñadirDocumento.
    ''' </summary>
    Private Sub AbrirDocumento_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AbrirDocumento.FileOk
        Dim openfile As System.IO.FileStream

        openfile = CType(AbrirDocumento.OpenFile(), System.IO.FileStream)

        strDocumento = openfile

        NombreDocumento = System.IO.Path.GetFileName(AbrirDocumento.FileName)
        ExtensionDocumento = System.IO.Path.GetExtension(AbrirDocumento.FileName)
        txtPathDocumento.Text = AbrirDocumento.FileName
    End Sub

#End Region


End Class
