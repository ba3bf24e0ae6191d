' Starts a point-of-sale session on this form and handles its first inputs. On load it picks the
' default waiter and the default table from the database, numbers the next sale with SacarTicket,
' and fills the family or brand button grid. Several values are shared with the rest of the form:
' CodVendedor, NomVendedor, ListaPrecios, DatosFamMarc, MinFamMarc and MaxFamMarc. Where a sale is
' opened, SacarTicket runs first, then CargarTicket, then Calcular. Function keys and the numeric
' keypad are mapped onto the form's buttons, so keyboard and touch input follow the same path.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the waiter first and the table second. If either default is missing, it opens the
    ''' matching selection dialog by clicking its button, so the user has to pick one before
    ''' selling.
    ''' </summary>
    Private Sub frmTPV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns on the clock timer. Until its first tick, the label keeps the short date format
        ' set a few lines below.
        ActCambios.Enabled = True

        btnVendedor.Text = "   CAMARERO(F1):"
        btnMesa.Text = "    MESA(F3):"
        btnMarcFam.Enabled = False
        lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")

        Dim IdVendedor As String
        Dim Datos As New DataSet
        Dim Fila As DataRow

        ' Runs before the grid loops below, which write into TablaFamilias.Controls by position.
        LlenaTablaBotonesFamilias(True)

        ' If more than one user is flagged as default, the loop keeps the last row, because each
        ' pass overwrites CodVendedor and NomVendedor.
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios WHERE Defecto='1'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila In Datos.Tables(0).Rows
                CodVendedor = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                NomVendedor = ExtraeCampo(Fila(1), "", "dd/MM/yy")
            Next
            ' The caption prefix "   CAMARERO(F1):" is 16 characters and a space follows it, so
            ' the waiter code starts at character 18. btnConManual_Click relies on that position.
            btnVendedor.Text = "   CAMARERO(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            ' Cuts the sale button caption back to its first 23 characters; a shorter caption is
            ' left unchanged.
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)
            lbNTicket.Text = "VENTA Nº: " & SacarTicket()
            CargarTicket()
            Calcular()
            btnMarcFam.Enabled = True

            Dim Imagen As Image

            ' The button caption names the other mode. When it reads "MARCAS (F2)" the grid shows
            ' families, and when it reads "FAMILIAS (F2)" it shows brands.
            If btnMarcFam.Text = "MARCAS (F2)" Then
                ' A null MostrarTPV counts as shown. The LEFT OUTER JOIN keeps families that have
                ' no image, with a null Imagen. The result stays in DatosFamMarc, which
                ' btnVendedor_Click checks later.
                ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)
                Dim Cont As Integer = 0
                ' MinFamMarc is 0 here, so Cont - MinFamMarc equals Cont and the first row goes to
                ' the first button.
                MinFamMarc = Cont
                For Each Fila In DatosFamMarc.Tables(0).Rows
                    TablaFamilias.Controls(Cont).Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                    TablaFamilias.Controls(Cont).Tag = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                    ' Missing colours fall back to ARGB -1 (opaque white) for the background and
                    ' -16777216 (0xFF000000, opaque black) for the text.
                    TablaFamilias.Controls(Cont).BackColor = Color.FromArgb(ExtraeCampo(Fila(3), -1, "dd/MM/yy"))
                    TablaFamilias.Controls(Cont).ForeColor = Color.FromArgb(ExtraeCampo(Fila(4), -16777216, "dd/MM/yy"))
                    ' Rows without an image return Nothing, and their button keeps only its text.
                    ' A failure while resizing or assigning the image is swallowed, so one bad
                    ' picture does not stop the grid from filling.
                    Imagen = LeerImagenSQL(Fila(2))
                    If Not Imagen Is Nothing Then
                        Try
                            Imagen = TamañoImagen(Imagen, 60, 65)
                            ImagenBotonFamMarc(TablaFamilias.Controls(Cont).Name, Imagen, TablaFamilias.Controls(Cont))
                        Catch ex As Exception
                        End Try
                    End If
                    'Añadir las imagenes de las familias si es que la hubiera
                    TablaFamilias.Controls(Cont - MinFamMarc).Visible = True
                    Cont = Cont + 1
                    ' Stops when every button is used. For example, with 20 buttons and 35 rows,
                    ' rows 0–19 are shown, Cont reaches 20, the loop exits and MaxFamMarc becomes
                    ' 19. With 7 rows MaxFamMarc is 6, and with no rows it is -1.
                    If Cont - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                Next
                MaxFamMarc = Cont - 1
            ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then
                ' Same fill as the family branch, but reads brands and their images.
                ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)
                Dim Cont As Integer = 0
                MinFamMarc = Cont
                For Each Fila In DatosFamMarc.Tables(0).Rows
                    TablaFamilias.Controls(Cont).Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                    TablaFamilias.Controls(Cont).Tag = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                    TablaFamilias.Controls(Cont).BackColor = Color.FromArgb(ExtraeCampo(Fila(3), -1, "dd/MM/yy"))
                    TablaFamilias.Controls(Cont).ForeColor = Color.FromArgb(ExtraeCampo(Fila(4), -16777216, "dd/MM/yy"))
                    Imagen = LeerImagenSQL(Fila(2))
                    If Not Imagen Is Nothing Then
                        Try
                            Imagen = TamañoImagen(Imagen, 60, 65)
                            ImagenBotonFamMarc(TablaFamilias.Controls(Cont).Name, Imagen, TablaFamilias.Controls(Cont))
                        Catch ex As Exception
                        End Try
                    End If
                    'Añadir las imagenes de las familias si es que la hubiera
                    TablaFamilias.Controls(Cont - MinFamMarc).Visible = True
                    Cont = Cont + 1
                    If Cont - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                Next
                MaxFamMarc = Cont - 1
            End If

        Else
            ' No default waiter: this runs btnVendedor_Click, which also fills the grid because
            ' DatosFamMarc is still empty.
            btnVendedor.PerformClick()
        End If

        ' Reads the table flagged as default, with its grouping, assigned waiter and price list.
        ConsultaSQL("SELECT CodMesa,Nombre,CodAgrupacion,NomAgrupacion,CodCamarero,NomCamarero,PVP FROM Mesas WHERE Predeterminada='1'", Datos)
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each Fila In Datos.Tables(0).Rows
                ' When the table belongs to a grouping, the button shows the grouping's code and
                ' name instead of the table's own.
                If ExtraeCampo(Fila("CodAgrupacion"), "", "dd/MM/yy") <> "" Then
                    IdVendedor = ExtraeCampo(Fila("CodAgrupacion"), "", "dd/MM/yy")
                    btnMesa.Text = "    MESA(F3): " + ExtraeCampo(Fila("CodAgrupacion"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("NomAgrupacion"), "", "dd/MM/yy")
                    ' A null PVP gives price list 0.
                    ListaPrecios = ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy")
                Else
                    IdVendedor = ExtraeCampo(Fila("CodMesa"), "", "dd/MM/yy")
                    btnMesa.Text = "    MESA(F3): " + ExtraeCampo(Fila("CodMesa"), "", "dd/MM/yy") & " - " & ExtraeCampo(Fila("Nombre"), "", "dd/MM/yy")
                    ListaPrecios = ExtraeCampo(Fila("PVP"), 0, "dd/MM/yy")
                End If
                btnVenta.Text = Mid(btnVenta.Text, 1, 23)
                ' A waiter stored on the table replaces the default user picked above. This
                ' caption puts the code in without Rellena, unlike the earlier one.
                If ExtraeCampo(Fila("CodCamarero"), "", "dd/MM/yy") <> "" Then
                    CodVendedor = ExtraeCampo(Fila("CodCamarero"), "", "dd/MM/yy")
                    NomVendedor = ExtraeCampo(Fila("NomCamarero"), "", "dd/MM/yy")
                    btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
                End If
                lbNTicket.Text = "VENTA Nº: " & SacarTicket()
                CargarTicket()
                Calcular()
                btnMarcFam.Enabled = True
                ' Only the first default table is used.
                Exit For
            Next
        Else
            ' No default table: the table selection is opened instead.
            btnMesa.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Each tick rewrites the clock in the long format with the upper-cased weekday name.
    ''' </summary>
    Private Sub ActCambios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActCambios.Tick
        'Actualización de la hora
        lbFechaHora.Text = UCase(Format(Now, "dddd     dd/MM/yy   HH:mm"))
    End Sub

    ''' <summary>
    ''' After the dialog closes, the shared CodVendedor decides what happens: if it is empty,
    ''' nothing changes. The grid is only loaded when DatosFamMarc has no table yet, which happens
    ''' when load found no default waiter. Unlike load, this handler does not number or load a
    ''' ticket.
    ''' </summary>
    Private Sub btnVendedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVendedor.Click
        Dim Dialogo As New dlgCamarero
        Dialogo.Owner = Me
        Dialogo.ShowDialog()
        If CodVendedor <> "" Then
            btnVendedor.Text = "   CAMARERO(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 23)
            Calcular()
            btnMarcFam.Enabled = True
            ' Skips reloading when the grid was already filled, so any buttons already on screen
            ' are left as they are.
            If DatosFamMarc.Tables.Count <= 0 Then
                LlenaTablaBotonesFamilias(True)

                Dim Imagen As Image
                Dim Fila As DataRow

                If btnMarcFam.Text = "MARCAS (F2)" Then
                    ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)
                    Dim Cont As Integer = 0
                    MinFamMarc = Cont
                    For Each Fila In DatosFamMarc.Tables(0).Rows
                        TablaFamilias.Controls(Cont).Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                        TablaFamilias.Controls(Cont).Tag = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                        TablaFamilias.Controls(Cont).BackColor = Color.FromArgb(ExtraeCampo(Fila(3), -1, "dd/MM/yy"))
                        TablaFamilias.Controls(Cont).ForeColor = Color.FromArgb(ExtraeCampo(Fila(4), -16777216, "dd/MM/yy"))
                        Imagen = LeerImagenSQL(Fila(2))
                        If Not Imagen Is Nothing Then
                            Try
                                Imagen = TamañoImagen(Imagen, 60, 65)
                                ImagenBotonFamMarc(TablaFamilias.Controls(Cont).Name, Imagen, TablaFamilias.Controls(Cont))
                            Catch ex As Exception
                            End Try
                        End If
                        'Añadir las imagenes de las familias si es que la hubiera
                        TablaFamilias.Controls(Cont - MinFamMarc).Visible = True
                        Cont = Cont + 1
                        If Cont - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                    Next
                    MaxFamMarc = Cont - 1
                ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then
                    ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)
                    Dim Cont As Integer = 0
                    MinFamMarc = Cont
                    For Each Fila In DatosFamMarc.Tables(0).Rows
                        TablaFamilias.Controls(Cont).Text = ExtraeCampo(Fila(0), "", "dd/MM/yy")
                        TablaFamilias.Controls(Cont).Tag = ExtraeCampo(Fila(1), "", "dd/MM/yy")
                        TablaFamilias.Controls(Cont).BackColor = Color.FromArgb(ExtraeCampo(Fila(3), -1, "dd/MM/yy"))
                        TablaFamilias.Controls(Cont).ForeColor = Color.FromArgb(ExtraeCampo(Fila(4), -16777216, "dd/MM/yy"))
                        Imagen = LeerImagenSQL(Fila(2))
                        If Not Imagen Is Nothing Then
                            Try
                                Imagen = TamañoImagen(Imagen, 60, 65)
                                ImagenBotonFamMarc(TablaFamilias.Controls(Cont).Name, Imagen, TablaFamilias.Controls(Cont))
                            Catch ex As Exception
                            End Try
                        End If
                        'Añadir las imagenes de las familias si es que la hubiera
                        TablaFamilias.Controls(Cont - MinFamMarc).Visible = True
                        Cont = Cont + 1
                        If Cont - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                    Next
                    MaxFamMarc = Cont - 1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a 13-character ticket number: CajaActual at position 1, the two-digit year at 2–3,
    ''' CodigoTerminal at 4–5, "00" at 6–7 and a six-digit counter at 8–13. The SUBSTRING filters
    ''' assume these widths, so a one-character CajaActual and a two-character CodigoTerminal are
    ''' required. The counter is the next one after the highest in any of the three ticket tables.
    ''' </summary>
    Public Function SacarTicket() As String
        Dim Datos As DataSet
        Dim NumeroTicket As Object
        Dim Ticket, Ticket1 As String

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Datos)
        ' MAX returns NULL when no ticket matches the box, year and terminal, so numbering
        ' restarts at counter 000001.
        If IsDBNull(Datos.Tables(0).Rows(0).Item(0)) Then
            Ticket = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            Ticket = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Datos.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        NumeroTicket = Ticket
        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketAparc WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Datos)
        If IsDBNull(Datos.Tables(0).Rows(0).Item(0)) Then
            Ticket = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            Ticket = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Datos.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        ' Both counters are zero-padded six-digit strings, so comparing them as text gives numeric
        ' order. For example, if CabTicket gives 000042 and CabTicketAparc gives 000051, the test
        ' 000042 > 000051 is false and 000051 is kept.
        If Mid(NumeroTicket, 8, 6) > Mid(Ticket, 8, 6) Then
            Ticket = NumeroTicket
        End If

        NumeroTicket = Ticket
        ' The third table is compared against the best of the first two in the same way, so the
        ' result is above the highest counter in all three.
        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketActual WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Datos)
        If IsDBNull(Datos.Tables(0).Rows(0).Item(0)) Then
            Ticket = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            Ticket = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Datos.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        If Mid(NumeroTicket, 8, 6) > Mid(Ticket, 8, 6) Then
            Ticket = NumeroTicket
        End If

        Ticket1 = Ticket

        ' Calcular also runs as part of numbering. On load it then runs again after CargarTicket.
        Calcular()

        Return Ticket1
    End Function

    ''' <summary>
    ''' Needs a chosen waiter: Mid from character 18 is empty when the caption is only the
    ''' 16-character prefix. Aceptar is reset before the dialog so that a True left from an earlier
    ''' dialog cannot add a line. The dialog's text boxes are read after ShowDialog returns, and
    ''' their raw text is passed as quantity, concept and price.
    ''' </summary>
    Private Sub btnConManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConManual.Click
        If Mid(btnVendedor.Text, 18, 2) <> "" Then
            Dim Dialogo As New frmConManual
            Dialogo.Owner = Me
            Aceptar = False
            Dialogo.ShowDialog()
            If Aceptar Then
                AñadirLinTicket(Dialogo.txtCantidad.Text, Dialogo.txtConcepto.Text, Dialogo.txtPrecio.Text, "", "", "", "", "")
            End If
        Else
            MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Without Shift, the keys open the main selectors and feed the keypad. With Shift, F1, F2, F3,
    ''' F7, F8 and F12 run the ticket actions instead. Keypad digits, minus and Delete only act
    ''' while their on-screen button is visible.
    ''' </summary>
    Private Sub frmTPV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.F1
                    btnVendedor.PerformClick()
                Case Keys.F2
                    btnMarcFam.PerformClick()
                Case Keys.F3
                    btnMesa.PerformClick()
                Case Keys.F4
                    btnPropiedades.PerformClick()
                Case Keys.F5
                    btnVenta.PerformClick()
                Case Keys.F9
                    btnBusqueda.PerformClick()
                Case Keys.F11
                    btnModificar.PerformClick()
                Case Keys.Escape
                    btnSalir.PerformClick()
                Case Keys.NumPad0
                    ' If the quantity still shows the untouched "1", it is cleared first, so
                    ' pressing 0 does not append to it and give "10".
                    If txtCantidad.Text = "1" And CantidadInd = False Then
                        txtCantidad.Text = ""
                    End If
                    btn0.PerformClick()
                Case Keys.NumPad1
                    If btn1.Visible Then
                        btn1.PerformClick()
                    End If
                Case Keys.NumPad2
                    If btn2.Visible Then
                        btn2.PerformClick()
                    End If
                Case Keys.NumPad3
                    If btn3.Visible Then
                        btn3.PerformClick()
                    End If
                Case Keys.NumPad4
                    If btn4.Visible Then
                        btn4.PerformClick()
                    End If
                Case Keys.NumPad5
                    If btn5.Visible Then
                        btn5.PerformClick()
                    End If
                Case Keys.NumPad6
                    If btn6.Visible Then
                        btn6.PerformClick()
                    End If
                Case Keys.NumPad7
                    If btn7.Visible Then
                        btn7.PerformClick()
                    End If
                Case Keys.NumPad8
                    If btn8.Visible Then
                        btn8.PerformClick()
                    End If
                Case Keys.NumPad9
                    If btn9.Visible Then
                        btn9.PerformClick()
                    End If
                Case Keys.OemMinus
                    If btnSigno.Visible Then
                        btnSigno.PerformClick()
                    End If
                Case Keys.Delete
                    If btnSup.Visible Then
                        btnSup.PerformClick()
                    End If
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.F1
                    btnCanVenta.PerformClick()
                Case Keys.F2
                    btnQuitar.PerformClick()
                Case Keys.F3
                    btnConManual.PerformClick()
                Case Keys.F7
                    btnAcciones.PerformClick()
                Case Keys.F8
                    btnNoCobrar.PerformClick()
                Case Keys.F12
                    btnDescripcion.PerformClick()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The first digit replaces the quantity and marks it as typed; later digits are appended. For
    ''' example, starting from "1" with CantidadInd False, pressing 7 twice gives "7" and then "77".
    ''' </summary>
    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        If CantidadInd = False Then
            txtCantidad.Text = "7"
            CantidadInd = True
        Else
            txtCantidad.Text = txtCantidad.Text & "7"
        End If
    End Sub
End Class
