' Lists the delivery notes held on the remote server named in the Configuracion table, and lets
' the user open, import or delete them. GeneraTabla reads the server settings, probes the server
' and refills the Tabla list view inside a fixed date range, with an optional filter on one note
' code. Selecting rows sets NAlbaran and the delete button; the toolbar, the keys and double-click
' lead to VerAlbaran, Eliminar and ImportarPedido. Eliminar moves stock back through DevolverStock
' or DevolverStock2, and only then deletes each note's header and lines. Refreshes come from
' activation, the date pickers, the code box and the checkbox.
Imports System.Data.SqlClient

Partial Public Class frmAlbaranesRemoto
    Dim OrdenarPor As String
    Dim Evento As Boolean = True
    Dim Filtro As String
    Dim FiltroSerie As String
    ''' <summary>
    ''' Code of the one selected note, or "" when no row or several rows are selected. VerAlbaran
    ''' treats "" as a request for a new note.
    ''' </summary>
    Dim NAlbaran As String

    Dim EventoCombo As Boolean = True

    ''' <summary>
    ''' Sorter kept for column-click sorting. GeneraTabla detaches it while filling the list and
    ''' then puts it back.
    ''' </summary>
    Dim OrdenarFilas As New ListViewColumnSorter

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    Private Sub BarraFacturar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFacturar.ButtonClick
        ' Buttons are matched by their position in the toolbar, so adding or reordering buttons
        ' changes which action each one runs.
        Select Case BarraFacturar.Buttons.IndexOf(e.Button)
            Case 1
                Me.Close()
            Case 3 'BOTON VER
                VerAlbaran()
            Case 4 'BOTON ELIMINAR
                Eliminar()
            Case 5
                ImportarPedido()
        End Select
    End Sub

    Private Sub ImportarPedido()
        ' Only the first selected row is imported, even when several are selected. The list is
        ' refreshed afterwards.
        If Tabla.SelectedItems.Count > 0 Then
            If MsgBox("Seguro que desea importar el pedido seleccionado?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                HiloRecepcionDatos.RecepcionNuevosDatos(Tabla.SelectedItems(0).SubItems(1).Text)
                GeneraTabla()
            End If
        End If
    End Sub

    Private Sub VerAlbaran()
        Dim dlgAlbaran As New dlgAlbaranRemoto

        ' With no single selection, a blank editor opens through MDIGestion.AbrirForm as a
        ' non-modal child. An existing note opens modally instead, so the code after ShowDialog
        ' runs only once it closes.
        If NAlbaran = "" Then
            dlgAlbaran.Nuevo = True
            dlgAlbaran.Facturado = False
            MDIGestion.AbrirForm(dlgAlbaran, "Nuevo Albarán Emitido")
        Else
            If Tabla.SelectedItems.Count > 0 Then
                ' Column 5 holds the Facturado value, so the dialog learns whether the note has
                ' been invoiced.
                If Tabla.SelectedItems(0).SubItems(5).Text = "Si" Then
                    dlgAlbaran.Facturado = True
                Else
                    dlgAlbaran.Facturado = False
                End If
            Else
                dlgAlbaran.Facturado = False
            End If
            dlgAlbaran.Nuevo = False
            dlgAlbaran.NAlbaran = NAlbaran
            dlgAlbaran.ShowDialog()
        End If
    End Sub

    Private Sub Eliminar()
        Dim NAlm As String = ""
        Dim TransPaso As Boolean = False
        Dim ActuaTermRemoto As Boolean
        Dim Servidor As String
        Dim BaseDatos As String
        Dim User As String
        Dim Pwd As String
        Dim i As Integer
        Dim DS As New DataSet
        Dim Boton
        ' Reads the switch for remote updates and the remote server credentials before asking the
        ' user anything. If several rows come back, ActuaTermRemoto comes from the last row and
        ' the connection fields from the first.
        ConsultaSQL("SELECT ActuTermFichero,ActuTermRemoto,Servidor,Usuario,Pass,BaseDatos FROM Configuracion", DS)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each Reg As DataRow In DS.Tables(0).Rows
                ActuaTermRemoto = ExtraeCampo(Reg("ActuTermRemoto"), False, "dd/MM/yy")
                Servidor = ExtraeCampo(DS.Tables(0).Rows(0)("Servidor"), "", "dd/MM/yy")
                BaseDatos = ExtraeCampo(DS.Tables(0).Rows(0)("BaseDatos"), "", "dd/MM/yy")
                User = ExtraeCampo(DS.Tables(0).Rows(0)("Usuario"), "", "dd/MM/yy")
                Pwd = ExtraeCampo(DS.Tables(0).Rows(0)("Pass"), "", "dd/MM/yy")
            Next
        End If
        Boton = MsgBox("¿Desea eliminar los albaranes seleccionados?", MsgBoxStyle.YesNo)
        If Boton = MsgBoxResult.Yes Then

            Dim Conexi As SqlConnection

            ' First pass over the whole selection. If any selected note has a value in column 6
            ' (Factura), nothing at all is deleted.
            For i = 0 To Tabla.SelectedItems.Count - 1
                ' The text length is converted to Boolean, so any non-empty invoice number counts
                ' as invoiced.
                If Tabla.SelectedItems(i).SubItems(6).Text.Length Then
                    MsgBox("No se pueden eliminar los albaranes seleccionados." & vbCrLf & _
                    "El albarán '" & Tabla.SelectedItems(i).SubItems(1).Text & "' está facturado", vbExclamation)
                    Exit Sub
                End If
            Next

            ' Second pass, one note at a time. Stock is returned first, then the header and lines
            ' are deleted. When returning stock fails, the loop stops before deleting that note,
            ' and later notes are left as well.
            For i = 0 To Tabla.SelectedItems.Count - 1
                ConsultaSQL("SELECT Transpaso,AlmTerm FROM AlbaranesS WHERE Codigo='" & Replace(Tabla.SelectedItems(i).SubItems(1).Text, "'", "''") & "'", DS)
                If DS.Tables(0).Rows.Count > 0 Then
                    For Each Reg As DataRow In DS.Tables(0).Rows
                        TransPaso = ExtraeCampo(Reg("Transpaso"), False, "dd/MM/yy")
                        NAlm = ExtraeCampo(Reg("AlmTerm"), "", "dd/MM/yy")
                    Next
                Else
                    TransPaso = False
                    NAlm = ""
                End If
                ' A note that has already been transferred gets its stock moved back by
                ' DevolverStock. One that has not is moved by DevolverStock2, but only when remote
                ' updates are enabled. When neither applies, the note is deleted with no stock
                ' change.
                If TransPaso Then   'SI YA SE HA TRANSPASADO
                    If DevolverStock(NAlm, Tabla.SelectedItems(i).SubItems(1).Text) = False Then
                        MsgBox("No se ha podido eliminar el albarán " & Tabla.SelectedItems(i).SubItems(1).Text & "." & vbCrLf & _
                        "Sucedió un error al devolver el stock", vbExclamation)
                        Exit For
                    End If
                ElseIf ActuaTermRemoto Then
                    Dim DS1 As New DataSet, AlbaranServ As String
                    If DevolverStock2(NAlm, Tabla.SelectedItems(i).SubItems(1).Text) = False Then
                        MsgBox("No se ha podido eliminar el albarán " & Tabla.SelectedItems(i).SubItems(1).Text & "." & vbCrLf & _
                        "Sucedió un error al devolver el stock", vbExclamation)
                        Exit For
                    End If
                    ' AlbaranTerm links the local note to its copy on the server. When it is
                    ' empty, no remote update is made.
                    ConsultaSQL("Select AlbaranTerm from albaraness where codigo='" & Replace(Tabla.SelectedItems(i).SubItems(1).Text, "'", "''") & "'", DS1)
                    If DS1.Tables(0).Rows.Count > 0 Then
                        AlbaranServ = ExtraeCampo(DS1.Tables(0).Rows(0)("AlbaranTerm"), "", "dd/MM/yy")
                        If AlbaranServ <> "" Then
                            ' Uses the same connection string layout as GeneraTabla, with a
                            ' 5-second connect timeout, so an unreachable server fails quickly.
                            Conexi = New SqlConnection("workstation id=" & Servidor & ";" & _
                                                         "data source=" & Servidor & ";" & _
                                                         "packet size=4096;user id=" & User & ";pwd=" & Pwd & ";" & _
                                                         "initial catalog=" & BaseDatos & ";Connect Timeout=5;")
                            ' Marks the server copy as not transferred and flagged for deletion,
                            ' instead of deleting it there.
                            EjecutaSQL("Update albaraness set transpaso=0, aeliminar=1 where codigo='" & Replace(AlbaranServ, "'", "''") & "'", Conexi, True, True)
                        End If
                    End If
                End If
                EjecutaSQL("DELETE FROM AlbaranesS WHERE Codigo='" & Replace(Tabla.SelectedItems(i).SubItems(1).Text, "'", "''") & "'", True)
                EjecutaSQL("DELETE FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(Tabla.SelectedItems(i).SubItems(1).Text, "'", "''") & "'", True)
            Next
            ' The deleted rows no longer exist, so the selection state is cleared before the list
            ' is rebuilt.
            Bloquear()
            GeneraTabla()
        End If

    End Sub

    ''' <summary>
    ''' Reverses each line of a note's stock movement inside one transaction on the shared Conexion.
    ''' Stock rows are matched by article, size group, size, colour group and colour, with NULL
    ''' columns compared as ''. Returns True on commit and False after a rollback.
    ''' </summary>
    Private Function DevolverStock2(ByVal AlmDestino As String, ByVal CodAlbaranSal As String) As Boolean
        Dim Cmd As SqlCommand
        Dim Query As String
        Dim DS As New DataSet
        Dim I As Integer
        Dim Cantidad As Double
        Dim Cantidad2 As Double
        Dim Articulo As String
        Dim Almacen As String
        Dim Color As String
        Dim Grupotallas As String
        Dim Talla As String
        Dim GrupoColores As String
        Dim Transaccion As SqlTransaction
        ' The lines are read before the transaction starts, so this read is not part of it.
        ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(CodAlbaranSal, "'", "''") & "'", DS)
        Cmd = Conexion.CreateCommand
        Conexion.Open()
        ' The transaction is named so that Rollback can refer to it by the same name.
        Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        Cmd.Connection = Conexion
        Cmd.Transaction = Transaccion
        Try
            If DS.Tables(0).Rows.Count > 0 Then
                I = 0
                For Each Registro As DataRow In DS.Tables(0).Rows
                    Cantidad2 = ExtraeCampo(Registro("Cantidad"), 0, "dd/MM/yy")
                    ' Example: a line with Cantidad 5 lowers the stock in AlmDestino by 5, and the
                    ' second UPDATE raises the stock in the line's own CodAlmacen by 5.
                    Cantidad = Cantidad2 * -1
                    Articulo = ExtraeCampo(Registro("CodArticulo"), "", "dd/MM/yy")
                    Almacen = ExtraeCampo(Registro("CodAlmacen"), "", "dd/MM/yy")
                    Grupotallas = ExtraeCampo(Registro("GrupoTallas"), "", "dd/MM/yy")
                    Talla = ExtraeCampo(Registro("Talla"), "", "dd/MM/yy")
                    GrupoColores = ExtraeCampo(Registro("GrupoColores"), "", "dd/MM/yy")
                    Color = ExtraeCampo(Registro("Color"), "", "dd/MM/yy")
                    Query = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) " & _
                                 "WHERE CodArticulo=@Articulo AND CodAlmacen=@Almacen" & _
                                " AND isnull(GrupoTallas,'')=@GrupoTallas" & _
                                " AND isnull(Talla,'')=@Talla" & _
                                " AND isnull(GrupoColores,'')=@GrupoColores" & _
                                " AND isnull(Color,'')=@Color"
                    Cmd.CommandText = Query
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
                    Cmd.Parameters.AddWithValue("@Articulo", Articulo)
                    Cmd.Parameters.AddWithValue("@Almacen", AlmDestino)
                    Cmd.Parameters.AddWithValue("@GrupoTallas", Grupotallas)
                    Cmd.Parameters.AddWithValue("@Talla", Talla)
                    Cmd.Parameters.AddWithValue("@GrupoColores", GrupoColores)
                    Cmd.Parameters.AddWithValue("@Color", Color)
                    ' If no Stock row matches, the UPDATE changes zero rows and raises no error,
                    ' so a missing stock row is skipped without notice.
                    Cmd.ExecuteNonQuery()
                    Query = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) " & _
                             "WHERE CodArticulo=@Articulo AND CodAlmacen=@Almacen" & _
                             " AND isnull(GrupoTallas,'')=@GrupoTallas" & _
                            " AND isnull(Talla,'')=@Talla" & _
                            " AND isnull(GrupoColores,'')=@GrupoColores" & _
                            " AND isnull(Color,'')=@Color"
                    Cmd.CommandText = Query
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@Cantidad", Cantidad2)
                    Cmd.Parameters.AddWithValue("@Articulo", Articulo)
                    Cmd.Parameters.AddWithValue("@Almacen", Almacen)
                    Cmd.Parameters.AddWithValue("@GrupoTallas", Grupotallas)
                    Cmd.Parameters.AddWithValue("@Talla", Talla)
                    Cmd.Parameters.AddWithValue("@GrupoColores", GrupoColores)
                    Cmd.Parameters.AddWithValue("@Color", Color)
                    Cmd.ExecuteNonQuery()
                    I += 1
                    ' Update keeps the window painting while each line is updated.
                    Me.Update()
                Next
            End If
            Transaccion.Commit()
            Return True
        Catch ex As Exception
            Try
                Transaccion.Rollback("Transaccion2")
            Catch ex2 As SqlException
                ' The message is shown only while the transaction still has a connection. When the
                ' rollback fails, the function still returns False.
                If Not Transaccion.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            Return False
        Finally
            ' The shared connection is closed on every path, so the next caller can open it again.
            Conexion.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same two-step reversal as DevolverStock2, used for notes that were already transferred.
    ''' Stock rows here are matched by article, size group, size and container code (CodEnvase)
    ''' instead of colour.
    ''' </summary>
    Private Function DevolverStock(ByVal AlmDestino As String, ByVal CodAlbaranSal As String) As Boolean
        Dim Cmd As SqlCommand
        Dim Query As String
        Dim DS As New DataSet
        Dim I As Integer
        Dim Cantidad As Double
        Dim Cantidad2 As Double
        Dim Articulo As String
        Dim Almacen As String
        Dim Grupotallas As String
        Dim Talla As String
        Dim Transaccion As SqlTransaction
        Dim Envase As String
        ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(CodAlbaranSal, "'", "''") & "'", DS)
        Cmd = Conexion.CreateCommand
        Conexion.Open()
        Transaccion = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        Cmd.Connection = Conexion
        Cmd.Transaction = Transaccion
        Try
            If DS.Tables(0).Rows.Count > 0 Then
                I = 0
                For Each Registro As DataRow In DS.Tables(0).Rows
                    Cantidad2 = ExtraeCampo(Registro("Cantidad"), 0, "dd/MM/yy")
                    ' Example: Cantidad 3 subtracts 3 in AlmDestino and then adds 3 back to the
                    ' line's CodAlmacen.
                    Cantidad = Cantidad2 * -1
                    Articulo = ExtraeCampo(Registro("CodArticulo"), "", "dd/MM/yy")
                    Almacen = ExtraeCampo(Registro("CodAlmacen"), "", "dd/MM/yy")
                    Grupotallas = ExtraeCampo(Registro("GrupoTallas"), "", "dd/MM/yy")
                    Talla = ExtraeCampo(Registro("Talla"), "", "dd/MM/yy")
                    Envase = ExtraeCampo(Registro("CodEnvase"), "", "dd/MM/yy")
                    Query = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) " & _
                                 "WHERE CodArticulo=@Articulo AND CodAlmacen=@Almacen" & _
                                 " AND isnull(GrupoTallas,'')=@GrupoTallas" & _
                                " AND isnull(Talla,'')=@Talla" & _
                                 " AND isnull(CodEnvase,'')=@Envase"
                    Cmd.CommandText = Query
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
                    Cmd.Parameters.AddWithValue("@Articulo", Articulo)
                    Cmd.Parameters.AddWithValue("@Almacen", AlmDestino)
                    Cmd.Parameters.AddWithValue("@GrupoTallas", Grupotallas)
                    Cmd.Parameters.AddWithValue("@Talla", Talla)
                    Cmd.Parameters.AddWithValue("@Envase", Envase)
                    Cmd.ExecuteNonQuery()
                    Query = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) " & _
                             "WHERE CodArticulo=@Articulo AND CodAlmacen=@Almacen" & _
                             " AND isnull(GrupoTallas,'')=@GrupoTallas" & _
                             " AND isnull(Talla,'')=@Talla" & _
                             " AND isnull(CodEnvase,'')=@Envase"
                    Cmd.CommandText = Query
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@Cantidad", Cantidad2)
                    Cmd.Parameters.AddWithValue("@Articulo", Articulo)
                    Cmd.Parameters.AddWithValue("@Almacen", Almacen)
                    Cmd.Parameters.AddWithValue("@GrupoTallas", Grupotallas)
                    Cmd.Parameters.AddWithValue("@Talla", Talla)
                    Cmd.Parameters.AddWithValue("@Envase", Envase)
                    Cmd.ExecuteNonQuery()
                    I += 1
                    ' Repaints the form between lines, as in DevolverStock2.
                    Me.Update()
                Next
            End If
            Transaccion.Commit()
            Return True
        Catch ex As Exception
            Try
                Transaccion.Rollback("Transaccion2")
            Catch ex2 As SqlException
                If Not Transaccion.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            Return False
        Finally
            Conexion.Close()
        End Try
    End Function

    Private Sub frmAlbaranes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so the list is up to date after a modal note dialog closes or
        ' after switching MDI children.
        GeneraTabla()
    End Sub

    Private Sub frmAlbaranes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Evento is False while the start date is set, so the ValueChanged refresh that follows
        ' stops after the server probe instead of filling the list.
        Evento = False
        Tabla.ListViewItemSorter = OrdenarFilas
        ' From March on, the range starts on 1 January of the current year. In January and
        ' February it starts two months back, so the end of the previous year is still listed.
        If Now.Month > 2 Then
            dpDesde.Value = CDate("01/01/" & Now.Year)
        Else
            dpDesde.Value = Now.AddMonths(-2)
        End If

        Evento = True
        GeneraTabla()
        Bloquear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the remote server and restores the previous selection. It exits
    ''' without touching the list when Configuracion has no row, the server cannot be reached, or
    ''' Evento is False.
    ''' </summary>
    Public Sub GeneraTabla()
        Dim DS As New DataSet
        Dim Sql As String
        Dim Conn As New SqlConnection(CadenaConexion)

        ' Settings are read through a connection built from CadenaConexion; the list itself is
        ' then read through Conexi.
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", DS, Conn, True)
        Dim BaseDatos As String
        Dim Servidor As String
        If DS.Tables(0).Rows.Count > 0 Then
            Servidor = ExtraeCampo(DS.Tables(0).Rows(0)("Servidor"), "", "dd/MM/yy")
            BaseDatos = ExtraeCampo(DS.Tables(0).Rows(0)("BaseDatos"), "", "dd/MM/yy")
            Dim User As String = ExtraeCampo(DS.Tables(0).Rows(0)("Usuario"), "", "dd/MM/yy")
            Dim Pwd As String = ExtraeCampo(DS.Tables(0).Rows(0)("pass"), "", "dd/MM/yy")


            Dim Conexi As SqlConnection
            ' The remote server is probed once. If the connection fails, the list is left as it is.
            Conexi = New SqlConnection("workstation id=" & Servidor & ";" & _
                                    "data source=" & Servidor & ";" & _
                                    "packet size=4096;user id=" & User & ";pwd=" & Pwd & ";" & _
                                    "initial catalog=" & BaseDatos & ";Connect Timeout=5;")
            Try
                Conexi.Open()
                Conexi.Close()
            Catch ex0 As Threading.ThreadAbortException
            Catch ex As Exception
                Exit Sub
            End Try
            If Evento = False Then
                Exit Sub
            End If

            Dim Fichero As String
            ' Remembers the selected code so the same note can be selected again after the
            ' rebuild.
            If Tabla.SelectedItems.Count > 0 Then
                Fichero = Tabla.SelectedItems(0).SubItems(1).Text
            Else
                Fichero = ""
            End If

            Dim FilterAlb As String
            ' The code filter applies only when the box is ticked and exactly 10 characters have
            ' been typed, the same length that triggers txtAlbaran_TextChanged.
            If ckAlbaran.Checked And Len(txtAlbaran.Text) = 10 Then
                FilterAlb = " AND AlbaranesS.Codigo ='" & Replace(txtAlbaran.Text, "'", "''") & "'"
            Else
                FilterAlb = " "
            End If

            Tabla.BeginUpdate()
            ' Besides speeding up the fill, detaching the sorter keeps Items(I) pointing at the
            ' row just added, since a sorted list could move it.
            Tabla.ListViewItemSorter = Nothing 'ROMPEMOS EL ENLACE CON EL LISTVIEWITEMSORTER PARA AVIAR EL PROCESO

            ' Only untransferred notes are listed. When SeriesOcultas is on, a series with IsVis
            ' other than '1' is hidden. A series with no SeriesAlbaranes row stays visible. The
            ' date strings are dd/MM/yy, so the server must read them day-first. Notes sent by
            ' terminals carry the time, so the last day runs to 23:59:59.
            Sql = " SELECT AlbaranesS.Codigo, AlbaranesS.Cliente, Clientes.Nombre, AlbaranesS.Fecha, AlbaranesS.Facturado, AlbaranesS.Factura, SUM(AlbaranesLineasS.Importe) " & _
                   " FROM AlbaranesS INNER JOIN Clientes ON AlbaranesS.Cliente COLLATE Modern_Spanish_CI_AS = Clientes.NCliente " & _
                   " LEFT OUTER JOIN AlbaranesLineasS ON AlbaranesS.Codigo = AlbaranesLineasS.CodAlbaran " & _
                   " LEFT OUTER JOIN SeriesAlbaranes ON LEFT(AlbaranesS.Codigo, 1) = SeriesAlbaranes.Serie " & _
                   " WHERE 1=1 and Transpaso=0 and " & IIf(SeriesOcultas, "ISNULL(SeriesAlbaranes.IsVis, 1) = '1' AND ", "") & _
                   " (AlbaranesS.Fecha BETWEEN '" & Format(dpDesde.Value, "dd/MM/yy") & "' AND '" & Format(dpHasta.Value, "dd/MM/yy") & " 23:59:59') " & FilterAlb & _
                   " GROUP BY AlbaranesS.Codigo, AlbaranesS.Cliente, Clientes.Nombre, AlbaranesS.Fecha, " & _
                   "AlbaranesS.Facturado, AlbaranesS.Factura"

            ConsultaSQL(Sql, DS, Conexi, True)

            Dim I As Integer = 0
            ' Column layout: item text is the row number, then Codigo, Cliente, Nombre, Fecha,
            ' Facturado, Factura and the summed Importe. VerAlbaran, Eliminar and the selection
            ' handlers rely on these positions.
            Tabla.Items.Clear()
            For Each Reg As DataRow In DS.Tables(0).Rows

                Tabla.Items.Add(I + 1)
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Reg(0), "", "dd/MM/yy"))
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Reg(1), "", "dd/MM/yy"))
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Reg(2), "", "dd/MM/yy"))
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Reg(3), "", "dd/MM/yy"))
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Reg(4), "", "dd/MM/yy"))
                Tabla.Items(I).SubItems.Add(ExtraeCampo(Reg(5), "", "dd/MM/yy"))
                ' A note with no lines gets a NULL sum from the LEFT JOIN, which is shown as 0.00.
                Tabla.Items(I).SubItems.Add(Format(ExtraeCampo(Reg(6), 0, "dd/MM/yy"), "0.00"))
                ' Invoiced notes get a tinted background. The comparison ignores case, so "Si" and
                ' "SI" both match.
                If UCase(ExtraeCampo(Reg(4), "No", "dd/MM/yy")) = "SI" Then
                    Tabla.Items(I).BackColor = Color.FromArgb(&HFFD0FFD0)
                End If

                I += 1
            Next
            ' Clearing the items dropped the selection, so NAlbaran and the delete button are
            ' reset to match.
            Bloquear()

            If Fichero <> "" Then
                For I = 0 To Tabla.Items.Count - 1
                    ' Selecting the row raises Tabla_SelectedIndexChanged, which sets NAlbaran and
                    ' the delete button again.
                    If Tabla.Items(I).SubItems(1).Text = Fichero Then
                        Tabla.Items(I).Selected = True
                        Tabla.Items(I).Focused = True
                        Tabla.Items(I).EnsureVisible()
                        Exit For
                    End If
                Next
            End If

            ' Reattaching the sorter sorts the list again by the last clicked column.
            Tabla.ListViewItemSorter = OrdenarFilas
            Tabla.EndUpdate()
            SetFocus2(Tabla)
        End If

    End Sub
    Private Sub frmAlbaranes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the panel 36 pixels above the form's bottom edge and the list 47 pixels shorter
        ' than the panel. Example: a form 600 high with the panel at top 100 gives a panel of 464
        ' and a list of 417.
        Me.Tabla1.Height = Me.Height - Tabla1.Top - 36
        Me.Tabla.Height = Tabla1.Height - 47
        Me.ControlBox = False
    End Sub

    Private Sub cmbSerie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Refreshes only while EventoCombo is True.
        If EventoCombo = False Then
            Exit Sub
        End If
        GeneraTabla()
    End Sub

    Private Sub frmAlbaranes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is swallowed everywhere except txtObservaciones, which keeps it for multi-line
        ' text.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
            e.Handled = True
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count <= 0 Then
            NAlbaran = ""
            btnEliminar.Enabled = False
        ElseIf Tabla.SelectedItems.Count = 1 Then
            NAlbaran = Tabla.SelectedItems(0).SubItems(1).Text
            btnEliminar.Enabled = True

        Else
            NAlbaran = ""
            btnEliminar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the selection state after the list is rebuilt or rows are deleted, so the delete
    ''' button cannot act on rows that are gone.
    ''' </summary>
    Private Sub Bloquear()
        NAlbaran = ""
        btnEliminar.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns "" for an empty code or an unknown client. If several clients match, the name from
    ''' the last row read is returned.
    ''' </summary>
    Private Function LeerNombreCli(ByVal NCliente As String) As String
        Dim DSCli As New DataSet
        Dim Campo As String
        If NCliente = "" Then
            LeerNombreCli = ""
        Else
            ConsultaSQL("SELECT Nombre FROM Clientes " & _
                         " WHERE NCliente='" & Replace(NCliente, "'", "''") & "'", _
                         DSCli)
            If DSCli.Tables(0).Rows.Count > 0 Then
                For Each Registro As DataRow In DSCli.Tables(0).Rows
                    Campo = ExtraeCampo(Registro(0), "", "dd/MM/yy")
                Next
                LeerNombreCli = Campo
            Else
                LeerNombreCli = ""
            End If
        End If
    End Function


    Private Sub btnBuscarCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub frmAlbaranes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' Each shortcut runs only while its toolbar button is enabled, so the keyboard
                ' follows the same rules as the buttons.
                If btnVer.Enabled Then VerAlbaran()
            Case Keys.F4
                If btnEliminar.Enabled Then Eliminar()
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                ' Enter is left alone in the list, because Tabla_KeyDown uses it to open the note.
                If Me.ActiveControl.Name = "txtObservaciones" Or Me.ActiveControl.Name = "Tabla" Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        ' Needs exactly one selected row. With several selected, NAlbaran is "" and VerAlbaran
        ' would open a blank note.
        If Tabla.SelectedItems.Count = 1 Then VerAlbaran()
    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter And Tabla.SelectedItems.Count = 1 Then VerAlbaran()
    End Sub

    Private Sub txtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub ckAlbaran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAlbaran.CheckedChanged
        ' Ticking only shows the code panel; the list is filtered once 10 characters are typed.
        ' Unticking hides the panel and refreshes at once, so the filter is dropped.
        If ckAlbaran.Checked Then
            pAlbaranes.Visible = True
        Else
            pAlbaranes.Visible = False
            GeneraTabla()
        End If
    End Sub

    Private Sub txtAlbaran_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlbaran.TextChanged
        FormatoTextBox(sender, 56)
        ' Refreshes only at exactly 10 characters. Focus is then given back to the box, because
        ' GeneraTabla ends by calling SetFocus2(Tabla).
        If Len(txtAlbaran.Text) = 10 Then
            GeneraTabla()
            txtAlbaran.Focus()
        End If
    End Sub

    Private Sub dpDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDesde.ValueChanged
        ' Each date change reloads the list, then focus returns to the picker that GeneraTabla
        ' moved it away from.
        GeneraTabla()
        dpDesde.Focus()
    End Sub

    Private Sub dpHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpHasta.ValueChanged
        GeneraTabla()
        dpHasta.Focus()
    End Sub

    Private Sub Tabla_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Tabla.ColumnClick
        ' The shared sorter is passed in, so the sort set here is the one GeneraTabla restores
        ' after each refill.
        OrdenarListView(e.Column, Tabla, OrdenarFilas)
    End Sub
End Class
