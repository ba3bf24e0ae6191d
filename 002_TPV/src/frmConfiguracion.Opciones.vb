' Event handlers for the configuration form, plus the routine that stores the chosen image in the
' database. Most handlers show, hide or enable panels as checkboxes and radio buttons change, or
' pass edited text boxes to FormatoTextBox with a per-field format code. A preview of the
' article-code layout is rebuilt by Ejemplo whenever one of its options changes. The ad-line list
' TablaPubli is filled from PubliVisor and edited through dlgAñadirPubliVisor, and NumeraTabla
' renumbers it after each change. Imagen1 is the shared image state: Button1_Click and
' btnBorrarImagen_Click set or clear it, and guardaImagen later writes it to the configuracion
' table.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Imaging
Partial Public Class frmConfiguracion
	Inherits System.Windows.Forms.Form
#Region "Campos de Configuración"

    ''' <summary>
    ''' Writes the current Imagen1 to the imagen column of configuracion in two steps on one
    ''' command: it first blanks the column, then, only if Imagen1 is set, stores it as JPEG bytes.
    ''' Because the blanking always runs, a cleared image (Imagen1 Nothing) leaves the column empty
    ''' rather than keeping the old picture. Conexion is opened here and closed in the Finally
    ''' block, so the connection is released whether the updates succeed or throw.
    ''' </summary>
    Private Sub guardaImagen()
        Dim SQLstring As String
        Dim Comand As SqlClient.SqlCommand = Conexion.CreateCommand()

        Conexion.Open()
        Try

        ' No WHERE clause, so every row of configuracion is affected, both here and in the second
        ' update.
        SQLstring = "Update configuracion set imagen=''"
        Comand.CommandText = SQLstring
        Comand.ExecuteNonQuery()

        If Not Imagen1 Is Nothing Then


            Dim ImageData() As Byte
            Dim ImageStream As New MemoryStream()
            Dim ImagenParam As SqlClient.SqlParameter
            ' The image is re-encoded as JPEG whatever its source format was, so the stored bytes
            ' are always JPEG.
            Imagen1.Save(ImageStream, ImageFormat.Jpeg)

            ' ReDim takes the upper bound, so Length - 1 gives exactly Length bytes; a 2048-byte
            ' stream yields indices 0 to 2047.
            ReDim ImageData(ImageStream.Length - 1)
            ' Save leaves the stream positioned at its end; without rewinding, Read would copy
            ' nothing and the array would stay all zeros.
            ImageStream.Position = 0
            ImageStream.Read(ImageData, 0, ImageStream.Length)


            SQLstring = "Update configuracion set imagen=@Imagen"
            ' The parameter is created and added only for this second statement; the first update
            ' ran without parameters on the same command object.
            ImagenParam = New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
            Comand.CommandText = SQLstring
            ImagenParam.Value = ImageData
            Comand.Parameters.Add(ImagenParam)
            Comand.ExecuteNonQuery()

        End If
        Finally
            Conexion.Close()
        End Try
    End Sub
#End Region

#Region "Botones Generales"
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
#End Region

#Region "Modulos"

    ''' <summary>
    ''' Loads all warehouses ordered by name into cmbAlmacenes as "Nombre - Codigo", selects the
    ''' first one, then looks for the entry matching AlmacenDefecto. If the table is empty the combo
    ''' stays empty with no selection.
    ''' </summary>
    Private Sub RellenaCombo()
        Dim i As Long
        Dim Data1 As DataSet
        Dim registro As DataRow
        'Rellenamos la combo y la tabla
        Me.cmbAlmacenes.Items.Clear()

        ConsultaSQL("SELECT * FROM Almacenes Order BY Nombre", Data1)

        If Data1.Tables(0).Rows.Count > 0 Then
            For Each registro In Data1.Tables(0).Rows
                cmbAlmacenes.Items.Add(ExtraeCampo(registro("Nombre"), "", "dd/MM/yy") & " - " & ExtraeCampo(registro("Codigo"), "", "dd/MM/yy"))
            Next
            ' Selecting index 0 first guarantees a selection even when AlmacenDefecto is empty or
            ' matches nothing.
            Me.cmbAlmacenes.SelectedIndex = 0
            If AlmacenDefecto <> "" Then
                For i = 0 To cmbAlmacenes.Items.Count - 1
                    ' Only the last two characters of each entry are compared, so the match works
                    ' on codes of up to two characters: "Central - 01" matches AlmacenDefecto
                    ' "01". A longer AlmacenDefecto can never match, and the first entry stays
                    ' selected.
                    If Microsoft.VisualBasic.Strings.Right(CStr(cmbAlmacenes.Items.Item(CInt(i))), 2) = AlmacenDefecto Then
                        cmbAlmacenes.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' The controls inside gbPropio are usable only while ckHabilitar is checked.
    ''' </summary>
    Private Sub ckHabilitar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckHabilitar.CheckedChanged
        If Me.ckHabilitar.Checked = True Then
            gbPropio.Enabled = True
        Else
            gbPropio.Enabled = False
        End If
    End Sub

    Private Sub txtPrefijo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrefijo.TextChanged
        ' Applies format code 56 to the prefix, then refreshes the preview so it shows the new
        ' prefix text.
        FormatoTextBox((sender), 56)
        Ejemplo()
    End Sub

    Private Sub ckPrefijo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrefijo.CheckedChanged
        If Me.ckPrefijo.Checked = True Then
            txtPrefijo.Enabled = True
        Else
            txtPrefijo.Enabled = False
        End If
        Ejemplo()
    End Sub

    ''' <summary>
    ''' Draws a 1-pixel gray vertical divider at x = 270, from y = 10 to y = 180 in gbPropio's
    ''' coordinates, on every repaint. The pen is created and disposed on each paint.
    ''' </summary>
    Private Sub gbPropio_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gbPropio.Paint
        Dim pluma As New Pen(Color.FromKnownColor(KnownColor.Gray), 1)
        Dim myGraphics As Graphics

        myGraphics = e.Graphics
        myGraphics.DrawLine(pluma, 270, 10, 270, 180)
        pluma.Dispose()
    End Sub

    ''' <summary>
    ''' ckNumIndependiente is offered only while the family part is included in the code.
    ''' </summary>
    Private Sub ckFamilia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFamilia.CheckedChanged
        Ejemplo()
        If Me.ckFamilia.Checked = True Then
            ckNumIndependiente.Visible = True
        Else
            ckNumIndependiente.Visible = False
        End If

    End Sub

    Private Sub ckMarca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMarca.CheckedChanged
        Ejemplo()
    End Sub

    Private Sub ckCodigoArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCodigoArticulo.CheckedChanged
        Ejemplo()
    End Sub
    ''' <summary>
    ''' Rebuilds both preview labels in a fixed order: prefix, family, brand, article. lblFormato
    ''' shows placeholder letters and lblEjemplo shows sample numbers. With prefix "AB" and only
    ''' family and article checked, lblFormato becomes "ABFFFFAAAAAA" and lblEjemplo becomes
    ''' "AB0001000001". The prefix text is used only while ckPrefijo is checked.
    ''' </summary>
    Private Sub Ejemplo()
        lblFormato.Text = IIf(Me.ckPrefijo.Checked, txtPrefijo.Text, "") & IIf(Me.ckFamilia.Checked, "FFFF", "") & IIf(Me.ckMarca.Checked, "MMMM", "") & IIf(Me.ckCodigoArticulo.Checked, "AAAAAA", "")
        lblEjemplo.Text = IIf(Me.ckPrefijo.Checked, txtPrefijo.Text, "") & IIf(Me.ckFamilia.Checked, "0001", "") & IIf(Me.ckMarca.Checked, "0002", "") & IIf(Me.ckCodigoArticulo.Checked, "000001", "")
    End Sub
