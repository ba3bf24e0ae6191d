#Region " Librerias Importadas "
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Data
#End Region

Public Class dlgImprimirEtiquetasHoja
    Inherits System.Windows.Forms.Form

    Private Impresora As String

    ''' <summary>
    ''' Multiplying millimetres by 3.94 gives hundredths of an inch, the default unit of the print
    ''' page graphics. Example: 10 mm becomes 39.4.
    ''' </summary>
    Private Const APulgada As Double = 3.94  ' Pasa milimetros a pulgadas y multiplicando estos ultimos por 100

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Añadir cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

#Region " Declaraciones "

    Private TextoFuente As String                      ' Cadena con el texto de definición de fuente indicada en el archivo de configuración de formato de la etiqueta
    Private NEtiquetas As Integer                      ' Numero de etiquetas seleccionadas para imprimir cuando la impresora es Láser/Inkjet
    Private NLineas As Integer                         ' Numero de lienas necesarias para imprimir todas las etiquetas
    Private NEtiqueta As Integer                       ' Numero de la etiqueta que se va a imprimir
    Private NHojas As Integer                          ' Numero de hojas necesarias para imprimir todas las etiquetas
    Private NHoja As Integer                           ' Numero de hoja en la que se imprime
    Private Filas As Integer                           ' Numero de filas que tiene la hoja de etiquetas
    Private Columnas As Integer                        ' Numero de columnas que tiene la hoja de etiquetas
    Private MargenX As Single                          ' Margen izquierdo
    Private MargenY As Single                          ' Margen superior
    Private EtiquetaX As Single                        ' Ancho del area de impresion de una etiqueta
    Private EtiquetaY As Single                        ' Alto del area de impresion de una etiqueta
    Private SeparacionY As Single                      ' Separacion entre etiquetas
    Private SeparacionX As Single                      ' Separacion entre etiquetas
    Private TextoPapel As String                       ' Cadena con el nombre del papel

    Private BufferEtiq2(0) As Comun.Etiq               ' Array que almacena las etiquetas

