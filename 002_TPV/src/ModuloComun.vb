Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' Funciones comunes de la aplicación: acceso a la base de datos (Comun.Conexion), lectura de
''' campos, números y fechas con la configuración regional española, formato de las cajas de texto,
''' listas, rejillas, documentos de identidad, cuentas bancarias y traspaso a contabilidad.
''' </summary>
Public Module ModuloComun

#Region "Enumeraciones y constantes"
    'Conexión de las consultas: Cliente es la base de datos del propio TPV (Comun.Conexion).
    Public Enum TipoConexion
        Cliente
    End Enum

    'Códigos de FormatoTextBox que dlgPaises nombra: sus hermanas dlgProvincias y dlgPoblaciones usan 1, 5 y 55 en los mismos campos.
    Public Enum Formato
        Codigo = 1
        Moneda = 5
        Texto = 55
    End Enum

    'dlgGenerarDevolucion es copia de dlgPendienteTicket, cuya entrega usa el código 6: recibe
    'importes como "25,00", que el formato entero (1) convertiría en 2500.
    Public Enum TipoFormatoTextBox
        Entero = 6
    End Enum

    'dlgListadoTicketsRecaudacion es copia de DlgListadoTickets, que da al código propio el 55 (texto).
    Public Enum tamcampo
        CodigoDeBarras = 55
    End Enum

    'dlgBuscador.TipoBuscador guarda el número como texto; 7 (provincias) y 12 (poblaciones) ya están en uso.
    Public Enum Buscador
        Paises = 6
    End Enum

    'Valores de ResulVenta.Pago y de la columna Pago de Movimientos: 1 efectivo, 2 tarjeta.
    Public Enum ComPago
        Cancelar = 0
        Efectivo = 1
    End Enum

    Public Enum PagoFactura
        Efectivo = 1
        TPV = 2
    End Enum

    Public Enum TipoPago
        Efectivo = 1
        Tarjeta = 2
    End Enum

    'Constante AlignmentSettings.flexAlignLeftCenter de MSFlexGrid.
    Public Const flexAlignLeftCenter As Short = 1

    'Etiquetas de devolución por imprimir (como Comun.BufferEtiq).
    Friend BufferEtiqDevolucion(0) As EtiqDevolucion
#End Region

#Region "Base de datos"
    ''' <summary>Deja en Datos un DataSet nuevo con el resultado de SQL sobre Comun.Conexion.</summary>
    Public Sub ConsultaSQL(ByVal SQL As String, ByRef Datos As DataSet, Optional ByVal TiempoEspera As Integer = 30)
        Dim Adaptador As New SqlDataAdapter(SQL, Conexion)
        Adaptador.SelectCommand.CommandTimeout = TiempoEspera
        Datos = New DataSet
        Adaptador.Fill(Datos)
    End Sub

    ''' <summary>Igual, sobre otra conexión; con CerrarConexion la conexión queda cerrada al terminar.</summary>
    Public Sub ConsultaSQL(ByVal SQL As String, ByRef Datos As DataSet, ByVal Cn As SqlConnection, Optional ByVal CerrarConexion As Boolean = False)
        Dim Adaptador As New SqlDataAdapter(SQL, Cn)
        Datos = New DataSet
        Try
            Adaptador.Fill(Datos)
        Finally
            If CerrarConexion Then Cn.Close()
        End Try
    End Sub

    Public Sub ConsultaSQL(ByVal SQL As String, ByRef Datos As DataSet, ByVal Tipo As TipoConexion)
        ConsultaSQL(SQL, Datos, Conexion, False)
    End Sub

    ''' <summary>Igual, con el comando Cmd (su conexión abierta y su transacción).</summary>
    Public Sub ConsultaSQL(ByVal SQL As String, ByRef Datos As DataSet, ByVal Cmd As SqlCommand)
        Cmd.CommandText = SQL
        Datos = New DataSet
        Dim Adaptador As New SqlDataAdapter(Cmd)
        Adaptador.Fill(Datos)
    End Sub

    ''' <summary>Consulta con parámetros (@Nombre en el texto SQL).</summary>
    Public Sub ConsultaSQL(ByVal SQL As String, ByRef Datos As DataSet, ByVal Parametro As SqlParameter, ByVal ParamArray Parametros() As SqlParameter)
        Dim Adaptador As New SqlDataAdapter(SQL, Conexion)
        Adaptador.SelectCommand.Parameters.Add(Parametro)
        Adaptador.SelectCommand.Parameters.AddRange(Parametros)
        Datos = New DataSet
        Adaptador.Fill(Datos)
    End Sub

    ''' <summary>Añade a Datos (p. ej. un DataSet tipado) las filas de SQL en la tabla NombreTabla.</summary>
    Public Sub ConsultaSQL2(ByVal SQL As String, ByRef Datos As DataSet, ByVal NombreTabla As String)
        Dim Adaptador As New SqlDataAdapter(SQL, Conexion)
        Adaptador.Fill(Datos, NombreTabla)
    End Sub

    Public Sub ConsultaSQL3(ByVal SQL As String, ByRef Datos As DataSet, ByVal NombreTabla As String)
        ConsultaSQL2(SQL, Datos, NombreTabla)
    End Sub

    Public Sub ConsultaSQL4(ByVal SQL As String, ByRef Datos As DataSet, ByVal NombreTabla As String)
        ConsultaSQL2(SQL, Datos, NombreTabla)
    End Sub

    ''' <summary>
    ''' Ejecuta SQL sobre Comun.Conexion. Con AbrirCerrar la conexión se abre si hace falta y se
    ''' cierra al terminar; sin él, el que llama la tiene abierta y así queda (si estaba cerrada se
    ''' abre solo para esta sentencia).
    ''' </summary>
    Public Sub EjecutaSQL(ByVal SQL As String, Optional ByVal AbrirCerrar As Boolean = False)
        EjecutaSQL(SQL, Conexion, True, AbrirCerrar OrElse Conexion.State <> ConnectionState.Open)
    End Sub

    ''' <summary>Ejecuta SQL con el comando Cmd (su conexión abierta y su transacción).</summary>
    Public Sub EjecutaSQL(ByVal SQL As String, ByVal Cmd As SqlCommand)
        Cmd.CommandText = SQL
        Cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>Ejecuta SQL sobre Cn, abriéndola antes (Abrir) y cerrándola después (Cerrar).</summary>
    Public Sub EjecutaSQL(ByVal SQL As String, ByVal Cn As SqlConnection, ByVal Abrir As Boolean, ByVal Cerrar As Boolean)
        If Abrir AndAlso Cn.State <> ConnectionState.Open Then Cn.Open()
        Try
            Dim Comando As New SqlCommand(SQL, Cn)
            Comando.ExecuteNonQuery()
        Finally
            If Cerrar Then Cn.Close()
        End Try
    End Sub

    ''' <summary>INSERT INTO Tabla (Campos) VALUES (Valores), con los valores ya entrecomillados.</summary>
    Public Sub GuardaDatos(ByVal Tabla As String, ByVal Campos As String, ByVal Valores As String)
        EjecutaSQL("INSERT INTO " & Tabla & " (" & Campos & ") VALUES (" & Valores & ")", True)
    End Sub

    ''' <summary>
    ''' Llena el combo con la primera columna de SQL. PrimerElemento (la entrada de todas las series)
    ''' va delante y queda elegido; sin él no se elige ninguno.
    ''' </summary>
    Public Sub ComboSQL3(ByVal SQL As String, ByVal Combo As ComboBox, Optional ByVal PrimerElemento As String = "")
        Dim Datos As DataSet = Nothing
        ConsultaSQL(SQL, Datos)
        Combo.Items.Clear()
        For Each Fila As DataRow In Datos.Tables(0).Rows
            Combo.Items.Add(ExtraeCampo(Fila(0), ""))
        Next
        If PrimerElemento = "" Then Exit Sub
        Combo.Items.Insert(0, PrimerElemento)
        Combo.SelectedIndex = 0
    End Sub

    ''' <summary>Imagen guardada en un campo image/varbinary; Nothing si está vacío.</summary>
    Public Function LeerImagenSQL(ByVal Campo As Object) As Image
        If IsDBNull(Campo) OrElse Campo Is Nothing OrElse CType(Campo, Byte()).Length = 0 Then Return Nothing
        Return Image.FromStream(New IO.MemoryStream(CType(Campo, Byte())))
    End Function

    Public Function TamañoImagen(ByVal Imagen As Image, ByVal Ancho As Integer, ByVal Alto As Integer) As Image
        Return New Bitmap(Imagen, Ancho, Alto)
    End Function

    ''' <summary>Fecha escrita en un literal SQL como la escribe el resto del programa (día/mes/año).</summary>
    Public Function SqlFecha(ByVal Fecha As Object, Optional ByVal ConHora As Boolean = False) As String
        Return Format(CDate(Fecha), IIf(ConHora, "dd/MM/yy HH:mm:ss", "dd/MM/yy"))
    End Function

    ''' <summary>Texto para ir entre comillas simples en SQL.</summary>
    Public Function SQLstr(ByVal Texto As String) As String
        Return Replace(Texto, "'", "''")
    End Function

    ''' <summary>
    ''' Primer y último ticket (Movimientos con Operacion='4') entre el cierre NCierre (Operacion='3')
    ''' y el cierre anterior del mismo terminal, serie y cajón. Si el cierre aún no está grabado,
    ''' los tickets posteriores al último cierre.
    ''' </summary>
    Public Sub ObtenerTicketsIniFinCierre(ByVal NCierre As String, ByVal Terminal As String, ByVal Caja As String, ByVal Cajon As String, ByRef TicketIni As String, ByRef TicketFin As String)
        Const Filtro As String = " CodTerminal=@Terminal AND ISNULL(Caja,'T')=@Caja AND ISNULL(CodCajon,'01')=@Cajon"
        Dim Datos As DataSet = Nothing
        ConsultaSQL("SELECT ISNULL((SELECT MAX(Fila) FROM Movimientos WHERE Operacion='3' AND Ticket=@Cierre AND" & Filtro & "),2147483647)", Datos,
                    New SqlParameter("@Cierre", NCierre), New SqlParameter("@Terminal", Terminal), New SqlParameter("@Caja", Caja), New SqlParameter("@Cajon", Cajon))
        Dim FilaFin As Integer = Datos.Tables(0).Rows(0)(0)
        ConsultaSQL("SELECT MIN(Ticket), MAX(Ticket) FROM Movimientos WHERE Operacion='4' AND Fila<@FilaFin AND" & Filtro &
                    " AND Fila>ISNULL((SELECT MAX(Fila) FROM Movimientos WHERE Operacion='3' AND Fila<@FilaFin AND" & Filtro & "),0)", Datos,
                    New SqlParameter("@FilaFin", FilaFin), New SqlParameter("@Terminal", Terminal), New SqlParameter("@Caja", Caja), New SqlParameter("@Cajon", Cajon))
        TicketIni = ExtraeCampo(Datos.Tables(0).Rows(0)(0), "")
        TicketFin = ExtraeCampo(Datos.Tables(0).Rows(0)(1), "")
    End Sub

    ''' <summary>
    ''' Añade a la tabla CabeceraFactura de Datos la cabecera de empresa configurada en
    ''' dlgCabeceraFactura (registro DiscoTPV\CabFactura), si está activa y la serie es visible.
    ''' </summary>
    Public Sub CargarDatosCabecera(ByRef Datos As DataSet, ByVal Visible As Boolean)
        Dim Clave As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RutaRegistro & "CabFactura")
        If Not Visible OrElse Clave Is Nothing OrElse Not CBool(Clave.GetValue("Cabecera", False)) Then Exit Sub
        Dim Logo(0) As Byte
        Dim Ruta As String = CStr(Clave.GetValue("RutaImagen", ""))
        If CBool(Clave.GetValue("Logo", False)) AndAlso IO.File.Exists(Ruta) Then Logo = IO.File.ReadAllBytes(Ruta)
        Datos.Tables("CabeceraFactura").Rows.Add(Logo, Clave.GetValue("Cabecera1", ""), Clave.GetValue("Cabecera2", ""), Clave.GetValue("Cabecera3", ""),
            Clave.GetValue("Cabecera4", ""), Clave.GetValue("Cabecera5", ""), Clave.GetValue("Cabecera6", ""), Clave.GetValue("Cabecera7", ""), Clave.GetValue("PiePagina", ""))
    End Sub
#End Region

#Region "Campos, números y textos"
    ''' <summary>Valor del campo, Defecto si es nulo; las fechas salen como texto con FormatoFecha.</summary>
    Public Function ExtraeCampo(ByVal Campo As Object, Optional ByVal Defecto As Object = "", Optional ByVal FormatoFecha As String = "dd/MM/yy") As Object
        If Campo Is Nothing OrElse IsDBNull(Campo) Then Return Defecto
        If TypeOf Campo Is Date Then Return Format(Campo, FormatoFecha)
        Return Campo
    End Function

    ''' <summary>Valor del campo tal cual (las fechas conservan la hora), Defecto si es nulo.</summary>
    Public Function ExtraeCampo2(ByVal Campo As Object, Optional ByVal Defecto As Object = "") As Object
        If Campo Is Nothing OrElse IsDBNull(Campo) Then Return Defecto
        Return Campo
    End Function

    ''' <summary>Campo de fecha como Date, Defecto si es nulo.</summary>
    Public Function ExtraeCampo3(ByVal Campo As Object, Optional ByVal Defecto As Object = "") As Object
        If Campo Is Nothing OrElse IsDBNull(Campo) Then Return Defecto
        Return CDate(Campo)
    End Function

    ''' <summary>
    ''' Número escrito como en España ("1.234,56", "-3", "12,50 €"); Defecto si el texto no es un
    ''' número. Con Decimales >= 0 se redondea a esos decimales.
    ''' </summary>
    Public Function TextoNumerico(ByVal Texto As Object, Optional ByVal Defecto As Object = 0, Optional ByVal Decimales As Integer = -1) As Double
        Dim Valor As Double
        If Texto Is Nothing OrElse IsDBNull(Texto) OrElse Not Double.TryParse(Trim(CStr(Texto)), NumberStyles.Currency, CultureInfo.CurrentCulture, Valor) Then Valor = CDbl(Defecto)
        If Decimales >= 0 Then Valor = Math.Round(Valor, Decimales, MidpointRounding.AwayFromZero)
        Return Valor
    End Function

    ''' <summary>Como Val, pero leyendo la coma decimal (y los puntos de millar) del español.</summary>
    Public Function Val2(ByVal Valor As Object) As Double
        Return Val(Replace(Replace(CStr(Valor), ".", ""), ",", "."))
    End Function

    Public Function Coma(ByVal Texto As String) As Double
        Return Val2(Texto)
    End Function

    ''' <summary>Valor alineado a la derecha en Longitud caracteres, rellenando por la izquierda con Caracter.</summary>
    Public Function RellenaCar(ByVal Valor As Object, ByVal Longitud As Integer, Optional ByVal Caracter As String = " ") As String
        Return CStr(Valor).PadLeft(Longitud, CChar(Caracter))
    End Function

    ''' <summary>Valor alineado a la izquierda en Longitud caracteres, rellenando por la derecha con Caracter.</summary>
    Public Function RellenaCar2(ByVal Valor As Object, ByVal Longitud As Integer, Optional ByVal Caracter As String = " ") As String
        Return CStr(Valor).PadRight(Longitud, CChar(Caracter))
    End Function

    ''' <summary>Código con ceros a la izquierda: Rellena(7, 3) = "007".</summary>
    Public Function Rellena(ByVal Valor As Object, ByVal Longitud As Integer) As String
        Return RellenaCar(Valor, Longitud, "0")
    End Function

    ''' <summary>Quita tildes, diéresis y virgulillas (á→a, ü→u, ñ→n) para impresoras y visores.</summary>
    Public Function QuitarAcentos(ByVal Texto As String) As String
        Dim Resultado As New System.Text.StringBuilder
        For Each Letra As Char In Texto.Normalize(System.Text.NormalizationForm.FormD)
            If CharUnicodeInfo.GetUnicodeCategory(Letra) <> UnicodeCategory.NonSpacingMark Then Resultado.Append(Letra)
        Next
        Return Resultado.ToString.Normalize(System.Text.NormalizationForm.FormC)
    End Function

    ''' <summary>Caracteres de Texto que están en Permitidos, desde la posición Inicio y Longitud caracteres (-1 = todos).</summary>
    Public Function PermitirCaracteres(ByVal Texto As String, ByVal Permitidos As String, ByVal Inicio As Integer, ByVal Longitud As Integer) As String
        Dim Resultado As String = ""
        For Each Letra As Char In Texto
            If Permitidos.IndexOf(Letra) >= 0 Then Resultado &= Letra
        Next
        If Longitud < 0 Then Return Mid(Resultado, Inicio)
        Return Mid(Resultado, Inicio, Longitud)
    End Function

    ''' <summary>Código de dos cifras 00-25 como una letra A-Z.</summary>
    Public Function CodificaNumALetras(ByVal Numero As String) As String
        Return ChrW(AscW("A"c) + CInt(Numero))
    End Function

    ''' <summary>Siguiente código de letras: AA→AB, AZ→BA, ZZ→AAA.</summary>
    Public Function CodificaLetras(ByVal Codigo As String) As String
        Dim Letras() As Char = UCase(Codigo).ToCharArray
        For i As Integer = Letras.Length - 1 To 0 Step -1
            If Letras(i) < "Z"c Then
                Letras(i) = ChrW(AscW(Letras(i)) + 1)
                Return New String(Letras)
            End If
            Letras(i) = "A"c
        Next
        Return "A" & New String(Letras)
    End Function

    ''' <summary>Importe en letras: 1234,56 → "mil doscientos treinta y cuatro euros con cincuenta y seis céntimos".</summary>
    Public Function Moneda_A_Letras(ByVal Importe As Object) As String
        Dim Valor As Decimal = Math.Round(Math.Abs(CDec(Importe)), 2)
        Dim Euros As Long = Decimal.Truncate(Valor)
        Dim Centimos As Integer = (Valor - Euros) * 100
        Moneda_A_Letras = Apocope(NumeroALetras(Euros)) & IIf(Euros = 1, " euro", " euros")
        If Centimos > 0 Then Moneda_A_Letras &= " con " & Apocope(NumeroALetras(Centimos)) & IIf(Centimos = 1, " céntimo", " céntimos")
    End Function

    Private Function NumeroALetras(ByVal N As Long) As String
        Dim Unidades() As String = {"cero", "uno", "dos", "tres", "cuatro", "cinco", "seis", "siete", "ocho", "nueve", "diez",
            "once", "doce", "trece", "catorce", "quince", "dieciséis", "diecisiete", "dieciocho", "diecinueve", "veinte",
            "veintiuno", "veintidós", "veintitrés", "veinticuatro", "veinticinco", "veintiséis", "veintisiete", "veintiocho", "veintinueve"}
        Dim Decenas() As String = {"", "", "", "treinta", "cuarenta", "cincuenta", "sesenta", "setenta", "ochenta", "noventa"}
        Dim Centenas() As String = {"", "ciento", "doscientos", "trescientos", "cuatrocientos", "quinientos", "seiscientos", "setecientos", "ochocientos", "novecientos"}
        Select Case N
            Case Is < 30 : Return Unidades(N)
            Case Is < 100 : Return Decenas(N \ 10) & IIf(N Mod 10 > 0, " y " & Unidades(N Mod 10), "")
            Case 100 : Return "cien"
            Case Is < 1000 : Return Centenas(N \ 100) & IIf(N Mod 100 > 0, " " & NumeroALetras(N Mod 100), "")
            Case Is < 1000000 : Return IIf(N \ 1000 = 1, "mil", Apocope(NumeroALetras(N \ 1000)) & " mil") & IIf(N Mod 1000 > 0, " " & NumeroALetras(N Mod 1000), "")
            Case Else : Return IIf(N \ 1000000 = 1, "un millón", Apocope(NumeroALetras(N \ 1000000)) & " millones") & IIf(N Mod 1000000 > 0, " " & NumeroALetras(N Mod 1000000), "")
        End Select
    End Function

    'Delante de un nombre "uno" pasa a "un" (veintiún euros, treinta y un mil).
    Private Function Apocope(ByVal Texto As String) As String
        If Texto.EndsWith("veintiuno") Then Return Texto.Substring(0, Texto.Length - 3) & "ún"
        If Texto.EndsWith("uno") Then Return Texto.Substring(0, Texto.Length - 1)
        Return Texto
    End Function
#End Region

#Region "Documentos y cuentas"
    ''' <summary>
    ''' Comprueba un NIF (8 cifras y letra), NIE (X/Y/Z, K/L/M, 7 cifras y letra) o CIF (letra, 7
    ''' cifras y dígito o letra de control). Si no es correcto, Leyenda dice por qué.
    ''' </summary>
    Public Function ComprobarDocumento(ByVal Documento As String, ByRef Leyenda As String) As Boolean
        Const LetrasNIF As String = "TRWAGMYFPDXBNJZSQVHLCKE"
        Dim Doc As String = UCase(Replace(Replace(Replace(Trim(Documento), "-", ""), " ", ""), ".", ""))
        Leyenda = ""
        If Doc Like "########[A-Z]" Then
            If Mid(LetrasNIF, CLng(Left(Doc, 8)) Mod 23 + 1, 1) = Right(Doc, 1) Then Return True
            Leyenda = "La letra del NIF no es correcta"
        ElseIf Doc Like "[XYZKLM]#######[A-Z]" Then
            If Mid(LetrasNIF, CLng(Math.Max(InStr("XYZ", Left(Doc, 1)) - 1, 0) & Mid(Doc, 2, 7)) Mod 23 + 1, 1) = Right(Doc, 1) Then Return True
            Leyenda = "La letra del NIE no es correcta"
        ElseIf Doc Like "[ABCDEFGHJNPQRSUVW]#######[0-9A-J]" Then
            Dim Suma As Integer = 0
            For i As Integer = 2 To 8
                Dim Cifra As Integer = CInt(Mid(Doc, i, 1))
                If i Mod 2 = 0 Then Cifra = (Cifra * 2) \ 10 + (Cifra * 2) Mod 10
                Suma += Cifra
            Next
            Dim Control As Integer = (10 - Suma Mod 10) Mod 10
            If Right(Doc, 1) = CStr(Control) OrElse Right(Doc, 1) = Mid("JABCDEFGHI", Control + 1, 1) Then Return True
            Leyenda = "El dígito de control del CIF no es correcto"
        Else
            Leyenda = "El documento no tiene el formato de un NIF, NIE o CIF"
        End If
        Return False
    End Function

    Public Function ComprobarCIFNIF(ByVal Documento As String) As Boolean
        Return ComprobarDocumento(Documento, "")
    End Function

    ''' <summary>Comprueba los dos dígitos de control de una cuenta bancaria (entidad, oficina, DC, cuenta).</summary>
    Public Function CalcularCuentaCorrecta(ByVal Entidad As String, ByVal Oficina As String, ByVal DC As String, ByVal Cuenta As String) As Boolean
        If Not (Entidad & Oficina Like "########" And DC Like "##" And Cuenta Like "##########") Then Return False
        Return DC = DigitoControl("00" & Entidad & Oficina) & DigitoControl(Cuenta)
    End Function

    Private Function DigitoControl(ByVal Numero As String) As String
        Dim Pesos() As Integer = {1, 2, 4, 8, 5, 10, 9, 7, 3, 6}
        Dim Suma As Integer = 0
        For i As Integer = 0 To 9
            Suma += CInt(Numero.Substring(i, 1)) * Pesos(i)
        Next
        Dim Digito As Integer = 11 - Suma Mod 11
        Return CStr(IIf(Digito = 11, 0, IIf(Digito = 10, 1, Digito)))
    End Function
