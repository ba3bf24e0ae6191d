' Models one table on a floor-plan panel as a PictureBox with a label, a context menu and an entry
' in a shared ArrayMesas list. The constructors build the control, wire the mouse handlers and
' register the table in the list. Subclasses then load the image, set the size and place the
' control on the panel. In edit mode the control has a Win32 sizing border and follows a
' left-button drag. Leaving edit mode strips the border and the drag and resize handlers but keeps
' click highlighting. Position and size are cached in fields and refreshed from the control when
' queried or resized.
Imports TPV.ArrayMesas

Public Class Mesa

#Region "declaracion de variables"
    ''' <summary>
    ''' Bitmap shown by MesaFinal; subclasses load it, and rotarImagen rotates it in place, so it
    ''' must be set before any rotation.
    ''' </summary>
    Public imagen As Bitmap
    Public posicion As Point
    ''' <summary>
    ''' The on-screen control for the table; the Win32 style calls act on its handle, and subclasses
    ''' place the label inside it.
    ''' </summary>
    Public MesaFinal As PictureBox
    Public ctxMenu As New ContextMenuStrip
    Public PanelDeMesas As Panel
    Public mesaRotada As Boolean = False
    ''' <summary>
    ''' Shared list of all tables on the plan; constructors add this table to it, removal takes it
    ''' out, and a mouse-down outside edit mode walks it to clear highlights.
    ''' </summary>
    Public listaMesas As ArrayMesas
    Public tamano As Size
    Public etiqueta As Label
    ''' <summary>
    ''' Mirrors MesaFinal.Visible and is kept in step by ocultarMesa and mostrarmesa.
    ''' </summary>
    Public visible As Boolean
    Public ocupada As Boolean = False
    Public nomVendedor As String
    Public codVendedor As String
    Public cdMesa As String
    Public nomMesa As String
    ''' <summary>
    ''' Set by GrupoMesas to the group code while this table is hidden inside a group, and reset to
    ''' an empty string when the group is undone.
    ''' </summary>
    Public cdAgrupacion As String
    Public nomAgrupacion As String
    ''' <summary>
    ''' Starts True because both constructors leave the table in edit mode; when False, a mouse-down
    ''' first clears the highlight of every table in listaMesas.
    ''' </summary>
    Private Editando As Boolean = True
    ''' <summary>
    ''' Set by GrupoMesas on the merged table it creates, pointing back to that group.
    ''' </summary>
    Public Grupo As GrupoMesas
    Public nomPrecio As String
    Public cdPrecio As String
#End Region

    '/////////////////////////////////////////////////////////////'
    '         TODO LO QUE TIENE QUE VER CON EL QUITAR EL BORDE    '
    '/////////////////////////////////////////////////////////////'
#Region "quitar borde"
    ''' <summary>
    ''' Win32 read of a window's style bits, used here with GWL_STYLE on the control's handle.
    ''' </summary>
    Protected Declare Function GetWindowLong _
         Lib "user32" _
         Alias "GetWindowLongA" _
        (ByVal hwnd As Int32, _
         ByVal nIndex As Int32) As Int32


    ''' <summary>
    ''' Win32 write of the style bits computed from the value read with GetWindowLong.
    ''' </summary>
    Protected Declare Function SetWindowLong _
         Lib "user32" _
         Alias "SetWindowLongA" _
         (ByVal hwnd As Int32, _
         ByVal nIndex As Int32, _
         ByVal dwNewLong As Int32) _
     As Int32

    ''' <summary>
    ''' Called after a style change so the frame is redrawn; the NOMOVE, NOSIZE and NOZORDER flags
    ''' make it ignore the position, size and insert-after arguments.
    ''' </summary>
    Protected Declare Function SetWindowPos Lib "user32" _
        (ByVal hwnd As Int32, _
         ByVal hWndInsertAfter As Int32, _
         ByVal X As Int32, _
         ByVal Y As Int32, _
         ByVal cX As Int32, _
         ByVal cY As Int32, _
         ByVal wFlags As Int32) As Int32

    Const GWL_STYLE As Integer = (-16)
    ''' <summary>
    ''' Style bit that gives the control a sizing border, which is what lets a table be resized
    ''' while editing.
    ''' </summary>
    Const WS_THICKFRAME As Integer = &H40000
    Const SWP_DRAWFRAME As Integer = &H20
    Const SWP_NOMOVE As Integer = &H2
    Const SWP_NOSIZE As Integer = &H1
    Const SWP_NOZORDER As Integer = &H4

