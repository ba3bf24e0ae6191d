Imports System.Reflection
Imports System.Resources

' Los formularios leen sus dibujos de su propio juego de recursos (TPV.<Clase>.resources, de <Clase>.resx) y el plano
' de mesas los suyos de los .gif incrustados: bajo Mono cada uno se crea y recibe dibujos en blanco, no Nothing.
Public Class RecursosTests

    ''' <summary>
    ''' Covers public and private instance members, because the designer's controls are looked up by
    ''' name on the form.
    ''' </summary>
    Private Const Todos As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Miembro(ByVal objeto As Object, ByVal nombre As String) As Object
        ' WithEvents controls are properties in Visual Basic, so properties are tried first and
        ' plain fields after.
        Dim p As PropertyInfo = objeto.GetType().GetProperty(nombre, Todos)
        If p IsNot Nothing Then Return p.GetValue(objeto, Nothing)
        Return objeto.GetType().GetField(nombre, Todos).GetValue(objeto)
    End Function

    Private Shared Function EnBlanco(ByVal imagen As Image) As Boolean
        ' A drawing counts as blank when its top-left pixel is fully transparent; copying it into
        ' a Bitmap lets any Image be read, and Nothing counts as missing.
        Return imagen IsNot Nothing AndAlso New Bitmap(imagen).GetPixel(0, 0).A = 0
    End Function

    <Fact>
    Public Sub CadaFormularioSeCreaConSusDibujosEnBlanco()
        Dim asm As Assembly = GetType(TPV.Form1).Assembly
        Dim fallos As New List(Of String)
        Dim comprobados As Integer = 0
        For Each nombre As String In asm.GetManifestResourceNames()
            ' Strips the 10 characters of ".resources" to get the type name; a name that matches
            ' no Form type, including no type at all, is reported.
            If nombre.EndsWith(".resources") AndAlso Not GetType(Form).IsAssignableFrom(asm.GetType(nombre.Substring(0, nombre.Length - 10))) Then
                fallos.Add(nombre & ": no es de ningún formulario")
            End If
        Next
        For Each t As Type In asm.GetTypes()
            ' Activator.CreateInstance needs a parameterless constructor, so forms without one are
            ' skipped.
            If Not GetType(Form).IsAssignableFrom(t) OrElse t.IsAbstract OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            Dim conRecursos As Boolean = asm.GetManifestResourceInfo(t.FullName & ".resources") IsNot Nothing
            Dim f As Form
            Try
                f = CType(Activator.CreateInstance(t), Form)
            Catch ex As Exception
                ' Sin .resx, InitializeComponent lanza MissingManifestResourceException; con él, el formulario debe crearse.
                If conRecursos OrElse TypeOf ex.GetBaseException() Is MissingManifestResourceException Then
                    fallos.Add(t.Name & ": " & ex.GetBaseException().Message)
                End If
                Continue For
            End Try
            ' Using disposes every created form, even when Continue For skips the checks.
            Using f
                If Not conRecursos Then Continue For
                comprobados += 1
                ' Keys such as "$this.Icon" or "Control.Image" are split on the dot into the owner
                ' and the property that holds the drawing.
                For Each e As DictionaryEntry In New ResourceManager(t).GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, True)
                    Dim partes() As String = CStr(e.Key).Split("."c)
                    Dim dueño As Object = If(partes(0) = "$this", f, Miembro(f, partes(0)))
                    Dim dibujo As Object
                    If partes(1) = "ImageStream" Then
                        ' An ImageStream key belongs to an ImageList, whose first image is
                        ' checked; an empty list gives Nothing and is reported.
                        dibujo = If(CType(dueño, ImageList).Images.Count > 0, CType(dueño, ImageList).Images(0), Nothing)
                    Else
                        dibujo = CallByName(dueño, partes(1), CallType.Get)
                        ' Icons are turned into bitmaps so EnBlanco can read a pixel.
                        If TypeOf dibujo Is Icon Then dibujo = CType(dibujo, Icon).ToBitmap()
                    End If
                    If Not EnBlanco(TryCast(dibujo, Image)) Then fallos.Add(t.Name & ": " & CStr(e.Key) & " falta")
                Next
            End Using
        Next
        ' Failures are collected so that one run reports every form; the second assertion stops
        ' the test from passing when no resources were checked.
        Assert.Empty(fallos)
        Assert.True(comprobados > 0, "ningún formulario con recursos")
    End Sub

    <Fact>
    Public Sub LasMesasDelPlanoSeCreanConSuDibujo()
        Dim lista As New ArrayMesas
        Dim panel As New Panel
        ' Both kinds of table are built on a bare panel, and their MesaFinal picture, which comes
        ' from the embedded gifs, only has to exist.
        Dim cuadrada As New MesaCuadrada4(New Point(0, 0), panel, lista, False, New Size(80, 40))
        Dim redonda As New MesaRedonda4(New Point(100, 0), panel, lista, True, New Size(80, 40))
        Assert.NotNull(cuadrada.MesaFinal.Image)
        Assert.NotNull(redonda.MesaFinal.Image)
    End Sub

End Class
