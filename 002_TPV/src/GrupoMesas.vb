Public Class GrupoMesas
    Private Const TIPO As String = "GrupoMesas"
    Protected agrupacionMesas As ArrayList
    Public NuevaMesa As Mesa
    Private ctxmenu As New ContextMenuStrip

    ''' <summary>
    ''' mesas needs at least one table: the first supplies panel and list, so the group table joins
    ''' the same ArrayMesas and panel. Members stay hidden and tagged until desagrupar.
    ''' </summary>
    Public Sub New(ByVal mesas As ArrayList, ByVal cdGrupo As String, ByVal nomGrupo As String, ByVal cdPre As String, ByVal pos As Point, ByVal tam As Size)
        'Le pasamos a mesas el arraylist con las mesas que se han marcado. 
        'Y crearemos una nueva mesa con un tamaño
        'mayor que las que contiene, por ejemplo en una sola mesa, y al hacer click sobre ella dentro de cada mesa
        'se crea la nueva mesa y se desactivan las mesas agrupadas
        agrupacionMesas = mesas
        For Each unaMesa As Mesa In agrupacionMesas
            unaMesa.ocultarMesa()
            unaMesa.cdAgrupacion = cdGrupo
            unaMesa.nomAgrupacion = nomGrupo
            unaMesa.MesaFinal.BackColor = Color.Transparent
        Next


        Dim Taula As Mesa = agrupacionMesas(0)

        NuevaMesa = New MesaCuadrada4(pos, Taula.PanelDeMesas, Taula.listaMesas, False, tam)
        NuevaMesa.cdMesa = cdGrupo
        NuevaMesa.nomMesa = nomGrupo
        NuevaMesa.cdPrecio = cdPre
        NuevaMesa.etiqueta.Text = "Nº " & cdGrupo

        NuevaMesa.etiqueta.AutoSize = True
        ctxmenu = New ContextMenuStrip
        ctxmenu.Items.Add("Rotar Imagen").Name = "Rotar"
        ctxmenu.Items.Add("Dejar de editar").Name = "Editar"
        ctxmenu.Items.Add("Marcar Ocupada").Name = "Ocupar"
        ctxmenu.Items.Add("Desagrupar").Name = "Desagrupar"
        AddHandler ctxmenu.ItemClicked, AddressOf Funciones
        ' The control gets this menu only from Editar below, which also needs its "Editar" item;
        ' the old menu keeps the MesaCuadrada4 handler.
        NuevaMesa.ctxMenu = ctxmenu
        NuevaMesa.Grupo = Me
        NuevaMesa.mostrarmesa()
        NuevaMesa.Editar()

    End Sub

    'Al desagrupar cojemos todas las mesas de la agrupacion
    Public Sub desagrupar()
        Dim unaMesa As Mesa
        For Each unaMesa In agrupacionMesas
            unaMesa.mostrarmesa()
            unaMesa.cdAgrupacion = ""
            unaMesa.nomAgrupacion = ""
        Next
        NuevaMesa.eliminarMesa()
    End Sub

    'Funciones del context menú. Al seleccionar Desagrupar elimina el grupo
    'convierte los cliqueables y hace visibles las mesas otra vez
    Public Sub Funciones(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' Dispatch is by caption, which the toggles change, so captions and these strings must
        ' match.
        Dim Accion As String = e.ClickedItem.Text
        If Accion = "Rotar Imagen" Then
            NuevaMesa.rotarImagen()
        ElseIf Accion = "Desagrupar" Then
            desagrupar()
        ElseIf Accion = "Dejar de editar" Then
            ' CambiarEstilo toggles on the current frame, so this expects the frame to be on.
            NuevaMesa.CambiarEstilo(NuevaMesa.MesaFinal)
            NuevaMesa.QuitarEventos(NuevaMesa.MesaFinal)
            ctxmenu.Items.Item("Editar").Text = "Editar"
            NuevaMesa.ctxMenu = ctxmenu
        ElseIf Accion = "Editar" Then
            NuevaMesa.CambiarEstilo(NuevaMesa.MesaFinal)
            NuevaMesa.AsignarEventos(NuevaMesa.MesaFinal)
            ctxmenu.Items.Item("Editar").Text = "Dejar de editar"
            NuevaMesa.MesaFinal.ContextMenuStrip = ctxmenu
        ElseIf Accion = "Marcar Ocupada" Then
            ctxmenu.Items.Item("Ocupar").Text = "Desocupar"
            NuevaMesa.MesaFinal.ContextMenuStrip = ctxmenu
            NuevaMesa.ocupada = True
        ElseIf Accion = "Desocupar" Then
            ctxmenu.Items.Item("Ocupar").Text = "Marcar Ocupada"
            NuevaMesa.MesaFinal.ContextMenuStrip = ctxmenu
            NuevaMesa.ocupada = False
        End If
    End Sub


    Public Function consultarTipo() As String

        consultarTipo = TIPO

    End Function


#Region "consultarOcupada"

    Public Function consultarOcupada() As Boolean

        consultarOcupada = NuevaMesa.consultarOcupada()

    End Function
#End Region
End Class
