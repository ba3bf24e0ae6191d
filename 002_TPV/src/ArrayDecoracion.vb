''' <summary>
''' Wraps an ArrayList of Muro decoration walls. anadirMesa appends one, and quitarMesa removes its
''' first occurrence if present. consultarArray returns the list itself, not a copy, so changes made
''' by callers affect this collection.
''' </summary>
Public Class ArrayDecoracion

#Region "Representación de la colección de muros de decoración"
    Private listaMuros As ArrayList

#Region "Constructor"
    Public Sub New()
        listaMuros = New ArrayList()
    End Sub 'New
#End Region


#Region "añadir muro de decoración"
    Public Sub anadirMesa(ByVal m As Muro)
        listaMuros.Add(m)
    End Sub 'anadirMesa
#End Region

#Region "quitar muro de decoración"
    Public Sub quitarMesa(ByVal m As Muro)
        listaMuros.Remove(m)
    End Sub 'quitarMesa
#End Region

#Region "consultar array"
    Public Function consultarArray() As ArrayList
        consultarArray = listaMuros
    End Function
#End Region

#End Region

End Class
