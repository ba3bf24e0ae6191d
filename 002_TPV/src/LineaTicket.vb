''' <summary>
''' Holds one ticket line: cantidad, descripcion, precio and the article code, together with its
''' almacen, grupoTallas, talla, grupoColores and Color.
''' </summary>
Public Class LineaTicket
    Public cantidad As Integer
    Public descripcion As String
    Public precio As Double
    Public cdArticulo As String
    Public almacen As String
    Public grupoTallas As String
    Public talla As String
    Public grupoColores As String
    Public Color As String

    ''' <summary>
    ''' Each argument is copied as given into its field, with no validation.
    ''' </summary>
    Public Sub New(ByVal cant As Integer, ByVal desc As String, ByVal prec As Double, ByVal cdArt As String, ByVal Alm As String, ByVal GrupTall As String, ByVal Tall As String, ByVal GrupCol As String, ByVal Col As String)
        cantidad = cant
        descripcion = desc
        precio = prec
        cdArticulo = cdArt
        almacen = Alm
        grupoTallas = GrupTall
        talla = Tall
        grupoColores = GrupCol
        Color = Col
    End Sub

End Class
