' Prints product labels on a label printer through the Ezttnt.dll port routines, and queues label
' records for later printing. ImprimirEtiqueta maps the configured port name to a port code and
' checks readiness. It then streams a template file line by line, where lines starting with V bind
' a numbered slot to one article field and every line has its ^Vnn markers replaced before being
' sent. BuscaCaracter finds where the field name starts inside a V line. AñadirEtiq writes into
' the last element of the shared BufferEtiq array and grows it by one per copy.
Option Strict Off
Option Explicit On
Module ImpresionEtiquetas

    Declare Function WritePrivateProfileString Lib "Kernel32" Alias "WritePrivateProfileStringA" (ByVal AppName As String, ByVal KeyName As String, ByVal keydefault As String, ByVal filename As String) As Long
    ''' <summary>
    ''' The port is chosen by a numeric code passed as a string, and isready returning 0 is read as
    ''' the printer not being available.
    ''' </summary>
    Declare Sub openport Lib "Ezttnt.dll" (ByVal no As String)
    Declare Sub sendcommand Lib "Ezttnt.dll" Alias "sendcommand" (ByVal command As String)
    Declare Sub closeport Lib "Ezttnt.dll" ()
    Declare Function isready Lib "Ezttnt.dll" () As Integer


    'rutaetiqueta es un parámetro que me indica la ruta de donde cargaré el señor fichero y
    'codbarras es el codigo de barras que obtendré del código de barras de la base de datos
    Function ImprimirEtiqueta(ByVal CodArticulo As String, ByVal Familia As String, ByVal Marca As String, ByVal Nombre As String, ByVal Descripcion As String, ByVal RefFab As String, ByVal CodPropio As String, ByVal CosteSinIva As String, ByVal CosteIvaInc As String, ByVal TipoIvaCompra As String, ByVal BeneficioPor As String, ByVal Beneficio As String, ByVal PrecioSinIva As String, ByVal PVP As String, ByVal TipoIvaVenta As String, ByVal PVP1 As String, ByVal PVP2 As String, ByVal PVP3 As String, ByVal GrupoTallas As String, ByVal NomGrupoTallas As String, ByVal Talla As String, ByVal DescTalla As String, ByVal RutaEtiqueta As String, ByVal CodBarras As String)

        Dim variable As String
        ' Slots are indexed by the two-digit number on V lines, so template slot numbers must lie
        ' between 00 and 99.
        Dim Lista(0 To 99) As String


        Dim i, j As Integer
        Dim FileNo As Object

        Dim error_Renamed As Object
        Dim Mensaje As Object
        Dim Titulo As String
        Dim Valor As Object
        Dim Matriz As String
        Dim NumMaximo As Integer

        Dim archivo As String

        Dim PuertoEtiq As Object

        ' LPT1 maps to code 0, COM1 to COM4 map to codes 1 to 4, and LPT2 maps to code 5; any
        ' other name opens no port and leaves the outcome to the readiness check.
        PuertoEtiq = Comun.ImpresorasDef.PuertoEtiq


        Select Case PuertoEtiq
            Case "LPT1"
                openport("0")

            Case "COM1"
                openport("1")

            Case "COM2"
                openport("2")

            Case "COM3"
                openport("3")

            Case "COM4"
                openport("4")

            Case "LPT2"
                openport("5")

            Case Else


        End Select

        ' When the printer is not ready the port is closed and the template is never read, so
        ' nothing is printed.
        If isready = 0 Then
            MsgBox("La impresora de etiquetas está apagada o no se han configurado correctamente las comunicaciones", MsgBoxStyle.Information)
            closeport()
            Exit Function
        End If

        Dim objReader As New System.IO.StreamReader(RutaEtiqueta)
        Do
            variable = objReader.ReadLine()

            ' Characters two and three give the slot number, so a line such as V05,10,PVP sets i
            ' to 5 and raises NumMaximo to 6; names that match no case leave the slot empty.
            If Microsoft.VisualBasic.Left(variable, 1) = "V" Then 'si tiene una V es una línea de variable

                'Contabilizo el número de variables que tengo
                i = CInt(Val(Microsoft.VisualBasic.Mid(variable, 2, 2)))
                If NumMaximo < (i + 1) Then
                    NumMaximo = i + 1
                End If


                ' The field name is everything after the second comma, upper-cased so matching
                ' ignores case; for V05,10,PVP the second comma is at 7 and the name read from 8
                ' is PVP.
                Select Case UCase(Microsoft.VisualBasic.Mid(variable, BuscaCaracter(variable, ",", 2) + 1))


                    Case "CODARTICULO"
                        Lista(i) = CodArticulo
                    Case "FAMILIA"
                        Lista(i) = Familia
                    Case "MARCA"
                        Lista(i) = Marca
                    Case "NOMBRE"
                        Lista(i) = Nombre

                    Case "DESCRIPCION"
                        Lista(i) = Descripcion
                    Case "REFFAB"
                        Lista(i) = RefFab
                    Case "CODPROPIO"
                        Lista(i) = CodPropio

                    Case "COSTESINIVA"
                        Lista(i) = CosteSinIva
                    Case "COSTEIVAINC"
                        Lista(i) = CosteIvaInc
                    Case "TIPOIVACOMPRA"
                        Lista(i) = TipoIvaCompra

                    Case "BENEFICIO(%)"
                        Lista(i) = BeneficioPor


                    Case "BENEFICIO"
                        Lista(i) = Beneficio
                    Case "PRECIOSINIVA"
                        Lista(i) = PrecioSinIva
                    Case "TIPOIVAVENTA"
                        Lista(i) = TipoIvaVenta

                    Case "PVP"
                        Lista(i) = PVP
                    Case "PVP1"
                        Lista(i) = PVP1

                    Case "PVP2"
                        Lista(i) = PVP2


                    Case "PVP3"
                        Lista(i) = PVP3
                    Case "GRUPOTALLAS"
                        Lista(i) = GrupoTallas


                    Case "NOMGRUPOTALLAS"
                        Lista(i) = NomGrupoTallas


                    Case "TALLA"
                        Lista(i) = Talla
                    Case "DESCTALLA"
                        Lista(i) = DescTalla


                    Case "CODBARRAS"
                        Lista(i) = CodBarras
                End Select

            End If
            'sustituimos las variables en el texto
            For i = 0 To NumMaximo - 1
                ' Substitution runs on every line, V lines included, but only over slots seen so
                ' far, so a V line must come before any line using its ^Vnn marker; for example
                ' ^V05 becomes the PVP text. The loop reuses i, which is harmless because each V
                ' line sets it again.
                variable = Replace(variable, "^V" & Format(i, "00"), Lista(i))
            Next

            ' At end of file ReadLine returns Nothing, which VB compares as equal to an empty
            ' string, so nothing is sent and the loop condition then ends the reading.
            If variable <> "" Then
                ' Each command goes through QuitarAcentos and is ended with a carriage return.
                sendcommand(QuitarAcentos(variable) & Chr(&HD)) 'imprimimos la línea
            End If

        Loop While Not (variable Is Nothing)
        ' The reader is closed before the port so both are released on the normal path.
        objReader.Close()

        closeport()


    End Function

    ''' <summary>
    ''' Returns the 1-based position of the Posicion-th occurrence of Caracter in Texto, or -1 when
    ''' there are fewer occurrences; with "V05,10,PVP", "," and 2 it returns 7. The scan advances
    ''' one character at a time, so matches of a multi-character Caracter may overlap.
    ''' </summary>
    Function BuscaCaracter(ByVal Texto As String, ByVal Caracter As String, Optional ByVal Posicion As Integer = 1) As Integer
        Dim i, cont As Integer

        BuscaCaracter = -1
        cont = 0

        For i = 1 To Len(Texto)
            If Mid(Texto, i, Len(Caracter)) = Caracter Then
                cont = cont + 1
                If cont = Posicion Then
                    BuscaCaracter = i
                    Exit For
                End If
            End If
        Next i
    End Function

    Sub AñadirEtiq(ByVal Num As Integer, ByVal CodArticulo As String, ByVal Familia As String, ByVal Marca As String, ByVal Nombre As String, ByVal Descripcion As String, ByVal RefFab As String, ByVal CodPropio As String, ByVal CodBarras As String, ByVal CosteSinIva As Double, ByVal CosteIvaInc As Double, ByVal TipoIvaCompra As String, ByVal BeneficioPor As Double, ByVal Beneficio As Double, ByVal PrecioSinIva As Double, ByVal TipoIvaVenta As String, ByVal PVP As Double, ByVal PVP1 As Double, ByVal PVP2 As Double, ByVal PVP3 As Double, ByVal RutaEtiq As String, ByVal TipoEtiq As String, Optional ByVal Peso As Double = 0)

        Dim i As Integer

        ' Each pass fills the last element and then grows the array, so Num copies add Num
        ' identical records and a Num of 0 or less adds none.
        For i = 1 To Num
            BufferEtiq(BufferEtiq.GetLength(0) - 1).CodArticulo = CodArticulo
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Familia = Familia
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Marca = Marca
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Nombre = Nombre
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Descripcion = Descripcion

            BufferEtiq(BufferEtiq.GetLength(0) - 1).RefFab = RefFab
            BufferEtiq(BufferEtiq.GetLength(0) - 1).CodPropio = CodPropio

            ' Cost and price formats are built by appending the shared decimal settings to a
            ' grouped pattern, while the margin percentage always uses two decimals.
            BufferEtiq(BufferEtiq.GetLength(0) - 1).CosteSinIva = Format(CosteSinIva, "###,###,##" & Comun.DecimCompra)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).CosteIvaInc = Format(CosteIvaInc, "###,###,##" & Comun.DecimCompra)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).TipoIvaCompra = TipoIvaCompra

            BufferEtiq(BufferEtiq.GetLength(0) - 1).BeneficioPor = Format(BeneficioPor, "###,###,##0.00")
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Beneficio = Format(Beneficio, "###,###,##" & Comun.DecimVenta)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).PrecioSinIva = Format(PrecioSinIva, "###,###,##" & Comun.DecimVenta)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).TipoIvaVenta = TipoIvaVenta
            BufferEtiq(BufferEtiq.GetLength(0) - 1).PVP = Format(PVP, "###,###,##" & Comun.DecimVenta)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).PVP1 = Format(PVP1, "###,###,##" & Comun.DecimVenta)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).PVP2 = Format(PVP2, "###,###,##" & Comun.DecimVenta)
            BufferEtiq(BufferEtiq.GetLength(0) - 1).PVP3 = Format(PVP3, "###,###,##" & Comun.DecimVenta)

            ' The size fields are always left blank for labels queued here.
            BufferEtiq(BufferEtiq.GetLength(0) - 1).GrupoTallas = ""
            BufferEtiq(BufferEtiq.GetLength(0) - 1).NomGrupoTallas = ""
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Talla = ""
            BufferEtiq(BufferEtiq.GetLength(0) - 1).DescTalla = ""

            BufferEtiq(BufferEtiq.GetLength(0) - 1).CodBarras = CodBarras
            ' The barcode text is wrapped in asterisks, so 123 is stored as *123*.
            BufferEtiq(BufferEtiq.GetLength(0) - 1).CodBarrasBar = "*" & CodBarras & "*"
            BufferEtiq(BufferEtiq.GetLength(0) - 1).CodPropioBarras = "*" & CodPropio & "*"

            BufferEtiq(BufferEtiq.GetLength(0) - 1).RutaEtiq = RutaEtiq
            BufferEtiq(BufferEtiq.GetLength(0) - 1).TipoEtiq = TipoEtiq
            BufferEtiq(BufferEtiq.GetLength(0) - 1).Peso = Peso

            ' ReDim Preserve up to the current length adds one element, so a length of 3 becomes 4
            ' and the next record goes into the new empty last slot.
            ReDim Preserve BufferEtiq(BufferEtiq.GetLength(0))

        Next i

    End Sub

End Module