#End Region

#Region "declaraciones de las constantes"
    ''' <summary>
    ''' Empty type name for a plain table; subclasses declare their own TIPO and override
    ''' consultarTipo to return it.
    ''' </summary>
    Private Const TIPO As String = ""
#End Region

#Region "declaracion del CONSTRUCTOR"

    ''' <summary>
    ''' Builds a table with no size, no image and no Ocupar menu item. The Name given to each item
    ''' is the key later used to find it, while the Text is what the click handlers compare. The
    ''' table is registered in the list but not added to the panel.
    ''' </summary>
    Public Sub New(ByVal pos As Point, ByVal pan As Panel, ByVal lista As ArrayMesas)
        ctxMenu = New ContextMenuStrip
        ctxMenu.Items.Add("Rotar Imagen").Name = "Rotar"
        ctxMenu.Items.Add("Eliminar").Name = "Eliminar"
        ctxMenu.Items.Add("Copiar").Name = "Copiar"
        ctxMenu.Items.Add("Dejar de editar").Name = "Editar"

        listaMesas = lista

        PanelDeMesas = pan

        posicion = pos
        MesaFinal = New PictureBox
        MesaFinal.ContextMenuStrip = ctxMenu
        MesaFinal.Location = pos
        etiqueta = New Label

        MesaFinal.SizeMode = PictureBoxSizeMode.StretchImage
        visible = True

        MesaFinal.BringToFront()

        ' The fresh control has no sizing border, so CambiarEstilo takes its Editar branch and
        ' leaves the table in edit mode.
        AsignarEventos(MesaFinal)
        CambiarEstilo(MesaFinal)
        ' Registration comes last, so the list gains the table only after its control and handlers
        ' exist.
        listaMesas.anadirMesa(Me)
    End Sub


    ''' <summary>
    ''' Sized constructor used by the shaped subclasses; it reuses the ctxMenu made by the field
    ''' initializer and adds the Ocupar item that the occupancy actions look up by name.
    ''' </summary>
    Public Sub New(ByVal pos As Point, ByVal pan As Panel, ByVal lista As ArrayMesas, ByVal tamanyo As System.Drawing.Size)

        ctxMenu.Items.Add("Rotar Imagen").Name = "Rotar"
        ctxMenu.Items.Add("Eliminar").Name = "Eliminar"
        ctxMenu.Items.Add("Copiar").Name = "Copiar"
        ctxMenu.Items.Add("Dejar de editar").Name = "Editar"
        ctxMenu.Items.Add("Marcar Ocupada").Name = "Ocupar"
        MesaFinal = New PictureBox
        MesaFinal.ContextMenuStrip = ctxMenu
        listaMesas = lista

        PanelDeMesas = pan

        posicion = pos
        MesaFinal.Location = pos
        etiqueta = New Label
        etiqueta.Font = New Font("Arial", 10, FontStyle.Bold)
        visible = True

        MesaFinal.SizeMode = PictureBoxSizeMode.StretchImage
        ' Only the cached size is stored here; the subclass sets MesaFinal.Size after loading the
        ' image.
        Me.tamano = tamanyo

        MesaFinal.BackColor = Color.Transparent
        AsignarEventos(MesaFinal)
        CambiarEstilo(MesaFinal)

        listaMesas.anadirMesa(Me)
    End Sub


#End Region

#Region "ocultar mesa"
    ''' <summary>
    ''' Takes the table out of both the shared list and the panel, so the highlight loops stop
    ''' seeing it and it leaves the screen; ArrayList.Remove does nothing if the table is not
    ''' listed.
    ''' </summary>
    Public Sub eliminarMesa()
        listaMesas.quitarMesa(Me)
        PanelDeMesas.Controls.Remove(MesaFinal)
    End Sub

#End Region

    '/////////////////////////////////////////////////////////////'
    '         TODO LO QUE TIENE QUE VER CON EL ROTAR LA IMAGEN    '
    '/////////////////////////////////////////////////////////////'
