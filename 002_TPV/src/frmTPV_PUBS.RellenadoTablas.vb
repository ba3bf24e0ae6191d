' Fills the touch-screen button panels of this point-of-sale form. The family/brand panel is
' loaded from the database, and the article panel is laid out as a grid of empty, hidden buttons.
' CargarTablaFam writes names, codes, colours and images into buttons that must already exist in
' TablaFamilias, and records the range of filled buttons in MinFamMarc and MaxFamMarc.
' LlenaTablaBotones sizes the article grid from the panel's pixel size and wires each button to
' ClickProducto. When the family panel is resized, it is rebuilt and refilled; when the article
' panel is resized, ClickFamMarc is called again.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

#Region "Rellenado de tablas"

#Region "Rellena Tabla Familias"
    ''' <summary>
    ''' Does nothing when the panel has no buttons yet, so the buttons must be created first. Rows
    ''' fill buttons in order, and rows beyond the last button are dropped: with 12 buttons and 30
    ''' families the loop stops at i = 12, leaving MaxFamMarc = 11. Buttons after the last row are
    ''' neither cleared nor hidden here.
    ''' </summary>
    Private Sub CargarTablaFam()
        If TablaFamilias.Controls.Count > 0 Then
            'Rellena los botones de familias / marcas
            Dim ImagenBoton As Image

            ' The toggle shows the view it would switch to, so "MARCAS (F2)" means families are
            ' listed now. A caption other than these two leaves the panel untouched.
            If btnMarcFam.Text = "MARCAS (F2)" Then
                ' A NULL MostrarTPV counts as shown. The left join keeps families that have no
                ' image, and their image column comes back null.
                ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia " & _
                "WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)
                Dim i As Integer
                i = 0
                MinFamMarc = i
                For Each rMarca As DataRow In DatosFamMarc.Tables(0).Rows
                    TablaFamilias.Controls(i).Text = ExtraeCampo(rMarca.Item(0), "", "dd/MM/yy")
                    TablaFamilias.Controls(i).Tag = ExtraeCampo(rMarca.Item(1), "", "dd/MM/yy")
                    ' The fallback given to ExtraeCampo here, -1, is ARGB 0xFFFFFFFF, opaque
                    ' white. The -16777216 on the next line is 0xFF000000, opaque black.
                    TablaFamilias.Controls(i).BackColor = Color.FromArgb(CInt(ExtraeCampo(rMarca.Item(3), -1, "dd/MM/yy")))
                    TablaFamilias.Controls(i).ForeColor = Color.FromArgb(CInt(ExtraeCampo(rMarca.Item(4), -16777216, "dd/MM/yy"))) 'COLOR NEGRO POR DEFECTO
                    ImagenBoton = LeerImagenSQL(rMarca.Item(2))
                    If Not ImagenBoton Is Nothing Then
                        ' A failure while resizing or applying the image is swallowed, so the
                        ' button keeps its text and colours.
                        Try
                            'Selecciona la imagen
                            ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                            ImagenBotonFamMarc(TablaFamilias.Controls(i).Name, ImagenBoton, TablaFamilias.Controls(i))
                        Catch ex As Exception
                        End Try
                    End If
                    ' MinFamMarc is 0 in this branch, so this is the same button as index i.
                    TablaFamilias.Controls(i - MinFamMarc).Visible = True
                    i = i + 1
                    If i - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                Next

                ' Index of the last filled button; with no rows it becomes -1.
                MaxFamMarc = i - 1

            ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then
                ' Same filling as the family branch, applied to brands from Marcas and
                ' ImagenesMarca.
                ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)
                Dim i As Integer
                i = 0
                MinFamMarc = i
                For Each rMarca As DataRow In DatosFamMarc.Tables(0).Rows
                    TablaFamilias.Controls(i).Text = ExtraeCampo(rMarca.Item(0), "", "dd/MM/yy")
                    TablaFamilias.Controls(i).Tag = ExtraeCampo(rMarca.Item(1), "", "dd/MM/yy")
                    TablaFamilias.Controls(i).BackColor = Color.FromArgb(CInt(ExtraeCampo(rMarca.Item(3), -1, "dd/MM/yy")))
                    TablaFamilias.Controls(i).ForeColor = Color.FromArgb(CInt(ExtraeCampo(rMarca.Item(4), -16777216, "dd/MM/yy")))
                    ImagenBoton = LeerImagenSQL(rMarca.Item(2))
                    If Not ImagenBoton Is Nothing Then
                        Try
                            'Selecciona la imagen
                            ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                            ImagenBotonFamMarc(TablaFamilias.Controls(i).Name, ImagenBoton, TablaFamilias.Controls(i))
                        Catch ex As Exception
                        End Try
                    End If
                    TablaFamilias.Controls(i - MinFamMarc).Visible = True
                    i = i + 1
                    If i - MinFamMarc >= TablaFamilias.Controls.Count Then Exit For
                Next

                MaxFamMarc = i - 1

            End If
        End If
    End Sub
