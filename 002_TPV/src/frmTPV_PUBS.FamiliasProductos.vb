' Runs the product side of a point-of-sale form. Clicking a family or brand button loads its
' non-discontinued articles into DatosArticulos and paints them onto the fixed pool of buttons in
' TablaArticulos. The page buttons move a window the size of that pool over the rows, tracked by
' MinArticulo and MaxArticulo, and by MinFamMarc and MaxFamMarc for the family panel. Clicking a
' product either opens its properties dialog or, once a waiter and a table are chosen, reads its
' price, may ask for container, price and description, and adds a ticket line. btnPropiedades,
' btnDescripcion and btnModificar act as mode switches: the handlers test whether their back color
' is Brown or Navy.
Option Strict Off
Option Explicit On

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

    Private MaxArticulo As Integer '//INDICE DEL ULTIMO BOTON DE ARTICULOS PINTADO 
    Private MinArticulo As Integer '//INDICE DEL PRIMER BOTON DE ARTICULOS PINTADO 

    ''' <summary>
    ''' Result of the last family or brand query, with columns in this order: 0 name, 1 article
    ''' code, 2 image, 3 back color, 4 text color. The paging handlers and PintarArticulos read from
    ''' it, and the forward and back buttons do nothing while it is Nothing.
    ''' </summary>
    Private DatosArticulos As DataSet

    ''' <summary>
    ''' Set on every ClickFamMarc call to the family or brand button that was pressed.
    ''' </summary>
    Private BotonFamiliaPulsado As Button

    Friend WithEvents btnDescripcion As System.Windows.Forms.Button
    ''' <summary>
    ''' Its child controls are the pool of product buttons, so Controls.Count is the page size that
    ''' all article paging steps by.
    ''' </summary>
    Friend WithEvents TablaArticulos As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbProductos As System.Windows.Forms.Label

    Private Sub btnDesAparcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesAparcar.Click
        'Desaparca un ticket
        Dim RsTickets As DataSet
        Dim Tiene As Boolean


        ' Mid returns "" when the button text is shorter than 18 characters, so this catches the
        ' case where no waiter name has been written into btnVendedor.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
        Else
            Tiene = False

            '///Compruebo que tenga tickets aparcados

            RsTickets = New DataSet
            ' A parked ticket belongs to this till when the first character of its Nticket equals
            ' CajaActual. Single quotes are doubled so the value stays inside the SQL literal.
            ConsultaSQL("SELECT Nticket FROM CabTicketAparc WHERE SUBSTRING(Nticket,1,1)='" & Replace(CStr(CajaActual), "'", "''") & "'", RsTickets)
            If RsTickets.Tables(0).Rows.Count > 0 Then
                Tiene = True
            End If

            If Tiene = False Then
                MsgBox("NO HAY TICKETS APARCADOS", MsgBoxStyle.Information)
            Else
                ' Reached only when at least one parked ticket exists for this till, so
                ' RecuperarTicket is never started on an empty list.
                RecuperarTicket()
            End If
        End If
    End Sub
    Private Sub ClickFamMarc(ByVal Boton As System.Object, ByVal e As System.EventArgs)

        Dim Codigo As String
        Dim RsArticulos As DataRow
        Dim Imagen As System.Drawing.Image
        Dim i, j As Integer

        ' Remembers the pressed family or brand button, then rebuilds the product page from row 0
        ' of the new query.
        BotonFamiliaPulsado = Boton

        lbProductos.Text = "PRODUCTOS"

        Codigo = ""
        ' The Tag holds the family or brand code, while Text holds the name shown in the label.
        Codigo = Boton.Tag
        '///Si el botón que estoy pulsando es una familia, cargo los artículos de dicha familia
        If btnMarcFam.Text = "FAMILIAS" & Space(1) & "(F2)" Then
            '//Selecciono todos los artículos de la Familia o Marca seleccionada

            lbProductos.Text = lbProductos.Text & " - MARCA : " & Boton.Text

            ' When btnMarcFam reads "FAMILIAS (F2)", the panel is showing brands, so articles are
            ' filtered by CodigoMarca. The other text filters by CodigoFam. If the text matches
            ' neither, no query runs and the previous DatosArticulos is repainted.
            ConsultaSQL("SELECT LTRIM(Articulos.Nombre)," & _
                                "Articulos.CodArticulo," & _
                                "ImagenesArt.Imagen," & _
                                 "Articulos.CFondoBoton," & _
                                "Articulos.CTextoBoton " & _
                                      "FROM Articulos LEFT OUTER JOIN ImagenesArt ON " & _
                                           "Articulos.CodArticulo = ImagenesArt.CodArticulo " & _
                                     "WHERE IsNull(Descatalogado,0)=0 AND Articulos.CodigoMarca='" & Replace(Codigo, "'", "''") & "' ORDER BY LTRIM(Articulos.Nombre)", DatosArticulos)
        ElseIf btnMarcFam.Text = "MARCAS" & Space(1) & "(F2)" Then

            '//Selecciono todos los artículos de la Familia o Marca seleccionada

            lbProductos.Text = lbProductos.Text & " - FAMILIA : " & Boton.Text

            ConsultaSQL("SELECT LTRIM(Articulos.Nombre)," & _
                               "Articulos.CodArticulo," & _
                               "ImagenesArt.Imagen," & _
                                "Articulos.CFondoBoton," & _
                               "Articulos.CTextoBoton " & _
                                     "FROM Articulos LEFT OUTER JOIN ImagenesArt ON " & _
                                          "Articulos.CodArticulo = ImagenesArt.CodArticulo " & _
                                    "WHERE IsNull(Descatalogado,0)=0 AND Articulos.CodigoFam='" & Replace(Codigo, "'", "''") & "' ORDER BY LTRIM(Articulos.Nombre)", DatosArticulos)

        End If

        ' Called before painting; the loop below then fills buttons from index 0 and sets each
        ' painted one Visible.
        LlenaTablaBotones(True)
        '////Pinto los artículos de la Familia o Marca seleccioanda
        i = 0
        MinArticulo = i


        ' Fills at most one page. For example, with 12 buttons and 20 rows, i reaches 12 after row
        ' 11 and the loop exits, so MaxArticulo is 11. With 5 rows, MaxArticulo is 4. With no
        ' rows, it is -1.
        For Each RsArticulos In DatosArticulos.Tables(0).Rows
            TablaArticulos.Controls(i).Text = ExtraeCampo(RsArticulos.Item(0), "", "dd/MM/yy")
            TablaArticulos.Controls(i).Tag = ExtraeCampo(RsArticulos.Item(1), "", "dd/MM/yy")
            ' A missing back color defaults to -1, which as ARGB is 0xFFFFFFFF, opaque white. A
            ' missing text color defaults to black.
            TablaArticulos.Controls(i).BackColor = Color.FromArgb(ExtraeCampo(RsArticulos.Item(3), -1, "dd/MM/yy"))
            TablaArticulos.Controls(i).ForeColor = Color.FromArgb(ExtraeCampo(RsArticulos.Item(4), Color.Black.ToArgb, "dd/MM/yy"))

            Imagen = LeerImagenSQL(RsArticulos.Item(2))
            If Not Imagen Is Nothing Then
                ' A failure while resizing or attaching the image is swallowed, so that button
                ' keeps its text without a picture and painting continues.
                Try
                    Imagen = TamañoImagen(Imagen, 60, 65)
                    ImagenBotonArticulo(TablaArticulos.Controls(i).Name, Imagen, TablaArticulos.Controls(i))
                Catch ex As System.Exception

                End Try
            End If
            TablaArticulos.Controls(i).Visible = True
            i = i + 1
            If i = TablaArticulos.Controls.Count Then Exit For
        Next
        ' i was incremented past the last painted row, so i - 1 is the index of the last painted
        ' one.
        MaxArticulo = i - 1

    End Sub
    ''' <summary>
    ''' Places the picture on the button and moves the caption to the bottom center so it sits below
    ''' the image.
    ''' </summary>
    Private Sub ImagenBotonArticulo(ByVal Nombre As String, ByVal Imagen As System.Drawing.Image, ByVal C As Button)

        C.Image = Imagen
        C.TextAlign = ContentAlignment.BottomCenter

    End Sub

    ''' <summary>
    ''' Handles a product button click. Boton.Text is the display name, which becomes the line
    ''' description held in CodArticulo. Boton.Tag is the real article code that is used in every
    ''' query and passed to AñadirLinTicket.
    ''' </summary>
    Private Sub ClickProducto(ByVal Boton As System.Object, ByVal e As System.EventArgs)
        '-Introducimos la linea que se ha tocado
        '-Cargamos la configuracion del Boton y su nombre

        Dim AlmacenArticulo, FECHA As String
        Dim TarifaArticulos, RsTarifas As New DataSet
        Dim RsEnvases As New DataSet
        Dim NombreArticulo, NombreArticuloEnvases, CodArticulo As String
        Dim Cantidad As Double
        Dim Precio As String
        Dim i As Integer
        Dim PidePrecio As Boolean
        Dim PideDescripcion As Boolean
        Dim Tiene As Boolean
        Dim RsLineas As DataRow
        Dim RsEnvasesArticulos As DataRow
        Dim RsFrm As dlgPropiedadesArtPub
        Dim RsFrmEnvases As dlgEnvasesPubs
        Dim RsFrmDescripcion As dlgModDescripcion
        Dim dlgModPrecio As dlgModPrecioPubs
        Dim dlgModPrecio1 As dlgModPrecioPubs
        Dim RsFrmDescripcion1 As dlgModDescripcion
        Dim LItems As ListViewItem

        Tiene = False
        PideDescripcion = False
        Cantidad = 1
        ' Price stays a string formatted with DecimVenta from here until it is passed to
        ' AñadirLinTicket.
        Precio = Format(0, DecimVenta)

        CodArticulo = Boton.Text
        NombreArticulo = CodArticulo
        NombreArticuloEnvases = ""

        ' In properties mode (btnPropiedades Brown), the click only opens the article's properties
        ' dialog, and nothing is added to the ticket.
        If btnPropiedades.BackColor.Name = Color.Brown.Name Then
            'cargamos el cuadro
            RsFrm = New dlgPropiedadesArtPub()
            RsFrm.Owner = Me
            RsFrm.lblCdArticulo.Text = Boton.Tag
            RsFrm.ShowDialog()
        Else

            ' Both length checks assume the waiter and table names follow the existing button
            ' text, so text of 18 or fewer characters, or 16 or fewer for the table, counts as
            ' none chosen.
            If Len(btnVendedor.Text) <= 18 Then
                MsgBox("SELECCIONE UNA CAMARERO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
            Else
                If Len(btnMesa.Text) <= 16 Then
                    MsgBox("SELECCIONE UNA MESA PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                Else
                    ' ListaPrecios picks the price column: '0' gives PVP and '1' to '3' give PVP1
                    ' to PVP3. Any other value makes the CASE return NULL, which ExtraeCampo turns
                    ' into 0.
                    ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP " & _
                                                                  "WHEN '1' THEN PVP1 " & _
                                                                  "WHEN '2' THEN PVP2 " & _
                                                                  "WHEN '3' THEN PVP3 END as PVP, PedirPrecio,PedirDescripcion ,UsarEnvases FROM Articulos WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", TarifaArticulos)

                    ' If several rows come back, the values from the last row are the ones kept.
                    ' Column 0 is the price and column 1 is PedirPrecio.
                    For Each RsLineas In TarifaArticulos.Tables(0).Rows
                        'si usa envases abrimos el cuadro
                        If ExtraeCampo(RsLineas.Item("UsarEnvases"), False, "dd/MM/yy") = True Then
                            ' An article that uses containers takes its price per container later,
                            ' so the article-level price is not read in this case.
                            Tiene = True
                        Else
                            Precio = Format(ExtraeCampo(RsLineas.Item(0), 0, "dd/MM/yy"), DecimVenta)
                            Tiene = False
                        End If
                        PidePrecio = ExtraeCampo(RsLineas.Item(1), False, "dd/MM/yy")
                        PideDescripcion = ExtraeCampo(RsLineas.Item("PedirDescripcion"), False, "dd/MM/yy")
                    Next


                    RsFrmEnvases = New dlgEnvasesPubs()
                    '        '------------si usa envases-----------
                    If Tiene = True Then
                        RsFrmEnvases.Owner = Me
                        ' TarifaArticulos is reused here to hold the article's containers. Each
                        ' list item takes the container code as its text and the description as
                        ' subitem 1.
                        ConsultaSQL("SELECT CodEnvase,Descripcion FROM Envases WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", TarifaArticulos)
                        If TarifaArticulos.Tables(0).Rows.Count > 0 Then

                            For Each RsEnvasesArticulos In TarifaArticulos.Tables(0).Rows
                                LItems = RsFrmEnvases.Tabla.Items.Add(ExtraeCampo(RsEnvasesArticulos.Item("CodEnvase"), "", "dd/MM/yy"))
                                LItems.SubItems.Add(ExtraeCampo(RsEnvasesArticulos.Item("Descripcion"), "", "dd/MM/yy"))
                                LItems = Nothing
                            Next
                        Else
                            MsgBox("El artículo indicado tiene especificado usar envases y no tiene envases asignados." & vbCrLf & _
                                    "No se ha podido agregar el artículo", MsgBoxStyle.Information)
                            ' Exits without adding anything when the article is flagged for
                            ' containers but has none defined.
                            Exit Sub
                        End If
                        RsFrmEnvases.ShowDialog()


                        If RsFrmEnvases.Aceptar = True Then

                            ' Adds one ticket line per container the user selected. The waiter,
                            ' quantity and price settings apply to each of those lines.
                            For i = 0 To RsFrmEnvases.Tabla.SelectedItems.Count - 1
                                'Selecicionamos todas las envases que hay en la tabla

                                NombreArticuloEnvases = RsFrmEnvases.Tabla.SelectedItems(i).Text
                                ' The description is the article name plus a space and the
                                ' container description, cut to 100 characters. For example,
                                ' "CERVEZA" and "TERCIO" give "CERVEZA TERCIO".
                                CodArticulo = Mid(NombreArticulo & IIf(NombreArticuloEnvases = "", "", " " & RsFrmEnvases.Tabla.SelectedItems(i).SubItems(1).Text), 1, 100)

                                ' Turning btnDescripcion Brown is not undone anywhere in this
                                ' method. The description dialog therefore keeps appearing for
                                ' later products until btnDescripcion_Click sets the button back
                                ' to Navy.
                                If PideDescripcion = True Then btnDescripcion.BackColor = Color.Brown

                                If btnDescripcion.BackColor.Name = Color.Brown.Name Then
                                    RsFrmDescripcion = New dlgModDescripcion
                                    RsFrmDescripcion.Owner = Me
                                    RsFrmDescripcion.txtDescripcion.Text = CodArticulo
                                    RsFrmDescripcion.ShowDialog()

                                    If RsFrmDescripcion.Aceptar = True Then
                                        CodArticulo = RsFrmDescripcion.txtDescripcion.Text
                                    End If

                                End If

                                ' Looks up the container price in the same price-list column as
                                ' the article price. No matching row gives a price of 0.
                                ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PreciosEnvases.PVP " & _
                                                                      "WHEN '1' THEN PreciosEnvases.PVP1 " & _
                                                                      "WHEN '2' THEN PreciosEnvases.PVP2 " & _
                                                                      "WHEN '3' THEN PreciosEnvases.PVP3 END as PVP " & _
                                                                      "FROM PreciosEnvases LEFT OUTER JOIN Articulos ON " & _
                                                                      "PreciosEnvases.CodArticulo=Articulos.CodArticulo " & _
                                                                      "WHERE PreciosEnvases.CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "' AND CodEnvase='" & Replace(NombreArticuloEnvases, "'", "''") & "'", TarifaArticulos)
                                'pongo el precio
                                If TarifaArticulos.Tables(0).Rows.Count > 0 Then
                                    For Each RsLineas In TarifaArticulos.Tables(0).Rows
                                        Precio = Format(ExtraeCampo(RsLineas.Item(0), 0, "dd/MM/yy"), DecimVenta)

                                    Next
                                Else
                                    Precio = Format(0, DecimVenta)
                                End If

                                If PidePrecio = True Then
                                    ' btnModificar stays Brown for every remaining selected
                                    ' container and is reset to Navy only after the loop.
                                    btnModificar.BackColor = Color.Brown

                                End If
                                ' The quantity is read again on each pass, but txtCantidad is
                                ' reset only after the loop, so every selected container gets the
                                ' same quantity.
                                Cantidad = TextoNumerico(txtCantidad.Text, "1", -1)

                                'añadimos al ticket
                                If btnModificar.BackColor.Name = Color.Brown.Name Then
                                    'cargamos el dlgModPrecioPubs
                                    dlgModPrecio = New dlgModPrecioPubs
                                    dlgModPrecio.Owner = Me
                                    dlgModPrecio.txtPrecio.Text = Precio
                                    dlgModPrecio.ShowDialog()

                                    If dlgModPrecio.Aceptar = True Then

                                        ' The new price is taken from the dialog's lblPrecio, and
                                        ' only when its txtPrecio holds a number. Otherwise the
                                        ' looked-up price is kept.
                                        If IsNumeric(dlgModPrecio.txtPrecio.Text) = True Then
                                            'si es un numero
                                            Precio = dlgModPrecio.lblPrecio.Text
                                        End If
                                    End If
                                End If

                                AlmacenArticulo = AlmacenDefecto
                                ' The container code is passed as the last argument, so each line
                                ' records which container was sold.
                                AñadirLinTicket(Cantidad, CodArticulo, Precio, Boton.Tag, AlmacenArticulo, "", "", NombreArticuloEnvases)


                            Next

                            ' The cleanup runs only when the container dialog was accepted. On
                            ' cancel, txtCantidad and btnModificar keep their state.
                            lblProducto.Text = Boton.Tag & " - " & Boton.Text
                            CantidadInd = False
                            txtCantidad.Text = 1
                            btnModificar.BackColor = Color.Navy
                        End If


                    Else

                        '--------------------
                        '--------------------

                        If PidePrecio = True Then btnModificar.BackColor = Color.Brown

                        ' Articles without containers ask for the price before the description,
                        ' which is the reverse of the container branch.
                        Cantidad = TextoNumerico(txtCantidad.Text, "1", -1)

                        If btnModificar.BackColor.Name = Color.Brown.Name Then
                            dlgModPrecio1 = New dlgModPrecioPubs
                            dlgModPrecio1.Owner = Me
                            dlgModPrecio1.txtPrecio.Text = Precio
                            dlgModPrecio1.ShowDialog()

                            If dlgModPrecio1.Aceptar = True Then

                                If IsNumeric(dlgModPrecio1.txtPrecio.Text) = True Then
                                    'si es un numero
                                    Precio = dlgModPrecio1.lblPrecio.Text
                                End If
                            End If

                        End If

                        'tiene el articulo pedir descripcion
                        If PideDescripcion = True Then btnDescripcion.BackColor = Color.Brown

                        If btnDescripcion.BackColor.Name = Color.Brown.Name Then
                            RsFrmDescripcion1 = New dlgModDescripcion
                            RsFrmDescripcion1.Owner = Me
                            RsFrmDescripcion1.txtDescripcion.Text = CodArticulo
                            RsFrmDescripcion1.ShowDialog()

                            If RsFrmDescripcion1.Aceptar = True Then
                                CodArticulo = RsFrmDescripcion1.txtDescripcion.Text
                            End If

                        End If

                        AlmacenArticulo = AlmacenDefecto
                        ' NombreArticuloEnvases is still "" here, so the line carries no container
                        ' code.
                        AñadirLinTicket(Cantidad, CodArticulo, Precio, Boton.Tag, AlmacenArticulo, "", "", NombreArticuloEnvases)

                        lblProducto.Text = Boton.Tag & " - " & Boton.Text

                        ' Returns the quantity to 1 and turns price editing off, so the next
                        ' product starts from defaults. btnDescripcion is left as it is.
                        CantidadInd = False
                        txtCantidad.Text = 1
                        btnModificar.BackColor = Color.Navy

                        '        '------------------

                    End If
                End If
                End If
        End If

    End Sub
    ''' <summary>
    ''' Same layout as ImagenBotonArticulo, applied to family and brand buttons.
    ''' </summary>
    Private Sub ImagenBotonFamMarc(ByVal Nombre As String, ByVal Imagen As System.Drawing.Image, ByVal C As Button)

        C.Image = Imagen
        C.TextAlign = ContentAlignment.BottomCenter


    End Sub

    Private Sub btnPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropiedades.Click

        ' Any color other than Navy, Brown included, switches back to Navy, so a second click
        ' leaves properties mode.
        If btnPropiedades.BackColor.Name = Color.Navy.Name Then
            btnPropiedades.BackColor = Color.Brown

        Else
            btnPropiedades.BackColor = Color.Navy

        End If
    End Sub

   
    ''' <summary>
    ''' Shows the previous page of families or brands. It exits when the panel is empty, no data is
    ''' loaded, or the first page is already shown.
    ''' </summary>
    Private Sub btnFamDetras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamDetras.Click

        Dim ImagenBoton As System.Drawing.Image
        Dim RsFam As DataRow
        Dim i As Integer
        If TablaFamilias.Controls.Count <= 0 Then Exit Sub
        If DatosFamMarc.Tables.Count <= 0 Then Exit Sub

        If MinFamMarc <= 0 Then Exit Sub

        LlenaTablaBotonesFamilias(True)
        If btnMarcFam.Text = "MARCAS" & Space(1) & "(F2)" Then
            '//Pinto los botones de Familia o Marca
            MinFamMarc = MinFamMarc - TablaFamilias.Controls.Count


            '//Pinto los botones de Familia o Marca
            For i = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                RsFam = DatosFamMarc.Tables(0).Rows(i)
                TablaFamilias.Controls(i - MinFamMarc).Text = ExtraeCampo(RsFam.Item(0), "", "dd/MM/yy")
                TablaFamilias.Controls(i - MinFamMarc).Tag = ExtraeCampo(RsFam.Item(1), "", "dd/MM/yy")
                TablaFamilias.Controls(i - MinFamMarc).BackColor = Color.FromArgb(ExtraeCampo(RsFam.Item(3), -1, "dd/MM/yy"))
                TablaFamilias.Controls(i - MinFamMarc).ForeColor = Color.FromArgb(ExtraeCampo(RsFam.Item(4), Color.Black.ToArgb, "dd/MM/yy"))

                ImagenBoton = LeerImagenSQL(RsFam.Item(2))
                If Not ImagenBoton Is Nothing Then
                    Try
                        ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                        ImagenBotonFamMarc(TablaFamilias.Controls(i - MinFamMarc).Name, ImagenBoton, TablaFamilias.Controls(i - MinFamMarc))
                    Catch ex As System.Exception

                    End Try

                End If

                TablaFamilias.Controls(i - MinFamMarc).Visible = True
                ' The loop exits on the last button without incrementing i, so MaxFamMarc = i is
                ' the last painted row. For example, with 12 buttons and MinFamMarc going from 24
                ' to 12, rows 12 to 23 are painted and MaxFamMarc is 23.
                If i - MinFamMarc >= TablaFamilias.Controls.Count - 1 Then Exit For
            Next

            MaxFamMarc = i
        ElseIf btnMarcFam.Text = "FAMILIAS" & Space(1) & "(F2)" Then
            '//Pinto los botones de Familia o Marca
            MinFamMarc = MinFamMarc - TablaFamilias.Controls.Count


            '//Pinto los botones de Familia o Marca
            For i = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                RsFam = DatosFamMarc.Tables(0).Rows(i)
                TablaFamilias.Controls(i - MinFamMarc).Text = ExtraeCampo(RsFam.Item(0), "", "dd/MM/yy")
                TablaFamilias.Controls(i - MinFamMarc).Tag = ExtraeCampo(RsFam.Item(1), "", "dd/MM/yy")
                TablaFamilias.Controls(i - MinFamMarc).BackColor = Color.FromArgb(ExtraeCampo(RsFam.Item(3), -1, "dd/MM/yy"))
                TablaFamilias.Controls(i - MinFamMarc).ForeColor = Color.FromArgb(ExtraeCampo(RsFam.Item(4), Color.Black.ToArgb, "dd/MM/yy"))

                ImagenBoton = LeerImagenSQL(RsFam.Item(2))
                If Not ImagenBoton Is Nothing Then
                    Try
                        ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                        ImagenBotonFamMarc(TablaFamilias.Controls(i - MinFamMarc).Name, ImagenBoton, TablaFamilias.Controls(i - MinFamMarc))
                    Catch ex As System.Exception

                    End Try

                End If

                TablaFamilias.Controls(i - MinFamMarc).Visible = True
                If i - MinFamMarc >= TablaFamilias.Controls.Count - 1 Then Exit For
            Next

            MaxFamMarc = i
        End If

    End Sub

    ''' <summary>
    ''' Shows the next page of families or brands, but only when rows exist beyond the current page.
    ''' </summary>
    Private Sub btnFamDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamDelante.Click

        Dim ImagenBoton As System.Drawing.Image
        Dim RsFam As DataRow
        Dim i As Integer
        If TablaFamilias.Controls.Count <= 0 Then Exit Sub
        If DatosFamMarc.Tables.Count <= 0 Then Exit Sub
        '//Sin filas después de esta página no hay otra
        If MinFamMarc + TablaFamilias.Controls.Count >= DatosFamMarc.Tables(0).Rows.Count Then Exit Sub

        MinFamMarc = MinFamMarc + TablaFamilias.Controls.Count
        LlenaTablaBotonesFamilias(True)
        '//Pinto los botones de Familia o Marca
        For i = MinFamMarc To Math.Min(DatosFamMarc.Tables(0).Rows.Count, MinFamMarc + TablaFamilias.Controls.Count) - 1
            RsFam = DatosFamMarc.Tables(0).Rows(i)
            TablaFamilias.Controls(i - MinFamMarc).Text = ExtraeCampo(RsFam.Item(0), "", "dd/MM/yy")
            TablaFamilias.Controls(i - MinFamMarc).Tag = ExtraeCampo(RsFam.Item(1), "", "dd/MM/yy")
            TablaFamilias.Controls(i - MinFamMarc).BackColor = Color.FromArgb(ExtraeCampo(RsFam.Item(3), -1, "dd/MM/yy"))
            TablaFamilias.Controls(i - MinFamMarc).ForeColor = Color.FromArgb(ExtraeCampo(RsFam.Item(4), Color.Black.ToArgb, "dd/MM/yy"))

            ImagenBoton = LeerImagenSQL(RsFam.Item(2))
            If Not ImagenBoton Is Nothing Then
                Try
                    ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                    ImagenBotonFamMarc(TablaFamilias.Controls(i - MinFamMarc).Name, ImagenBoton, TablaFamilias.Controls(i - MinFamMarc))
                Catch ex As System.Exception

                End Try
            End If
            TablaFamilias.Controls(i - MinFamMarc).Visible = True
        Next
        ' This loop runs to its end, leaving i one past the last row, so i - 1 is needed here,
        ' while the backward handler uses i.
        MaxFamMarc = i - 1
    End Sub

    Private Sub btnProdDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdDelante.Click
        If DatosArticulos Is Nothing Then Exit Sub
        ' Does nothing when the next page would start at or past the last row.
        If MinArticulo + TablaArticulos.Controls.Count >= DatosArticulos.Tables(0).Rows.Count Then Exit Sub
        PintarArticulos(MinArticulo + TablaArticulos.Controls.Count)
    End Sub

    Private Sub btnProdDetras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdDetras.Click
        If DatosArticulos Is Nothing Or MinArticulo <= 0 Then Exit Sub
        ' Math.Max keeps the start at 0 if MinArticulo is not a whole number of pages.
        PintarArticulos(Math.Max(MinArticulo - TablaArticulos.Controls.Count, 0))
    End Sub

    'Pinta la página de artículos que empieza en la fila Desde de DatosArticulos
    Private Sub PintarArticulos(ByVal Desde As Integer)
        Dim Imagen As System.Drawing.Image
        Dim i As Integer

        LlenaTablaBotones(True)
        MinArticulo = Desde
        ' Rows Desde onward fill buttons 0 and up. For example, with 30 rows, 12 buttons and Desde
        ' 24, rows 24 to 29 land on buttons 0 to 5.
        For i = Desde To Math.Min(DatosArticulos.Tables(0).Rows.Count, Desde + TablaArticulos.Controls.Count) - 1
            With DatosArticulos.Tables(0).Rows(i)
                TablaArticulos.Controls(i - Desde).Text = ExtraeCampo(.Item(0), "", "dd/MM/yy")
                TablaArticulos.Controls(i - Desde).Tag = ExtraeCampo(.Item(1), "", "dd/MM/yy")
                TablaArticulos.Controls(i - Desde).BackColor = Color.FromArgb(ExtraeCampo(.Item(3), -1, "dd/MM/yy"))
                TablaArticulos.Controls(i - Desde).ForeColor = Color.FromArgb(ExtraeCampo(.Item(4), Color.Black.ToArgb, "dd/MM/yy"))
                ' Imagen is reassigned on every row, so a picture from an earlier row is never
                ' carried onto a later button.
                Imagen = LeerImagenSQL(.Item(2))
            End With
            If Not Imagen Is Nothing Then
                Try
                    Imagen = TamañoImagen(Imagen, 60, 65)
                    ImagenBotonArticulo(TablaArticulos.Controls(i - Desde).Name, Imagen, TablaArticulos.Controls(i - Desde))
                Catch ex As System.Exception

                End Try
            End If
            TablaArticulos.Controls(i - Desde).Visible = True
        Next
        ' After the loop completes, i is one past the last painted row. In the example, i is 30
        ' and MaxArticulo is 29.
        MaxArticulo = i - 1
    End Sub

    Private Sub btnDescripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescripcion.Click
        ' Like btnPropiedades: Brown asks for the description of the next articles.
        If btnDescripcion.BackColor.Name = Color.Navy.Name Then
            btnDescripcion.BackColor = Color.Brown
        Else
            btnDescripcion.BackColor = Color.Navy
        End If
    End Sub
End Class
