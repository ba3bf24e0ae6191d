' Handles the till form's product grid: recovering parked tickets, filling the article buttons for
' a chosen brand or family, and turning a clicked article into a ticket line. ClickFamMarc loads
' non-discontinued articles into DatosArticulos and fills the PanelArticulos buttons in order,
' after OcultarBotonesArticulos has reset them; ImagenBotonArticulo attaches each picture by
' button name. The resulting button range is kept in MinArticulo and MaxArticulo. ClickProducto
' reads the article's price, ask-price, ask-description and container flags, may show container,
' description and price dialogs, then calls AñadirLinTicket. Brown back colours on btnModificar
' and btnDescripcion act as shared mode flags, and txtCantidad supplies the quantity for each
' added line.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses to unpark without a waiter, then calls RecuperarTicket only when this till has at
    ''' least one parked ticket.
    ''' </summary>
    Private Sub btnDesAparcar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mid returns an empty string when the label has fewer than 18 characters, so a label
        ' without a waiter suffix triggers the warning.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Dataset1 As DataSet
        Dim Hay As Boolean = False

        Dataset1 = New DataSet
        ' Only parked tickets whose number starts with the CajaActual character count, so tickets
        ' parked at other tills do not enable recovery here.
        ConsultaSQL("SELECT Nticket FROM CabTicketAparc WHERE SUBSTRING(Nticket,1,1)='" & CajaActual & "'", Dataset1)
        If Dataset1.Tables(0).Rows.Count > 0 Then Hay = True

        If Hay = False Then
            MsgBox("NO HAY TICKETS APARCADOS", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Reached only when the query returned at least one row.
        RecuperarTicket()
    End Sub

    ''' <summary>
    ''' The button tag holds the brand or family code to filter by. btnMarcFam's caption names the
    ''' other mode: "FAMILIAS (F2)" means the grid shows brands, and "MARCAS (F2)" means it shows
    ''' families. With any other caption no query runs and DatosArticulos keeps its previous rows.
    ''' </summary>
    Private Sub ClickFamMarc(ByVal Boton As Button)
        lbProductos.Text = "PRODUCTOS"

        Dim ap As Integer
        Dim img As System.Drawing.Image
        Dim row1 As DataRow
        Dim cdMarcFam As String = ""
        Dim sSQL As String

        cdMarcFam = Boton.Tag()
        If btnMarcFam.Text = "FAMILIAS (F2)" Then
            lbProductos.Text = lbProductos.Text & " - MARCA : " & Boton.Text
            sSQL = "SELECT LTRIM(Articulos.Nombre),Articulos.CodArticulo,ImagenesArt.Imagen,Articulos.CFondoBoton,Articulos.CTextoBoton FROM Articulos LEFT OUTER JOIN ImagenesArt ON Articulos.CodArticulo = ImagenesArt.CodArticulo WHERE "
            ' Single quotes in the code are doubled so the value stays inside the SQL literal.
            ' IsNull(Descatalogado,0)=0 treats a NULL flag as not discontinued.
            sSQL = sSQL & "IsNull(Descatalogado,0)=0 AND " & "Articulos.CodigoMarca=" & "'" & Replace(cdMarcFam, "'", "''") & "' ORDER BY LTRIM(Articulos.Nombre)"
            ConsultaSQL(sSQL, DatosArticulos)
        ElseIf btnMarcFam.Text = "MARCAS (F2)" Then
            lbProductos.Text = lbProductos.Text & " - FAMILIA : " & Boton.Text
            sSQL = "SELECT LTRIM(Articulos.Nombre),Articulos.CodArticulo,ImagenesArt.Imagen,Articulos.CFondoBoton,Articulos.CTextoBoton FROM Articulos LEFT OUTER JOIN ImagenesArt ON Articulos.CodArticulo = ImagenesArt.CodArticulo WHERE "
            sSQL = sSQL & "IsNull(Descatalogado,0)=0 AND " & "Articulos.CodigoFam=" & "'" & Replace(cdMarcFam, "'", "''") & "' ORDER BY LTRIM(Articulos.Nombre)"
            ConsultaSQL(sSQL, DatosArticulos)
        End If

        ' All buttons are cleared first so nothing from the previous brand or family stays
        ' visible.
        OcultarBotonesArticulos()

        ' Buttons are filled from index 0, so MinArticulo is always 0 after this method.
        ap = 0
        MinArticulo = ap
        For Each row1 In DatosArticulos.Tables(0).Rows
            ' Column 0 is the trimmed name shown on the button, and column 1 is the article code
            ' stored in Tag for ClickProducto.
            PanelArticulos.Controls(ap).Text = ExtraeCampo(row1.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(ap).Tag = ExtraeCampo(row1.Item(1), "", "dd/MM/yy")
            ' The fallbacks are ARGB integers: -1 is opaque white for the background and -16777216
            ' is opaque black for the text.
            PanelArticulos.Controls(ap).BackColor = Color.FromArgb(ExtraeCampo(row1.Item(3), -1, "dd/MM/yy"))
            PanelArticulos.Controls(ap).ForeColor = Color.FromArgb(ExtraeCampo(row1.Item(4), -16777216, "dd/MM/yy"))
            ' Because of the LEFT OUTER JOIN, articles without a stored image still appear, with a
            ' null image column.
            img = LeerImagenSQL(row1.Item(2))
            If Not img Is Nothing Then
                Try
                    ' The picture is scaled to 60 by 65. Any failure while resizing or attaching
                    ' it is swallowed, and the button is still shown with text only.
                    img = TamañoImagen(img, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(ap).Name, img)
                Catch ex As Exception

                End Try
            End If
            PanelArticulos.Controls(ap).Visible = True
            ap = ap + 1
            ' Rows beyond the number of panel controls are dropped. With 30 rows and 28 buttons,
            ' only the first 28 articles appear.
            If ap = PanelArticulos.Controls.Count Then Exit For
        Next

        ' An empty result leaves ap at 0, so MaxArticulo becomes -1, below MinArticulo.
        MaxArticulo = ap - 1
    End Sub

    ''' <summary>
    ''' Hides every panel control and clears its text and tag, then removes pictures from the 28
    ''' named article buttons.
    ''' </summary>
    Private Sub OcultarBotonesArticulos()
        Dim i As Integer

        For i = 0 To PanelArticulos.Controls.Count - 1
            PanelArticulos.Controls(i).Visible = False
            PanelArticulos.Controls(i).Text = ""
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

        ' ImageIndex -1 also removes any ImageList picture, not just the Image property.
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

        ' Restores the centred text that ImagenBotonArticulo moves to the bottom when a picture is
        ' set.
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
    ''' The match is on the upper-cased control name, so case does not matter. Names other than the
    ''' 28 article buttons are silently ignored. The text moves to the bottom so it does not cover
    ''' the picture.
    ''' </summary>
    Private Sub ImagenBotonArticulo(ByVal Nombre As String, ByVal Imagen As System.Drawing.Image)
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
    ''' When btnPropiedades is brown, the click opens the article properties dialog instead of
    ''' selling. Otherwise the method needs a waiter and a table, then adds one ticket line, or one
    ''' per chosen container.
    ''' </summary>
    Private Sub ClickProducto(ByVal Boton As Button)
        Dim Almacen As String
        Dim Cantidad As Double
        Dim Dataset1, DatosEnvases As DataSet
        Dim nombreArt, nombreArtAux As String
        Dim i As Integer
        Dim row1 As DataRow
        Dim Hay, PedirDescr As Boolean
        Dim CodEnvase As String
        Dim TieEnvases As Boolean = False
        Dim Fran As String

        Dataset1 = New DataSet
        DatosEnvases = New DataSet

        Hay = False
        PedirDescr = False
        Cantidad = 1

        ' Fran holds the price as text formatted with DecimVenta and starts at zero.
        Fran = Format(0, DecimVenta)
        nombreArt = Boton.Text
        nombreArtAux = nombreArt
        CodEnvase = ""

        If btnPropiedades.BackColor.Name = "Brown" Then
            Dim frm As New dlgPropiedadesArtPub()

            frm.Owner = Me
            frm.lblCdArticulo.Text = CType(Boton.Tag, String)
            frm.ShowDialog()
        Else
            ' Same 18-character threshold that btnDesAparcar_Click uses to detect a selected
            ' waiter. Tables use a 16-character threshold on btnMesa.
            If Len(btnVendedor.Text) <= 18 Then
                MsgBox("SELECCIONE UNA CAMARERO PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                Exit Sub
            End If

            If Len(btnMesa.Text) <= 16 Then
                MsgBox("SELECCIONE UNA MESA PARA INTRODUCIR EL PRODUCTO", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' ListaPrecios picks the column PVP, PVP1, PVP2 or PVP3. Any other value makes the
            ' CASE return NULL, which is read with fallback 0.
            ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP, PedirPrecio,PedirDescripcion ,UsarEnvases FROM Articulos WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", Dataset1)
            ' With no matching row, every flag stays False and the price stays zero, so the plain
            ' branch below still adds a line at zero price.
            For Each row1 In Dataset1.Tables(0).Rows
                ' For container articles the article's own price is not read, because each
                ' container's price comes from PreciosEnvases later.
                If CBool(ExtraeCampo(row1.Item("UsarEnvases"), False, "dd/MM/yy")) Then
                    TieEnvases = True
                Else
                    Fran = Format(ExtraeCampo(row1.Item(0), 0, "dd/MM/yy"), DecimVenta)
                    TieEnvases = False
                End If
                ' Column 1 is PedirPrecio, so Hay here means the price must be asked for.
                Hay = ExtraeCampo(row1.Item(1), False, "dd/MM/yy")
                PedirDescr = ExtraeCampo(row1.Item("PedirDescripcion"), False, "dd/MM/yy")
            Next

            Dim frm As New dlgEnvasesPubs()
            If TieEnvases = True Then
                frm.Owner = Me
                ConsultaSQL("SELECT CodEnvase,Descripcion FROM Envases WHERE CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "'", Dataset1)
                If Dataset1.Tables(0).Rows.Count > 0 Then
                    For Each row1 In Dataset1.Tables(0).Rows
                        With frm.Tabla.Items.Add(ExtraeCampo(row1.Item("CodEnvase"), "", "dd/MM/yy"))
                            .SubItems.Add(ExtraeCampo(row1.Item("Descripcion"), "", "dd/MM/yy"))
                        End With
                    Next
                Else
                    ' An article flagged for containers but with none assigned is rejected, and no
                    ' line is added.
                    MsgBox("El artículo indicado tiene especificado usar envases y no tiene envases asignados." & vbCrLf & "No se ha podido agregar el artículo", MsgBoxStyle.Information)
                    Exit Sub
                End If

                frm.ShowDialog()
                If frm.Aceptar = True Then

                    ' Each container selected in the dialog becomes its own ticket line, with its
                    ' own description and price prompts.
                    For i = 0 To frm.Tabla.SelectedItems.Count - 1
                        CodEnvase = frm.Tabla.SelectedItems(i).Text
                        ' The container description is appended to the button text and cut to 100
                        ' characters, e.g. "CERVEZA" plus "TERCIO" gives "CERVEZA TERCIO".
                        nombreArt = Mid(nombreArtAux & IIf(CodEnvase = "", "", " " & frm.Tabla.SelectedItems(i).SubItems(1).Text), 1, 100)

                        ' PedirDescripcion forces the description dialog by turning btnDescripcion
                        ' brown, the same state a manual toggle would set.
                        If PedirDescr = True Then btnDescripcion.BackColor = Color.Brown

                        If btnDescripcion.BackColor.Name = Color.Brown.Name Then
                            Dim frm2 As New dlgModDescripcion()

                            frm2.Owner = Me
                            frm2.txtDescripcion.Text = nombreArt
                            frm2.ShowDialog()

                            If frm2.Aceptar = True Then nombreArt = frm2.txtDescripcion.Text
                        End If


                        ' Looks up the price for this article and container in the active price
                        ' list. When no row matches, the price falls back to zero.
                        ConsultaSQL("SELECT CASE '" & ListaPrecios & "' WHEN '0' THEN PreciosEnvases.PVP WHEN '1' THEN PreciosEnvases.PVP1 WHEN '2' THEN PreciosEnvases.PVP2 WHEN '3' THEN PreciosEnvases.PVP3 END as PVP FROM PreciosEnvases LEFT OUTER JOIN Articulos ON PreciosEnvases.CodArticulo=Articulos.CodArticulo WHERE PreciosEnvases.CodArticulo='" & Replace(CStr(Boton.Tag), "'", "''") & "' AND CodEnvase='" & Replace(CodEnvase, "'", "''") & "'", Dataset1)
                        If Dataset1.Tables(0).Rows.Count > 0 Then
                            For Each row1 In Dataset1.Tables(0).Rows
                                Fran = Format(ExtraeCampo(row1.Item(0), 0, "dd/MM/yy"), DecimVenta)
                            Next
                        Else
                            Fran = Format(0, DecimVenta)
                        End If

                        ' A PedirPrecio article forces the price dialog through btnModificar's
                        ' brown state.
                        If Hay = True Then btnModificar.BackColor = Color.Brown

                        ' The quantity is re-read for each container, so all selected containers
                        ' get the same quantity.
                        Cantidad = TextoNumerico(txtCantidad.Text, "1", -1)
                        If btnModificar.BackColor.Name = Color.Brown.Name Then
                            Dim frm3 As New dlgModPrecioPubs()

                            frm3.Owner = Me
                            frm3.txtPrecio.Text = Fran
                            frm3.ShowDialog()

                            ' The accepted price is taken from the dialog's lblPrecio, and only
                            ' when txtPrecio holds a numeric value.
                            If frm3.Aceptar = True AndAlso IsNumeric(frm3.txtPrecio.Text) Then Fran = frm3.lblPrecio.Text
                        End If

                        Almacen = AlmacenDefecto

                        AñadirLinTicket(Cantidad, nombreArt, Fran, Boton.Tag, Almacen, "", "", CodEnvase)
                    Next
                    ' This reset runs only when the container dialog was accepted. Quantity
                    ' returns to 1 and btnModificar goes back to navy, so the next article is not
                    ' forced into a price prompt.
                    lblProducto.Text = Boton.Tag & " - " & Boton.Text
                    CantidadInd = False
                    txtCantidad.Text = 1
                    btnModificar.BackColor = Color.Navy
                End If
            Else
                ' Without containers the price is asked before the description, the reverse of the
                ' container path's order.
                If Hay = True Then btnModificar.BackColor = Color.Brown

                Cantidad = TextoNumerico(txtCantidad.Text, "1", -1)
                If btnModificar.BackColor.Name = Color.Brown.Name Then
                    Dim frm4 As New dlgModPrecioPubs()

                    frm4.Owner = Me
                    frm4.txtPrecio.Text = Fran
                    frm4.ShowDialog()

                    If frm4.Aceptar = True AndAlso IsNumeric(frm4.txtPrecio.Text) Then Fran = frm4.lblPrecio.Text
                End If


                If PedirDescr = True Then btnDescripcion.BackColor = Color.Brown

                If btnDescripcion.BackColor.Name = Color.Brown.Name Then
                    Dim frm2 As New dlgModDescripcion()

                    frm2.Owner = Me
                    frm2.txtDescripcion.Text = nombreArt
                    frm2.ShowDialog()

                    If frm2.Aceptar = True Then nombreArt = frm2.txtDescripcion.Text
                End If

                Almacen = AlmacenDefecto

                ' CodEnvase is still empty here, so the line is added without a container.
                AñadirLinTicket(Cantidad, nombreArt, Fran, Boton.Tag, Almacen, "", "", CodEnvase)
                lblProducto.Text = Boton.Tag & " - " & Boton.Text
                ' Same reset as the container path: default quantity 1, CantidadInd cleared and
                ' the price-modify toggle turned off.
                CantidadInd = False
                txtCantidad.Text = 1
                btnModificar.BackColor = Color.Navy
            End If
        End If

    End Sub

End Class