#End Region
#Region "Rellena Tabla Articulos"
    'LlenaTablaBotones(Limpiar)
    'Rellena la tabla de los botones para ver los diferentes artículos
    'Parámetros:
    '   Limpiar:BYVAL (Boolean). Indica si Limpia la tabla completa o no.
    'Devuelve:Nada
    'Llamado por:-tablaArticulos_Resize
    '-Botones_MouseDown(Para rellenarlo con un Cod. de Barras)
    '-Adición y eliminación de Lineas de facturas
    '-Carga de Ventana
    Private Sub LlenaTablaBotones(ByVal Limpiar As Boolean)
        ' This first button only serves as a size template for counting grid cells; each loop pass
        ' creates its own button.
        Dim BotonPantalla As New Button
        Dim Width As Object 'Ancho de la tabla en píxeles
        Dim Height As Object 'Alto de la tabla en píxeles
        Dim ManejadorArt As Integer
        Dim ControlesHorizontal As Integer 'Número de controles por fila
        Dim ControlesVertical As Integer 'Número de controles por columna
        Dim NumControles As Integer 'Número de botones que tiene que tener la tabla

        'Poner la tabla en Blanco
        Width = TablaArticulos.Width
        Height = TablaArticulos.Height

        If Limpiar Then
            ' Walks backwards because disposing a control removes it from the panel's Controls
            ' collection, which would shift the indexes still to be visited.
            For IndiceViejo As Integer = TablaArticulos.Controls.Count - 1 To 0 Step -1
                Dim BotonViejo As Control = TablaArticulos.Controls(IndiceViejo)
                Dim FuenteVieja As Font = BotonViejo.Font
                RemoveHandler BotonViejo.Click, AddressOf ClickProducto
                BotonViejo.Dispose()
                ' Each button gets its own Font below, so the font is disposed along with the
                ' button unless it is the panel's shared font.
                If Not FuenteVieja Is TablaArticulos.Font Then FuenteVieja.Dispose()
            Next
            TablaArticulos.Controls.Clear() 'La tabla debe de estar vacía
        End If

        BotonPantalla.Width = 87
        BotonPantalla.Height = 96
        BotonPantalla.Margin = New System.Windows.Forms.Padding(0)

        ' Integer division drops partial cells: a 440 x 300 panel gives 5 columns and 3 rows, so
        ' 15 buttons. A panel narrower than 87 or shorter than 96 pixels gets none.
        ControlesHorizontal = Width \ BotonPantalla.Width
        ControlesVertical = Height \ BotonPantalla.Height
        NumControles = ControlesHorizontal * ControlesVertical

        ' When Limpiar is False, these buttons are added after any the panel still holds.
        For ManejadorArt = 0 To NumControles - 1
            BotonPantalla = New Button

            BotonPantalla.Width = 87
            BotonPantalla.Height = 96
            BotonPantalla.Margin = New System.Windows.Forms.Padding(0)
            BotonPantalla.ImageAlign = ContentAlignment.TopCenter

            BotonPantalla.Name = "btnArt" & ManejadorArt
            BotonPantalla.Text = "btnArt" & ManejadorArt
            BotonPantalla.Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' Buttons start hidden with placeholder captions and stay so until other code shows
            ' them.
            BotonPantalla.Visible = False

            'Para cada botón, su evento al clickar en él
            AddHandler BotonPantalla.Click, AddressOf ClickProducto

            'Añadirlo a la tabla
            TablaArticulos.Controls.Add(BotonPantalla)
        Next
    End Sub
#End Region

#End Region

#Region "Eventos de la Ventana"

#Region "Al cambiar el tamaño de la Tabla de Artículos"
    'tablaArticulos_Resize()
    Private Sub TablaArticulos_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TablaArticulos.Resize
        ' Errors are swallowed. Nothing happens until a family or brand button has been pressed;
        ' after that, ClickFamMarc is called again for that button with no event arguments.
        Try
            'Matar el evento Sin pinchar previamente en alguna familia
            If Not IsNothing(BotonFamiliaPulsado) Then
                ClickFamMarc(BotonFamiliaPulsado, Nothing)
            End If
        Catch
        End Try
    End Sub
#End Region

#Region "Al cambiar la posición de la Ventana"
    ''' <summary>
    ''' Moving the window triggers no action.
    ''' </summary>
    Private Sub frmTPV_PUBS_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
    End Sub
#End Region

#Region "Cuando Cambian de Tamaño las familias/marcas del TPV"
    Private Sub TablaFamilias_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TablaFamilias.Resize
        ' The buttons are recreated before CargarTablaFam runs, because it fills nothing when the
        ' panel has no buttons.
        Try
            LlenaTablaBotonesFamilias(True)
            CargarTablaFam()
        Catch
        End Try
    End Sub
#End Region

#End Region

#Region "Estructuras"
    ''' <summary>
    ''' Pairs an article code with an integer image value. Impues below keeps all four of its tax
    ''' fields as strings, not numbers.
    ''' </summary>
    Public Structure DataArt
        Dim CodArticulo As String
        Dim Imagen As Integer
    End Structure
    Public Structure Impues
        Dim Impuestos As String
        Dim BaseImp As String
        Dim CuotaIVA As String
        Dim Total As String
    End Structure
#End Region

End Class
