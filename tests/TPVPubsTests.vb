' TPV de hostelería (frmTPV_PUBS, frmTPV_PUBS_NOCHE) y TPV táctil (frmTPVTactil):
' contra el sustituto de SQL Server con la base TPVStandar y bajo Xvfb. El TPV abre sus ventanas con
' ShowDialog y la prueba las contesta cuando aparecen (Respuestas).
' Mesas 901 (predeterminada) y 902, familia 99 con CAÑA (2,00), BOCADILLO (4,50, a cocina) y MENU
' (pide precio); los tickets salen del terminal 09.
Public Class TPVPubsTests
    Implements IDisposable

    ''' <summary>
    ''' VB runs field initializers before the constructor body, so these globals are captured before
    ''' Preparar and the settings below; Dispose assigns them back in this same index order.
    ''' </summary>
    Private ReadOnly Globales As Object() = {VersionTPV, CodigoTerminal, AlmacenDefecto, CadenaConexion, Ticket, ImpresorasDef, ConfigTPV}
    ''' <summary>
    ''' Holds the answers queued for the modal windows; Assert.Empty(Respuestas) checks that every
    ''' queued answer was used.
    ''' </summary>
    Private ReadOnly Respuestas As New Contestador
    ''' <summary>
    ''' Every form opened through Abrir, kept so Dispose can dispose them.
    ''' </summary>
    Private ReadOnly Abiertas As New List(Of Form)

    Public Sub New()
        Preparar()
        VersionTPV = 3
        ' Terminal "09" puts "09" into the ticket numbers, which is what the '___09%' filters in
        ' Borrar and the asserts match.
        CodigoTerminal = "09"
        AlmacenDefecto = "01"
        ' Ticket printing, cash drawer, customer display and the graphic table plan are turned
        ' off, so a sale produces no extra windows beyond the answered ones.
        Ticket.VentanaVenta = True
        Ticket.Ticket = False
        Ticket.Cajon = False
        Ticket.Visor = False
        Ticket.MesasGraficas = False
        ImpresorasDef.Cocina = "COCINA"
        ' Borrar runs first to remove rows left by an interrupted run, so the inserts below do not
        ' collide with existing keys.
        Borrar()
        ' User '01' becomes the default; the asserts expect Vendedor '01' on the tickets.
        Ejecutar("UPDATE Usuarios SET Defecto = 1 WHERE Codigo = '01'")
        ' Table 901 has Predeterminada = 1 and 902 has 0, so 901 is the one the TPV uses until
        ' another is chosen.
        Ejecutar("INSERT INTO Mesas (CodMesa, Nombre, CodAgrupacion, NomAgrupacion, CodCamarero, NomCamarero, Predeterminada, PVP) VALUES ('901', 'MESA 901', '', '', '', '', 1, 0)")
        Ejecutar("INSERT INTO Mesas (CodMesa, Nombre, CodAgrupacion, NomAgrupacion, CodCamarero, NomCamarero, Predeterminada, PVP) VALUES ('902', 'MESA 902', '', '', '', '', 0, 0)")
        Ejecutar("INSERT INTO Familias (Codigo, Familia, MostrarTPV) VALUES ('99', 'AAA PRUEBA', 1)")
        ' CAÑA: 2,00 and Noche = 1; BOCADILLO: 4,50 and ACocina = 1; MENU: 9 and PedirPrecio = 1;
        ' all three belong to family 99.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoFam, PVP, Impuestos, PedirPrecio, PedirDescripcion, UsarEnvases, ACocina, Noche) VALUES ('999911', 'CAÑA', '99', 2, 10, 0, 0, 0, 0, 1)")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, Descripcion, CodigoFam, PVP, Impuestos, PedirPrecio, PedirDescripcion, UsarEnvases, ACocina, Noche) VALUES ('999912', 'BOCADILLO', '', '99', 4.5, 10, 0, 0, 0, 1, 0)")
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoFam, PVP, Impuestos, PedirPrecio, PedirDescripcion, UsarEnvases, ACocina, Noche) VALUES ('999913', 'MENU', '99', 9, 10, 1, 0, 0, 0, 0)")
        ' Only CAÑA has stock, 10 units in warehouse 01; each sale expected to take one leaves 9.
        Ejecutar("INSERT INTO Stock (CodArticulo, CodAlmacen, Cantidad, CantidadMin, GrupoTallas, Talla, CodEnvase) VALUES ('999911', '01', 10, 0, '', '', '')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pending answers are released first, then the opened forms disposed, then the data
        ' removed and the globals restored.
        Respuestas.Dispose()
        For Each f As Form In Abiertas
            f.Dispose()
        Next
        Borrar()
        VersionTPV = Globales(0) : CodigoTerminal = Globales(1) : AlmacenDefecto = Globales(2)
        CadenaConexion = Globales(3) : Ticket = Globales(4) : ImpresorasDef = Globales(5) : ConfigTPV = Globales(6)
    End Sub

    ''' <summary>
    ''' Ticket rows are matched by "09" in positions 4 and 5 of NTicket, invoice rows by "09" after
    ''' 'A' and two characters; the article patterns cover 99991_ and the 9998__ articles of the
    ''' paging test.
    ''' </summary>
    Private Sub Borrar()
        For Each tabla As String In {"CabTicket", "Tickets", "CabTicketActual", "TicketsActual", "CabTicketAparc", "TicketsAparc"}
            Ejecutar("DELETE FROM " & tabla & " WHERE NTicket LIKE '___09%'")
        Next
        Ejecutar("DELETE FROM Movimientos WHERE Ticket LIKE '___09%'")
        For Each tabla As String In {"Vencimientos WHERE NFactura", "DetalleFacturas WHERE Codigo", "Facturas WHERE Codigo"}
            ' Each entry carries its own table and column, so the text becomes, for example,
            ' "DELETE FROM Facturas WHERE Codigo LIKE 'A__09%'".
            Ejecutar("DELETE FROM " & tabla & " LIKE 'A__09%'")
        Next
        Ejecutar("DELETE FROM Clientes WHERE NCliente = '99996'")
        Ejecutar("DELETE FROM HistorialClientes WHERE NCliente IN ('99995', '99996')")
        Ejecutar("DELETE FROM Tratamientos WHERE cdTratamiento = 'T99'")
        ' The subquery also removes the group row that table 901 points to, whatever its code,
        ' because a group created in the AGRUPAR test has a code not known in advance.
        Ejecutar("DELETE FROM Mesas WHERE CodMesa IN ('901', '902', '903', 'G99') OR CodMesa IN (SELECT CodAgrupacion FROM Mesas WHERE CodMesa = '901')")
        Ejecutar("DELETE FROM Stock WHERE CodArticulo LIKE '99991_'")
        Ejecutar("DELETE FROM PreciosEnvases WHERE CodArticulo LIKE '99991_'")
        Ejecutar("DELETE FROM Articulos WHERE CodArticulo LIKE '99991_' OR CodArticulo LIKE '9998__'")
        Ejecutar("DELETE FROM Familias WHERE Codigo = '99'")
    End Sub

    ''' <summary>
    ''' Builds the form, registers it for disposal, shows it non-modally and processes pending
    ''' messages once, so its load handlers have run before the test touches its controls.
    ''' </summary>
    Private Function Abrir(Of T As {Form, New})() As T
        Dim ventana As New T
        Abiertas.Add(ventana)
        ventana.Show()
        Application.DoEvents()
        Return ventana
    End Function

    ' Pulsa el botón de ese contenedor cuyo Tag es el código (familias y artículos se pintan así).
    Private Shared Sub Tocar(ByVal contenedor As Control, ByVal codigo As String)
        For Each b As Control In contenedor.Controls
            If CStr(b.Tag) = codigo Then
                CType(b, Button).PerformClick()
                Exit Sub
            End If
        Next
        Throw New Exception("no hay botón para " & codigo)
    End Sub

    ' El pedido de la mesa predeterminada 901 en frmTPV_PUBS: familia 99 y sus artículos.
    Private Function Pedido(ByVal ParamArray articulos() As String) As TPV.frmTPV_PUBS
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS)()
        Tocar(tpv.TablaFamilias, "99")
        For Each a As String In articulos
            Tocar(tpv.TablaArticulos, a)
        Next
        Return tpv
    End Function

    ''' <summary>
    ''' Queues two answers: the payment window of type T gets the cash amount and is accepted, then
    ''' dlgUltimaVentaPubs is cancelled; the modal windows block the click that opens them, so this
    ''' must be called before that click.
    ''' </summary>
    Private Sub Cobrar(Of T As TPV.frmVenta)(ByVal efectivo As String)
        Respuestas.Responder(Of T)(Sub(d)
                                       d.txtEfectivo.Text = efectivo
                                       d.btnAceptar.PerformClick()
                                   End Sub)
        Respuestas.Responder(Of TPV.dlgUltimaVentaPubs)(Sub(d) d.btnCancelar.PerformClick())
    End Sub

    ' Cada artículo tocado queda en el ticket abierto de la mesa.
    <Fact>
    Public Sub ElPedidoQuedaEnElTicketAbiertoDeLaMesa()
        Pedido("999911", "999912")
        ' The open ticket for the table is in CabTicketActual/TicketsActual; the two taps give two
        ' lines, BOCADILLO at its 4,50.
        Assert.Equal("01", Valor("SELECT Vendedor FROM CabTicketActual WHERE CodMesa = '901'"))
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM TicketsActual t JOIN CabTicketActual c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901'")))
        Assert.Equal(4.5, CDbl(Valor("SELECT t.PVP FROM TicketsActual t JOIN CabTicketActual c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901' AND t.Concepto = 'BOCADILLO'")))
    End Sub

    ' Si el número del rótulo ya es el del ticket abierto de otra mesa (lo sacó antes otro terminal), el
    ' pedido va con otro número y el ticket de esa mesa sigue entero.
    <Fact>
    Public Sub ElPedidoNoBorraElTicketDeOtraMesaConSuNumero()
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS)()
        ' The ticket number in the label starts at character 11 of its text; it is the number the
        ' form is about to use.
        Dim n As String = Mid(tpv.lbNTicket.Text, 11)
        ' A header and a line under that number but for table 902 simulate another terminal having
        ' taken it first.
        Ejecutar("INSERT INTO CabTicketActual (NTicket, CodMesa) VALUES (@n, '902')", "@n", n)
        Ejecutar("INSERT INTO TicketsActual (NTicket, Indice, Cantidad, Concepto) VALUES (@n, '00', 1, 'BOCADILLO')", "@n", n)
        Tocar(tpv.TablaFamilias, "99")
        Tocar(tpv.TablaArticulos, "999911")
        ' Table 902's ticket keeps its header and BOCADILLO line, while the CAÑA lands on table
        ' 901 under a different number.
        Assert.Equal("902", Valor("SELECT CodMesa FROM CabTicketActual WHERE NTicket = @n", "@n", n))
        Assert.Equal("BOCADILLO", Valor("SELECT Concepto FROM TicketsActual WHERE NTicket = @n", "@n", n))
        Assert.Equal("CAÑA", Valor("SELECT t.Concepto FROM TicketsActual t JOIN CabTicketActual c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901'"))
    End Sub

    ' PASAR A COCINA marca enviadas solo las líneas de artículos de cocina.
    <Fact>
    Public Sub PasarACocinaMarcaLasLineasDeCocina()
        Dim tpv = Pedido("999911", "999912")
        Dim enviadas As Integer
        ' The answer records how many rows the kitchen window received; with CAÑA and BOCADILLO
        ' ordered only BOCADILLO has ACocina = 1, so 1 is expected.
        Respuestas.Responder(Of TPV.dlgACocina)(Sub(d)
                                               enviadas = d.DatosCocina.Tables(0).Rows.Count
                                               d.btnAceptar.PerformClick()
                                           End Sub)
        tpv.btnACocina.PerformClick()
        Assert.Equal(1, enviadas)
        Assert.Equal("BOCADILLO", Valor("SELECT Concepto FROM TicketsActual WHERE EnCocina = 1 AND NTicket LIKE '___09%'"))
        Assert.Equal("Si", tpv.lstTicket.Items(1).SubItems(9).Text)
    End Sub

    ' VENTA cobra la mesa en frmVentaPubs, la libera y descuenta el stock.
    <Fact>
    Public Sub LaVentaCobraLaMesaYLaLibera()
        Dim tpv = Pedido("999911")
        ' CAÑA costs 2,00 and 5 is paid, so the stored change must be 3,00.
        Cobrar(Of TPV.frmVentaPubs)("5")
        tpv.btnVenta.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CabTicketActual WHERE CodMesa = '901'")))
        Dim n As String = Valor("SELECT NTicket FROM CabTicket WHERE CodMesa = '901'")
        Assert.Equal(2.0, CDbl(Valor("SELECT Total FROM CabTicket WHERE NTicket = '" & n & "'")))
        Assert.Equal(3.0, CDbl(Valor("SELECT Cambio FROM CabTicket WHERE NTicket = '" & n & "'")))
        Assert.Equal("CAÑA", Valor("SELECT Concepto FROM Tickets WHERE NTicket = '" & n & "'"))
        Assert.Equal(1, CInt(Valor("SELECT Pago FROM Movimientos WHERE Ticket = '" & n & "'")))
        ' Stock drops from 10 to 9 for the single CAÑA sold.
        Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999911'")))
    End Sub

    ' La línea sin artículo que sigue a una de envase se guarda con el IVA por defecto, no con el del envase.
    <Fact>
    Public Sub LaLineaSinArticuloTrasUnEnvaseLlevaElIvaPorDefecto()
        ' Builds a ticket number with CajaActual, the two-digit year, terminal 09 and a fixed
        ' serial, so the form loads it as the open ticket of table 901.
        Dim n As String = CajaActual & Format(Now, "yy") & "0900999901"
        ' The container price carries TipoIvaVenta 4, a rate that must not carry over to the next
        ' line.
        Ejecutar("INSERT INTO PreciosEnvases (CodArticulo, CodEnvase, PVP, TipoIvaVenta) VALUES ('999914', '01', 3, 4)")
        Ejecutar("INSERT INTO CabTicketActual (NTicket, CodMesa) VALUES (@n, '901')", "@n", n)
        Ejecutar("INSERT INTO TicketsActual (NTicket, Indice, Cantidad, Concepto, PVP, CodArticulo, CodEnvase) VALUES (@n, '00', 1, 'TERCIO', 3, '999914', '01'), (@n, '01', 1, 'PORTES', 1, '', '')", "@n", n)
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS)()
        Cobrar(Of TPV.frmVentaPubs)("5")
        tpv.btnVenta.PerformClick()
        Assert.Empty(Respuestas)
        Dim defecto As Object = Valor("SELECT Valor FROM TiposIVA WHERE Defecto = 1")
        ' When TiposIVA has no default row, the expected rate falls back to 16.
        Assert.Equal(If(defecto Is Nothing, 16.0, CDbl(defecto)), CDbl(Valor("SELECT ValorIva FROM Tickets WHERE NTicket = @n AND Concepto = 'PORTES'", "@n", n)))
    End Sub

    ' Tras un artículo compuesto, la línea de un artículo que ya no está en Articulos no descuenta otra vez sus componentes.
    <Fact>
    Public Sub LaVentaNoDescuentaDosVecesLosComponentes()
        Dim n As String = CajaActual & Format(Now, "yy") & "0900999901"
        ' JARRA is compound: LstCompuesto '999911$1|' lists one CAÑA as its component.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoFam, PVP, Compuesto, LstCompuesto) VALUES ('999914', 'JARRA', '99', 6, 1, '999911$1|')")
        Ejecutar("INSERT INTO CabTicketActual (NTicket, CodMesa) VALUES (@n, '901')", "@n", n)
        ' TAPA's code 999915 has no Articulos row; the sale totals 6 + 1 = 7, matching the 7 paid.
        Ejecutar("INSERT INTO TicketsActual (NTicket, Indice, Cantidad, Concepto, PVP, CodArticulo, CodAlmacen) VALUES (@n, '00', 1, 'JARRA', 6, '999914', '01'), (@n, '01', 1, 'TAPA', 1, '999915', '01')", "@n", n)
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS)()
        Cobrar(Of TPV.frmVentaPubs)("7")
        tpv.btnVenta.PerformClick()
        Assert.Empty(Respuestas)
        ' Only JARRA's component is deducted, once: 10 - 1 = 9; a second deduction on the TAPA
        ' line would leave 8.
        Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999911'")))
    End Sub

    ' VENTA PARCIAL cobra la línea marcada y deja las otras abiertas en la mesa.
    <Fact>
    Public Sub LaVentaParcialCobraLoMarcadoYDejaElResto()
        ' One BOCADILLO and two CAÑA; item 0 in the partial sale list is the BOCADILLO, ordered
        ' first.
        Dim tpv = Pedido("999912", "999911", "999911")
        Respuestas.Responder(Of TPV.dlgVentaParcial)(Sub(d)
                                                    d.lstTicket.Items(0).Selected = True
                                                    d.btnAceptar.PerformClick()
                                                End Sub)
        ' "4,5" uses a decimal comma and pays exactly the 4,50 BOCADILLO.
        Cobrar(Of TPV.frmVentaPubs)("4,5")
        tpv.btnVentaParcial.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal(4.5, CDbl(Valor("SELECT Total FROM CabTicket WHERE CodMesa = '901'")))
        Assert.Equal("BOCADILLO", Valor("SELECT t.Concepto FROM Tickets t JOIN CabTicket c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901'"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Tickets t JOIN CabTicket c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901'")))
        ' The two CAÑA lines stay on table 901's open ticket.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM TicketsActual t JOIN CabTicketActual c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901' AND t.Concepto = 'CAÑA'")))
    End Sub

    ' El ticket aparcado en la mesa 902 (MESA) se recupera en la mesa que se elige en
    ' dlgAsignarMesa, que propone la suya.
    <Fact>
    Public Sub ElTicketAparcadoSeRecuperaEnLaMesaElegida()
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS)()
        Respuestas.Responder(Of TPV.dlgMesas)(Sub(d)
                                                  ' Each item's Selected is set so that only 902 ends
                                                  ' up selected.
                                                  For Each i As ListViewItem In d.lstMesas.Items
                                                      i.Selected = (i.Text = "902")
                                                  Next
                                                  d.btnAceptar.PerformClick()
                                              End Sub)
        tpv.btnMesa.PerformClick()
        Tocar(tpv.TablaFamilias, "99")
        Tocar(tpv.TablaArticulos, "999911")
        tpv.btnAparcar.PerformClick()
        ' Parking keeps the table the ticket was on: 902.
        Assert.Equal("902", Valor("SELECT CodMesa FROM CabTicketAparc WHERE NTicket LIKE '___09%'"))
        Dim propuesta As String = ""
        Respuestas.Responder(Of TPV.dlgAparcadosPubs)(Sub(d)
                                                          d.Tabla.Items(0).Selected = True
                                                          d.btnDesaparcar.PerformClick()
                                                      End Sub)
        Respuestas.Responder(Of TPV.dlgAsignarMesa)(Sub(d)
                                                        ' Reads the table the dialog has preselected before
                                                        ' changing it, to check it proposes the parked
                                                        ' ticket's table.
                                                        propuesta = d.lstMesas.SelectedItems(0).Text
                                                        For Each i As ListViewItem In d.lstMesas.Items
                                                            i.Selected = (i.Text = "901")
                                                        Next
                                                        d.btnAceptar.PerformClick()
                                                    End Sub)
        ' The answers above are used in order: first the parked list, then the table assignment.
        tpv.btnDesAparcar.PerformClick()
        Assert.Empty(Respuestas)
        Assert.Equal("902", propuesta)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CabTicketAparc WHERE NTicket LIKE '___09%'")))
        Assert.Equal("CAÑA", Valor("SELECT t.Concepto FROM TicketsActual t JOIN CabTicketActual c ON c.NTicket = t.NTicket WHERE c.CodMesa = '901'"))
    End Sub

    ' Con plano de mesas (dlgMesasGrafico): la mesa tocada en el plano pasa a ser la del TPV.
    <Fact>
    Public Sub LaMesaTocadaEnElPlanoPasaAlTPV()
        ' With MesasGraficas on, the table button leads to dlgMesasGrafico, the window answered
        ' below, instead of dlgMesas.
        Ticket.MesasGraficas = True
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS)()
        Respuestas.Responder(Of TPV.dlgMesasGrafico)(Sub(d)
                                                         For Each c As Control In d.Panel3.Controls
                                                             For Each l As Control In c.Controls
                                                                 If l.Text.StartsWith("MESA 902") Then
                                                                     ' OnMouseDown is protected, so it is invoked through
                                                                     ' reflection on each child of Panel3's controls
                                                                     ' whose text starts with "MESA 902", as a left press
                                                                     ' at 5,5.
                                                                     GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(l, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                                                 End If
                                                             Next
                                                         Next
                                                         d.btnAceptar.PerformClick()
                                                     End Sub)
        tpv.btnMesa.PerformClick()
        Assert.Empty(Respuestas)
        ' The button text is expected exactly in this format, including its leading spaces.
        Assert.Equal("    MESA(F3): 902 - MESA 902", tpv.btnMesa.Text)
    End Sub

    ' AGRUPAR une las mesas marcadas bajo el grupo que se crea en dlgCrearGrupo.
    <Fact>
    Public Sub AgruparCreaElGrupoDeLasMesasMarcadas()
        Dim config = Abrir(Of TPV.dlgConfigMesas)()
        For Each i As ListViewItem In config.lstMesas.Items
            If i.Text = "901" Or i.Text = "902" Then i.Selected = True
        Next
        Dim grupo As String = ""
        Respuestas.Responder(Of TPV.dlgCrearGrupo)(Sub(d)
                                                  ' The group code is the dialog's prefix label
                                                  ' followed by its code box, read before accepting;
                                                  ' the asserts and cleanup use it.
                                                  grupo = d.lblPrefijo.Text & d.txtCodigo.Text
                                                  d.txtNombre.Text = "TERRAZA"
                                                  d.cmbPrecio.SelectedIndex = 0
                                                  d.btnAceptar.PerformClick()
                                              End Sub)
        config.btnAgrupar.PerformClick()
        Assert.Empty(Respuestas)
        ' Both selected tables now carry the new group code and the name TERRAZA, and the group's
        ' own row has Tipo "GrupoMesas".
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM Mesas WHERE CodAgrupacion = '" & grupo & "' AND NomAgrupacion = 'TERRAZA'")))
        Assert.Equal("GrupoMesas", Valor("SELECT Tipo FROM Mesas WHERE CodMesa = '" & grupo & "'"))
        ' The group row is deleted here because its code is none of the fixed ones Borrar lists.
        Ejecutar("DELETE FROM Mesas WHERE CodMesa = '" & grupo & "'")
    End Sub

    ' DESAGRUPAR con una sola mesa marcada de un grupo de tres suelta el grupo entero; ninguna mesa
    ' queda apuntando al grupo borrado.
    <Fact>
    Public Sub DesagruparUnaMesaSueltaTodoSuGrupo()
        ' Group G99 (TERRAZA) gets table 903 and its own row; the UPDATE below adds 901 and 902,
        ' making three tables.
        Ejecutar("INSERT INTO Mesas (CodMesa, Nombre, CodAgrupacion, NomAgrupacion, CodCamarero, NomCamarero, Predeterminada, PVP) VALUES ('903', 'MESA 903', 'G99', 'TERRAZA', '', '', 0, 0), ('G99', 'TERRAZA', '', '', '', '', 0, 0)")
        Ejecutar("UPDATE Mesas SET CodAgrupacion = 'G99', NomAgrupacion = 'TERRAZA' WHERE CodMesa IN ('901', '902')")
        Dim config = Abrir(Of TPV.dlgConfigMesas)()
        For Each i As ListViewItem In config.lstMesas.Items
            If i.Text = "901" Then i.Selected = True
        Next
        config.btnDesagrupar.PerformClick()
        ' Neither a table pointing to G99 nor the G99 row itself may remain, although only 901 was
        ' selected.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Mesas WHERE CodAgrupacion = 'G99' OR CodMesa = 'G99'")))
    End Sub

    ' El TPV de noche vende en efectivo y DESHACER devuelve la venta y el stock.
    <Fact>
    Public Sub LaNocheVendeYDeshaceLaVenta()
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS_NOCHE)()
        ' The night form shows articles directly in PanelArticulos, with no family step, and sells
        ' on btnVenta without a payment window.
        Tocar(tpv.PanelArticulos, "999911")
        tpv.btnVenta.PerformClick()
        Dim n As String = Valor("SELECT NTicket FROM CabTicket WHERE CodMesa = '901'")
        Assert.Equal(2.0, CDbl(Valor("SELECT Total FROM CabTicket WHERE NTicket = '" & n & "'")))
        Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999911'")))
        ' The confirmation is answered by window name, setting Yes so the undo goes ahead.
        Respuestas.Responder("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.Yes)
        tpv.btnDeshacer.PerformClick()
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CabTicket WHERE NTicket = '" & n & "'")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Tickets WHERE NTicket = '" & n & "'")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Movimientos WHERE Ticket = '" & n & "'")))
        ' Undoing removes the ticket, its lines and its movement, and stock returns from 9 to 10.
        Assert.Equal(10.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999911'")))
    End Sub

    ' En la venta de noche, la línea sin artículo que va tras una de envase lleva el IVA por defecto,
    ' no el del envase.
    <Fact>
    Public Sub LaNocheNoPasaElIvaDelEnvaseALaLineaSiguiente()
        ' Container T1 for CAÑA costs 3 with sales VAT 4.
        Ejecutar("INSERT INTO PreciosEnvases (CodArticulo, CodEnvase, PVP, TipoIvaVenta) VALUES ('999911', 'T1', 3, 4)")
        Dim tpv = Abrir(Of TPV.frmTPV_PUBS_NOCHE)()
        ' Lines are added directly through AñadirLinTicket: the first names article 999911 with
        ' container T1, the second has neither article nor container.
        tpv.AñadirLinTicket("1", "CAÑA TERCIO", "3", "999911", "01", "", "", "T1")
        tpv.AñadirLinTicket("1", "PORTES", "2", "", "", "", "", "")
        tpv.btnVenta.PerformClick()
        ' The container line keeps VAT 4, while PORTES must get the default rate from TiposIVA.
        Assert.Equal(4.0, CDbl(Valor("SELECT ValorIva FROM Tickets WHERE Concepto = 'CAÑA TERCIO' AND NTicket LIKE '___09%'")))
        Assert.Equal(CDbl(Valor("SELECT Valor FROM TiposIVA WHERE Defecto = 1")), CDbl(Valor("SELECT ValorIva FROM Tickets WHERE Concepto = 'PORTES' AND NTicket LIKE '___09%'")))
    End Sub

    ' El TPV táctil vende con los botones; el artículo que pide precio lo toma de dlgModPrecioPubs.
    <Fact>
    Public Sub ElTactilVendeConElPrecioIndicado()
        ' The táctil tests set VersionTPV (6 here, 5 in the history test) before opening
        ' frmTPVTactil.
        VersionTPV = 6
        Dim tpv = Abrir(Of TPV.frmTPVTactil)()
        Tocar(tpv.PanelFamMarc, "99")
        ' MENU has PedirPrecio = 1, so its price window opens modally on the tap; the answer must
        ' be queued before it and enters 7,5 with a decimal comma.
        Respuestas.Responder(Of TPV.dlgModPrecioPubs)(Sub(d)
                                                     d.txtPrecio.Text = "7,5"
                                                     d.btnAceptar.PerformClick()
                                                 End Sub)
        Tocar(tpv.PanelArticulos, "999913")
        ' The táctil form takes payment through frmVenta; 10 is paid for 7,50.
        Cobrar(Of TPV.frmVenta)("10")
        tpv.btnVenta.PerformClick()
        Assert.Empty(Respuestas)
        Dim n As String = Valor("SELECT NTicket FROM CabTicket WHERE Vendedor = '01' AND NTicket LIKE '___09%'")
        Assert.Equal(7.5, CDbl(Valor("SELECT Total FROM CabTicket WHERE NTicket = '" & n & "'")))
        Assert.Equal(7.5, CDbl(Valor("SELECT PVP FROM Tickets WHERE NTicket = '" & n & "' AND CodArticulo = '999913'")))
    End Sub

    ' Las flechas de productos pintan la página siguiente de la familia y vuelven a la primera.
    <Fact>
    Public Sub LasFlechasPasanLaPaginaDeProductos()
        ' With no articles tapped, the number of controls in TablaArticulos is taken as the page
        ' size.
        Dim tpv = Pedido()
        Dim botones As Integer = tpv.TablaArticulos.Controls.Count
        ' Por nombre, tras BOCADILLO, CAÑA y MENU van ZZ20, ZZ21...: la segunda página son las tres últimas.
        For i As Integer = 20 To 19 + botones
            ' Codes "9998" & i stay six characters while i is below 100 and fall under Borrar's
            ' '9998__' pattern.
            Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoFam, PVP) VALUES (@c, @n, '99', 1)", "@c", "9998" & i, "@n", "ZZ" & i)
        Next
        ' The family is tapped again so the panel is redrawn with the articles just inserted.
        Tocar(tpv.TablaFamilias, "99")
        tpv.btnProdDelante.PerformClick()
        ' Only visible buttons count, so the page-two comparison does not include unused buttons.
        Assert.Equal({"ZZ" & (17 + botones), "ZZ" & (18 + botones), "ZZ" & (19 + botones)}, From b As Control In tpv.TablaArticulos.Controls Where b.Visible Select b.Text)
        tpv.btnProdDetras.PerformClick()
        ' Going back redraws the first page, whose first button is BOCADILLO, first by name.
        Assert.Equal("BOCADILLO", tpv.TablaArticulos.Controls(0).Text)
    End Sub

    ' Con DESCRIP. pulsado, la línea lleva la descripción escrita en dlgModDescripcion.
    <Fact>
    Public Sub ConDescripcionLaLineaLlevaLaEscrita()
        Dim tpv = Pedido()
        ' DESCRIP. is pressed before the article tap; the description window answered below opens
        ' on that tap.
        tpv.btnDescripcion.PerformClick()
        Respuestas.Responder(Of TPV.dlgModDescripcion)(Sub(d)
                                                          d.txtDescripcion.Text = "CAÑA CON LIMON"
                                                          d.btnAceptar.PerformClick()
                                                      End Sub)
        Tocar(tpv.TablaArticulos, "999911")
        Assert.Empty(Respuestas)
        Assert.Equal("CAÑA CON LIMON", Valor("SELECT Concepto FROM TicketsActual WHERE NTicket LIKE '___09%'"))
    End Sub

    ' BUSCAR del táctil añade el artículo elegido en frmBusArt1.
    <Fact>
    Public Sub ElTactilAñadeElArticuloBuscado()
        VersionTPV = 6
        Dim tpv = Abrir(Of TPV.frmTPVTactil)()
        ' The answer only types the code; AlAbrirse clicks Aceptar once an open frmBusArt1 lists
        ' exactly one article.
        Respuestas.Responder(Of TPV.frmBusArt1)(Sub(d) d.txtCodArticulo.Text = "999912")
        AlAbrirse(Function(f) TypeOf f Is TPV.frmBusArt1 AndAlso CType(f, TPV.frmBusArt1).Tabla.Items.Count = 1, Sub(f) CType(f, TPV.frmBusArt1).btnAceptar.PerformClick())
        tpv.btnBusqueda.PerformClick()
        Assert.Empty(Respuestas)
        ' Column 1 of the ticket line holds the concept.
        Assert.Equal("BOCADILLO", tpv.lstTicket.Items(0).SubItems(1).Text)
    End Sub

    ' C. MANUAL del táctil añade la línea escrita en frmConManual, con el IVA elegido.
    <Fact>
    Public Sub ElTactilAñadeElConceptoManual()
        VersionTPV = 6
        Dim tpv = Abrir(Of TPV.frmTPVTactil)()
        Respuestas.Responder(Of TPV.frmConManual)(Sub(d)
                                                     ' Quantity 2 at 3,5 gives the 7,00 expected in
                                                     ' column 3.
                                                     d.txtCantidad.Text = "2"
                                                     d.txtConcepto.Text = "PORTES"
                                                     d.txtPrecio.Text = "3,5"
                                                     d.btnAceptar.PerformClick()
                                                 End Sub)
        tpv.btnConManual.PerformClick()
        Assert.Empty(Respuestas)
        Dim linea = tpv.lstTicket.Items(0)
        Assert.Equal("PORTES", linea.SubItems(1).Text)
        Assert.Equal("7,00", linea.SubItems(3).Text)
        ' The expected VAT is the first TiposIVA row ordered by Defecto descending and then Valor:
        ' the default rate if one is marked, otherwise the lowest.
        Assert.Equal(CDbl(Valor("SELECT TOP 1 Valor FROM TiposIVA ORDER BY Defecto DESC, Valor")), CDbl(linea.SubItems(9).Text))
    End Sub

    ' CLIENTE del táctil rehace las líneas con sus unidades de regalo: una línea de 0,5 (un artículo a peso) sigue con 0,5.
    <Fact>
    Public Sub ElTactilConservaLaCantidadConDecimalesAlElegirCliente()
        VersionTPV = 6
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99996', 'CLIENTE DE PRUEBA')")
        Dim tpv = Abrir(Of TPV.frmTPVTactil)()
        ' A line of 0,5 CAÑA at 2 is put directly on the ticket.
        tpv.AñadirLinTicket("0,5", "CAÑA", "2", "999911", "01", "", "", "", 10)
        Respuestas.Responder(Of TPV.dlgBuscarCliente)(Sub(b)
                                                          b.txtNCliente.Text = "99996"
                                                          ' The answer waits until the client search has
                                                          ' filled the list before selecting its first row.
                                                          Esperar(Function() b.Tabla.Items.Count > 0)
                                                          b.Tabla.Items(0).Selected = True
                                                          PulsarBoton(b.BarraBuscarCli, 3)
                                                      End Sub)
        tpv.btnCliente.PerformClick()
        Assert.Empty(Respuestas)
        ' After the client is chosen and the lines are rebuilt, there must be exactly one line,
        ' still with quantity 0,5.
        Assert.Equal({"0,5 CAÑA"}, From l As ListViewItem In tpv.lstTicket.Items Select l.Text & " " & l.SubItems(1).Text)
    End Sub

    ' HISTORIAL del táctil carga la última visita del cliente elegido, sin las líneas de otro cliente del mismo día; la
    ' línea sin artículo se salta y las que la siguen se cargan.
    <Fact>
    Public Sub ElHistorialDelTactilCargaLasLineasDelCliente()
        VersionTPV = 5
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99996', 'CLIENTE DE PRUEBA')")
        Ejecutar("INSERT INTO Tratamientos (cdTratamiento, Descripcion) VALUES ('T99', 'AAA TRATAMIENTO')")
        ' All three rows share the date 10/01/2026: client 99995 has a CAÑA, client 99996 has a
        ' line with NULL article (NLinea 2) and a BOCADILLO (NLinea 1).
        Ejecutar("INSERT INTO HistorialClientes (NCliente, NLinea, Fecha, NTratamiento, CodArticulo, Cantidad, PVPHistorial) VALUES " &
                 "('99995', 3, @f, 'T99', '999911', 1, 2), ('99996', 2, @f, 'T99', NULL, 1, 0), ('99996', 1, @f, 'T99', '999912', 1, 4.5)", "@f", New Date(2026, 1, 10))
        Dim tpv = Abrir(Of TPV.frmTPVTactil)()
        Respuestas.Responder(Of TPV.dlgHistorialCliente)(Sub(d)
                                                            d.txtNCliente.Text = "99996"
                                                            d.cmbTratamiento.SelectedIndex = d.cmbTratamiento.FindStringExact("AAA TRATAMIENTO")
                                                            d.Button1.PerformClick()
                                                        End Sub)
        tpv.btnHistorial.PerformClick()
        Assert.Empty(Respuestas)
        ' Only the BOCADILLO may load: the other client's CAÑA is excluded and the line without an
        ' article is skipped.
        Assert.Equal({"BOCADILLO"}, From l As ListViewItem In tpv.lstTicket.Items Select l.SubItems(1).Text)
    End Sub

    ' HACER FACTURA del táctil: la ventana de factura, al guardarse, resta el stock de lo facturado; una vez.
    <Fact>
    Public Sub LaFacturaDelTactilRestaElStockUnaVez()
        VersionTPV = 6
        ' IvaUnico off; the invoice window answered below is matched by the name
        ' "dlgNuevaFacturaDesgloseIVA".
        ConfigTPV.IvaUnico = False
        Ejecutar("INSERT INTO Clientes (NCliente, Nombre) VALUES ('99996', 'CLIENTE DE PRUEBA')")
        Dim tpv = Abrir(Of TPV.frmTPVTactil)()
        Tocar(tpv.PanelFamMarc, "99")
        Tocar(tpv.PanelArticulos, "999911")
        ' The answer fills the client through the control found by name and then saves the invoice
        ' through Respuestas.GuardarFactura.
        Respuestas.Responder("dlgNuevaFacturaDesgloseIVA", Sub(f)
                                                               Ctl(f, "txtNCliente").Text = "99996"
                                                               Respuestas.GuardarFactura(f)
                                                           End Sub)
        tpv.btnFactura.PerformClick()
        Assert.Empty(Respuestas)
        ' One CAÑA invoiced: 10 - 1 = 9; deducting twice would leave 8.
        Assert.Equal(9.0, CDbl(Valor("SELECT Cantidad FROM Stock WHERE CodArticulo = '999911'")))
    End Sub
End Class
