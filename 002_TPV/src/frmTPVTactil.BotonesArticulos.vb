' Fills a touch-screen panel of article buttons from the database for a chosen brand or family,
' and turns a press on one of those buttons into ticket lines. ClickFamMarc reads the group code
' from the pressed button's Tag, queries articles that are not discontinued, clears the panel
' through OcultarBotonesArticulos and then fills buttons in panel order, painting images through
' ImagenBotonArticulo. ClickProducto later reads the article code back from the button's Tag. In
' normal mode it prices the article with the list in ListaPrecios, may let the price be edited,
' splits the quantity into promotional and normal units, adds ticket lines and recalculates.
' btnPropiedades_Click switches between that mode and a properties mode that only opens a dialog.
' OcultarBotonesFamMarc and ImagenBotonFamMarc do the same reset and painting for the ten group
' buttons.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

    'Datasets Articulos...
    Dim MaxArticulo, MinArticulo As Integer
    ''' <summary>
    ''' Chooses the price column in ClickProducto: 0 gives PVP and 1, 2 or 3 give PVP1 to PVP3. The
    ''' SQL CASE has no ELSE, so any other value yields a NULL price column.
    ''' </summary>
    Dim ListaPrecios As Integer
    'Datos articulos
    Dim DatosArticulos As DataSet

    Friend WithEvents btnMarcFam05 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam06 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam07 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam08 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam09 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam10 As System.Windows.Forms.Button
    Friend WithEvents txtCantidad As System.Windows.Forms.Label
    Friend WithEvents lbProductos As System.Windows.Forms.Label
    Friend WithEvents btnPropiedades As System.Windows.Forms.Button

    ''' <summary>
    ''' Boton is a brand or family button whose Tag holds the group code. Single quotes in the code
    ''' are doubled before it goes into the SQL literal. If btnMarcFam shows neither caption, no
    ''' query runs and the loop refills the buttons from the previous contents of DatosArticulos.
    ''' </summary>
    Private Sub ClickFamMarc(ByVal Boton As System.Windows.Forms.Button)
        Dim fila As DataRow 'Declaramos un registro

        lbProductos.Text = "PRODUCTOS"
        Dim Cod As String = ""
        'Leemos el codigo
        Cod = Boton.Tag
        ' The caption of btnMarcFam decides the filter. "FAMILIAS (F2)" filters on CodigoMarca and
        ' labels the group as MARCA. "MARCAS (F2)" filters on CodigoFam and labels it FAMILIA.
        If btnMarcFam.Text = "FAMILIAS (F2)" Then
            lbProductos.Text = lbProductos.Text & " - MARCA : " & Boton.Text
            ConsultaSQL("SELECT LTRIM(Articulos.Nombre),Articulos.CodArticulo,ImagenesArt.Imagen,Articulos.CFondoBoton,Articulos.CTextoBoton FROM Articulos LEFT OUTER JOIN ImagenesArt ON Articulos.CodArticulo = ImagenesArt.CodArticulo WHERE IsNull(Descatalogado,0)=0 AND Articulos.CodigoMarca='" & Replace(Cod, "'", "''") & "' ORDER BY LTRIM(Articulos.Nombre)", DatosArticulos)
        ElseIf btnMarcFam.Text = "MARCAS (F2)" Then
            lbProductos.Text = lbProductos.Text & " - FAMILIA : " & Boton.Text
            ConsultaSQL("SELECT LTRIM(Articulos.Nombre),Articulos.CodArticulo,ImagenesArt.Imagen,Articulos.CFondoBoton,Articulos.CTextoBoton FROM Articulos LEFT OUTER JOIN ImagenesArt ON Articulos.CodArticulo = ImagenesArt.CodArticulo WHERE IsNull(Descatalogado,0)=0 AND Articulos.CodigoFam='" & Replace(Cod, "'", "''") & "' ORDER BY LTRIM(Articulos.Nombre)", DatosArticulos)
        End If

        'Ocultamos los botones
        OcultarBotonesArticulos()

        ' The panel is cleared first, so buttons left over from a larger previous selection stay
        ' hidden and keep no stale Tag or image.
        Dim i As Integer
        i = 0
        MinArticulo = i
        ' Rows go to PanelArticulos.Controls by index, in control-collection order rather than by
        ' button name. The columns are 0 name, 1 code (kept in Tag for ClickProducto), 2 image, 3
        ' back colour and 4 text colour. The loop stops once every control is used, so with 28
        ' buttons and 35 articles only the first 28 appear and MaxArticulo becomes 27.
        For Each fila In DatosArticulos.Tables(0).Rows 'Bucle para leer todas las filas
            PanelArticulos.Controls(i).Text = ExtraeCampo(fila(0), "", "dd/MM/yy")
            'Usamos el tag para guardar su codigo. 07/12/09
            PanelArticulos.Controls(i).Tag = ExtraeCampo(fila(1), "", "dd/MM/yy")
            ' Without a stored colour the defaults are ARGB -1, which is opaque white, and
            ' -16777216, which is opaque black.
            PanelArticulos.Controls(i).BackColor = Color.FromArgb(ExtraeCampo(fila(3), -1, "dd/MM/yy")) '01/08/11
            PanelArticulos.Controls(i).ForeColor = Color.FromArgb(ExtraeCampo(fila(4), -16777216, "dd/MM/yy")) '01/08/11

            Dim Imagen As Image
            'Leemos imagen
            Imagen = LeerImagenSQL(fila(2))

            ' Images are scaled to 60x65 and applied to the button found by its Name. Any
            ' exception while scaling or painting is swallowed, so the button still shows its
            ' text.
            If Not Imagen Is Nothing Then
                Try
                    'Pintamos imagen
                    Imagen = TamañoImagen(Imagen, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(i).Name, Imagen) '18/07/09
                Catch ex As Exception
                End Try
            End If
            'Hacemos visible
            PanelArticulos.Controls(i).Visible = True
            'Incrementamos en uno
            i = i + 1
            'Si llegamos al total, salimos. 01/02/08
            If i = PanelArticulos.Controls.Count Then Exit For
        Next
        'Máximo art
        MaxArticulo = i - 1

        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Hides, blanks and clears the Tag of every panel control. It then clears Image and ImageIndex
    ''' on btnArt01 to btnArt28 and returns their text to MiddleCenter, undoing the BottomCenter
    ''' that ImagenBotonArticulo sets for buttons with a picture.
    ''' </summary>
    Private Sub OcultarBotonesArticulos()
        'Ocultamos Artciulos
        Dim i As Integer
        For i = 0 To PanelArticulos.Controls.Count - 1
            'Ocultamos
            PanelArticulos.Controls(i).Visible = False
            'Ponemos vacio
            PanelArticulos.Controls(i).Text = ""
            'Tag
            PanelArticulos.Controls(i).Tag = Nothing
        Next

        btnArt01.Image = Nothing
        btnArt02.Image = Nothing
        btnArt03.Image = Nothing
        btnArt04.Image = Nothing
        btnArt05.Image = Nothing
        btnArt06.Image = Nothing
        btnArt07.Image = Nothing
        btnArt08.Image = Nothing
        btnArt09.Image = Nothing
        btnArt10.Image = Nothing
        btnArt11.Image = Nothing
        btnArt12.Image = Nothing
        btnArt13.Image = Nothing
        btnArt14.Image = Nothing
        btnArt15.Image = Nothing
        btnArt16.Image = Nothing
        btnArt17.Image = Nothing
        btnArt18.Image = Nothing
        btnArt19.Image = Nothing
        btnArt20.Image = Nothing
        btnArt21.Image = Nothing
        btnArt22.Image = Nothing
        btnArt23.Image = Nothing
        btnArt24.Image = Nothing
        btnArt25.Image = Nothing
        btnArt26.Image = Nothing
        btnArt27.Image = Nothing
        btnArt28.Image = Nothing

        btnArt01.ImageIndex = -1
        btnArt02.ImageIndex = -1
        btnArt03.ImageIndex = -1
        btnArt04.ImageIndex = -1
        btnArt05.ImageIndex = -1
        btnArt06.ImageIndex = -1
        btnArt07.ImageIndex = -1
        btnArt08.ImageIndex = -1
        btnArt09.ImageIndex = -1
        btnArt10.ImageIndex = -1
        btnArt11.ImageIndex = -1
        btnArt12.ImageIndex = -1
        btnArt13.ImageIndex = -1
        btnArt14.ImageIndex = -1
        btnArt15.ImageIndex = -1
        btnArt16.ImageIndex = -1
        btnArt17.ImageIndex = -1
        btnArt18.ImageIndex = -1
        btnArt19.ImageIndex = -1
        btnArt20.ImageIndex = -1
        btnArt21.ImageIndex = -1
        btnArt22.ImageIndex = -1
        btnArt23.ImageIndex = -1
        btnArt24.ImageIndex = -1
        btnArt25.ImageIndex = -1
        btnArt26.ImageIndex = -1
        btnArt27.ImageIndex = -1
        btnArt28.ImageIndex = -1

        'Alineación Texto
        btnArt01.TextAlign = ContentAlignment.MiddleCenter
        btnArt02.TextAlign = ContentAlignment.MiddleCenter
        btnArt03.TextAlign = ContentAlignment.MiddleCenter
        btnArt04.TextAlign = ContentAlignment.MiddleCenter
        btnArt05.TextAlign = ContentAlignment.MiddleCenter
        btnArt06.TextAlign = ContentAlignment.MiddleCenter
        btnArt07.TextAlign = ContentAlignment.MiddleCenter
        btnArt08.TextAlign = ContentAlignment.MiddleCenter
        btnArt09.TextAlign = ContentAlignment.MiddleCenter
        btnArt10.TextAlign = ContentAlignment.MiddleCenter
        btnArt11.TextAlign = ContentAlignment.MiddleCenter
        btnArt12.TextAlign = ContentAlignment.MiddleCenter
        btnArt13.TextAlign = ContentAlignment.MiddleCenter
        btnArt14.TextAlign = ContentAlignment.MiddleCenter
        btnArt15.TextAlign = ContentAlignment.MiddleCenter
        btnArt16.TextAlign = ContentAlignment.MiddleCenter
        btnArt17.TextAlign = ContentAlignment.MiddleCenter
        btnArt18.TextAlign = ContentAlignment.MiddleCenter
        btnArt19.TextAlign = ContentAlignment.MiddleCenter
        btnArt20.TextAlign = ContentAlignment.MiddleCenter
        btnArt21.TextAlign = ContentAlignment.MiddleCenter
        btnArt22.TextAlign = ContentAlignment.MiddleCenter
        btnArt23.TextAlign = ContentAlignment.MiddleCenter
        btnArt24.TextAlign = ContentAlignment.MiddleCenter
        btnArt25.TextAlign = ContentAlignment.MiddleCenter
        btnArt26.TextAlign = ContentAlignment.MiddleCenter
        btnArt27.TextAlign = ContentAlignment.MiddleCenter
        btnArt28.TextAlign = ContentAlignment.MiddleCenter


    End Sub

    ''' <summary>
    ''' Matches the control name without regard to case, through UCase, against btnArt01 to
    ''' btnArt28. A name outside that set changes nothing. Text moves to the bottom so it does not
    ''' sit over the image.
    ''' </summary>
    Private Sub ImagenBotonArticulo(ByVal Nombre As String, ByVal Imagen As Image)
        Select Case UCase(Nombre)
            Case "BTNART01"
                btnArt01.Image = Imagen
                btnArt01.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART02"
                btnArt02.Image = Imagen
                btnArt02.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART03"
                btnArt03.Image = Imagen
                btnArt03.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART04"
                btnArt04.Image = Imagen
                btnArt04.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART05"
                btnArt05.Image = Imagen
                btnArt05.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART06"
                btnArt06.Image = Imagen
                btnArt06.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART07"
                btnArt07.Image = Imagen
                btnArt07.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART08"
                btnArt08.Image = Imagen
                btnArt08.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART09"
                btnArt09.Image = Imagen
                btnArt09.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART10"
                btnArt10.Image = Imagen
                btnArt10.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART11"
                btnArt11.Image = Imagen
                btnArt11.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART12"
                btnArt12.Image = Imagen
                btnArt12.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART13"
                btnArt13.Image = Imagen
                btnArt13.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART14"
                btnArt14.Image = Imagen
                btnArt14.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART15"
                btnArt15.Image = Imagen
                btnArt15.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART16"
                btnArt16.Image = Imagen
                btnArt16.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART17"
                btnArt17.Image = Imagen
                btnArt17.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART18"
                btnArt18.Image = Imagen
                btnArt18.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART19"
                btnArt19.Image = Imagen
                btnArt19.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART20"
                btnArt20.Image = Imagen
                btnArt20.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART21"
                btnArt21.Image = Imagen
                btnArt21.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART22"
                btnArt22.Image = Imagen
                btnArt22.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART23"
                btnArt23.Image = Imagen
                btnArt23.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART24"
                btnArt24.Image = Imagen
                btnArt24.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART25"
                btnArt25.Image = Imagen
                btnArt25.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART26"
                btnArt26.Image = Imagen
                btnArt26.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART27"
                btnArt27.Image = Imagen
                btnArt27.TextAlign = ContentAlignment.BottomCenter
            Case "BTNART28"
                btnArt28.Image = Imagen
                btnArt28.TextAlign = ContentAlignment.BottomCenter
        End Select


    End Sub

    ''' <summary>
    ''' Handles a press on an article button whose Tag holds the article code and whose Text holds
    ''' its name. In properties mode it only opens the article dialog. Otherwise it needs a selected
    ''' user, reads price, price-edit flag and tax, lets the price be edited when required, adds
    ''' ticket lines and resets the quantity and price-edit state.
    ''' </summary>
    Private Sub ClickProducto(ByVal Boton As System.Windows.Forms.Button)
        Dim alm As String

        'Declaramos un registro
        Dim fila As DataRow
        Dim DatosArticulo, DatosArtPrecio As DataSet
        Dim Articulo As String
        Dim Marca As String
        Dim ArtModificarPrecio As Boolean
        'Cantidad
        Dim Cant As Double = 1
        '-
        DatosArticulo = New DataSet
        DatosArtPrecio = New DataSet
        '////OTRA FORMA. LEE EN PROPIEDADES ARTICULO
        'Leemos cual es su articulo        
        Articulo = Boton.Text
        'Averigumos que marca es el producto
        Marca = Articulo
        'Mandamos añadirlo. 
        Dim IVA As Double = 16
        ' The price is kept as text formatted with DecimVenta. If the price query returns no rows,
        ' the price stays at formatted zero, IVA stays 16 and ArtModificarPrecio stays False.
        Dim Precio1 As String = Format(0, DecimVenta)


        ' Properties mode is recognised by the colour name "Brown" that btnPropiedades_Click sets.
        ' In this mode no ticket line is added.
        If btnPropiedades.BackColor.Name = "Brown" Then
            'Abrimos el formulario
            Dim d As New dlgPropiedadesArtPub
            d.Owner = Me
            d.lblCdArticulo.Text = Boton.Tag
            d.ShowDialog()
        Else
            ' A user counts as selected only when the btnVendedor caption is longer than 18
            ' characters. Otherwise the sale is refused before any database read.
            If Len(btnVendedor.Text) <= 18 Then
                MsgBox("SELECCIONE UNA USUARIO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                SetFocus2(txtBuscarCodigo)
                Exit Sub
            End If
            'Leemos el precio para cuando no es personalizado y los impuestos. Siempre se lee aquí para que lo valide.
            ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP, PedirPrecio,Impuestos FROM Articulos WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", DatosArtPrecio)
            'Leemos sus valores.
            For Each fila In DatosArtPrecio.Tables(0).Rows
                'Precio Unitario Normal
                Precio1 = Format(ExtraeCampo(fila(0), 0, "dd/MM/yy"), DecimVenta) 'Extrae campo hay que pasarlo a TXT Xq si no da ERROR
                'Precio Editable
                ArtModificarPrecio = ExtraeCampo(fila(1), False, "dd/MM/yy")
                'Leemos los impuestos.
                IVA = ExtraeCampo(fila("Impuestos"), 0, "dd/MM/yy")
            Next

            ' PedirPrecio forces the price dialog by turning btnModificar brown. btnModificar may
            ' already be brown from elsewhere, and either way it is set back to Navy after the
            ' lines are added.
            If ArtModificarPrecio Then
                btnModificar.BackColor = Color.Brown
            End If
            ' Quantity comes from the txtCantidad label through TextoNumerico, with "1" as the
            ' fallback text.
            Cant = TextoNumerico(txtCantidad.Text, "1", -1)

            ' The dialog opens with the current price. The new price is taken from the dialog's
            ' lblPrecio, and only when the dialog was accepted and its txtPrecio text is numeric.
            If btnModificar.BackColor.Name = Color.Brown.Name Then
                'Abrimos el formulario
                Dim m As New dlgModPrecioPubs
                m.Owner = Me
                m.txtPrecio.Text = Precio1
                m.ShowDialog()

                If m.Aceptar Then
                    If IsNumeric(m.txtPrecio.Text) Then
                        Precio1 = m.lblPrecio.Text
                    End If
                End If
            End If

            ' Every line added here uses the default warehouse.
            alm = AlmacenDefecto
            Dim UnidadesPromo As Integer = 0

            ' Promotions are checked only when a client is set in btnCliente.Tag. CalcularRegalo
            ' runs once per unit t from 1 to Cant, with the current ticket item count, and each
            ' True adds one promotional unit. Cant is Double and the Integer loop limit is
            ' rounded, so 2.5 runs the loop twice.
            If btnCliente.Tag <> "" Then
                'Comprobamos si hay promociones para hacer el regalo
                For t As Integer = 1 To Cant
                    'AQUI calculamos el regalo...
                    If CalcularRegalo(Boton.Tag, btnCliente.Tag, lstTicket.Items.Count, t) Then
                        'Incrementamos las unidades promocionables 
                        UnidadesPromo = UnidadesPromo + 1
                    End If
                Next
            End If

            'A NORMAL
            If Cant - UnidadesPromo > 0 Then AñadirLinTicket(Cant - UnidadesPromo, Articulo, Precio1, Boton.Tag, alm, "", "", "", IVA)
            'Si hay promocions, ponemos primero las promociones y despues las normales
            If UnidadesPromo > 0 Then
                ' Example: Cant 3 with CalcularRegalo True only for t=3 gives a normal line of 2
                ' and then this line of 1. NoCobrarLinea is given the index of the last item in
                ' lstTicket, so the promotional line has to be added after the normal one.
                AñadirLinTicket(UnidadesPromo, Articulo, Precio1, Boton.Tag, alm, "", "", "", IVA)
                NoCobrarLinea(lstTicket.Items.Count - 1)
            End If
            ' Totals are recalculated only after both lines are in the ticket.
            Calcular()

            'Actualizamos el nombre de la caja
            lblProducto.Text = Boton.Tag & " - " & Boton.Text

            'Ponemos sin cantidades individuales
            CantidadInd = False
            'Dejamos como esata antes: Cantidad a 1
            txtCantidad.Text = 1
            ' Restores the defaults for the next press: individual quantities off, quantity 1, and
            ' the price dialog off unless the next article asks for it.
            btnModificar.BackColor = Color.Navy

        End If


        SetFocus2(txtBuscarCodigo)


    End Sub

    ''' <summary>
    ''' Same reset as OcultarBotonesArticulos for the group panel: every control is hidden, blanked
    ''' and untagged, and btnMarcFam01 to btnMarcFam10 lose their image and go back to centred text.
    ''' </summary>
    Private Sub OcultarBotonesFamMarc()
        Dim i As Integer
        For i = 0 To PanelFamMarc.Controls.Count - 1
            'Ocultamos
            PanelFamMarc.Controls(i).Visible = False
            'Ponemos vacio
            PanelFamMarc.Controls(i).Text = ""
            PanelFamMarc.Controls(i).Tag = Nothing
        Next

        btnMarcFam01.Image = Nothing
        btnMarcFam02.Image = Nothing
        btnMarcFam03.Image = Nothing
        btnMarcFam04.Image = Nothing
        btnMarcFam05.Image = Nothing
        btnMarcFam06.Image = Nothing
        btnMarcFam07.Image = Nothing
        btnMarcFam08.Image = Nothing
        btnMarcFam09.Image = Nothing
        btnMarcFam10.Image = Nothing

        btnMarcFam01.ImageIndex = -1
        btnMarcFam02.ImageIndex = -1
        btnMarcFam03.ImageIndex = -1
        btnMarcFam04.ImageIndex = -1
        btnMarcFam05.ImageIndex = -1
        btnMarcFam06.ImageIndex = -1
        btnMarcFam07.ImageIndex = -1
        btnMarcFam08.ImageIndex = -1
        btnMarcFam09.ImageIndex = -1
        btnMarcFam10.ImageIndex = -1

        btnMarcFam01.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam02.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam03.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam04.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam05.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam06.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam07.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam08.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam09.TextAlign = ContentAlignment.MiddleCenter
        btnMarcFam10.TextAlign = ContentAlignment.MiddleCenter


    End Sub

    ''' <summary>
    ''' Matches the name without regard to case against btnMarcFam01 to btnMarcFam10 and moves the
    ''' text below the image. Any other name is ignored.
    ''' </summary>
    Private Sub ImagenBotonFamMarc(ByVal Nombre As String, ByVal Imagen As Image)
        'Pintamos imagenes de grupos
        Select Case UCase(Nombre)
            Case "BTNMARCFAM01"
                btnMarcFam01.Image = Imagen
                btnMarcFam01.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM02"
                btnMarcFam02.Image = Imagen
                btnMarcFam02.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM03"
                btnMarcFam03.Image = Imagen
                btnMarcFam03.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM04"
                btnMarcFam04.Image = Imagen
                btnMarcFam04.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM05"
                btnMarcFam05.Image = Imagen
                btnMarcFam05.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM06"
                btnMarcFam06.Image = Imagen
                btnMarcFam06.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM07"
                btnMarcFam07.Image = Imagen
                btnMarcFam07.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM08"
                btnMarcFam08.Image = Imagen
                btnMarcFam08.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM09"
                btnMarcFam09.Image = Imagen
                btnMarcFam09.TextAlign = ContentAlignment.BottomCenter
            Case "BTNMARCFAM10"
                btnMarcFam10.Image = Imagen
                btnMarcFam10.TextAlign = ContentAlignment.BottomCenter
        End Select
    End Sub

    ''' <summary>
    ''' Only Navy switches to Brown. Any other colour, Brown included, switches to Navy.
    ''' ClickProducto reads this colour by name to choose between properties mode and sale mode.
    ''' </summary>
    Private Sub btnPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropiedades.Click
        If btnPropiedades.BackColor.Name = "Navy" Then
            btnPropiedades.BackColor = Color.Brown
        Else
            btnPropiedades.BackColor = Color.Navy
        End If
        SetFocus2(txtBuscarCodigo)
    End Sub

End Class