#End Region

#Region "SubCuentas"
    Private Sub txtSubEmitidas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubEmitidas.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtSubRecibidas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubRecibidas.TextChanged
        FormatoTextBox((sender), 1)
    End Sub
    Private Sub txtDigitos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDigitos.TextChanged
        FormatoTextBox((sender), 1)
    End Sub
    Private Sub txtVenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVenta.TextChanged
        FormatoTextBox((sender), 1)
    End Sub
    Private Sub txtCompra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompra.TextChanged
        FormatoTextBox((sender), 1)
    End Sub
    Private Sub txtSubTicketE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubTicketE.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtSubTicketT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubTicketT.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    ''' <summary>
    ''' Exactly one of gbSubTickets and gbCierres is visible at a time, depending on opTickets.
    ''' </summary>
    Private Sub opTickets_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opTickets.CheckedChanged
        If Me.opTickets.Checked = True Then
            Me.gbSubTickets.Visible = True
            Me.gbCierres.Visible = False
        Else
            Me.gbSubTickets.Visible = False
            Me.gbCierres.Visible = True
        End If
    End Sub


#End Region

#Region "Publicidad Visor"
    ''' <summary>
    ''' Opens the ad-line dialog and, only if it reports Aceptar, appends a row whose number cell is
    ''' Count + 1 and whose two subitems hold the dialog's lines.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim dlg As New dlgAñadirPubliVisor
        dlg.Owner = Me
        dlg.ShowDialog()
        If dlg.Aceptar Then
            With Me.TablaPubli.Items.Add(CStr(Me.TablaPubli.Items.Count + 1))
                .SubItems.Add(dlg.txtLinea1.Text)
                .SubItems.Add(dlg.txtLinea2.Text)
            End With
            NumeraTabla()
        End If

    End Sub


    ''' <summary>
    ''' Sets each row's first cell to its 1-based position, keeping the numbers contiguous. After
    ''' removing row 2 of 3, the old row 3 becomes 2. The Integer is assigned to Text through the
    ''' implicit conversion that Option Strict Off allows.
    ''' </summary>
    Private Sub NumeraTabla()
        Dim i As Integer
        For i = 0 To Me.TablaPubli.Items.Count - 1
            Me.TablaPubli.Items(i).Text = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected; with none, or with several, the click does
    ''' nothing.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        If Me.TablaPubli.SelectedItems.Count = 1 Then
            Me.TablaPubli.Items.Remove(Me.TablaPubli.SelectedItems(0))
            NumeraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Pre-fills the dialog with the selected row's two lines and writes them back only if the
    ''' dialog reports Aceptar. Requires exactly one selected row.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If Me.TablaPubli.SelectedItems.Count = 1 Then
            Dim dlg As New dlgAñadirPubliVisor
            dlg.Owner = Me
            dlg.txtLinea1.Text = Me.TablaPubli.SelectedItems(0).SubItems(1).Text
            dlg.txtLinea2.Text = Me.TablaPubli.SelectedItems(0).SubItems(2).Text
            dlg.ShowDialog()
            If dlg.Aceptar Then
                Me.TablaPubli.SelectedItems(0).SubItems(1).Text = dlg.txtLinea1.Text
                Me.TablaPubli.SelectedItems(0).SubItems(2).Text = dlg.txtLinea2.Text
                NumeraTabla()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one TablaPubli row per PubliVisor record to whatever the list already holds. The
    ''' stored Indice goes into the first cell, but NumeraTabla then overwrites it with the row
    ''' position in query order. The query has no ORDER BY.
    ''' </summary>
    Private Sub GeneraTablaVisor()
        Dim data1 As New DataSet
        Dim registro As DataRow

        ConsultaSQL("SELECT * FROM PubliVisor", data1)

        If data1.Tables(0).Rows.Count > 0 Then
            For Each registro In data1.Tables(0).Rows
                With Me.TablaPubli.Items.Add(CStr(ExtraeCampo(registro("Indice"), "", "dd/MM/yy")))
                    .SubItems.Add(ExtraeCampo(registro("Linea1"), "", "dd/MM/yy"))
                    .SubItems.Add(ExtraeCampo(registro("Linea2"), "", "dd/MM/yy"))
                End With
            Next
            NumeraTabla()
        End If

    End Sub
