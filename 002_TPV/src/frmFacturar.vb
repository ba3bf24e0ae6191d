' Lists issued invoices from the Facturas table for a date range, narrowed by series, customer and
' invoice code, colours each row by how much of it is paid, and totals the visible rows.
' GeneraTabla rebuilds the list from two queries, the invoices and the paid Vencimientos summed
' per invoice. It reruns when a filter changes, when the form is activated (through Timer1) and
' after dialogs that can change data; Calcular then totals the rows, and Bloquear and
' Tabla_SelectedIndexChanged keep the action buttons and the shared NFactura field in step with
' the selection. The toolbar, the function keys and the context menu all lead to the same action
' methods. Eliminar and CambioNumFactura carry a change through the related tables with separate
' statements, while Archivar moves rows to the Comun.DataBaseTPV2 database inside one transaction.
' The Evento and EventoCombo flags hold GeneraTabla back while the form or the series combo is
' being filled.
Imports System.Data.SqlClient
Public Class frmFacturar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GeneraTabla exits while this is False. Load sets it True only after the dates and series are
    ''' set, so the ValueChanged and SelectedIndexChanged events raised during setup don't run
    ''' queries against half-initialised filters.
    ''' </summary>
    Dim Evento As Boolean = False
    Dim Filtro As String
    ''' <summary>
    ''' Code of the single selected invoice, or "" when no row or several rows are selected.
    ''' CambioNumFactura exits when it is "", and Bloquear clears it.
    ''' </summary>
    Dim NFactura As String
    ''' <summary>
    ''' Set together with NFactura from column 6 (Total) of the selected row, and cleared when the
    ''' selection isn't exactly one row.
    ''' </summary>
    Dim TotalFac As String = ""
    ''' <summary>
    ''' RellenaSeries sets this False while it refills cmbSerie, so cmbSerie_SelectedIndexChanged
    ''' doesn't rebuild the list on every intermediate change.
    ''' </summary>
    Dim EventoCombo As Boolean = True
    ''' <summary>
    ''' GeneraTabla detaches this sorter while it fills the list and attaches it again afterwards.
    ''' Tabla_ColumnClick passes it to OrdenarListView.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter()
    Dim FilaTope As Integer = 0

    ''' <summary>
    ''' Actions are picked by the button's position in the Buttons collection, and indexes 0, 2, 8,
    ''' 11 and 13 have no action. Inserting or moving toolbar buttons therefore changes which action
    ''' each index runs.
    ''' </summary>
    Private Sub BarraFacturar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3
                VerFactura()
            Case 4
                Nueva()
            Case 5
                Eliminar()
            Case 6
                CambioNumFactura()
            Case 7
                Vencimientos()
            Case 9
                Archivar()
            Case 10
                Archivadas()
            Case 12
                SeriesFacturacion()
            Case 14
                Contabilidad()
        End Select
    End Sub

    Private Sub VerFactura()
        ' Needs exactly one selected row. Column 1 of a row always holds the invoice code.
        If Tabla.SelectedItems.Count <> 1 Then _
          MsgBox("Seleccione una factura para poder verla", vbInformation) : Exit Sub

        ' Comun.ConfigTPV.IvaUnico picks which dialog opens. Both dialogs receive the code through
        ' FacturaINI and open as child forms through Comun.MDIGestion.AbrirForm, with the code in
        ' the title.
        If Comun.ConfigTPV.IvaUnico Then
            Dim Nueva As New dlgNuevaFactura
            Nueva.FacturaINI = Tabla.SelectedItems(0).SubItems(1).Text
            Comun.MDIGestion.AbrirForm(Nueva, "Factura Emitida '" & Nueva.FacturaINI & "'")
        Else
            Dim Nueva As New dlgNuevaFacturaDesgloseIVA
            Nueva.FacturaINI = Tabla.SelectedItems(0).SubItems(1).Text
            Comun.MDIGestion.AbrirForm(Nueva, "Factura Emitida '" & Nueva.FacturaINI & "'")
        End If

    End Sub

    ''' <summary>
    ''' Opens the same dialog types as VerFactura but without FacturaINI. The list is not rebuilt
    ''' here; it is regenerated by Timer1 when this form is activated again.
    ''' </summary>
    Private Sub Nueva()
        If Comun.ConfigTPV.IvaUnico Then
            Dim Factura As New dlgNuevaFactura
            Comun.MDIGestion.AbrirForm(Factura, "Nueva Factura Emitida")
        Else
            Dim Factura As New dlgNuevaFacturaDesgloseIVA
            Comun.MDIGestion.AbrirForm(Factura, "Nueva Factura Emitida")
        End If

    End Sub

    Private Sub Eliminar()

        ' Two confirmations are needed, and the second warns that deleting can leave gaps in the
        ' invoice numbering. Nothing changes unless both answers are Yes.
        Dim NoGuardar As MsgBoxResult = _
            MsgBox("¿Desea eliminar las Facturas seleccionadas?", MsgBoxStyle.YesNo)

        If NoGuardar = MsgBoxResult.Yes Then
            Dim NoGuardar2 As MsgBoxResult = _
            MsgBox("La acción de eliminar facturas puede dejar huecos en la facturación" & vbCrLf & _
            "¿Desea eliminar definitivamente las facturas seleccionadas?", MsgBoxStyle.YesNo)
            If NoGuardar2 = MsgBoxResult.Yes Then
                Dim i As Integer
                Dim DtsCabTicket As DataSet

                ' Each selected row is handled by its code in column 1. Every statement goes
                ' through its own EjecutaSQL call, with no transaction opened in this method,
                ' unlike Archivar.
                For i = 0 To Tabla.SelectedItems.Count - 1
                    DtsCabTicket = New DataSet
                    ' Finds tickets that reference the invoice. With none, AñadirStock puts the
                    ' quantities of the invoice's detail lines back into stock. With some, stock
                    ' is left alone and those tickets are unlinked and set to Estado 'P' at the
                    ' end of the loop.
                    ConsultaSQL("SELECT * FROM CabTicket WHERE Factura='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", DtsCabTicket)

                    If DtsCabTicket.Tables(0).Rows.Count <= 0 Then
                        AñadirStock(Tabla.SelectedItems(i).SubItems(1).Text)
                    End If

                    ' AñadirStock and DesmarcarAlbaranes both read DetalleFacturas, so they must
                    ' run before the invoice's detail lines are deleted further down.
                    DesmarcarAlbaranes(Tabla.SelectedItems(i).SubItems(1).Text)
                    EjecutaSQL("DELETE FROM Facturas WHERE Codigo='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    ' Codes starting with "R" form their own series. For any other invoice, column
                    ' 7 (FacRectificativa) may name a linked R invoice, which is deleted with its
                    ' lines. For example, deleting A230100042 whose column 7 holds R230100003
                    ' removes both. For an R invoice, the invoices that point to it through
                    ' FacRectificativa get that field cleared instead.
                    If Mid(Tabla.SelectedItems(i).SubItems(1).Text, 1, 1) <> "R" Then
                        If Tabla.SelectedItems(i).SubItems(7).Text <> "" Then
                            EjecutaSQL("DELETE FROM Facturas WHERE Codigo='" & Literal(Tabla.SelectedItems(i).SubItems(7).Text) & "'", True)
                            EjecutaSQL("DELETE FROM DetalleFacturas WHERE Codigo='" & Literal(Tabla.SelectedItems(i).SubItems(7).Text) & "'", True)
                        End If
                    Else
                        EjecutaSQL("UPDATE Facturas SET FacRectificativa='' WHERE FacRectificativa='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    End If
                    EjecutaSQL("DELETE FROM DetalleFacturas WHERE Codigo='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    EjecutaSQL("DELETE FROM EntregasCuenta WHERE Codigo='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    EjecutaSQL("DELETE FROM Vencimientos WHERE NFactura='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    ' Delivery notes pointing at the invoice are unlinked in the current database
                    ' and, through SQL Server's database..table naming, in the database named by
                    ' Comun.DataBaseTPV2.
                    EjecutaSQL("UPDATE AlbaranesS SET Factura='', Facturado='No' WHERE Factura='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    EjecutaSQL("UPDATE " & Comun.DataBaseTPV2 & "..AlbaranesS SET " & Comun.DataBaseTPV2 & _
                                "..AlbaranesS.Factura='', " & Comun.DataBaseTPV2 & "..AlbaranesS.Facturado='No' WHERE " & Comun.DataBaseTPV2 & _
                                "..AlbaranesS.Factura='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    ' Uses the ticket count read before the deletions, so only invoices that had
                    ' tickets reset them.
                    If DtsCabTicket.Tables(0).Rows.Count > 0 Then
                        EjecutaSQL("UPDATE CabTicket SET Factura='', Estado='P' WHERE Factura='" & Literal(Tabla.SelectedItems(i).SubItems(1).Text) & "'", True)
                    End If
                Next

                Bloquear()

                ' The deleted rows are removed from the view instead of rerunning GeneraTabla.
                ' Index 0 is removed each time because SelectedItems shrinks after every removal,
                ' and Calcular then totals what is left.
                While Tabla.SelectedItems.Count > 0
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                End While
                Calcular()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts back into stock the quantities of every detail line of the invoice. The stock row is
    ''' matched on article, warehouse, size group, size and container, with NULL compared as "".
    ''' When no stock row matches, nothing is added, because no row is inserted.
    ''' </summary>
    Sub AñadirStock(ByVal AñaFactura)
        Dim DtsArtCompuestos As DataSet
        Dim DtsStock As DataSet
        Dim DtsDetalleFacturas As DataSet
        Dim DtsArticulos As New DataSet
        Dim ArticuloComp As Boolean

        ConsultaSQL("select * from DetalleFacturas where codigo='" & Literal(AñaFactura) & "' order by indice ", DtsDetalleFacturas)
        Dim FilaDtsDetalleFac As DataRow
        Dim ArtCompuesto() As String
        Dim Art As String
        Dim CodArt As String
        Dim Canti As String
        Dim ComCantidad As Double

        For Each FilaDtsDetalleFac In DtsDetalleFacturas.Tables(0).Rows
            ConsultaSQL("Select * from articulos where codarticulo='" & Literal(ExtraeCampo(FilaDtsDetalleFac("CodArticulo"), "", "dd/MM/yy")) & "'", DtsArticulos)
            ' Reset for each line, so an article that isn't found in articulos is handled as a
            ' simple one.
            ArticuloComp = False
            If DtsArticulos.Tables(0).Rows.Count > 0 Then
                ArticuloComp = ExtraeCampo(DtsArticulos.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                ' For a compound article, LstCompuesto is a "|"-separated list of "code$quantity"
                ' entries. ArtCompuesto is only assigned when the article row exists, which is the
                ' only case where ArticuloComp can be True.
                ArtCompuesto = ExtraeCampo(DtsArticulos.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
            End If
            If ArticuloComp = False Then
                ConsultaSQL("select * from stock where  codarticulo='" & _
                    Literal(ExtraeCampo(FilaDtsDetalleFac("CodArticulo"), "", "dd/MM/yy")) & "' and codalmacen='" & _
                    Literal(ExtraeCampo(FilaDtsDetalleFac("CodAlmacen"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & _
                    Literal(ExtraeCampo(FilaDtsDetalleFac("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & _
                    Literal(ExtraeCampo(FilaDtsDetalleFac("Talla"), "", "dd/MM/yy")) & "' and isnull(CodEnvase,'')='" & _
                    Literal(ExtraeCampo(FilaDtsDetalleFac("CodEnvase"), "", "dd/MM/yy")) & "' ", DtsStock)
                If DtsStock.Tables(0).Rows.Count > 0 Then
                    ' New quantity = stored quantity + line quantity. Str always writes "." as the
                    ' decimal separator, whatever the regional settings.
                    ComCantidad = ExtraeCampo(DtsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(FilaDtsDetalleFac("Cantidad"), 0, "dd/MM/yy")
                    EjecutaSQL("update stock set cantidad='" & Str(ComCantidad) & "' where  codarticulo='" & _
                         Literal(ExtraeCampo(FilaDtsDetalleFac("CodArticulo"), "", "dd/MM/yy")) & "' and codalmacen='" & _
                         Literal(ExtraeCampo(FilaDtsDetalleFac("CodAlmacen"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & _
                         Literal(ExtraeCampo(FilaDtsDetalleFac("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & _
                         Literal(ExtraeCampo(FilaDtsDetalleFac("Talla"), "", "dd/MM/yy")) & "' and isnull(CodEnvase,'')='" & _
                         Literal(ExtraeCampo(FilaDtsDetalleFac("CodEnvase"), "", "dd/MM/yy")) & "' ", True)
                End If
            Else
                ' Each component gets line quantity × component quantity. For example, a line of 3
                ' units of an article with LstCompuesto "X1$2|X2$1|" adds 6 to X1 and 3 to X2. The
                ' empty entry after the trailing "|" is skipped by the Art <> "" test.
                For Each Art In ArtCompuesto
                    If Art <> "" Then
                        ' An entry with no "$" has no element 1, so the Split(...)(1) lookup fails
                        ' on it.
                        CodArt = Art.Split("$")(0)
                        Canti = Art.Split("$")(1)
                        ConsultaSQL("select * from stock where  codarticulo='" & Literal(CodArt) & "' and codalmacen='" & _
                            Literal(ExtraeCampo(FilaDtsDetalleFac("CodAlmacen"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & _
                            Literal(ExtraeCampo(FilaDtsDetalleFac("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & _
                            Literal(ExtraeCampo(FilaDtsDetalleFac("Talla"), "", "dd/MM/yy")) & "' and isnull(CodEnvase,'')='" & _
                            Literal(ExtraeCampo(FilaDtsDetalleFac("CodEnvase"), "", "dd/MM/yy")) & "' ", DtsStock)
                        If DtsStock.Tables(0).Rows.Count > 0 Then
                            ' Canti is a string, and VB's implicit conversion turns it into a
                            ' number for the multiplication.
                            ComCantidad = ExtraeCampo(DtsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(FilaDtsDetalleFac("Cantidad"), 0, "dd/MM/yy") * Canti
                            EjecutaSQL("update stock set cantidad='" & Str(ComCantidad) & "' where  codarticulo='" & Literal(CodArt) & "' and codalmacen='" & _
                                 Literal(ExtraeCampo(FilaDtsDetalleFac("CodAlmacen"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & _
                                 Literal(ExtraeCampo(FilaDtsDetalleFac("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & _
                                 Literal(ExtraeCampo(FilaDtsDetalleFac("Talla"), "", "dd/MM/yy")) & "' and isnull(CodEnvase,'')='" & _
                                 Literal(ExtraeCampo(FilaDtsDetalleFac("CodEnvase"), "", "dd/MM/yy")) & "' ", True)
                        End If
                    End If
                Next
            End If
            ' Empties the stock dataset before the next detail line reuses it.
            DtsStock.Clear()
        Next
        DtsDetalleFacturas.Clear()
    End Sub

    ''' <summary>
    ''' Unlinks the Albaranes rows named in the invoice's detail lines. Only a Concepto longer than
    ''' 20 characters that starts with "ALBARAN:" counts. Eight characters from position 10 are
    ''' taken (position 9 is skipped) and used only if numeric: "ALBARAN: 00001234 del cliente"
    ''' gives 00001234. This updates Albaranes, while Eliminar clears AlbaranesS separately.
    ''' </summary>
    Private Sub DesmarcarAlbaranes(ByVal DesFactura As String)
        Dim DtsDetalleFacturas As DataSet
        ConsultaSQL("SELECT * FROM DetalleFacturas WHERE Codigo='" & Literal(DesFactura) & "'", DtsDetalleFacturas)
        Dim FilaDtsDetalleFac As DataRow
        Dim ConcepTexto As String

        For Each FilaDtsDetalleFac In DtsDetalleFacturas.Tables(0).Rows
            ConcepTexto = ExtraeCampo(FilaDtsDetalleFac("Concepto"), "", "dd/MM/yy")
            If Len(ConcepTexto) > 20 Then
                If Mid(ConcepTexto, 1, 8) = "ALBARAN:" Then
                    If IsNumeric(Mid(ConcepTexto, 10, 8)) Then
                        EjecutaSQL("UPDATE Albaranes SET Facturado='No',Factura='' WHERE Codigo='" & Literal(Mid(ConcepTexto, 10, 8)) & "'", True)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub CambioNumFactura()

        ' NFactura is empty unless exactly one row is selected, so the SelectedItems(0) reads
        ' below always have a row.
        If NFactura = "" Then Exit Sub

        Dim dlgNumFact As New dlgNumFactura
        dlgNumFact.Owner = Me
        dlgNumFact.lblNumero.Text = NFactura
        dlgNumFact.lblFecha.Text = Tabla.SelectedItems(0).SubItems(4).Text
        ' The 10-character code is split by position into series (1 char), year (2), terminal (2)
        ' and number (5). A230100042 gives series A, year 23, terminal 01 and number 00042.
        dlgNumFact.lblSerie.Text = Mid(NFactura, 1, 1)
        dlgNumFact.lblTerminal.Text = Mid(NFactura, 4, 2)
        For x As Integer = 0 To 99
            dlgNumFact.cmbAño.Items.Add(Format(x, "00"))
        Next
        dlgNumFact.cmbAño.SelectedIndex = 0
        ' FindStringExact returns -1 when the two year characters aren't among 00–99, which leaves
        ' no year selected.
        dlgNumFact.cmbAño.SelectedIndex = dlgNumFact.cmbAño.FindStringExact(Mid(NFactura, 2, 2))
        dlgNumFact.txtNumero.Text = Mid(NFactura, 6, 5)
        dlgNumFact.ShowDialog()
        If dlgNumFact.Aceptar Then
            ' When the dialog returns the same code, only the date changes. Otherwise the code is
            ' renamed in Facturas and in every table that refers to it below.
            If dlgNumFact.NFactura = dlgNumFact.lblNumero.Text Then
                EjecutaSQL("UPDATE Facturas SET Fecha='" & Format(dlgNumFact.dpFecha.Value, "dd/MM/yy") & "' WHERE Codigo='" & Literal(NFactura) & "'", True)
            Else
                EjecutaSQL("UPDATE Facturas SET Codigo='" & Literal(dlgNumFact.NFactura) & "', Fecha='" & Format(dlgNumFact.dpFecha.Value, "dd/MM/yy") & "' WHERE Codigo='" & Literal(NFactura) & "'", True)
                ' For an ordinary invoice, the R invoices that point to it through FacRectificada
                ' are repointed. For an R invoice, the invoices that point to it through
                ' FacRectificativa are repointed.
                If Mid(NFactura, 1, 1) <> "R" Then
                    EjecutaSQL("UPDATE Facturas SET FacRectificada='" & Literal(dlgNumFact.NFactura) & "' WHERE FacRectificada='" & Literal(NFactura) & "'", True)
                Else
                    EjecutaSQL("UPDATE Facturas SET FacRectificativa='" & Literal(dlgNumFact.NFactura) & "' WHERE FacRectificativa='" & Literal(NFactura) & "'", True)
                End If
                EjecutaSQL("UPDATE DetalleFacturas SET Codigo='" & Literal(dlgNumFact.NFactura) & "' WHERE Codigo='" & Literal(NFactura) & "'", True)
                EjecutaSQL("UPDATE EntregasCuenta SET Codigo='" & Literal(dlgNumFact.NFactura) & "' WHERE Codigo='" & Literal(NFactura) & "'", True)
                EjecutaSQL("UPDATE Vencimientos SET NFactura='" & Literal(dlgNumFact.NFactura) & "' WHERE NFactura='" & Literal(NFactura) & "'", True)
                EjecutaSQL("UPDATE AlbaranesS SET Factura='" & Literal(dlgNumFact.NFactura) & "' WHERE Factura='" & Literal(NFactura) & "'", True)
                EjecutaSQL("UPDATE " & Comun.DataBaseTPV2 & "..AlbaranesS SET " & Comun.DataBaseTPV2 & _
                            "..AlbaranesS.Factura='" & Literal(dlgNumFact.NFactura) & "' WHERE " & Comun.DataBaseTPV2 & _
                            "..AlbaranesS.Factura='" & Literal(NFactura) & "'", True)
                EjecutaSQL("UPDATE CabTicket SET Factura='" & Literal(dlgNumFact.NFactura) & "' WHERE Factura='" & Literal(NFactura) & "'", True)
            End If
            ' The row is updated in place, so its colour and its position in the sort order stay
            ' as they were until the next GeneraTabla.
            Tabla.SelectedItems(0).SubItems(1).Text = dlgNumFact.NFactura
            Tabla.SelectedItems(0).SubItems(4).Text = Format(dlgNumFact.dpFecha.Value, "dd/MM/yy")
        End If
        Tabla.Focus()
    End Sub

    ''' <summary>
    ''' A non-empty CodFactura pre-filters the dialog to that invoice. GeneraTabla runs afterwards
    ''' because payments entered there change the paid amounts and row colours.
    ''' </summary>
    Private Sub Vencimientos(Optional ByVal CodFactura As String = "")
        Dim dlgVenc As New dlgVencimientos
        dlgVenc.Owner = Me
        If CodFactura <> "" Then
            dlgVenc.ckFactura.Checked = True
            dlgVenc.txtFactura.Text = CodFactura
        End If
        dlgVenc.ShowDialog()
        GeneraTabla()
    End Sub


    ''' <summary>
    ''' For each selected invoice, copies its Facturas, DetalleFacturas and Vencimientos rows into
    ''' the Comun.DataBaseTPV2 database and deletes them here, all inside one ReadCommitted
    ''' transaction. These are the only tables moved. INSERT ... SELECT * needs the archive tables
    ''' to have the same columns in the same order.
    ''' </summary>
    Sub Archivar()
        Dim Resp As MsgBoxResult = MsgBox("Se van a archivar las facturas seleccionadas." & vbCrLf & "¿Desea continuar? ", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            Dim Comando As SqlCommand = Comun.Conexion.CreateCommand()
            Dim Trans As SqlTransaction = Nothing
            Try
                ' SqlConnection.Open throws if Comun.Conexion is already open. In that case Trans
                ' stays Nothing, no rollback is attempted, and the error message below is shown.
                Comun.Conexion.Open()
                Trans = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
                Comando.Connection = Comun.Conexion
                Comando.Transaction = Trans
                Dim SQLt As String
                Dim I As Integer

                For I = 0 To Tabla.SelectedItems.Count - 1
                    ' Comando is reused for all six statements. Its parameters are cleared and
                    ' rebuilt for each row so that @Codigo holds only that row's code.
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@Codigo", Tabla.SelectedItems(I).SubItems(1).Text)

                    'Facturas
                    SQLt = "INSERT INTO " & Comun.DataBaseTPV2 & "..Facturas " & _
                    "SELECT * From Facturas WHERE Facturas.Codigo=@Codigo"

                    Comando.CommandText = SQLt
                    ' For each table the copy runs before the delete, so the rows exist in the
                    ' archive before they leave this database.
                    Comando.ExecuteNonQuery()

                    SQLt = "DELETE FROM Facturas WHERE Codigo=@Codigo"
                    Comando.CommandText = SQLt
                    Comando.ExecuteNonQuery()

                    'Detalle de Facturas
                    SQLt = "INSERT INTO " & Comun.DataBaseTPV2 & "..DetalleFacturas " & _
                    "SELECT * From DetalleFacturas WHERE Codigo=@Codigo"

                    Comando.CommandText = SQLt
                    Comando.ExecuteNonQuery()

                    SQLt = "DELETE FROM DetalleFacturas WHERE DetalleFacturas.Codigo=@Codigo"
                    Comando.CommandText = SQLt
                    Comando.ExecuteNonQuery()

                    'Vencimientos
                    SQLt = "INSERT INTO " & Comun.DataBaseTPV2 & "..Vencimientos " & _
                    "SELECT * From Vencimientos WHERE Vencimientos.NFactura=@Codigo"

                    Comando.CommandText = SQLt
                    Comando.ExecuteNonQuery()

                    SQLt = "DELETE FROM Vencimientos WHERE Vencimientos.NFactura=@Codigo"
                    Comando.CommandText = SQLt
                    Comando.ExecuteNonQuery()

                Next
                'Todo OK.  Se confirma la transacción
                Trans.Commit()

                ' The rows leave the view only after the commit succeeds. On any failure the list
                ' is left as it was.
                While Tabla.SelectedItems.Count > 0
                    Tabla.Items.Remove(Tabla.SelectedItems(0))
                End While
                Calcular()

            Catch ex As Exception
                ' Algo ha fallado. Deshace la transacción.
                Try
                    ' Rolls back by the name given to BeginTransaction. The inner error message is
                    ' shown only while the transaction still reports a connection, because
                    ' SqlTransaction.Connection is Nothing once the transaction is no longer
                    ' usable.
                    If Not Trans Is Nothing Then Trans.Rollback("Transaccion")
                Catch ex2 As SqlException
                    If Not Trans.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " + ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try

                MsgBox("Ha ocurrido el siguiente error: " + ex.Message & vbCrLf & _
                    "No se han podido archivar las facturas seleccionadas", MsgBoxStyle.Critical)
            Finally
                ' Runs on success and on failure, so the shared connection is always closed again.
                Comun.Conexion.Close()
            End Try
            Tabla.Focus()
        End If
    End Sub

    Private Sub Archivadas()
        Dim dlgArchivados As New frmFacturasArchivadas
        Comun.MDIGestion.AbrirForm(dlgArchivados, "Facturas Emitidas Archivadas")

    End Sub

    Private Sub SeriesFacturacion()
        Dim dlgSerie As New dlgSeriesFacturacion
        dlgSerie.Owner = Me
        ' Series can be added or hidden in the dialog, so RellenaSeries refreshes the combo and
        ' the Nueva button afterwards.
        dlgSerie.ShowDialog()
        RellenaSeries()
    End Sub

    Private Sub frmFacturar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
        ' Setting dpDesde below raises dpDesde_ValueChanged, and this flag stops it from building
        ' the list before the series are loaded.
        Evento = False
        Tabla.ListViewItemSorter = OrdenarFilas
        ' From March onward the list starts on 1 January of the current year. In January and
        ' February it starts two months back, so 15 February gives 15 December of the previous
        ' year. "01/01/" reads the same under either day-month order.
        If Now.Month > 2 Then
            dpDesde.Value = CDate("01/01/" & Now.Year)
        Else
            dpDesde.Value = Now.AddMonths(-2)
        End If
        RellenaSeries()

        ' The single intended first load runs here, after all the filters are set.
        Evento = True
        GeneraTabla()
        Bloquear()

        Dim NotificaVencimint As DataSet = New DataSet

        ' Counts due dates up to today whose Cobrado is NULL or 0. When Comun.SeriesOcultas is
        ' set, only due dates of visible series (IsVis NULL or 1) or of the R series count, the
        ' same rule GeneraTabla uses.
        ConsultaSQL("SELECT Vencimientos.* " & _
        "FROM Vencimientos LEFT OUTER JOIN " & _
        "SeriesFacturacion ON LEFT(Vencimientos.NFactura, 1) = SeriesFacturacion.Serie WHERE " & _
        IIf(Comun.SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Vencimientos.NFactura, 1)='R') AND ", "") & _
        " Fecha<='" & Format(Now, "dd/MM/yy") & "' AND isnull(Cobrado,0) = 0", NotificaVencimint)
        If NotificaVencimint.Tables(0).Rows.Count > 0 Then
            ' The notification's corner image is a 16×16 thumbnail of an icon embedded as a
            ' resource next to this form's type.
            Dim mimap As New Bitmap(Me.GetType(), "Quavoria2.ico")
            Dim thumb As System.Drawing.Image = mimap.GetThumbnailImage(16, 16, Nothing, Nothing)
            NotificationWindow1.CornerImage = CType(thumb, System.Drawing.Image)
            NotificationWindow1.Notify(vbCrLf & vbCrLf & "Hay " & CStr(NotificaVencimint.Tables(0).Rows.Count) & " vencimientos pendientes de cobro")
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the database using the current filters, then reselects the row that
    ''' was selected before, if it is still there.
    ''' </summary>
    Sub GeneraTabla()

        Dim RsFacturas As New DataSet
        Dim RsEntregas As New DataSet

        Dim ImporteA As Double
        Dim Cobrada As Boolean
        Dim SQL As String
        Dim NFact As String
        Dim Filtro As String
        Dim Filtro2 As String
        Dim Importe3 As Double

        Dim Filtro3 As String
        Dim Filtro4 As String
        Dim codigoneto As String = ""

        If Evento = False Then Exit Sub

        If Tabla.SelectedItems.Count > 0 Then
            codigoneto = Tabla.SelectedItems(0).SubItems(1).Text
        Else
            codigoneto = ""
        End If

        Dim Contador As Integer
        Dim NRectificativa As String

        ' The series filter compares the code's first character with the combo text in upper case.
        ' "<Todas>" leaves the series open.
        Select Case cmbSerie.Text
            Case "<Todas>"
                Filtro = " "
            Case Else
                Filtro = " AND left(Facturas.Codigo,1)='" & Literal(UCase(cmbSerie.Text)) & "' "
        End Select

        ' The customer filter applies only when lblCliente holds a name, which
        ' txtCliente_TextChanged sets only for a 5-character code that was looked up.
        If ckCliente.Checked And Len(lblCliente.Text) > 0 Then
            Filtro2 = " AND Facturas.Cliente='" & Replace(txtCliente.Text, "'", "''") & "'"
        Else
            Filtro2 = " "
        End If

        ' The code filter applies only to a complete 10-character code, the length at which
        ' txtFactura_TextChanged triggers a rebuild. Filtro4 applies the same code to the
        ' Vencimientos query.
        If ckFactura.Checked And Len(txtFactura.Text) = 10 Then
            Filtro3 = " AND Facturas.Codigo ='" & Replace(txtFactura.Text, "'", "''") & "'"
            Filtro4 = " AND NFactura ='" & Replace(txtFactura.Text, "'", "''") & "'"
        Else
            Filtro3 = " "
            Filtro4 = " "
        End If


        Tabla.BeginUpdate()
        ' With a sorter attached, Items.Add places new items in sorted order, so Items(Contador)
        ' below would not be the row just added. The sorter is attached again after the loop.
        Tabla.ListViewItemSorter = Nothing
        SQL = "SELECT Facturas.Contabilizado,Facturas.Codigo, Facturas.Cliente,Clientes.Nombre, " & _
                "Facturas.Fecha,Facturas.BaseImponible, " & _
                "Facturas.Total,Facturas.FacRectificativa, " & _
                "Facturas.FacRectificada,Facturas.Cobrada as Cobrada " & _
                "FROM Facturas LEFT OUTER JOIN " & _
                "Clientes ON Facturas.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente LEFT OUTER JOIN " & _
                "SeriesFacturacion ON LEFT(Facturas.Codigo, 1) = SeriesFacturacion.Serie WHERE " & _
                IIf(Comun.SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Facturas.Codigo, 1)='R') AND ", "") & _
                " (Facturas.Fecha BETWEEN '" & _
                Format(Me.dpDesde.Value, "dd/MM/yy") & "' AND '" & _
                Format(Me.dpHasta.Value, "dd/MM/yy") & "') " & _
                Filtro & Filtro2 & Filtro3 & ""
        ConsultaSQL(SQL, RsFacturas)

        ' Sums the paid (Cobrado=1) due dates per invoice from dpDesde onward, with no upper date
        ' limit, and applies the same series visibility and code filters as the invoice query.
        ConsultaSQL("SELECT NFactura,SUM(Total) as Total " & _
        "FROM Vencimientos LEFT OUTER JOIN " & _
        "SeriesFacturacion ON LEFT(Vencimientos.NFactura, 1) = SeriesFacturacion.Serie WHERE " & _
        IIf(Comun.SeriesOcultas, "(ISNULL(SeriesFacturacion.IsVis, 1) = '1' or LEFT(Vencimientos.NFactura, 1)='R') AND ", "") & _
        " Fecha>='" & Format(Me.dpDesde.Value, "dd/MM/yy") & _
        "' " & Filtro4 & " AND Cobrado=1 GROUP BY NFactura", RsEntregas)

        ' NFactura becomes the key so that Rows.Find can look up each invoice. The key is set, and
        ' Find is called, only when the query returned rows.
        If RsEntregas.Tables(0).Rows.Count > 0 Then
            Dim keys(1) As DataColumn
            keys(0) = RsEntregas.Tables(0).Columns(0)
            RsEntregas.Tables(0).PrimaryKey = keys
        End If

        Contador = 0

        Tabla.Items.Clear()
        Importe3 = 0

        ' Columns: 0 contabilizado Si/No, 1 code, 2 customer, 3 name, 4 date, 5 base, 6 total, 7
        ' FacRectificativa, 8 FacRectificada, 9 Cobrada, 10 amount paid. Eliminar, Calcular,
        ' Contabilidad and CambioNumFactura read these positions.
        For Each Fila As DataRow In RsFacturas.Tables(0).Rows
            NFact = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
            ImporteA = ExtraeCampo(Fila.Item(6), 0, "dd/MM/yy")
            Dim Registro(0) As Object
            Dim FilaEntregas As DataRow = Nothing
            If RsEntregas.Tables(0).Rows.Count > 0 Then
                Registro(0) = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                FilaEntregas = RsEntregas.Tables(0).Rows.Find(Registro)
            End If

            ' The amount paid is the sum of the invoice's paid due dates. With none, it is the
            ' full total when Cobrada is "Si", and 0 otherwise.
            If Not FilaEntregas Is Nothing Then
                Importe3 = ExtraeCampo(FilaEntregas("Total"), 0, "dd/MM/yy")
            Else
                Importe3 = IIf(ExtraeCampo(Fila.Item(9), "", "dd/MM/yy") = "Si", ExtraeCampo(Fila.Item(6), 0, "dd/MM/yy"), 0)
            End If

            Cobrada = IIf(ExtraeCampo(Fila.Item("Cobrada"), "", "dd/MM/yy") = "Si", True, False)
            NRectificativa = ExtraeCampo(Fila.Item(7), "", "dd/MM/yy")

            Tabla.Items.Add(IIf(ExtraeCampo(Fila.Item(0), False, "dd/MM/yy"), "Si", "No"))
            Tabla.Items(Contador).SubItems.Add(NFact)
            Tabla.Items(Contador).SubItems.Add(ExtraeCampo(Fila.Item(2), "", "dd/MM/yy"))
            Tabla.Items(Contador).SubItems.Add(ExtraeCampo(Fila.Item(3), "", "dd/MM/yy"))
            Tabla.Items(Contador).SubItems.Add(ExtraeCampo(Fila.Item(4), "", "dd/MM/yy"))
            Tabla.Items(Contador).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(Fila.Item(5), "", "dd/MM/yy"), "0", -1)), "########0.00"))
            Tabla.Items(Contador).SubItems.Add(Format(CDbl(TextoNumerico(ExtraeCampo(Fila.Item(6), "", "dd/MM/yy"), "0", -1)), "########0.00"))
            Tabla.Items(Contador).SubItems.Add(ExtraeCampo(Fila.Item(7), "", "dd/MM/yy"))
            Tabla.Items(Contador).SubItems.Add(ExtraeCampo(Fila.Item(8), "", "dd/MM/yy"))
            Tabla.Items(Contador).SubItems.Add(ExtraeCampo(Fila.Item(9), "No", "dd/MM/yy"))
            Tabla.Items(Contador).SubItems.Add(Format(Importe3, "0.00"))

            ' An ordinary invoice gets one of three colours: fully paid or marked Cobrada, partly
            ' paid, or nothing paid. A total of 100 with 40 paid leaves 60, and 60 < 100, so the
            ' row is partly paid; with 0 paid, 100 < 100 is false and the row counts as unpaid. R
            ' invoices always get a fourth colour.
            If Mid(NFact, 1, 1) <> "R" Then
                If ((ImporteA - Importe3 <= 0) Or Cobrada) Then
                    Tabla.Items(Contador).BackColor = Color.FromArgb(-5177424)
                Else
                    ' ImporteA - Importe3 < ImporteA is the same test as Importe3 > 0.
                    If (ImporteA - Importe3 < ImporteA) Then
                        Tabla.Items(Contador).BackColor = Color.FromArgb(-80)
                    Else
                        Tabla.Items(Contador).BackColor = Color.FromArgb(-20304)
                    End If
                End If
            Else
                Tabla.Items(Contador).BackColor = Color.FromArgb(-5197569)
            End If

            ' Image 22 marks a contabilizado invoice and 21 one that isn't, the same indexes
            ' Contabilidad sets when it toggles the flag.
            If ExtraeCampo(Fila.Item(0), False, "dd/MM/yy") Then
                Tabla.Items(Contador).ImageIndex = 22
            Else
                Tabla.Items(Contador).ImageIndex = 21
            End If

            ' Contador follows Items.Add only because the list was cleared and its sorter
            ' detached, so every row is added at the end.
            Contador = Contador + 1
        Next
        Tabla.ListViewItemSorter = OrdenarFilas

        Tabla.EndUpdate()

        Bloquear()

        ' Only the first row whose code matches the remembered one is selected, focused and
        ' scrolled into view.
        If codigoneto <> "" Then
            For i As Integer = 0 To Tabla.Items.Count - 1
                If Tabla.Items(i).SubItems(1).Text = codigoneto Then
                    Tabla.Items(i).Selected = True
                    Tabla.Items(i).Focused = True
                    Tabla.Items(i).EnsureVisible()
                    Exit For
                End If
            Next
        End If
        Calcular()
        Me.Focus()
        SetFocus2(Tabla)
    End Sub

    ''' <summary>
    ''' Setting txtCliente raises TextChanged, which looks up the name and rebuilds the list for a
    ''' 5-character code. The dialog's name is then written over the label, and an empty NCliente
    ''' from the dialog clears both boxes.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim dlgCli As New dlgBuscarCliente
        dlgCli.Owner = Me
        dlgCli.ShowDialog()
        txtCliente.Text = dlgCli.NCliente
        lblCliente.Text = dlgCli.Nombre
    End Sub

    Private Sub frmFacturar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The form's title-bar control box is hidden again on every resize.
        ControlBox = False
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerie.SelectedIndexChanged
        If EventoCombo = False Then Exit Sub
        GeneraTabla()
    End Sub


    Private Sub frmFacturar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' An Enter key press is marked handled, so the character goes no further, unless the
        ' active control is named txtObservaciones.
        If e.KeyChar = Convert.ToChar(13) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then
                Exit Sub
            End If
            e.Handled = True
        End If

    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        FormatoTextBox(sender, 1)
        ' The list is rebuilt only at exactly 5 characters. A shorter code clears lblCliente,
        ' which turns off GeneraTabla's customer filter at the next rebuild, but no rebuild is
        ' started here.
        If Len(txtCliente.Text) = 5 Then
            lblCliente.Text = LeerNombreCli(txtCliente.Text)
            GeneraTabla()
            txtCliente.Focus()
        Else
            lblCliente.Text = ""
        End If
    End Sub

    Private Sub txtFactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactura.TextChanged
        FormatoTextBox(sender, 56)
        ' Only a full 10-character code starts a rebuild, matching the length that GeneraTabla's
        ' code filter needs.
        If Len(txtFactura.Text) = 10 Then
            GeneraTabla()
            txtFactura.Focus()
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count <= 0 Then
            NFactura = ""
            TotalFac = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = False
            btnCambioNum.Enabled = False
            btnArchivar.Enabled = False
            btnContabilizar.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            NFactura = Tabla.SelectedItems(0).SubItems(1).Text
            TotalFac = Tabla.SelectedItems(0).SubItems(6).Text
            btnVer.Enabled = True
            btnEliminar.Enabled = True
            btnCambioNum.Enabled = True
            btnArchivar.Enabled = True
            btnContabilizar.Enabled = True
        Else
            NFactura = ""
            TotalFac = ""
            btnVer.Enabled = False
            btnEliminar.Enabled = True
            btnCambioNum.Enabled = False
            btnArchivar.Enabled = True
            btnContabilizar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Disables the selection-dependent buttons and clears NFactura, but leaves TotalFac and
    ''' btnNueva as they are.
    ''' </summary>
    Private Sub Bloquear()
        NFactura = ""
        btnVer.Enabled = False
        btnEliminar.Enabled = False
        btnCambioNum.Enabled = False
        btnArchivar.Enabled = False
        btnContabilizar.Enabled = False
    End Sub

    Private Sub RellenaSeries()
        EventoCombo = False
        Dim SQLSilo As String

        ' When Comun.SeriesOcultas is set, series with IsVis = 0 are left out of the combo. "R" is
        ' appended in every case.
        If Comun.SeriesOcultas Then
            SQLSilo = "SELECT Serie FROM SeriesFacturacion WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            SQLSilo = "SELECT Serie FROM SeriesFacturacion ORDER BY Serie"
        End If

        ComboSQL3(SQLSilo, cmbSerie, "<Todas>")
        cmbSerie.Items.Add("R")
        ' "<Todas>" and "R" are always present, so the combo has at least two entries. Nueva is
        ' enabled only when there are more than those two.
        If cmbSerie.Items.Count <= 2 Then
            btnNueva.Enabled = False
        Else
            btnNueva.Enabled = True
        End If
        EventoCombo = True
    End Sub

    ''' <summary>
    ''' An empty code returns "" without a query. When several customers match, the loop leaves the
    ''' last name read.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        Dim RdsClientes As DataSet
        If NCliente = "" Then Return ""
        RdsClientes = New DataSet
        ConsultaSQL("SELECT Nombre FROM Clientes  WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", RdsClientes)
        If RdsClientes.Tables(0).Rows.Count > 0 Then
            For Each Fila As DataRow In RdsClientes.Tables(0).Rows
                LeerNombreCli = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
            Next
        Else
            LeerNombreCli = ""
        End If
    End Function

    Private Function Literal(ByVal Valor As Object) As String
        ' Doubles every single quote so the value can sit inside a '...' SQL literal: O'Neil
        ' becomes O''Neil.
        Return Replace(CStr(Valor), "'", "''")
    End Function


    Private Sub btnBuscarCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnBuscarCliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub frmFacturar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Each function key runs an action only while its button is enabled, so the shortcuts
        ' follow the same selection rules as the toolbar.
        Select Case e.KeyCode
            Case Keys.F2
                If btnVer.Enabled Then
                    VerFactura()
                End If
            Case Keys.F3
                If btnNueva.Enabled Then
                    Nueva()
                End If
            Case Keys.F4
                If btnEliminar.Enabled Then
                    Eliminar()
                End If
            Case Keys.F6
                If btnCambioNum.Enabled Then
                    CambioNumFactura()
                End If
            Case Keys.F7
                If btnArchivar.Enabled Then
                    Archivar()
                End If
            Case Keys.F8
                If btnArchivadas.Enabled Then
                    Archivadas()
                End If
            Case Keys.F9
                If btnSeries.Enabled Then
                    SeriesFacturacion()
                End If
            Case Keys.F10
                If btnVencimientos.Enabled Then
                    Vencimientos()
                End If
            Case Keys.F11
                If btnContabilizar.Enabled Then
                    Contabilidad()
                End If
            Case Keys.Escape
                Me.Close()
            ' Enter is passed to SendEnter except in txtObservaciones and in Tabla, where
            ' Tabla_KeyDown opens the invoice instead.
            Case Keys.Enter
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then
                    Exit Sub
                End If
                SendEnter(Me)
        End Select
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        If Tabla.SelectedItems.Count = 1 Then
            VerFactura()
        End If
    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VerFactura shows a message and stops unless exactly one row is selected.
            VerFactura()
        End If
    End Sub

    ''' <summary>
    ''' Totals only the rows on screen, so the current filters decide what is summed. Pending =
    ''' total − paid: rows with totals 100 and 50 and paid amounts 40 and 50 give a total of 150 and
    ''' 60 pending. R rows are included in the sums.
    ''' </summary>
    Private Sub Calcular()
        Dim i As Integer
        Dim TotalBruto As Double = 0
        Dim TotalNeto As Double = 0
        Dim TotalPendiente As Double = 0
        For i = 0 To Tabla.Items.Count - 1
            TotalBruto = TotalBruto + CDbl(TextoNumerico(Tabla.Items(i).SubItems(5).Text, "0", -1))
            TotalNeto = TotalNeto + CDbl(TextoNumerico(Tabla.Items(i).SubItems(6).Text, "0", -1))
            TotalPendiente = TotalPendiente + CDbl(TextoNumerico(Tabla.Items(i).SubItems(10).Text, "0", -1))
        Next
        lblTotalBruto.Text = Format(TotalBruto, "0.00")
        lblTotalNeto.Text = Format(TotalNeto, "0.00")
        lblPendiente.Text = Format(TotalNeto - TotalPendiente, "0.00")
    End Sub

    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Pads a numeric code to five digits, so "42" becomes "00042". That length makes
        ' TextChanged look up the customer and rebuild the list.
        If IsNumeric(txtCliente.Text) Then
            txtCliente.Text = Format(CInt(txtCliente.Text), "00000")
        End If
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub Contabilidad()
        If Tabla.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        ' The flag is read from the text of column 0 ("Si"/"No"), so the view must match the
        ' database. After the update, the row's text and image are changed in place.
        If Tabla.SelectedItems(0).Text = "No" Then
            If MsgBox("¿Confirma marcar la factura como contabilizada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                EjecutaSQL("UPDATE Facturas SET Contabilizado='1' WHERE Codigo='" & Literal(Tabla.SelectedItems(0).SubItems(1).Text) & "'", True)
                Tabla.SelectedItems(0).Text = "Si"
                Tabla.SelectedItems(0).ImageIndex = 22
            End If
        Else
            If MsgBox("¿Confirma marcar la factura como no contabilizada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                EjecutaSQL("UPDATE Facturas SET Contabilizado='0' where Codigo='" & Literal(Tabla.SelectedItems(0).SubItems(1).Text) & "'", True)
                Tabla.SelectedItems(0).Text = "No"
                Tabla.SelectedItems(0).ImageIndex = 21
            End If
        End If
    End Sub

    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        ' During Load, Evento is still False, so these handlers don't query until setup has
        ' finished.
        GeneraTabla()
        dpDesde.Focus()
    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        GeneraTabla()
        dpHasta.Focus()
    End Sub

    Private Sub ckCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCliente.CheckedChanged
        ' Checking the box only shows the filter panel, and the filter takes effect once the text
        ' is complete. Unchecking hides the panel and rebuilds the list without the filter.
        If ckCliente.Checked Then
            pClientes.Visible = True
        Else
            pClientes.Visible = False
            GeneraTabla()
        End If
    End Sub

    Private Sub ckFactura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFactura.CheckedChanged
        If ckFactura.Checked Then
            pFacturas.Visible = True
        Else
            pFacturas.Visible = False
            GeneraTabla()
        End If
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub

    Private Sub frmFacturar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Starts Timer1 when the form is activated, for example when a child invoice form closes.
        ' The tick then refreshes the list once.
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped first, so each activation causes exactly one GeneraTabla.
        Timer1.Stop()
        Timer1.Enabled = False
        GeneraTabla()
    End Sub

    Private Sub Tabla_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tabla.MouseUp
        Dim MSPos As Point = New Point(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The context menu appears only for a single selection, which its actions assume.
            If Tabla.SelectedItems.Count = 1 Then MenuFactura.Show(Tabla, MSPos)
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVerFactura.Click
        VerFactura()
    End Sub

    Private Sub miVerVencimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVerVencimientos.Click
        If Tabla.SelectedItems.Count > 0 Then
            ' Opens the due dates pre-filtered to the first selected invoice.
            Vencimientos(Tabla.SelectedItems(0).SubItems(1).Text)
        End If
    End Sub

    Private Sub miEliminarFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEliminarFactura.Click
        Eliminar()
    End Sub


    Private Sub miContabilizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miContabilizar.Click
        Contabilidad()
    End Sub

    Private Sub miNumFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNumFactura.Click
        CambioNumFactura()
    End Sub

    Private Sub NotificationWindow1_Closed(ByVal sender As System.Object, ByVal e As VbPowerPack.NotificationClosedEventArgs) Handles NotificationWindow1.Closed
        ' Only a click on the notification opens the due-dates dialog, filtered by date from one
        ' year ago to today with display option index 1. The list is rebuilt once the dialog
        ' closes.
        If e.Reason = VbPowerPack.NotificationClosedReason.Clicked Then
            Dim Importevenciminto As New dlgVencimientos
            Importevenciminto.Owner = Me
            Importevenciminto.ckFecha.Checked = True
            Importevenciminto.dpDesde.Value = Now.AddYears(-1)
            Importevenciminto.dpHasta.Value = Now
            Importevenciminto.cmbMostrar.SelectedIndex = 1
            Importevenciminto.ShowDialog()
            GeneraTabla()
        End If
    End Sub

End Class
