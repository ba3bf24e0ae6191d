' Shared declarations for the point-of-sale program: connection settings, global session state,
' record structures for articles, labels, tickets, printers and sales, and a few helpers.
' RawPrinterHelper sends raw bytes straight to a Windows spooler queue; both the file and string
' variants end in SendBytesToPrinter, which opens the printer, starts a document and page, writes,
' and closes each stage in reverse order. Movimientos turns one cash or sale event into an INSERT
' on the movimientos table, reading CodigoTerminal, CodigoCajon and CajaActual from module state,
' so those must be set first. CambiarEstilo walks a control tree and switches supported controls
' to the system flat style.
Imports System.Management
Imports System.Runtime.InteropServices

Module Comun
    Public Const RutaRegistro As String = "SOFTWARE\\Microsoft\\DiscoTPV\\"
    Public Const CrearWEBTPV As Boolean = False
    Public Const LectorPDA As Boolean = False 'el lector externo del codigo de barras NO me seran necesario para interpretar tags inteligentes
    'Variables de control,mantenimiento,separadores...

    Public Class RawPrinterHelper
        ''' <summary>
        ''' These are winspool.Drv entry points declared with Unicode marshalling, so the W variants
        ''' receive UTF-16 strings; every handle they use comes from OpenPrinter.
        ''' </summary>
        Declare Unicode Function OpenPrinter Lib "winspool.Drv" Alias "OpenPrinterW" (ByVal src As String, ByRef hPrinter As IntPtr, ByVal pd As Long) As Boolean
        Declare Unicode Function ClosePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function StartDocPrinter Lib "winspool.Drv" Alias "StartDocPrinterW" (ByVal hPrinter As IntPtr, ByVal level As Int32, ByRef pDI As DOCINFOW) As Boolean
        Declare Unicode Function EndDocPrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function StartPagePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function EndPagePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function WritePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Int32, ByRef dwWritten As Int32) As Boolean
        'error
        Declare Unicode Function GetLastError Lib "kernel32.dll" () As Integer

        ''' <summary>
        ''' Sequential Unicode layout with three LPWStr fields matches the level-1 document-info
        ''' block that StartDocPrinter expects when called with level 1.
        ''' </summary>
        <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Unicode)> _
        Public Structure DOCINFOW
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> Public pDocName As String
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> Public pOutputFile As String
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> Public pDataType As String
        End Structure


        ''' <summary>
        ''' Returns True only when WritePrinter reports success; a failure to open the printer,
        ''' start the document or start the page leaves the result False without writing anything.
        ''' </summary>
        Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr, ByVal dwCount As Int32) As Boolean

            Dim hPrinter As New IntPtr, di As New DOCINFOW         'objetos para imprimir
            Dim dwError As Integer                  'codigo de error
            Dim dwWritten As Integer                'bytes enviados
            Dim bSuccess As Boolean                 'valor de vuelta: exito?

            ' The RAW data type makes the spooler pass the bytes to the printer unchanged, so
            ' printer control codes in the buffer reach the device as they are; pOutputFile is
            ' left unset, so the job goes to the printer's port rather than to a file.
            di.pDocName = "My Visual Basic .NET RAW Document"
            di.pDataType = "RAW"

            bSuccess = False
            ' Each stage is closed only if it was opened, in reverse order (page, document,
            ' printer), so a partial failure still releases what was acquired.
            If OpenPrinter(szPrinterName, hPrinter, 0) Then
                If StartDocPrinter(hPrinter, 1, di) Then
                    If StartPagePrinter(hPrinter) Then
                        'escribir los bytes al trabajo de impresion!
                        bSuccess = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                        EndPagePrinter(hPrinter)
                    End If
                    EndDocPrinter(hPrinter)
                End If
                ClosePrinter(hPrinter)
            End If
            'si algo sucede durante la impresion comprobar el error
            If bSuccess = False Then
                ' The error code is read right after the failing spooler calls, before other API
                ' calls can overwrite it, but it is not returned to the caller.
                dwError = GetLastError()
            End If
            Return bSuccess
        End Function

        ''' <summary>
        ''' Reads the whole file into memory, copies it into an unmanaged buffer and sends it in one
        ''' job; FileMode.Open throws if the file does not exist.
        ''' </summary>
        Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String) As Boolean

            Dim fs As New IO.FileStream(szFileName, IO.FileMode.Open)
            Dim br As New IO.BinaryReader(fs)   'queremos leer bytes
            Dim bytes(fs.Length) As Byte        'aqui es donde almacenaremos los bytes leidos
            Dim bSuccess As Boolean                 'valor de vuelta

            'leer bytes  desde el FileStream (convertirlo a Bytes. es como un cast)
            bytes = br.ReadBytes(fs.Length)
            Dim pUnmanagedBytes As IntPtr
            ' The unmanaged buffer is sized to the file length and freed right after sending, so
            ' the pointer must not be kept beyond this call.
            pUnmanagedBytes = Marshal.AllocCoTaskMem(fs.Length) 'asignar un  buffer sin administrar del tamaño de  la impresion 
            Marshal.Copy(bytes, 0, pUnmanagedBytes, fs.Length) 'Copiar la estructura administrada de byte en una matriz de entero sin administrar

            bSuccess = SendBytesToPrinter(szPrinterName, pUnmanagedBytes, fs.Length) 'enviar bytes a la impresora
            Marshal.FreeCoTaskMem(pUnmanagedBytes)  'liberar bytes no manejados
            fs.Close()
            Return bSuccess
        End Function

        ''' <summary>
        ''' The function declares no return type and has no Return, so callers get Nothing and the
        ''' result of SendBytesToPrinter is discarded.
        ''' </summary>
        Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String)

            Dim pBytes As IntPtr
            Dim dwCount As Int32
            ' The character count equals the byte count only because code page 1252 encodes each
            ' character as one byte; for example "Total 5€" is 8 characters and 8 bytes, with €
            ' becoming 0x80.
            dwCount = szString.Length()                         'Encontrar el numero de bytes
            pBytes = Marshal.AllocCoTaskMem(dwCount)    'asignar los bytes no manejados del tamaño apropiado
            ' Characters that code page 1252 cannot represent are replaced during encoding, so the
            ' byte count stays equal to the character count.
            Marshal.Copy(Text.Encoding.GetEncoding(1252).GetBytes(szString), 0, pBytes, dwCount) 'un byte ANSI por caracter, como Chr (Mono pasaría UTF-8)
            SendBytesToPrinter(szPrinterName, pBytes, dwCount)  'enviar bytes a la impresora
            Marshal.FreeCoTaskMem(pBytes)
        End Function
    End Class

    'Declaracion de estructuras para las formas.
    Public Structure Com 'Composicion de menus
        ''' <summary>
        ''' Composite-menu line; prices and quantities are kept as text, so callers convert them
        ''' before doing arithmetic.
        ''' </summary>
        Dim CodArticulo As String
        Dim Nombre As String
        Dim Talla As String
        Dim Coste As String
        Dim BaseImp As String
        Dim Total As String
        Dim Cantidad As String
    End Structure
    ''' <summary>
    ''' Article search result; UsarPeso and UsarPrecios are the only non-text fields and select
    ''' weight-based or price-code-based handling.
    ''' </summary>
    Public Structure Com1 'Estructura para buscar articulos.
        Dim CodArticulo As String
        Dim Nombre As String
        Dim Descripcion As String
        Dim GrupoTallas As String
        Dim Talla As String
        Dim Familia As String
        Dim Marca As String
        Dim CodBarras As String
        Dim CodPropio As String
        Dim UsarPeso As Boolean
        Dim CodPrecio As String
        Dim UsarPrecios As Boolean
    End Structure
    ''' <summary>
    ''' Label record; every price, tax rate and weight is stored as a string, ready to be placed on
    ''' a label.
    ''' </summary>
    Public Structure Etiq 'Datos para las etiquetas.
        Dim CodArticulo As String
        Dim Familia As String
        Dim Marca As String
        Dim Nombre As String
        Dim Descripcion As String
        Dim RefFab As String
        Dim CodPropio As String
        Dim CosteSinIva As String
        Dim CosteIvaInc As String
        Dim TipoIvaCompra As String
        Dim BeneficioPor As String
        Dim Beneficio As String
        Dim PrecioSinIva As String
        Dim PVP As String
        Dim TipoIvaVenta As String
        Dim PVP1 As String
        Dim PVP2 As String
        Dim PVP3 As String
        Dim GrupoTallas As String
        Dim NomGrupoTallas As String
        Dim Talla As String
        Dim DescTalla As String
        Dim CodBarras As String
        Dim CodBarrasBar As String
        Dim CodPropioBarras As String
        Dim RutaEtiq As String
        Dim TipoEtiq As String
        Dim Peso As String
        Dim Observaciones As String
    End Structure
    ''' <summary>
    ''' Address fields for return labels sent to customers.
    ''' </summary>
    Public Structure EtiqDevolucion 'Datos para las etiquetas de devolución (mailing de clientes).
        Dim RazonSocial As String
        Dim Direccion As String
        Dim CPostal As String
        Dim Poblacion As String
        Dim Provincia As String
        Dim NAutorizacion As String
    End Structure
    ''' <summary>
    ''' Printer names for each output; PuertoEtiq and IndPuerto describe how the label printer is
    ''' reached.
    ''' </summary>
    Public Structure Impr 'Datos de las impresoras.
        Dim Tickets As String
        Dim Informes As String
        Dim Cocina As String
        Dim ImpresoraEtiq As String
        Dim PuertoEtiq As String
        Dim IndPuerto As Boolean
    End Structure
    ''' <summary>
    ''' Ticket and peripheral settings; the numbered string groups (CabLin, Corta, CodCajon,
    ''' BorrarVisor, DemoVisor) hold line texts or control sequences for the header, cutter, cash
    ''' drawer and customer display.
    ''' </summary>
    Public Structure Tic 'Datos de los tickects.
        Dim VentanaVenta As Boolean
        Dim CabLin1 As String
        Dim CabLin2 As String
        Dim CabLin3 As String
        Dim CabLin4 As String
        Dim CabLin5 As String
        Dim CabLin6 As String
        Dim CabLin7 As String
        Dim Publicidad As String
        Dim Despedida As String
        Dim FechaHora As Boolean
        Dim Vendedor As Boolean
        Dim Cortador As Boolean
        Dim Corta1 As String
        Dim Corta2 As String
        Dim Corta3 As String
        Dim Corta4 As String
        Dim Cajon As Boolean
        Dim CodCajon1 As String
        Dim CodCajon2 As String
        Dim CodCajon3 As String
        Dim CodCajon4 As String
        Dim CodCajon5 As String
        Dim CodCajon6 As String
        Dim CodCajon7 As String
        Dim CodCajon8 As String
        Dim CodCajon9 As String
        Dim CodCajon10 As String
        Dim Ticket As Boolean
        Dim Detallado As Boolean
        Dim Visor As Boolean
        Dim BorrarVisor1 As String
        Dim BorrarVisor2 As String
        Dim BorrarVisor3 As String
        Dim BorrarVisor4 As String
        Dim BorrarVisor5 As String
        Dim BorrarVisor6 As String
        Dim MostrarDemoVisor As Boolean
        Dim DemoVisor1 As String
        Dim DemoVisor2 As String
        Dim DemoVisor3 As String
        Dim DemoVisor4 As String
        Dim DemoVisor5 As String
        Dim DemoVisor6 As String
        Dim Lin1Visor As Boolean
        Dim Lin1VisorA As String
        Dim Lin1VisorB As String
        Dim Lin2Visor As Boolean
        Dim Lin2VisorA As String
        Dim Lin2VisorB As String
        Dim PubliVisor As String
        Dim PuertoVisor As String
        Dim PDA As Boolean
        Dim PuertoPDA As String
        Dim CajaACeroCierre As Boolean
        Dim CambioCierre As Double
        Dim PantallaCambioCierre As Boolean
        Dim LinFin As Integer
        Dim LineaTotal As String
        Dim verImagen As Boolean
        Dim PuntosPorCantidad As Boolean
        Dim MesasGraficas As Boolean

    End Structure
    ''' <summary>
    ''' Result of a sale's payment step; Cobrado and Pendiente are numeric, while the other amounts
    ''' are text.
    ''' </summary>
    Public Structure Ven 'Estructura de los datos de las formas de venta.
        Dim Pago As Byte
        Dim EntregaEfectivo As String
        Dim EntregaTarjeta As String
        Dim Total As String
        Dim TotalPagar As String
        Dim Cambio As String
        Dim Tarjeta As String
        Dim Cliente As String
        Dim NomCliente As String
        Dim NTratamiento As String
        Dim Estado As String
        Dim Cobrado As Double
        Dim Pendiente As Double
        Dim Descuento As String
        Dim TotalDescuento As String
    End Structure
    ''' <summary>
    ''' One entry line with quantity, price, amount, warehouse and size; NoCobrar marks a line that
    ''' is not charged.
    ''' </summary>
    Public Structure ent 'Opciones de configuracion.
        Dim Cantidad As String
        Dim Concepto As String
        Dim Precio As String
        Dim Importe As String
        Dim Articulo As String
        Dim Almacen As String
        Dim GrupoTallas As String
        Dim Talla As String
        Dim NoCobrar As Boolean
        Dim CodPrecio As String
        Dim Impuestos As String
    End Structure
    ''' <summary>
    ''' Global configuration flags; Beneficio holds the default margin used when BeneficioDef is
    ''' set.
    ''' </summary>
    Public Structure Conf 'Opciones de configuracion.
        Dim ActualizarPrecios As Boolean
        Dim IAE As Boolean
        Dim UniNomArt As Boolean
        Dim UniDescArt As Boolean
        Dim UniRefFab As Boolean
        Dim BeneficioDef As Boolean
        Dim Beneficio As Double
        Dim IvaUnico As Boolean
        Dim FicharJornada As Boolean
        Dim FicharCambio As Boolean
        Dim BloqTPVFichador As Integer
        Dim TipoConcepto As Integer
        Dim IntroRefFabEntradas As Boolean
    End Structure

    'Variables de la aplicacion.
    Public NInstanciaAplicacion As Integer
    Public VersionTPV As Short = 3
    Public TipoVersionTPV As Short = 1
    Public VersionDemostrativa As Boolean = False
    Public ProductoQuavoria As String = "02" 'TPV eur=02
    Public ValCantidad As String
    Public CodVendedor As String
    Public NomVendedor As String
    Public CodigoTerminal As String
    Public CodigoCajon As String
    ''' <summary>
    ''' DataBaseTPV matches the initial catalog in Conexion below, so renaming the database means
    ''' changing both.
    ''' </summary>
    Public DataBaseTPV As String = "TPVStandar"
    Public DataBaseTPV2 As String = "TPVStandar2"
    ''' <summary>
    ''' A single shared connection is created when the module loads and fails fast after a
    ''' five-second connect timeout; every user of it shares its open or closed state.
    ''' </summary>
    Public Conexion As New SqlClient.SqlConnection("workstation id=(Local)\Quavoria;data source=(Local)\Quavoria;packet size=4096;user id=sa;pwd=YOUR_PASSWORD;initial catalog=TPVStandar;Connect Timeout=5")
    Public DigitosSubCuenta As Short = 7
    Public AlmacenDefecto As String
    Public TotalVenta As String
    Public SaldoCierre As String
    Public CambioEnCaja As Double
    ''' <summary>
    ''' The format mask and the digit count both describe two decimals, so changing one without the
    ''' other leaves them disagreeing.
    ''' </summary>
    Public DecimVenta As String = "0.00"
    Public DecimCompra As String = "0.00"
    Public DecimVentaDigitos As Integer = 2 'Decimales del TPV cuando vende
    Public DecimCompraDigitos As Integer = 2 'Decimales del TPV cuando compra
    Public ResulVenta As Ven
    ''' <summary>
    ''' Written into the Caja column of every movement that Movimientos records.
    ''' </summary>
    Public CajaActual As String = "T"
    Public BuscaCompuesto As Com
    Public BuscaArticulo As Com1
    ''' <summary>
    ''' Declares one element at index 0, since VB array bounds are upper bounds; callers resize it
    ''' to hold more labels.
    ''' </summary>
    Public BufferEtiq(0) As Etiq
    Public CadenaConexion As String
    Public Aceptar As Boolean
    Public Ticket As Tic
    Public SeriesOcultas As Boolean = True
    Public ImpresorasDef As Impr
    Public rellenarAutoPrecioVenta As Boolean = True
    Public ConfigTPV As Conf
    Public NProveedor_ As String
    Public NombreProveedor As String
    Public Var_Aux1 As String
    Public MDIGestion As frmGestion


    ''' <summary>
    ''' The Ticket and CodVendedor parameters shadow the module globals of the same names, so the
    ''' inserted values come from the arguments (empty by default), not from the session state.
    ''' </summary>
    Public Sub Movimientos(ByVal Fecha As Date, Optional ByVal CdSuceso As String = "", _
      Optional ByVal Ticket As String = "", Optional ByVal Concepto As String = "", _
      Optional ByVal CodVendedor As String = "", Optional ByVal Saldo As Double = 0, _
      Optional ByVal Estado As String = "C", Optional ByVal Cobrado As Double = 0, Optional ByVal Pendiente As Double = 0, _
      Optional ByVal Pago As Integer = 0, Optional ByVal Tarjeta As String = "")
        Dim Consulta As String
        ' Each text value has its single quotes doubled before being placed inside SQL literals;
        ' Str writes numbers with a period as decimal separator regardless of culture and adds a
        ' leading space to non-negative values; the date is written day-first with a 24-hour
        ' clock; Pago is an Integer and is concatenated as it is.
        Consulta = "insert into movimientos (Operacion,Ticket,Concepto,Fecha,CodVendedor,Saldo,CodTerminal,CodCajon,Caja,Estado,Cobrado,Pendiente,Pago,Tarjeta) values('" & Replace(CdSuceso, "'", "''") & "','" & _
          Replace(Ticket, "'", "''") & "','" & Replace(Concepto, "'", "''") & "','" & Format(Fecha, "dd/MM/yyyy HH:mm:ss") & "','" & Replace(CodVendedor, "'", "''") & "','" & Str(Val2(Saldo)) & "','" & _
          Replace(CodigoTerminal, "'", "''") & "','" & Replace(CodigoCajon, "'", "''") & "','" & Replace(CajaActual, "'", "''") & _
          "','" & Replace(Estado, "'", "''") & "','" & Str(Val2(Cobrado)) & "','" & Str(Val2(Pendiente)) & "','" & Pago & "','" & Replace(Tarjeta, "'", "''") & "')"
        ' The outcome of EjecutaSQL is not checked here, so a failed insert does not reach the
        ' caller.
        EjecutaSQL(Consulta, True)
    End Sub

    ''' <summary>
    ''' Recurses through every child control, so calling it once on a form restyles the whole tree.
    ''' </summary>
    Public Sub CambiarEstilo(ByVal tControl As Control)

        ' Matching on the exact type name means subclasses of these controls are not matched and
        ' keep their style.
        Select Case tControl.GetType.Name
            Case "CheckBox"
                CType(tControl, CheckBox).FlatStyle = FlatStyle.System
            Case "RadioButton"
                CType(tControl, RadioButton).FlatStyle = FlatStyle.System
            Case "Button"
                Dim boton As Button
                boton = CType(tControl, Button)
                ' Only plain buttons change: those with no image and the default system control
                ' background; coloured or image buttons keep their style, since the system style
                ' would not draw them.
                If boton.Image Is Nothing And boton.BackColor.Name = Color.FromKnownColor(KnownColor.Control).Name Then
                    boton.FlatStyle = FlatStyle.System
                End If
            Case "GroupBox"
                CType(tControl, GroupBox).FlatStyle = FlatStyle.System
        End Select

        ' The recursion stops at controls without children, and each child is visited once per
        ' call.
        If tControl.Controls.Count > 0 Then
            For Each ctrl As Control In tControl.Controls
                CambiarEstilo(ctrl)
            Next
        End If

    End Sub

End Module