#End Region

#Region "Controles"
    ''' <summary>Pone el foco en el control y selecciona su texto.</summary>
    Public Sub SetFocus2(ByVal Elemento As Object)
        If TypeOf Elemento Is Control Then CType(Elemento, Control).Focus()
        If TypeOf Elemento Is TextBoxBase Then CType(Elemento, TextBoxBase).SelectAll()
        If TypeOf Elemento Is ComboBox Then CType(Elemento, ComboBox).SelectAll()
    End Sub

    ''' <summary>Pasa al siguiente control del formulario, como el tabulador.</summary>
    Public Sub SendEnter(ByVal Formulario As Form)
        Formulario.SelectNextControl(Formulario.ActiveControl, True, True, True, True)
    End Sub

    ''' <summary>Desde KeyPress: la tecla Intro pasa al siguiente control.</summary>
    Public Sub Tabular(ByVal KeyAscii As Integer)
        If KeyAscii = 13 Then SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>Búsqueda en el combo mientras se escribe: completa con el primer elemento que empieza por el texto.</summary>
    Public Sub BuscaCombo(ByVal Combo As ComboBox)
        Dim Texto As String = Combo.Text
        Dim Indice As Integer = Combo.FindString(Texto)
        If Texto = "" OrElse Indice < 0 Then Exit Sub
        Combo.SelectedIndex = Indice
        Combo.SelectionStart = Len(Texto)
        Combo.SelectionLength = Len(Combo.Text) - Len(Texto)
    End Sub

    ''' <summary>
    ''' Deja en el control (desde su TextChanged) solo lo que admite su código:
    ''' 1 cifras; 5 número con decimales; 6 número con decimales y signo; 7 entero con signo;
    ''' 55 texto libre; 56 código en mayúsculas; 57 letras y cifras en mayúsculas.
    ''' En los números la coma es el separador decimal (un punto sin coma se toma como coma) y
    ''' los puntos de millar se quitan.
    ''' </summary>
    Public Sub FormatoTextBox(ByVal Control As Object, ByVal Tipo As Integer)
        If Tipo = 55 Then Exit Sub
        Dim Texto As String = Control.Text
        Dim Nuevo As String = ""
        Dim Posicion As Integer = -1
        If TypeOf Control Is TextBoxBase OrElse TypeOf Control Is ComboBox Then Posicion = Control.SelectionStart
        Dim PosicionNueva As Integer = Posicion
        If (Tipo = 5 OrElse Tipo = 6) AndAlso Texto.IndexOf(","c) < 0 Then Texto = Texto.Replace("."c, ","c)
        For i As Integer = 0 To Texto.Length - 1
            Dim Letra As Char = Texto(i)
            Dim Vale As Boolean
            Select Case Tipo
                Case 1 : Vale = Char.IsDigit(Letra)
                Case 5, 6, 7
                    Vale = Char.IsDigit(Letra) OrElse (Letra = ","c AndAlso Tipo <> 7 AndAlso Nuevo.IndexOf(","c) < 0) OrElse (Letra = "-"c AndAlso Tipo <> 5 AndAlso Nuevo = "")
                Case 56 : Letra = Char.ToUpper(Letra) : Vale = True
                Case 57 : Letra = Char.ToUpper(Letra) : Vale = Char.IsLetterOrDigit(Letra)
                Case Else : Vale = True
            End Select
            If Vale Then
                Nuevo &= Letra
            ElseIf i < Posicion Then
                PosicionNueva -= 1
            End If
        Next
        If Nuevo = Control.Text Then Exit Sub
        Control.Text = Nuevo
        If Posicion >= 0 Then Control.SelectionStart = Math.Max(PosicionNueva, 0)
    End Sub

    ''' <summary>Ordena la lista por la columna pulsada; pulsar otra vez la misma invierte el orden.</summary>
    Public Sub OrdenarListView(ByVal Columna As Integer, ByVal Lista As ListView, ByVal Orden As ListViewColumnSorter)
        'SortOrder de Windows.Forms: System.Data.SqlClient tiene otro con el mismo nombre.
        If Columna = Orden.SortColumn Then
            Orden.Order = IIf(Orden.Order = Windows.Forms.SortOrder.Ascending, Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
        Else
            Orden.SortColumn = Columna
            Orden.Order = Windows.Forms.SortOrder.Ascending
        End If
        Lista.Sort()
    End Sub

    ''' <summary>Una fila de la lista por fila de la tabla, con el número de fila en la primera columna.</summary>
    Public Sub ListaData(ByVal Datos As DataSet, ByVal Lista As ListView, Optional ByVal Tabla As Integer = 0, Optional ByVal Acumular As Boolean = False)
        RellenaLista(Datos, Lista, Tabla, Acumular, True, "dd/MM/yy")
    End Sub

    ''' <summary>Como ListaData, con la hora en las fechas.</summary>
    Public Sub ListaData2(ByVal Datos As DataSet, ByVal Lista As ListView, Optional ByVal Tabla As Integer = 0, Optional ByVal Acumular As Boolean = False)
        RellenaLista(Datos, Lista, Tabla, Acumular, True, "dd/MM/yy HH:mm:ss")
    End Sub

    ''' <summary>Sin columna de número: la primera columna de la tabla es el texto de cada fila.</summary>
    Public Sub ListaData3(ByVal Datos As DataSet, ByVal Lista As ListView, Optional ByVal Tabla As Integer = 0, Optional ByVal Acumular As Boolean = False)
        RellenaLista(Datos, Lista, Tabla, Acumular, False, "dd/MM/yy")
    End Sub

    Public Sub ListaDataSinNum(ByVal Datos As DataSet, ByVal Lista As ListView, Optional ByVal Tabla As Integer = 0, Optional ByVal Acumular As Boolean = False)
        RellenaLista(Datos, Lista, Tabla, Acumular, False, "dd/MM/yy")
    End Sub

    ''' <summary>Como ListaDataSinNum, con la hora en las fechas.</summary>
    Public Sub ListaDataSinNum2(ByVal Datos As DataSet, ByVal Lista As ListView, Optional ByVal Tabla As Integer = 0, Optional ByVal Acumular As Boolean = False)
        RellenaLista(Datos, Lista, Tabla, Acumular, False, "dd/MM/yy HH:mm:ss")
    End Sub

    Private Sub RellenaLista(ByVal Datos As DataSet, ByVal Lista As ListView, ByVal Tabla As Integer, ByVal Acumular As Boolean, ByVal Numerar As Boolean, ByVal FormatoFecha As String)
        If Not Acumular Then Lista.Items.Clear()
        For Each Fila As DataRow In Datos.Tables(Tabla).Rows
            Dim Item As New ListViewItem(CStr(Lista.Items.Count + 1))
            For Each Valor As Object In Fila.ItemArray
                Item.SubItems.Add(CStr(ExtraeCampo(Valor, "", FormatoFecha)))
            Next
            If Not Numerar Then Item.SubItems.RemoveAt(0)
            Lista.Items.Add(Item)
        Next
    End Sub

    ''' <summary>Rejilla con los nombres de columna en la fila 0 y los datos desde la fila 1, columna 1.</summary>
    Public Sub TablaData(ByVal Datos As DataSet, ByVal Grid As AxMSFlexGridLib.AxMSFlexGrid, Optional ByVal Tabla As Integer = 0)
        Dim T As DataTable = Datos.Tables(Tabla)
        Grid.Rows = T.Rows.Count + 1
        Grid.Cols = T.Columns.Count + 1
        For c As Integer = 0 To T.Columns.Count - 1
            Grid.TextMatrix(0, c + 1) = T.Columns(c).ColumnName
            For r As Integer = 0 To T.Rows.Count - 1
                Grid.TextMatrix(r + 1, c + 1) = CStr(ExtraeCampo(T.Rows(r)(c), ""))
            Next
        Next
    End Sub

    ''' <summary>Si el control está vacío avisa de que hay que introducir Descripcion y devuelve True.</summary>
    Public Function EnBlanco(ByVal Control As Control, ByVal Descripcion As String) As Boolean
        If Trim(Control.Text) <> "" Then Return False
        MsgBox("Introduzca " & Descripcion, MsgBoxStyle.Exclamation)
        SetFocus2(Control)
        Return True
    End Function

    ''' <summary>Como EnBlanco, pero el control debe contener un número.</summary>
    Public Function EnBlancoNum(ByVal Control As Control, ByVal Descripcion As String) As Boolean
        If IsNumeric(Control.Text) Then Return False
        MsgBox("Introduzca un valor numérico en " & Descripcion, MsgBoxStyle.Exclamation)
        SetFocus2(Control)
        Return True
    End Function

    ''' <summary>Copia la carpeta Origen (con sus subcarpetas) en Destino; False si no se pudo.</summary>
    Public Function CopiarCarpeta(ByVal Origen As String, ByVal Destino As String) As Boolean
        Try
            IO.Directory.CreateDirectory(Destino)
            For Each Fichero As String In IO.Directory.GetFiles(Origen)
                IO.File.Copy(Fichero, IO.Path.Combine(Destino, IO.Path.GetFileName(Fichero)), True)
            Next
            For Each Carpeta As String In IO.Directory.GetDirectories(Origen)
                If Not CopiarCarpeta(Carpeta, IO.Path.Combine(Destino, IO.Path.GetFileName(Carpeta))) Then Return False
            Next
            Return True
        Catch ex As Exception
            MsgBox("No se ha podido copiar la carpeta " & Origen & ": " & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function
#End Region

#Region "Contabilidad"
    ''' <summary>
    ''' Escribe en Ruta los asientos de los elementos marcados (facturas de proveedor, facturas
    ''' emitidas y tickets o cierres de caja, según los indicadores) y los marca como contabilizados.
    ''' Cada línea es un apunte: Asiento;Fecha;Subcuenta;Concepto;Debe;Haber;Documento.
    ''' Devuelve "" o el error que impidió generar el fichero.
    ''' </summary>
    Public Function Contabilizar(ByVal Gastos As ListView, ByVal Ingresos As ListView, ByVal Tickets As ListView, ByVal Cierres As ListView,
            ByVal Asiento As Integer, ByVal Ruta As String, ByVal TraspasarGastos As Boolean, ByVal TraspasarIngresos As Boolean,
            ByVal TraspasarTickets As Boolean, ByVal SubEmitidas As String, ByVal SubRecibidas As String, ByVal SubTicketE As String,
            ByVal SubTicketT As String, ByVal SubCierres As String, ByVal IvaVentas As DataSet, ByVal TipoContabilidad As String,
            ByVal SerieCierres As String, ByVal TipoIvaCierre As String) As String
        Dim Marcas As New List(Of SqlCommand)
        Dim Datos As DataSet = Nothing
        Try
            Using Fichero As New IO.StreamWriter(Ruta, False, System.Text.Encoding.Default)
                If TraspasarGastos Then
                    For Each Item As ListViewItem In Gastos.CheckedItems
                        Dim Serie As String = Mid(Item.SubItems(1).Text, 1, 1), Codigo As String = Mid(Item.SubItems(1).Text, 2)
                        ConsultaSQL("SELECT FacturasPro.Fecha, FacturasPro.Importe, ISNULL(FacturasPro.CuotaIVA,0), ISNULL(FacturasPro.CuotaRecargo,0), FacturasPro.Total," &
                            " Proveedores.Nombre, Proveedores.SubCuenta, FacturasPro.Proveedor, (SELECT MAX(SubCuenta) FROM TiposIVACompras WHERE Valor=FacturasPro.ValorIva)," &
                            " (SELECT MAX(SubcuentaRecargo) FROM TiposIVACompras WHERE Valor=FacturasPro.ValorIva) FROM FacturasPro LEFT OUTER JOIN Proveedores ON" &
                            " FacturasPro.Proveedor COLLATE Modern_Spanish_CI_AS = Proveedores.NProveedor WHERE FacturasPro.Serie=@Serie AND FacturasPro.Codigo=@Codigo",
                            Datos, New SqlParameter("@Serie", Serie), New SqlParameter("@Codigo", Codigo))
                        For Each F As DataRow In Datos.Tables(0).Rows
                            Dim Concepto As String = "FRA. " & Item.SubItems(1).Text & " " & ExtraeCampo(F(5), "")
                            Dim SubProveedor As String = ExtraeCampo(F(6), "")
                            If SubProveedor = "" Then SubProveedor = SubcuentaTercero("400", ExtraeCampo(F(7), ""))
                            Apunte(Fichero, Asiento, F(0), SubRecibidas, Concepto, ExtraeCampo(F(1), 0), 0, Item.SubItems(1).Text)
                            Apunte(Fichero, Asiento, F(0), ExtraeCampo(F(8), ""), Concepto, F(2), 0, Item.SubItems(1).Text)
                            Apunte(Fichero, Asiento, F(0), ExtraeCampo(F(9), ""), Concepto, F(3), 0, Item.SubItems(1).Text)
                            Apunte(Fichero, Asiento, F(0), SubProveedor, Concepto, 0, ExtraeCampo(F(4), 0), Item.SubItems(1).Text)
                            Asiento += 1
                        Next
                        Marcas.Add(Marca("UPDATE FacturasPro SET Contabilizado=1 WHERE Serie=@Serie AND Codigo=@Codigo", New SqlParameter("@Serie", Serie), New SqlParameter("@Codigo", Codigo)))
                    Next
                End If
                If TraspasarIngresos Then
                    For Each Item As ListViewItem In Ingresos.CheckedItems
                        Dim Codigo As String = Item.SubItems(1).Text
                        ConsultaSQL("SELECT Facturas.Fecha, Facturas.Total, Facturas.Cliente, Clientes.Nombre, Clientes.Codigo FROM Facturas LEFT OUTER JOIN Clientes ON Facturas.Cliente=Clientes.NCliente WHERE Facturas.Codigo=@Codigo",
                            Datos, New SqlParameter("@Codigo", Codigo))
                        For Each F As DataRow In Datos.Tables(0).Rows
                            Dim IvaLineas As DataSet = Nothing
                            ConsultaSQL("SELECT TipoIva, SUM(Total)-SUM(Importe) FROM DetalleFacturas WHERE Codigo=@Codigo GROUP BY TipoIva", IvaLineas, New SqlParameter("@Codigo", Codigo))
                            ApuntesVenta(Fichero, Asiento, F(0), SubcuentaTercero("430", ExtraeCampo(F(2), ""), ExtraeCampo(F(4), "")), SubEmitidas,
                                "FRA. " & Codigo & " " & ExtraeCampo(F(3), ""), ExtraeCampo(F(1), 0), IvaLineas.Tables(0), IvaVentas, Codigo)
                        Next
                        Marcas.Add(Marca("UPDATE Facturas SET Contabilizado=1 WHERE Codigo=@Codigo", New SqlParameter("@Codigo", Codigo)))
                    Next
                End If
                If TraspasarTickets And TipoContabilidad = "T" Then
                    For Each Item As ListViewItem In Tickets.CheckedItems
                        Dim NTicket As String = Item.SubItems(1).Text
                        ConsultaSQL("SELECT Fecha_Hora, Total, Pago FROM CabTicket WHERE NTicket=@NTicket", Datos, New SqlParameter("@NTicket", NTicket))
                        For Each F As DataRow In Datos.Tables(0).Rows
                            Dim IvaLineas As DataSet = Nothing
                            ConsultaSQL("SELECT ValorIva, SUM(CuotaIva*Cantidad) FROM Tickets WHERE NTicket=@NTicket GROUP BY ValorIva", IvaLineas, New SqlParameter("@NTicket", NTicket))
                            ApuntesVenta(Fichero, Asiento, F(0), IIf(CStr(ExtraeCampo(F(2), "1")) = "2", SubTicketT, SubTicketE), SubEmitidas,
                                "TICKET " & NTicket, ExtraeCampo(F(1), 0), IvaLineas.Tables(0), IvaVentas, NTicket)
                        Next
                        Marcas.Add(Marca("UPDATE CabTicket SET Contabilizado=1 WHERE NTicket=@NTicket", New SqlParameter("@NTicket", NTicket)))
                    Next
                End If
                If TraspasarTickets And TipoContabilidad = "C" Then
                    Dim Tipo() As DataRow = IvaVentas.Tables("IvaVentas").Select("Descripcion='" & SQLstr(TipoIvaCierre) & "'")
                    For Each Item As ListViewItem In Cierres.CheckedItems
                        Dim Total As Double = TextoNumerico(Item.SubItems(7).Text)
                        Dim IvaCierre As New DataTable
                        IvaCierre.Columns.Add() : IvaCierre.Columns.Add()
                        If Tipo.Length > 0 Then IvaCierre.Rows.Add(Tipo(0)("Valor"), Math.Round(Total - Total / (1 + TextoNumerico(Tipo(0)("Valor")) / 100), 2))
                        ApuntesVenta(Fichero, Asiento, CDate(Item.SubItems(2).Text), SubCierres, SubEmitidas,
                            "CIERRE " & SerieCierres & " " & Item.SubItems(1).Text, Total, IvaCierre, IvaVentas, Item.SubItems(1).Text)
                        Marcas.Add(Marca("UPDATE Movimientos SET Contabilizado=1 WHERE Fila=@Fila", New SqlParameter("@Fila", Item.SubItems(1).Text)))
                    Next
                End If
            End Using
            Conexion.Open()
            Try
                For Each Comando As SqlCommand In Marcas
                    Comando.ExecuteNonQuery()
                Next
            Finally
                Conexion.Close()
            End Try
            Return ""
        Catch ex As Exception
            Return ex.Message & " "
        End Try
    End Function

    'Venta: el cobro (Debe) contra el IVA de cada tipo (Haber, subcuenta de IvaVentas) y el resto a ingresos.
    Private Sub ApuntesVenta(ByVal Fichero As IO.StreamWriter, ByRef Asiento As Integer, ByVal Fecha As Object, ByVal SubCobro As String, ByVal SubIngresos As String,
            ByVal Concepto As String, ByVal Total As Double, ByVal Iva As DataTable, ByVal IvaVentas As DataSet, ByVal Documento As String)
        Dim Base As Double = Total
        Apunte(Fichero, Asiento, Fecha, SubCobro, Concepto, Total, 0, Documento)
        For Each Tipo As DataRow In Iva.Rows
            Dim Cuota As Double = Math.Round(TextoNumerico(ExtraeCampo(Tipo(1), 0)), 2)
            Dim SubIva As String = ""
            For Each Fila As DataRow In IvaVentas.Tables("IvaVentas").Rows
                If TextoNumerico(ExtraeCampo(Fila("Valor"), 0)) = TextoNumerico(ExtraeCampo(Tipo(0), 0)) Then SubIva = ExtraeCampo(Fila("Subcuenta"), "")
            Next
            Apunte(Fichero, Asiento, Fecha, SubIva, Concepto, 0, Cuota, Documento)
            Base -= Cuota
        Next
        Apunte(Fichero, Asiento, Fecha, SubIngresos, Concepto, 0, Math.Round(Base, 2), Documento)
        Asiento += 1
    End Sub

    Private Sub Apunte(ByVal Fichero As IO.StreamWriter, ByVal Asiento As Integer, ByVal Fecha As Object, ByVal Subcuenta As String, ByVal Concepto As String,
            ByVal Debe As Double, ByVal Haber As Double, ByVal Documento As String)
        If Debe = 0 And Haber = 0 Then Exit Sub
        Fichero.WriteLine(Asiento & ";" & Format(CDate(Fecha), "dd/MM/yyyy") & ";" & Subcuenta & ";" & Replace(Concepto, ";", ",") & ";" &
            Format(Debe, "0.00") & ";" & Format(Haber, "0.00") & ";" & Documento)
    End Sub

    Private Function Marca(ByVal SQL As String, ByVal ParamArray Parametros() As SqlParameter) As SqlCommand
        Marca = New SqlCommand(SQL, Conexion)
        Marca.Parameters.AddRange(Parametros)
    End Function

    'Subcuenta de un cliente (430) o proveedor (400): la suya propia si la tiene; si no, el grupo y su número en DigitosSubCuenta dígitos.
    Private Function SubcuentaTercero(ByVal Grupo As String, ByVal Numero As String, Optional ByVal Propia As String = "") As String
        If Propia <> "" Then Return Propia
        Return Grupo & Right(RellenaCar(Numero, DigitosSubCuenta - Len(Grupo), "0"), DigitosSubCuenta - Len(Grupo))
    End Function

    ''' <summary>
    ''' Escribe en Ruta las subcuentas de los clientes de las facturas marcadas, una línea por cliente:
    ''' Subcuenta;Nombre;CIF;Direccion;CPostal;Poblacion;Provincia.
    ''' </summary>
    Public Sub GenerarSubcuentas(ByVal Lista As ListView, ByVal Ruta As String)
        Dim Escritas As New List(Of String)
        Dim Datos As DataSet = Nothing
        Using Fichero As New IO.StreamWriter(Ruta, False, System.Text.Encoding.Default)
            For Each Item As ListViewItem In Lista.CheckedItems
                ConsultaSQL("SELECT Clientes.NCliente, Clientes.Nombre, Clientes.CIF, Clientes.Direccion, Clientes.CPostal, Clientes.Poblacion, Clientes.Provincia, Clientes.Codigo" &
                    " FROM Facturas INNER JOIN Clientes ON Facturas.Cliente=Clientes.NCliente WHERE Facturas.Codigo=@Codigo", Datos, New SqlParameter("@Codigo", Item.SubItems(1).Text))
                For Each F As DataRow In Datos.Tables(0).Rows
                    Dim Subcuenta As String = SubcuentaTercero("430", ExtraeCampo(F(0), ""), ExtraeCampo(F(7), ""))
                    If Escritas.Contains(Subcuenta) Then Continue For
                    Escritas.Add(Subcuenta)
                    Dim Campos As New List(Of String)
                    Campos.Add(Subcuenta)
                    For c As Integer = 1 To 6
                        Campos.Add(Replace(CStr(ExtraeCampo(F(c), "")), ";", ","))
                    Next
                    Fichero.WriteLine(String.Join(";", Campos.ToArray))
                Next
            Next
        End Using
    End Sub
#End Region

End Module

Namespace Propiedades
    'dlgComTerminales.LeerTerminal.vb nombra la base de datos como Propiedades.Comun.DataBaseTPV.
    Friend Class Comun
        Public Shared ReadOnly Property DataBaseTPV() As String
            Get
                Return Global.TPV.Comun.DataBaseTPV
            End Get
        End Property
    End Class
End Namespace
