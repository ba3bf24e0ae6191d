' Reglas de las funciones comunes del programa (ModuloComun), con la configuración regional española con la que se
' ejecuta (LANG=es_ES.UTF-8). Las pruebas de la región «Base de datos» necesitan el servidor SQL sustituto en marcha con
' la base TPVStandar creada por el instalador; las de controles crean controles de Windows Forms (Xvfb).
Public Class ModuloComunTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so Preparar runs before each one of them.
    ''' </summary>
    Public Sub New()
        Preparar()
    End Sub

#Region "Nulos y valores por defecto"
    <Fact>
    Public Sub UnCampoNuloDaElValorPorDefecto()
        ' DBNull and Nothing both give back the second argument: 0 here, an empty string when it
        ' is left out, and "01/01/00" for ExtraeCampo3.
        Assert.Equal(0, ModuloComun.ExtraeCampo(DBNull.Value, 0, "dd/MM/yy"))
        Assert.Equal("", ModuloComun.ExtraeCampo(Nothing))
        Assert.Equal("01/01/00", ModuloComun.ExtraeCampo3(DBNull.Value, "01/01/00"))
    End Sub

    <Fact>
    Public Sub ExtraeCampoEscribeLasFechasConSuFormatoYLasOtrasLasDejaComoDate()
        Dim Fecha As New Date(2026, 12, 25, 10, 30, 5)
        ' Only ExtraeCampo turns a date into text with the given format. ExtraeCampo2 returns the
        ' Date itself. ExtraeCampo3 parses text as day/month/year, so "25/12/2026" becomes 25
        ' December.
        Assert.Equal("25/12/26", ModuloComun.ExtraeCampo(Fecha, "", "dd/MM/yy"))
        Assert.Equal(Fecha, ModuloComun.ExtraeCampo2(Fecha, ""))
        Assert.Equal(Fecha, ModuloComun.ExtraeCampo3("25/12/2026 10:30:05", ""))
    End Sub
#End Region

#Region "Números y fechas en español"
    <Fact>
    Public Sub TextoNumericoLeeComaDecimalYPuntoDeMillar()
        ' The dot separates thousands and the comma marks decimals, so "1.234,56" is 1234.56.
        ' Spaces and the euro sign are ignored, and the leading minus is kept. With -1 as the last
        ' argument the value is not rounded.
        Assert.Equal(1234.56, ModuloComun.TextoNumerico("1.234,56", "0", -1))
        Assert.Equal(-12.5, ModuloComun.TextoNumerico(" -12,50 € ", "0", -1))
    End Sub

    <Fact>
    Public Sub TextoNumericoDaElDefectoSiNoEsUnNumero()
        ' Empty or non-numeric text falls back to the default text: "16" gives 16.0, and the
        ' default "0" used when it is omitted gives 0.0.
        Assert.Equal(16.0, ModuloComun.TextoNumerico("", "16", -1))
        Assert.Equal(0.0, ModuloComun.TextoNumerico("abc"))
    End Sub

    <Fact>
    Public Sub TextoNumericoRedondeaALosDecimalesPedidos()
        ' With 2 decimals, 2,345 comes back as 2.35.
        Assert.Equal(2.35, ModuloComun.TextoNumerico("2,345", "0", 2))
    End Sub

    <Fact>
    Public Sub Val2LeeElImporteEspañolParaStr()
        ' Str always writes a dot and a leading space for positive numbers, so Val2 must return
        ' the number itself. "1.234,50" becomes 1234.5, and a number passes through unchanged.
        Assert.Equal(" 1234.5", Str(ModuloComun.Val2("1.234,50")))
        Assert.Equal(" 12.5", Str(ModuloComun.Val2(12.5)))
    End Sub

    <Fact>
    Public Sub SqlFechaEscribeDiaMesAñoComoElRestoDelPrograma()
        Dim Fecha As New Date(2026, 12, 25, 10, 30, 5)
        ' The date goes out day/month/two-digit year, and the time is added only when the flag is
        ' True. The function accepts either a Date or text.
        Assert.Equal("25/12/26 10:30:05", ModuloComun.SqlFecha(Fecha, True))
        Assert.Equal("25/12/26", ModuloComun.SqlFecha("25/12/2026 10:30:05", False))
    End Sub

    <Fact>
    Public Sub SQLstrDuplicaLasComillas()
        ' Each single quote is doubled so the text can sit inside a quoted SQL literal.
        Assert.Equal("D''Angelo", ModuloComun.SQLstr("D'Angelo"))
    End Sub

    <Fact>
    Public Sub ElImporteEnLetrasLlevaEurosYCentimos()
        ' Cents are spelled after "con". 21.01 uses the short form "veintiún" and the singular
        ' "céntimo".
        Assert.Equal("mil doscientos treinta y cuatro euros con cincuenta y seis céntimos", ModuloComun.Moneda_A_Letras(1234.56))
        Assert.Equal("veintiún euros con un céntimo", ModuloComun.Moneda_A_Letras(21.01))
    End Sub
#End Region

#Region "Códigos de formato de las cajas de texto"
    ''' <summary>
    ''' Each code filters what is typed. Code 1 keeps digits only. Code 5 drops the sign and
    ''' letters, removes the thousands dot and turns a lone dot into the decimal comma. Code 6 keeps
    ''' the minus and only the first comma. Code 7 keeps digits only. Code 55 leaves the text as it
    ''' is. Code 56 uppercases. Code 57 uppercases and keeps only letters and digits.
    ''' </summary>
    <Theory>
    <InlineData(1, "12a3-4", "1234")>
    <InlineData(5, "-1.234,5x", "1234,5")>
    <InlineData(5, "12.5", "12,5")>
    <InlineData(6, "-12,5,3", "-12,53")>
    <InlineData(7, "-12,5", "-125")>
    <InlineData(55, "O'Brien ñ", "O'Brien ñ")>
    <InlineData(56, "a-12b", "A-12B")>
    <InlineData(57, "a-1 b", "A1B")>
    Public Sub LaCajaSoloAceptaLoQueDiceSuCodigo(ByVal Codigo As Integer, ByVal Escrito As String, ByVal Queda As String)
        Using Caja As New TextBox
            ' The handler is attached to TextChanged, so setting Text triggers FormatoTextBox, and
            ' the assert reads the text after the handler has rewritten it.
            AddHandler Caja.TextChanged, Sub(sender As Object, e As EventArgs) ModuloComun.FormatoTextBox(sender, Codigo)
            Caja.Text = Escrito
            Assert.Equal(Queda, Caja.Text)
        End Using
    End Sub
#End Region

#Region "Relleno y códigos"
    <Fact>
    Public Sub RellenaCarAlineaALaDerechaYRellenaCar2ALaIzquierda()
        ' RellenaCar pads on the left to the width, so "12,50" gets four dots to reach 9
        ' characters, and it also accepts a number (7 becomes "07"). RellenaCar2 pads on the
        ' right, and Rellena pads with zeros.
        Assert.Equal("....12,50", ModuloComun.RellenaCar("12,50", 9, "."))
        Assert.Equal("07", ModuloComun.RellenaCar(7, 2, "0"))
        Assert.Equal("CAN:3   ", ModuloComun.RellenaCar2("CAN:3", 8, " "))
        Assert.Equal("007", ModuloComun.Rellena("7", 3))
    End Sub

    <Fact>
    Public Sub LosCodigosDePrecioAvanzanDeAAaZZYLuegoSeSalenDeLongitud()
        ' The code advances like a base-26 counter: AA goes to AB, AZ carries into BA, and ZZ
        ' overflows into three letters. In CodificaNumALetras, 0 stands for A, so "02" gives "C".
        Assert.Equal("AB", ModuloComun.CodificaLetras("AA"))
        Assert.Equal("BA", ModuloComun.CodificaLetras("AZ"))
        Assert.Equal("AAA", ModuloComun.CodificaLetras("ZZ"))
        Assert.Equal("C", ModuloComun.CodificaNumALetras("02"))
    End Sub

    <Fact>
    Public Sub QuitarAcentosDejaElTextoParaLaImpresora()
        ' Accents, ñ and ü lose their marks while case is kept, and control characters such as ESC
        ' pass through untouched.
        Assert.Equal("Nandu pinguino JOSE" & Chr(27), ModuloComun.QuitarAcentos("Ñandú pingüino JOSÉ" & Chr(27)))
    End Sub
#End Region

#Region "Dígitos de control"
    <Fact>
    Public Sub ComprobarDocumentoAceptaNIFNIEYCIFCorrectos()
        ' The NIF is accepted with a lowercase letter and a hyphen, and an NIE starting with X and
        ' a CIF are also accepted. ComprobarCIFNIF checks a CIF without the reason text.
        Assert.True(ModuloComun.ComprobarDocumento("12345678-z", ""))
        Assert.True(ModuloComun.ComprobarDocumento("X1234567L", ""))
        Assert.True(ModuloComun.ComprobarDocumento("A58818501", ""))
        Assert.True(ModuloComun.ComprobarCIFNIF("B1234567D"))
    End Sub

    <Fact>
    Public Sub ComprobarDocumentoExplicaPorQueNoEsCorrecto()
        ' Leyenda receives the reason for a rejection, and the exact wording is checked.
        Dim Leyenda As String = ""
        Assert.False(ModuloComun.ComprobarDocumento("12345678A", Leyenda))
        Assert.Equal("La letra del NIF no es correcta", Leyenda)
        Assert.False(ModuloComun.ComprobarDocumento("A58818502", Leyenda))
        Assert.Equal("El dígito de control del CIF no es correcto", Leyenda)
    End Sub

    <Fact>
    Public Sub LaCuentaBancariaSeCompruebaConSusDosDigitosDeControl()
        ' The arguments are entity, office, control digits and account number. Swapping the two
        ' control digits from "45" to "54" fails, so each digit is checked in its own position.
        Assert.True(ModuloComun.CalcularCuentaCorrecta("2100", "0418", "45", "0200051332"))
        Assert.False(ModuloComun.CalcularCuentaCorrecta("2100", "0418", "54", "0200051332"))
    End Sub
#End Region

#Region "Listas y orden"
    <Fact>
    Public Sub ListaDataNumeraLasFilasYListaDataSinNumNo()
        Dim Ds As New DataSet
        Ds.Tables.Add().Columns.Add("Codigo")
        Ds.Tables(0).Columns.Add("Fecha", GetType(Date))
        Ds.Tables(0).Rows.Add("00042", New Date(2026, 1, 5))
        Using Lista As New ListView
            ' ListaData puts a row number in the first column, keeps "00042" as text and writes
            ' the date as dd/MM/yy. ListaDataSinNum then leaves a single item, so the list is
            ' emptied before it is filled, not appended to.
            ModuloComun.ListaData(Ds, Lista, 0, False)
            Assert.Equal("1|00042|05/01/26", Lista.Items(0).Text & "|" & Lista.Items(0).SubItems(1).Text & "|" & Lista.Items(0).SubItems(2).Text)
            ModuloComun.ListaDataSinNum(Ds, Lista)
            Assert.Equal("00042", Lista.Items(0).Text)
            Assert.Equal(1, Lista.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PulsarDosVecesLaMismaColumnaInvierteElOrden()
        Using Lista As New ListView
            Dim Orden As New ListViewColumnSorter
            ' Reading Handle forces the native control to be created before the sorter is
            ' attached.
            Dim Ventana As IntPtr = Lista.Handle
            Lista.ListViewItemSorter = Orden
            For Each Importe As String In {"100,00", "9,50", "20,25"}
                Lista.Items.Add("x").SubItems.Add(Importe)
            Next
            ' Importes are compared as numbers, so 9,50 comes first, whereas a text sort would put
            ' "100,00" first. A second click on the same column reverses the order.
            ModuloComun.OrdenarListView(1, Lista, Orden)
            Assert.Equal("9,50", Lista.Items(0).SubItems(1).Text)
            ModuloComun.OrdenarListView(1, Lista, Orden)
            Assert.Equal("100,00", Lista.Items(0).SubItems(1).Text)
        End Using
    End Sub
#End Region

#Region "Base de datos (servidor SQL sustituto y base TPVStandar)"
    <Fact>
    Public Sub ConsultaSQLDejaEnElDataSetSoloElResultadoNuevo()
        Dim Ds As New DataSet
        Ds.Tables.Add("Anterior")
        ' The earlier "Anterior" table is gone afterwards, leaving only the new result.
        ModuloComun.ConsultaSQL("SELECT 7 AS Siete", Ds)
        Assert.Equal(1, Ds.Tables.Count)
        Assert.Equal(7, CInt(Ds.Tables(0).Rows(0)("Siete")))
    End Sub

    <Fact>
    Public Sub EjecutaSQLCierraLaConexionSoloConSuIndicadorOSiLaAbrioElla()
        ' The connection was closed, so EjecutaSQL opens and closes it by itself. When the
        ' connection is already open, False leaves it open and True closes it.
        ModuloComun.EjecutaSQL("DELETE FROM Movimientos WHERE CodTerminal='M9'")
        Assert.Equal(ConnectionState.Closed, Comun.Conexion.State)
        Comun.Conexion.Open()
        ModuloComun.EjecutaSQL("DELETE FROM Movimientos WHERE CodTerminal='M9'", False)
        Assert.Equal(ConnectionState.Open, Comun.Conexion.State)
        ModuloComun.EjecutaSQL("DELETE FROM Movimientos WHERE CodTerminal='M9'", True)
        Assert.Equal(ConnectionState.Closed, Comun.Conexion.State)
    End Sub

    <Fact>
    Public Sub LosTicketsDeUnCierreSonLosQueHayDesdeElCierreAnterior()
        ' Earlier M8 rows are removed so they cannot shift the closings. The terminal, drawer and
        ' box set here are the same values passed to ObtenerTicketsIniFinCierre below.
        ModuloComun.EjecutaSQL("DELETE FROM Movimientos WHERE CodTerminal='M8'", True)
        Comun.CodigoTerminal = "M8"
        Comun.CodigoCajon = "01"
        Comun.CajaActual = "T"
        ' Fecha, Operacion (3 cierre, 4 ticket), Ticket (o número de cierre), Concepto, CodVendedor, Saldo, Estado, Cobrado, Pendiente, Pago, Tarjeta
        For Each Apunte As String() In {New String() {"3", "1"}, New String() {"4", "T-0001"}, New String() {"4", "T-0002"}, New String() {"3", "2"}, New String() {"4", "T-0003"}}
            ' The sequence is closing 1, tickets T-0001 and T-0002, closing 2, then ticket T-0003.
            Comun.Movimientos(Now, Apunte(0), Apunte(1), "", "01", 1.0, "C", 1.0, 0.0, 1, "")
        Next
        Dim Ini As String = "", Fin As String = ""
        ' Closing 2 covers the tickets after closing 1, which are T-0001 to T-0002. Closing 3 does
        ' not exist yet, so it gets the tickets since closing 2, T-0003 at both ends.
        ModuloComun.ObtenerTicketsIniFinCierre("2", "M8", "T", "01", Ini, Fin)
        Assert.Equal("T-0001-T-0002", Ini & "-" & Fin)
        ModuloComun.ObtenerTicketsIniFinCierre("3", "M8", "T", "01", Ini, Fin)
        Assert.Equal("T-0003-T-0003", Ini & "-" & Fin)
    End Sub

    <Fact>
    Public Sub ElAsientoDeUnTicketCuadraConSuIvaYLoMarcaContabilizado()
        ModuloComun.EjecutaSQL("DELETE FROM Tickets WHERE NTicket='M7-1'", True)
        ModuloComun.EjecutaSQL("DELETE FROM CabTicket WHERE NTicket='M7-1'", True)
        ModuloComun.EjecutaSQL("INSERT INTO CabTicket (NTicket,Fecha_Hora,Total,Pago,Contabilizado) VALUES ('M7-1','05/01/26 10:00:00',12.1,'2',0)", True)
        ' There are 2 units with a base of 5 and 1.05 of IVA each, giving a base of 10, IVA of
        ' 2.10 and a total of 12.10, which matches the header.
        ModuloComun.EjecutaSQL("INSERT INTO Tickets (NTicket,Indice,Cantidad,Concepto,PVP,BaseImp,CuotaIva,ValorIva) VALUES ('M7-1','01',2,'X',6.05,5,1.05,21)", True)
        Dim Iva As New DataSet
        ' Rate 21 maps to subaccount 4770021.
        Iva.Tables.Add("IvaVentas").Columns.Add("Descripcion")
        Iva.Tables(0).Columns.Add("Valor") : Iva.Tables(0).Columns.Add("Subcuenta")
        Iva.Tables(0).Rows.Add("21% IVA", "21", "4770021")
        Dim Tickets As New ListView
        Tickets.CheckBoxes = True
        Tickets.Items.Add("1").SubItems.Add("M7-1")
        Tickets.Items(0).Checked = True
        Dim Ruta As String = IO.Path.GetTempFileName
        ' An empty return is the expected result. Each file line is
        ' journal;date;subaccount;concept;debit;credit;ticket, with a four-digit year and comma
        ' decimals. The debit of 12,10 to 5720000 equals the credits of 2,10 and 10,00.
        Assert.Equal("", ModuloComun.Contabilizar(New ListView, New ListView, Tickets, New ListView, 1, Ruta, False, False, True,
                                                  "7000000", "6000000", "5700000", "5720000", "", Iva, "T", "", ""))
        Assert.Equal({"1;05/01/2026;5720000;TICKET M7-1;12,10;0,00;M7-1", "1;05/01/2026;4770021;TICKET M7-1;0,00;2,10;M7-1",
                      "1;05/01/2026;7000000;TICKET M7-1;0,00;10,00;M7-1"}, IO.File.ReadAllLines(Ruta))
        Dim Ds As DataSet = Nothing
        ' The ticket inserted with Contabilizado=0 must now read true.
        ModuloComun.ConsultaSQL("SELECT Contabilizado FROM CabTicket WHERE NTicket='M7-1'", Ds)
        Assert.True(CBool(Ds.Tables(0).Rows(0)(0)))
        IO.File.Delete(Ruta)
    End Sub
#End Region

End Class
