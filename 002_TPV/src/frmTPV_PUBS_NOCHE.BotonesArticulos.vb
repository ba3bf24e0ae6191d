' Drives a grid of 28 article buttons on a till form. It fills, pages and resets them from the
' rows of DatosArticulos, and it holds an older click handler that turns a pressed button into
' ticket lines. Paging keeps a window of rows in the shared fields MinArticulo and MaxArticulo.
' Each page change first calls OcultarBotonesArticulos to blank every button, then fills the panel
' controls by position and hands any picture to ImagenBotonArticulo, which finds the button by
' name. ClickProducto reads price and container settings from the Articulos, Envases and
' PreciosEnvases tables and passes each resulting line to AñadirLinTicket.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmTPV_PUBS_NOCHE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These 28 buttons make up the article grid. The paging handlers step through rows 28 at a
    ''' time to match this count, and OcultarBotonesArticulos and ImagenBotonArticulo address each
    ''' button by name.
    ''' </summary>
    Friend WithEvents btnArt01 As System.Windows.Forms.Button
    Friend WithEvents btnArt02 As System.Windows.Forms.Button
    Friend WithEvents btnArt03 As System.Windows.Forms.Button
    Friend WithEvents btnArt04 As System.Windows.Forms.Button
    Friend WithEvents btnArt05 As System.Windows.Forms.Button
    Friend WithEvents btnArt06 As System.Windows.Forms.Button
    Friend WithEvents btnArt07 As System.Windows.Forms.Button
    Friend WithEvents btnArt08 As System.Windows.Forms.Button
    Friend WithEvents btnArt09 As System.Windows.Forms.Button
    Friend WithEvents btnArt10 As System.Windows.Forms.Button
    Friend WithEvents btnArt11 As System.Windows.Forms.Button
    Friend WithEvents btnArt12 As System.Windows.Forms.Button
    Friend WithEvents btnArt13 As System.Windows.Forms.Button
    Friend WithEvents btnArt14 As System.Windows.Forms.Button
    Friend WithEvents btnArt15 As System.Windows.Forms.Button
    Friend WithEvents btnArt16 As System.Windows.Forms.Button
    Friend WithEvents btnArt17 As System.Windows.Forms.Button
    Friend WithEvents btnArt18 As System.Windows.Forms.Button
    Friend WithEvents btnArt19 As System.Windows.Forms.Button
    Friend WithEvents btnArt20 As System.Windows.Forms.Button
    Friend WithEvents btnArt21 As System.Windows.Forms.Button
    Friend WithEvents btnArt22 As System.Windows.Forms.Button
    Friend WithEvents btnArt23 As System.Windows.Forms.Button
    Friend WithEvents btnArt24 As System.Windows.Forms.Button
    Friend WithEvents btnArt25 As System.Windows.Forms.Button
    Friend WithEvents btnArt26 As System.Windows.Forms.Button
    Friend WithEvents btnArt27 As System.Windows.Forms.Button
    Friend WithEvents btnArt28 As System.Windows.Forms.Button

#Region "Funciones Comunes del TPV"

    ''' <summary>
    ''' Returns every control in PanelArticulos to a blank, hidden state so a page fill starts
    ''' clean: no caption, no article code in Tag, no picture, and centred text. Without this,
    ''' buttons beyond the last row of a short page would keep the previous page's article.
    ''' </summary>
    Private Sub OcultarBotonesArticulos()
        Dim i As Integer

        'Oculta todos los botones de los articulos
        For i = 0 To PanelArticulos.Controls.Count - 1
            ' Tag holds the article code used by ClickProducto's queries, so clearing it keeps a
            ' hidden button from carrying a stale code.
            PanelArticulos.Controls.Item(i).Visible = False
            PanelArticulos.Controls.Item(i).Text = ""
            PanelArticulos.Controls.Item(i).Tag = Nothing
        Next

        ' Control exposes no Image property, so pictures are cleared through each named button
        ' rather than in the panel loop.
        Me.btnArt01.Image = Nothing
        Me.btnArt02.Image = Nothing
        Me.btnArt03.Image = Nothing
        Me.btnArt04.Image = Nothing
        Me.btnArt05.Image = Nothing
        Me.btnArt06.Image = Nothing
        Me.btnArt07.Image = Nothing
        Me.btnArt08.Image = Nothing
        Me.btnArt09.Image = Nothing
        Me.btnArt10.Image = Nothing
        Me.btnArt11.Image = Nothing
        Me.btnArt12.Image = Nothing
        Me.btnArt13.Image = Nothing
        Me.btnArt14.Image = Nothing
        Me.btnArt15.Image = Nothing
        Me.btnArt16.Image = Nothing
        Me.btnArt17.Image = Nothing
        Me.btnArt18.Image = Nothing
        Me.btnArt19.Image = Nothing
        Me.btnArt20.Image = Nothing
        Me.btnArt21.Image = Nothing
        Me.btnArt22.Image = Nothing
        Me.btnArt23.Image = Nothing
        Me.btnArt24.Image = Nothing
        Me.btnArt25.Image = Nothing
        Me.btnArt26.Image = Nothing
        Me.btnArt27.Image = Nothing
        Me.btnArt28.Image = Nothing

        ' An ImageIndex of -1 selects no image-list entry, so no picture is drawn from an
        ' ImageList either.
        Me.btnArt01.ImageIndex = -1
        Me.btnArt02.ImageIndex = -1
        Me.btnArt03.ImageIndex = -1
        Me.btnArt04.ImageIndex = -1
        Me.btnArt05.ImageIndex = -1
        Me.btnArt06.ImageIndex = -1
        Me.btnArt07.ImageIndex = -1
        Me.btnArt08.ImageIndex = -1
        Me.btnArt09.ImageIndex = -1
        Me.btnArt10.ImageIndex = -1
        Me.btnArt11.ImageIndex = -1
        Me.btnArt12.ImageIndex = -1
        Me.btnArt13.ImageIndex = -1
        Me.btnArt14.ImageIndex = -1
        Me.btnArt15.ImageIndex = -1
        Me.btnArt16.ImageIndex = -1
        Me.btnArt17.ImageIndex = -1
        Me.btnArt18.ImageIndex = -1
        Me.btnArt19.ImageIndex = -1
        Me.btnArt20.ImageIndex = -1
        Me.btnArt21.ImageIndex = -1
        Me.btnArt22.ImageIndex = -1
        Me.btnArt23.ImageIndex = -1
        Me.btnArt24.ImageIndex = -1
        Me.btnArt25.ImageIndex = -1
        Me.btnArt26.ImageIndex = -1
        Me.btnArt27.ImageIndex = -1
        Me.btnArt28.ImageIndex = -1

        ' Centred text is the layout for a button without a picture; this undoes the bottom
        ' alignment that ImagenBotonArticulo sets when it adds one.
        Me.btnArt01.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt02.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt03.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt04.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt05.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt06.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt07.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt08.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt09.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt10.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt11.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt12.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt13.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt14.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt15.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt16.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt17.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt18.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt19.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt20.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt21.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt22.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt23.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt24.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt25.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt26.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt27.TextAlign = ContentAlignment.MiddleCenter
        Me.btnArt28.TextAlign = ContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Gives the button whose Name matches Nombre (compared case-insensitively through UCase) the
    ''' picture Imagen, and moves its caption to the bottom edge so it sits under the image. A name
    ''' outside BTNART01 to BTNART28 matches no case and changes nothing.
    ''' </summary>
    Private Sub ImagenBotonArticulo(ByVal Nombre As String, ByVal Imagen As Image)

        Select Case UCase(Nombre)
            Case "BTNART01"
                Me.btnArt01.Image = Imagen
                Me.btnArt01.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART02"
                Me.btnArt02.Image = Imagen
                Me.btnArt02.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART03"
                Me.btnArt03.Image = Imagen
                Me.btnArt03.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART04"
                Me.btnArt04.Image = Imagen
                Me.btnArt04.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART05"
                Me.btnArt05.Image = Imagen
                Me.btnArt05.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART06"
                Me.btnArt06.Image = Imagen
                Me.btnArt06.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART07"
                Me.btnArt07.Image = Imagen
                Me.btnArt07.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART08"
                Me.btnArt08.Image = Imagen
                Me.btnArt08.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART09"
                Me.btnArt09.Image = Imagen
                Me.btnArt09.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART10"
                Me.btnArt10.Image = Imagen
                Me.btnArt10.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART11"
                Me.btnArt11.Image = Imagen
                Me.btnArt11.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART12"
                Me.btnArt12.Image = Imagen
                Me.btnArt12.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART13"
                Me.btnArt13.Image = Imagen
                Me.btnArt13.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART14"
                Me.btnArt14.Image = Imagen
                Me.btnArt14.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART15"
                Me.btnArt15.Image = Imagen
                Me.btnArt15.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART16"
                Me.btnArt16.Image = Imagen
                Me.btnArt16.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART17"
                Me.btnArt17.Image = Imagen
                Me.btnArt17.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART18"
                Me.btnArt18.Image = Imagen
                Me.btnArt18.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART19"
                Me.btnArt19.Image = Imagen
                Me.btnArt19.TextAlign = ContentAlignment.BottomCenter

            Case "BTNART20"
                Me.btnArt20.Image = Imagen
                Me.btnArt20.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART21"
                Me.btnArt21.Image = Imagen
                Me.btnArt21.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART22"
                Me.btnArt22.Image = Imagen
                Me.btnArt22.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART23"
                Me.btnArt23.Image = Imagen
                Me.btnArt23.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART24"
                Me.btnArt24.Image = Imagen
                Me.btnArt24.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART25"
                Me.btnArt25.Image = Imagen
                Me.btnArt25.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART26"
                Me.btnArt26.Image = Imagen
                Me.btnArt26.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART27"
                Me.btnArt27.Image = Imagen
                Me.btnArt27.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART28"
                Me.btnArt28.Image = Imagen
                Me.btnArt28.TextAlign = ContentAlignment.BottomCenter
        End Select

    End Sub

    'Obsoleto, se pone en el evento mousedown
    Private Sub ClickProducto(ByVal Boton As System.Windows.Forms.Button)
        ' Turns a pressed article button into one or more ticket lines, with the button's Text as
        ' the article name and its Tag as the article code. It refuses to run until a waiter and a
        ' table are chosen. It then either uses the article's own price or, for articles sold in
        ' containers, asks for containers and prices each one separately.
        Dim PrecioStr As String
        Dim CampoNuevo As Double
        Dim CampoNombre As String
        Dim tbPrec As New DataSet
        Dim tbEnv As New DataSet
        Dim Articulo As String
        Dim Cliente As String
        Dim frmEnv As dlgEnvasesPubs
        Dim i As Integer
        Dim Pedirdescripcion As Boolean
        Dim Pedir As Boolean = False

        Pedirdescripcion = False
        CampoNuevo = 1
        ' Price starts as zero in the DecimVenta format, and a container article keeps that value
        ' until a container price is found.
        PrecioStr = Format(0, DecimVenta)

        Articulo = Boton.Text
        ' Cliente keeps the plain button caption so each container line builds its name from it
        ' rather than from the previous line's name.
        Cliente = Articulo

        Dim Envases As Boolean = False
        Dim Envase As String = ""
        Dim Precio As Double

        ' The waiter and table buttons count as chosen only when their captions are longer than 18
        ' and 16 characters respectively; a caption of that length or shorter stops the sale with
        ' a message.
        If Len(btnVendedor.Text) <= 18 Then
            MsgBox("SELECCIONE UNA CAMARERO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Len(btnMesa.Text) <= 16 Then
            MsgBox("SELECCIONE UNA MESA PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
            Exit Sub
        End If
        'coge el precio del articulo
        ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP, PedirPrecio,PedirDescripcion ,UsarEnvases FROM Articulos WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", tbPrec)
        ' If several rows come back, the last one decides the flags and the price. The article's
        ' own price is kept only when it does not use containers.
        For Each registro As DataRow In tbPrec.Tables(0).Rows
            If ExtraeCampo(registro("UsarEnvases"), False, "dd/MM/yy") Then
                Envases = True
            Else
                PrecioStr = Format(ExtraeCampo(registro(0), 0, "dd/MM/yy"), DecimVenta)
                Envases = False
            End If
            Pedir = ExtraeCampo(registro(1), False, "dd/MM/yy")
            Pedirdescripcion = ExtraeCampo(registro("PedirDescripcion"), False, "dd/MM/yy")
        Next

        ' The dialog is created on every call but shown only for container articles. It is
        ' disposed both on the early exit and at the end, so both paths release it.
        frmEnv = New dlgEnvasesPubs
        'fija los envases a pedir
        If Envases Then
            frmEnv.Owner = Me
            ConsultaSQL("SELECT CodEnvase,Descripcion FROM Envases WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", tbPrec)
            ' An article flagged for containers but with none listed cannot be priced, so the sale
            ' stops here.
            If tbPrec.Tables(0).Rows.Count > 0 Then
                For Each registro As DataRow In tbPrec.Tables(0).Rows
                    With frmEnv.Tabla.Items.Add(ExtraeCampo(registro("CodEnvase"), "", "dd/MM/yy"))
                        .SubItems.Add(ExtraeCampo(registro("Descripcion"), "", "dd/MM/yy"))
                    End With
                Next
            Else
                MsgBox("El artículo indicado tiene especificado usar envases y no tiene envases asignados." & vbCrLf & "No se ha podido agregar el artículo", MsgBoxStyle.Information)
                frmEnv.Dispose()
                Exit Sub
            End If

            frmEnv.ShowDialog()

            'Busco el precio del que envasado
            If frmEnv.Aceptar = True Then
                ' Each selected container becomes its own ticket line with the same quantity.
                For i = 0 To frmEnv.Tabla.SelectedItems.Count - 1
                    Envase = frmEnv.Tabla.SelectedItems.Item(i).Text
                    ' For example, caption "Gin" with container description "Large" gives "Gin
                    ' Large", and the result is cut to its first 100 characters. An empty
                    ' container code adds no suffix.
                    Articulo = Mid(Cliente & IIf(Envase = "", "", " " & frmEnv.Tabla.SelectedItems.Item(i).SubItems(1).Text), 1, 100)
                    ' Price comes from PreciosEnvases for this article and container, using the
                    ' same price-list choice as above; the join to Articulos does not change which
                    ' column is selected.
                    ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PreciosEnvases.PVP WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "' AND CodEnvase='" & Replace(Envase, "'", "''") & "'", tbPrec)
                    If tbPrec.Tables(0).Rows.Count > 0 Then
                        For Each registro As DataRow In tbPrec.Tables(0).Rows
                            PrecioStr = Format(ExtraeCampo(registro(0), 0, "dd/MM/yy"), DecimVenta)
                        Next
                    Else
                        ' A container with no price row is sold at zero rather than blocking the
                        ' line.
                        PrecioStr = Format(0, DecimVenta)
                    End If

                    ' Quantity comes from txtCantidad, with "1" passed to TextoNumerico as the
                    ' fallback.
                    CampoNuevo = TextoNumerico(txtCantidad.Text, "1", -1)

                    CampoNombre = AlmacenDefecto
                    ' Stock is taken from the default store AlmacenDefecto. The container code is
                    ' passed last so the line records which container was sold.
                    AñadirLinTicket(CampoNuevo, Articulo, PrecioStr, Boton.Tag, CampoNombre, "", "", Envase)
                Next
                ' After the lines are added, the label shows code and caption. Quantity returns to
                ' 1 and CantidadInd is cleared so the next article does not reuse the typed
                ' quantity.
                lblProducto.Text = Boton.Tag & " - " & Boton.Text
                CantidadInd = False
                txtCantidad.Text = 1
            End If
        Else
            ' A non-container article adds a single line with the price read at the start and an
            ' empty container code.
            CampoNuevo = TextoNumerico(txtCantidad.Text, "1", -1)

            CampoNombre = AlmacenDefecto
            AñadirLinTicket(CampoNuevo, Articulo, PrecioStr, Boton.Tag, CampoNombre, "", "", Envase)
            lblProducto.Text = Boton.Tag & " - " & Boton.Text
            CantidadInd = False
            txtCantidad.Text = 1
        End If
        frmEnv.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Shows the previous page of 28 articles. It does nothing when there is no table, when all
    ''' rows fit on one page, or when the window already starts at row 0. Otherwise it moves
    ''' MinArticulo back 28 and refills the panel.
    ''' </summary>
    Private Sub btnProdDetras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProdDetras.Click
        Dim i As Integer
        Dim Imagen As Image
        Dim Reg As DataRow
        Dim Ex As Exception

        If DatosArticulos.Tables.Count <= 0 Then Exit Sub
        ' 28 or fewer rows means a single page, so there is nowhere to move.
        If DatosArticulos.Tables(0).Rows.Count <= 28 Then Exit Sub

        If MinArticulo <= 0 Then Exit Sub
        ' Buttons are blanked before filling, so any button the fill does not reach stays hidden.
        OcultarBotonesArticulos()

        MinArticulo = MinArticulo - 28

        ' Row i goes to the panel control at position i - MinArticulo, so panel order decides
        ' which button shows which row. Columns are: 0 caption, 1 article code into Tag, 2
        ' picture, and 3 and 4 background and text colours as ARGB integers.
        For i = MinArticulo To DatosArticulos.Tables(0).Rows.Count - 1
            Reg = DatosArticulos.Tables(0).Rows(i)
            PanelArticulos.Controls(i - MinArticulo).Text = ExtraeCampo(Reg.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(i - MinArticulo).Tag = ExtraeCampo(Reg.Item(1), "", "dd/MM/yy")
            ' The default -1 is ARGB FFFFFFFF, opaque white; the text default -16777216 is
            ' FF000000, opaque black.
            PanelArticulos.Controls(i - MinArticulo).BackColor = Color.FromArgb(ExtraeCampo(Reg.Item(3), CType(-1, Integer), "dd/MM/yy"))
            PanelArticulos.Controls(i - MinArticulo).ForeColor = Color.FromArgb(ExtraeCampo(Reg.Item(4), CType(-16777216, Integer), "dd/MM/yy"))
            Imagen = LeerImagenSQL(Reg.Item(2))
            If Not Imagen Is Nothing Then
                ' A picture that fails to resize or attach is skipped, and the button is still
                ' shown with its caption.
                Try
                    Imagen = TamañoImagen(Imagen, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(i - MinArticulo).Name, Imagen)
                Catch Ex
                End Try
            End If
            PanelArticulos.Controls(i - MinArticulo).Visible = True
            ' Stops once the last panel control is filled. For example, with 60 rows and 28
            ' controls, MinArticulo goes from 28 to 0, rows 0 to 27 are filled, and at i = 27 the
            ' index reaches 27 and the loop exits.
            If i - MinArticulo >= PanelArticulos.Controls.Count - 1 Then
                Exit For
            End If
        Next
        ' MaxArticulo is the last row shown when the loop exits early. If the rows run out first,
        ' the For loop leaves i one past the last row, so MaxArticulo equals the row count.
        MaxArticulo = i


    End Sub

    ''' <summary>
    ''' Shows the next page of 28 articles. It needs more than 28 rows and a last shown row before
    ''' the final one, then moves MinArticulo forward 28 and refills the panel.
    ''' </summary>
    Private Sub btnProdDelante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProdDelante.Click
        Dim i As Integer
        Dim Imagen As Image
        Dim Reg As DataRow
        Dim Ex As Exception

        If DatosArticulos.Tables.Count <= 0 Then Exit Sub
        If DatosArticulos.Tables(0).Rows.Count <= 28 Then Exit Sub
        ' For example, with 60 rows, MaxArticulo 55 after the second page is below 59, so one more
        ' step is allowed. That page fills rows 56 to 59, the loop ends without Exit For, and i
        ' becomes 60; since 60 ≥ 59, further steps are blocked.
        If MaxArticulo >= DatosArticulos.Tables(0).Rows.Count - 1 Then Exit Sub
        OcultarBotonesArticulos()

        MinArticulo = MinArticulo + 28

        ' The fill matches the previous-page handler: row i goes to control i - MinArticulo,
        ' colours default to white and black, and each picture passes through TamañoImagen with 60
        ' and 65.
        For i = MinArticulo To DatosArticulos.Tables(0).Rows.Count - 1
            Reg = DatosArticulos.Tables(0).Rows(i)
            PanelArticulos.Controls(i - MinArticulo).Text = ExtraeCampo(Reg.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(i - MinArticulo).Tag = ExtraeCampo(Reg.Item(1), "", "dd/MM/yy")
            PanelArticulos.Controls(i - MinArticulo).BackColor = Color.FromArgb(ExtraeCampo(Reg.Item(3), CType(-1, Integer), "dd/MM/yy"))
            PanelArticulos.Controls(i - MinArticulo).ForeColor = Color.FromArgb(ExtraeCampo(Reg.Item(4), CType(-16777216, Integer), "dd/MM/yy"))
            Imagen = LeerImagenSQL(Reg.Item(2))
            If Not Imagen Is Nothing Then
                Try
                    Imagen = TamañoImagen(Imagen, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(i - MinArticulo).Name, Imagen)
                Catch Ex
                End Try
            End If
            PanelArticulos.Controls(i - MinArticulo).Visible = True
            ' Exiting when the panel is full keeps the index inside PanelArticulos.Controls.
            If i - MinArticulo >= PanelArticulos.Controls.Count - 1 Then
                Exit For
            End If
        Next
        ' The check at the top of this handler uses this value to know when the final row is
        ' already on screen.
        MaxArticulo = i

    End Sub

End Class
