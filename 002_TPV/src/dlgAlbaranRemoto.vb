' Shows a stored delivery note read from a server whose address and login come from the
' Configuracion table, lets the user print or preview it, and can move the note's stock between
' warehouses. The ListView Tabla is the working model: RellenaAlbaran fills it with a fixed column
' layout, and Calcular, Imprimir and TranspasarAlbaran all read those same column positions. The
' loaded note number is kept in the Tag of cmbSerie and lblCodigo, and printing and stock reversal
' take it from there. TranspasarAlbaran moves stock inside one transaction and then writes a
' "*#"-sectioned text file. DevolverStock applies the opposite movements from the stored lines.
' The load order matters: the transfer-mode flags are read before the note is filled in, because
' ticking ckTranspaso during loading already depends on them.
Imports TPV.Comun
Imports TPV.ModuloComun
Imports TPV.ComTerminales
Imports TPV.FuncionesImportExport
Public Class dlgAlbaranRemoto
    Inherits System.Windows.Forms.Form
  
    ''' <summary>
    ''' Both flags are loaded from Configuracion in dlgAlbaran_Load. TranspasoFichero decides
    ''' whether ckTranspaso shows the warehouse list (file mode) or the terminal list with its test
    ''' button.
    ''' </summary>
    Dim TranspasoRemoto As Boolean = False
    Dim TranspasoFichero As Boolean = False
    ''' <summary>
    ''' Set by the caller before showing the form. The first character is the series and the rest is
    ''' the number. For example, "B0001234" gives series "B" and number "0001234".
    ''' </summary>
    Public NAlbaran As String
    ''' <summary>
    ''' When False, Load fills the series list and loads the note named by NAlbaran. When True,
    ''' nothing is loaded.
    ''' </summary>
    Public Nuevo As Boolean
    Public Facturado As Boolean
    ''' <summary>
    ''' Cancelar reads this flag to choose between discarding edits and reloading the note (True) or
    ''' clearing the whole form (False).
    ''' </summary>
    Dim ModAlbaran As Boolean = False
    Dim ActivarConceptos As Boolean = False
    Dim ProvTerm As String = ""
    Dim AlbaranTerm As String = ""
    Dim AlmTerm As String = ""
    Dim Bloqueo As Boolean
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' One stock key made of article, warehouse, size group, size and container. These are the same
    ''' five parts used as the composite key of the Stock snapshot in TranspasarAlbaran.
    ''' </summary>
    Public Structure Art
        Public CodArticulo As String
        Public CodAlmacen As String
        Public GrupoTallas As String
        Public Talla As String
        Public CodEnvase As String
    End Structure

    Public Structure CabecFac
        Public Activa As Boolean
        Public Logo As Boolean
        Public RutaImagen As String
        Public Cabecera1 As String
        Public Cabecera2 As String
        Public Cabecera3 As String
        Public Cabecera4 As String
        Public Cabecera5 As String
        Public Cabecera6 As String
        Public Cabecera7 As String
        Public PiePagina As String
    End Structure

    ''' <summary>
    ''' Brand code and name pair, gathered once per code while writing the MARCAS section of the
    ''' export file.
    ''' </summary>
    Public Structure Marc
        Public Codigo As String
        Public Marca As String
    End Structure

    ''' <summary>
    ''' Family code and name pair, gathered once per code while writing the FAMILIAS section of the
    ''' export file.
    ''' </summary>
    Public Structure fam
        Public Codigo As String
        Public Familia As String
    End Structure

    ''' <summary>
    ''' Opens the client search modally and copies back the chosen code and name. RellenaDatos runs
    ''' even when the search returns no code, so the fields are refreshed from whatever is in
    ''' txtNCliente.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim dlgBuscarClv As New dlgBuscarCliente
        dlgBuscarClv.Owner = Me
        dlgBuscarClv.ShowDialog()
        If Not dlgBuscarClv.NCliente = "" Then
            txtNCliente.Text = dlgBuscarClv.NCliente
            lblNombre.Text = dlgBuscarClv.Nombre
        End If
        RellenaDatos()
    End Sub

    ''' <summary>
    ''' Dispatches on the button's position in the toolbar, not on its tag or text. Indices other
    ''' than 1, 6, 8 and 9 do nothing, so reordering the buttons changes the behaviour.
    ''' </summary>
    Private Sub Barra_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick

        Select Case Barra.Buttons.IndexOf(e.Button)

            Case 1 'Cerrar
                Me.Close()

            Case 6 'Cancelar
                Cancelar()

            Case 8 'Previsualizar
                Imprimir(True)

            Case 9 'Imprimir
                Imprimir()

        End Select
    End Sub


    ''' <summary>
    ''' Applies styling, locks the editable groups, and then loads the existing note if there is
    ''' one.
    ''' </summary>
    Private Sub dlgAlbaran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Datos As New DataSet
        CambiarEstilo(Me)

        Bloquear()

        If Nuevo = False Then
            RellenaSeries()
            ' Shows the series and number from NAlbaran right away. RellenaAlbaran later sets them
            ' again, using the full remainder of the code as the number.
            cmbSerie.Text = Mid(NAlbaran, 1, 1)
            lblCodigo.Text = Mid(NAlbaran, 2, 7)
        End If
        ' If Configuracion has several rows, the last row wins. Missing values default to False.
        ConsultaSQL("SELECT ActuTermFichero,ActuTermRemoto FROM Configuracion", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                TranspasoFichero = ExtraeCampo(row.Item("ActuTermFichero"), False)
                TranspasoRemoto = ExtraeCampo(row.Item("ActuTermRemoto"), False)
            Next
        End If
        ' Runs after the flags are read, because ticking ckTranspaso inside RellenaAlbaran fires
        ' CheckedChanged, and that handler reads TranspasoFichero.
        If Nuevo = False Then RellenaAlbaran()
    End Sub

    ''' <summary>
    ''' Fills cmbAlmacen with "code - name" entries and selects the first one. RellenaAlbaran
    ''' matches on the first two characters of each entry, so the warehouse codes are expected to be
    ''' two characters long.
    ''' </summary>
    Private Sub RellenaAlmacenes()
        Dim Datos As New DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes", Datos)

        cmbAlmacen.Items.Clear()

        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                cmbAlmacen.Items.Add(ExtraeCampo(row.Item(0)) & " - " & ExtraeCampo(row.Item(1)))
            Next
            cmbAlmacen.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Hides the title-bar buttons again on every resize. The form is closed through the toolbar or
    ''' the Escape key.
    ''' </summary>
    Private Sub dlgAlbaran_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ControlBox = False
    End Sub

  
    ''' <summary>
    ''' Looks up the client by the exact code in txtNCliente and copies its fields into the labels.
    ''' An unknown code clears them through LimpiarCli.
    ''' </summary>
    Private Sub RellenaDatos()
        Dim Datos As New DataSet
        ' Single quotes are doubled so that a quote in the typed code stays inside the SQL string
        ' literal.
        ConsultaSQL("SELECT * FROM Clientes WHERE NCliente='" & Replace(txtNCliente.Text, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                lblNombre.Text = ExtraeCampo(row.Item("Nombre"))
                lblCIF.Text = ExtraeCampo(row.Item("CIF"))
                lblCContabilidad.Text = ExtraeCampo(row.Item("Codigo"))
                lblCP.Text = ExtraeCampo(row.Item("CPostal"))
                lblDireccion.Text = ExtraeCampo(row.Item("Direccion"))
                lblPais.Text = ExtraeCampo(row.Item("Pais"))
                lblPoblacion.Text = ExtraeCampo(row.Item("Poblacion"))
                lblProvincia.Text = ExtraeCampo(row.Item("Provincia"))
                ' A successful client lookup also empties the line list. Any change of client
                ' therefore drops the lines already loaded.
                Tabla.Items.Clear()
            Next
        Else
            LimpiarCli()
        End If
    End Sub


    ''' <summary>
    ''' Reloads the series list and selects the first series. When SeriesOcultas is set, series with
    ''' IsVis = 0 are left out, and a NULL IsVis counts as visible.
    ''' </summary>
    Private Sub RellenaSeries()
        Dim Datos As New DataSet
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesAlbaranes WHERE ISNULL(IsVis,1)=1 ORDER BY Serie", Datos)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesAlbaranes ORDER BY Serie", Datos)
        End If
        cmbSerie.Items.Clear()
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(row.Item(0)))
            Next
            If cmbSerie.Items.Count > 0 Then
                cmbSerie.SelectedIndex = 0
            End If
        End If
    End Sub


    ''' <summary>
    ''' The lookup fires only once the text is exactly five characters long. Any other length clears
    ''' the client fields and the lines.
    ''' </summary>
    Private Sub txtNCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.TextChanged
        FormatoTextBox(sender, 1)
        If Len(txtNCliente.Text) = 5 Then
            RellenaDatos()
        Else
            LimpiarCli()
        End If
    End Sub

    Private Sub txtNCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNCliente.LostFocus
        If Not txtNCliente.Text = "" Then
            ' Pads a numeric code to five digits. For example, "42" becomes "00042", which fires
            ' TextChanged with a length of 5 and so loads the client. Text that does not convert
            ' to Long makes CType throw.
            txtNCliente.Text = Format(CType(txtNCliente.Text, Long), "00000")
        End If

    End Sub

    ''' <summary>
    ''' Clears the client labels and the line list but keeps the code, series, date and
    ''' observations.
    ''' </summary>
    Private Sub LimpiarCli()
        lblCContabilidad.Text = ""
        lblCIF.Text = ""
        lblNombre.Text = ""
        lblDireccion.Text = ""
        lblCP.Text = ""
        lblPoblacion.Text = ""
        lblProvincia.Text = ""
        lblPais.Text = ""
        ActivarConceptos = False
        Tabla.Items.Clear()
    End Sub

    ''' <summary>
    ''' Resets the whole form. Clearing the Tags matters because Imprimir and DevolverStock build
    ''' the note number from cmbSerie.Tag and lblCodigo.Tag.
    ''' </summary>
    Private Sub limpiar()
        cmbSerie.Tag = ""
        lblCodigo.Tag = ""

        txtNCliente.Text = ""
        lblCContabilidad.Text = ""
        lblCIF.Text = ""
        lblNombre.Text = ""
        lblDireccion.Text = ""
        lblCP.Text = ""
        lblPoblacion.Text = ""
        lblProvincia.Text = ""
        lblPais.Text = ""
        txtObservaciones.Text = ""
        Tabla.Items.Clear()
        lblTotal.Text = ""
        dpFecha.Value = Now
        ckTranspaso.Checked = False
    End Sub

    Private Sub txtNCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNCliente.KeyDown
        ' Key code 39 is the Right arrow, which jumps to the search button. Key code 13 is Enter,
        ' which moves on to the observations.
        If e.KeyCode = 39 Then btnBuscar.Focus()
        If e.KeyCode = 13 Then txtObservaciones.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes the form, F6 prints and F12 previews. Enter is handed to SendEnter except
    ''' inside txtObservaciones, where it is left to the text box.
    ''' </summary>
    Private Sub dlgAlbaran_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F6
                Imprimir()
            Case Keys.F12
                Imprimir(True)
            Case Keys.Enter
                If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                SendEnter(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Asks once for the whole selection and then recalculates the total, whether or not anything
    ''' was removed.
    ''' </summary>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Tabla.SelectedItems.Count > 0 Then
            Dim Msg
            Msg = MsgBox("¿Desea eliminar los conceptos seleccionados?", MsgBoxStyle.YesNo)
            If Msg = MsgBoxResult.Yes Then
                ' Always removes item 0 of the selection, because each removal shrinks
                ' SelectedItems. Indexing forward would skip items.
                While Tabla.SelectedItems.Count > 0
                    Tabla.Items.Remove(Tabla.SelectedItems.Item(0))
                End While
            End If
        End If
      
        Calcular()
    End Sub


    ''' <summary>
    ''' Sums column 5 (the amount) of every line through TextoNumerico. For example, lines of 12.5
    ''' and 3 give "15.50". With no lines the total label is left as it was.
    ''' </summary>
    Private Sub Calcular()
        Dim Total As Double
        If Tabla.Items.Count > 0 Then
            Total = 0
            For Each Item As ListViewItem In Tabla.Items
                Total = Total + TextoNumerico(Item.SubItems(5).Text)
            Next
            lblTotal.Text = Format(Total, "#######0.00")
        End If
    End Sub


    Private Sub txtObservaciones_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        ' The 55 is passed to FormatoTextBox, the same helper the client code uses with 1.
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Loads the header and lines of note NAlbaran from the server configured in Configuracion, not
    ''' from the default connection. The series and number are also saved into the Tags for later
    ''' printing and stock reversal.
    ''' </summary>
    Private Sub RellenaAlbaran()

        Dim Datos As New DataSet
        Dim Datos2 As New DataSet
        Dim ConSql As New SqlClient.SqlConnection(CadenaConexion)

        ' Reads the server name, database and login from the local configuration. With no
        ' configuration row nothing is loaded.
        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", Datos, ConSql, True)
        If Not Datos.Tables(0).Rows.Count > 0 Then
            Exit Sub
        End If

        Dim Servidor As String = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Servidor"))
        Dim BaseDatos As String = ExtraeCampo(Datos.Tables(0).Rows(0).Item("BaseDatos"))
        Dim User As String = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Usuario"))
        Dim Pass As String = ExtraeCampo(Datos.Tables(0).Rows(0).Item("pass"))
        
        ' Builds the connection with a 5-second connect timeout, so an unreachable server fails
        ' quickly in the probe below.
        Dim Conectado As New SqlClient.SqlConnection("workstation id=" & Servidor & ";data source=" & Servidor & ";packet size=4096;user id=" & User & ";pwd=" & Pass & ";initial catalog=" & BaseDatos & ";Connect Timeout=5;")

        Try
            ' Opening and closing is only a reachability probe. On failure the error is shown and
            ' the note is not loaded. ThreadAbortException is swallowed
            ' without the message.
            Try
                Conectado.Open()
                Conectado.Close()
            Catch ex1 As System.Threading.ThreadAbortException
            Catch ex2 As Exception
                MsgBox(ex2.Message)
                Exit Sub
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Selects the series by exact match on the first character. If the series is not in the
        ' list, FindStringExact returns -1 and the selection is cleared.
        cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(NAlbaran, 1, 1))
        cmbSerie.Tag = cmbSerie.Text
        lblCodigo.Text = Mid(NAlbaran, 2)
        lblCodigo.Tag = lblCodigo.Text

        ' Columns are then read by position: 0 is the client, 1 is the date and 3 is the
        ' observations. The Facturado column is fetched but not read here.
        ConsultaSQL("SELECT Cliente,Fecha,Facturado,Observaciones,Transpaso,AlmTerm FROM AlbaranesS WHERE Codigo='" & Replace(NAlbaran, "'", "''") & "'", Datos, Conectado, True)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                ' Setting the client code fires TextChanged, which clears Tabla through
                ' RellenaDatos or LimpiarCli. The lines must therefore be loaded after this point.
                txtNCliente.Text = ExtraeCampo(row.Item(0))
                dpFecha.Value = CType(ExtraeCampo(row.Item(1), "01/01/00"), System.DateTime)
                txtObservaciones.Text = ExtraeCampo(row.Item(3))
                ' Changing Checked to True fires ckTranspaso_CheckedChanged, which fills
                ' cmbAlmacen before the loop below searches it.
                ckTranspaso.Checked = ExtraeCampo(row.Item("Transpaso"), False)
                If ckTranspaso.Checked Then
                    For Cont As Long = 0 To cmbAlmacen.Items.Count - 1
                        ' Compares the first two characters of each "code - name" entry with the
                        ' stored AlmTerm. For example, an entry "03 - Central" matches AlmTerm
                        ' "03".
                        If Microsoft.VisualBasic.Left(cmbAlmacen.Items.Item(Cont), 2) = ExtraeCampo(row.Item("AlmTerm")) Then
                            cmbAlmacen.SelectedIndex = Cont
                            Exit For
                        End If
                    Next
                End If
            Next

            ' Lines come back in cdLinea order, so the ListView keeps the stored line order.
            ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(NAlbaran, "'", "''") & "' ORDER BY cdLinea", Datos, Conectado, True)
            If Datos.Tables(0).Rows.Count > 0 Then
                Tabla.Items.Clear()
                For Each row As DataRow In Datos.Tables(0).Rows
                    ' The column layout that the rest of the form relies on is: 0 reference, 1
                    ' quantity, 2 concept, 3 size, 4 price, 5 amount, 6 article code, 7 size
                    ' group, 8 warehouse, 9 container, 10 price code, followed by two blank
                    ' columns. Zero quantity, price or amount is shown as blank. Size and size
                    ' group are filled only when VersionTPV = 2, container only when it is 3, and
                    ' price code only when it is 4.
                    With Tabla.Items.Add(ExtraeCampo(row.Item("CodigoRef"))).SubItems
                        .Add(IIf(ExtraeCampo(row.Item("Cantidad"), 0) = 0, "", ExtraeCampo(row.Item("Cantidad"), 0)))
                        .Add(ExtraeCampo(row.Item("Concepto")))
                        .Add(IIf(VersionTPV = 2, ExtraeCampo(row.Item("Talla")), ""))
                        .Add(IIf(ExtraeCampo(row.Item("Precio"), 0) = 0, "", Format(ExtraeCampo(row.Item("Precio"), 0), DecimVenta)))
                        .Add(IIf(ExtraeCampo(row.Item("Importe"), 0) = 0, "", Format(ExtraeCampo(row.Item("Importe"), 0), DecimVenta)))
                        .Add(ExtraeCampo(row.Item("CodArticulo")))
                        .Add(IIf(VersionTPV = 2, ExtraeCampo(row.Item("GrupoTallas")), ""))
                        .Add(ExtraeCampo(row.Item("CodAlmacen")))
                        .Add(IIf(VersionTPV = 3, ExtraeCampo(row.Item("CodEnvase")), ""))
                        .Add(IIf(VersionTPV = 4, ExtraeCampo(row.Item("CodPrecio")), ""))
                        .Add("")
                        .Add("")
                    End With
                Next
            End If
            ' Recalculates the total only when the header was found. A missing note leaves the
            ' previous total in place.
            Calcular()
        End If
    End Sub

   
    ''' <summary>
    ''' Without pending edits, a confirmed cancel wipes the form and relocks it. With edits, it
    ''' relocks and reloads the note from the server, discarding the on-screen changes.
    ''' </summary>
    Private Sub Cancelar()
        Dim Res
        If Not ModAlbaran Then
            Res = MsgBox("¿Desea cancelar El Albarán actual? El Albarán no será guardado", MsgBoxStyle.YesNo)

            If Res = MsgBoxResult.Yes Then
                limpiar()
                Bloquear()
                DatosFactura.Enabled = False
                RellenaSeries()
                DatosCliente.Enabled = False
            End If
        Else
            Res = MsgBox("¿Desea descartar los cambios efectuados en el Albarán actual?", MsgBoxStyle.YesNo)
            If Res = MsgBoxResult.Yes Then
                Bloquear()
                RellenaAlbaran()
            End If
        End If
    End Sub

   
    ''' <summary>
    ''' Disables the invoice, client and observations groups. Desbloquear below enables the same
    ''' three groups.
    ''' </summary>
    Private Sub Bloquear()
        DatosFactura.Enabled = False
        DatosCliente.Enabled = False
        Observaciones.Enabled = False
    End Sub

    Private Sub Desbloquear()
        DatosFactura.Enabled = True
        DatosCliente.Enabled = True
        Observaciones.Enabled = True

       
    End Sub

    ''' <summary>
    ''' Builds a one-row header and one detail row per ListView line into the typed dataset, binds
    ''' it to the Albaran report, and then either previews it or prints it to a printer the user
    ''' picks.
    ''' </summary>
    Private Sub Imprimir(Optional ByVal Previsualizar As Boolean = False)
        Dim CR As New Albaran
        Dim Ds As New Dataset1
        Dim Datos As New DataSet
        Dim LineaT As ListViewItem
        Dim Linea As Integer
        Dim Vis As Boolean = True

        ' Uses the visibility of the current series to pick the document title and header content.
        ' A missing series or a NULL IsVis counts as visible.
        ConsultaSQL("SELECT IsVis FROM SeriesAlbaranes WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            Vis = ExtraeCampo(Datos.Tables(0).Rows(0).Item("IsVis"), True)
        End If

        With Ds.Factura
            ' The note number comes from the Tags, meaning the number as loaded, not the number
            ' currently shown. The address block is built as name, street, "postcode town" and
            ' "province country", separated by line breaks.
            .AddFacturaRow(cmbSerie.Tag & lblCodigo.Tag, txtNCliente.Text, lblNombre.Text & vbCrLf & lblDireccion.Text & vbCrLf & lblCP.Text & " " & lblPoblacion.Text & vbCrLf & lblProvincia.Text & " " & lblPais.Text, lblCIF.Text, lblDireccion.Text, lblCP.Text, lblPoblacion.Text, lblProvincia.Text, lblPais.Text, Format(dpFecha.Value, "dd/MM/yy"), 0, 0, 0, lblTotal.Text, IIf(Vis, "ALBARAN", "PROPUESTA DE PEDIDO"), "", "", "", "", "", "", txtObservaciones.Text, 0, 0, "", 0)
        End With

        Linea = 1
        For Each LineaT In Tabla.Items
            ' Detail lines are numbered from 1 in list order. The concept gets the reference as a
            ' prefix when there is one, for example "R12 - Tornillo". Blank price and amount stay
            ' blank instead of being printed as zero.
            Ds.Detalle.AddDetalleRow(Linea, CDbl(TextoNumerico(LineaT.SubItems(1).Text)), IIf(Not LineaT.Text = "", LineaT.Text & " - ", "") & LineaT.SubItems(2).Text, IIf(LineaT.SubItems(4).Text = "", "", Format(CDbl(TextoNumerico(LineaT.SubItems(4).Text)), "##,###,##" & DecimVenta)), 0, IIf(LineaT.SubItems(5).Text = "", "", Format(CDbl(TextoNumerico(LineaT.SubItems(5).Text)), "##,###,##" & DecimVenta)), LineaT.SubItems(3).Text, "", "")
            Linea = Linea + 1
        Next

        ' Fills the header section of the report dataset. The visibility flag is passed on so it
        ' can follow the same series rule.
        ModuloComun.CargarDatosCabecera(Ds, Vis)


        CR.SetDataSource(Ds)
        ' Preview hands the report to a viewer dialog. Printing goes through the print dialog and
        ' uses the chosen printer, copies, collation and page range.
        If Previsualizar Then
            Dim DlgImprimir As New dlgImprimir
            DlgImprimir.Owner = Me
            DlgImprimir.Impresora.ReportSource = CR
            DlgImprimir.Impresora.Refresh()
            DlgImprimir.ShowDialog()
        Else
            ' A new PrinterSettings is assigned each time, so the dialog opens on the default
            ' printer and not on the last choice.
            Impresora.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            If Impresora.ShowDialog = DialogResult.OK Then
                CR.PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                CR.PrintToPrinter(Impresora.PrinterSettings.Copies, Impresora.PrinterSettings.Collate, Impresora.PrinterSettings.FromPage, Impresora.PrinterSettings.ToPage)
            End If
        End If
    End Sub

 
    ''' <summary>
    ''' Ticking the box reloads the terminal and warehouse lists. The configuration then decides
    ''' whether the warehouse list (file mode) or the terminal list with its connection test is
    ''' shown. Unticking hides all of them.
    ''' </summary>
    Private Sub ckTranspaso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckTranspaso.CheckedChanged
        If ckTranspaso.Checked Then
            RellenaTerminales()
            RellenaAlmacenes()
            lblterminal.Visible = True

            If TranspasoFichero Then
                btnTermConectado.Visible = False
                cmbAlmacen.Visible = True
            Else
                btnTermConectado.Visible = True
                cmbTerminales.Visible = True
            End If
        Else
            lblterminal.Visible = False
            cmbTerminales.Visible = False
            cmbAlmacen.Visible = False
            btnTermConectado.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Lists every terminal except this one as "description - number". btnTermConectado takes the
    ''' last two characters back as the terminal number.
    ''' </summary>
    Private Sub RellenaTerminales()
        Dim Datos As New DataSet
        cmbTerminales.Items.Clear()
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & CodigoTerminal & "' Order BY Descripcion", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(row.Item("Descripcion")) & " - " & ExtraeCampo(row.Item("NTerminal")))
            Next
        End If
        If cmbTerminales.Items.Count > 0 Then cmbTerminales.SelectedIndex = 0
    End Sub

   
    ''' <summary>
    ''' Moves the quantity of every line that has an article code out of that line's own warehouse
    ''' (column 8) and into CodAlmacen, all in one transaction. After a successful commit it offers
    ''' to save a .tpv text export of the articles, families, brands, barcodes, prices and lines. If
    ''' the transaction fails, execution reaches the end without a Return and the function yields
    ''' False, the Boolean default.
    ''' </summary>
    Private Function TranspasarAlbaran(ByVal CodAlmacen As String) As Boolean
        Dim cmd As SqlClient.SqlCommand
        Dim Sql As String
        Dim Datos As New DataSet
        Dim Datos2 As New DataSet
        Dim Datos3 As New DataSet
        Dim DatosArticulo As New DataSet
        Dim ConsultaError As String = ""
        Dim Err As Boolean = False
        ' Takes an in-memory snapshot of Stock, with NULL size group, size and container turned
        ' into empty strings. This lets lookups compare directly with the ListView texts.
        ConsultaSQL("SELECT DISTINCT CodArticulo, CodAlmacen, isnull(GrupoTallas,''), isnull(Talla,''),Isnull(CodEnvase,''),Cantidad,CantidadMin,CantidadAnt FROM  Stock WHERE RTRIM(CodAlmacen) <> '' AND Left(CodArticulo,1) <> ' '", Datos3)

      
        If Datos3.Tables(0).Rows.Count > 0 Then
            ' Keys the snapshot on article, warehouse, size group, size and container so that
            ' Rows.Find can take the five-value array built per line. The key is set only when
            ' there are rows, which is why the loop substitutes Nothing when the snapshot is
            ' empty.
            Dim key(4) As DataColumn
            key(0) = Datos3.Tables(0).Columns(0)
            key(1) = Datos3.Tables(0).Columns(1)
            key(2) = Datos3.Tables(0).Columns(2)
            key(3) = Datos3.Tables(0).Columns(3)
            key(4) = Datos3.Tables(0).Columns(4)
            Datos3.Tables(0).PrimaryKey = key
        End If

        ' Uses the shared Conexion, not the server read in RellenaAlbaran. Every INSERT and UPDATE
        ' below shares one ReadCommitted transaction, so the movements are applied all together or
        ' not at all.
        cmd = Conexion.CreateCommand
        Conexion.Open()
        Dim trans As SqlClient.SqlTransaction
        trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        cmd.Connection = Conexion
        cmd.Transaction = trans
        Try
            'Actualizar Stock
            Dim Articulos(0) As Art
            Dim ArticulosOrig(0) As Art
            Dim Cad As String
            Dim j As Integer
            Dim ClauArt() As Object
            Dim RowStockDest As DataRow
            Dim RowStockOrig As DataRow
            Dim cantd As Double
            Dim cantt As Double
            Dim Existeart As Boolean
            Dim ExisteartOrig As Boolean

            Dim I2 As Integer

            ' ClauArt is reallocated for each line, and then reused for the destination lookup
            ' followed by the origin lookup.
            For j = 0 To Tabla.Items.Count - 1
                ReDim ClauArt(4)

                ' Lines without an article code, such as free-text concepts, move no stock.
                If Not Trim(Tabla.Items(j).SubItems(6).Text) = "" Then 'Linea de código
                    If Datos3.Tables(0).Rows.Count > 0 Then
                        ClauArt(0) = Tabla.Items(j).SubItems(6).Text
                        ClauArt(1) = CodAlmacen
                        ClauArt(2) = Tabla.Items(j).SubItems(7).Text
                        ClauArt(3) = Tabla.Items(j).SubItems(3).Text
                        ClauArt(4) = Tabla.Items(j).SubItems(9).Text
                        ' The same key is looked up twice, differing only in the warehouse part.
                        ' The destination uses CodAlmacen and the origin uses the line's column 8.
                        RowStockDest = Datos3.Tables(0).Rows.Find(ClauArt)
                        ClauArt(0) = Tabla.Items(j).SubItems(6).Text
                        ClauArt(1) = Tabla.Items(j).SubItems(8).Text
                        ClauArt(2) = Tabla.Items(j).SubItems(7).Text
                        ClauArt(3) = Tabla.Items(j).SubItems(3).Text
                        ClauArt(4) = Tabla.Items(j).SubItems(9).Text
                        RowStockOrig = Datos3.Tables(0).Rows.Find(ClauArt)
                    Else
                        RowStockDest = Nothing
                        RowStockOrig = Nothing
                    End If

                    'Comprobar si está cargado el art
                    Existeart = False
                    ' Articulos and ArticulosOrig always keep one spare slot at the end, so the
                    ' search runs up to length - 2 and a new key goes into the last slot before
                    ' the array grows. The snapshot does not see rows inserted earlier in this
                    ' transaction. This list makes a second line for the same key UPDATE instead
                    ' of INSERT again.
                    For I2 = 0 To Articulos.GetLength(0) - 2
                        If Articulos(I2).CodArticulo = Tabla.Items(j).SubItems(6).Text And Articulos(I2).CodAlmacen = CodAlmacen And Articulos(I2).GrupoTallas = Tabla.Items(j).SubItems(7).Text And Articulos(I2).Talla = Tabla.Items(j).SubItems(3).Text And Articulos(I2).CodEnvase = Tabla.Items(j).SubItems(9).Text Then
                            Existeart = True
                        End If
                    Next

                    If Not Existeart Then
                        Articulos(Articulos.GetLength(0) - 1).CodArticulo = Tabla.Items(j).SubItems(6).Text
                        Articulos(Articulos.GetLength(0) - 1).CodAlmacen = CodAlmacen
                        Articulos(Articulos.GetLength(0) - 1).GrupoTallas = Tabla.Items(j).SubItems(7).Text
                        Articulos(Articulos.GetLength(0) - 1).Talla = Tabla.Items(j).SubItems(3).Text
                        Articulos(Articulos.GetLength(0) - 1).CodEnvase = Tabla.Items(j).SubItems(9).Text
                        ReDim Preserve Articulos(Articulos.GetLength(0))
                    End If

                    'Comprobar origen
                    ExisteartOrig = False
                    For I2 = 0 To ArticulosOrig.GetLength(0) - 2
                        If ArticulosOrig(I2).CodArticulo = Tabla.Items(j).SubItems(6).Text And ArticulosOrig(I2).CodAlmacen = Tabla.Items(j).SubItems(8).Text And ArticulosOrig(I2).GrupoTallas = Tabla.Items(j).SubItems(7).Text And ArticulosOrig(I2).Talla = Tabla.Items(j).SubItems(3).Text And ArticulosOrig(I2).CodEnvase = Tabla.Items(j).SubItems(9).Text Then
                            ExisteartOrig = True
                        End If
                    Next

                    If Not ExisteartOrig Then
                        ArticulosOrig(ArticulosOrig.GetLength(0) - 1).CodArticulo = Tabla.Items(j).SubItems(6).Text
                        ArticulosOrig(ArticulosOrig.GetLength(0) - 1).CodAlmacen = Tabla.Items(j).SubItems(8).Text
                        ArticulosOrig(ArticulosOrig.GetLength(0) - 1).GrupoTallas = Tabla.Items(j).SubItems(7).Text
                        ArticulosOrig(ArticulosOrig.GetLength(0) - 1).Talla = Tabla.Items(j).SubItems(3).Text
                        ArticulosOrig(ArticulosOrig.GetLength(0) - 1).CodEnvase = Tabla.Items(j).SubItems(9).Text
                        ReDim Preserve ArticulosOrig(ArticulosOrig.GetLength(0))
                    End If

                    ' For example, a line of 5 units from warehouse 01 to 02 gives cantd = 5,
                    ' which is added at 02, and cantt = -5, which is added at 01.
                    cantd = TextoNumerico(Tabla.Items(j).SubItems(1).Text)
                    cantt = cantd * -1

                    ' Parameters are rebuilt for every line because the same command object is
                    ' reused for every statement.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CodArticulo", Tabla.Items(j).SubItems(6).Text)
                    cmd.Parameters.AddWithValue("@CodAlmacen", CodAlmacen)
                    cmd.Parameters.AddWithValue("@AlmOrig", Tabla.Items(j).SubItems(8).Text)
                    cmd.Parameters.AddWithValue("@GrupoTallas", Tabla.Items(j).SubItems(7).Text)
                    cmd.Parameters.AddWithValue("@Talla", Tabla.Items(j).SubItems(3).Text)
                    cmd.Parameters.AddWithValue("@CodEnvase", Tabla.Items(j).SubItems(9).Text)

                    ' A key with no stock row and not yet handled in this run gets a new row, with
                    ' CantidadAnt 0 and CantidadMin 1. Otherwise the quantity is added in place.
                    ' For example, two lines of 5 and 3 for a new key insert 5 and then update to
                    ' 8.
                    If RowStockDest Is Nothing And Not Existeart Then
                        ' Str always writes a period as the decimal separator, whatever the
                        ' regional settings, so the quantity reaches the SQL text in a form the
                        ' server parses.
                        Cad = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) VALUES (@CodArticulo,@CodAlmacen,'" & Str(cantd) & "','" & Str(0) & "','" & Str(1) & "',@GrupoTallas,@Talla,@CodEnvase)"
                        cmd.CommandText = Cad
                        cmd.ExecuteNonQuery()
                    Else
                        Cad = " UPDATE Stock SET Cantidad=(Cantidad + " & Str(cantd) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase "
                        cmd.CommandText = Cad
                        cmd.ExecuteNonQuery()
                    End If
                    If RowStockOrig Is Nothing And Not ExisteartOrig Then
                        Cad = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) VALUES (@CodArticulo,@AlmOrig,'" & Str(cantt) & "','" & Str(0) & "','" & Str(1) & "',@GrupoTallas,@Talla,@CodEnvase)"
                        cmd.CommandText = Cad
                        cmd.ExecuteNonQuery()
                    Else
                        Cad = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(cantt) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@AlmOrig AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                        cmd.CommandText = Cad
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
            ' Commit happens only after every line has been applied. Any exception goes to the
            ' rollback below.
            trans.Commit()
        Catch ex As Exception
            ' If the rollback itself fails, the message is shown only while the transaction still
            ' has a connection. Either way the failure flag is set.
            Try
                trans.Rollback("Transaccion2")
            Catch ex2 As SqlClient.SqlException
                If trans.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            Err = True
        Finally
            Conexion.Close()
           

        End Try

        ' The export file is offered only after a successful commit. The stock has already moved
        ' whether or not the user saves.
        If Not Err Then
            ' The suggested file name is the series and the number, for example "B0001234.tpv".
            sdGuardarFichero.FileName = cmbSerie.Text & lblCodigo.Text & ".tpv"
            If sdGuardarFichero.ShowDialog = DialogResult.OK Then
                Dim sw As IO.StreamWriter = IO.File.CreateText(sdGuardarFichero.FileName)
                Dim Familias(0) As fam
                Dim Marcas(0) As Marc
                ' The header holds three values wrapped in "*#" markers: the transfer title, the
                ' date as dd/MM/yy, and the selected warehouse entry text. Each later section
                ' opens with its own "*#NAME*#" line.
                sw.WriteLine("*#ALBARAN DE TRANSPASO*#")
                sw.WriteLine("*#" & Format(Me.dpFecha.Value, "dd/MM/yy") & "*#")
                sw.WriteLine("*#" & cmbAlmacen.Text & "*#")
                sw.WriteLine("*#ARTICULOS*#")
                ' Writes one ARTICULOS record per matching article for each coded line, joined
                ' with its family and brand names. While doing so it collects the distinct
                ' families and brands for the sections that follow.
                For Each LineaT As ListViewItem In Me.Tabla.Items
                    If Not Trim(LineaT.SubItems(6).Text) = "" Then 'Linea de código
                        ConsultaSQL("Select Articulos.CodArticulo as CodArticulo, Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Articulos.CodigoFam as CodigoFam,Articulos.Coste as Coste, Articulos.PVP as PVP,Articulos.Beneficio as Beneficio,Articulos.Impuestos as Impuestos, Articulos.Precio as Precio, Articulos.Compuesto as Compuesto,Articulos.lstCompuesto as lstCompuesto, Articulos.CodigoBarras as CodigoBarras,Articulos.CodigoMarca as CodigoMarca, Articulos.RefFab as RefFab, Articulos.PVP1 AS PVP1,Articulos.PVP2 AS PVP2, Articulos.PVP3 AS PVP3,Articulos.PrecioActual as PrecioActual,Articulos.Recargo as Recargo,Articulos.ImpuestosR as ImpuestosR,Articulos.CosteR as CosteR,Articulos.Descatalogado as Descatalogado, Articulos.PedirCantidad as PedirCantidad,Articulos.PedirPrecio as PedirPrecio, Articulos.PedirDescripcion as PedirDescripcion,Articulos.GrupoTallas as GrupoTallas, Articulos.UsarTallas as UsarTallas,Articulos.CFondoBoton as CFondoBoton, Articulos.CTextoBoton as CTextoBoton,Articulos.UsarEnvases as UsarEnvases,Articulos.ACocina as ACocina,Articulos.IAE as IAE,Articulos.RutaEtiq as RutaEtiq,Articulos.TipoEtiq as TipoEtiq,Articulos.PasarAWeb as PasarAWeb,Articulos.FechaAlta as FechaAlta,Articulos.CostePeso as CostePeso,Articulos.Peso as Peso,Articulos.UsarPeso as UsarPeso,Articulos.UsarPrecios as UsarPrecios,Familias.Familia as Familia,Marcas.Marca as Marca FROM Articulos LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo WHERE CodArticulo='" & Replace(LineaT.SubItems(6).Text, "'", "''") & "'", Datos)
                        If Datos.Tables(0).Rows.Count > 0 Then
                            For Each row As DataRow In Datos.Tables(0).Rows
                                Dim CadArt As String
                                Dim Varfam As String
                                Dim Varcodif As String
                                Dim Varmarc As String
                                Dim Varcodmarc As String
                                Dim ExisteCod As Boolean
                                Dim i As Integer

                                ' Fields are separated by the two-character sequence "¬'".
                                ' Booleans are written as "1" or "0", missing numbers as 0, and
                                ' the registration date as dd/MM/yy. Two positions are written as
                                ' empty strings.
                                sw.WriteLine(ExtraeCampo(row.Item("CodArticulo")) & "¬'" & ExtraeCampo(row.Item("Nombre")) & "¬'" & ExtraeCampo(row.Item("Descripcion")) & "¬'" & ExtraeCampo(row.Item("CodigoFam")) & "¬'" & "" & "¬'" & ExtraeCampo(row.Item("Coste"), 0) & "¬'" & ExtraeCampo(row.Item("PVP"), 0) & "¬'" & ExtraeCampo(row.Item("Beneficio"), 0) & "¬'" & ExtraeCampo(row.Item("Impuestos"), 0) & "¬'" & ExtraeCampo(row.Item("Precio"), 0) & "¬'" & IIf(ExtraeCampo(row.Item("Compuesto"), False), "1", "0") & "¬'" & ExtraeCampo(row.Item("lstCompuesto")) & "¬'" & ExtraeCampo(row.Item("CodigoBarras")) & "¬'" & ExtraeCampo(row.Item("CodigoMarca")) & "¬'" & ExtraeCampo(row.Item("RefFab")) & "¬'" & ExtraeCampo(row.Item("PVP1"), 0) & "¬'" & ExtraeCampo(row.Item("PVP2"), 0) & "¬'" & ExtraeCampo(row.Item("PVP3"), 0) & "¬'" & ExtraeCampo(row.Item("PrecioActual"), 0) & "¬'" & ExtraeCampo(row.Item("Recargo"), 0) & "¬'" & ExtraeCampo(row.Item("ImpuestosR"), 0) & "¬'" & ExtraeCampo(row.Item("CosteR"), 0) & "¬'" & IIf(ExtraeCampo(row.Item("Descatalogado"), False), "1", "0") & "¬'" & IIf(ExtraeCampo(row.Item("PedirCantidad"), False), "1", "0") & "¬'" & IIf(ExtraeCampo(row.Item("PedirPrecio"), False), "1", "0") & "¬'" & IIf(ExtraeCampo(row.Item("PedirDescripcion"), False), "1", "0") & "¬'" & "" & "¬'" & ExtraeCampo(row.Item("GrupoTallas")) & "¬'" & IIf(ExtraeCampo(row.Item("UsarTallas"), False), "1", "0") & "¬'" & ExtraeCampo(row.Item("CFondoBoton"), 0) & "¬'" & ExtraeCampo(row.Item("CTextoBoton"), 0) & "¬'" & IIf(ExtraeCampo(row.Item("UsarEnvases"), False), "1", "0") & "¬'" & IIf(ExtraeCampo(row.Item("ACocina"), False), "1", "0") & "¬'" & ExtraeCampo(row.Item("IAE")) & "¬'" & ExtraeCampo(row.Item("RutaEtiq")) & "¬'" & ExtraeCampo(row.Item("TipoEtiq")) & "¬'" & IIf(ExtraeCampo(row.Item("PasarAWeb"), False), "1", "0") & "¬'" & Format(CDate(ExtraeCampo(row.Item("FechaAlta"), CDate("01/01/00"))), "dd/MM/yy") & "¬'" & ExtraeCampo(row.Item("CostePeso"), 0) & "¬'" & ExtraeCampo(row.Item("Peso"), 0) & "¬'" & IIf(ExtraeCampo(row.Item("UsarPeso"), False), "1", "0") & "¬'" & IIf(ExtraeCampo(row.Item("UsarPrecios"), False), "1", "0"))

                                Varfam = ExtraeCampo(row.Item("Familia"))
                                Varcodif = ExtraeCampo(row.Item("CodigoFam"))
                                Varmarc = ExtraeCampo(row.Item("Marca"))
                                Varcodmarc = ExtraeCampo(row.Item("CodigoMarca"))

                                'Familias
                                ExisteCod = False
                                ' Uses the same spare-slot pattern as the stock lists. When the
                                ' array holds only the empty slot, the first code goes straight
                                ' in. After that, a code is added only if no earlier slot has it.
                                ' Empty family or brand codes are skipped.
                                If Not Varcodif = "" Then
                                    If Familias.GetLength(0) - 1 > 0 Then
                                        For i = 0 To Familias.GetLength(0) - 2
                                            If Familias(i).Codigo = Varcodif Then
                                                ExisteCod = True
                                                Exit For
                                            End If
                                        Next
                                        If Not ExisteCod Then
                                            Familias(Familias.GetLength(0) - 1).Codigo = Varcodif
                                            Familias(Familias.GetLength(0) - 1).Familia = Varfam
                                            ReDim Preserve Familias(Familias.GetLength(0))
                                        End If
                                    Else
                                        Familias(Familias.GetLength(0) - 1).Codigo = Varcodif
                                        Familias(Familias.GetLength(0) - 1).Familia = Varfam
                                        ReDim Preserve Familias(Familias.GetLength(0))
                                    End If
                                End If

                                'Marcas
                                ExisteCod = False
                                If Not Varcodmarc = "" Then
                                    If Marcas.GetLength(0) - 1 > 0 Then
                                        For i = 0 To Marcas.GetLength(0) - 2
                                            If Marcas(i).Codigo = Varcodmarc Then
                                                ExisteCod = True
                                                Exit For
                                            End If
                                        Next
                                        If Not ExisteCod Then
                                            Marcas(Marcas.GetLength(0) - 1).Codigo = Varcodmarc
                                            Marcas(Marcas.GetLength(0) - 1).Marca = Varmarc
                                            ReDim Preserve Marcas(Marcas.GetLength(0))
                                        End If
                                    Else
                                        Marcas(Marcas.GetLength(0) - 1).Codigo = Varcodmarc
                                        Marcas(Marcas.GetLength(0) - 1).Marca = Varmarc
                                        ReDim Preserve Marcas(Marcas.GetLength(0))
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next

                ' Writes each collected family as "code¬'name", excluding the spare last slot.
                sw.WriteLine("*#FAMILIAS*#")
                For I As Integer = 0 To Familias.GetLength(0) - 2
                    sw.WriteLine(Familias(I).Codigo & "¬'" & Familias(I).Familia)
                Next


                ' Same layout as the families: "code¬'name" per collected brand, without the spare
                ' slot.
                sw.WriteLine("*#MARCAS*#")
                For I As Integer = 0 To Marcas.GetLength(0) - 2
                    sw.WriteLine(Marcas(I).Codigo & "¬'" & Marcas(I).Marca)
                Next


                ' Writes every barcode of each coded line's article as "article¬'barcode".
                sw.WriteLine("*#CODIGOSBARRAS*#")
                For Each LineaT As ListViewItem In Me.Tabla.Items
                    If Not Trim(LineaT.SubItems(6).Text) = "" Then 'Linea de código
                        ConsultaSQL("Select * FROM CodigosBarras WHERE CodArticulo='" & Replace(LineaT.SubItems(6).Text, "'", "''") & "'", Datos)
                        If Datos.Tables(0).Rows.Count > 0 Then
                            For Each row As DataRow In Datos.Tables(0).Rows
                                sw.WriteLine(ExtraeCampo(row.Item("CodArticulo")) & "¬'" & ExtraeCampo(row.Item("CodigoBarras")))
                            Next
                        End If
                    End If
                Next

                ' This section is written only when VersionTPV = 4. It holds the PreciosArticulos
                ' row for each line with a price code in column 10. Missing Indice defaults to 1
                ' and missing amounts default to 0.
                If VersionTPV = 4 Then
                    sw.WriteLine("*#PRECIOSARTICULOS*#")
                    For Each LineaT As ListViewItem In Me.Tabla.Items
                        If Not LineaT.SubItems(10).Text = "" Then
                            ConsultaSQL("SELECT CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso FROM PreciosArticulos WHERE CodArticulo='" & Replace(LineaT.SubItems(6).Text, "'", "''") & "' AND CodPropio='" & Replace(LineaT.SubItems(10).Text, "'", "''") & "'", Datos2)
                            If Datos2.Tables(0).Rows.Count > 0 Then
                                For Each row As DataRow In Datos2.Tables(0).Rows
                                    sw.WriteLine(ExtraeCampo(row.Item("CodArticulo")) & "¬'" & ExtraeCampo(row.Item("Indice"), 1) & "¬'" & ExtraeCampo(row.Item("NProveedor")) & "¬'" & ExtraeCampo(row.Item("CodPropio")) & "¬'" & ExtraeCampo(row.Item("PVP3"), 0) & "¬'" & ExtraeCampo(row.Item("PVP2"), 0) & "¬'" & ExtraeCampo(row.Item("PVP1"), 0) & "¬'" & ExtraeCampo(row.Item("PVP"), 0) & "¬'" & ExtraeCampo(row.Item("TipoIvaVenta"), 0) & "¬'" & ExtraeCampo(row.Item("RecargoVenta"), 0) & "¬'" & ExtraeCampo(row.Item("BaseImpVenta"), 0) & "¬'" & ExtraeCampo(row.Item("Beneficio"), 0) & "¬'" & ExtraeCampo(row.Item("BeneficioPor"), 0) & "¬'" & ExtraeCampo(row.Item("PrecioIvaCompra"), 0) & "¬'" & ExtraeCampo(row.Item("TipoIvaCompra"), 0) & "¬'" & ExtraeCampo(row.Item("RecargoCompra"), 0) & "¬'" & ExtraeCampo(row.Item("BaseImpCompra"), 0) & "¬'" & ExtraeCampo(row.Item("CosteGramo"), 0) & "¬'" & ExtraeCampo(row.Item("Peso"), 0))

                                Next
                            End If
                        End If
                    Next
                End If

                sw.WriteLine("*#ALBARAN*#")
                ' The note record has empty leading fields, the fixed client code "00000", the
                ' date, two empty fields, and the series plus number.
                sw.WriteLine("¬'" & "00000" & "¬'" & Format(dpFecha.Value, "dd/MM/yy") & "¬'¬'¬'" & Me.cmbSerie.Text & Me.lblCodigo.Text & "¬'")
                sw.WriteLine("*#ALBARANLINEAS*#")

                ' A line is written only when its query returns a row. Lines with a price code
                ' take their values from the joined PreciosArticulos row. Other lines take them
                ' from Articulos alone.
                For Each LineaT As ListViewItem In Me.Tabla.Items
                    If Not LineaT.SubItems(10).Text = "" Then
                        ' The selling price is picked by PrecioActual: '1', '2' or '3' select
                        ' PVP1, PVP2 or PVP3, and any other value selects PVP. Because the
                        ' CodPropio filter is in WHERE, a price row must exist for the line to be
                        ' written.
                        ConsultaSQL("Select Articulos.Nombre as Nombre,PreciosArticulos.BeneficioPor as Beneficio,CASE Articulos.PrecioActual WHEN '1' THEN PreciosArticulos.PVP1 WHEN '2' THEN PreciosArticulos.PVP2 WHEN '3' THEN PreciosArticulos.PVP3 ELSE PreciosArticulos.PVP END as PVP,PreciosArticulos.Indice as Indice, PreciosArticulos.CosteGramo as CostePeso, PreciosArticulos.Peso as Peso, Articulos.UsarPeso as UsarPeso FROM Articulos LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE Articulos.CodArticulo='" & Replace(LineaT.SubItems(6).Text, "'", "''") & "' AND PreciosArticulos.CodPropio='" & Replace(LineaT.SubItems(10).Text, "'", "''") & "'", Datos)

                        If Datos.Tables(0).Rows.Count > 0 Then
                            sw.WriteLine(LineaT.Text & "¬'" & LineaT.SubItems(6).Text & "¬'" & LineaT.SubItems(1).Text & "¬'" & LineaT.SubItems(8).Text & "¬'" & LineaT.SubItems(4).Text & "¬'" & LineaT.SubItems(5).Text & "¬'" & "" & "¬'" & LineaT.SubItems(7).Text & "¬'" & LineaT.SubItems(3).Text & "¬'" & LineaT.SubItems(9).Text & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("CostePeso"), 0) & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("Peso"), 0) & "¬'" & IIf(ExtraeCampo(Datos.Tables(0).Rows(0).Item("UsarPeso"), False), "1", "0") & "¬'" & LineaT.SubItems(2).Text & "¬'" & "0" & "¬'" & "1" & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("Indice"), 0) & "¬'" & LineaT.SubItems(10).Text & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("Beneficio"), 0) & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("PVP"), 0) & "¬'")
                        End If
                    Else
                        ConsultaSQL("Select Nombre,Beneficio,CASE PrecioActual WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 ELSE PVP END as PVP,CostePeso,Peso,UsarPeso FROM Articulos  WHERE CodArticulo='" & Replace(LineaT.SubItems(6).Text, "'", "''") & "'", Datos)

                        If Datos.Tables(0).Rows.Count > 0 Then
                            ' Differs from the price-code branch in three fixed fields, written
                            ' here as "0", "0", "0" instead of "0", "1" and the price index.
                            ' Beneficio also comes from Articulos instead of BeneficioPor.
                            sw.WriteLine(LineaT.Text & "¬'" & LineaT.SubItems(6).Text & "¬'" & LineaT.SubItems(1).Text & "¬'" & LineaT.SubItems(8).Text & "¬'" & LineaT.SubItems(4).Text & "¬'" & LineaT.SubItems(5).Text & "¬'" & "" & "¬'" & LineaT.SubItems(7).Text & "¬'" & LineaT.SubItems(3).Text & "¬'" & LineaT.SubItems(9).Text & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("CostePeso"), 0) & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("Peso"), 0) & "¬'" & IIf(ExtraeCampo(Datos.Tables(0).Rows(0).Item("UsarPeso"), False), "1", "0") & "¬'" & LineaT.SubItems(2).Text & "¬'" & "0" & "¬'" & "0" & "¬'" & "0" & "¬'" & LineaT.SubItems(10).Text & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("Beneficio"), 0) & "¬'" & ExtraeCampo(Datos.Tables(0).Rows(0).Item("PVP"), 0) & "¬'")
                        End If
                    End If

                Next
                sw.Close()
            End If
            ' True is returned after a successful commit even if the user cancels the save dialog.
            Return True

        End If

    End Function

    ''' <summary>
    ''' Reverses a transfer of the note loaded in the Tags. For each stored line it subtracts the
    ''' quantity from the note's AlmTerm warehouse and adds it back to the line's own warehouse, all
    ''' in one transaction. It returns True only when that transaction commits.
    ''' </summary>
    Private Function DevolverStock() As Boolean
        Dim cmd As SqlClient.SqlCommand
        Dim Sql As String
        Dim Datos As New DataSet
        Dim Datos2 As New DataSet
        Dim Datos3 As New DataSet
        Dim ConsultaError As String = ""
        Dim Err As Boolean = False
        Dim AlmPpal As String

        ' With several header rows the last AlmTerm wins. With no header row nothing is touched
        ' and the result is False.
        ConsultaSQL("SELECT AlmTerm FROM AlbaranesS WHERE Codigo='" & Replace(cmbSerie.Tag & lblCodigo.Tag, "'", "''") & "'", Datos3)
        If Datos3.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos3.Tables(0).Rows
                AlmPpal = ExtraeCampo(row.Item(0))
            Next
        Else
            Return False
        End If
        ' Only a two-character warehouse code is accepted. Anything else returns False before the
        ' transaction is opened.
        If Not Len(AlmPpal) = 2 Then Return False

        ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(cmbSerie.Tag & lblCodigo.Tag, "'", "''") & "'", Datos3)

        cmd = Conexion.CreateCommand
        Conexion.Open()
        Dim trans As SqlClient.SqlTransaction
        trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        cmd.Connection = Conexion
        cmd.Transaction = trans
        Try
            ' A note without lines commits an empty transaction and so returns True.
            If Datos3.Tables(0).Rows.Count > 0 Then
                Dim j As Integer = 0
                For Each row As DataRow In Datos3.Tables(0).Rows
                    Dim Cad As String
                    Dim cantd As Double
                    Dim cantt As Double
                    Dim Art As String
                    Dim AlmOrig As String
                    Dim GrupoTallas As String
                    Dim Talla As String
                    Dim CodEnvase As String
                    cantd = ExtraeCampo(row.Item("Cantidad"), 0)
                    cantt = cantd * -1
                    Art = ExtraeCampo(row.Item("CodArticulo"))
                    AlmOrig = ExtraeCampo(row.Item("CodAlmacen"))
                    GrupoTallas = ExtraeCampo(row.Item("GrupoTallas"))
                    Talla = ExtraeCampo(row.Item("Talla"))
                    CodEnvase = ExtraeCampo(row.Item("CodEnvase"))
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CodArticulo", Art)
                    cmd.Parameters.AddWithValue("@AlmPpal", AlmPpal)
                    cmd.Parameters.AddWithValue("@AlmOrig", AlmOrig)
                    cmd.Parameters.AddWithValue("@GrupoTallas", GrupoTallas)
                    cmd.Parameters.AddWithValue("@Talla", Talla)
                    cmd.Parameters.AddWithValue("@CodEnvase", CodEnvase)
                    ' Only UPDATEs are issued, so a key with no Stock row in either warehouse is
                    ' left unchanged for that side. For example, a stored line of 5 does 02 -5 and
                    ' 01 +5.
                    Cad = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(cantt) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@AlmPpal AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                    cmd.CommandText = Cad
                    cmd.ExecuteNonQuery()
                    Cad = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(cantd) & ") WHERE CodArticulo=@CodArticulo AND CodAlmacen=@AlmOrig AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                    cmd.CommandText = Cad
                    cmd.ExecuteNonQuery()
                    j = j + 1
                    ' Lets the form repaint between lines while a long note is being processed.
                    Application.DoEvents()
                Next
            End If
            trans.Commit()
            Err = False
        Catch ex As Exception
            Try
                trans.Rollback("Transaccion2")
            Catch ex2 As SqlClient.SqlException
                If trans.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            Err = True
        Finally
            Conexion.Close()
           
        End Try

        Return Not Err
    End Function

    Private Sub btnTermConectado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermConectado.Click
        ' Takes the last two characters of the entry as the terminal number. For example, "Caja -
        ' 02" gives "02". The message appears only when ConexionTerminal reports success.
        If ConexionTerminal(Microsoft.VisualBasic.Right(cmbTerminales.Text, 2)) Then
            MsgBox("El Terminal " & cmbTerminales.Text & " Está en Funcionamiento", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged
       
    End Sub
End Class
