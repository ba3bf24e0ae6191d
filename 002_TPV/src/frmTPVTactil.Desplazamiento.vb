' Pages two grids of touch buttons, one of 10 buttons fed from DatosFamMarc and one of 28 fed from
' DatosArticulos, and forwards clicks on those buttons to ClickFamMarc and ClickProducto. Each
' page move shifts a first-row index (MinFamMarc or MinArticulo) by one page and refills the
' buttons from the DataSet rows. The last-row index (MaxFamMarc or MaxArticulo) is written back so
' that the forward button knows where to stop. The same partial class drives a serial customer
' display through ComVisor, whose timer cycles PubliVisor messages while the ticket is empty, and
' it maps function keys and the Enter key in txtBuscarCodigo onto the form's buttons.
Imports AxMSCommLib.AxMSComm
Imports System.Data.SqlClient

Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Set only by an Enter KeyDown in txtBuscarCodigo and cleared by the matching KeyUp, so the
    ''' add action runs only when both halves of the keystroke reach the box.
    ''' </summary>
    Private EventoBuscar As Boolean

    ''' <summary>
    ''' Holds the Indice value of the next PubliVisor row to show. It starts at 0 as an Integer
    ''' field, so the first timer tick finds no matching row and resets it to 1.
    ''' </summary>
    Private IndicePubliVisor As Integer

    ''' <summary>
    ''' Triggered both by btnBusqueda and by Enter in txtBuscarCodigo; it is declared WithEvents so
    ''' its handler can bind with Handles.
    ''' </summary>
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
#End Region