#End Region

    Private Sub dlgImprimirEtiquetas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Establecemos el estilo de aparciencia de la ventana
        CambiarEstilo(Me)

        ' Modificamos el titulo de columna dependiendo de la versión y si es disco
        If VersionTPV = 4 Then
            cTalla.Text = "Peso"
        ElseIf VersionTPV <> 2 Then
            cTalla.Text = ""
        End If

        ' Cargamos los datos de configuración
        Dim objReg As Microsoft.Win32.RegistryKey     ' Objeto que maneja las claves del registro
        ' The key is created on first use, so the later writes to EtiquetaHoja can open it. A
        ' missing value reads as an empty string.
        objReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja", True)
        If objReg Is Nothing Then
            objReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja")
        End If
        If Not objReg Is Nothing Then
            lbNEtiqueta.Text = objReg.GetValue("NEtiqueta", "")
        End If
        objReg.Close()

        objReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras", True)
        If objReg Is Nothing Then
            objReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Impresoras")
        End If
        If Not objReg Is Nothing Then
            Impresora = objReg.GetValue("ImpresoraEtiq", "")
        End If
        objReg.Close()

        ' Rellenamos la tabla de etiquetas
        If BufferEtiq.GetLength(0) > 1 Then
            Dim lvFila As ListViewItem          ' Objeto que contiene los datos de una fila del listview
            Dim intCuenta As Integer            ' Contador
            For intCuenta = 0 To BufferEtiq.GetLength(0) - 2
                ' The first column holds the 1-based position that btnQuitar uses to find the
                ' label in BufferEtiq.
                lvFila = Tabla.Items.Add(intCuenta + 1)
                lvFila.SubItems.Add(BufferEtiq(intCuenta).CodArticulo)
                lvFila.SubItems.Add(BufferEtiq(intCuenta).Nombre)
                If VersionTPV = 4 Then
                    lvFila.SubItems.Add(BufferEtiq(intCuenta).Peso)
                Else
                    lvFila.SubItems.Add(BufferEtiq(intCuenta).Talla)
                End If

                lvFila.SubItems.Add(BufferEtiq(intCuenta).PVP)
                lvFila = Nothing
            Next

        End If

        btnQuitar.Enabled = False
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        'Esta función no lleva código anterior en el tpv ya que hay impresorasz que además de formateos, 
        'personalizaciones de texto, espacio entre etiquetas no quieren imprimir una pagina en blanco
        ' la ultima que se imprime y lo hacen solas cuando se introduce la siguiente hoja.
        Dim objReg As Microsoft.Win32.RegistryKey            ' Objeto de Registry

        ' Comprobamos si hay alguna etiquetas para imprimir
        If BufferEtiq.GetLength(0) <= 1 Then
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim f As New dlgImprFormEtiq
        f.Owner = Me

        ' Format codes are six characters long, and ActuDatosEtiq only queries codes of that
        ' length.
        If Len(lbNEtiqueta.Text) = 6 Then f.cmbFormatoEtiq.Items.Add(lbNEtiqueta.Text & " - " & lbEtiqueta.Text)

        Dim intCuenta As Integer
        For intCuenta = 0 To BufferEtiq.GetLength(0) - 2
            If BufferEtiq(intCuenta).RutaEtiq <> "" Then
                ' FindStringExact returns -1 when the text is absent. Each distinct TipoEtiq is
                ' therefore added to the list only once.
                f.cmbFormatoEtiq.SelectedIndex = f.cmbFormatoEtiq.FindStringExact(BufferEtiq(intCuenta).TipoEtiq)
                If f.cmbFormatoEtiq.SelectedIndex < 0 Then f.cmbFormatoEtiq.Items.Add(BufferEtiq(intCuenta).TipoEtiq)
            End If
        Next
        If f.cmbFormatoEtiq.Items.Count < 1 Then
            MsgBox("No se ha indicado el formato de etiqueta para la impresion", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not (Len(lbNEtiqueta.Text) = 6 And f.cmbFormatoEtiq.Items.Count = 1) Then
            If f.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            lbNEtiqueta.Text = Split(f.cmbFormatoEtiq.Text, " - ")(0)
            ' This reloads the geometry that the start-position check below depends on.
            ActuDatosEtiq()
        End If

        ' Comprobamos que hay etiqueta de formato seleccionada
        If lbNEtiqueta.Text = "" Then
            MsgBox("No se ha indicado el formato de etiqueta para la impresion", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Comprobamos que haya impresora seleccionada
        If Impresora = "" Then
            MsgBox("Debe seleccionar una impresora para imprimir las etiquetas", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The start position must be between 1 and Filas * Columnas. These come from
        ' ActuDatosEtiq, so with no format loaded the product is 0 and every start value is
        ' rejected.
        If txtEtiquetaInicio.Text = "" OrElse txtEtiquetaInicio.Text = 0 OrElse txtEtiquetaInicio.Text > (Filas * Columnas) Then
            MsgBox("Debe introducir el número de etiqueta válido a partir del cual se imprimirá", MsgBoxStyle.Exclamation)
            txtEtiquetaInicio.Focus()
            Exit Sub
        End If

        ' Guardamos la etiqueta utilizada como por defecto
        objReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja", True)
        objReg.SetValue("NEtiqueta", lbNEtiqueta.Text)
        objReg.Close()

        ' Calculamos el numero de etiquetas a imprimir
        NEtiquetas = BufferEtiq.Length - 1 + txtEtiquetaInicio.Text - 1

        ' Calculamos el numero de lineas que serán necesarios para imprimir todas las etiquetas
        NLineas = Fix(NEtiquetas / Columnas) + IIf(NEtiquetas Mod Columnas = 0, 0, 1)

        ' Calculamos el numero de hojas que necesitaremos para imprimir todas las etiquetas
        NHojas = Fix(NEtiquetas / (Columnas * Filas)) + IIf(NEtiquetas Mod (Columnas * Filas) = 0, 0, 1)

        ' BufferEtiq2 is sized for every position, so its indices run 0 to NEtiquetas. The copy
        ' below also moves the spare trailing slot of BufferEtiq, which lands exactly on
        ' NEtiquetas. Example: 5 labels (Length 6) starting at position 3 gives NEtiquetas 7.
        ' Labels land at 2 to 6, the spare at 7, and positions 0 and 1 stay empty.
        ReDim BufferEtiq2(NEtiquetas)
        ' Copiamos las etiquetas de la lista original de etiquetas
        For intCuenta = 0 To BufferEtiq.Length - 1
            Me.BufferEtiq2(intCuenta + txtEtiquetaInicio.Text - 1) = BufferEtiq(intCuenta)
        Next


        Documento.PrinterSettings.PrinterName = Impresora

        ' Seleccionamos el tamaño de papel
        Dim Papel As System.Drawing.Printing.PaperSize = Nothing
        For intCuenta = 0 To Documento.PrinterSettings.PaperSizes.Count - 1
            If Documento.PrinterSettings.PaperSizes(intCuenta).PaperName = TextoPapel Then
                Papel = Documento.PrinterSettings.PaperSizes(intCuenta)
                Exit For
            End If
        Next
        ' The printer's default size is used when TextoPapel matches none of this printer's sizes.
        If Not Papel Is Nothing Then Documento.DefaultPageSettings.PaperSize = Papel Else Documento.DefaultPageSettings.PaperSize = Documento.PrinterSettings.DefaultPageSettings.PaperSize


        Documento.Print()

    End Sub

    Private Function TextoCampo(ByVal Campo As String, ByVal NEtiqueta As Integer) As String

        ' Campo must match the field names stored in DetalleEtiquetas exactly. The first matching
        ' case wins.
        Select Case Campo
            Case "Codigo de Articulo"
                Return BufferEtiq2(NEtiqueta).CodArticulo
            Case "Familia"
                Return BufferEtiq2(NEtiqueta).Familia
            Case "Marca"
                Return BufferEtiq2(NEtiqueta).Marca
            Case "Nombre"
                Return BufferEtiq2(NEtiqueta).Nombre
            Case "Descripcion"
                Return BufferEtiq2(NEtiqueta).Descripcion
            Case "Referencia del Fabricante"
                Return BufferEtiq2(NEtiqueta).RefFab
            Case "Codigo Propio (TEXTO)"
                Return BufferEtiq2(NEtiqueta).CodPropio
            Case "Codigo Propio (BARRAS)"
                Return BufferEtiq2(NEtiqueta).CodPropioBarras
            Case "Codigo de Barras (BARRAS)"
                Return BufferEtiq2(NEtiqueta).CodBarrasBar
            Case "Coste Sin Iva"
                Return BufferEtiq2(NEtiqueta).CosteSinIva
            Case "Coste Iva Incluido"
                Return BufferEtiq2(NEtiqueta).CosteIvaInc
            Case "Tipo de Iva de Compra"
                Return BufferEtiq2(NEtiqueta).TipoIvaCompra
            Case "Beneficio (%)"
                Return BufferEtiq2(NEtiqueta).BeneficioPor
            Case "Beneficio (€)"
                Return BufferEtiq2(NEtiqueta).Beneficio
            Case "Precio Sin Iva"
                Return BufferEtiq2(NEtiqueta).PrecioSinIva
            Case "Tipo de Iva de Venta"
                Return BufferEtiq2(NEtiqueta).TipoIvaVenta
            Case "PVP"
                Return BufferEtiq2(NEtiqueta).PVP
            Case "PVP1"
                Return BufferEtiq2(NEtiqueta).PVP1
            Case "PVP2"
                Return BufferEtiq2(NEtiqueta).PVP2
            Case "PVP3"
                Return BufferEtiq2(NEtiqueta).PVP3
            Case "Grupo de Tallas"
                Return BufferEtiq2(NEtiqueta).GrupoTallas
            Case "Nombre del Grupo de Tallas"
                Return BufferEtiq2(NEtiqueta).NomGrupoTallas
            Case "Talla"
                Return BufferEtiq2(NEtiqueta).Talla
            Case "Codigo de Barras"
                Return BufferEtiq2(NEtiqueta).CodBarras
            Case "Codigo de Barras (TEXTO)"
                Return BufferEtiq2(NEtiqueta).CodBarras
            Case "Codigo de Barras (BARRAS)"
                Return BufferEtiq2(NEtiqueta).CodBarrasBar
        End Select

    End Function
   
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        If MsgBox("¿Desea quitar de la lista las etiquetas seleccionadas?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            Do While Tabla.SelectedItems.Count > 0
                ' The item text is always the 1-based index into BufferEtiq, so this finds the
                ' label behind the selected row. The rows are renumbered further down to keep that
                ' rule after removals.
                BufferEtiq(CInt(Tabla.SelectedItems(0).Text) - 1).CodArticulo = "#ELIMINADO#"
                Tabla.Items.Remove(Tabla.SelectedItems(0))
            Loop
            Dim Buffer(0) As Comun.Etiq
            Dim intCuenta As Integer
            For intCuenta = 0 To BufferEtiq.GetLength(0) - 2
                If BufferEtiq(intCuenta).CodArticulo <> "#ELIMINADO#" Then
                    ' Buffer keeps one spare slot at the end, like BufferEtiq, whose label count
                    ' is always GetLength(0) - 1. Example: removing 1 of 4 labels leaves Buffer
                    ' with 4 slots, 3 labels plus the spare.
                    Buffer(Buffer.GetLength(0) - 1) = BufferEtiq(intCuenta)
                    ReDim Preserve Buffer(Buffer.GetLength(0))
                End If
            Next
            ReDim BufferEtiq(Buffer.GetLength(0) - 1)
            Dim Cuenta As Integer
            For Cuenta = 0 To Buffer.GetLength(0) - 2
                BufferEtiq(Cuenta) = Buffer(Cuenta)
            Next
            For Cuenta = 0 To Tabla.Items.Count - 1
                ' Renumbering keeps each item's text equal to its index in the compacted
                ' BufferEtiq plus 1.
                Tabla.Items(Cuenta).Text = Cuenta + 1
            Next
        End If
    End Sub

    Private Sub btnBorrarBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarBuffer.Click

        If MsgBox("¿Desea borrar todas las etiquetas de la lista?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            ' A single empty slot is the empty state of BufferEtiq.
            ReDim BufferEtiq(0)
            Tabla.Items.Clear()
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' Activamos, dependiendo de si hay elementos seleccionados, el botón quitar
        If Tabla.SelectedItems.Count > 0 Then
            Me.btnQuitar.Enabled = True
        Else
            Me.btnQuitar.Enabled = False
        End If
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        Dim F As New dlgConfigEtiqueta
        F.Owner = Me
        F.ShowDialog()
        If F.Ok Then
            lbNEtiqueta.Text = ""
            ' lbNEtiqueta was just cleared, so this assignment always counts as a change.
            ' TextChanged therefore reloads the format even when the same code is chosen again.
            If F.NEtiqueta <> lbNEtiqueta.Text Then
                lbNEtiqueta.Text = F.NEtiqueta
            Else
                ActuDatosEtiq()
            End If
            ' Guardamos el nombre de la etiqueta como la utilizada por defecto
            Dim objReg As Microsoft.Win32.RegistryKey
            objReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\EtiquetaHoja", True)
            objReg.SetValue("NEtiqueta", lbNEtiqueta.Text)
            objReg.Close()

        Else
            ' The format data is reloaded even on cancel, so any edits made in the format dialog
            ' are picked up.
            ActuDatosEtiq()
        End If

    End Sub

    Private Sub lbNEtiqueta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbNEtiqueta.TextChanged
        ActuDatosEtiq()
    End Sub

    ' --------------------------------------------------------------------------------------
    '
    ' FUNCION QUE RECUPERA EL NOMBRE, EL MARGEN, LAS FILAS, LAS COLUMNAS Y LAS SEPARACIONES.
    '
    ' --------------------------------------------------------------------------------------
    Private Sub ActuDatosEtiq()
        Dim dsEtiqueta As DataSet
        If Len(lbNEtiqueta.Text) = 6 Then
            ' Single quotes are doubled because the code is placed directly inside the SQL
            ' literal.
            ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(lbNEtiqueta.Text, "'", "''") & "'", dsEtiqueta)
            If dsEtiqueta.Tables(0).Rows.Count > 0 Then
                lbEtiqueta.Text = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                MargenX = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("MargenX"), 0, "dd/MM/yy")
                MargenY = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("MargenY"), 0, "dd/MM/yy")
                EtiquetaX = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("EtiquetaX"), 0, "dd/MM/yy")
                EtiquetaY = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("EtiquetaY"), 0, "dd/MM/yy")
                Filas = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("Filas"), 0, "dd/MM/yy")
                ' If no row matches the code, the previous geometry values are kept.
                Columnas = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("Columnas"), 0, "dd/MM/yy")
                SeparacionY = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("SeparacionY"), 0, "dd/MM/yy")
                SeparacionX = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("SeparacionX"), 0, "dd/MM/yy")
                ' If the format stores no paper name, the printer's first paper size is used.
                TextoPapel = ExtraeCampo(dsEtiqueta.Tables(0).Rows(0).Item("Papel"), Documento.PrinterSettings.PaperSizes(0).PaperName, "dd/MM/yy")
            End If
        Else
            lbEtiqueta.Text = ""
        End If
    End Sub

    Private Sub Documento_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Documento.BeginPrint
        NHoja = 0
    End Sub

    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Documento.PrintPage
        Dim dsCampos As New DataSet      ' Aqui almacenaremos las filas que leamos de la consulta
        Dim drCampo As DataRow           ' Aqui almacenaremos los datos obtenidos de la consulta
        Dim intEtiquetas As Integer      ' Contador de etiquetas que se van a imprimir
        Dim Fuente As Font               ' Fuente utilizada en la impresion
        Dim NPagina As Integer           ' Numero de pagina
        Dim Campo As String              ' Nombre del campo que se va a imprimir
        Dim Texto As String = Nothing    ' Texto que se imprimira
        Dim TextoPrevio As String        ' Texto que se imprime delante del campo
        Dim intColumna As Integer        ' Numero de columna que se esta imprimiendo
        Dim intFila As Integer           ' Numero de fila que se esta imprimiendo
        Dim PosX As Single               ' Coordenada X del campo
        Dim PosY As Single               ' Coordenada Y del campo

        ' Calculamos el numero de etiquetas
        '---------------------------------------
        If NHoja = NHojas - 1 Then
            ' NHoja must be reset to 0 before every Print or preview, because each run advances it
            ' one sheet at a time. The last sheet only holds the remainder. Example: 7 positions
            ' on a 12-label sheet print 7.
            intEtiquetas = NEtiquetas - NHoja * Filas * Columnas
        Else
            intEtiquetas = Columnas * Filas
        End If

        For NPagina = 0 To intEtiquetas - 1
            ' Calculamos el numero de columna y fila en el que se imprime
            intColumna = NPagina Mod Columnas
            ' NPagina is the position within the current sheet. Example: with 3 columns, position
            ' 7 is column 1, row 2.
            intFila = Fix(NPagina / Columnas) Mod Filas

            ConsultaSQL("SELECT Indice,Nombre,PosX,PosY,Fuente,TextoPrevio FROM DetalleEtiquetas WHERE Codigo='" & Replace(lbNEtiqueta.Text, "'", "''") & "'", dsCampos)
            For Each drCampo In dsCampos.Tables(0).Rows
                ' Obtenemos los datos del campo
                Campo = ExtraeCampo(drCampo.Item("Nombre"), "", "dd/MM/yy")
                ' PosX and PosY are millimetres from the label's corner, rounded to whole numbers.
                ' The final X is (MargenX + PosX + column * (SeparacionX + EtiquetaX)) * APulgada.
                ' Example: margin 5, PosX 2, column 1, width 60 and gap 3 give 70 mm, which is
                ' 275.8 hundredths of an inch.
                PosX = CInt(ExtraeCampo(drCampo.Item("PosX"), 0, "dd/MM/yy"))
                PosY = CInt(ExtraeCampo(drCampo.Item("PosY"), 0, "dd/MM/yy"))
                Try
                    ' Positions skipped before the start label get no prefix text, and their label
                    ' slot is empty. If the conversion fails, TextoPrevio keeps the value from the
                    ' previous field.
                    TextoPrevio = IIf(NHoja = 0 And NPagina < CInt(txtEtiquetaInicio.Text - 1), "", ExtraeCampo(drCampo.Item("TextoPrevio"), "", "dd/MM/yy"))
                Catch
                End Try

                ' Leemos la fuente
                Fuente = LeerFuente(ExtraeCampo(drCampo.Item("Fuente"), TextoFuente, "dd/MM/yy"))

                ' Labels are indexed by sheet offset plus position on the sheet. Example: on the
                ' second sheet (NHoja 1) of a 3x4 layout, position 5 reads BufferEtiq2(12 + 5) =
                ' 17. A field name that TextoCampo does not match returns Nothing, so only
                ' TextoPrevio is drawn.
                Texto = TextoPrevio & " " & TextoCampo(Campo, NHoja * Columnas * Filas + NPagina)

                ' Imprime la etiqueta
                '---------------------
                e.Graphics.DrawString(Texto, Fuente, Brushes.Black, (MargenX + PosX + intColumna * SeparacionX + intColumna * EtiquetaX) * APulgada, (MargenY + PosY + intFila * EtiquetaY + intFila * SeparacionY) * APulgada, New StringFormat())
                Fuente.Dispose()
            Next

            ' HasMorePages is rewritten on every position, so only the value from the last
            ' position counts. Only a full sheet that is not the last ends on the bottom-right
            ' position and asks for another page.
            If intFila = Filas - 1 And intColumna = Columnas - 1 And NHoja <> NHojas - 1 Then
                ' Enviamos datos a hoja contigua
                e.HasMorePages = True
                NHoja = NHoja + 1
            Else
                e.HasMorePages = False
            End If
        Next

    End Sub

    Private Function LeerFuente(ByVal Texto As String) As Font
        Dim Fuente As System.Drawing.Font
        Try
            Dim intPos As Integer
            intPos = InStr(Texto, ";")
            ' Font text has the form "name;size", and a non-numeric size falls back to 10. Text
            ' without a semicolon makes this return a copy of the form's font.
            Fuente = New Font(Mid(Texto, 1, intPos - 1), IIf(IsNumeric(Mid(Texto, intPos + 1)), Mid(Texto, intPos + 1), "10"))
        Catch ex As Exception
            Fuente = CType(Me.Font.Clone(), Font)
        End Try
        Return Fuente
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevisualizar.Click
        If BufferEtiq.GetLength(0) <= 1 Then
            MsgBox("No hay etiquetas a imprimir.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lbNEtiqueta.Text = "" Then
            MsgBox("No se ha indicado el formato de etiqueta para la impresion", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Filas and Columnas come from the last loaded format. If none has been loaded yet, every
        ' start value fails this check.
        If txtEtiquetaInicio.Text = "" OrElse txtEtiquetaInicio.Text = 0 OrElse txtEtiquetaInicio.Text > (Filas * Columnas) Then
            MsgBox("Debe introducir el número de etiqueta válido a partir del cual se imprimirá", MsgBoxStyle.Exclamation)
            txtEtiquetaInicio.Focus()
            Exit Sub
        End If

        ' Calculamos el numero de etiquetas a imprimir
        NEtiquetas = BufferEtiq.Length - 1 + txtEtiquetaInicio.Text - 1

        ' Calculamos el numero de lineas que serán necesarios para imprimir todas las etiquetas
        NLineas = Fix(NEtiquetas / Columnas) + IIf(NEtiquetas Mod Columnas = 0, 0, 1)

        ' Calculamos el numero de hojas que necesitaremos para imprimir todas las etiquetas
        NHojas = Fix(NEtiquetas / (Columnas * Filas)) + IIf(NEtiquetas Mod (Columnas * Filas) = 0, 0, 1)

        Dim intCuenta As Integer

        ReDim BufferEtiq2(NEtiquetas)
        ' Copiamos las etiquetas de la lista original de etiquetas
        For intCuenta = 0 To BufferEtiq.Length - 1
            BufferEtiq2(intCuenta + txtEtiquetaInicio.Text - 1) = BufferEtiq(intCuenta)
        Next

        ' Hacemos la llamada de impresión
        ' -------------------------------
        pdImpresora.PrinterSettings = New System.Drawing.Printing.PrinterSettings

        Try
            ' Preview takes the printer from ImpresorasDef.ImpresoraEtiq, not from the Impresora
            ' value read in Load. Any error during preview is shown in a message.
            Documento.PrinterSettings.PrinterName = ImpresorasDef.ImpresoraEtiq

            ppdImpresion.Document = Documento
            ppdImpresion.Refresh()
            ppdImpresion.ShowInTaskbar = False
            ppdImpresion.WindowState = System.Windows.Forms.FormWindowState.Maximized
            ppdImpresion.StartPosition = FormStartPosition.CenterScreen
            ppdImpresion.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtEtiquetaInicio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEtiquetaInicio.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
End Class