#End Region

#Region "Textos"
    Private Sub txtBorrarVisor1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBorrarVisor1.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtBorrarVisor2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBorrarVisor2.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtBorrarVisor3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBorrarVisor3.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtBorrarVisor4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBorrarVisor4.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtBorrarVisor5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBorrarVisor5.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtBorrarVisor6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBorrarVisor6.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtDemoVisor1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDemoVisor1.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtDemoVisor2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDemoVisor2.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtDemoVisor3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDemoVisor3.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtDemoVisor4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDemoVisor4.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtDemoVisor5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDemoVisor5.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtDemoVisor6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDemoVisor6.TextChanged
        FormatoTextBox((sender), 1)
    End Sub
#End Region

#Region "Radiobutton Gasto/Beneficio"

    ''' <summary>
    ''' The subaccount label reads "Gasto" while opGastosGasto is checked and "Banco" otherwise.
    ''' </summary>
    Private Sub opGastosGasto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opGastosGasto.CheckedChanged
        If opGastosGasto.Checked Then
            lblTipoSubcuenta.Text = "Subcuenta de Gasto:"
        Else
            lblTipoSubcuenta.Text = "Subcuenta de Banco:"
        End If
    End Sub

#End Region

#Region "Beneficios"

    Private Sub txtBeneficio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBeneficio.TextChanged
        ' Format code 5 is also used for the cash-change amount and the points fields below.
        FormatoTextBox((sender), 5)
    End Sub

    ''' <summary>
    ''' PanelBeneficio is shown only while ckBeneficioDef is checked.
    ''' </summary>
    Private Sub ckBeneficioDef_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBeneficioDef.CheckedChanged
        If Me.ckBeneficioDef.Checked Then
            Me.PanelBeneficio.Visible = True
        Else
            Me.PanelBeneficio.Visible = False
        End If
    End Sub