#Region "Botones de desplazamiento de FamMarc y Articulos y Eventos de botones de Articulos y FamMarc"

    ' Botones de desplazamiento de FamMarc y Articulos
    Private Sub btnFamDetras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamDetras.Click

        Dim x As System.Drawing.Image
        Dim Fila As DataRow
        Dim r As Integer

        ' Moves the FamMarc grid back one page of 10. Every exit path, early ones included,
        ' returns focus to txtBuscarCodigo so typed or scanned codes keep landing there.
        If DatosFamMarc.Tables.Count <= 0 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' With 10 rows or fewer everything fits on one page, so there is nothing to page through.
        If DatosFamMarc.Tables(0).Rows.Count <= 10 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' No rebasamos la primera página
        If MinFamMarc <= 0 Then
            SetFocus2(txtBuscarCodigo)          'paso 27072007
            Exit Sub
        End If

        ' Hides the current buttons first, so any button that the refill loop below does not reach
        ' stays hidden.
        Call OcultarBotonesFamMarc()

        ' The two branches below, chosen by the caption of btnMarcFam, run identical code. A
        ' caption matching neither leaves the grid hidden and the indexes unchanged.
        If btnMarcFam.Text = "MARCAS (F2)" Then

            ' Example: with 25 rows and MinFamMarc at 20, the value becomes 10 and rows 10 to 19
            ' fill the buttons.
            MinFamMarc = MinFamMarc - 10

            ' Button i shows row MinFamMarc + i, so the panel's Controls collection must hold only
            ' these buttons, in display order.
            For r = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(r)

                ' Fixed column layout: item 0 goes to the caption, item 1 to the Tag, item 2 is
                ' the image, and items 3 and 4 are ARGB colours. Empty values fall back to the
                ' second argument of ExtraeCampo.
                PanelFamMarc.Controls(r - MinFamMarc).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(r - MinFamMarc).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")

                ' The fallback -1 is ARGB 0xFFFFFFFF, opaque white, and -16777216 is 0xFF000000,
                ' opaque black.
                PanelFamMarc.Controls(r - MinFamMarc).BackColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(r - MinFamMarc).ForeColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))

                x = LeerImagenSQL(Fila.Item(2))

                ' A failure while scaling the image to 60 by 65 or assigning it only skips the
                ' image; the button is still filled and made visible.
                If Not x Is Nothing Then
                    Try
                        x = TamañoImagen(x, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(r - MinFamMarc).Name, x)
                    Catch ex As Exception

                    End Try
                End If

                PanelFamMarc.Controls(r - MinFamMarc).Visible = True

                ' Stops once the last button has been filled. r then holds the row shown on that
                ' button; if the rows run out first, the loop ends with r one past the last row.
                If r - MinFamMarc >= PanelFamMarc.Controls.Count - 1 Then Exit For
            Next

            ' Example: going back from 20 to 10 with 25 rows, the loop exits at r = 19, so
            ' MaxFamMarc = 19 and the forward button is enabled again.
            MaxFamMarc = r

        ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then

            MinFamMarc = MinFamMarc - 10

            For r = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(r)

                PanelFamMarc.Controls(r - MinFamMarc).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(r - MinFamMarc).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")

                PanelFamMarc.Controls(r - MinFamMarc).BackColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(r - MinFamMarc).ForeColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))

                x = LeerImagenSQL(Fila.Item(2))

                If Not x Is Nothing Then
                    Try
                        x = TamañoImagen(x, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(r - MinFamMarc).Name, x)
                    Catch ex As Exception

                    End Try
                End If

                PanelFamMarc.Controls(r - MinFamMarc).Visible = True

                If r - MinFamMarc >= PanelFamMarc.Controls.Count - 1 Then Exit For
            Next

            MaxFamMarc = r

        End If

        SetFocus2(txtBuscarCodigo)         'paso 26072007
    End Sub
    ''' <summary>
    ''' Moves the FamMarc grid forward one page of 10, mirroring btnFamDetras_Click, with the end of
    ''' the data as its limit instead of the start.
    ''' </summary>
    Private Sub btnFamDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamDelante.Click

        Dim x As System.Drawing.Image
        Dim Fila As DataRow
        Dim r As Integer

        If DatosFamMarc.Tables.Count <= 0 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' With 10 rows or fewer there is only one page, so the forward button does nothing.
        If DatosFamMarc.Tables(0).Rows.Count <= 10 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' No rebasamos la última página
        If MaxFamMarc >= DatosFamMarc.Tables(0).Rows.Count - 1 Then
            SetFocus2(txtBuscarCodigo)          'paso 27072007
            Exit Sub
        End If

        ' Hides every button, so a short last page leaves its unused buttons hidden.
        Call OcultarBotonesFamMarc()

        If btnMarcFam.Text = "MARCAS (F2)" Then

            ' Example: with 25 rows and MinFamMarc at 10, the value becomes 20; rows 20 to 24 fill
            ' buttons 0 to 4.
            MinFamMarc = MinFamMarc + 10

            For r = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1
                Fila = DatosFamMarc.Tables(0).Rows(r)

                PanelFamMarc.Controls(r - MinFamMarc).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(r - MinFamMarc).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")

                PanelFamMarc.Controls(r - MinFamMarc).BackColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(r - MinFamMarc).ForeColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))

                x = LeerImagenSQL(Fila.Item(2))

                If Not x Is Nothing Then
                    Try
                        x = TamañoImagen(x, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(r - MinFamMarc).Name, x)
                    Catch ex As Exception

                    End Try
                End If

                PanelFamMarc.Controls(r - MinFamMarc).Visible = True

                If r - MinFamMarc >= PanelFamMarc.Controls.Count - 1 Then Exit For
            Next

            ' On a short last page the loop runs out of rows, so r ends at Rows.Count. Example: 25
            ' rows gives MaxFamMarc = 25, which satisfies the "last page" test, so further forward
            ' clicks exit early.
            MaxFamMarc = r

        ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then

            ' Same paging step as the other caption branch; both advance by 10 and refill in the
            ' same way.
            MinFamMarc = MinFamMarc + 10

            For r = MinFamMarc To DatosFamMarc.Tables(0).Rows.Count - 1

                Fila = DatosFamMarc.Tables(0).Rows(r)

                PanelFamMarc.Controls(r - MinFamMarc).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                PanelFamMarc.Controls(r - MinFamMarc).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")

                PanelFamMarc.Controls(r - MinFamMarc).BackColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                PanelFamMarc.Controls(r - MinFamMarc).ForeColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))

                x = LeerImagenSQL(Fila.Item(2))

                If Not x Is Nothing Then
                    Try
                        x = TamañoImagen(x, 60, 65)
                        ImagenBotonFamMarc(PanelFamMarc.Controls(r - MinFamMarc).Name, x)
                    Catch ex As Exception

                    End Try
                End If

                PanelFamMarc.Controls(r - MinFamMarc).Visible = True

                If r - MinFamMarc >= PanelFamMarc.Controls.Count - 1 Then Exit For
            Next

            ' The value is either the row on the last button or Rows.Count when the rows ran out,
            ' as in the branch above.
            MaxFamMarc = r

        End If

        SetFocus2(txtBuscarCodigo)         'paso 26072007
    End Sub

    ''' <summary>
    ''' Moves the article grid back one page of 28, using the same fill rules as the FamMarc paging
    ''' but with PanelArticulos and ImagenBotonArticulo.
    ''' </summary>
    Private Sub btnProdDetras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdDetras.Click

        Dim x As System.Drawing.Image
        Dim Fila As DataRow
        Dim r As Integer

        If DatosArticulos.Tables.Count <= 0 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' With 28 rows or fewer all articles fit on one page.
        If DatosArticulos.Tables(0).Rows.Count <= 28 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' No rebasamos la primera página
        If MinArticulo <= 0 Then
            SetFocus2(txtBuscarCodigo)          'paso 27072007
            Exit Sub
        End If

        Call OcultarBotonesArticulos()

        ' Example: with 60 rows, going back from 56 gives 28, so rows 28 to 55 fill the 28
        ' buttons.
        MinArticulo = MinArticulo - 28

        For r = MinArticulo To DatosArticulos.Tables(0).Rows.Count - 1

            Fila = DatosArticulos.Tables(0).Rows(r)

            PanelArticulos.Controls(r - MinArticulo).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(r - MinArticulo).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")

            PanelArticulos.Controls(r - MinArticulo).BackColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
            PanelArticulos.Controls(r - MinArticulo).ForeColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))

            x = LeerImagenSQL(Fila.Item(2))

            If Not x Is Nothing Then
                Try
                    x = TamañoImagen(x, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(r - MinArticulo).Name, x)
                Catch ex As Exception

                End Try
            End If

            PanelArticulos.Controls(r - MinArticulo).Visible = True

            ' Exits at the last button, leaving r as the row it shows; if the rows run out first,
            ' r ends one past the last row.
            If r - MinArticulo >= PanelArticulos.Controls.Count - 1 Then Exit For
        Next

        ' Example: with 60 rows, moving back to 28 exits at r = 55, so MaxArticulo = 55.
        MaxArticulo = r

        SetFocus2(txtBuscarCodigo)         'paso 26072007
    End Sub
    ''' <summary>
    ''' Moves the article grid forward one page of 28. It stops once MaxArticulo has reached the
    ''' last row.
    ''' </summary>
    Private Sub btnProdDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdDelante.Click

        Dim x As System.Drawing.Image
        Dim Fila As DataRow
        Dim r As Integer

        If DatosArticulos.Tables.Count <= 0 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        If DatosArticulos.Tables(0).Rows.Count <= 28 Then
            SetFocus2(txtBuscarCodigo)         'paso 27072007
            Exit Sub
        End If

        ' No rebasamos la última página
        If MaxArticulo >= DatosArticulos.Tables(0).Rows.Count - 1 Then
            SetFocus2(txtBuscarCodigo)          'paso 27072007
            Exit Sub
        End If

        Call OcultarBotonesArticulos()

        ' Example: with 60 rows, going from 28 to 56 fills buttons 0 to 3 with rows 56 to 59; the
        ' loop then ends with r = 60, which blocks the next forward click.
        MinArticulo = MinArticulo + 28

        For r = MinArticulo To DatosArticulos.Tables(0).Rows.Count - 1

            Fila = DatosArticulos.Tables(0).Rows(r)

            PanelArticulos.Controls(r - MinArticulo).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
            PanelArticulos.Controls(r - MinArticulo).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")

            PanelArticulos.Controls(r - MinArticulo).BackColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
            PanelArticulos.Controls(r - MinArticulo).ForeColor = System.Drawing.Color.FromArgb(ExtraeCampo(Fila.Item(4), -16777216, "dd/MM/yy"))

            x = LeerImagenSQL(Fila.Item(2))

            If Not x Is Nothing Then
                Try
                    x = TamañoImagen(x, 60, 65)
                    ImagenBotonArticulo(PanelArticulos.Controls(r - MinArticulo).Name, x)
                Catch ex As Exception

                End Try
            End If

            PanelArticulos.Controls(r - MinArticulo).Visible = True

            If r - MinArticulo >= PanelArticulos.Controls.Count - 1 Then Exit For
        Next

        ' Holds either the row on the last button or Rows.Count, and btnProdDelante_Click compares
        ' it with Rows.Count - 1.
        MaxArticulo = r

        SetFocus2(txtBuscarCodigo)         'paso 26072007
    End Sub

    ''' <summary>
    ''' Each of the 28 article buttons passes itself to ClickProducto, which reads the values stored
    ''' in the button's Text and Tag by the paging code.
    ''' </summary>
    Private Sub btnArt01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt01.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt02.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt03.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt04.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt05.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt06.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt07.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt08.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt09.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt10.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt11.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt12.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt13.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt14.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt15.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt16.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt17.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt18.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt19.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt20.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt21.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt22.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt23.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt24.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt25.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt26.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt27.Click
        Call ClickProducto(sender)
    End Sub
    Private Sub btnArt28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt28.Click
        Call ClickProducto(sender)
    End Sub

    ''' <summary>
    ''' Each of the 10 FamMarc buttons passes itself to ClickFamMarc in the same way.
    ''' </summary>
    Private Sub btnMarcFam01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam01.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam02.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam03.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam04.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam05.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam06.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam07.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam08.Click
        Call ClickFamMarc(sender)
    End Sub
    Private Sub btnMarcFam09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam09.Click
        Call ClickFamMarc(sender)
    End Sub
    ''' <summary>
    ''' The Handles clause binds this handler to btnMarcFam10, whatever the method is called.
    ''' </summary>
    Private Sub btnMarcFam010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam10.Click
        Call ClickFamMarc(sender)
    End Sub