#Region "rotar imagen"
    '============================================================================'
    '                         ROTAR IMAGEN
    '============================================================================'
    Public Sub rotarImagen()

        ' Width and height come from the live control, so a size changed by dragging the border is
        ' respected.
        Dim ancho As Integer = MesaFinal.Width
        Dim alto As Integer = MesaFinal.Height

        ' Both branches swap width and height, so 120x80 becomes 80x120; they differ only in the
        ' turn, 90 degrees one time and 270 the next, so two calls bring the bitmap back to its
        ' starting orientation.
        If mesaRotada = False Then
            Dim tamanyo_cambiado As New System.Drawing.Size(alto, ancho)
            Me.tamano = tamanyo_cambiado
            imagen.RotateFlip(RotateFlipType.Rotate90FlipNone)
            ' The bitmap is rotated in place, and reassigning it to Image makes the PictureBox
            ' show the new orientation.
            MesaFinal.Image = imagen
            MesaFinal.Size = tamanyo_cambiado
        Else
            Dim tamanyo_cambiado As New System.Drawing.Size(alto, ancho)
            Me.tamano = tamanyo_cambiado
            imagen.RotateFlip(RotateFlipType.Rotate270FlipNone)
            MesaFinal.Image = imagen

            MesaFinal.Size = tamanyo_cambiado
        End If
        ' Flipped after the rotation so the next call takes the other branch; consultarRotada
        ' reports this flag.
        mesaRotada = Not mesaRotada
    End Sub

#End Region

    '/////////////////////////////////////////////////////////////'
    '         TODO LO QUE TIENE QUE VER CON EL CAMBIAR EL ESTILO  '
    '/////////////////////////////////////////////////////////////'