#End Region

#Region "PanelFichador"
    Private Sub gbFichador_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbFichador.Enter

    End Sub

    ''' <summary>
    ''' The locking options in PanelBloqueoFichador are editable only while ckFicharCambio is
    ''' checked.
    ''' </summary>
    Private Sub ckFicharCambio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFicharCambio.CheckedChanged
        If Me.ckFicharCambio.Checked Then
            Me.PanelBloqueoFichador.Enabled = True
        Else
            Me.PanelBloqueoFichador.Enabled = False
        End If
    End Sub

    Private Sub txtBloqFichador_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBloqFichador.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

#End Region

#Region "Linea Fija"

    ''' <summary>
    ''' All four fixed-line text boxes are enabled or disabled together by ckLinea1; no other
    ''' combination can occur.
    ''' </summary>
    Private Sub ckLinea1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLinea1.CheckedChanged
        If Me.ckLinea1.Checked Then
            txtLin1a.Enabled = True
            txtLin1b.Enabled = True
            txtLin2a.Enabled = True
            txtLin2b.Enabled = True
        Else
            txtLin2a.Enabled = False
            txtLin2b.Enabled = False
            txtLin1a.Enabled = False
            txtLin1b.Enabled = False
        End If

    End Sub

    Private Sub txtLin2a_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLin2a.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtLin2b_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLin2b.TextChanged
        FormatoTextBox((sender), 1)

    End Sub

    Private Sub txtLin1a_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLin1a.TextChanged
        FormatoTextBox((sender), 1)
    End Sub

    Private Sub txtLin1b_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLin1b.TextChanged
        FormatoTextBox((sender), 1)
    End Sub
#End Region

