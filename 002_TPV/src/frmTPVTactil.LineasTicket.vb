' Handles the lines of a touch-screen sale held in lstTicket. It adds, removes and flags lines,
' totals them onto btnVenta, numbers the sale, and at the end subtracts the sold quantities from
' the stock table. Each list item keeps the quantity as its text, and its subitems hold concept,
' unit price, line total, article code, warehouse, size group, size, price code and tax value in
' that order; the other methods read these columns by position. Calcular has to run after every
' change to the list, because the shown total is rebuilt from column 3 of the lines. The load
' handler picks the default user, numbers the first sale and fills the family or brand buttons.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Math

Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form
    Friend WithEvents btnAgenda As System.Windows.Forms.Button
    Friend WithEvents btnHistorial As System.Windows.Forms.Button
    Friend WithEvents pFactura As System.Windows.Forms.Panel
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; every text value put into a query in this file passes through it.
    ''' </summary>
    Private Function SqlTexto(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function
    ''' <summary>
    ''' Runs through every ticket line and lowers the stock row that matches the line's article,
    ''' warehouse, size group and size. A missing row is created with a negative amount. Composite
    ''' articles lower their components instead of themselves.
    ''' </summary>
    Public Sub RegularStock()
        Dim Linea As Integer
        Dim DatosStock As DataSet
        Dim DatosArticulo As New DataSet
        Dim Cantidad As Double

        For Linea = 0 To lstTicket.Items.Count - 1
            ' Five-character codes are stored with a leading space by AñadirLinTicket, so the trim
            ' makes them length 5 again. Free-text lines carry an empty code and are skipped here.
            If Len(Trim(lstTicket.Items(Linea).SubItems(4).Text)) = 6 Or Len(Trim(lstTicket.Items(Linea).SubItems(4).Text)) = 5 Then
                Dim ArtCompuesto As Boolean
                Dim LineasArtCompuesto() As String
                ConsultaSQL("Select * from articulos where codarticulo='" & SqlTexto(lstTicket.Items(Linea).SubItems(4).Text) & "'", DatosArticulo)
                ArtCompuesto = False
                If DatosArticulo.Tables(0).Rows.Count > 0 Then
                    ' For a composite article, LstCompuesto holds entries split by "|", each
                    ' written as component code, "$", and quantity per unit.
                    ArtCompuesto = ExtraeCampo(DatosArticulo.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                    Dim ListadoArtComp As Object
                    ListadoArtComp = ExtraeCampo(DatosArticulo.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy")
                    LineasArtCompuesto = ListadoArtComp.split("|")
                End If
                If ArtCompuesto = False Then
                    ConsultaSQL("select * from stock where codarticulo='" & SqlTexto(lstTicket.Items(Linea).SubItems(4).Text) & "' and codalmacen='" & SqlTexto(lstTicket.Items(Linea).SubItems(5).Text) & "' AND isnull(GrupoTallas,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(6).Text) & "' AND isnull(Talla,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(7).Text) & "'", DatosStock)

                    ' With no stock row, one is inserted holding minus the sold quantity: selling
                    ' 3 units of an article with no row stores -3.
                    If DatosStock.Tables(0).Rows.Count = 0 Then
                        Cantidad = CType(lstTicket.Items(Linea).Text, Double) * -1
                        EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla) values ('" & SqlTexto(lstTicket.Items(Linea).SubItems(4).Text) & "','" & SqlTexto(lstTicket.Items(Linea).SubItems(5).Text) & "','" & Str(Cantidad) & "','" & SqlTexto(lstTicket.Items(Linea).SubItems(6).Text) & "','" & SqlTexto(lstTicket.Items(Linea).SubItems(7).Text) & "')", True)
                    Else
                        ' With a stock row, the new amount is stored minus sold, e.g. 10 in stock
                        ' and 3 sold leaves 7. Str always writes a period as decimal separator,
                        ' whatever the regional settings.
                        Cantidad = DatosStock.Tables(0).Rows(0).Item("Cantidad") - CType(lstTicket.Items(Linea).Text, Double)
                        EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where codarticulo='" & SqlTexto(lstTicket.Items(Linea).SubItems(4).Text) & "' and codalmacen='" & SqlTexto(lstTicket.Items(Linea).SubItems(5).Text) & "' and isnull(GrupoTallas,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(6).Text) & "' and isnull(Talla,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(7).Text) & "'", True)
                    End If
                Else
                    ' Each component is lowered by ticket quantity times its quantity per unit, in
                    ' the ticket line's warehouse, size group and size. Two packs with entry "A$3"
                    ' lower article A by 6.
                    Dim LlinCom As String
                    For Each LlinCom In LineasArtCompuesto
                        ' Empty entries, such as the one after a trailing "|", are ignored.
                        If LlinCom <> "" Then
                            Dim ArticuloCom As String
                            Dim CantidadCom As String
                            ArticuloCom = LlinCom.Split("$")(0)
                            CantidadCom = LlinCom.Split("$")(1)

                            ConsultaSQL("select * from stock where codarticulo='" & SqlTexto(ArticuloCom) & "' and codalmacen='" & SqlTexto(lstTicket.Items(Linea).SubItems(5).Text) & "' AND isnull(GrupoTallas,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(6).Text) & "' AND isnull(Talla,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(7).Text) & "'", DatosStock)

                            If DatosStock.Tables(0).Rows.Count = 0 Then
                                Cantidad = CType(lstTicket.Items(Linea).Text, Double) * -1 * CType(CantidadCom, Double)
                                EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla) values ('" & SqlTexto(ArticuloCom) & "','" & SqlTexto(lstTicket.Items(Linea).SubItems(5).Text) & "','" & Str(Cantidad) & "','" & SqlTexto(lstTicket.Items(Linea).SubItems(6).Text) & "','" & SqlTexto(lstTicket.Items(Linea).SubItems(7).Text) & "')", True)
                            Else
                                Cantidad = DatosStock.Tables(0).Rows(0).Item("Cantidad") - (CType(lstTicket.Items(Linea).Text, Double) * CType(CantidadCom, Double))
                                EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where codarticulo='" & SqlTexto(ArticuloCom) & "' and codalmacen='" & SqlTexto(lstTicket.Items(Linea).SubItems(5).Text) & "' and isnull(GrupoTallas,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(6).Text) & "' and isnull(Talla,'')='" & SqlTexto(lstTicket.Items(Linea).SubItems(7).Text) & "'", True)
                            End If
                        End If
                    Next
                End If
                DatosStock.Clear()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Appends one sale line in the column order the rest of the form reads. A non-numeric price or
    ''' quantity becomes "0" so the numeric conversions below do not throw.
    ''' </summary>
    Public Sub AñadirLinTicket(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, ByVal CodPrecio As String, ByVal ValorIva As Double)
        ' No line is added once the list already holds 100 items.
        If lstTicket.Items.Count = 100 Then
            MsgBox("NO SE PUEDEN AÑADIR MAS DE 98 CONCEPTOS EN UN TICKET" & vbCrLf & "REALIZA LA VENTA Y AÑADA EL RESTO DE CONCEPTOS EN OTRO TICKET", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsNumeric(Precio) Then
            Precio = "0"
        End If
        If Not IsNumeric(Cantidad) Then
            Cantidad = "0"
        End If
        With lstTicket.Items.Add(Cantidad)
            .SubItems.Add(Concepto)
            .SubItems.Add(Format(CType(Precio, Double), DecimVenta))
            ' The line total is unit price times quantity, e.g. 2 × 1.50 gives 3.00 in column 3,
            ' which is what Calcular adds up.
            .SubItems.Add(Format(CType(Precio, Double) * CType(Cantidad, Double), DecimVenta))
            ' A six-character code is stored as it is and a five-character one gets a leading
            ' space. Any other length stores empty code, warehouse, size and price columns, so
            ' RegularStock never touches stock for it; the tax value is stored in every case.
            If Len(CodArticulo) <> 6 Then
                If Len(CodArticulo) = 5 Then
                    .SubItems.Add(" " + CodArticulo)
                    .SubItems.Add(CodAlmacen)
                    .SubItems.Add(GrupoTallas)
                    .SubItems.Add(Talla)
                    .SubItems.Add(CodPrecio)
                    .SubItems.Add(ValorIva)
                Else
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(ValorIva)
                End If
            Else
                .SubItems.Add(CodArticulo)
                .SubItems.Add(CodAlmacen)
                .SubItems.Add(GrupoTallas)
                .SubItems.Add(Talla)
                .SubItems.Add(CodPrecio)
                .SubItems.Add(ValorIva)
            End If
            ' On the customer display, the first row shows the concept cut or padded to 20
            ' characters. The second row shows the quantity padded to 8 and the price padded to
            ' 12, 20 characters in all.
            If Ticket.Visor = True Then
                MensajeVisor(RellenaCar2(Mid(Concepto, 1, 20), 20, " "), RellenaCar2("CAN:" & Cantidad, 8, " ") & RellenaCar2(" PVP:" & Format(CDbl(Precio), DecimVenta), 12, " "))
            End If
        End With
        Calcular()
    End Sub
    ''' <summary>
    ''' Toggles a line between the default back colour and the marker colour that Calcular counts as
    ''' zero, so the line stays on the ticket but is not charged.
    ''' </summary>
    Private Sub NoCobrarLinea(ByVal NLinea As Integer)

        ' Characters 18-19 hold the user code once the load handler has written "   USUARIO (F1):
        ' " plus the code. The initial text "   VENDEDOR(F1):" is only 16 characters, so Mid
        ' returns "" until a user is chosen.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Color1 As System.Drawing.Color
        Color1 = lstTicket.Items(NLinea).BackColor
        ' Colours are compared by Name, so the line is unmarked when its current colour has the
        ' same name as the marker colour, and marked otherwise.
        If Color1.Name = System.Drawing.Color.FromArgb(-16192).Name Then
            lstTicket.Items(NLinea).BackColor = System.Drawing.Color.FromArgb(-1)
        Else
            lstTicket.Items(NLinea).BackColor = System.Drawing.Color.FromArgb(-16192)
        End If
        Calcular()
        SetFocus2(txtBuscarCodigo)
    End Sub
    ''' <summary>
    ''' Decides whether the unit about to be added is a gift. For articles with Regalar set,
    ''' CantidadRegalar = N means every (N+1)th unit is free. The article is expected to exist in
    ''' articulos, since its first row is read without a count check.
    ''' </summary>
    Private Function CalcularRegalo(ByVal NArticulo As String, ByVal NCliente As String, ByVal HastaLinea As Integer, ByVal CantidadAnadir As Integer) As Boolean
        'regalar:
        '   true: se regala
        '   false: no se regala
        Dim DatosRegalo As New DataSet
        Dim CantidadCobrada As Integer
        Dim CantGeneraRegalo As Integer
        Dim Resultado As Boolean
        If NArticulo <> "" Then
            ConsultaSQL("Select Regalar,CantidadRegalar from articulos where codarticulo='" & SqlTexto(NArticulo) & "'", DatosRegalo)
            Dim DatosVenta As New DataSet
            If ExtraeCampo(DatosRegalo.Tables(0).Rows(0).Item("Regalar"), False, "dd/MM/yy") = True Then
                CantGeneraRegalo = ExtraeCampo(DatosRegalo.Tables(0).Rows(0).Item("CantidadRegalar"), 1, "dd/MM/yy")

                ' Adds up every quantity this customer has bought of the article across all saved
                ' tickets; a NULL sum counts as 0.
                ConsultaSQL("Select sum(Cantidad) as Cantidad from Tickets left outer join CabTicket on Cabticket.nticket=tickets.nticket where CodArticulo='" & SqlTexto(NArticulo) & "' and Cabticket.Cliente='" & SqlTexto(NCliente) & "'", DatosVenta)
                If DatosVenta.Tables(0).Rows.Count > 0 Then
                    If ExtraeCampo(DatosVenta.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") <> 0 Then
                        CantidadCobrada = ExtraeCampo(DatosVenta.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy")
                    End If

                    ' Lines already on this ticket above HastaLinea are added on top. Example: N =
                    ' 3, 6 bought before, 1 earlier line, adding 1 gives 8, and 8 Mod 4 = 0, so
                    ' the unit is a gift.
                    CantidadCobrada = CantidadCobrada + CalcularCobradosEsteTiquet(NArticulo, HastaLinea)

                    ' Without any bought or added units the result is false, so a zero total never
                    ' counts as a multiple.
                    If (CantidadCobrada + CantidadAnadir) > 0 Then
                        CantGeneraRegalo = CantGeneraRegalo + 1
                        If (CantidadCobrada + CantidadAnadir) Mod CantGeneraRegalo = 0 Then
                            Resultado = True
                        Else
                            Resultado = False
                        End If
                    Else
                        Resultado = False
                    End If
                Else
                    Resultado = False
                End If
            Else
                Resultado = False
            End If
        Else
            Resultado = False
        End If
        Return Resultado
    End Function
    ''' <summary>
    ''' Counts the lines before HastaLinea that have the same article code and a nonzero tax value.
    ''' It counts lines, not their quantities, and lines whose tax value is 0 are left out.
    ''' </summary>
    Private Function CalcularCobradosEsteTiquet(ByVal NArticulo As String, ByVal HastaLinea As Integer) As Integer
        Dim NLinea As Integer
        Dim Resultado As Integer
        For NLinea = 0 To HastaLinea - 1
            If lstTicket.Items(NLinea).SubItems(cCodArticulo.Index).Text = NArticulo And lstTicket.Items(NLinea).SubItems(cValorIva.Index).Text <> 0 Then
                Resultado = Resultado + 1
            End If
        Next
        Return Resultado
    End Function
    ''' <summary>
    ''' Adds column 3 of every line, with lines in the marker colour counted as 0. The result goes
    ''' after the first 33 characters of btnVenta's text, formatted with two decimals.
    ''' </summary>
    Public Sub Calcular()
        Dim v As Integer
        Dim Prec As Double
        For v = 0 To lstTicket.Items.Count - 1
            Prec = Prec + CType(IIf(lstTicket.Items(v).BackColor.Name = System.Drawing.Color.FromArgb(-16192).Name, "0", lstTicket.Items(v).SubItems(3).Text), Double)
        Next
        btnVenta.Text = Mid(btnVenta.Text, 1, 33) + Format(Prec, "0.00")
    End Sub
    ''' <summary>
    ''' Builds the next sale number as cash register, two-digit year, terminal code, "00" and a
    ''' six-digit sequence. Both saved (CabTicket) and parked (CabTicketAparc) headers with the same
    ''' prefix are checked, so a number held by a parked sale is not handed out again.
    ''' </summary>
    Function SacarTicket() As String
        Dim Dte As DataSet
        Dim A As Object, B As String
        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Dte)
        ' When no ticket has this prefix yet, MAX returns NULL and the sequence starts at
        ' 00000001.
        If IsDBNull(Dte.Tables(0).Rows(0).Item(0)) Then
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            ' The sequence is the highest last six digits plus one, zero-padded, e.g. 000041
            ' becomes 000042.
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Dte.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If
        A = B

        ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketAparc WHERE (SUBSTRING(NTicket, 1, 1)='" & CajaActual & "') and (SUBSTRING(NTicket, 2, 2) = '" & Format(Now, "yy") & "') AND (SUBSTRING(NTicket, 4, 2) = '" & CodigoTerminal & "')", Dte)
        If IsDBNull(Dte.Tables(0).Rows(0).Item(0)) Then
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00000001"
        Else
            B = CajaActual & Format(Now, "yy") & CodigoTerminal & "00" & RellenaCar(Val(Dte.Tables(0).Rows(0).Item(0)) + 1, 6, "0")
        End If

        ' Position 8 onward is the six-digit sequence, because the prefix fills seven characters
        ' when the terminal code has two. The fixed-width zero padding makes the text comparison
        ' match numeric order: with 000042 saved and 000044 parked, 000044 is returned.
        If Mid(A, 8, 6) > Mid(B, 8, 6) Then
            B = A
        End If
        SacarTicket = B
        Calcular()

    End Function
    ''' <summary>
    ''' Cancelling drops every line, puts a zero total back on the sale button, and clears the
    ''' customer and treatment tied to this ticket.
    ''' </summary>
    Private Sub btnCanVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanVenta.Click
        lstTicket.Items.Clear()
        btnVenta.Text = Mid(btnVenta.Text, 1, 33) + "00,00"
        SetFocus2(txtBuscarCodigo)
        NClienteTratamientoTicket = ""
        NTratamientoTicket = ""
    End Sub
    ''' <summary>
    ''' With several lines selected, only the one with the highest index is removed. With none
    ''' selected, the last line goes.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        If lstTicket.Items.Count = 0 Then
            SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If
        If lstTicket.SelectedItems.Count > 0 Then
            Dim i As Integer
            Dim mindex As Integer
            For i = 0 To lstTicket.Items.Count - 1
                If lstTicket.Items(i).Selected Then
                    mindex = i
                End If
            Next
            lstTicket.Items(mindex).Remove()
        Else
            lstTicket.Items(lstTicket.Items.Count - 1).Remove()
        End If
        Calcular()
        SetFocus2(txtBuscarCodigo)
    End Sub
    ''' <summary>
    ''' When a customer display is configured, its COM port number is taken from the fourth
    ''' character of PuertoVisor ("COM3" gives 3, default 1). The six configured clear codes are
    ''' then sent, and any port error is ignored so loading carries on.
    ''' </summary>
    Private Sub frmTPV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Ticket.Visor = True Then
            Try
                ComVisor.CommPort = CShort(CInt(TextoNumerico(Mid(Ticket.PuertoVisor, 4, 1), "1", -1)))
                ComVisor.PortOpen = True
                ComVisor.Output = Chr(CInt(Ticket.BorrarVisor1)) & Chr(CInt(Ticket.BorrarVisor2)) & Chr(CInt(Ticket.BorrarVisor3)) & Chr(CInt(Ticket.BorrarVisor4)) & Chr(CInt(Ticket.BorrarVisor5)) & Chr(CInt(Ticket.BorrarVisor6))
                Application.DoEvents()
            Catch ex As Exception
            End Try
        End If
        ActCambios.Enabled = True
        btnVendedor.Text = "   VENDEDOR(F1):"
        btnMarcFam.Enabled = False
        lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")
        Dim DatosVendedorDefecto As New DataSet
        Dim Fila As DataRow
        OcultarBotonesFamMarc()

        OcultarBotonesArticulos()
        If VersionTPV <> 5 Then

            btnHistorial.Visible = False
            btnAgenda.Visible = False
        End If
        ' The default user comes from Usuarios with Defecto = '1'. If several rows match, the last
        ' one read wins; if none match, the user-selection button is clicked instead.
        ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios WHERE Defecto='1'", DatosVendedorDefecto)
        If DatosVendedorDefecto.Tables(0).Rows.Count > 0 Then
            For Each Fila In DatosVendedorDefecto.Tables(0).Rows
                CodVendedor = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                NomVendedor = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
            Next
            btnVendedor.Text = "   USUARIO (F1): " + Rellena(CodVendedor, 2) + " - " + NomVendedor
            btnVenta.Text = Mid(btnVenta.Text, 1, 33)
            ' Fetches the first sale number only after a user is set, then loads that user's data
            ' and the zero total.
            lbNTicket.Text = "VENTA Nº: " + SacarTicket()
            CargaVendedor(CodVendedor)
            Calcular()
            btnMarcFam.Enabled = True

            ' The button text names the other mode. While it reads "MARCAS (F2)" the panel is
            ' filled with families, and while it reads "FAMILIAS (F2)" it is filled with brands.
            If btnMarcFam.Text = "MARCAS (F2)" Then
                ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)
                Dim Contador As Integer = 0
                MinFamMarc = Contador
                ' Each row fills the next panel button with its name as text and its code as Tag.
                ' The stored colours apply, defaulting to -1 for the background and black for the
                ' text, and an image is scaled to 60x65 when one exists. Filling stops when the
                ' panel runs out of buttons, and MaxFamMarc records the last index used.
                For Each Fila In DatosFamMarc.Tables(0).Rows
                    PanelFamMarc.Controls(Contador).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                    PanelFamMarc.Controls(Contador).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                    PanelFamMarc.Controls(Contador).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                    PanelFamMarc.Controls(Contador).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), Color.Black.ToArgb, "dd/MM/yy"))


                    Dim imageNada As System.Drawing.Image
                    imageNada = LeerImagenSQL(Fila.Item(2))
                    If Not imageNada Is Nothing Then
                        Try
                            imageNada = TamañoImagen(imageNada, 60, 65)
                            ImagenBotonFamMarc(PanelFamMarc.Controls(Contador).Name, imageNada)
                        Catch ex As Exception
                        End Try
                    End If

                    PanelFamMarc.Controls(Contador - MinFamMarc).Visible = True
                    Contador = Contador + 1
                    If Contador - MinFamMarc >= PanelFamMarc.Controls.Count Then Exit For
                Next
                MaxFamMarc = Contador - 1
            ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then
                ' Same fill as above but from Marcas and ImagenesMarca, hiding brands whose
                ' MostrarTPV is 0.
                ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)

                Dim Contador As Integer = 0
                MinFamMarc = Contador
                For Each Fila In DatosFamMarc.Tables(0).Rows
                    PanelFamMarc.Controls(Contador).Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                    PanelFamMarc.Controls(Contador).Tag = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                    PanelFamMarc.Controls(Contador).BackColor = Color.FromArgb(ExtraeCampo(Fila.Item(3), -1, "dd/MM/yy"))
                    PanelFamMarc.Controls(Contador).ForeColor = Color.FromArgb(ExtraeCampo(Fila.Item(4), Color.Black.ToArgb, "dd/MM/yy"))


                    Dim imageNada As System.Drawing.Image
                    imageNada = LeerImagenSQL(Fila.Item(2))
                    If Not imageNada Is Nothing Then
                        Try
                            imageNada = TamañoImagen(imageNada, 60, 65)
                            ImagenBotonFamMarc(PanelFamMarc.Controls(Contador).Name, imageNada)
                        Catch ex As Exception
                        End Try
                    End If
                    PanelFamMarc.Controls(Contador - MinFamMarc).Visible = True

                    Contador = Contador + 1
                    If Contador - MinFamMarc >= PanelFamMarc.Controls.Count Then Exit For
                Next
                MaxFamMarc = Contador - 1
            End If
        Else
            btnVendedor.PerformClick()
        End If

        ' The display is opened and cleared again after the panels are built; errors, including
        ' from a port that is already open, are caught and ignored.
        If Ticket.Visor = True Then
            Try
                ComVisor.CommPort = CShort(CInt(TextoNumerico(Mid(Ticket.PuertoVisor, 4, 1), "1", -1)))
                ComVisor.PortOpen = True
                ComVisor.Output = Chr(CInt(Ticket.BorrarVisor1)) & Chr(CInt(Ticket.BorrarVisor2)) & Chr(CInt(Ticket.BorrarVisor3)) & Chr(CInt(Ticket.BorrarVisor4)) & Chr(CInt(Ticket.BorrarVisor5)) & Chr(CInt(Ticket.BorrarVisor6))
                Application.DoEvents()
            Catch ex As Exception
            End Try
        End If
        AplicarCambiosVersion()
        SetFocus2(txtBuscarCodigo)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Hides history, agenda and the invoice panel when TipoVersionTPV is 5. The load handler
    ''' separately hides history and agenda when VersionTPV is not 5.
    ''' </summary>
    Private Sub AplicarCambiosVersion()
        If TipoVersionTPV = 5 Then
            btnHistorial.Visible = False
            btnAgenda.Visible = False
            pFactura.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each tick rewrites the clock label with the weekday name and date/time in upper case.
    ''' </summary>
    Private Sub ActCambios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActCambios.Tick
        lbFechaHora.Text = UCase(Format(Now, "dddd     dd/MM/yy   HH:mm"))
    End Sub

End Class
