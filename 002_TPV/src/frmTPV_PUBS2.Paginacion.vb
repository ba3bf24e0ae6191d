' Pages rows of two result sets across fixed panels of buttons, and switches the active table for
' a sale. Family or brand rows from DatosFamMarc fill PanelFamMarc ten at a time, and article rows
' from DatosArticulos fill PanelArticulos twenty-eight at a time. Each forward or back handler
' hides the panel's buttons, shifts the first-row index by one page, then writes rows into buttons
' by offset from that index. The Min fields hold the first row on screen and the Max fields the
' last row reached, so each click's guards depend on the previous fill. Choosing a table saves the
' open ticket, sets ListaPrecios from the table's PVP and reloads the ticket.
Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' MinArticulo is the row index shown in the first article button; MaxArticulo is the last
    ''' filled row, or the row count when the final page ran out of rows before the panel was full.
    ''' </summary>
    Private MaxArticulo, MinArticulo As Integer
    ''' <summary>
    ''' Table 0 feeds the article buttons with the same column layout as the family and brand rows:
    ''' text, tag, image data, back colour, fore colour.
    ''' </summary>
    Private DatosArticulos As DataSet

    ''' <summary>
    ''' Resets every button in PanelFamMarc so a shorter page leaves no stale caption, tag or
    ''' picture from the previous one.
    ''' </summary>
    Private Sub OcultarBotonesFamMarc()
        Dim i As Integer

        'OcultarFamMarc
        For i = 0 To PanelFamMarc.Controls.Count - 1
            ' Buttons past the end of the data stay hidden because only the fill loops turn them
            ' visible again.
            PanelFamMarc.Controls(i).Visible = False
            PanelFamMarc.Controls(i).Text = ""
            PanelFamMarc.Controls(i).Tag = Nothing
        Next
        ' Clearing both Image and ImageIndex makes sure no picture remains, whichever of the two
        ' properties set it.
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

        ' Undoes the BottomCenter alignment set by ImagenBotonFamMarc, so a button without an
        ' image shows its text centred.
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
    ''' Finds the button by its control name, matched case-insensitively, because the fill loops
    ''' only know the control through PanelFamMarc.Controls. A name outside the ten listed is
    ''' ignored.
    ''' </summary>
    Private Sub ImagenBotonFamMarc(ByVal Nombre As String, ByVal Imagen As System.Drawing.Image)

        Select Case UCase(Nombre)
            Case "BTNMARCFAM01"
                btnMarcFam01.Image = Imagen
                ' Moves the text to the bottom so it sits under the picture rather than over it.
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
    ''' Toggles the button's back colour between Navy and Brown on each click.
    ''' </summary>
    Private Sub btnPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Compares the colour name, which reads "Navy" only for the known colour assigned below.
        ' Any other colour, including the initial one, falls to the else branch and becomes Navy.
        If btnPropiedades.BackColor.Name = "Navy" Then
            btnPropiedades.BackColor = Color.Brown
        Else
            btnPropiedades.BackColor = Color.Navy
        End If
    End Sub

    ''' <summary>
    ''' Shows the previous page of ten families or brands.
    ''' </summary>
    Private Sub btnFamDetras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Fila As DataRow
        Dim i As Integer
        Dim Img As Image

        ' Nothing to page when there is no table, or when ten rows or fewer fit on a single page.
        If DatosFamMarc.Tables.Count <= 0 Then Exit Sub
        If DatosFamMarc.Tables(0).Rows.Count <= 10 Then Exit Sub
        ' MinFamMarc at 0 means the first page is already on screen.
        If MinFamMarc <= 0 Then Exit Sub

        ' Hiding first means a partly filled page shows only the rows it has.
        OcultarBotonesFamMarc()

        ' The mode is read from the caption of btnMarcFam. If the caption matches neither string,
        ' the buttons stay hidden and MinFamMarc is left unchanged.
        If btnMarcFam.Text = "MARCAS (F2)" Then
            'Cargar Marcas
            MinFamMarc = MinFamMarc - 10
            ' Row i goes to control i - MinFamMarc. For example, with MinFamMarc 10, rows 10 to 19
            ' fill controls 0 to 9.
            For i = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(i)
                PanelFamMarc.Controls(i - (MinFamMarc)).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                ' The fallback -1 passed to ExtraeCampo gives opaque white through Color.FromArgb,
                ' and -16777216 on the next line gives opaque black.
                PanelFamMarc.Controls(i - (MinFamMarc)).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(i - (MinFamMarc)).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))
                ' Column 2 holds the picture. When LeerImagenSQL returns Nothing, the button keeps
                ' only its text.
                Img = LeerImagenSQL(Fila.Item(2))
                If Not (Img Is Nothing) Then
                    Try
                        ' Any failure in resizing to 60 by 65 or in assigning the image is
                        ' swallowed, so one bad picture does not stop the page from filling.
                        Img = TamañoImagen(Img, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(i - (MinFamMarc)).Name, Img)
                    Catch ex As Exception
                    End Try
                End If
                PanelFamMarc.Controls(i - (MinFamMarc)).Visible = True
                ' Stops once the last control in the panel is filled, so the page size follows
                ' PanelFamMarc.Controls.Count.
                If (i - (MinFamMarc) >= (PanelFamMarc.Controls.Count - 1)) Then Exit For
            Next
            ' After Exit For, i is the last row shown. When rows run out first, the For leaves i
            ' at Rows.Count. For example, with 25 rows the third page shows rows 20 to 24 and
            ' MaxFamMarc becomes 25.
            MaxFamMarc = i
        ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then
            'Cargar Familias
            MinFamMarc = MinFamMarc - 10
            ' The same fill as the brands branch; only the caption test differs.
            For i = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(i)
                PanelFamMarc.Controls(i - (MinFamMarc)).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(i - (MinFamMarc)).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))
                Img = LeerImagenSQL(Fila.Item(2))
                If Not (Img Is Nothing) Then
                    Try
                        Img = TamañoImagen(Img, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(i - (MinFamMarc)).Name, Img)
                    Catch ex As Exception
                    End Try
                End If
                PanelFamMarc.Controls(i - (MinFamMarc)).Visible = True
                If (i - (MinFamMarc) >= (PanelFamMarc.Controls.Count - 1)) Then Exit For
            Next
            MaxFamMarc = i
        End If
    End Sub

    ''' <summary>
    ''' Shows the next page of ten families or brands.
    ''' </summary>
    Private Sub btnFamDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Fila As DataRow
        Dim i As Integer
        Dim Img As Image

        If DatosFamMarc.Tables.Count <= 0 Then Exit Sub
        If DatosFamMarc.Tables(0).Rows.Count <= 10 Then Exit Sub
        ' Stops when the last row is already on screen. This also covers MaxFamMarc equal to
        ' Rows.Count after a short final page, so 25 rows allow exactly two forward clicks from
        ' the first page.
        If MaxFamMarc >= DatosFamMarc.Tables(0).Rows.Count - 1 Then Exit Sub

        OcultarBotonesFamMarc()

        If btnMarcFam.Text = "MARCAS (F2)" Then
            'Cargar Marcas
            MinFamMarc = MinFamMarc + 10
            For i = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(i)
                PanelFamMarc.Controls(i - (MinFamMarc)).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(i - (MinFamMarc)).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))
                Img = LeerImagenSQL(Fila.Item(2))
                If Not (Img Is Nothing) Then
                    Try
                        Img = TamañoImagen(Img, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(i - (MinFamMarc)).Name, Img)
                    Catch ex As Exception
                    End Try
                End If
                PanelFamMarc.Controls(i - (MinFamMarc)).Visible = True
                If (i - (MinFamMarc) >= (PanelFamMarc.Controls.Count - 1)) Then Exit For
            Next
            ' The value set here is what the next forward click tests, and what the back handler
            ' overwrites after refilling.
            MaxFamMarc = i
        ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then
            'Cargar Familias
            MinFamMarc = MinFamMarc + 10
            For i = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(i)
                PanelFamMarc.Controls(i - (MinFamMarc)).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                PanelFamMarc.Controls(i - (MinFamMarc)).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(i - (MinFamMarc)).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))
                Img = LeerImagenSQL(Fila.Item(2))
                If Not (Img Is Nothing) Then
                    Try
                        Img = TamañoImagen(Img, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(i - (MinFamMarc)).Name, Img)
                    Catch ex As Exception
                    End Try
                End If
                PanelFamMarc.Controls(i - (MinFamMarc)).Visible = True
                If (i - (MinFamMarc) >= (PanelFamMarc.Controls.Count - 1)) Then Exit For
            Next
            MaxFamMarc = i
        End If
    End Sub


    ''' <summary>
    ''' Shows the previous page of twenty-eight articles, using the same row-to-button mapping as
    ''' the family pages.
    ''' </summary>
    Private Sub btnProdDetras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Img As Image
        Dim Fila As DataRow
        Dim i As Integer

        If DatosArticulos.Tables.Count <= 0 Then Exit Sub
        ' Twenty-eight rows or fewer fit on one page, so paging is refused.
        If DatosArticulos.Tables(0).Rows.Count <= 28 Then Exit Sub
        If MinArticulo <= 0 Then Exit Sub

        OcultarBotonesArticulos()

        'Cargar Articulos
        MinArticulo = MinArticulo - 28
        ' With MinArticulo 28, rows 28 to 55 fill article buttons 0 to 27, provided the panel
        ' holds that many controls.
        For i = MinArticulo To DatosArticulos.Tables(0).Rows.Count - 1
            Fila = DatosArticulos.Tables(0).Rows(i)
            PanelArticulos.Controls(i - (MinArticulo)).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(i - (MinArticulo)).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
            PanelArticulos.Controls(i - (MinArticulo)).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
            PanelArticulos.Controls(i - (MinArticulo)).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))
            Img = LeerImagenSQL(Fila.Item(2))
            If Not (Img Is Nothing) Then
                Try
                    Img = TamañoImagen(Img, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(i - MinArticulo).Name, Img)
                Catch ex As Exception
                End Try
            End If
            PanelArticulos.Controls(i - (MinArticulo)).Visible = True
            If (i - (MinArticulo) >= (PanelArticulos.Controls.Count - 1)) Then Exit For
        Next
        ' Records the last row reached so btnProdDelante_Click can tell whether more rows remain.
        MaxArticulo = i
    End Sub

    ''' <summary>
    ''' Shows the next page of twenty-eight articles.
    ''' </summary>
    Private Sub btnProdDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Img As Image
        Dim Fila As DataRow
        Dim i As Integer

        If DatosArticulos.Tables.Count <= 0 Then Exit Sub
        If DatosArticulos.Tables(0).Rows.Count <= 28 Then Exit Sub
        ' For example, with 60 rows the pages start at 0, 28 and 56; after the third page
        ' MaxArticulo is 60, so further forward clicks exit here.
        If MaxArticulo >= DatosArticulos.Tables(0).Rows.Count - 1 Then Exit Sub

        OcultarBotonesArticulos()

        'Cargar Articulos
        MinArticulo = MinArticulo + 28
        For i = MinArticulo To DatosArticulos.Tables(0).Rows.Count - 1
            Fila = DatosArticulos.Tables(0).Rows(i)
            PanelArticulos.Controls(i - (MinArticulo)).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(i - (MinArticulo)).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
            PanelArticulos.Controls(i - (MinArticulo)).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
            PanelArticulos.Controls(i - (MinArticulo)).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))
            Img = LeerImagenSQL(Fila.Item(2))
            If Not (Img Is Nothing) Then
                Try
                    Img = TamañoImagen(Img, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(i - (MinArticulo)).Name, Img)
                Catch ex As Exception
                End Try
            End If
            PanelArticulos.Controls(i - (MinArticulo)).Visible = True
            If (i - (MinArticulo) >= (PanelArticulos.Controls.Count - 1)) Then Exit For
        Next
        MaxArticulo = i
    End Sub


    ''' <summary>
    ''' Lets the user pick a table, then loads that table's ticket and price list.
    ''' </summary>
    Private Sub btnMesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Comentario : Crear/MostrarTicket Venta

        Dim Mesa As String
        Dim dtsMesas As DataSet

        Mesa = IIf(Len(btnMesa.Text) > 15, Mid(btnMesa.Text, 15, 3), "")

        ' Both branches run the same steps and differ only in the dialog used for choosing the
        ' table.
        If Ticket.MesasGraficas Then 'Con Mesas Graficas
            Dim dlgMesas As dlgMesasGrafico
            dlgMesas = New dlgMesasGrafico
            dlgMesas.Owner = Me
            ' The ticket in progress is saved only when both the table and waiter captions hold
            ' text beyond their fixed prefixes. It is saved before the dialog opens, even if the
            ' user then picks nothing.
            If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
                GuardarTicket()
            End If
            dlgMesas.ShowDialog()
            Mesa = dlgMesas.CodMesa
            ' An empty code from the dialog leaves the current table, captions and ticket as they
            ' were.
            If Mesa <> "" Then
                dtsMesas = New DataSet
                ' A code beginning with "G" is looked up by CodAgrupacion, and any other code by
                ' CodMesa. Single quotes are doubled to keep the value inside the SQL literal.
                If Mid(dlgMesas.CodMesa, 1, 1) = "G" Then
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                Else
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                End If
                ' Takes PVP from the first matching row, or 0 when no row matches.
                If dtsMesas.Tables(0).Rows.Count > 0 Then
                    ListaPrecios = ExtraeCampo(dtsMesas.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
                Else
                    ListaPrecios = 0
                End If
                ' The prefix is 14 characters long, so the code starts at character 15, the
                ' position read from btnMesa.Text at the start of this handler.
                btnMesa.Text = "    MESA(F3): " & Rellena(Mesa, 3) & " - " & dlgMesas.NomMesa
                ' Keeps the first 23 characters of the sale caption and drops anything beyond
                ' them.
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                ' The captions and ticket number are set before CargarTicket and Calcular run, and
                ' btnMarcFam is enabled only after a table has been chosen.
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
                btnMarcFam.Enabled = True
            End If
        Else 'Con Mesas en Combo
            ' The list-based dialog, used when Ticket.MesasGraficas is False, returns CodMesa and
            ' NomMesa like the graphical one.
            Dim dlgMesas As dlgMesas
            dlgMesas = New dlgMesas
            dlgMesas.Owner = Me
            If Len(btnMesa.Text) > 15 And Len(btnVendedor.Text) > 18 Then
                GuardarTicket()
            End If
            dlgMesas.ShowDialog()
            Mesa = dlgMesas.CodMesa
            If Mesa <> "" Then
                dtsMesas = New DataSet
                If Mid(dlgMesas.CodMesa, 1, 1) = "G" Then
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodAgrupacion='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                Else
                    ConsultaSQL("SELECT PVP FROM Mesas WHERE CodMesa='" & Replace(dlgMesas.CodMesa, "'", "''") & "'", dtsMesas)
                End If
                If dtsMesas.Tables(0).Rows.Count > 0 Then
                    ListaPrecios = ExtraeCampo(dtsMesas.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")
                Else
                    ListaPrecios = 0
                End If
                btnMesa.Text = "    MESA(F3): " & Rellena(Mesa, 3) & " - " & dlgMesas.NomMesa
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
                btnMarcFam.Enabled = True
            End If
        End If
    End Sub

End Class