#End Region

#Region "Visor"

    ''' <summary>
    ''' Asks for confirmation only while the ticket list has lines. Answering No cancels the close.
    ''' </summary>
    Private Sub frmTPV_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If Me.lstTicket.Items.Count > 0 Then
            If MsgBox("¿Desea salir de la ventana de TPV y perder el ticket actual?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

        ' The display port is closed only when the form really closes, so a cancelled close leaves
        ' the display usable.
        If Ticket.Visor AndAlso Not e.Cancel Then
            If ComVisor.PortOpen = True Then
                'Cerramos el puerto del visor
                ComVisor.PortOpen = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes two text lines to the customer display through ComVisor. This happens only when
    ''' Ticket.Visor is set, and the call then starts the timer that drives the advertising cycle.
    ''' </summary>
    Private Sub MensajeVisor(ByVal Texto1 As String, ByVal Texto2 As String)

        If Ticket.Visor Then
            'No ponemos mensajes superiores e inferiores en el visor


            Try

                ' First sends the six clear-display codes from the Ticket settings, each turned
                ' into a character with Chr.
                ComVisor.Output = Chr(Ticket.BorrarVisor1) & Chr(Ticket.BorrarVisor2) & _
                                  Chr(Ticket.BorrarVisor3) & Chr(Ticket.BorrarVisor4) & _
                                  Chr(Ticket.BorrarVisor5) & Chr(Ticket.BorrarVisor6)

                'Esperamos a que los datos se transmitan     
                Do While ComVisor.OutBufferCount > 0
                    ' Waits until the port has sent every queued byte before the next write,
                    ' pumping Windows messages so the form keeps responding in the meantime.
                    System.Windows.Forms.Application.DoEvents()
                Loop


                ' With Lin1Visor set, each line is preceded by two positioning bytes taken from
                ' the Ticket settings through TextoNumerico, and every write is drained before the
                ' next one.
                If Ticket.Lin1Visor Then
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Chr(TextoNumerico(Ticket.Lin1VisorA, "0", -1)) & _
                                            Chr(TextoNumerico(Ticket.Lin1VisorB, "0", -1)))

                    Do While ComVisor.OutBufferCount > 0
                        System.Windows.Forms.Application.DoEvents()
                    Loop

                    ' The texts are sent as ASCII bytes, so any character outside ASCII reaches
                    ' the display as a question mark.
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Texto1)

                    Do While ComVisor.OutBufferCount > 0
                        System.Windows.Forms.Application.DoEvents()
                    Loop

                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Chr(TextoNumerico(Ticket.Lin2VisorA, "0", -1)) & _
                                            Chr(TextoNumerico(Ticket.Lin2VisorB, "0", -1)))
                    Do While ComVisor.OutBufferCount > 0
                        System.Windows.Forms.Application.DoEvents()
                    Loop

                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Texto2)


                Else
                    ' Without line positioning, both texts go out in a single write and rely on
                    ' the display to wrap; tEsperaVisor_Tick pads each line to 20 characters
                    ' through RellenaCar2.
                    ComVisor.Output = System.Text.Encoding.ASCII.GetBytes(Texto1 & Texto2)
                End If

                Do While ComVisor.OutBufferCount > 0
                    System.Windows.Forms.Application.DoEvents()
                Loop

                ' The timer is restarted after every message; because tEsperaVisor_Tick calls this
                ' method itself, each shown advert rearms the timer. An exception anywhere above
                ' skips this step.
                tEsperaVisor.Enabled = True
                tEsperaVisor.Start() 'cada 4 segundos enviamos un mensaje publicitario
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' On each tick with an empty ticket, shows one PubliVisor row chosen by IndicePubliVisor. The
    ''' index then moves to the next row.
    ''' </summary>
    Private Sub tEsperaVisor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tEsperaVisor.Tick
        Dim Datos As DataSet
        Dim Fila As DataRow

        If Ticket.Visor Then

            'Si tenemos productos en el ticket no hacemos nada
            If Me.lstTicket.Items.Count > 0 Then
                ' With lines on the ticket this tick returns without showing anything, but the
                ' timer is not stopped, so the cycle resumes once the ticket is emptied.
                Exit Sub
            End If

            'Mensaje Publicitario para Visor

            Datos = New DataSet
            ' This first query is used only to count the advert rows, so that an index past the
            ' end wraps back to 1.
            ConsultaSQL("SELECT * FROM PubliVisor", Datos)
            If Datos.Tables(0).Rows.Count < IndicePubliVisor Then
                IndicePubliVisor = 1
            End If
            ' Looks up the row whose Indice equals the current index. Example: with rows indexed 1
            ' to 3 the ticks show 1, 2 and 3; the index then becomes 4, which is more than 3, so
            ' it goes back to 1.
            ConsultaSQL("SELECT * FROM PubliVisor WHERE Indice='" & IndicePubliVisor & "'", Datos)
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    ' Only the first matching row is shown, with Linea1 and Linea2 each passed
                    ' through RellenaCar2 with 20 and a space.
                    MensajeVisor(RellenaCar2(ExtraeCampo(Fila.Item("Linea1"), "", "dd/MM/yy"), 20, " "), RellenaCar2(ExtraeCampo(Fila.Item("Linea2"), "", "dd/MM/yy"), 20, " "))
                    Exit For
                Next
                ' The index advances only after a row has been shown.
                IndicePubliVisor = IndicePubliVisor + 1
            Else
                ' When no row has the current Indice, such as 0 on the first tick or a gap in the
                ' numbering, the cycle restarts at 1 on the next tick.
                IndicePubliVisor = 1
            End If

        End If

    End Sub

#End Region

#Region "Búsqueda de productos"

    Private Sub btnBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusqueda.Click
        ' With the code box empty, btnAñadir opens frmBusArt1 and adds the article chosen there.
        txtBuscarCodigo.Text = ""
        ' Passes this button's sender and event arguments straight through to btnAñadir_Click.
        btnAñadir_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Acts on key release and checks only the Shift flag, so Ctrl or Alt held together with a key
    ''' does not change which button is clicked.
    ''' </summary>
    Private Sub frmTPV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The keys shown on the button captions; the Alt ones are the captions' own accelerators.
        If e.Shift = False Then
            ' Without Shift, keys outside this list, such as F3, F7 and F8, do nothing here.
            Select Case e.KeyCode
                Case Keys.F1
                    btnVendedor.PerformClick()
                Case Keys.F2
                    btnMarcFam.PerformClick()
                Case Keys.F4
                    btnPropiedades.PerformClick()
                Case Keys.F5
                    btnVenta.PerformClick()
                Case Keys.F6
                    SetFocus2(txtBuscarCodigo)
                Case Keys.F9
                    btnBusqueda.PerformClick()
                Case Keys.F11
                    btnModificar.PerformClick()
                Case Keys.Escape
                    btnSalir.PerformClick()
            End Select
        Else
            ' With Shift held, the same function keys map to a second set of buttons; Shift+F5 and
            ' Shift+F9 have no action.
            Select Case e.KeyCode
                Case Keys.F1
                    btnCanVenta.PerformClick()
                Case Keys.F2
                    btnQuitar.PerformClick()
                Case Keys.F3
                    btnConManual.PerformClick()
                Case Keys.F4
                    btnBuscarFac.PerformClick()
                Case Keys.F6
                    btnFactura.PerformClick()
                Case Keys.F7
                    btnAcciones.PerformClick()
                Case Keys.F8
                    btnNoCobrar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub txtBuscarCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscarCodigo.TextChanged
        ' Reformats the search box on every text change, with 55 as the second argument of
        ' FormatoTextBox.
        Call FormatoTextBox(sender, 55)
    End Sub
    Private Sub txtBuscarCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyDown
        ' Only records that Enter went down while this box had focus; the add action waits for the
        ' release.
        If e.KeyCode = Keys.Enter Then
            EventoBuscar = True
        End If
    End Sub
    Private Sub txtBuscarCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscarCodigo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' An Enter released here whose press happened elsewhere, for example in a dialog that
            ' just closed, does nothing. The flag ends up cleared on both paths.
            If Not EventoBuscar Then
                EventoBuscar = False
            Else
                EventoBuscar = False

                ' Marks the release as handled before the add runs, so the KeyUp is treated as
                ' consumed by this box.
                e.Handled = True
                ' Clicks btnAñadir with the code that is now in the box.
                btnAñadir.PerformClick()
            End If
        End If
    End Sub

#End Region

End Class