#Region "cambiar estilo"
    ''' <summary>
    ''' Toggles the sizing border from the current style bits. If the border is present it calls
    ''' DejarDeEditar, otherwise Editar, and both of those write the style themselves. The value
    ''' computed here is written afterwards and is derived from the style read at the start. Any
    ''' exception, including one raised while creating the handle, is swallowed by the empty Catch.
    ''' </summary>
    Public Sub CambiarEstilo(ByVal aControl As Control)

        ' Según el caso establece o quita el borde en un Control determinado
        Dim Salida As Integer

        Try
            ' Adquiere el estilo actual del Control 
            Salida = GetWindowLong(aControl.Handle.ToInt32, GWL_STYLE)

            If (Salida And WS_THICKFRAME) = WS_THICKFRAME Then
                ' Remueve el Border
                Salida = (Salida Xor WS_THICKFRAME)
                DejarDeEditar()
            Else
                ' Añade el Border
                Salida = (Salida Or WS_THICKFRAME)
                Editar()
            End If

            ' Establece el estilo para el Control 
            Salida = SetWindowLong(aControl.Handle.ToInt32, GWL_STYLE, Salida)

            ' Hace que el cambio de estilo surta efecto
            Salida = SetWindowPos(aControl.Handle.ToInt32, PanelDeMesas.Handle.ToInt32, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOZORDER Or SWP_DRAWFRAME)

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Removes each handler before adding it, so repeated calls from the constructors and from
    ''' every Editar never attach the same handler twice; RemoveHandler on a handler that is not
    ''' attached does nothing. The label gets only MouseDown, so clicking its text selects the table
    ''' but cannot drag it. A control named cmdSalir is left untouched.
    ''' </summary>
    Public Sub AsignarEventos(ByVal elControl As Control)
        If elControl.Name <> "cmdSalir" Then
            RemoveHandler etiqueta.MouseDown, AddressOf Control_MouseDown
            RemoveHandler elControl.MouseDown, AddressOf Control_MouseDown
            RemoveHandler elControl.MouseMove, AddressOf Control_MouseMove
            RemoveHandler elControl.MouseEnter, AddressOf Control_MouseEnter
            RemoveHandler elControl.Resize, AddressOf MesaFinal_Resize
        End If

        If elControl.Name <> "cmdSalir" Then
            AddHandler etiqueta.MouseDown, AddressOf Control_MouseDown
            AddHandler elControl.MouseDown, AddressOf Control_MouseDown
            AddHandler elControl.MouseMove, AddressOf Control_MouseMove
            AddHandler elControl.MouseEnter, AddressOf Control_MouseEnter
            AddHandler elControl.Resize, AddressOf MesaFinal_Resize
        End If

    End Sub

    ''' <summary>
    ''' Drops drag and resize handling but keeps MouseDown on the control and the label, so a table
    ''' that is not being edited can still be clicked to highlight it.
    ''' </summary>
    Public Sub QuitarEventos(ByVal elControl As Control)

        If elControl.Name <> "cmdSalir" Then
            RemoveHandler elControl.MouseMove, AddressOf Control_MouseMove
            RemoveHandler elControl.MouseEnter, AddressOf Control_MouseEnter
            RemoveHandler elControl.Resize, AddressOf MesaFinal_Resize
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Offset of the mouse inside the control at the last mouse-down, used by Control_MouseMove to
    ''' keep the grab point under the cursor.
    ''' </summary>
    Protected DX As Integer
    Protected DY As Integer

    ''' <summary>
    ''' Records the grab offset for dragging. For any button except the right one, it toggles the
    ''' RoyalBlue highlight and brings the clicked control to the front.
    ''' </summary>
    Protected Sub Control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        DX = e.X
        DY = e.Y

        ' Outside edit mode every table, this one included, is cleared first, so a left click
        ' always turns this table blue and leaves it the only one highlighted, while a right click
        ' just clears all; in edit mode several tables can be highlighted at once.
        If Editando = False Then
            For Each laMesa As Mesa In listaMesas.consultarArray
                laMesa.MesaFinal.BackColor = Color.Transparent
            Next
        End If
        If e.Button <> MouseButtons.Right Then

            If MesaFinal.BackColor = Color.RoyalBlue Then
                MesaFinal.BackColor = Color.Transparent
            Else
                MesaFinal.BackColor = Color.RoyalBlue
            End If

            ' The sender can be the label, which also raises MouseDown; in that case only the
            ' label moves forward within MesaFinal.
            CType(sender, Control).BringToFront()
        End If

    End Sub

    Protected Sub Control_DoubleClick(ByVal sender As Object,
        ByVal e As System.EventArgs)

        CambiarEstilo(CType(sender, Control))

    End Sub

    ''' <summary>
    ''' Called by Editar so that entering edit mode starts with no highlight.
    ''' </summary>
    Public Sub desmarcarMesa()
        MesaFinal.BackColor = Color.Transparent
    End Sub

    'Movimiento'
    Protected Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Only a left-button drag moves the table; the highlight is cleared because the mouse-down
        ' that started the drag toggled it.
        If e.Button = MouseButtons.Left Then
            MesaFinal.BackColor = Color.Transparent
            ' The event coordinates are relative to the control, so the new origin is the cursor
            ' position minus the grab offset; with Left 100, DX 10 and e.X 25, Left becomes 115.
            ' posicion is computed before Left changes, so it matches the new location.
            Dim posición As New Point(e.X + CType(sender, Control).Left - DX, e.Y + CType(sender, Control).Top - DY)
            posicion = posición

            CType(sender, Control).Left = e.X + CType(sender, Control).Left - DX
            CType(sender, Control).Top = e.Y + CType(sender, Control).Top - DY
        End If
    End Sub

    Protected Sub Control_MouseEnter(ByVal sender As Object,
    ByVal e As System.EventArgs)

    End Sub
#Region "consultar rotada"
    Public Function consultarRotada() As Boolean
        consultarRotada = mesaRotada
    End Function
#End Region
    ''' <summary>
    ''' Refreshes the cached position from the control before returning, so a move made outside the
    ''' drag handler is still reported.
    ''' </summary>
    Public Function consultarPosicion() As Point
        posicion = MesaFinal.Location
        consultarPosicion = posicion
    End Function

    ''' <summary>
    ''' Keeps the cached size and position current while the sizing border is dragged in edit mode.
    ''' </summary>
    Protected Sub MesaFinal_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        tamano = MesaFinal.Size

        Dim posición As New Point(MesaFinal.Location.X, MesaFinal.Location.Y)
        posicion = posición
    End Sub

