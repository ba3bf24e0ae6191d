''' <summary>
''' Builds a table with a rectangular image on top of the sized Mesa constructor, which registers it
''' and leaves it in edit mode. The constructor loads the MesaRectangular4.gif resource embedded in
''' the running assembly. When rotada is set, it pre-swaps width and height so that the swap in
''' rotarImagen restores the requested size; 120x80 stays 120x80 with the bitmap turned 90 degrees.
''' The label goes inside the control, which is then added to the panel. Funciones dispatches menu
''' clicks on item text, and Copiar makes a table of the same size and orientation, offset by 10
''' pixels.
''' </summary>
Public Class MesaCuadrada4
    Inherits Mesa
#Region "declaraciones de constantes"
    Private Const TIPO As String = "MesaCuadrada4"
#End Region

#Region "declaracion del constructor"

    Public Sub New(ByVal pos As Point, ByVal indicePanelMesa As Panel, ByVal lista As ArrayMesas, ByVal rotada As Boolean, ByVal tamanyo As System.Drawing.Size)
        MyBase.New(pos, indicePanelMesa, lista, tamanyo)

        Dim a As Reflection.Assembly = _
            Reflection.Assembly.GetExecutingAssembly()
        Dim s As System.IO.Stream = _
            a.GetManifestResourceStream(a.GetName().Name & ".MesaRectangular4.gif")
        Dim newImagen As Bitmap

        newImagen = Image.FromStream(s)

        imagen = newImagen
        MesaFinal.Image = imagen
        MesaFinal.Size = tamanyo

        AddHandler ctxMenu.ItemClicked, AddressOf Funciones

        If rotada = True Then
            MesaFinal.Size = New Size(tamanyo.Height(), tamanyo.Width())
            rotarImagen()
        Else
            MesaFinal.Size = tamanyo
        End If

        etiqueta.BackColor = Color.Transparent
        MesaFinal.Controls.Add(etiqueta)

        If ocupada = True Then
            ctxMenu.Items.Item("Ocupar").Text = "Desocupar"
            MesaFinal.ContextMenuStrip = ctxMenu
            ocupada = True
        End If
        MesaFinal.BringToFront()
        PanelDeMesas.Controls.Add(MesaFinal)
        MesaFinal.BringToFront()

    End Sub
    Public Sub Funciones(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim Accion As String = e.ClickedItem.Text
        If Accion = "Rotar Imagen" Then
            rotarImagen()
        ElseIf Accion = "Copiar" Then
            Dim pos As New Point(posicion.X + 10, posicion.Y + 10)
            Dim T As New TPV.MesaCuadrada4(pos, PanelDeMesas, listaMesas, mesaRotada, tamano)
            T.MesaFinal.BringToFront()
        ElseIf Accion = "Eliminar" Then
            listaMesas.quitarMesa(Me)
            PanelDeMesas.Controls.Remove(MesaFinal)

        ElseIf Accion = "Dejar de editar" Then
            DejarDeEditar()
        ElseIf Accion = "Editar" Then
            Editar()

        ElseIf Accion = "Marcar Ocupada" Then
            ctxMenu.Items.Item("Ocupar").Text = "Desocupar"
            MesaFinal.ContextMenuStrip = ctxMenu
            ocupada = True
        ElseIf Accion = "Desocupar" Then
            ctxMenu.Items.Item("Ocupar").Text = "Marcar Ocupada"
            MesaFinal.ContextMenuStrip = ctxMenu
            ocupada = False
        End If
    End Sub
#End Region
#Region "consultarTipo"

    Public Overrides Function consultarTipo()

        consultarTipo = TIPO

    End Function
#End Region


#Region "consultarOcupada"

    Public Overrides Function consultarOcupada()

        consultarOcupada = ocupada

    End Function
#End Region

End Class
