' Loads a stored delivery note into this dialog, switches the dialog between read-only and editing
' states, prints or previews the note, and shows the transfer controls. RellenaAlbaran reads the
' note header from AlbaranesS and its lines from AlbaranesLineasS into the Tabla list, in a fixed
' column order. Imprimir later reads that list back by column position, so both methods must agree
' on the layout. Bloquear and Desbloquear set which buttons are usable, and Cancelar chooses
' between clearing and reloading based on ModAlbaran.
#Region " Option "

Option Explicit On

#End Region

#Region " Imports "

Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

#End Region

Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form

#Region " Declaraciones de procedimientos "

    ''' <summary>
    ''' NAlbaran is split by position: for "A123" the first character "A" selects the series and
    ''' "123" becomes the code. The same DataSet is passed to both queries, and Tables(0) is read
    ''' after each one.
    ''' </summary>
    Private Sub RellenaAlbaran()
        Dim row As DataRow
        Dim i As Long
        Dim dt As New DataSet

        'Rellenamos los datos de las series de albaranes
        cmbSerie.SelectedIndex = cmbSerie.FindStringExact(Mid(NAlbaran, 1, 1))
        ' The Tag values keep the number as it was loaded, and Imprimir builds the printed number
        ' from these Tags rather than from the current text.
        cmbSerie.Tag = cmbSerie.Text

        'Rellena datos cabecera
        lblCodigo.Text = Mid(NAlbaran, 2)
        lblCodigo.Tag = lblCodigo.Text

        'En primer lugar comprobamos que el cliente que quiere abrir tenga datos
        ConsultaSQL("SELECT Cliente,Fecha,Facturado,Observaciones,Transpaso,AlmTerm " & _
                    "FROM AlbaranesS WHERE Codigo='" & Replace(cmbSerie.Text & lblCodigo.Text, "'", "''") & "'", dt)


        ' If no header row is found, the grid and totals are left unchanged.
        If dt.Tables(0).Rows.Count > 0 Then
            For Each row In dt.Tables(0).Rows

                txtNCliente.Text = ExtraeCampo(row.Item(0))
                ' The date is read with "01/01/00" as ExtraeCampo's second argument, then
                ' converted by CDate using the current culture.
                dpFecha.Value = CDate(ExtraeCampo(row.Item(1), "01/01/00"))

                ' When Facturado is "Si", the note has been invoiced and line editing is switched
                ' off. Any other value leaves the button as it is.
                If ExtraeCampo(row.Item(2), "No") = "Si" Then btnModificar.Enabled = False

                txtObservaciones.Text = ExtraeCampo(row.Item(3))

                'si es un transpaso, canviamos la combobox por el almacen que corresponda
                ckTranspaso.Checked = CBool(ExtraeCampo(row.Item("Transpaso"), False))

                ' Setting ckTranspaso.Checked raises ckTranspaso_CheckedChanged, which fills
                ' cmbAlmacen. That is why the loop below can find entries to match.
                If ckTranspaso.Checked = True Then
                    For i = 0 To cmbAlmacen.Items.Count - 1
                        ' Only the first two characters of each entry are compared. For example,
                        ' the entry "03 - Central" matches an AlmTerm of "03". The first match
                        ' wins, and if nothing matches, the selection is left as it was.
                        If Microsoft.VisualBasic.Left(CStr(cmbAlmacen.Items.Item(CInt(i))), 2) = ExtraeCampo(row.Item("AlmTerm")) Then
                            cmbAlmacen.SelectedIndex = CInt(i)
                            Exit For
                        End If
                    Next
                End If

            Next


            'rellena detalles
            ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran='" & Replace(cmbSerie.Text & lblCodigo.Text, "'", "''") & _
                        "' ORDER BY cdLinea", dt)

            'Borramos el contenido de la tabla
            Tabla.Items.Clear()

            If dt.Tables(0).Rows.Count > 0 Then
                For Each row In dt.Tables(0).Rows

                    ' Column order: 0 ref, 1 quantity, 2 concept, 3 size, 4 price, 5 amount, 6
                    ' article, 7 size group, 8 warehouse, 9 container, 10 price code, 11 and 12
                    ' blank. Imprimir reads columns 1 to 5 by index, so inserting a column here
                    ' shifts what gets printed. Zero quantities, prices and amounts are shown as
                    ' empty text.
                    With Tabla.Items.Add(ExtraeCampo(row.Item("CodigoRef")))
                        .Subitems.Add(IIf(ExtraeCampo(row.Item("Cantidad"), 0) = 0, "", ExtraeCampo(row.Item("Cantidad"), 0)))
                        .Subitems.Add(ExtraeCampo(row.Item("Concepto")))
                        ' Columns that only apply to some Comun.VersionTPV values are still added
                        ' as "" in other versions, so the index of every later column stays fixed.
                        .Subitems.Add(IIf(Comun.VersionTPV = 2, ExtraeCampo(row.Item("Talla")), ""))
                        .Subitems.Add(IIf(ExtraeCampo(row.Item("Precio"), 0) = 0, "", Format(ExtraeCampo(row.Item("Precio"), 0), Comun.DecimVenta)))
                        .Subitems.Add(IIf(ExtraeCampo(row.Item("Importe"), 0) = 0, "", Format(ExtraeCampo(row.Item("Importe"), 0), Comun.DecimVenta)))
                        .Subitems.Add(ExtraeCampo(row.Item("CodArticulo")))

                        .Subitems.Add(IIf(Comun.VersionTPV = 2, ExtraeCampo(row.Item("GrupoTallas")), ""))

                        .Subitems.Add(ExtraeCampo(row.Item("CodAlmacen")))
                        .SubItems.Add(IIf(Comun.VersionTPV = 3, ExtraeCampo(row.Item("CodEnvase")), ""))
                        .SubItems.Add(IIf(Comun.VersionTPV = 4, ExtraeCampo(row.Item("CodPrecio")), ""))

                        .SubItems.Add("") 'PreciV
                        .SubItems.Add("") 'ImporP
                    End With
                Next
            End If

            'calcula totales
            Calcular()
        End If
    End Sub


    ''' <summary>
    ''' For a new note (ModAlbaran False), confirming clears and locks the form. For an existing
    ''' note, confirming throws away the edits by reloading the note from the database.
    ''' </summary>
    Private Sub Cancelar()

        If Not ModAlbaran Then
            Dim res As Object = MsgBox("¿Desea cancelar El Albarán actual? El Albarán no será guardado", _
                                       MsgBoxStyle.YesNo)

            If res = MsgBoxResult.Yes Then
                limpiar()

                Bloquear()
                DatosFactura.Enabled = False
                RellenaSeries()

                DatosCliente.Enabled = False
            End If
        Else
            Dim resp As Object = MsgBox("¿Desea descartar los cambios efectuados en el Albarán actual?", _
                                        MsgBoxStyle.YesNo)

            If resp = MsgBoxResult.Yes Then
                ' Bloquear runs first because it disables btnMod and both print buttons. The next
                ' lines turn those back on for the note that stays on screen.
                Bloquear()
                btnMod.Enabled = True
                btnImprimir.Enabled = True
                btnImprimir2.Enabled = True
                RellenaAlbaran()
            End If
        End If
    End Sub


    ''' <summary>
    ''' After this call, btnNuevo is the only button left enabled.
    ''' </summary>
    Private Sub Bloquear()
        '-Función que bloquea todo la ventana de albaranes
        DatosFactura.Enabled = False
        DatosCliente.Enabled = False
        Observaciones.Enabled = False

        btnAñadir.Enabled = False
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
        btnGuardar.Enabled = False
        btnNuevo.Enabled = True
        btnMod.Enabled = False
        btnCancelar.Enabled = False

        btnImprimir.Enabled = False
        btnImprimir2.Enabled = False
    End Sub

    ''' <summary>
    ''' Editing state: the data panels, Guardar and Cancelar are enabled. The add, delete and modify
    ''' line buttons stay off until Desbloquear2 or the Tabla selection handler turns them on.
    ''' </summary>
    Private Sub Desbloquear()
        DatosFactura.Enabled = True
        DatosCliente.Enabled = True
        Observaciones.Enabled = True

        btnAñadir.Enabled = False
        btnEliminar.Enabled = False
        btnModificar.Enabled = False

        btnGuardar.Enabled = True
        btnNuevo.Enabled = False

        btnMod.Enabled = False
        btnCancelar.Enabled = True

        btnImprimir.Enabled = False
        btnImprimir2.Enabled = False

    End Sub

    Private Sub Desbloquear2()
        ' Adding lines is allowed only when btnMod is disabled, which is how Desbloquear leaves
        ' it.
        If btnMod.Enabled = False Then btnAñadir.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a Dataset1 with one Factura header row and one Detalle row per Tabla item, binds it
    ''' to an Albaran report, and then either previews it or sends it to a chosen printer.
    ''' </summary>
    Private Sub Imprimir(Optional ByVal Previsualizar As Boolean = False)
        Dim INF_ As Albaran, item As ListViewItem
        Dim dset As Dataset1
        Dim dtVisible As New DataSet
        Dim I As Integer

        '-Obtenemos los paràmetros de visualización de precios y cantidades del albarán
        Dim esvisible As Boolean = True
        ' The series' IsVis flag decides the report title. If the series has no row, esvisible
        ' stays True and the title is "ALBARAN".
        ConsultaSQL("SELECT IsVis FROM SeriesAlbaranes WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "'", _
                    dtVisible)
        If dtVisible.Tables(0).Rows.Count > 0 Then
            esvisible = CBool(ExtraeCampo(dtVisible.Tables(0).Rows(0).Item("IsVis"), True))
        End If

        '-Creamos el DataSet de impresión
        dset = New Dataset1

        '-Primero la cabecera
        With dset.Factura

            ' The number comes from the Tags set in RellenaAlbaran. The date is formatted as
            ' dd/MM/yy and parsed again, which drops its time part. lblTotal must hold numeric
            ' text, or CDbl throws.
            .AddFacturaRow(CStr(cmbSerie.Tag & lblCodigo.Tag), txtNCliente.Text, lblNombre.Text & vbNewLine & _
                           lblDireccion.Text & vbNewLine & lblCP.Text & " " & lblPoblacion.Text & vbNewLine & _
                           lblProvincia.Text & " " & lblPais.Text, lblCIF.Text, lblDireccion.Text, _
                           lblCP.Text, lblPoblacion.Text, lblProvincia.Text, lblPais.Text, CDate(Format(dpFecha.Value, "dd/MM/yy")), _
                           0, CStr(0), 0, CDbl(lblTotal.Text), _
                           CStr(IIf(esvisible = True, "ALBARAN", "PROPUESTA DE PEDIDO")), "", "", "", "", "", "", txtObservaciones.Text, _
                           0, 0, "", 0)
        End With

        '-Cargamos la colección con los productos vendidos
        I = 1
        For Each item In Tabla.Items

            dset.Detalle.AddDetalleRow(CLng(I), CStr(CDbl(TextoNumerico(item.SubItems(1).Text, "0", -1))), _
                                       CStr(IIf(item.Text <> "", item.Text & " - ", "") & item.SubItems(2).Text), _
                                       CStr(IIf(item.SubItems(4).Text = "", "", Format( _
                                                CDbl(TextoNumerico(item.SubItems(4).Text, "0", -1)), _
                                                "##,###,##" & Comun.DecimVenta))), _
                                       0, _
                                       CStr(IIf(item.SubItems(5).Text = "", "", Format( _
                                                CDbl(TextoNumerico(item.SubItems(5).Text, "0", -1)), _
                                                "##,###,##" & Comun.DecimVenta))), _
                                                item.SubItems(3).Text, "", "")
            I += 1
        Next

        '-Se cargan los datos de la cabecera
        CargarDatosCabecera(dset, esvisible)

        '-Hacemos el cambio en el objeto report
        INF_ = New Albaran
        ' The report gets its data only from dset, so everything must be added to dset before this
        ' call.
        CType(INF_, ReportDocument).SetDataSource(dset)

        '-Se imprime o se visualiza el informe
        If Previsualizar Then
            Dim DLG As New dlgImprimir
            DLG.Owner = Me
            DLG.Impresora.ReportSource = INF_
            DLG.Impresora.Refresh()
            DLG.ShowDialog()
        Else
            ' A new PrinterSettings is created each time, so the dialog opens on the system
            ' default printer. The chosen copies, collation and page range are then passed on to
            ' PrintToPrinter.
            Impresora.PrinterSettings = New Printing.PrinterSettings()
            If Impresora.ShowDialog = DialogResult.OK Then
                CType(INF_, ReportDocument).PrintOptions.PrinterName = Impresora.PrinterSettings.PrinterName
                CType(INF_, ReportDocument).PrintToPrinter(Impresora.PrinterSettings.Copies, _
                                                           Impresora.PrinterSettings.Collate, _
                                                           Impresora.PrinterSettings.FromPage, _
                                                           Impresora.PrinterSettings.ToPage)
            End If
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' Lines can be changed only while editing (Guardar enabled) with a 5-character customer
        ' code. With one selected line, both modify and delete are allowed. With several, only
        ' delete is.
        If (btnGuardar.Enabled = True) And (Len(txtNCliente.Text) = 5) Then
            If Tabla.SelectedItems.Count = 1 Then
                btnModificar.Enabled = True
                btnEliminar.Enabled = True
            ElseIf Tabla.SelectedItems.Count > 1 Then
                btnModificar.Enabled = False
                btnEliminar.Enabled = True
            Else
                btnModificar.Enabled = False
                btnEliminar.Enabled = False
            End If
        Else
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
        End If
    End Sub

    Private Sub RellenaTerminales()
        Dim row As DataRow, dtterm As New DataSet

        'creamos la consulta SELECT con el codigo de terminal 
        'y lo añadimos al ComboBox
        cmbTerminales.Items.Clear()

        ' The current terminal is left out of the list, and each entry is shown as "Descripcion -
        ' NTerminal".
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal <> '" & Replace(Comun.CodigoTerminal, "'", "''") & "' Order BY Descripcion", dtterm)

        If dtterm.Tables(0).Rows.Count > 0 Then
            For Each row In dtterm.Tables(0).Rows
                cmbTerminales.Items.Add(ExtraeCampo(row.Item("Descripcion")) & " - " & _
                                        ExtraeCampo(row.Item("NTerminal")))
            Next
        End If

        If cmbTerminales.Items.Count > 0 Then cmbTerminales.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' With TranspasoFichero True, the warehouse list is shown; otherwise, the terminal list and
    ''' the connected-terminal button are shown. The other control is not hidden in that branch.
    ''' Unchecking the box hides all four controls.
    ''' </summary>
    Private Sub ckTranspaso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckTranspaso.CheckedChanged
        'Si marca transpaso, le indicamos
        If ckTranspaso.Checked = True Then
            'Rellenamos lista de terminales
            RellenaTerminales()

            'Rellenamos Almacen
            RellenaAlmacenes()

            lblterminal.Visible = True

            If TranspasoFichero Then 'si TranspasoFichero es true, saldrá el almacen activo
                btnTermConectado.Visible = False
                cmbAlmacen.Visible = True
            Else 'sino, el terminal que este conectado
                btnTermConectado.Visible = True
                cmbTerminales.Visible = True
            End If
        Else 'sino marca el transpaso, escondemos los controles
            lblterminal.Visible = False
            cmbTerminales.Visible = False
            cmbAlmacen.Visible = False
            btnTermConectado.Visible = False
        End If
    End Sub


#End Region

End Class