#Region "consultar tamaño"
    ''' <summary>
    ''' Reads the size from the control, so a border resize or a rotation is reflected.
    ''' </summary>
    Public Function consultarTamano() As Size
        tamano = MesaFinal.Size

        consultarTamano = tamano
    End Function
#End Region

#Region "consultarTipo"

    ''' <summary>
    ''' Has no declared return type, so it returns Object; the base returns the empty TIPO and
    ''' subclasses override it.
    ''' </summary>
    Public Overridable Function consultarTipo()

        consultarTipo = TIPO

    End Function
#End Region


#Region "consultarOcupada"

    Public Overridable Function consultarOcupada()

        consultarOcupada = ocupada

    End Function
#End Region

#Region "Editar y Dejar de Editar"
    ''' <summary>
    ''' Enters edit mode. It sets the sizing border bit with Or, so a second call leaves the style
    ''' unchanged, then reattaches all mouse handlers. The menu item is relabelled because the click
    ''' handlers dispatch on item text, so the next click reads as Dejar de editar. Both style calls
    ''' use MesaFinal, whatever control CambiarEstilo was given.
    ''' </summary>
    Public Sub Editar()
        Dim Salida As Integer

        Salida = GetWindowLong(MesaFinal.Handle.ToInt32, GWL_STYLE)
        Salida = Salida Or WS_THICKFRAME 'añade el borde
        Salida = SetWindowLong(MesaFinal.Handle.ToInt32, GWL_STYLE, Salida)
        Salida = SetWindowPos(MesaFinal.Handle.ToInt32, PanelDeMesas.Handle.ToInt32, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOZORDER Or SWP_DRAWFRAME)
        AsignarEventos(MesaFinal)
        ' The item is found by its Name, Editar, so this works whichever text it currently shows.
        ctxMenu.Items.Item("Editar").Text = "Dejar de editar"
        MesaFinal.ContextMenuStrip = ctxMenu
        Editando = True
        desmarcarMesa()
    End Sub

    ''' <summary>
    ''' Leaves edit mode. It flips the sizing border bit with Xor, which removes the border when
    ''' present, then drops the drag and resize handlers. The menu item is relabelled Editar so the
    ''' next click re-enters edit mode, and clearing Editando switches mouse-down to single
    ''' selection.
    ''' </summary>
    Public Sub DejarDeEditar()
        Dim Salida As Integer
        Salida = GetWindowLong(MesaFinal.Handle.ToInt32, GWL_STYLE)
        Salida = Salida Xor WS_THICKFRAME
        Salida = SetWindowLong(MesaFinal.Handle.ToInt32, GWL_STYLE, Salida)
        Salida = SetWindowPos(MesaFinal.Handle.ToInt32, PanelDeMesas.Handle.ToInt32, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOZORDER Or SWP_DRAWFRAME)
        QuitarEventos(MesaFinal)
        ctxMenu.Items.Item("Editar").Text = "Editar"
        MesaFinal.ContextMenuStrip = ctxMenu
        Editando = False
    End Sub
#End Region

#Region "asignarNoMesa"
    ''' <summary>
    ''' Builds the label text from the table name when nomMesa is not empty, otherwise from Nº
    ''' followed by no. When nomPrecio is not empty, the price name and the vendor name follow on
    ''' two more lines; an empty nomMesa, no 5 and an empty nomPrecio give Nº5. The label background
    ''' shows occupancy: LightSalmon when occupied, LightGreen when free.
    ''' </summary>
    Public Sub asignarNoMesa(ByVal no As String)
        'Label donde se muestra la posición que ocupa la mesa
        'PONEMOS QUE SI ESTA EL NOMBRE DE LA MESA, PINTE EL NOMBRE Y, A PARTIR DE AHI,
        'COSAS QUE QUIERAN. ESO SI, POR DEFECTO, DEBE APARECER EL NOM DE LA MESA, Y SI ESTA
        'EN BLANCO (A DECISION DEL USUARIO), PINTA EL NO DE MESA. LO SIGUIENTE, EL NO. DE VENDEDOR

        If Not nomMesa = "" Then
            etiqueta.Text = nomMesa & IIf(nomPrecio <> "", vbCrLf & nomPrecio & vbCrLf & nomVendedor, "")
        Else : etiqueta.Text = "Nº" & no & IIf(nomPrecio <> "", vbCrLf & nomPrecio & vbCrLf & nomVendedor, "")
        End If
        etiqueta.AutoSize = True


        If ocupada Then
            etiqueta.BackColor = Color.LightSalmon
        Else
            etiqueta.BackColor = Color.LightGreen
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Hides the control and records this in visible; GrupoMesas calls it for each member of a
    ''' group.
    ''' </summary>
    Public Sub ocultarMesa()
        MesaFinal.Visible = False
        visible = False
    End Sub

    Public Sub mostrarmesa()
        MesaFinal.Visible = True
        visible = True
    End Sub
End Class
