''' <summary>
''' Holds the shared list of tables on the floor plan. Mesa constructors add themselves through
''' anadirMesa, and removal goes through quitarMesa. consultarArray hands back the same ArrayList,
''' which mouse handlers walk to clear highlights.
''' </summary>
Public Class ArrayMesas

#Region "Representación de la colección de mesas"
    Private listaMesas As ArrayList

#Region "Constructor"
    Public Sub New()
        listaMesas = New ArrayList()
    End Sub 'New
#End Region


#Region "añadir mesa"
    Public Sub anadirMesa(ByVal taula As Mesa)
        listaMesas.Add(taula)
    End Sub 'anadirMesa
#End Region

#Region "quitar mesa"
    Public Sub quitarMesa(ByVal taula As Mesa)
        listaMesas.Remove(taula)
    End Sub 'quitarMesa
#End Region

#Region "consultar array"
    Public Function consultarArray() As ArrayList
        consultarArray = listaMesas
    End Function
#End Region

#End Region

End Class