#Region "Panel Salida Cierre"

    Private Sub txtCambioCierre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCambioCierre.TextChanged
        FormatoTextBox((sender), 5)
    End Sub

    ''' <summary>
    ''' PanelSalidaCierre is shown only while ckCajaaCero is checked.
    ''' </summary>
    Private Sub ckCajaaCero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCajaaCero.CheckedChanged
        If Me.ckCajaaCero.Checked Then
            Me.PanelSalidaCierre.Visible = True
        Else
            Me.PanelSalidaCierre.Visible = False
        End If
    End Sub

    Private Sub txtLineasFin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumLinFin.TextChanged
        FormatoTextBox((sender), 1)

    End Sub

#End Region

#Region "Click para cargar imagen"

    ''' <summary>
    ''' Panel1, holding the image controls, is shown only while ckImagen is checked.
    ''' </summary>
    Private Sub ckImagen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckImagen.CheckedChanged
        If Me.ckImagen.Checked Then
            Me.Panel1.Visible = True
        Else
            Me.Panel1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the chosen file into Imagen1, which keeps the full-size image for guardaImagen, and
    ''' shows a copy scaled to fit the Imagen box. The scale is the smaller of the height and width
    ''' ratios, so the aspect ratio is kept. A 400x400 file in a 200x100 box gives ratios 0.25 and
    ''' 0.5, so the scale is 0.25 and the result is 100x100. Small images are enlarged the same way:
    ''' 50x50 in that box scales by 2.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.AbrirImagen.ShowDialog = Windows.Forms.DialogResult.OK AndAlso AbrirImagen.FileName <> "" Then
            Try
                Imagen1 = Drawing.Image.FromFile(AbrirImagen.FileName)
                Dim imagenOriginal As Bitmap
                Dim nuevaImagen As Bitmap
                Dim objetoGrafico As Graphics
                Dim escala As Single
                'diseñado para las imagenes del emblema
                If (Me.Imagen.Height / Imagen1.Height) < (Me.Imagen.Width / Imagen1.Width) Then
                    escala = Single.Parse(Me.Imagen.Height / Imagen1.Height)
                Else
                    escala = Single.Parse(Me.Imagen.Width / Imagen1.Width)
                End If
                imagenOriginal = New Bitmap(Imagen1)
                nuevaImagen = New Bitmap(CInt(imagenOriginal.Width * escala), _
                                CInt(imagenOriginal.Height * escala))
                objetoGrafico = Graphics.FromImage(nuevaImagen)
                objetoGrafico.DrawImage(imagenOriginal, 0, 0, _
                                        nuevaImagen.Width + 1, _
                                        nuevaImagen.Height + 1)
                objetoGrafico.Dispose()
                imagenOriginal.Dispose()
                ' The old picture is disposed only after the new one is assigned, so the box never
                ' refers to a disposed bitmap.
                Dim imagenAnterior As Image = Me.Imagen.Image
                Me.Imagen.Image = nuevaImagen
                If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()
                Me.Imagen.Show()
            Catch ex As Exception
                MsgBox("Error cargando la imagen seleccionada." & ControlChars.NewLine & "Verifique que el archivo sea una imagen válida", MsgBoxStyle.Critical)
                Me.Imagen.Image = Nothing
                Imagen1 = Nothing
            End Try
            ' The file name is cleared so the next dialog does not start from the previous file.
            Me.AbrirImagen.FileName = ""
        End If

    End Sub

    ''' <summary>
    ''' Clearing Imagen1 means the next guardaImagen leaves the imagen column blank.
    ''' </summary>
    Private Sub btnBorrarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarImagen.Click
        Imagen1 = Nothing
        Me.Imagen.Image = Nothing
    End Sub

#End Region

#Region "PuntosPromoción"

    ''' <summary>
    ''' The points-by-amount fields in pPuntos are editable only while ckPuntosPorCantidad is
    ''' checked.
    ''' </summary>
    Private Sub ckPuntosPorCantidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPuntosPorCantidad.CheckedChanged
        If Me.ckPuntosPorCantidad.Checked Then
            Me.pPuntos.Enabled = True
        Else
            Me.pPuntos.Enabled = False
        End If
    End Sub


    Private Sub txtPuntos1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPuntos1.TextChanged
        ' These handlers pass the control itself rather than sender; the effect is the same
        ' because each handles only that control.
        FormatoTextBox(txtPuntos1, 5)
    End Sub

    Private Sub txtCantidad1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad1.TextChanged
        FormatoTextBox(txtCantidad1, 5)
    End Sub

    Private Sub txtDescontarPorcentaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescontarPorcentaje.TextChanged
        FormatoTextBox(txtDescontarPorcentaje, 5)
    End Sub

    Private Sub txtPuntosPorcentaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPuntosPorcentaje.TextChanged
        FormatoTextBox(txtPuntosPorcentaje, 5)
    End Sub

    Private Sub txtMaximoPorcentaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaximoPorcentaje.TextChanged
        FormatoTextBox(txtMaximoPorcentaje, 5)
    End Sub

    Private Sub txtDescontarCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescontarCantidad.TextChanged
        FormatoTextBox(txtDescontarCantidad, 5)
    End Sub

    Private Sub txtPuntosCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPuntosCantidad.TextChanged
        FormatoTextBox(txtPuntosCantidad, 5)
    End Sub

    Private Sub txtMaximoCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaximoCantidad.TextChanged
        FormatoTextBox(txtMaximoCantidad, 5)
    End Sub

    Private Sub txtImporteMaximo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporteMinimo.TextChanged
        FormatoTextBox(txtImporteMinimo, 5)
    End Sub

    Private Sub txtMesesCaducidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMesesCaducidad.TextChanged
        ' Format code 1 here, unlike the code 5 used by the other points fields.
        FormatoTextBox(txtMesesCaducidad, 1)
    End Sub

    ''' <summary>
    ''' This handler and rbCantidad's both derive the state from rbPorcentaje alone. Whichever radio
    ''' button fires, exactly one of pPorcentaje and pCantidad ends up enabled.
    ''' </summary>
    Private Sub rbPorcentaje_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPorcentaje.CheckedChanged
        If rbPorcentaje.Checked Then
            pPorcentaje.Enabled = True
            pCantidad.Enabled = False
        Else
            pPorcentaje.Enabled = False
            pCantidad.Enabled = True
        End If
    End Sub
    Private Sub rbCantidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCantidad.CheckedChanged
        If rbPorcentaje.Checked Then
            pPorcentaje.Enabled = True
            pCantidad.Enabled = False
        Else
            pPorcentaje.Enabled = False
            pCantidad.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The month count can be edited only while expiry is enabled.
    ''' </summary>
    Private Sub ckCaducidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCaducidad.CheckedChanged
        If ckCaducidad.Checked Then
            Me.txtMesesCaducidad.Enabled = True
        Else
            Me.txtMesesCaducidad.Enabled = False
        End If
    End Sub

#End Region

#Region "Mensaje del Ticket devolución"

    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        ' Format code 55 is used only for this field.
        FormatoTextBox(txtTotal, 55)
    End Sub

#End Region

    ''' <summary>
    ''' All three connection radio buttons route through MostrarMySQL, so the panel follows
    ''' whichever change fires.
    ''' </summary>
    Private Sub opInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opInternet.CheckedChanged
        MostrarMySQL()
    End Sub


    ''' <summary>
    ''' gbMySQL is visible only while opRemoto is checked; choosing opInternet or opFicheros hides
    ''' it.
    ''' </summary>
    Private Sub MostrarMySQL()
        gbMySQL.Visible = opRemoto.Checked
    End Sub

    Private Sub opFicheros_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opFicheros.CheckedChanged
        MostrarMySQL()
    End Sub

    Private Sub opRemoto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opRemoto.CheckedChanged
        MostrarMySQL()
    End Sub
End Class
