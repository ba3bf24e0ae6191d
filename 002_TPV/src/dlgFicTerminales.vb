Imports System.Data.SqlClient
''' <summary>
''' Imports a terminal export file into the database. The file holds either a stock transfer between
''' warehouses or a terminal's sales, each tagged by a header line wrapped in "*#" markers.
''' btnExaminar_Click scans the chosen file for one of the two headers, shows its details and sets
''' ArchivoCorrecto. btnAceptar_Click runs only when that flag is set: it re-reads the file,
''' switches section on each header line and turns every data line into delete-and-insert or
''' stock-update statements. All of those statements run in one SqlTransaction, committed at the end
''' or rolled back on any error or refused check. The Load handler fills the series and warehouse
''' combos that both buttons read.
''' </summary>
Public Class dlgFicTerminales
    ''' <summary>
    ''' Set to True only by btnExaminar_Click, and only when it finds one of the two recognised
    ''' header lines. btnAceptar_Click will not import without it, so a file must be browsed
    ''' successfully before it can be imported.
    ''' </summary>
    Private ArchivoCorrecto As Boolean = False

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Reads the chosen file line by line until the first recognised header. It then takes the next
    ''' two lines as the date and as the destination warehouse or terminal, shows them with the "*#"
    ''' markers removed, adjusts the panels and sets ArchivoCorrecto. Lines before the header are
    ''' skipped, and the scan stops at the first header it matches.
    ''' </summary>
    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        Dim textoArchivo As String

        If AbrirArchivo.ShowDialog = DialogResult.OK Then
            ' An empty FileName after OK is ignored, so the previous path and flag stay as they
            ' were.
            If AbrirArchivo.FileName <> "" Then
                Dim fs As System.IO.FileStream = Nothing
                Dim reader As System.IO.StreamReader = Nothing
                Try
                    fs = New System.IO.FileStream(AbrirArchivo.FileName, System.IO.FileMode.Open)
                    reader = New System.IO.StreamReader(fs)
                    ' Cleared before scanning, so a file without a header does not inherit the
                    ' flag from a file browsed earlier.
                    ArchivoCorrecto = False

                    ' Peek returns -1 at the end of the stream, so a file with no recognised
                    ' header is read to its end and leaves the flag False.
                    While reader.Peek > -1

                        textoArchivo = reader.ReadLine
                        Select Case textoArchivo
                            ' A transfer block is three consecutive lines: header, date,
                            ' destination warehouse. The second and third lines are read here even
                            ' if they are missing, in which case ReadLine gives Nothing.
                            Case "*#ALBARAN DE TRANSPASO*#"
                                lblDetalle.Text = "Tipo de Archivo: Albaran de Transpaso" & vbCrLf
                                '(Fecha)
                                textoArchivo = reader.ReadLine
                                ' Replace strips the "*#" markers, so a line "*#03*#" is shown as
                                ' "03".
                                lblDetalle.Text += "Fecha de Albarán: " & Replace(textoArchivo, "*#", "") & vbCrLf
                                '(Almacen)
                                textoArchivo = reader.ReadLine
                                lblDetalle.Text += "Almacen de Destino: " & Replace(textoArchivo, "*#", "")
                                ' Transfers are stored as an entry note in the selected series, so
                                ' the series panel is shown and the warehouse choice is hidden.
                                PanelAlmacen.Visible = False
                                PanelSeries.Visible = True
                                ArchivoCorrecto = True
                                Exit While
                            ' A sales block has the same three-line shape, with the terminal in
                            ' place of the warehouse. Sales need a warehouse whose stock will be
                            ' reduced, so the warehouse panel is shown instead of the series
                            ' panel.
                            Case "*#VENTAS EN TERMINAL*#"
                                lblDetalle.Text = "Tipo de Archivo: Ventas En Terminal" & vbCrLf
                                '(Fecha)
                                textoArchivo = reader.ReadLine
                                lblDetalle.Text += "Fecha de Creación: " & Replace(textoArchivo, "*#", "") & vbCrLf
                                '(Almacen)
                                textoArchivo = reader.ReadLine
                                lblDetalle.Text += "Terminal: " & Replace(textoArchivo, "*#", "")
                                PanelAlmacen.Visible = True
                                PanelSeries.Visible = False
                                ' Combo items are built as "Codigo - Nombre", so FindString with
                                ' the first two characters of the terminal line picks the
                                ' warehouse whose code starts the same way. For example, "*#03*#"
                                ' gives "03" and selects the first item beginning with "03". When
                                ' there is no match, FindString returns -1, which clears the
                                ' selection.
                                cmbAlmacen.SelectedIndex = cmbAlmacen.FindString(Mid(Replace(textoArchivo, "*#", ""), 1, 2))
                                ' Falls back to the first warehouse when nothing matched. The user
                                ' can still change it, and the import re-checks the choice against
                                ' the terminal.
                                If cmbAlmacen.SelectedIndex < 0 And cmbAlmacen.Items.Count > 0 Then
                                    cmbAlmacen.SelectedIndex = 0
                                End If

                                ArchivoCorrecto = True
                                Exit While
                        End Select
                    End While

                    ' The path is shown even when no header was found. In that case
                    ' ArchivoCorrecto stays False and btnAceptar_Click does nothing.
                    txtRuta.Text = AbrirArchivo.FileName
                Catch ex As Exception
                    ' Open or read errors are only reported. The path text is not updated in that
                    ' case.
                    MsgBox("Sucedió un error abriendo el archivo de datos: " & ex.Message)
                Finally
                    ' Closing the StreamReader also closes the FileStream it wraps, so fs needs no
                    ' separate Close here.
                    If Not reader Is Nothing Then reader.Close()
                End Try
            End If

        End If

    End Sub
    Private Sub lblProgreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' While an import runs this button is disabled, so the dialog cannot be closed in the
        ' middle of an open transaction.
        Close()
    End Sub

    ''' <summary>
    ''' Runs the import in stages. It first loads lookups of earlier terminal notes and current
    ''' stock and computes the next note number. It then opens a transaction and counts the file's
    ''' lines for the progress bar. Finally it reads the file again and dispatches each line by the
    ''' current section. Every write goes through CMD inside the transaction, which is committed
    ''' only after the last line. Any exception, a duplicate transfer or a rejected warehouse check
    ''' rolls everything back.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Both conditions are evaluated, because And does not short-circuit. The path is checked
        ' again here because the import reads it from txtRuta, not from the dialog.
        If System.IO.File.Exists(txtRuta.Text) And ArchivoCorrecto Then
            ' Any answer other than Yes returns before any lookup or database work.
            If MsgBox("Se va a actualizar el terminal con el archivo de datos indicado" & vbCrLf & _
                  "¿Desea continuar?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return

            Dim fs As System.IO.FileStream = Nothing
            Dim reader As System.IO.StreamReader = Nothing
            Dim strDato As String
            Dim Linea As Integer
            Dim CodAlmacenOrigen As String
            Dim Seccion As String = ""
            Dim NumAlbaran As String
            Dim AlmacenSeteado As Boolean = False
            ' CMD is reused for every statement in the import. It is bound to the transaction once
            ' that is opened.
            Dim CMD As SqlClient.SqlCommand = Conexion.CreateCommand()
            ' Starts with one element. The last element is always the empty slot for the next key
            ' to record, so recorded keys occupy indices 0 to Length-2.
            Dim Articulos(0) As Art
            'esta variable es para guardar el numero de linea de Albaranes
            Dim npos As Integer = 1

            ' Filled by the ConsultaSQL call below that looks up the highest note number for the
            ' series and year.
            Dim GrupoConsultaAlbaranes As DataSet
            Dim dsAlbaranes As DataSet
            Dim ActuNumAlbaran As String

            Dim dsStock As DataSet


            ' Lists every note already created from a terminal (non-empty AlbaranTerm) with its
            ' CodAlbaran. The ALBARAN section uses it to refuse importing the same transfer twice.
            ' The list is read once, so notes inserted during this run are not in it.
            ConsultaSQL("SELECT isnull(AlbaranTerm,''),CodAlbaran FROM Albaranes " & _
                        "where isnull(albaranterm,'') <> '' group by isnull(albaranterm,''),CodAlbaran", _
                       dsAlbaranes)
            ' Two-digit year, used as the prefix of note numbers.
            ActuNumAlbaran = Format(Now, "yy")
            ' Finds the highest five-character suffix among this series' notes whose code starts
            ' with the current year prefix. The series is taken from cmbSerie.Text as it is now.
            ConsultaSQL("select max(right(codalbaran,5)) from albaranes WHERE Serie='" & cmbSerie.Text & "' AND LEFT(CodAlbaran,2)='" & ActuNumAlbaran & "'", GrupoConsultaAlbaranes)

            ' The number is the year prefix followed by the next five-digit sequence. For example,
            ' a maximum of "00041" gives CDbl 41 + 1 = 42, and RellenaCar(42, 5, "0") gives
            ' "00042". It is computed once, so every ALBARAN header and line in the file uses this
            ' same number.
            NumAlbaran = ActuNumAlbaran & RellenaCar(CDbl(ExtraeCampo(GrupoConsultaAlbaranes.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy")) + 1, 5, "0")

            ' The primary key is set only when rows exist, and the later Rows.Find is called under
            ' the same row-count condition, because DataRowCollection.Find needs a primary key.
            If dsAlbaranes.Tables(0).Rows.Count > 0 Then
                Dim ClaveAlbaranes(1) As DataColumn
                ' Column 0 is the isnull(AlbaranTerm,'') value, so Find looks up the terminal's
                ' note code.
                ClaveAlbaranes(0) = dsAlbaranes.Tables(0).Columns(0)
                dsAlbaranes.Tables(0).PrimaryKey = ClaveAlbaranes
            End If

            ' A snapshot of existing stock rows. The isnull wrappers make NULL size, group and
            ' container values compare as empty strings, matching the isnull tests in the UPDATE
            ' statements below. Rows with a blank warehouse, or an article code starting with a
            ' space, are left out.
            ConsultaSQL("SELECT DISTINCT CodArticulo,CodAlmacen,isnull(GrupoTallas,'')," & _
                        "isnull(Talla,''),Isnull(CodEnvase,''),Cantidad,CantidadMin,CantidadAnt FROM " & _
                        " Stock WHERE RTRIM(CodAlmacen) <> '' AND Left(CodArticulo,1) <> ' '", dsStock)


            ' The snapshot is keyed so that a stock line can be found with a five-value array in
            ' the order article, warehouse, size group, size, container. The Find calls below fill
            ' their datarow arrays in exactly that order.
            If dsStock.Tables(0).Rows.Count > 0 Then
                Dim Clave(5) As DataColumn
                'La clave principal para la tabla Stock estara compuesta por
                '....CodArticulo, CodAlmacen, GrupoTallas, Talla y CodEnvase
                Clave(0) = dsStock.Tables(0).Columns(0)
                Clave(1) = dsStock.Tables(0).Columns(1)
                Clave(2) = dsStock.Tables(0).Columns(2)
                Clave(3) = dsStock.Tables(0).Columns(3)
                Clave(4) = dsStock.Tables(0).Columns(4)
                dsStock.Tables(0).PrimaryKey = Clave
            End If

            ' The connection is opened only here. It is closed in Finally and also just before
            ' each early Exit Sub.
            Conexion.Open()
            ' The transaction is named "Transaccion", and every Rollback call below uses that
            ' name.
            Dim tr As SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")

            CMD.Connection = Conexion
            ' With the transaction set on CMD, every delete, insert and update below is undone
            ' together if the import does not reach Commit.
            CMD.Transaction = tr
            Try

                ' Disabled so no second import, new browse or close can start while the
                ' transaction is open. Finally turns them back on.
                btnAceptar.Enabled = False
                btnCancelar.Enabled = False
                btnExaminar.Enabled = False

                fs = New System.IO.FileStream(txtRuta.Text, System.IO.FileMode.Open)
                reader = New System.IO.StreamReader(fs)
                Dim ContLinea As Int64 = 0
                ' A first pass counts the lines so the progress bar has a real maximum. For
                ' example, a 250-line file gives Maximum = 250.
                While reader.Peek > -1
                    strDato = reader.ReadLine
                    ContLinea += 1
                End While
                reader.Close()
                fs.Close()

                ' The file is reopened so the second pass starts again at its first line.
                fs = New System.IO.FileStream(txtRuta.Text, System.IO.FileMode.Open)
                reader = New System.IO.StreamReader(fs)

                Barra.Maximum = CInt(ContLinea)
                Barra.Minimum = 0
                Barra.Value = 0
                PanelActualizacion.Visible = True
                ' DoEvents lets the progress panel paint before the long loop starts. The loop
                ' calls it again after every line.
                Application.DoEvents()
                Linea = 1

                ' These variables are declared once outside the loop, so they keep their values
                ' from one data line to the next. A line with fewer fields than its section
                ' expects leaves the trailing variables holding the previous line's values.
                Dim astr() As String, strSql As String
                Dim Encontrado As Boolean, drFila As DataRow
                'Campos de Articulos
                Dim CodArt, Nombre, Descripcion, CodigoFam, Coste, PVP, Beneficio, Impuestos, Precio As String
                Dim Compuesto, LstCompuesto, CodigoBarras, CodigoMarca, RefFab, PVP1, PVP2, PVP3, PrecioActual As String
                Dim Recargo, ImpuestosR, CosteR, CosteGramoArt, PedirCantidad, PedirPrecio, PedirDescripcion As String
                Dim GrupoTallas, UsarTallas, CFondoBoton, CTextoBoton, ACocina, UsarEnvases, IAE, RutaEtiq As String
                Dim TipoEtiq, PasarAWeb, FechaAlta, CostePeso, Peso, UsarPeso, UsarPrecios As String
                'Campos de Familias y Marcas
                Dim CodFamilia, Familia, CodMarca, Marca As String
                'Campos de Codigos de Barras
                Dim CodigoArticulo, CodBarras As String
                'Campos de Precios de Articulos
                Dim CodArticulo, Indice, NProveedor, CodPropio As String
                Dim v_PVP3, v_PVP2, v_PVP1, v_PVP, v_TipoIvaVenta, v_RecargoVenta, v_BaseImpVenta As String
                Dim v_Beneficio, v_BeneficioPor, v_PrecioIvaCompra, v_TipoIvaCompra, v_RecargoCompra As String
                Dim v_BaseImpCompra, v_CosteGramo, v_Peso As String
                'Campos de Albaranes
                Dim Proveedor, FechaAlbaran, AlbaranProv As String
                'Campos de Lineas de Albaran
                Dim strLinea, CodigoBarrasAlb, CodArticuloAlb, CantidadAlb, PrecioAlb, ImporteAlb As String
                Dim GrupoTallasAlb, TallaAlb, CodEnvaseAlb, CostePesoAlb, PesoAlb, UsarPesoAlb, ConceptoAlb As String
                Dim DescuentoAlb, UsarPreciosAlb, IndicePrecios, CodPrecioAlb, BeneficioAlb, PVPAlb As String
                'Campos de Cabecera de Ticket
                Dim NTicket, Total, Cambio, Entrega, Pago, Tarjeta, Fecha_Hora, Cliente, Detallado, Contabilizado As String
                Dim CodVendedor, CodMesa, NomMesa, MesasGrupo, CodCajon, Estado, Factura, Cobrado, Pendiente As String
                Dim FechaCobro, Descuento, TotalSinDescuento, NTicketOriginal As String
                'Campos de Lineas de Ticket
                Dim NTicketTic, IndiceTic, Cantidad, Concepto, PVPTic, PVPDto, CodArticuloTic, Cobrar As String
                Dim GrupoTallasTic, Talla, CodEnvase, EnCocina, CodPrecio As String
                'Campos de Movimientos
                Dim Operacion, NTicketMov, ConceptoMov, Fecha, Saldo, CodVendedorMov, CodTerminal, Caja As String
                Dim CodCajonMov, EstadoMov, CobradoMov, PendienteMov, ContabilizadoMov, PagoMov, TarjetaMov As String

                ' Main pass. An exact header match changes Seccion. Any other line is parsed
                ' according to the current Seccion, and lines before the first section header are
                ' ignored.
                While reader.Peek > -1
                    strDato = reader.ReadLine
                    Select Case strDato
                        ' Consumes the transfer's date and warehouse lines and shows them again as
                        ' in the browse step. The data lines that follow belong to the ALBARAN and
                        ' ALBARANLINEAS sections.
                        Case "*#ALBARAN DE TRANSPASO*#"
                            Seccion = "*#ALBARAN DE TRANSPASO*#"
                            lblDetalle.Text = "Tipo de Archivo: Albaran de Transpaso" & vbCrLf
                            '(Fecha)
                            strDato = reader.ReadLine
                            lblDetalle.Text += "Fecha de Albarán: " & Replace(strDato, "*#", "") & vbCrLf
                            '(Almacen)
                            strDato = reader.ReadLine
                            lblDetalle.Text += "Almacen de Destino: " & Replace(strDato, "*#", "")
                            PanelAlmacen.Visible = False
                        ' Consumes the sales date and terminal lines. The warehouse choice is
                        ' validated here, before any ticket data is written, because ticket stock
                        ' changes depend on it.
                        Case "*#VENTAS EN TERMINAL*#"
                            Seccion = "*#VENTAS EN TERMINAL*#"
                            lblDetalle.Text = "Tipo de Archivo: Ventas En Terminal" & vbCrLf
                            '(Fecha)
                            strDato = reader.ReadLine
                            lblDetalle.Text += "Fecha de Creación: " & Replace(strDato, "*#", "") & vbCrLf
                            '(Almacen)
                            strDato = reader.ReadLine
                            lblDetalle.Text += "Terminal: " & Replace(strDato, "*#", "")
                            PanelAlmacen.Visible = True
                            ' With no warehouses at all, the work so far is rolled back and the
                            ' import stops. Exit Sub inside Try still runs Finally, which closes
                            ' the reader and stream and re-enables the buttons.
                            If cmbAlmacen.Items.Count <= 0 Then
                                Try
                                    ' A rollback failure is reported only while tr.Connection is
                                    ' not Nothing. After a completed commit or rollback,
                                    ' SqlTransaction.Connection becomes Nothing, so a failure then
                                    ' has nothing left to undo.
                                    tr.Rollback("Transaccion")
                                Catch ex1 As SqlException
                                    If Not tr.Connection Is Nothing Then
                                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex1.Message, MsgBoxStyle.Critical)
                                    End If
                                End Try
                                MsgBox("No existe un almacen al que importar las ventas." & vbCrLf & "No se realizado la importacion de las ventas", MsgBoxStyle.Information)
                                Conexion.Close()
                                Exit Sub
                            ElseIf cmbAlmacen.SelectedIndex < 0 Then
                                Try
                                    tr.Rollback("Transaccion")
                                Catch ex2 As SqlException
                                    If Not tr.Connection Is Nothing Then
                                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                                    End If
                                End Try
                                MsgBox("No se ha indicado el almacen correspondiente a las ventas." & vbCrLf & "No se realizado la importacion de las ventas", MsgBoxStyle.Information)
                                Conexion.Close()
                                Exit Sub
                            ElseIf Mid(cmbAlmacen.Text, 1, 2) <> Mid(Replace(strDato, "*#", ""), 1, 2) Then
                                If MsgBox("El almacen indicado no corresponde al terminal de venta." & vbCrLf & "¿Desea continuar con la importación?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                    Try
                                        tr.Rollback("Transaccion")
                                    Catch ex3 As SqlException
                                        If Not tr.Connection Is Nothing Then
                                            MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex3.Message, MsgBoxStyle.Critical)
                                        End If
                                    End Try
                                    Conexion.Close()
                                    Exit Sub
                                End If
                            End If
                            ' Ticket stock changes are applied to this warehouse. It relies on
                            ' warehouse codes being two characters long, as in the "Codigo -
                            ' Nombre" items.
                            CodAlmacenOrigen = Mid(cmbAlmacen.Text, 1, 2)

                        ' The following header lines only switch the section, and the data lines
                        ' after each header are handled in the Case Else below.
                        Case "*#ARTICULOS*#"
                            Seccion = "*#ARTICULOS*#"
                        Case "*#FAMILIAS*#"
                            Seccion = "*#FAMILIAS*#"
                        Case "*#MARCAS*#"
                            Seccion = "*#MARCAS*#"
                        Case "*#CODIGOSBARRAS*#"
                            Seccion = "*#CODIGOSBARRAS*#"
                        Case "*#PRECIOSARTICULOS*#"
                            Seccion = "*#PRECIOSARTICULOS*#"
                        Case "*#ALBARAN*#"
                            Seccion = "*#ALBARAN*#"
                        Case "*#ALBARANLINEAS*#"
                            Seccion = "*#ALBARANLINEAS*#"
                        Case "*#CABTICKET*#"
                            Seccion = "*#CABTICKET*#"
                        Case "*#TICKETS*#"
                            Seccion = "*#TICKETS*#"
                        Case "*#MOVIMIENTOS*#"
                            Seccion = "*#MOVIMIENTOS*#"
                        Case Else
                            ' si Seccion esta en blanco no se hace nada, es un
                            ' resto que no se ha usado
                            Select Case Seccion
                                Case "*#ARTICULOS*#"
                                    ' Fields are separated by the character with code 172. Each
                                    ' field then has its single quotes removed, because every
                                    ' value is concatenated inside '...' literals in the SQL text.
                                    astr = strDato.Split(ChrW(172))
                                    ' NumCampo is the field's position in the line. Positions
                                    ' without a Case, such as 4, 26 or anything past 41, are read
                                    ' but not stored.
                                    Dim NumCampo As Integer = 0
                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                CodArt = str 'Codigo (PK)
                                            Case 1
                                                Nombre = str  'Nombre
                                            Case 2
                                                Descripcion = str 'Descripcion
                                            Case 3
                                                CodigoFam = str 'Codigo de la Familia
                                            Case 4
                                                'No se usa
                                            Case 5
                                                Coste = str 'Coste  
                                            Case 6
                                                PVP = str 'Precio de venta al publico
                                            Case 7
                                                Beneficio = str   'Porcentaje Beneficio
                                            Case 8
                                                Impuestos = str 'Impuesto
                                            Case 9
                                                Precio = str 'Precio actual
                                            Case 10
                                                Compuesto = str
                                            Case 11
                                                LstCompuesto = str 'Si es lista de compuestos
                                            Case 12
                                                CodigoBarras = str 'Codigo de Barras
                                            Case 13
                                                CodigoMarca = str 'Codigo de la Marca
                                            Case 14
                                                RefFab = str 'Referencia de Fabricante
                                            Case 15
                                                PVP1 = str 'Numero porcentaje 1
                                            Case 16
                                                PVP2 = str 'Numero porcentaje 2
                                            Case 17
                                                PVP3 = str 'Numero porcentaje 3
                                            Case 18
                                                PrecioActual = str 'Precio actual
                                            Case 19
                                                Recargo = str
                                            Case 20
                                                ImpuestosR = str
                                            Case 21
                                                CosteR = str
                                            Case 22
                                                CosteGramoArt = str
                                            Case 23
                                                PedirCantidad = str
                                            Case 24
                                                PedirPrecio = str
                                            Case 25
                                                PedirDescripcion = str
                                            Case 26
                                                'No se usa
                                            Case 27
                                                GrupoTallas = str
                                            Case 28
                                                UsarTallas = str
                                            Case 29
                                                CFondoBoton = str
                                            Case 30
                                                CTextoBoton = str
                                            Case 31
                                                UsarEnvases = str
                                            Case 32
                                                ACocina = str
                                            Case 33
                                                IAE = str
                                            Case 34
                                                RutaEtiq = str
                                            Case 35
                                                TipoEtiq = str
                                            Case 36
                                                PasarAWeb = str
                                            Case 37
                                                FechaAlta = str
                                            Case 38
                                                CostePeso = str
                                            Case 39
                                                Peso = str
                                            Case 40
                                                UsarPeso = str
                                            Case 41
                                                UsarPrecios = str
                                        End Select
                                        NumCampo += 1

                                    Next
                                    'actualizar el articulo si existe, y si no se inserta
                                    If CodArt <> "" Then
                                    ' Deleting the article and inserting it again replaces the
                                    ' whole row. Columns the file does not carry, Observaciones
                                    ' and Detalle, are written as empty strings. Lines with an
                                    ' empty code are skipped.
                                    strSql = "delete from articulos where CodArticulo='" & CodArt & "'"
                                    CMD.CommandText = strSql
                                    CMD.ExecuteNonQuery()

                                    ' Numeric fields have their comma replaced by a period, so
                                    ' "12,50" is written as '12.50'. Every value, numeric or not,
                                    ' is sent as a quoted string.
                                    strSql = "INSERT INTO Articulos(CodArticulo,Nombre,Descripcion,CodigoFam" & _
                                                ",Observaciones,Coste,PVP,Beneficio,Impuestos" & _
                                                ",Precio,Compuesto,LstCompuesto,CodigoBarras,CodigoMarca" & _
                                                ",RefFab,PVP1,PVP2,PVP3,PrecioActual" & _
                                                ",Recargo,ImpuestosR,CosteR,CostePeso" & _
                                                ",Peso,PedirCantidad,PedirPrecio,PedirDescripcion" & _
                                                ",Detalle,GrupoTallas,UsarTallas,CFondoBoton,CTextoBoton" & _
                                                ",ACocina,UsarEnvases,UsarPeso,UsarPrecios,IAE" & _
                                                ",RutaEtiq,TipoEtiq,PasarAWeb,FechaAlta)" & _
                                            " VALUES('" & _
                                                CodArt & "','" & _
                                                Nombre & "','" & _
                                                Descripcion & "','" & _
                                                CodigoFam & "','','" & _
                                                Replace(Coste, ",", ".") & "','" & _
                                                Replace(PVP, ",", ".") & "','" & _
                                                Replace(Beneficio, ",", ".") & "','" & _
                                                Replace(Impuestos, ",", ".") & "','" & _
                                                Replace(Precio, ",", ".") & "','" & _
                                                Compuesto & "','" & _
                                                LstCompuesto & "','" & _
                                                CodigoBarras & "','" & _
                                                CodigoMarca & "','" & _
                                                RefFab & "','" & _
                                                Replace(PVP1, ",", ".") & "','" & _
                                                Replace(PVP2, ",", ".") & "','" & _
                                                Replace(PVP3, ",", ".") & "','" & _
                                                Replace(PrecioActual, ",", ".") & "','" & _
                                                Replace(Recargo, ",", ".") & "','" & _
                                                Replace(ImpuestosR, ",", ".") & "','" & _
                                                Replace(CosteR, ",", ".") & "','" & _
                                                Replace(CostePeso, ",", ".") & "','" & _
                                                Replace(Peso, ",", ".") & "','" & _
                                                PedirCantidad & "','" & _
                                                PedirPrecio & "','" & _
                                                PedirDescripcion & "','','" & _
                                                GrupoTallas & "','" & _
                                                UsarTallas & "','" & _
                                                CFondoBoton & "','" & _
                                                CTextoBoton & "','" & _
                                                ACocina & "','" & _
                                                UsarEnvases & "','" & _
                                                UsarPeso & "','" & _
                                                UsarPrecios & "','" & _
                                                IAE & "','" & _
                                                RutaEtiq & "','" & _
                                                TipoEtiq & "','" & _
                                                PasarAWeb & "','" & _
                                                FechaAlta & "')"
                                    ' Executed inside the transaction, so a failure here, such as
                                    ' a value the column cannot take, lands in the Catch and rolls
                                    ' back the whole file.
                                    CMD.CommandText = strSql
                                    CMD.ExecuteNonQuery()
                                    End If

                                Case "*#FAMILIAS*#"
                                    ' Family lines carry code and name. A third field is ignored.
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                CodFamilia = str
                                            Case 1
                                                Familia = str
                                            Case 2
                                                'No hacer nada
                                        End Select
                                        NumCampo += 1

                                    Next
                                    'actualizar la familia si existe, y si no se inserta
                                    If CodFamilia <> "" Then
                                        ' A family is replaced by code: delete, then insert. Lines
                                        ' without a code are skipped.
                                        strSql = "delete from Familias where Codigo='" & CodFamilia & "'"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        strSql = "INSERT INTO Familias(Codigo,Familia) VALUES('" & CodFamilia & "','" & Familia & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()
                                    End If

                                Case "*#MARCAS*#"
                                    ' Brand lines follow the same code-and-name layout as
                                    ' families.
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        str = Replace(str, "'", "")

                                        Select Case NumCampo
                                            Case 0
                                                CodMarca = str
                                            Case 1
                                                Marca = str
                                            Case 2
                                                'No hacer nada
                                        End Select
                                        NumCampo += 1

                                    Next
                                    'actualizar la marca si existe, y si no se inserta
                                    If CodMarca <> "" Then
                                        ' A brand is replaced by code, the same way as a family.
                                        strSql = "delete from Marcas where Codigo='" & CodMarca & "'"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        strSql = "INSERT INTO Marcas(Codigo,Marca) VALUES('" & CodMarca & "','" & Marca & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()
                                    End If

                                Case "*#CODIGOSBARRAS*#"
                                    ' Barcode lines hold an article code and one barcode.
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0
                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                CodigoArticulo = str
                                            Case 1
                                                CodBarras = str
                                            Case 2
                                                'No hacer nada
                                        End Select
                                        NumCampo += 1
                                    Next
                                    'actualizar el codigo de barras si existe, y si no se inserta
                                    If CodigoArticulo <> "" Then
                                        ' Only the exact article-and-barcode pair is deleted
                                        ' before inserting, so importing the same pair twice does
                                        ' not duplicate it, and the article's other barcodes are
                                        ' kept.
                                        strSql = "delete from CodigosBarras where CodArticulo='" & CodigoArticulo & _
                                        "' AND CodigoBarras='" & CodBarras & "'"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        strSql = "INSERT INTO CodigosBarras(CodArticulo,CodigoBarras) " & _
                                                 "VALUES('" & CodigoArticulo & "','" & CodBarras & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()
                                    End If

                                Case "*#PRECIOSARTICULOS*#"
                                    astr = strDato.Split(ChrW(172))
                                    ' Price lines hold nineteen fields. Most are amounts that get
                                    ' the same comma-to-period replacement as articles.
                                    Dim NumCampo As Integer = 0
                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                CodArticulo = str
                                            Case 1
                                                Indice = str
                                            Case 2
                                                NProveedor = str
                                            Case 3
                                                CodPropio = str
                                            Case 4
                                                v_PVP3 = str
                                            Case 5
                                                v_PVP2 = str
                                            Case 6
                                                v_PVP1 = str
                                            Case 7
                                                v_PVP = str
                                            Case 8
                                                v_TipoIvaVenta = str
                                            Case 9
                                                v_RecargoVenta = str
                                            Case 10
                                                v_BaseImpVenta = str
                                            Case 11
                                                v_Beneficio = str
                                            Case 12
                                                v_BeneficioPor = str
                                            Case 13
                                                v_PrecioIvaCompra = str
                                            Case 14
                                                v_TipoIvaCompra = str
                                            Case 15
                                                v_RecargoCompra = str
                                            Case 16
                                                v_BaseImpCompra = str
                                            Case 17
                                                v_CosteGramo = str
                                            Case 18
                                                v_Peso = str
                                        End Select
                                        NumCampo += 1
                                    Next
                                    'actualizar el precio del articulo si existe, y si no se inserta
                                    If CodArticulo <> "" Then
                                        ' A price row is identified by article plus CodPropio, so
                                        ' it is replaced only when both match.
                                        strSql = "delete from PreciosArticulos where CodArticulo='" & CodArticulo & _
                                        "' AND CodPropio='" & CodPropio & "'"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        strSql = "INSERT INTO PreciosArticulos(CodArticulo,Indice,NProveedor" & _
                                                    ",CodPropio,PVP3,PVP2,PVP1,PVP" & _
                                                    ",TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio" & _
                                                    ",BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra" & _
                                                    ",BaseImpCompra,CosteGramo,Peso)" & _
                                                " VALUES('" & _
                                                CodArticulo & "','" & _
                                                Replace(Indice, ",", ".") & "','" & _
                                                NProveedor & "','" & CodPropio & "','" & _
                                                Replace(v_PVP3, ",", ".") & "','" & Replace(v_PVP2, ",", ".") & "','" & _
                                                Replace(v_PVP1, ",", ".") & "','" & Replace(v_PVP, ",", ".") & "','" & _
                                                Replace(v_TipoIvaVenta, ",", ".") & "','" & Replace(v_RecargoVenta, ",", ".") & "','" & _
                                                Replace(v_BaseImpVenta, ",", ".") & "','" & Replace(v_Beneficio, ",", ".") & "','" & _
                                                Replace(v_BeneficioPor, ",", ".") & "','" & Replace(v_PrecioIvaCompra, ",", ".") & "','" & _
                                                Replace(v_TipoIvaCompra, ",", ".") & "','" & Replace(v_RecargoCompra, ",", ".") & "','" & _
                                                Replace(v_BaseImpCompra, ",", ".") & "','" & Replace(v_CosteGramo, ",", ".") & "','" & _
                                                Replace(v_Peso, ",", ".") & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()
                                    End If

                                Case "*#ALBARAN*#"
                                    ' Only the fields at positions 1, 2 and 5 are stored from a
                                    ' transfer header line. The note itself is always written with
                                    ' provider '00000'.
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                '0;Serie
                                            Case 1
                                                Proveedor = str
                                            Case 2
                                                '2; Fecha año/mes/dia
                                                FechaAlbaran = str
                                            Case 3
                                                '3; OBSERVACIONES
                                            Case 4
                                                '4;ALBARAN
                                            Case 5
                                                AlbaranProv = str
                                        End Select
                                        NumCampo += 1

                                    Next
                                    'INSERCION DE ALBARAN DE TRANSPASO
                                    If AlbaranProv <> "" Then
                                        ' Reset before the lookup so a previous line's match
                                        ' cannot carry over.
                                        drFila = Nothing

                                        If dsAlbaranes.Tables(0).Rows.Count > 0 Then
                                            Dim cla(0) As Object
                                            cla(0) = AlbaranProv
                                            ' Looks the terminal's note code up among notes
                                            ' already created from a terminal.
                                            drFila = dsAlbaranes.Tables(0).Rows.Find(cla)
                                        Else
                                            drFila = Nothing
                                        End If

                                        ' Not imported before: the header is inserted with the
                                        ' selected series and the precomputed NumAlbaran. The
                                        ' terminal's code is stored in AlbaranTerm, so the
                                        ' dsAlbaranes query of a later import finds it and refuses
                                        ' a repeat. The date is written exactly as it appears in
                                        ' the file.
                                        If drFila Is Nothing Then
                                            strSql = "INSERT INTO Albaranes(Serie,CodAlbaran" & _
                                                    ",AlbaranProveedor,CodProveedor,Fecha" & _
                                                    ",Observaciones,Factura,AlbaranTerm)" & _
                                                    " VALUES('" & _
                                                    cmbSerie.Text & "','" & NumAlbaran & "','" & AlbaranProv & "','00000','" & FechaAlbaran & _
                                                    "','','','" & AlbaranProv & "')"
                                            CMD.CommandText = strSql
                                            CMD.ExecuteNonQuery()
                                            AlmacenSeteado = False

                                            'creamos un proveedor 00000 para los transpasos de almacenes
                                            strSql = "delete from Proveedores where NProveedor='00000'"
                                            CMD.CommandText = strSql
                                            CMD.ExecuteNonQuery()

                                            strSql = "INSERT INTO Proveedores(NProveedor,CIF,Nombre) VALUES('00000','','TRANSPASO DE ALMACENES')"
                                            CMD.CommandText = strSql
                                            CMD.ExecuteNonQuery()
                                        Else
                                            Try
                                                tr.Rollback("Transaccion")
                                            Catch ex6 As SqlException
                                                If Not tr.Connection Is Nothing Then
                                                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex6.Message, MsgBoxStyle.Critical)
                                                End If
                                            End Try
                                            MsgBox("El Albaran de transpaso '" & AlbaranProv _
                                                    & "' ya ha sido introducido en el albarán de entrada '" _
                                                    & ExtraeCampo(drFila(1), "", "dd/MM/yy") & "'." _
                                                    & vbCrLf & "No se realizado el transpaso", MsgBoxStyle.Information)
                                            Conexion.Close()
                                            Exit Sub
                                        End If
                                    End If

                                Case "*#ALBARANLINEAS*#"
                                    ' Note lines are numbered from npos, and their stock goes to
                                    ' AlmacenDefecto, not to the warehouse field in the file.
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        ' Computed inside the field loop, but npos does not change
                                        ' within a line, so every field sees the same value. For
                                        ' example, npos 7 gives "007".
                                        strLinea = Format(npos, "000")
                                        str = Replace(str, "'", "")

                                        Select Case NumCampo
                                            Case 0
                                                CodigoBarrasAlb = str       'CodigoBarras
                                            Case 1
                                                CodArticuloAlb = str        'Codigo Articulo
                                            Case 2
                                                CantidadAlb = str           'Cantidad
                                            Case 3
                                                'Codigo Almacen: no se usa, las lineas van a AlmacenDefecto
                                            Case 4
                                                PrecioAlb = str             'Precio
                                            Case 5
                                                ImporteAlb = str            'Importe
                                            Case 6
                                                'No se usa
                                            Case 7
                                                GrupoTallasAlb = str        'GrupoTallas
                                            Case 8
                                                TallaAlb = str              'Talla
                                            Case 9
                                                CodEnvaseAlb = str          'CodEnvase
                                            Case 10
                                                CostePesoAlb = str          'CostePeso
                                            Case 11
                                                PesoAlb = str               'Peso
                                            Case 12
                                                UsarPesoAlb = str           'UsarPeso
                                            Case 13
                                                ConceptoAlb = str           'Concepto
                                            Case 14
                                                DescuentoAlb = str          'Descuento
                                            Case 15
                                                UsarPreciosAlb = str        'UsarPrecios
                                            Case 16
                                                IndicePrecios = str         'IndicePrecios
                                            Case 17
                                                CodPrecioAlb = str          'CodPrecio
                                            Case 18
                                                BeneficioAlb = str          'Beneficio
                                            Case 19
                                                PVPAlb = str                'PVP
                                        End Select

                                        NumCampo += 1
                                    Next

                                    ' Only lines with an article code are written, and only they
                                    ' advance npos.
                                    If CodArticuloAlb <> "" Then

                                        strSql = "INSERT INTO AlbaranesLineas(Serie,CodAlbaran" & _
                                            ",CdLinea,CodArticulo,Cantidad,CodAlmacen" & _
                                            ",Precio,Importe,GrupoTallas,Talla" & _
                                            ",CodEnvase,CostePeso,Peso,UsarPeso" & _
                                            ",Concepto,Descuento,UsarPrecios,IndicePrecios" & _
                                            ",CodPrecio,Beneficio,PVP,CodigoBarras)" & _
                                            " VALUES('" & _
                                            cmbSerie.Text & "','" & _
                                            NumAlbaran & "','" & _
                                            strLinea & "','" & _
                                            CodArticuloAlb & "','" & _
                                            Replace(CantidadAlb, ",", ".") & "','" & _
                                            AlmacenDefecto & "','" & _
                                            Replace(PrecioAlb, ",", ".") & "','" & _
                                            Replace(ImporteAlb, ",", ".") & "','" & _
                                            GrupoTallasAlb & "','" & _
                                            TallaAlb & "','" & _
                                            CodEnvaseAlb & "','" & _
                                            Replace(CostePesoAlb, ",", ".") & "','" & _
                                            Replace(PesoAlb, ",", ".") & "','" & _
                                            UsarPesoAlb & "','" & _
                                            ConceptoAlb & "','" & _
                                            Replace(DescuentoAlb, ",", ".") & "','" & _
                                            UsarPreciosAlb & "','" & _
                                            IndicePrecios & "','" & _
                                            CodPrecioAlb & "','" & _
                                            Replace(BeneficioAlb, ",", ".") & "','" & _
                                            Replace(PVPAlb, ",", ".") & "','" & _
                                            CodigoBarrasAlb & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        'Actualizamos el Stock
                                        Dim drStock As DataRow
                                        'Obtenemos la clave primaria de búsqueda
                                        Dim datarow(4) As Object
                                        If CodArticuloAlb <> "" Then
                                            ' The snapshot is searched only when it has rows,
                                            ' since only then does it have a primary key.
                                            If dsStock.Tables(0).Rows.Count > 0 Then
                                                datarow(0) = CodArticuloAlb
                                                datarow(1) = AlmacenDefecto
                                                datarow(2) = GrupoTallasAlb
                                                datarow(3) = TallaAlb
                                                datarow(4) = CodEnvaseAlb
                                                'Buscamos la fila de Stock correspondiente
                                                drStock = dsStock.Tables(0).Rows.Find(datarow)
                                            Else
                                                drStock = Nothing
                                            End If

                                            'comprobar que el articulo existe YA en el array de articulos
                                            Dim EncontradoArt As Boolean = False
                                            ' Searches only the recorded keys, 0 to Length-2, and
                                            ' skips the empty last slot. This list records keys
                                            ' already inserted or updated during this import.
                                            For i As Integer = 0 To Articulos.GetLength(0) - 2
                                                If Articulos(i).CodArticulo = CodArticuloAlb _
                                                And Articulos(i).CodAlmacen = AlmacenDefecto _
                                                And Articulos(i).GrupoTallas = GrupoTallasAlb _
                                                And Articulos(i).Talla = TallaAlb _
                                                And Articulos(i).CodEnvase = CodEnvaseAlb _
                                                Then
                                                    EncontradoArt = True
                                                End If
                                            Next

                                            ' A new key is written into the empty last slot, and
                                            ' the array then grows by one. For example, length 1
                                            ' with no keys fills index 0 and becomes length 2, so
                                            ' the next search covers index 0.
                                            If Not EncontradoArt Then
                                                Articulos(Articulos.GetLength(0) - 1).CodArticulo = CodArticuloAlb
                                                Articulos(Articulos.GetLength(0) - 1).CodAlmacen = AlmacenDefecto
                                                Articulos(Articulos.GetLength(0) - 1).GrupoTallas = GrupoTallasAlb
                                                Articulos(Articulos.GetLength(0) - 1).Talla = TallaAlb
                                                Articulos(Articulos.GetLength(0) - 1).CodEnvase = CodEnvaseAlb
                                                ReDim Preserve Articulos(Articulos.GetLength(0))
                                            End If
                                            'fin comprobar que el articulo existe YA en el array de articulos

                                            'convertimos la cantidad en número real
                                            Dim vreal As Double


                                            ' The quantity text is turned into a Double by
                                            ' TextoNumerico. A transfer adds stock, so the value
                                            ' keeps its sign.
                                            vreal = TextoNumerico(CantidadAlb, "0", -1)
                                            ' A stock row is inserted only when the key is neither
                                            ' in the snapshot nor recorded earlier in this run.
                                            ' The snapshot is not updated after an insert, so the
                                            ' recorded keys are what send a second line for the
                                            ' same article to the UPDATE instead. Str writes the
                                            ' number with a period as decimal separator and a
                                            ' leading space when non-negative, e.g. Str(2.5) is "
                                            ' 2.5". CantidadAnt starts at 0 and CantidadMin at 1.
                                            If drStock Is Nothing And Not EncontradoArt Then
                                                strSql = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) VALUES ('" _
                                                   & CodArticuloAlb & "','" _
                                                   & AlmacenDefecto & "','" _
                                                   & Str(vreal) & "','" _
                                                   & Str(0) & "','" _
                                                   & Str(1) & "','" _
                                                   & GrupoTallasAlb & "','" _
                                                   & TallaAlb & "','" _
                                                   & CodEnvaseAlb & "')"

                                                CMD.CommandText = strSql
                                                CMD.ExecuteNonQuery()

                                            Else
                                                'si el registro ya existe vamos actualizando
                                                strSql = "UPDATE Stock SET " & _
                                                            "Cantidad=(Cantidad + " & Str(vreal) & ")" & _
                                                            " WHERE CodArticulo='" & CodArticuloAlb & _
                                                            "' AND CodAlmacen='" & AlmacenDefecto & _
                                                            "' AND isnull(GrupoTallas,'')='" & GrupoTallasAlb & _
                                                            "' AND isnull(Talla,'')='" & TallaAlb & _
                                                            "' AND isnull(CodEnvase,'')='" & CodEnvaseAlb & "'"
                                                CMD.CommandText = strSql
                                                CMD.ExecuteNonQuery()
                                            End If
                                        End If

                                        ' Counts only lines that were written, so line numbers
                                        ' have no gaps from skipped lines.
                                        npos = npos + 1
                                    End If

                                Case "*#CABTICKET*#"
                                    'es para cuando la actualizacion sea de terminal
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                NTicket = str
                                            Case 1
                                                Total = str
                                            Case 2
                                                Cambio = str
                                            Case 3
                                                Entrega = str
                                            Case 4
                                                Pago = str
                                            Case 5
                                                Tarjeta = str
                                            Case 6
                                                Fecha_Hora = str 'Fecha AAAA/MM/dd hh:mm:ss
                                            Case 7
                                                Cliente = str
                                            Case 8
                                                Detallado = str
                                            Case 9
                                                Contabilizado = str
                                            Case 10
                                                CodVendedor = str
                                            Case 11
                                                CodMesa = str
                                            Case 12
                                                NomMesa = str
                                            Case 13
                                                MesasGrupo = str
                                            Case 14
                                                CodCajon = str
                                            Case 15
                                                Estado = str
                                            Case 16
                                                Factura = str
                                            Case 17
                                                Cobrado = str
                                            Case 18
                                                Pendiente = str
                                            Case 19
                                                FechaCobro = str 'Fecha AAAA/MM/dd hh:mm:ss
                                            Case 20
                                                Descuento = str
                                            Case 21
                                                TotalSinDescuento = str
                                            Case 22
                                                NTicketOriginal = str
                                        End Select
                                        NumCampo += 1
                                    Next
                                    If NTicket <> "" Then

                                        ' The ticket header is replaced by NTicket, so importing
                                        ' the same sales file again overwrites rather than
                                        ' duplicates it.
                                        strSql = "delete from CabTicket where NTicket='" & NTicket & "'"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        ' The column is Vendedor while the variable is
                                        ' CodVendedor. The values follow the column list position
                                        ' by position.
                                        strSql = "INSERT INTO CabTicket(NTicket,Total,Cambio,Entrega" & _
                                                    ",Pago,Tarjeta,Fecha_Hora" & _
                                                    ",Cliente,Detallado,Contabilizado" & _
                                                    ",Vendedor,CodMesa,NomMesa,MesasGrupo" & _
                                                    ",CodCajon,Estado,Factura,Cobrado" & _
                                                    ",Pendiente,FechaCobro,Descuento" & _
                                                    ",TotalSinDescuento,NTicketOriginal)" & _
                                                 " VALUES('" & _
                                                NTicket & "','" & _
                                                Replace(Total, ",", ".") & "','" & _
                                                Replace(Cambio, ",", ".") & "','" & _
                                                Replace(Entrega, ",", ".") & "','" & _
                                                Replace(Pago, ",", ".") & "','" & _
                                                Tarjeta & "','" & _
                                                Fecha_Hora & "','" & _
                                                Cliente & "','" & _
                                                Detallado & "','" & _
                                                Contabilizado & "','" & _
                                                CodVendedor & "','" & _
                                                CodMesa & "','" & _
                                                NomMesa & "','" & _
                                                MesasGrupo & "','" & _
                                                CodCajon & "','" & _
                                                Estado & "','" & _
                                                Factura & "','" & _
                                                Replace(Cobrado, ",", ".") & "','" & _
                                                Replace(Pendiente, ",", ".") & "','" & _
                                                FechaCobro & "','" & _
                                                Replace(Descuento, ",", ".") & "','" & _
                                                Replace(TotalSinDescuento, ",", ".") & "','" & _
                                                NTicketOriginal & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()
                                    End If

                                Case "*#TICKETS*#"
                                    'es para cuando la actualizacion sea de terminal
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                NTicketTic = str
                                            Case 1
                                                IndiceTic = str
                                            Case 2
                                                Cantidad = str
                                            Case 3
                                                Concepto = str
                                            Case 4
                                                PVPTic = str
                                            Case 5
                                                CodArticuloTic = str
                                            Case 6
                                                'No se usa
                                            Case 7
                                                Cobrar = str
                                            Case 8
                                                GrupoTallasTic = str
                                            Case 9
                                                Talla = str
                                            Case 10
                                                CodEnvase = str
                                            Case 11
                                                EnCocina = str
                                            Case 12
                                                PVPDto = str
                                            Case 13
                                                CodPrecio = str
                                        End Select
                                        NumCampo += 1
                                    Next
                                    If NTicketTic <> "" Then
                                        Encontrado = False
                                        ' Encontrado records whether this ticket line already
                                        ' existed. The line is replaced either way, but stock is
                                        ' changed only when it did not exist before, so importing
                                        ' the same sales file twice does not subtract its
                                        ' quantities twice.
                                        strSql = "DELETE FROM Tickets WHERE NTicket='" & NTicketTic & "' AND Indice= '" & IndiceTic & "'"
                                        CMD.CommandText = strSql
                                        If CMD.ExecuteNonQuery > 0 Then Encontrado = True Else Encontrado = False

                                        strSql = "INSERT INTO Tickets(NTicket,Indice,Cantidad" & _
                                                    ",Concepto,PVP,PVPDescuento" & _
                                                    ",CodArticulo,CodAlmacen,Cobrar" & _
                                                    ",GrupoTallas,Talla,CodEnvase,EnCocina,CodPrecio)" & _
                                                " VALUES('" & _
                                                NTicketTic & "','" & _
                                                IndiceTic & "','" & _
                                                Replace(Cantidad, ",", ".") & "','" & _
                                                Concepto & "','" & _
                                                Replace(PVPTic, ",", ".") & "','" & _
                                                Replace(PVPDto, ",", ".") & "','" & _
                                                CodArticuloTic & "','" & _
                                                Mid(cmbAlmacen.Text, 1, 2) & "','" & _
                                                Cobrar & "','" & _
                                                GrupoTallasTic & "','" & _
                                                Talla & "','" & _
                                                CodEnvase & "','" & _
                                                EnCocina & "','" & _
                                                CodPrecio & "')"
                                        CMD.CommandText = strSql
                                        CMD.ExecuteNonQuery()

                                        'Actualizamos el Stock
                                        Dim drStock As DataRow
                                        'Obtenemos la clave primaria de búsqueda
                                        Dim datarow(4) As Object
                                        ' Stock is adjusted only for lines with an article code
                                        ' that were not already in Tickets.
                                        If CodArticuloTic <> "" And Encontrado = False Then
                                            If dsStock.Tables(0).Rows.Count > 0 Then
                                                datarow(0) = CodArticuloTic
                                                datarow(1) = CodAlmacenOrigen
                                                datarow(2) = GrupoTallasTic
                                                datarow(3) = Talla
                                                datarow(4) = CodEnvase
                                                'Buscamos la fila de Stock correspondiente
                                                drStock = dsStock.Tables(0).Rows.Find(datarow)
                                            Else
                                                drStock = Nothing
                                            End If

                                            'comprobar que el articulo existe YA en el array de articulos
                                            Dim Encontrado2 As Boolean = False
                                            ' Same check as for note lines, so a second sale of a
                                            ' key inserted earlier in this run goes to the UPDATE
                                            ' rather than a second INSERT.
                                            For i As Integer = 0 To Articulos.GetLength(0) - 2
                                                If Articulos(i).CodArticulo = CodArticuloTic _
                                                And Articulos(i).CodAlmacen = CodAlmacenOrigen _
                                                And Articulos(i).GrupoTallas = GrupoTallasTic _
                                                And Articulos(i).Talla = Talla _
                                                And Articulos(i).CodEnvase = CodEnvase _
                                                Then
                                                    Encontrado2 = True
                                                End If
                                            Next

                                            If Not Encontrado2 Then
                                                Articulos(Articulos.GetLength(0) - 1).CodArticulo = CodArticuloTic
                                                Articulos(Articulos.GetLength(0) - 1).CodAlmacen = CodAlmacenOrigen
                                                Articulos(Articulos.GetLength(0) - 1).GrupoTallas = GrupoTallasTic
                                                Articulos(Articulos.GetLength(0) - 1).Talla = Talla
                                                Articulos(Articulos.GetLength(0) - 1).CodEnvase = CodEnvase
                                                ReDim Preserve Articulos(Articulos.GetLength(0))
                                            End If
                                            'fin comprobar que el articulo existe YA en el array de articulos

                                            'convertimos la cantidad en número real

                                            Dim vrealTPV As Double = 0
                                            ' The sign depends on the ticket number. A number
                                            ' starting with "D" adds the quantity to stock, and
                                            ' any other number subtracts it. For example, a
                                            ' quantity of 2 gives +2 on a "D" ticket and -2
                                            ' otherwise.
                                            If Mid(NTicketTic, 1, 1) = "D" Then
                                                vrealTPV = TextoNumerico(Cantidad, "0", -1)
                                            Else
                                                vrealTPV = TextoNumerico(Cantidad, "0", -1) * -1
                                            End If

                                            ' A sale of an article with no stock row yet creates
                                            ' one with the negated quantity, for example Cantidad
                                            ' " -2" written by Str(-2).
                                            If drStock Is Nothing And Encontrado2 = False Then
                                                strSql = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) VALUES ('" _
                                                   & CodArticuloTic & "','" _
                                                   & CodAlmacenOrigen & "','" _
                                                   & Str(vrealTPV) & "','" _
                                                   & Str(0) & "','" _
                                                   & Str(1) & "','" _
                                                   & GrupoTallasTic & "','" _
                                                   & Talla & "','" _
                                                   & CodEnvase & "')"

                                                CMD.CommandText = strSql
                                                CMD.ExecuteNonQuery()

                                            Else
                                                'si el registro ya existe vamos actualizando
                                                strSql = "UPDATE Stock SET " & _
                                                            "Cantidad=(Cantidad + " & Str(vrealTPV) & ")" & _
                                                            " WHERE CodArticulo='" & CodArticuloTic & _
                                                            "' AND CodAlmacen='" & CodAlmacenOrigen & _
                                                            "' AND isnull(GrupoTallas,'')='" & GrupoTallasTic & _
                                                            "' AND isnull(Talla,'')='" & Talla & _
                                                            "' AND isnull(CodEnvase,'')='" & CodEnvase & "'"
                                                CMD.CommandText = strSql
                                                CMD.ExecuteNonQuery()
                                            End If
                                        End If
                                    End If
                                Case "*#MOVIMIENTOS*#"
                                    'es para cuando la actualizacion sea de terminal
                                    astr = strDato.Split(ChrW(172))
                                    Dim NumCampo As Integer = 0

                                    For Each str As String In astr
                                        str = Replace(str, "'", "")
                                        Select Case NumCampo
                                            Case 0
                                                'No se usa
                                            Case 1
                                                Operacion = str
                                            Case 2
                                                NTicketMov = str
                                            Case 3
                                                ConceptoMov = str
                                            Case 4
                                                Fecha = str
                                            Case 5
                                                CodVendedorMov = str
                                            Case 6
                                                Saldo = str
                                            Case 7
                                                CodTerminal = str
                                            Case 8
                                                Caja = str
                                            Case 9
                                                CodCajonMov = str
                                            Case 10
                                                EstadoMov = str
                                            Case 11
                                                CobradoMov = str
                                            Case 12
                                                PendienteMov = str
                                            Case 13
                                                ContabilizadoMov = str
                                            Case 14
                                                PagoMov = str
                                            Case 15
                                                TarjetaMov = str
                                        End Select
                                        NumCampo += 1
                                    Next
                                    'borramos si ya existe el movimiento, por su fecha y su numero de ticket
                                    'pues el indice si se borra queda distinto si se vuelve a hacer
                                    strSql = "delete from Movimientos where ISNULL(Ticket,'')='" & NTicketMov & "' AND Fecha ='" & Fecha & "'"
                                    CMD.CommandText = strSql
                                    CMD.ExecuteNonQuery()

                                    ' CodVendedor, Saldo, Cobrado and Pendiente get the
                                    ' comma-to-period replacement. The other values are written as
                                    ' they are.
                                    strSql = "INSERT INTO Movimientos(Operacion,Ticket,Concepto" & _
                                                ",Fecha,CodVendedor" & _
                                                ",Saldo,CodTerminal,Caja" & _
                                                ",CodCajon,Estado,Cobrado" & _
                                                ",Pendiente,Contabilizado,Pago,Tarjeta)" & _
                                        " VALUES('" & _
                                            Operacion & "','" & _
                                            NTicketMov & "','" & _
                                            ConceptoMov & "','" & _
                                            Fecha & "','" & _
                                            Replace(CodVendedorMov, ",", ".") & "','" & _
                                            Replace(Saldo, ",", ".") & "','" & _
                                            CodTerminal & "','" & _
                                            Caja & "','" & _
                                            CodCajonMov & "','" & _
                                            EstadoMov & "','" & _
                                            Replace(CobradoMov, ",", ".") & "','" & _
                                            Replace(PendienteMov, ",", ".") & "','" & _
                                            ContabilizadoMov & "','" & _
                                            PagoMov & "','" & _
                                            TarjetaMov & "')"
                                    CMD.CommandText = strSql
                                    CMD.ExecuteNonQuery()

                            End Select
                    End Select
                    ' Value starts at 0 and rises at most once per loop pass. A header block
                    ' consumes three lines in one pass, so passes never exceed the counted lines
                    ' and Value stays within Maximum.
                    If ContLinea >= Barra.Value Then
                        Barra.Value += 1
                    End If
                    Application.DoEvents()
                End While
                ' Commit is reached only after every line has been processed without an exception
                ' or early exit.
                tr.Commit()
                MsgBox("La Importación de los datos ha finalizado correctamente", MsgBoxStyle.Information)

            Catch ex As Exception

                ' Any exception from reading the file or from a statement rolls back the whole
                ' file, so the message can say that nothing was changed.
                Try
                    tr.Rollback("Transaccion")
                Catch ex4 As SqlException
                    If Not tr.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex4.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                MsgBox("Error en la lectura del archivo" & vbCrLf & "No se ha realizado ningun cambio" & vbCrLf & "Detalle del error: " & ex.Message)
            Finally
                ' Finally runs on success, on failure and after every early Exit Sub. Closing a
                ' SqlConnection that is already closed does nothing, so the repeated Close is
                ' harmless.
                Conexion.Close()
                If Not reader Is Nothing Then reader.Close()
                If Not fs Is Nothing Then fs.Close()
                btnExaminar.Enabled = True
                btnCancelar.Enabled = True
                btnAceptar.Enabled = True
                PanelActualizacion.Visible = False
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The five parts of a Stock key, in the same order as the snapshot's primary key. The
    ''' Articulos array holds one per key whose stock was inserted or updated during the current
    ''' import.
    ''' </summary>
    Structure Art
        Dim CodArticulo As String
        Dim CodAlmacen As String
        Dim GrupoTallas As String
        Dim Talla As String
        Dim CodEnvase As String
    End Structure

    ''' <summary>
    ''' Both combos are filled before the user can browse or import. The import reads cmbSerie.Text
    ''' for the note number and series, and cmbAlmacen for ticket stock.
    ''' </summary>
    Private Sub dlgFicTerminales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaSeries()
        RellenaAlmacenes()
    End Sub

    ''' <summary>
    ''' Fills cmbAlmacen with "Codigo - Nombre" items. Both the browse step and the import take the
    ''' first two characters as the code. The first warehouse is selected when any exist.
    ''' </summary>
    Private Sub RellenaAlmacenes()
        Dim dsTemp As New DataSet
        Dim drFila As DataRow


        ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes", dsTemp)

        ' The list is cleared first, so an empty Almacenes table leaves the combo with no items.
        ' The sales import then stops at its warehouse check.
        cmbAlmacen.Items.Clear()
        If dsTemp.Tables(0).Rows.Count > 0 Then
            For Each drFila In dsTemp.Tables(0).Rows
                cmbAlmacen.Items.Add(ExtraeCampo(drFila.Item(0), "", "dd/MM/yy") & _
                                     " - " & ExtraeCampo(drFila.Item(1), "", "dd/MM/yy"))
            Next
            cmbAlmacen.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbSerie from the entry-note series and selects the first one.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim dsTemp As New DataSet
        Dim drFila As DataRow

        ' When SeriesOcultas is set, only visible series are listed. ISNULL(IsVis,1)=1 treats a
        ' NULL flag as visible.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", dsTemp)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbEntrada ORDER BY Serie", dsTemp)
        End If

        cmbSerie.Items.Clear()
        If dsTemp.Tables(0).Rows.Count > 0 Then
            For Each drFila In dsTemp.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(drFila.Item(0), "", "dd/MM/yy"))
            Next
            ' With no series the combo stays empty, so cmbSerie.Text is empty when the import
            ' builds note numbers and rows.
            If cmbSerie.Items.Count > 0 Then cmbSerie.SelectedIndex = 0
        End If
    End Sub


End Class
